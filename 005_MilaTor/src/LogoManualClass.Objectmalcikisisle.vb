' Turns one stored dispatch slip, identified by id, into a sales-dispatch XML document and hands
' it to ObjectClass for writing. It then stamps the slip as transferred. Before any XML is built,
' the slip is checked in order: every line must have a positive quantity, and serial/lot
' quantities must match the lines that need them. Any failed check returns a message at once.
' Header fields come from KMCFIS, lines from KMCTRANS and serial/lot picks from DEPOSERILOT, all
' in CatalogName. Unit factors and serial/lot rows come from tables in logoveritabani, whose names
' are built from logosirket and logodonem. ErrorString and ReceivedData are class-level state, and
' are set only on the connection and object-write error paths.
Imports System.Xml
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Partial Public Class LogoManualClass
    Implements IDisposable

    ''' <summary>
    ''' Returns "ok" on success and "error" when the connection or object write fails, with the
    ''' detail compressed into ReceivedData. A failed validation or XML build instead returns a
    ''' readable message, such as "lines with zero quantity exist, operation stopped", and leaves
    ''' ReceivedData as it was. Callers must therefore treat anything other than "ok" and "error" as
    ''' a user message.
    ''' </summary>
    Public Function Objectmalcikisisle(ByVal arg2 As String, ByVal id As String) As String
        ' arg2 is split on "<#>" and only segments 1 to 4 and 6 to 9 are read. A string with fewer
        ' than ten segments throws here, outside the Try, so the exception reaches the caller.
        Dim ServerName As String = Split(arg2, "<#>")(1)
        Dim CatalogName As String = Split(arg2, "<#>")(2)
        Dim ServerUserName As String = Split(arg2, "<#>")(3)
        Dim ServerUserPass As String = Split(arg2, "<#>")(4)
        Dim objecttip As String = Split(arg2, "<#>")(6)
        Dim logoveritabani As String = Split(arg2, "<#>")(7)
        Dim logosirket As String = Split(arg2, "<#>")(8)
        Dim logodonem As String = Split(arg2, "<#>")(9)
        Dim comm As SqlClient.SqlCommand = New SqlClient.SqlCommand
        ' The Using block spans the rest of the method, so every early Return below also closes
        ' the connection.
        Using VTconn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim comm2 As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Try
            ' No catalog is set on the connection; every table is named as catalog..table, so
            ' CatalogName and logoveritabani may be different databases on the same server.
            VTconn.ConnectionString = "Server=" & ServerName & ";User ID=" & ServerUserName & ";Password=" & ServerUserPass & ""
            VTconn.Open()
            If VTconn.State = ConnectionState.Open Then
                comm2.Connection = VTconn
                ' Makes the server read day-first date strings for the rest of this session, since
                ' all later commands run on the same open connection.
                comm2.CommandText = "Set DateFormat dmy"
                comm2.ExecuteNonQuery()
            Else
                ' The connection opened without throwing but is not Open. This path reports the
                ' same way as the Catch below, except that nothing is logged.
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Return "error"
            End If
        Catch ex As Exception
            ' Open or SET failures land here: the error text goes to ReceivedData and the log, and
            ' the caller only sees "error".
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("Objectmalcikisisle 100->" & Err.Description)
            Return "error"
        End Try



        ' belgekontrol flags a non-positive line quantity. sayac becomes 1 only if at least one
        ' line is serial/lot tracked. seritoplam and miktarserikontrol hold the line total and
        ' picked total compared further down.
        Dim belgekontrol As Integer = 0
        Dim serikontrol As Integer = 0
        Dim seritoplam As Double = 0
        Dim sayac As Integer = 0
        Dim distranslist As New List(Of String)
        Dim ittranslist As New List(Of String)
        Dim miktartoplam As Double = 0

        comm.Connection = VTconn
        ' First gate: ISNULL turns a null MIKTAR into 0, so a line with no quantity also trips the
        ' check below.
        comm.CommandText = "SELECT ID, ISNULL(MIKTAR,'0') AS MIKTAR FROM " & QuoteName(CatalogName) & "..KMCTRANS WHERE FISREF=@id"
        comm.Parameters.Clear()
        comm.Parameters.AddWithValue("@id", If(id, ""))
        dr = comm.ExecuteReader()
        Do While (dr.Read() = True)
            If dr("MIKTAR") <= 0 Then
                belgekontrol = 1
            End If
        Loop
        dr.Close()

        ' A single bad line is enough to stop the whole slip, before anything is written.
        If belgekontrol = 1 Then
            arg2 = "Miktarı sıfır olan satırlar var. İşlem Durduruldu."
            Return arg2
        End If

        comm.Connection = VTconn
        ' Only lines with TRACKTYPE 1 or 2 need serial/lot picks; their quantities are summed and
        ' their IDs kept for the pick check.
        comm.CommandText = "SELECT ID, ISNULL(MIKTAR,'0') AS MIKTAR,ITEMREF FROM " & QuoteName(CatalogName) & "..KMCTRANS WHERE TRACKTYPE IN(1,2) AND FISREF=@id"
        comm.Parameters.Clear()
        comm.Parameters.AddWithValue("@id", If(id, ""))
        dr = comm.ExecuteReader()
        Do While (dr.Read() = True)
            sayac = 1
            seritoplam = seritoplam + dr("MIKTAR")
            distranslist.Add(dr("ID"))
            ittranslist.Add(dr("ITEMREF"))
        Loop
        dr.Close()

        ' These defaults remain in force if no KMCFIS row matches id. If several rows match, the
        ' last one read wins.
        Dim fistarihi As Date = Now.ToShortDateString
        Dim fisisyeri As String = ""
        Dim fisambar As String = ""
        Dim ficaricode As String = ""
        Dim ficariref As String = ""
        Dim ficariack As String = ""
        Dim fisdocno As String = ""
        Dim miktarserikontrol As Double = 0

        comm.Connection = VTconn
        ' Header fields are read without DBNull checks, so a null column in the matched row throws
        ' here, outside any Try.
        comm.CommandText = "SELECT * FROM " & QuoteName(CatalogName) & "..KMCFIS WHERE ID=@id"
        comm.Parameters.Clear()
        comm.Parameters.AddWithValue("@id", If(id, ""))
        dr = comm.ExecuteReader()
        Do While (dr.Read() = True)
            fistarihi = dr("TARIH")
            fisisyeri = dr("ISYERI")
            fisambar = dr("AMBAR")
            ficaricode = dr("CARIKODU")
            ficariref = dr("CARIREF")
            ficariack = dr("ACK")
            fisdocno = dr("FISNO")
        Loop
        dr.Close()

        ' Adds up every picked serial/lot quantity with PLACE '3' across all tracked lines into
        ' one total.
        For g = 0 To distranslist.Count - 1
            comm.Connection = VTconn
            comm.CommandText = "SELECT ISNULL(SUM(MIKTAR),'0') AS MIKTAR FROM " & QuoteName(CatalogName) & "..DEPOSERILOT WHERE PLACE='3' AND DTRANSREF=@dtransref"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("@dtransref", distranslist(g).ToString)
            dr = comm.ExecuteReader()
            Do While (dr.Read() = True)
                miktarserikontrol = miktarserikontrol + dr("MIKTAR")
            Loop
            dr.Close()
        Next

        ' Totals are compared for the slip as a whole, not per line. For example, tracked lines of
        ' 5 and 3 give seritoplam 8; picks of 5 and 2 give 7, so the slip is stopped.
        If sayac = 1 And miktarserikontrol <> seritoplam Then
            arg2 = "Seri/Lot numaralarında eksikler var. İşlem Durduruldu."
            Return arg2
        End If

        ' Equal totals pass the previous check even when both are 0 or negative; this check and
        ' the next one stop that case.
        If sayac = 1 And miktarserikontrol <= 0 Then
            arg2 = "Seri/Lot numaralarında eksikler var. İşlem Durduruldu."
            Return arg2
        End If

        If sayac = 1 And seritoplam <= 0 Then
            arg2 = "Seri/Lot numaralarında eksikler var. İşlem Durduruldu."
            Return arg2
        End If


        Dim dt_Items As DataTable
        Dim StrItCode As String
        Dim StrItLref As String
        Dim StrItName As String
        Dim StrItBirim As String
        Dim StrItBirimReff As String
        dt_Items = New DataTable()
        ' Every column is typed String, so later numeric use relies on implicit conversion. ID is
        ' not declared here; Load adds it from the reader, and the transaction loop needs it for
        ' the pick lookups.
        dt_Items.Columns.Add("LOGICALREF", Type.GetType("System.String")).DefaultValue = "0"
        dt_Items.Columns.Add("CODE", Type.GetType("System.String")).DefaultValue = ""
        dt_Items.Columns.Add("NAME", Type.GetType("System.String")).DefaultValue = ""
        dt_Items.Columns.Add("BIRIM", Type.GetType("System.String")).DefaultValue = ""
        dt_Items.Columns.Add("BIRIMREF", Type.GetType("System.String")).DefaultValue = ""
        dt_Items.Columns.Add("UNITSETREF", Type.GetType("System.String")).DefaultValue = "0"
        dt_Items.Columns.Add("MIKTAR", Type.GetType("System.String")).DefaultValue = "0"
        dt_Items.Columns.Add("FIYAT", Type.GetType("System.String")).DefaultValue = "0"
        dt_Items.Columns.Add("KDV", Type.GetType("System.String")).DefaultValue = "0"
        dt_Items.Columns.Add("TRACKTYPE", Type.GetType("System.String")).DefaultValue = "0"
        dt_Items.Columns.Add("SIPREF", Type.GetType("System.String")).DefaultValue = "0"
        dt_Items.Columns.Add("AMBAR", Type.GetType("System.String")).DefaultValue = "000,"
        comm.Connection = VTconn
        comm.CommandText = "Select ITEM.ITEMREF AS LOGICALREF, ITEM.CODE AS CODE, ITEM.NAME AS NAME, ITEM.BIRIM AS BIRIM, ITEM.BIRIMREF AS BIRIMREF, ISNULL(ITEM.BSETREF,'0') AS UNITSETREF, ITEM.ID AS ID, ISNULL(ITEM.MIKTAR,'1') AS MIKTAR, ISNULL(ITEM.FIYAT,'0') AS FIYAT, ISNULL(ITEM.KDV,'0') AS KDV, ITEM.TRACKTYPE AS TRACKTYPE, ITEM.SIPREF AS SIPREF, ITEM.AMBAR AS AMBAR FROM " & QuoteName(CatalogName) & "..KMCTRANS ITEM WHERE ITEM.FISREF=@id"
        comm.Parameters.Clear()
        comm.Parameters.AddWithValue("@id", If(id, ""))
        dr = comm.ExecuteReader()
        dt_Items.Load(dr)
        dr.Close()
        ' Reached only if the earlier checks passed with no lines, since an empty slip passes them
        ' all.
        If dt_Items.Rows.Count = 0 Then
            arg2 = "Kayıt Bulunamadı"
            Return arg2
        End If

        StrItCode = ""
        StrItLref = ""
        StrItName = ""
        StrItBirim = ""
        StrItBirimReff = ""
        ' The document is built fully in memory and only sent after WriteEndDocument, so an
        ' exception part-way never sends a partial slip.
        Dim stringWriterStatus As StringWriter = New StringWriter(New StringBuilder())
        Dim writerStatus As XmlTextWriter = New XmlTextWriter(stringWriterStatus)
        writerStatus.WriteStartDocument(True)
        writerStatus.Formatting = Formatting.Indented
        writerStatus.Indentation = 2
        writerStatus.WriteStartElement("SALES_DISPATCHES")
        Try
            writerStatus.WriteStartElement("DISPATCH")
            writerStatus.WriteAttributeString("DBOP", "INS")
            writerStatus.WriteElementString("TYPE", "8")
            writerStatus.WriteElementString("NUMBER", fisdocno)
            ' Written as dd.mm.yyyy; for example, day 5 of month 3 gives "05.03." followed by the
            ' year.
            writerStatus.WriteElementString("DATE", Format(fistarihi.Day, "00") + "." + Format(fistarihi.Month, "00") + "." & fistarihi.Year)
            writerStatus.WriteElementString("TIME", saathesaplama(Now))
            writerStatus.WriteElementString("DOC_NUMBER", fisdocno)
            writerStatus.WriteElementString("DOC_TRACK_NR", fisdocno)
            writerStatus.WriteElementString("AUXIL_CODE", "")
            writerStatus.WriteElementString("AUTH_CODE", "")
            writerStatus.WriteElementString("ARP_CODE", ficaricode)
            ' Warehouse, cost group and division take the first comma-separated segment as an
            ' integer, so "12,Main" gives 12. A non-numeric first segment throws into the Catch
            ' below.
            writerStatus.WriteElementString("SOURCE_WH", CInt(Split(fisambar, ",")(0)))
            writerStatus.WriteElementString("SOURCE_COST_GRP", CInt(Split(fisambar, ",")(0)))
            writerStatus.WriteElementString("DIVISION", CInt(Split(fisisyeri, ",")(0)))
            ' Only the first 50 characters of the header note are carried over.
            writerStatus.WriteElementString("NOTES1", Mid(ficariack, 1, 50))
            writerStatus.WriteElementString("CREATED_BY", "1")
            writerStatus.WriteElementString("DATE_CREATED", Format(Now.Day, "00") + "." + Format(Now.Month, "00") + "." & Now.Year)
            writerStatus.WriteElementString("HOUR_CREATED", Format(Now.Hour, "00"))
            writerStatus.WriteElementString("MIN_CREATED", Format(Now.Minute, "00"))
            writerStatus.WriteElementString("SEC_CREATED", Format(Now.Second, "00"))

            writerStatus.WriteElementString("CURRSEL_TOTALS", "1")
            ' Working values are declared once for all lines and reset at the top of each loop, so
            ' nothing leaks from one line to the next.
            Dim sirac As Integer = 0
            Dim serivar As Integer = 0
            Dim sertrans As String = ""
            Dim lrtrans As String = ""
            Dim sl_multi As Double = 1
            Dim sl_unmult As Double = 1
            Dim sl_main_multi As Double = 0
            Dim sl_main_quantity As Double = 1
            Dim sl_main_unmult As Double = 0
            Dim sl_main_conv2 As Double = 0
            Dim ofquantity As Double = 0
            Dim mmainquantity As Double = 0
            Dim sf_quantity As Double = 0
            Dim ia_quantity As Double = 0
            Dim ia_mmainquantity As Double = 0
            Dim sl_quantity As Double = 0
            Dim ia_sl_quantity As Double = 0
            Dim sl_stline As String = ""
            Dim sl_sfline As String = ""
            Dim sl_slcode As String = ""
            Dim sl_sltype As String = ""
            ' Fallback expiry date, used only if no serial/lot row is ever read.
            Dim sl_sleden As Date = CDate("21-12-" & Now.Year)
            Dim sllist As New List(Of String)
            writerStatus.WriteStartElement("TRANSACTIONS")
            For a = 0 To dt_Items.Rows.Count - 1
                ' Factors return to 1/1 for each line, so an item whose unit row is not found
                ' keeps a neutral conversion.
                sl_multi = 1
                sl_unmult = 1
                sl_main_multi = 0
                comm2.Connection = VTconn
                ' ISNULL prefers the item's own conversion factors from the item-unit table,
                ' falling back to the unit-set line's factors. The LEFT JOIN keeps the unit row
                ' even when the item has no override.
                comm2.CommandText = "SELECT UNIT.LOGICALREF AS UNITLOGICALREF,UNIT.CODE AS UNITCODE,UNIT.NAME AS UNITNAME,UNIT.UNITSETREF AS UNITUNITSETREF,UNIT.LINENR AS UNITLINENR,ITMU.LOGICALREF AS ITMULOGICALREF,ISNULL(ITMU.CONVFACT1,UNIT.CONVFACT1) AS ITMUCONVFACT1,ISNULL(ITMU.CONVFACT2,UNIT.CONVFACT2) AS ITMUCONVFACT2  FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logosirket & "_UNITSETL") & " UNIT WITH(NOLOCK)  LEFT OUTER JOIN " & QuoteName(logoveritabani) & ".." & QuoteName(logosirket & "_ITMUNITA") & " ITMU WITH(NOLOCK) ON (UNIT.LOGICALREF  =  ITMU.UNITLINEREF AND ITMU.ITEMREF=@itemref) WHERE UNIT.LOGICALREF=@birimref"
                comm2.Parameters.Clear()
                comm2.Parameters.AddWithValue("@itemref", dt_Items.Rows(a)("LOGICALREF").ToString)
                comm2.Parameters.AddWithValue("@birimref", dt_Items.Rows(a)("BIRIMREF").ToString)
                dr = comm2.ExecuteReader()
                Do While (dr.Read() = True)
                    sl_multi = dr("ITMUCONVFACT1")
                    sl_unmult = dr("ITMUCONVFACT2")
                Loop
                dr.Close()
                ' Worked example with MIKTAR 10, factor 1 = 2 and factor 2 = 1. Type 1 writes
                ' quantity 10, CONV1 10 and CONV2 10/2*1 = 5. Type 2 writes quantity 10*2/1 = 20,
                ' CONV1 2 and CONV2 1. Any other type writes quantity 10, CONV1 2 and CONV2 1.
                If dt_Items.Rows(a)("TRACKTYPE") = "1" Then
                    sl_main_quantity = dt_Items.Rows(a)("MIKTAR")
                    sl_main_unmult = dt_Items.Rows(a)("MIKTAR")
                    sl_main_conv2 = dt_Items.Rows(a)("MIKTAR") / sl_multi * sl_unmult
                ElseIf dt_Items.Rows(a)("TRACKTYPE") = "2" Then
                    sl_main_quantity = dt_Items.Rows(a)("MIKTAR") * sl_multi / sl_unmult
                    sl_main_unmult = sl_multi
                    sl_main_conv2 = sl_unmult
                Else
                    sl_main_quantity = dt_Items.Rows(a)("MIKTAR")
                    sl_main_unmult = sl_multi
                    sl_main_conv2 = sl_unmult
                End If
                sirac = sirac + 1
                writerStatus.WriteStartElement("TRANSACTION")
                writerStatus.WriteElementString("TYPE", "0")
                writerStatus.WriteElementString("MASTER_CODE", dt_Items.Rows(a)("CODE"))
                ' An order link is written only when the line carries a non-zero order reference;
                ' the column defaults to "0".
                If CStr(dt_Items.Rows(a)("SIPREF")) <> "0" Then
                    writerStatus.WriteElementString("ORDER_REFERENCE", dt_Items.Rows(a)("SIPREF"))
                End If
                ' The line's own warehouse is used, not the header's. The column default "000,"
                ' gives 0 when the value is null.
                writerStatus.WriteElementString("SOURCEINDEX", CInt(Split(dt_Items.Rows(a)("AMBAR"), ",")(0)))
                writerStatus.WriteElementString("SOURCECOSTGRP", CInt(Split(dt_Items.Rows(a)("AMBAR"), ",")(0)))
                writerStatus.WriteElementString("QUANTITY", rakamvn(sl_main_quantity))
                writerStatus.WriteElementString("PRICE", dt_Items.Rows(a)("FIYAT"))
                writerStatus.WriteElementString("UNIT_CODE", dt_Items.Rows(a)("BIRIM"))
                writerStatus.WriteElementString("UNIT_CONV1", rakamvn(sl_main_unmult))
                writerStatus.WriteElementString("UNIT_CONV2", rakamvn(sl_main_conv2))
                writerStatus.WriteElementString("VAT_RATE", dt_Items.Rows(a)("KDV"))
                ' The picks are collected first and the reader closed before the nested lookups
                ' start, because only one reader can be open on the connection at a time.
                sllist.Clear()
                serivar = 0
                comm.Connection = VTconn
                comm.CommandText = "SELECT * FROM " & QuoteName(CatalogName) & "..DEPOSERILOT WHERE PLACE='3' AND DTRANSREF=@dtransref"
                comm.Parameters.Clear()
                comm.Parameters.AddWithValue("@dtransref", dt_Items.Rows(a)("ID").ToString)
                dr = comm.ExecuteReader()
                Do While (dr.Read() = True)
                    sllist.Add(dr("SLTRANSREF"))
                Loop
                dr.Close()
                ' Lines with no picks get no SL_DETAILS element at all.
                If sllist.Count > 0 Then
                    writerStatus.WriteStartElement("SL_DETAILS")

                    For k = 0 To sllist.Count - 1
                        sl_stline = "0"
                        sl_sfline = "0"
                        sl_slcode = "0"
                        ofquantity = 0
                        mmainquantity = 0
                        sf_quantity = 0
                        ia_quantity = 0
                        ia_mmainquantity = 0
                        sl_quantity = 0
                        ia_sl_quantity = 0
                        serivar = serivar + 1
                        comm2.Connection = VTconn
                        ' The serial/lot source row is read from the period table named by
                        ' logodonem. If no row matches, the earlier "0" defaults stay, while
                        ' sl_sltype and sl_sleden keep the values from the previous pick.
                        comm2.CommandText = "SELECT * FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_SLTRANS") & " WITH(NOLOCK) WHERE LOGICALREF=@logicalref"
                        comm2.Parameters.Clear()
                        comm2.Parameters.AddWithValue("@logicalref", sllist(k).ToString)
                        dr = comm2.ExecuteReader()
                        Do While (dr.Read() = True)
                            sl_stline = dr("STTRANSREF")
                            sl_sfline = dr("LOGICALREF")
                            sl_slcode = dr("SLREF")
                            sl_sleden = dr("EXPDATE")
                            sl_sltype = dr("SLTYPE")
                        Loop
                        dr.Close()
                        ' Factors are set back to 1 before the quantity read, so for lot type "1"
                        ' every quantity below equals the raw picked MIKTAR; for example, 4 gives
                        ' 4 in each field.
                        sl_multi = 1
                        sl_unmult = 1
                        Dim serilot As String = ""
                        comm.Connection = VTconn
                        comm.CommandText = "SELECT SERILOT,ISNULL(MIKTAR,1) AS MIKTAR FROM " & QuoteName(CatalogName) & "..DEPOSERILOT WHERE PLACE='3' AND SLTRANSREF=@sltransref AND DTRANSREF=@dtransref"
                        comm.Parameters.Clear()
                        comm.Parameters.AddWithValue("@sltransref", sllist(k).ToString)
                        comm.Parameters.AddWithValue("@dtransref", dt_Items.Rows(a)("ID").ToString)
                        dr = comm.ExecuteReader()
                        Do While (dr.Read() = True)
                            serilot = dr("SERILOT")
                            ' Type "1" copies the picked amount. Type "2" forces every quantity to
                            ' 1, one unit per serial. Any other type leaves the zeros set above.
                            If sl_sltype = "1" Then
                                ofquantity = dr("MIKTAR") / sl_multi * sl_unmult
                                mmainquantity = dr("MIKTAR") / sl_multi * sl_unmult
                                sf_quantity = dr("MIKTAR")
                                ia_quantity = 0
                                ia_mmainquantity = 0
                                sl_quantity = dr("MIKTAR")
                                ia_sl_quantity = dr("MIKTAR") / sl_multi * sl_unmult
                            ElseIf sl_sltype = "2" Then
                                ofquantity = 1
                                mmainquantity = 1
                                sf_quantity = 1
                                ia_quantity = 0
                                ia_mmainquantity = 0
                                sl_quantity = 1
                                ia_sl_quantity = 1
                            End If
                        Loop
                        dr.Close()
                        writerStatus.WriteStartElement("SERIAL_LOT_TRN")
                        ' These two references tie the outgoing serial/lot line to the source
                        ' movement and serial/lot record read above.
                        writerStatus.WriteElementString("SOURCE_MT_REFERENCE", sl_stline)
                        writerStatus.WriteElementString("SOURCE_SLT_REFERENCE", sl_sfline)
                        writerStatus.WriteElementString("SOURCE_QUANTITY", rakamvn(mmainquantity))
                        writerStatus.WriteElementString("IOCODE", "4")
                        writerStatus.WriteElementString("SOURCE_WH", CInt(Split(dt_Items.Rows(a)("AMBAR"), ",")(0)))
                        writerStatus.WriteElementString("SL_TYPE", sl_sltype)
                        writerStatus.WriteElementString("SL_CODE", serilot)
                        writerStatus.WriteElementString("MU_QUANTITY", rakamvn(mmainquantity))
                        writerStatus.WriteElementString("UNIT_CODE", dt_Items.Rows(a)("BIRIM"))
                        writerStatus.WriteElementString("QUANTITY", rakamvn(sf_quantity))
                        writerStatus.WriteElementString("UNIT_CONV1", rakamvn(sl_quantity))
                        writerStatus.WriteElementString("UNIT_CONV2", rakamvn(ia_sl_quantity))
                        ' The expiry date uses the same dd.mm.yyyy form as the header date.
                        writerStatus.WriteElementString("DATE_EXPIRED", Format(sl_sleden.Day, "00") + "." + Format(sl_sleden.Month, "00") + "." & sl_sleden.Year)
                        writerStatus.WriteEndElement() 'SERIAL_LOT_TRN
                    Next
                    writerStatus.WriteEndElement() 'SL_DETAILS
                End If
                writerStatus.WriteEndElement() 'TRANSACTION
            Next
            writerStatus.WriteEndElement() 'TRANSACTIONS
            writerStatus.WriteEndElement() 'DISPATCH
            writerStatus.WriteEndElement() 'SALES_DISPATCHES
            ' Every element opened above is closed in reverse order, so the writer's state matches
            ' the nesting on the success path.
            writerStatus.WriteEndDocument()

        Catch Err As Exception
            ' Any exception during XML building, including bad conversions, ends here with a
            ' message return. Nothing has been sent and the slip is left unchanged.
            arg2 = "Object Yazılırken Hata Oluştu."
            Return arg2
        End Try


        ' The object session is checked and reconnected only if needed; if reconnecting fails, the
        ' built XML is dropped and "error" is returned.
        Dim Controlstr As String = ObjectControl()
        If Controlstr <> "ok" Then
            Log_SqlControl("Objectmalcikisisle ObjectControl->" & Controlstr)
            Dim connectionstr As String = ObjectConnect()
            If connectionstr <> "ok" Then
                ReceivedData = CompressString(connectionstr)
                Log_SqlControl("Objectmalcikisisle ObjectConnect->" & connectionstr)
                Return "error"
            End If
        End If

        Dim obj As New ObjectClass
        ' The XML goes out as UTF-8 bytes through the object set chosen by GetUnityObjects(17).
        Dim Status As String() = obj.ObjectWrite(obj.GetUnityObjects(17), Encoding.UTF8.GetBytes(stringWriterStatus.ToString))
        If Status(0) = "ok" Then
            Dim sicd As String = "0"
            ' Status(1) is expected to look like "x|logicalref|123", which gives sicd "123". Any
            ' other shape leaves sicd at "0", and a string with no "|" throws.
            If Split(Status(1), "|")(1) = "logicalref" Then
                sicd = Split(Status(1), "|")(2)
            End If
            comm.Connection = VTconn
            ' Marking the slip with DRM '1' and the returned reference happens only after a
            ' successful write.
            comm.CommandText = "UPDATE " & QuoteName(CatalogName) & "..KMCFIS SET DRM='1',LFREF=@lfref WHERE ID=@id"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("@lfref", If(sicd, ""))
            comm.Parameters.AddWithValue("@id", If(id, ""))
            comm.ExecuteNonQuery()
            obj.Dispose()
            Return "ok"
        ElseIf Status(0) = "error" Then
            ReceivedData = CompressString(Status(1))
            Log_SqlControl("Objectmalcikisisle ObjectWriteStr->" & Status(1))
            obj.Dispose()
            Return "error"
        Else
            ' Any status other than "ok" or "error" is reported as "ok", but the slip is not
            ' marked.
            obj.Dispose()
            Return "ok"
        End If
        End Using
    End Function

End Class
