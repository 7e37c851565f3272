' Converts one warehouse transfer slip stored in the mobile database into a material-slip XML
' document, sends it to the ERP through ObjectClass, and then marks the slip as sent.
' ObjectDepofisisle opens one connection and uses it for both the mobile tables (Db prefix) and
' the ERP company and period tables (logoveritabani prefix). It checks line quantities and
' serial/lot coverage, then builds the XML line by line with unit conversions, and stores the
' returned reference only after a successful write. Most failures put a compressed message in
' ReceivedData and return "error", but some return a readable message instead, so callers must
' treat anything other than "ok" as a stop. QuoteSqlName brackets every database and table name
' that is joined into SQL text.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Partial Public Class LogoManualClass
    Implements IDisposable

    ''' <summary>
    ''' arg2 carries fields separated by "&lt;#&gt;", and indexes 1 to 4 and 6 to 9 are read from
    ''' it. With fewer than ten fields the Split indexing throws here, before the Try and before any
    ''' connection exists, so the exception reaches the caller. id is the slip key: it matches
    ''' DEPOTRANSFIS.ID and DEPOTRANS.FISREF.
    ''' </summary>
    Public Function ObjectDepofisisle(arg2 As String, ByVal id As String) As String
        Dim Server As String = Split(arg2, "<#>")(1)
        Dim Db As String = Split(arg2, "<#>")(2)
        Dim Userid As String = Split(arg2, "<#>")(3)
        Dim Pass As String = Split(arg2, "<#>")(4)
        Dim objecttip As String = Split(arg2, "<#>")(6)
        Dim logoveritabani As String = Split(arg2, "<#>")(7)
        Dim logosirket As String = Split(arg2, "<#>")(8)
        Dim logodonem As String = Split(arg2, "<#>")(9)
        Dim CmdMobil As New SqlCommand
        ' The Using block disposes the connection on every return path below, including the early
        ' error returns and the validation stops.
        Using ConManuel As New SqlConnection
        Dim CmdManuel As New SqlCommand
        Dim MyReader As SqlDataReader
        Try
            ' No database is named in the connection string. Tables are reached through the
            ' Db..table and logoveritabani..table prefixes.
            ConManuel.ConnectionString = "Server=" & Server & ";User ID=" & Userid & ";Password=" & Pass & ""
            ConManuel.Open()
            If ConManuel.State = ConnectionState.Open Then
                CmdManuel.Connection = ConManuel
                ' The date format applies to the whole session, so every later date conversion on
                ' this connection reads literals as day-month-year.
                CmdManuel.CommandText = "Set DateFormat dmy"
                CmdManuel.ExecuteNonQuery()
            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Return "error"
            End If
        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("ObjectDepofisisle 100->" & Err.Description)
            Return "error"
        End Try
        ' ay becomes 1 if any line of the slip has a zero or negative quantity. ISNULL turns a
        ' NULL quantity into 0, so NULL lines also stop the transfer.
        Dim ay As Integer = 0
        CmdMobil.Connection = ConManuel
        ' @id is added once and stays on CmdMobil, so every later query on CmdMobil uses the same slip
        ' id. @lfref is added next to it before the final UPDATE.
        CmdMobil.Parameters.AddWithValue("@id", id)
        CmdMobil.CommandText = "SELECT ID, ISNULL(MIKTAR,'0') AS MIKTAR FROM " & QuoteSqlName(Db) & "..DEPOTRANS WHERE FISREF=@id"
        MyReader = CmdMobil.ExecuteReader
        Do While MyReader.Read
            If CDbl(MyReader.Item("MIKTAR")) <= 0 Then
                ay = 1
            End If
        Loop
        MyReader.Close()
        ' This stop returns a readable message rather than "error" and leaves ReceivedData
        ' unchanged.
        If ay = 1 Then
            Return "Miktarı sıfır olan satırlar var. İşlem Durduruldu."
        End If

        'Seri/Lot alındıysa kontrolleri yapılıyor
        Dim slcontrol As Integer = 0
        ' Only lines with TRACKTYPE 1 or 2 count here. slmiktar is their total quantity, datalist
        ' holds their IDs, and slcontrol is 1 when at least one such line exists.
        Dim slmiktar As Double = 0
        Dim slmiktaroutdu As Double = 0
        Dim datalist As New List(Of String)
        Dim datalistx As New List(Of String)
        Dim slmiktarout As Double = 0
        CmdMobil.Connection = ConManuel
        CmdMobil.CommandText = "SELECT ID, ISNULL(MIKTAR,'0') AS MIKTAR,ITEMREF FROM " & QuoteSqlName(Db) & "..DEPOTRANS WHERE TRACKTYPE IN(1,2) AND FISREF=@id"
        MyReader = CmdMobil.ExecuteReader
        Do While MyReader.Read
            slmiktar += MyReader.Item("MIKTAR")
            datalist.Add(MyReader.Item("ID"))
            datalistx.Add(MyReader.Item("ITEMREF"))
            slcontrol = 1
        Loop
        MyReader.Close()

        ' This is the fallback date if no header row is found; the header loop below overwrites it
        ' and the other header fields.
        Dim TarihX As Date = Now.ToShortDateString
        Dim GisYeri As String = ""
        Dim GAmbar As String = ""
        Dim CisYeri As String = ""
        Dim CAmbar As String = ""
        Dim CRKod As String = ""
        Dim CariRef As String = ""
        Dim TED As String = ""
        Dim TAL As String = ""
        Dim ACK As String = ""
        Dim FisNo As String = ""
        CmdMobil.Connection = ConManuel
        CmdMobil.CommandText = "SELECT * FROM " & QuoteSqlName(Db) & "..DEPOTRANSFIS WHERE ID=@id"
        MyReader = CmdMobil.ExecuteReader
        Do While MyReader.Read
            FisNo = MyReader.Item("FISNO")
            TarihX = MyReader.Item("TARIH")
            GisYeri = MyReader.Item("GISYERI")
            GAmbar = MyReader.Item("GAMBAR")
            CisYeri = MyReader.Item("CISYERI")
            CAmbar = MyReader.Item("CAMBAR")
            CRKod = MyReader.Item("CRKOD")
            CariRef = MyReader.Item("CARIREF")
            TED = MyReader.Item("TED")
            TAL = MyReader.Item("TAL")
            ACK = MyReader.Item("ACK")
        Loop
        MyReader.Close()

        ' For each tracked line, the serial/lot quantities with PLACE '1' are added up. Example:
        ' tracked lines of 5 and 3 give slmiktar 8, so their DEPOSERILOT rows must also total
        ' exactly 8.
        For S = 0 To datalist.Count - 1
            CmdMobil.Connection = ConManuel
            CmdMobil.CommandText = "SELECT ISNULL(SUM(MIKTAR),'0') AS MIKTAR FROM " & QuoteSqlName(Db) & "..DEPOSERILOT WHERE PLACE='1' AND DTRANSREF='" & datalist(S).ToString & "'"
            MyReader = CmdMobil.ExecuteReader
            Do While MyReader.Read
                slmiktaroutdu += MyReader.Item("MIKTAR")
            Loop
            MyReader.Close()
        Next
        ' Together these three checks stop the transfer when tracked lines exist but the
        ' serial/lot total differs from the line total, or either total is zero or negative. Slips
        ' with no tracked lines skip all three.
        If slcontrol = 1 And slmiktaroutdu <> slmiktar Then
            ReceivedData = CompressString("Seri/Lot numaralarında eksikler var. İşlem Durduruldu.")
            Log_SqlControl("ObjectDepofisisle 100->" & "Seri/Lot numaralarında eksikler var. İşlem Durduruldu.")
            Return "error"
        End If
        If slcontrol = 1 And slmiktaroutdu <= 0 Then
            ReceivedData = CompressString("Seri/Lot numaralarında eksikler var. İşlem Durduruldu.")
            Log_SqlControl("ObjectDepofisisle 100->" & "Seri/Lot numaralarında eksikler var. İşlem Durduruldu.")
            Return "error"
        End If
        If slcontrol = 1 And slmiktar <= 0 Then
            ReceivedData = CompressString("Seri/Lot numaralarında eksikler var. İşlem Durduruldu.")
            Log_SqlControl("ObjectDepofisisle 100->" & "Seri/Lot numaralarında eksikler var. İşlem Durduruldu.")
            Return "error"
        End If
        'Seri/Lot alındıysa kontrolleri yapılıyor

        Dim FaturaTable As New DataTable
        ' The predefined columns are strings with defaults. Load matches reader columns to them by
        ' name and adds ID and MIKTAR as new columns, so TRACKTYPE compares as a string further
        ' down.
        Dim FaturaTableColl1 As DataColumn = FaturaTable.Columns.Add("LOGICALREF", System.Type.GetType("System.String"))
        FaturaTableColl1.DefaultValue = "0"
        Dim FaturaTableColl2 As DataColumn = FaturaTable.Columns.Add("CODE", System.Type.GetType("System.String"))
        FaturaTableColl2.DefaultValue = ""
        Dim FaturaTableColl3 As DataColumn = FaturaTable.Columns.Add("NAME", System.Type.GetType("System.String"))
        FaturaTableColl3.DefaultValue = ""
        Dim FaturaTableColl4 As DataColumn = FaturaTable.Columns.Add("BIRIM", System.Type.GetType("System.String"))
        FaturaTableColl4.DefaultValue = ""
        Dim FaturaTableColl5 As DataColumn = FaturaTable.Columns.Add("BIRIMREF", System.Type.GetType("System.String"))
        FaturaTableColl5.DefaultValue = ""
        Dim FaturaTableColl6 As DataColumn = FaturaTable.Columns.Add("UNITSETREF", System.Type.GetType("System.String"))
        FaturaTableColl6.DefaultValue = "0"
        Dim FaturaTableColl14 As DataColumn = FaturaTable.Columns.Add("TRACKTYPE", System.Type.GetType("System.String"))
        FaturaTableColl14.DefaultValue = "0"
        CmdMobil.Connection = ConManuel
        ' A NULL line quantity loads as 1 here, unlike the checks above, where NULL counted as 0.
        CmdMobil.CommandText = "Select ITEM.ITEMREF AS LOGICALREF, ITEM.CODE AS CODE, ITEM.NAME AS NAME, ITEM.BIRIM AS BIRIM, ITEM.BIRIMREF AS BIRIMREF, ISNULL(ITEM.BSETREF,'0') AS UNITSETREF, ITEM.ID AS ID, ISNULL(ITEM.MIKTAR,'1') AS MIKTAR, ITEM.TRACKTYPE AS TRACKTYPE FROM " & QuoteSqlName(Db) & "..DEPOTRANS ITEM WHERE ITEM.FISREF=@id"
        MyReader = CmdMobil.ExecuteReader
        FaturaTable.Load(MyReader)
        MyReader.Close()

        ' This return is also a plain message, not "error".
        If FaturaTable.Rows.Count = 0 Then
            Return "Kayıt Bulunamadı"
        End If

        Dim LKRED As String = ""
        Dim DENO As String = ""
        Dim SONTEB As String = ""
        Dim TCRED As String = ""
        Dim TRESENO As String = ""

        ' The XML is built entirely in memory. Any exception while writing it is caught below, and
        ' the method then returns "error" before anything is sent.
        Dim strWriter As StringWriter = New StringWriter(New System.Text.StringBuilder())
        Dim xmlWriter As XmlTextWriter = New XmlTextWriter(strWriter)
        xmlWriter.WriteStartDocument(True)
        xmlWriter.Formatting = System.Xml.Formatting.Indented
        xmlWriter.Indentation = 2

        xmlWriter.WriteStartElement("MATERIAL_SLIPS")
        Try
            xmlWriter.WriteStartElement("SLIP")
            xmlWriter.WriteAttributeString("DBOP", "INS")
            xmlWriter.WriteElementString("GROUP", "3")
            xmlWriter.WriteElementString("TYPE", "25")
            xmlWriter.WriteElementString("NUMBER", FisNo)
            ' The slip date is written as day.month.year with two-digit day and month; for
            ' example, day 5 of month 3 gives "05.03." followed by the year.
            xmlWriter.WriteElementString("DATE", Format(TarihX.Day, "00") & "." & Format(TarihX.Month, "00") & "." & TarihX.Year)
            xmlWriter.WriteElementString("TIME", saathesaplama(Now))
            xmlWriter.WriteElementString("DOC_NUMBER", FisNo)
            xmlWriter.WriteElementString("DOC_TRACK_NR", FisNo)

            xmlWriter.WriteElementString("AUXIL_CODE", "")
            xmlWriter.WriteElementString("AUTH_CODE", "")
            xmlWriter.WriteElementString("ARP_CODE", CRKod)
            ' Warehouse and division fields hold comma-separated text, and only the part before
            ' the first comma is used as an integer. For example, "2,Central" gives 2. Non-numeric
            ' text throws and is caught below.
            xmlWriter.WriteElementString("SOURCE_WH", CType(Split(CAmbar, ",")(0), Int32))
            xmlWriter.WriteElementString("SOURCE_COST_GRP", CType(Split(CAmbar, ",")(0), Int32))
            xmlWriter.WriteElementString("SOURCE_DIVISION_NR", CType(Split(CisYeri, ",")(0), Int32))
            xmlWriter.WriteElementString("DEST_WH", CType(Split(GAmbar, ",")(0), Int32))
            xmlWriter.WriteElementString("DEST_COST_GRP", CType(Split(GAmbar, ",")(0), Int32))
            xmlWriter.WriteElementString("DEST_DIVISION_NR", CType(Split(GisYeri, ",")(0), Int32))
            ' Mid keeps at most the first 50 characters of each footnote.
            xmlWriter.WriteElementString("FOOTNOTE1", Mid(ACK, 1, 50))
            xmlWriter.WriteElementString("FOOTNOTE2", Mid(TED, 1, 50))
            xmlWriter.WriteElementString("FOOTNOTE3", Mid(TAL, 1, 50))
            xmlWriter.WriteElementString("FOOTNOTE4", "")
            xmlWriter.WriteElementString("CREATED_BY", "1")
            xmlWriter.WriteElementString("DATE_CREATED", Format(Now.Day, "00") & "." & Format(Now.Month, "00") & "." & Now.Year)
            xmlWriter.WriteElementString("HOUR_CREATED", Format(Now.Hour, "00"))
            xmlWriter.WriteElementString("MIN_CREATED", Format(Now.Minute, "00"))
            xmlWriter.WriteElementString("SEC_CREATED", Format(Now.Second, "00"))
            xmlWriter.WriteElementString("CURRSEL_TOTALS", "1")
            xmlWriter.WriteElementString("RC_RATE", "0")

            Dim tkynsira As Integer = 0
            Dim iclinesira As Integer = 0
            Dim iskfine2 As String = ""
            Dim iskfineoran2 As String = ""
            Dim birimpayda As Double = 1
            Dim birimpay As Double = 1
            Dim birimpayda2 As Double = 0
            Dim kulmiktar As Double = 1
            Dim birim As Double = 0
            Dim hckdv As Double = 0
            Dim miktar As Double = 0
            Dim tutar As Double = 0
            Dim isktutar As Double = 0
            Dim kdvtutar As Double = 0
            Dim kdvyuzde As Double = 0
            Dim toptutar As Double = 0
            Dim toptutarnet As Double = 0
            Dim depiid As String = ""
            Dim depiid2 As String = ""
            Dim iskfine As String = ""
            Dim iskfineoran As String = ""
            ' This is the expiry date written when no SLTRANS row is read, built by parsing a
            ' day-first string for 31 December of the current year.
            Dim popupsqltarihx As Date = "31-12-" & Now.Year
            Dim Seriixx As New List(Of String)
            xmlWriter.WriteStartElement("TRANSACTIONS")

            For I = 0 To FaturaTable.Rows.Count - 1
                ' The factors are reset for every line so one line's conversion cannot leak into
                ' the next; if no unit row is found, both stay 1.
                birimpayda = 1
                birimpay = 1
                birimpayda2 = 0
                CmdManuel.Connection = ConManuel
                ' ISNULL prefers the item-specific conversion factors from the company _ITMUNITA
                ' table and falls back to the unit-set factors. The item join is a LEFT OUTER
                ' JOIN, so a unit without an item override still returns a row.
                CmdManuel.CommandText = "SELECT UNIT.LOGICALREF AS UNITLOGICALREF,UNIT.CODE AS UNITCODE,UNIT.NAME AS UNITNAME,UNIT.UNITSETREF AS UNITUNITSETREF,UNIT.LINENR AS UNITLINENR,ITMU.LOGICALREF AS ITMULOGICALREF,ISNULL(ITMU.CONVFACT1,UNIT.CONVFACT1) AS ITMUCONVFACT1,ISNULL(ITMU.CONVFACT2,UNIT.CONVFACT2) AS ITMUCONVFACT2  FROM " & QuoteSqlName(logoveritabani) & ".." & QuoteSqlName(logosirket & "_UNITSETL") & " UNIT WITH(NOLOCK)  LEFT OUTER JOIN " & QuoteSqlName(logoveritabani) & ".." & QuoteSqlName(logosirket & "_ITMUNITA") & " ITMU WITH(NOLOCK) ON (UNIT.LOGICALREF  =  ITMU.UNITLINEREF AND ITMU.ITEMREF='" & FaturaTable.Rows(I)("LOGICALREF") & "') WHERE UNIT.LOGICALREF='" & FaturaTable.Rows(I)("BIRIMREF") & "'"
                MyReader = CmdManuel.ExecuteReader
                Do While MyReader.Read
                    birimpayda = MyReader.Item("ITMUCONVFACT1")
                    birimpay = MyReader.Item("ITMUCONVFACT2")
                Loop
                MyReader.Close()
                ' Example with MIKTAR 24, CONVFACT1 1 and CONVFACT2 12: TRACKTYPE 1 writes
                ' quantity 24 with conversions 24 and 288 (24/1*12). TRACKTYPE 2 writes quantity 2
                ' (24*1/12) with conversions 1 and 12. Any other type writes quantity 24 with
                ' conversions 1 and 12.
                If FaturaTable.Rows(I)("TRACKTYPE") = "1" Then
                    kulmiktar = FaturaTable.Rows(I)("MIKTAR")
                    birim = FaturaTable.Rows(I)("MIKTAR")
                    hckdv = (CDbl(FaturaTable.Rows(I)("MIKTAR")) / birimpayda) * birimpay
                ElseIf FaturaTable.Rows(I)("TRACKTYPE") = "2" Then
                    kulmiktar = (CDbl(FaturaTable.Rows(I)("MIKTAR")) * birimpayda) / birimpay
                    birim = birimpayda
                    hckdv = birimpay
                Else
                    kulmiktar = FaturaTable.Rows(I)("MIKTAR")
                    birim = birimpayda
                    hckdv = birimpay
                End If
                ' tkynsira numbers the transactions from 1 in table order.
                tkynsira += 1
                xmlWriter.WriteStartElement("TRANSACTION")
                xmlWriter.WriteElementString("ITEM_CODE", FaturaTable.Rows(I)("CODE"))
                xmlWriter.WriteElementString("LINE_TYPE", "0")
                'Kaynak Antrepo
                xmlWriter.WriteElementString("SOURCEINDEX", CType(Split(CAmbar, ",")(0), Int32))
                xmlWriter.WriteElementString("SOURCECOSTGRP", CType(Split(CAmbar, ",")(0), Int32))
                'Hedef Antrepo
                xmlWriter.WriteElementString("DESTINDEX", CType(Split(GAmbar, ",")(0), Int32))
                xmlWriter.WriteElementString("DESTCOSTGRP", CType(Split(GAmbar, ",")(0), Int32))
                xmlWriter.WriteElementString("LINE_NUMBER", tkynsira)
                xmlWriter.WriteElementString("QUANTITY", rakamvn(kulmiktar))
                xmlWriter.WriteElementString("RC_XRATE", "1")
                xmlWriter.WriteElementString("UNIT_CODE", FaturaTable.Rows(I)("BIRIM"))
                xmlWriter.WriteElementString("UNIT_CONV1", rakamvn(birim))
                xmlWriter.WriteElementString("UNIT_CONV2", rakamvn(hckdv))

                xmlWriter.WriteElementString("EDT_CURR", "1")

                ' The serial/lot references are collected again for each line, so SL_DETAILS lists
                ' only this line's rows.
                Seriixx.Clear()
                iclinesira = 0
                CmdMobil.Connection = ConManuel
                CmdMobil.CommandText = "SELECT * FROM " & QuoteSqlName(Db) & "..DEPOSERILOT WHERE PLACE='1' AND DTRANSREF='" & FaturaTable.Rows(I)("ID") & "'"
                MyReader = CmdMobil.ExecuteReader
                Do While MyReader.Read
                    Seriixx.Add(MyReader.Item("SLTRANSREF"))
                Loop
                MyReader.Close()
                ' SL_DETAILS is written only when the line has serial/lot rows, so untracked lines
                ' produce a TRANSACTION with no detail block.
                If Seriixx.Count > 0 Then
                    xmlWriter.WriteStartElement("SL_DETAILS")
                    For S = 0 To Seriixx.Count - 1
                        ' The per-serial values are reset to "0" and 0. If the SLTRANS or
                        ' DEPOSERILOT lookup below returns no row, those defaults are what gets
                        ' written.
                        depiid = "0"
                        depiid2 = "0"
                        iskfine = "0"
                        miktar = 0
                        tutar = 0
                        isktutar = 0
                        kdvtutar = 0
                        kdvyuzde = 0
                        toptutar = 0
                        toptutarnet = 0

                        iclinesira += 1

                        'Seri Satırları
                        CmdManuel.Connection = ConManuel
                        ' The serial/lot transaction is read from the period-prefixed _SLTRANS
                        ' table. If several rows matched, the last one read would win.
                        CmdManuel.CommandText = "SELECT * FROM " & QuoteSqlName(logoveritabani) & ".." & QuoteSqlName(logodonem & "_SLTRANS") & " WITH(NOLOCK) WHERE LOGICALREF='" & Seriixx(S).ToString & "'"
                        MyReader = CmdManuel.ExecuteReader
                        Do While MyReader.Read
                            depiid = MyReader.Item("STTRANSREF")
                            depiid2 = MyReader.Item("LOGICALREF")
                            iskfine = MyReader.Item("SLREF")
                            popupsqltarihx = MyReader.Item("EXPDATE")
                            iskfineoran = MyReader.Item("SLTYPE")
                        Loop
                        MyReader.Close()
                        ' The factors are reset to 1 here, so the lot formulas below reduce to the
                        ' raw amount. For example, MIKTAR 4 gives 4 for every lot quantity field.
                        birimpayda = 1
                        birimpay = 1

                        Dim depino As String = ""
                        CmdMobil.Connection = ConManuel
                        CmdMobil.CommandText = "SELECT SERILOT,ISNULL(MIKTAR,1) AS MIKTAR FROM " & QuoteSqlName(Db) & "..DEPOSERILOT WHERE PLACE='1' AND SLTRANSREF='" & Seriixx(S).ToString & "' AND DTRANSREF='" & FaturaTable.Rows(I)("ID") & "'"
                        MyReader = CmdMobil.ExecuteReader
                        Do While MyReader.Read
                            depino = MyReader.Item("SERILOT")
                            ' SLTYPE "1" copies the counted amount into every quantity field, and
                            ' SLTYPE "2" writes 1 into each. Any other SLTYPE leaves them at the
                            ' zeros set above.
                            If iskfineoran = "1" Then
                                miktar = (CDbl(MyReader.Item("MIKTAR")) / birimpayda) * birimpay
                                tutar = (CDbl(MyReader.Item("MIKTAR")) / birimpayda) * birimpay
                                isktutar = MyReader.Item("MIKTAR")
                                kdvtutar = 0
                                kdvyuzde = 0
                                toptutar = MyReader.Item("MIKTAR")
                                toptutarnet = (CDbl(MyReader.Item("MIKTAR")) / birimpayda) * birimpay
                            ElseIf iskfineoran = "2" Then
                                miktar = 1
                                tutar = 1
                                isktutar = 1
                                kdvtutar = 0
                                kdvyuzde = 0
                                toptutar = 1
                                toptutarnet = 1
                            End If
                        Loop
                        MyReader.Close()
                        ' Each SERIAL_LOT_TRN takes its source references from SLTRANS and its
                        ' code and amounts from the mobile DEPOSERILOT row.
                        xmlWriter.WriteStartElement("SERIAL_LOT_TRN")
                        xmlWriter.WriteElementString("SOURCE_MT_REFERENCE", depiid)
                        xmlWriter.WriteElementString("SOURCE_SLT_REFERENCE", depiid2)
                        xmlWriter.WriteElementString("SOURCE_QUANTITY", rakamvn(tutar))
                        xmlWriter.WriteElementString("IOCODE", "3")
                        xmlWriter.WriteElementString("SOURCE_WH", CType(Split(CAmbar, ",")(0), Int32))
                        xmlWriter.WriteElementString("SL_TYPE", iskfineoran)
                        xmlWriter.WriteElementString("SL_CODE", depino)
                        xmlWriter.WriteElementString("MU_QUANTITY", rakamvn(tutar))
                        xmlWriter.WriteElementString("UNIT_CODE", FaturaTable.Rows(I)("BIRIM"))
                        xmlWriter.WriteElementString("QUANTITY", rakamvn(isktutar))
                        xmlWriter.WriteElementString("UNIT_CONV1", rakamvn(toptutar))
                        xmlWriter.WriteElementString("UNIT_CONV2", rakamvn(toptutarnet))
                        xmlWriter.WriteElementString("DATE_EXPIRED", Format(popupsqltarihx.Day, "00") & "." & Format(popupsqltarihx.Month, "00") & "." & popupsqltarihx.Year)
                        xmlWriter.WriteEndElement()
                    Next
                    xmlWriter.WriteEndElement()
                End If
                ' Closing the elements in this order keeps TRANSACTION, TRANSACTIONS, SLIP and
                ' MATERIAL_SLIPS properly nested.
                xmlWriter.WriteEndElement() 'Transaction Sonu
            Next
            xmlWriter.WriteEndElement() 'Transactions Sonu
            xmlWriter.WriteEndElement() 'Slip Sonu
            xmlWriter.WriteEndElement() 'MATERIAL_SLIPS Sonu
            xmlWriter.WriteEndDocument()
        Catch ex As Exception
            Log_SqlControl("ObjectDepofisisle 102->" & Err.Description)
            ReceivedData = CompressString(Err.Description)
            Return "error"
        End Try
        ' LogoXmlStr holds the finished XML, and the same text is encoded below for the write.
        LogoXmlStr = strWriter.ToString()

        ' If the object connection check does not return "ok", one reconnect is tried; if that
        ' also fails, nothing is sent and the slip stays unmarked.
        Dim ComCtrl As String = ObjectControl()
        If ComCtrl <> "ok" Then
            Log_SqlControl("ObjectDepofisisle ObjectControl->" & ComCtrl)
            Dim ConRnd = ObjectConnect()
            If ConRnd <> "ok" Then
                ReceivedData = CompressString(ConRnd)
                Log_SqlControl("ObjectDepofisisle ObjectConnect->" & ConRnd)
                Return "error"
            End If
        End If

        Dim ObClass = New ObjectClass

        ' The XML goes to ObjectWrite as UTF-8 bytes. Deger(0) carries the status and Deger(1) the
        ' detail or error text.
        Dim Deger() As String = ObClass.ObjectWrite(ObClass.GetUnityObjects(1), Encoding.UTF8.GetBytes(strWriter.ToString))
        If Deger(0) = "ok" Then
            Dim LGUID = "0"
            ' The detail text is pipe-separated. For example, "x|logicalref|1234" sets LGUID to
            ' "1234"; any other second part leaves it as "0".
            If Split(Deger(1), "|")(1) = "logicalref" Then
                LGUID = Split(Deger(1), "|")(2)
            End If
            CmdMobil.Connection = ConManuel
            ' @lfref sits next to the @id added earlier, so the UPDATE changes only this slip.
            CmdMobil.Parameters.AddWithValue("@lfref", LGUID)
            ' The slip is marked with ONAY '5' and the returned reference, and this happens only
            ' after a write that reported "ok".
            CmdMobil.CommandText = "UPDATE " & QuoteSqlName(Db) & "..DEPOTRANSFIS SET ONAY='5',LFREF=@lfref WHERE ID=@id"
            CmdMobil.ExecuteNonQuery()
            ObClass.Dispose()
            Return "ok"
        ElseIf Deger(0) = "error" Then
            ReceivedData = CompressString(Deger(1))
            Log_SqlControl("ObjectDepofisisle ObjectWriteStr->" & Deger(1))
            ObClass.Dispose()
            Return "error"
        Else
            ObClass.Dispose()
            Return "ok"
        End If
        End Using
    End Function

    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket, so "my]db" becomes "[my]]db]".
    ''' Null or empty input comes back unchanged. Company and period prefixes are joined to the
    ''' table suffix before quoting, so they are quoted as one name.
    ''' </summary>
    Private Shared Function QuoteSqlName(ByVal name As String) As String
        If String.IsNullOrEmpty(name) Then
            Return name
        End If
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

End Class
