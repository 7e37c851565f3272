Imports Newtonsoft.Json
Imports System.Data.SqlClient
Partial Public Class LogoManualClass
    Implements IDisposable
    Public Function LogoNormalFisisle(arg2 As String, id As String) As String
        Dim sunucuadi As String
        Dim logofarkveritabani As String
        Dim kullanici As String
        Dim sifre As String
        Dim objecttip As String
        Dim logoveritabani As String
        Dim logosirket As String
        Dim logodonem As String

        sunucuadi = Split(arg2, "<#>")(1)
        logofarkveritabani = Split(arg2, "<#>")(2)
        kullanici = Split(arg2, "<#>")(3)
        sifre = Split(arg2, "<#>")(4)
        objecttip = Split(arg2, "<#>")(6)
        logoveritabani = Split(arg2, "<#>")(7)
        logosirket = Split(arg2, "<#>")(8)
        logodonem = Split(arg2, "<#>")(9)


        Dim sqlcommand1 As New SqlClient.SqlCommand
        Using sqllconn As New SqlClient.SqlConnection
        Dim sqlcommand2 As New SqlClient.SqlCommand
        Try
            sqllconn.ConnectionString = "Server=" + sunucuadi + ";User ID=" + kullanici + ";Password=" + sifre + ""
            sqllconn.Open()
            If sqllconn.State = ConnectionState.Open Then
                sqlcommand2.Connection = sqllconn
                sqlcommand2.CommandText = "Set DateFormat dmy"
                sqlcommand2.ExecuteNonQuery()
            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Return "error"
            End If

        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("LogoNormalFisisle 100->" + Err.Description)
            Return "error"
        End Try

        Dim sqldatareader1 As SqlClient.SqlDataReader
        Dim list1 As New List(Of String)
        Dim sorgutarih As Date = Now
        Dim logocikisambarno As String = ""
        Dim hatavar As Integer = 0

        sqlcommand1.Parameters.AddWithValue("@id", If(id, ""))
        sqlcommand1.Connection = sqllconn
        sqlcommand1.CommandText = "SELECT ID, ISNULL(MIKTAR,'0') AS MIKTAR FROM " + logofarkveritabani + "..DEPOTRANS WHERE TRACKTYPE IN(1,2) AND FISREF=@id"
        sqldatareader1 = sqlcommand1.ExecuteReader()

        While sqldatareader1.Read()
            If CDbl(sqldatareader1("MIKTAR")) <= 0 Then
                hatavar = 1
            End If
        End While

        sqldatareader1.Close()

        If hatavar = 1 Then
            ErrorString = "error"
            ReceivedData = CompressString("Miktarı sıfır olan satırlar var. İşlem Durduruldu.")
            Log_SqlControl("LogoNormalFisisle 101->Miktarı sıfır olan satırlar var. İşlem Durduruldu.")
            Return "error"
        End If


        Try
            sqlcommand1.Connection = sqllconn
            sqlcommand1.CommandText = "Select * FROM " + logofarkveritabani + "..DEPOTRANSFIS WHERE ID=@id"
            sqldatareader1 = sqlcommand1.ExecuteReader()

            While sqldatareader1.Read()
                logocikisambarno = sqldatareader1("CAMBAR").ToString
            End While
            sqldatareader1.Close()


        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("LogoNormalFisisle 102->" + Err.Description)
            Return "error"
        End Try

        Dim dt = New DataTable()
        dt.Columns.Add("LOGICALREF", Type.GetType("System.String")).DefaultValue = "0"
        dt.Columns.Add("CODE", Type.GetType("System.String")).DefaultValue = ""
        dt.Columns.Add("NAME", Type.GetType("System.String")).DefaultValue = ""
        dt.Columns.Add("BIRIM", Type.GetType("System.String")).DefaultValue = ""
        dt.Columns.Add("BIRIMREF", Type.GetType("System.String")).DefaultValue = ""
        dt.Columns.Add("UNITSETREF", Type.GetType("System.String")).DefaultValue = "0"
        dt.Columns.Add("TRACKTYPE", Type.GetType("System.String")).DefaultValue = "0"


        sqlcommand1.Connection = sqllconn
        sqlcommand1.CommandText = "Select ITEM.ITEMREF As LOGICALREF, ITEM.CODE As CODE, ITEM.NAME As NAME, ITEM.BIRIM As BIRIM, ITEM.BIRIMREF As BIRIMREF, ISNULL(ITEM.BSETREF,'0') AS UNITSETREF, ITEM.ID AS ID, ISNULL(REPLACE(ITEM.MIKTAR,',','.'),'1') AS MIKTAR, ITEM.TRACKTYPE AS TRACKTYPE FROM " + logofarkveritabani + "..DEPOTRANS ITEM WHERE ITEM.FISREF=@id"
        sqldatareader1 = sqlcommand1.ExecuteReader()
        dt.Load(sqldatareader1)
        sqldatareader1.Close()


        Dim logofisno As String = ""
        Dim calismayili As Integer = 0
        Dim logocikisisyeri As String = ""
        Dim logogirisisyeri As String = ""
        Dim logogirisambarno As String = ""
        Dim logoaciklama1 As String = ""
        Dim logocarikod As String = ""
        Dim logocariref As String = ""
        Dim logomaincarikod As String = ""
        Dim logoaciklama2 As String = ""
        Dim logoaciklama3 As String = ""
        Dim logofistarihi As Date
        Dim logoccikislinetransref As String = ""
        Dim logocgiristransref As String = ""
        Dim logoozaldodurum As String = ""

        Try
            sqlcommand1.Connection = sqllconn
            sqlcommand1.CommandText = "Select * FROM " + logofarkveritabani + "..DEPOTRANSFIS WHERE ID=@id"
            sqldatareader1 = sqlcommand1.ExecuteReader()

            While sqldatareader1.Read()
                logofisno = sqldatareader1("FISNO").ToString
                logocikisambarno = sqldatareader1("CAMBAR").ToString
                logocikisisyeri = sqldatareader1("CISYERI").ToString
                logogirisambarno = sqldatareader1("GAMBAR").ToString
                logogirisisyeri = sqldatareader1("GISYERI").ToString
                logocariref = sqldatareader1("CARIREF").ToString
                logocarikod = sqldatareader1("CRKOD").ToString
                logomaincarikod = sqldatareader1("CRKOD").ToString + "-" + sqldatareader1("CARI").ToString
                logoaciklama2 = sqldatareader1("TED").ToString
                logoaciklama3 = sqldatareader1("TAL").ToString
                logoaciklama1 = sqldatareader1("ACK").ToString
                logofistarihi = CDate(sqldatareader1("TARIH").ToString)
                logoozaldodurum = sqldatareader1("ONAY").ToString
            End While
            sqldatareader1.Close()

        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("LogoNormalFisisle 103->" + Err.Description)
            Return "error"
        End Try

        If dt.Rows.Count = 0 Then
            ErrorString = "error"
            ReceivedData = CompressString("İşlenecek Fiş Bulunamadı")
            Log_SqlControl("LogoNormalFisisle 104->İşlenecek Fiş Bulunamadı")
            Return "error"
        End If

        Dim sqlstring As String = ""
        Dim sqlstring1 As String = ""
        Dim logostfichetransref As String = ""
        Dim logostfichemaxtrcode As String = "1"

        Try
            logostfichemaxtrcode = Split(logoaciklama2, "-")(0)
        Catch ex As Exception
            logostfichemaxtrcode = "1"
        End Try


        Try
            sqlcommand2.CommandText = "SET TRANSACTION ISOLATION LEVEL READ COMMITTED BEGIN TRANSACTION"
            sqlcommand2.ExecuteNonQuery()
        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("BEGIN TRANSACTION->" + Err.Description)
            Return "error"
        End Try

        '******************STFICHE******************

        sqlstring1 = My.Resources.AMBARFIS.ToString
        sqlstring1 = Replace(sqlstring1, "<VERITABANI>", logoveritabani)
        sqlstring1 = Replace(sqlstring1, "<sorgufirmalıdonemlı>", logodonem)
        sqlstring1 = Replace(sqlstring1, "<FISNO>", logofisno)
        sqlstring1 = Replace(sqlstring1, "<TARIH>", Format(sorgutarih.Day, "00") + "-" + Format(sorgutarih.Month, "00") + "-" & sorgutarih.Year)
        sqlstring1 = Replace(sqlstring1, "<SAAT>", saathesaplama(Now))

        sqlstring1 = Replace(sqlstring1, "<BELGENO>", logofisno)
        sqlstring1 = Replace(sqlstring1, "<OZELKOD>", "")
        sqlstring1 = Replace(sqlstring1, "<DOKIZNO>", logofisno)

        sqlstring1 = Replace(sqlstring1, "<CIKISAMBARNO>", CInt(Split(logocikisambarno, ",")(0)))
        sqlstring1 = Replace(sqlstring1, "<CIKISISYERI>", CInt(Split(logocikisisyeri, ",")(0)))
        sqlstring1 = Replace(sqlstring1, "<CIKISFABRIKANO>", "0")
        sqlstring1 = Replace(sqlstring1, "<GIRISAMBARNO>", CInt(Split(logogirisambarno, ",")(0)))
        sqlstring1 = Replace(sqlstring1, "<GIRISISYERI>", CInt(Split(logogirisisyeri, ",")(0)))
        sqlstring1 = Replace(sqlstring1, "<GIRISFABRIKA>", "0")
        sqlstring1 = Replace(sqlstring1, "<KULLANICI>", "1")
        sqlstring1 = Replace(sqlstring1, "<ACIKLAMA1>", sqltirnak(Mid(logoaciklama1, 1, 50)))
        sqlstring1 = Replace(sqlstring1, "<ACIKLAMA2>", sqltirnak(Mid(logoaciklama2, 1, 50)))
        sqlstring1 = Replace(sqlstring1, "<ACIKLAMA3>", sqltirnak(Mid(logoaciklama3, 1, 50)))
        sqlstring1 = Replace(sqlstring1, "<ACIKLAMA4>", "")
        sqlstring1 = Replace(sqlstring1, "<CARIREF>", logocariref)
        sqlstring1 = Replace(sqlstring1, "<SATELREF>", "0")
        sqlstring1 = Replace(sqlstring1, "<GENEXCTYP>", "3")
        sqlstring1 = Replace(sqlstring1, "<LINEEXCTYP>", "0")
        sqlstring1 = Replace(sqlstring1, "<GUID>", System.Guid.NewGuid().ToString)

        '--INSERT INTO--
        sqlcommand2.Connection = sqllconn
        sqlcommand2.CommandText = sqlstring1


        Try
            sqldatareader1 = sqlcommand2.ExecuteReader
            While sqldatareader1.Read
                logostfichetransref = sqldatareader1.Item("SCOPE_ID_COLUMN")
            End While
            sqldatareader1.Close()

        Catch ex As Exception
            sqldatareader1.Close()
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("LogoNormalFisisle 105->" + Err.Description)
            GoTo HataVar
        End Try

        If logostfichetransref = "" Then
            ErrorString = "error"
            ReceivedData = CompressString("Fiş İşlenmedi")
            Log_SqlControl("LogoNormalFisisle 106->Fiş İşlenmedi")
            GoTo HataVar
        End If

        '********1
        'CİKİSDEPO SLTRANS
        '*************CİKİS*************

        Dim logoccslotinslliref As String = ""
        Dim logosatirsirano As Integer = 0
        Dim sqlstring2 As String = ""
        Dim logocinunitpriceamount As Double = 1
        Dim logocinamount As Double = 1
        Dim logoslotsirano As Integer = 0
        Dim sarafis As String = ""
        Dim logocoutcost As Double = 0
        Dim logocmiktar As Double = 1
        Dim logocuinfo1 As Double = 0
        Dim logocuinfo2 As Double = 0
        Dim logocslotinslamount As Double = 0
        Dim logocslotpriceamount As Double = 0
        Dim logocslotpriceucurr As Double = 0
        Dim logocslotpriceuprice As Double = 0
        Dim logocslottmpuprice As Double = 0
        Dim logocslotprice As Double = 0
        Dim logocslotunitprice As Double = 0
        Dim logocslotpricecurr As Double = 0
        Dim serilotsararef1 As String = ""
        Dim serilotsararef2 As String = ""
        Dim serilotlotno As String = ""
        Dim logocslottrackingtype As String = ""
        Dim serilotsktarih As Date = CDate("21-12-" & Now.Year)

        Dim mSerilotliste As New List(Of String)
        Dim mSerilotMiktarliste As New List(Of String)

        For i = 0 To dt.Rows.Count - 1

            logocinunitpriceamount = 1
            logocinamount = 1
            logocoutcost = 0


            sqlcommand2.Connection = sqllconn
            sqlcommand2.CommandText = "SELECT UNIT.LOGICALREF AS UNITLOGICALREF,UNIT.CODE AS UNITCODE,UNIT.NAME AS UNITNAME,UNIT.UNITSETREF AS UNITUNITSETREF,UNIT.LINENR AS UNITLINENR,ITMU.LOGICALREF AS ITMULOGICALREF,ISNULL(ITMU.CONVFACT1,UNIT.CONVFACT1) AS ITMUCONVFACT1,ISNULL(ITMU.CONVFACT2,UNIT.CONVFACT2) AS ITMUCONVFACT2 " &
            " FROM " + logoveritabani + ".." + logosirket + "_UNITSETL UNIT WITH(NOLOCK) " &
            " LEFT OUTER JOIN " + logoveritabani + ".." + logosirket + "_ITMUNITA ITMU WITH(NOLOCK) ON (UNIT.LOGICALREF  =  ITMU.UNITLINEREF AND ITMU.ITEMREF='" & dt.Rows(i)("LOGICALREF") & "') " &
            "WHERE UNIT.LOGICALREF='" & dt.Rows(i)("BIRIMREF") & "'"

            sqldatareader1 = sqlcommand2.ExecuteReader()
            While sqldatareader1.Read()

                logocinunitpriceamount = CDbl(sqldatareader1("ITMUCONVFACT1"))
                logocinamount = CDbl(sqldatareader1("ITMUCONVFACT2"))

            End While
            sqldatareader1.Close()

            If dt.Rows(i)("TRACKTYPE") = "1" Then
                logocmiktar = CDbl(dt.Rows(i)("MIKTAR"))
                logocuinfo1 = CDbl(dt.Rows(i)("MIKTAR"))
                logocuinfo2 = CDbl(dt.Rows(i)("MIKTAR")) / logocinunitpriceamount * logocinamount
            ElseIf dt.Rows(i)("TRACKTYPE") = "2" Then
                logocmiktar = CDbl(dt.Rows(i)("MIKTAR")) * logocinunitpriceamount / logocinamount
                logocuinfo1 = logocinunitpriceamount
                logocuinfo2 = logocinamount
            Else
                logocmiktar = CDbl(dt.Rows(i)("MIKTAR"))
                logocuinfo1 = logocinunitpriceamount
                logocuinfo2 = logocinamount
            End If

            logosatirsirano = logosatirsirano + 1
            sqlstring2 = My.Resources.AMBARLINE.ToString
            sqlstring2 = Replace(sqlstring2, "<VERITABANI>", logoveritabani)
            sqlstring2 = Replace(sqlstring2, "<sorgufirmalıdonemlı>", logodonem)
            sqlstring2 = Replace(sqlstring2, "<STOKREF>", dt.Rows(i)("LOGICALREF"))
            sqlstring2 = Replace(sqlstring2, "<TARIH>", Format(sorgutarih.Day, "00") + "-" + Format(sorgutarih.Month, "00") + "-" & sorgutarih.Year)
            sqlstring2 = Replace(sqlstring2, "<SAAT>", saathesaplama(Now))

            sqlstring2 = Replace(sqlstring2, "<IOCODE>", "3")
            sqlstring2 = Replace(sqlstring2, "<CIKISAMBAR>", CInt(Split(logocikisambarno, ",")(0)))
            sqlstring2 = Replace(sqlstring2, "<GIRISAMBAR>", CInt(Split(logogirisambarno, ",")(0)))
            sqlstring2 = Replace(sqlstring2, "<CIKISFABRIKANO>", "0")
            sqlstring2 = Replace(sqlstring2, "<STOKFISREF>", logostfichetransref)
            sqlstring2 = Replace(sqlstring2, "<MIKTAR>", rakamvn(logocmiktar))
            sqlstring2 = Replace(sqlstring2, "<BIRIMREF>", dt.Rows(i)("BIRIMREF"))
            sqlstring2 = Replace(sqlstring2, "<BIRIMSETREF>", dt.Rows(i)("UNITSETREF"))
            sqlstring2 = Replace(sqlstring2, "<UINFO1>", rakamvn(logocuinfo1))
            sqlstring2 = Replace(sqlstring2, "<UINFO2>", rakamvn(logocuinfo2))
            sqlstring2 = Replace(sqlstring2, "<CARIREF>", logocariref)
            sqlstring2 = Replace(sqlstring2, "<AY>", sorgutarih.Month)
            sqlstring2 = Replace(sqlstring2, "<YIL>", sorgutarih.Year)
            sqlstring2 = Replace(sqlstring2, "<SIRANO>", logosatirsirano)
            sqlstring2 = Replace(sqlstring2, "<GUID>", System.Guid.NewGuid().ToString)

            '--INSERT INTO--
            sqlcommand2.Connection = sqllconn
            sqlcommand2.CommandText = sqlstring2

            Try
                sqldatareader1 = sqlcommand2.ExecuteReader
                While sqldatareader1.Read
                    logoccikislinetransref = sqldatareader1.Item("SCOPE_ID_COLUMN")
                End While
                sqldatareader1.Close()

            Catch ex As Exception
                sqldatareader1.Close()
                ErrorString = "error"
                ReceivedData = CompressString(Err.Description)
                Log_SqlControl("LogoNormalFisisle 107->" + Err.Description)
                GoTo HataVar
            End Try

            If logoccikislinetransref = "" Then
                ErrorString = "error"
                ReceivedData = CompressString("Fiş İşlenmedi")
                Log_SqlControl("LogoNormalFisisle 108->Fiş İşlenmedi")
                GoTo HataVar
            End If

            '*******************GİRİS**************

            sqlstring2 = My.Resources.AMBARLINE.ToString
            sqlstring2 = Replace(sqlstring2, "<VERITABANI>", logoveritabani)
            sqlstring2 = Replace(sqlstring2, "<sorgufirmalıdonemlı>", logodonem)
            sqlstring2 = Replace(sqlstring2, "<STOKREF>", dt.Rows(i)("LOGICALREF"))
            sqlstring2 = Replace(sqlstring2, "<TARIH>", Format(sorgutarih.Day, "00") + "-" + Format(sorgutarih.Month, "00") + "-" & sorgutarih.Year)
            sqlstring2 = Replace(sqlstring2, "<SAAT>", saathesaplama(Now))

            sqlstring2 = Replace(sqlstring2, "<IOCODE>", "2")
            sqlstring2 = Replace(sqlstring2, "<CIKISAMBAR>", CInt(Split(logogirisambarno, ",")(0)))
            sqlstring2 = Replace(sqlstring2, "<GIRISAMBAR>", CInt(Split(logocikisambarno, ",")(0)))
            sqlstring2 = Replace(sqlstring2, "<CIKISFABRIKANO>", "0")
            sqlstring2 = Replace(sqlstring2, "<STOKFISREF>", logostfichetransref)
            sqlstring2 = Replace(sqlstring2, "<MIKTAR>", rakamvn(logocmiktar))
            sqlstring2 = Replace(sqlstring2, "<BIRIMREF>", dt.Rows(i)("BIRIMREF"))
            sqlstring2 = Replace(sqlstring2, "<BIRIMSETREF>", dt.Rows(i)("UNITSETREF"))
            sqlstring2 = Replace(sqlstring2, "<UINFO1>", rakamvn(logocuinfo1))
            sqlstring2 = Replace(sqlstring2, "<UINFO2>", rakamvn(logocuinfo2))
            sqlstring2 = Replace(sqlstring2, "<CARIREF>", logocariref)
            sqlstring2 = Replace(sqlstring2, "<AY>", sorgutarih.Month)
            sqlstring2 = Replace(sqlstring2, "<YIL>", sorgutarih.Year)
            sqlstring2 = Replace(sqlstring2, "<SIRANO>", logosatirsirano)
            sqlstring2 = Replace(sqlstring2, "<GUID>", System.Guid.NewGuid().ToString)

            '--INSERT INTO--
            sqlcommand2.Connection = sqllconn
            sqlcommand2.CommandText = sqlstring2

            Try
                sqldatareader1 = sqlcommand2.ExecuteReader
                While sqldatareader1.Read
                    logocgiristransref = sqldatareader1.Item("SCOPE_ID_COLUMN")
                End While
                sqldatareader1.Close()

            Catch ex As Exception
                sqldatareader1.Close()
                ErrorString = "error"
                ReceivedData = CompressString(Err.Description)
                Log_SqlControl("LogoNormalFisisle 109->" + Err.Description)
                GoTo HataVar
            End Try

            If logocgiristransref = "" Then
                ErrorString = "error"
                ReceivedData = CompressString("Fiş İşlenmedi")
                Log_SqlControl("LogoNormalFisisle 110->Fiş İşlenmedi")
                GoTo HataVar
            End If

            mSerilotliste.Clear()
            mSerilotMiktarliste.Clear()
            logoslotsirano = 0

            sqlcommand1.Connection = sqllconn
            sqlcommand1.CommandText = "SELECT * FROM " + logofarkveritabani + "..DEPOSERILOT WHERE PLACE='1' AND DTRANSREF='" & dt.Rows(i)("ID") & "'"
            sqldatareader1 = sqlcommand1.ExecuteReader()

            While sqldatareader1.Read()

                mSerilotliste.Add(sqldatareader1("SLTRANSREF"))
                mSerilotMiktarliste.Add(sqldatareader1("MIKTAR"))
            End While
            sqldatareader1.Close()


            For y = 0 To mSerilotliste.Count - 1
                serilotsararef1 = "0"
                serilotsararef2 = "0"
                serilotlotno = "0"

                logocslotinslamount = 0
                logocslotpriceamount = 0
                logocslotpriceucurr = 0
                logocslotpriceuprice = 0
                logocslottmpuprice = 0
                logocslotprice = 0
                logocslotunitprice = 0
                logocslotpricecurr = 0

                logoslotsirano = logoslotsirano + 1

                sqlcommand2.Connection = sqllconn
                sqlcommand2.CommandText = "SELECT * FROM " + logoveritabani + ".." + logodonem + "_SLTRANS WITH(NOLOCK) WHERE LOGICALREF='" + mSerilotliste(y).ToString + "'"
                sqldatareader1 = sqlcommand2.ExecuteReader()
                While sqldatareader1.Read()
                    serilotsararef1 = CStr(sqldatareader1("STTRANSREF"))
                    serilotsararef2 = CStr(sqldatareader1("LOGICALREF"))
                    serilotlotno = CStr(sqldatareader1("SLREF"))
                    serilotsktarih = CDate(sqldatareader1("EXPDATE"))
                    logocslottrackingtype = CStr(sqldatareader1("SLTYPE"))
                End While
                sqldatareader1.Close()

                If logocslottrackingtype = "1" Then
                    logocslotinslamount = CDbl(mSerilotMiktarliste(y)) / logocinunitpriceamount * logocinamount
                    logocslotpriceamount = CDbl(mSerilotMiktarliste(y)) / logocinunitpriceamount * logocinamount
                    logocslotpriceucurr = CDbl(mSerilotMiktarliste(y))
                    logocslotpriceuprice = 0
                    logocslottmpuprice = 0
                    logocslotprice = CDbl(mSerilotMiktarliste(y))
                    logocslotunitprice = CDbl(mSerilotMiktarliste(y)) / logocinunitpriceamount * logocinamount
                ElseIf logocslottrackingtype = "2" Then
                    logocslotinslamount = 1
                    logocslotpriceamount = 1
                    logocslotpriceucurr = 1
                    logocslotpriceuprice = 0
                    logocslottmpuprice = 0
                    logocslotprice = 1
                    logocslotunitprice = 1
                End If

                sarafis = My.Resources.SLTRANS

                sarafis = Replace(sarafis, "<VERITABANI>", logoveritabani)
                sarafis = Replace(sarafis, "<FIRMADONEM>", logodonem)
                sarafis = Replace(sarafis, "<STFISREF>", logostfichetransref)
                sarafis = Replace(sarafis, "<STLINEREF>", logoccikislinetransref)
                sarafis = Replace(sarafis, "<INTRANSREF>", serilotsararef1)
                sarafis = Replace(sarafis, "<INSLTRANSREF>", serilotsararef2)
                sarafis = Replace(sarafis, "<INSLAMOUNT>", rakamvn(logocslotinslamount))
                sarafis = Replace(sarafis, "<SIRANO>", logoslotsirano)
                sarafis = Replace(sarafis, "<STOKREF>", dt.Rows(i)("LOGICALREF"))
                sarafis = Replace(sarafis, "<TARIH>", Format(sorgutarih.Day, "00") + "-" + Format(sorgutarih.Month, "00") + "-" & sorgutarih.Year)
                sarafis = Replace(sarafis, "<IOKOD>", "3")
                sarafis = Replace(sarafis, "<AMBARNO>", CInt(Split(logocikisambarno, ",")(0)))
                sarafis = Replace(sarafis, "<FISTYPE>", "25")
                sarafis = Replace(sarafis, "<SLTYPE>", logocslottrackingtype)
                sarafis = Replace(sarafis, "<SLREF>", serilotlotno)
                sarafis = Replace(sarafis, "<MAINAMOUNT>", rakamvn(logocslotpriceamount))
                sarafis = Replace(sarafis, "<BIRIMREF>", dt.Rows(i)("BIRIMREF"))
                sarafis = Replace(sarafis, "<MIKTAR>", rakamvn(logocslotpriceucurr))
                sarafis = Replace(sarafis, "<REMAMOUNT>", "0")
                sarafis = Replace(sarafis, "<REMLNUNITAMNT>", "0")
                sarafis = Replace(sarafis, "<UINFO1>", rakamvn(logocslotprice))
                sarafis = Replace(sarafis, "<UINFO2>", rakamvn(logocslotunitprice))
                sarafis = Replace(sarafis, "<SONKULTARIH>", Format(serilotsktarih.Day, "00") + "-" + Format(serilotsktarih.Month, "00") + "-" & serilotsktarih.Year)
                sarafis = Replace(sarafis, "<OUTCOST>", "0")
                sarafis = Replace(sarafis, "<OUTCOSTCURR>", "0")
                sarafis = Replace(sarafis, "<OUTCOSTUFRS>", "0")
                sarafis = Replace(sarafis, "<OUTCOSTCURRUFRS>", "0")
                sarafis = Replace(sarafis, "<GUID>", System.Guid.NewGuid().ToString)


                '--INSERT INTO--
                sqlcommand2.Connection = sqllconn
                sqlcommand2.CommandText = sarafis

                logoccslotinslliref = ""

                Try
                    sqldatareader1 = sqlcommand2.ExecuteReader
                    While sqldatareader1.Read
                        logoccslotinslliref = sqldatareader1("SCOPE_ID_COLUMN")
                    End While
                    sqldatareader1.Close()

                Catch ex As Exception
                    sqldatareader1.Close()
                    ErrorString = "error"
                    ReceivedData = CompressString(Err.Description)
                    Log_SqlControl("LogoNormalFisisle 111->" + Err.Description)
                    GoTo HataVar
                End Try

                If logoccslotinslliref = "" Then
                    ErrorString = "error"
                    ReceivedData = CompressString("Serilot İşlenmedi")
                    Log_SqlControl("LogoNormalFisisle 112->Serilot İşlenmedi")
                    GoTo HataVar
                End If

                '***depotransferis**********OUTPUT
                sqlcommand1.Connection = sqllconn
                sqlcommand1.CommandText = "UPDATE " + logofarkveritabani + "..DEPOSERILOT SET OUTLFISREF='1' WHERE PLACE='1' AND SLTRANSREF='" + mSerilotliste(y).ToString + "' AND DTRANSREF='" & dt.Rows(i)("ID") & "'"
                sqlcommand1.ExecuteNonQuery()


                '*************SLTRANS GUNCELLEME*********
                Try
                    sqlcommand2.Connection = sqllconn
                    sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_SLTRANS SET PRDORDREF='0' WHERE LOGICALREF='" + logoccslotinslliref + "'"
                    sqlcommand2.ExecuteNonQuery()

                Catch ex As Exception
                End Try

                Try
                    sqlcommand2.Connection = sqllconn
                    sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_SLTRANS SET PRDORDSLPLNRESERVE='0' WHERE LOGICALREF='" + logoccslotinslliref + "'"
                    sqlcommand2.ExecuteNonQuery()

                Catch ex As Exception
                End Try

                Try
                    sqlcommand2.Connection = sqllconn
                    sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_SLTRANS SET INPLNSLTRANSREF='0' WHERE LOGICALREF='" + logoccslotinslliref + "'"
                    sqlcommand2.ExecuteNonQuery()

                Catch ex As Exception
                End Try

                Try
                    sqlcommand2.Connection = sqllconn
                    sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_SLTRANS SET NOTSHIPPED='0' WHERE LOGICALREF='" + logoccslotinslliref + "'"
                    sqlcommand2.ExecuteNonQuery()

                Catch ex As Exception
                End Try
                'serilot girişi yap

                '****************************GİRİŞ DEPOSL

                serilotsararef1 = "0"
                serilotsararef2 = "0"
                serilotlotno = "0"

                sqlcommand2.Connection = sqllconn
                sqlcommand2.CommandText = "SELECT * FROM " + logoveritabani + ".." + logodonem + "_SLTRANS WITH(NOLOCK) WHERE LOGICALREF='" + logoccslotinslliref + "'"
                sqldatareader1 = sqlcommand2.ExecuteReader()
                While sqldatareader1.Read()
                    serilotsararef1 = CStr(sqldatareader1("STTRANSREF"))
                    serilotsararef2 = CStr(sqldatareader1("LOGICALREF"))
                    serilotlotno = CStr(sqldatareader1("SLREF"))
                    serilotsktarih = CDate(sqldatareader1("EXPDATE"))
                    logocslottrackingtype = CStr(sqldatareader1("SLTYPE"))
                End While
                sqldatareader1.Close()

                If logocslottrackingtype = "1" Then
                    logocslotinslamount = CDbl(mSerilotMiktarliste(y)) / logocinunitpriceamount * logocinamount
                    logocslotpriceamount = CDbl(mSerilotMiktarliste(y)) / logocinunitpriceamount * logocinamount
                    logocslotpriceucurr = CDbl(mSerilotMiktarliste(y))
                    logocslotpriceuprice = CDbl(mSerilotMiktarliste(y)) / logocinunitpriceamount * logocinamount
                    logocslottmpuprice = CDbl(mSerilotMiktarliste(y))
                    logocslotprice = CDbl(mSerilotMiktarliste(y))
                    logocslotunitprice = CDbl(mSerilotMiktarliste(y)) / logocinunitpriceamount * logocinamount
                ElseIf logocslottrackingtype = "2" Then
                    logocslotinslamount = 1
                    logocslotpriceamount = 1
                    logocslotpriceucurr = 1
                    logocslotpriceuprice = 1
                    logocslottmpuprice = 1
                    logocslotprice = 1
                    logocslotunitprice = 1
                End If

                sarafis = My.Resources.SLTRANS

                sarafis = Replace(sarafis, "<VERITABANI>", logoveritabani)
                sarafis = Replace(sarafis, "<FIRMADONEM>", logodonem)
                sarafis = Replace(sarafis, "<STFISREF>", logostfichetransref)
                sarafis = Replace(sarafis, "<STLINEREF>", logocgiristransref)
                sarafis = Replace(sarafis, "<INTRANSREF>", serilotsararef1)
                sarafis = Replace(sarafis, "<INSLTRANSREF>", serilotsararef2)
                sarafis = Replace(sarafis, "<INSLAMOUNT>", rakamvn(logocslotinslamount))
                sarafis = Replace(sarafis, "<SIRANO>", logoslotsirano)
                sarafis = Replace(sarafis, "<STOKREF>", dt.Rows(i)("LOGICALREF"))
                sarafis = Replace(sarafis, "<TARIH>", Format(sorgutarih.Day, "00") + "-" + Format(sorgutarih.Month, "00") + "-" & sorgutarih.Year)
                sarafis = Replace(sarafis, "<IOKOD>", "2")
                sarafis = Replace(sarafis, "<AMBARNO>", CInt(Split(logogirisambarno, ",")(0)))
                sarafis = Replace(sarafis, "<FISTYPE>", "25")
                sarafis = Replace(sarafis, "<SLTYPE>", logocslottrackingtype)
                sarafis = Replace(sarafis, "<SLREF>", serilotlotno)
                sarafis = Replace(sarafis, "<MAINAMOUNT>", rakamvn(logocslotpriceamount))
                sarafis = Replace(sarafis, "<BIRIMREF>", dt.Rows(i)("BIRIMREF"))
                sarafis = Replace(sarafis, "<MIKTAR>", rakamvn(logocslotpriceucurr))
                sarafis = Replace(sarafis, "<REMAMOUNT>", rakamvn(logocslotpriceuprice))
                sarafis = Replace(sarafis, "<REMLNUNITAMNT>", rakamvn(logocslottmpuprice))
                sarafis = Replace(sarafis, "<UINFO1>", rakamvn(logocslotprice))
                sarafis = Replace(sarafis, "<UINFO2>", rakamvn(logocslotunitprice))
                sarafis = Replace(sarafis, "<SONKULTARIH>", Format(serilotsktarih.Day, "00") + "-" + Format(serilotsktarih.Month, "00") + "-" & serilotsktarih.Year)
                sarafis = Replace(sarafis, "<OUTCOST>", "0")
                sarafis = Replace(sarafis, "<OUTCOSTCURR>", "0")
                sarafis = Replace(sarafis, "<OUTCOSTUFRS>", "0")
                sarafis = Replace(sarafis, "<OUTCOSTCURRUFRS>", "0")
                sarafis = Replace(sarafis, "<GUID>", System.Guid.NewGuid().ToString)


                sqlcommand2.Connection = sqllconn
                sqlcommand2.CommandText = sarafis

                logoccslotinslliref = ""

                Try
                    sqldatareader1 = sqlcommand2.ExecuteReader
                    While sqldatareader1.Read
                        logoccslotinslliref = sqldatareader1("SCOPE_ID_COLUMN")
                    End While
                    sqldatareader1.Close()

                Catch ex As Exception
                    sqldatareader1.Close()
                    ErrorString = "error"
                    ReceivedData = CompressString(Err.Description)
                    Log_SqlControl("LogoNormalFisisle 113->" + Err.Description)
                    GoTo HataVar
                End Try

                If logoccslotinslliref = "" Then
                    ErrorString = "error"
                    ReceivedData = CompressString("Serilot İşlenmedi")
                    Log_SqlControl("LogoNormalFisisle 114->Serilot İşlenmedi")
                    GoTo HataVar
                End If

                '*************SLTRANS GUNCELLEME*********
                Try
                    sqlcommand2.Connection = sqllconn
                    sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_SLTRANS SET PRDORDREF='0' WHERE LOGICALREF='" + logoccslotinslliref + "'"
                    sqlcommand2.ExecuteNonQuery()

                Catch ex As Exception
                End Try

                Try
                    sqlcommand2.Connection = sqllconn
                    sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_SLTRANS SET PRDORDSLPLNRESERVE='0' WHERE LOGICALREF='" + logoccslotinslliref + "'"
                    sqlcommand2.ExecuteNonQuery()

                Catch ex As Exception
                End Try

                Try
                    sqlcommand2.Connection = sqllconn
                    sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_SLTRANS SET INPLNSLTRANSREF='0' WHERE LOGICALREF='" + logoccslotinslliref + "'"
                    sqlcommand2.ExecuteNonQuery()

                Catch ex As Exception
                End Try

                Try
                    sqlcommand2.Connection = sqllconn
                    sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_SLTRANS SET NOTSHIPPED='0' WHERE LOGICALREF='" + logoccslotinslliref + "'"
                    sqlcommand2.ExecuteNonQuery()

                Catch ex As Exception
                End Try
            Next

        Next

        sqlcommand1.Connection = sqllconn
        sqlcommand1.CommandText = "UPDATE " + logofarkveritabani + "..DEPOTRANSFIS SET ONAY='5',LFREF='" + logostfichetransref + "' WHERE ID=@id"
        sqlcommand1.ExecuteNonQuery()

        Try
            sqlcommand2.Connection = sqllconn
            sqlcommand2.CommandText = "UPDATE " + logoveritabani + ".." + logodonem + "_STFICHE SET PRINTEDDESPFCNO='' WHERE LOGICALREF='" + logostfichetransref + "'"
            sqlcommand2.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        sqlcommand2.CommandText = "COMMIT TRANSACTION"
        sqlcommand2.ExecuteNonQuery()

        sqllconn.Close()
        Return "ok"

HataVar:

        sqlcommand2.Connection = sqllconn
        sqlcommand2.CommandText = "ROLLBACK TRANSACTION"
        sqlcommand2.ExecuteNonQuery()

        sqllconn.Close()
        Return "error"

        End Using
    End Function


End Class
