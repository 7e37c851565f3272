Imports MilaTor.ObjectModule
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Data
Imports System.IO.Compression
Imports SuperWebSocket
Imports SuperSocket
Imports Newtonsoft.Json
Imports Newtonsoft.Json.JsonConvert


Partial Public Class LogoManualClass
    Implements IDisposable


    Function LogoNormalmalcikisFisisle(ByVal arg2 As String, ByVal id As String) As String


        Dim sunucuadi As String = Split(arg2, "<#>")(1)
        Dim sqldatabase As String = Split(arg2, "<#>")(2)
        Dim kullaniciadi As String = Split(arg2, "<#>")(3)
        Dim sifre As String = Split(arg2, "<#>")(4)
        Dim objecttip As String = Split(arg2, "<#>")(6)
        Dim veritabani As String = Split(arg2, "<#>")(7)
        Dim firmano As String = Split(arg2, "<#>")(8)
        Dim donemno As String = Split(arg2, "<#>")(9)

        Dim sqlcommMobil As New SqlCommand
        Using Sqlcon As New SqlConnection ' connection  oluştur.
        Dim sqlcomm As New SqlCommand

        Try
            Sqlcon.ConnectionString = "Server=" & sunucuadi & ";User ID=" & kullaniciadi & ";Password=" & sifre & ""
            Sqlcon.Open()

            If Sqlcon.State = ConnectionState.Open Then
                sqlcomm.Connection = Sqlcon
                sqlcomm.CommandText = "Set DateFormat dmy"
                sqlcomm.ExecuteNonQuery()
            Else
                ErrorString = "error"
                ReceivedData = CompressModule.CompressString("Sql Connection Error")

                Return "error"
            End If
        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressModule.CompressString(Err.Description)

            Log_SqlControl("LogoNormalmalcikisFisisle 100->" & Err.Description)

            Return "error"
        End Try


        Dim objDr As SqlDataReader


        Dim kalemid As New List(Of String)
        Dim s_err As String = ""
        Dim totalmiktarkontrol As Integer = 0
        sqlcommMobil.Connection = Sqlcon
        sqlcommMobil.Parameters.AddWithValue("@id", If(id, ""))
        sqlcommMobil.CommandText = "SELECT ID, ISNULL(MIKTAR,'0') AS MIKTAR FROM " & sqldatabase & "..KMCTRANS WHERE TRACKTYPE IN(1,2) AND FISREF=@id"
        objDr = sqlcommMobil.ExecuteReader()
        While objDr.Read
            If CDbl(objDr("MIKTAR")) <= 0 Then
                totalmiktarkontrol = 1
            End If

        End While
        objDr.Close()

        If totalmiktarkontrol = 1 Then
            ErrorString = "error"
            ReceivedData = CompressModule.CompressString("Miktarı sıfır olan satırlar var. İşlem Durduruldu.")
            Log_SqlControl("LogoNormalFisisle 104->Miktarı sıfır olan satırlar var. İşlem Durduruldu.")
            Return "error"

        End If


        Dim ambar As String = ""
        Try

            sqlcommMobil.Connection = Sqlcon
            sqlcommMobil.CommandText = "Select * FROM " & sqldatabase & "..KMCFIS WHERE ID=@id"
            objDr = sqlcommMobil.ExecuteReader()

            While objDr.Read

                ambar = objDr("AMBAR").ToString
            End While
            objDr.Close()



        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressModule.CompressString(Err.Description)

            Log_SqlControl("LogoNormalmalcikisFisisle 104->" & Err.Description)

            Return "error"
        End Try
        Dim dt As New DataTable
        dt.Columns.Add("ID", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt.Columns.Add("ITEMREF", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt.Columns.Add("BARCODE", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt.Columns.Add("CODE", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt.Columns.Add("NAME", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt.Columns.Add("BIRIM", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt.Columns.Add("BSETREF", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.

        dt.Columns.Add("MIKTAR", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("FIYAT", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("TUTAR", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("KDV", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("TRACKTYPE", Type.GetType("System.String")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("ACK", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt.Columns.Add("TUR", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt.Columns.Add("FACT1", Type.GetType("System.Double")).DefaultValue = "1" ' column oluştur.
        dt.Columns.Add("FACT2", Type.GetType("System.Double")).DefaultValue = "1" ' column oluştur.

        dt.Columns.Add("AMBAR", Type.GetType("System.String")).DefaultValue = "000," ' column oluştur.

        dt.Columns.Add("DBRFIYAT", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("DTIP", Type.GetType("System.String")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("DKUR", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("KDVDHL", Type.GetType("System.String")).DefaultValue = "1" ' column oluştur.

        dt.Columns.Add("DTUTAR", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("KDVTUTAR", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("MATRAH", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("NETTUTAR", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("TOPIND", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("KREF", Type.GetType("System.String")).DefaultValue = "0" ' column oluştur.
        dt.Columns.Add("KTUR", Type.GetType("System.String")).DefaultValue = "0" ' column oluştur.

        dt.Columns.Add("SIPREF", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.

        sqlcommMobil.Connection = Sqlcon
        sqlcommMobil.CommandText = "Select * FROM " & sqldatabase & "..KMCTRANS WHERE FISREF=@id"
        objDr = sqlcommMobil.ExecuteReader()
        dt.Load(objDr)
        objDr.Close()


        Dim dt2 As New DataTable
        dt2.Columns.Clear()
        dt2.Rows.Clear()


        dt2.Columns.Add("FREF", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt2.Columns.Add("SREF", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt2.Columns.Add("TIP", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt2.Columns.Add("SIRA", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.

        dt2.Columns.Add("ITIP", Type.GetType("System.String")).DefaultValue = "" ' column oluştur.
        dt2.Columns.Add("IORN", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        dt2.Columns.Add("ITUT", Type.GetType("System.Double")).DefaultValue = "0" ' column oluştur.
        sqlcommMobil.Connection = Sqlcon
        sqlcommMobil.CommandText = "Select * FROM " & sqldatabase & "..KMCIND WHERE FREF=@id"
        objDr = sqlcommMobil.ExecuteReader()
        dt2.Load(objDr)
        objDr.Close()



        Dim refguid As String = ""
        Dim refguid2 As String = ""

        Dim fisno As String = ""
        Dim belgeno As String = ""
        Dim tarih As Date = Now.ToShortDateString
        Dim carirefakt As String = ""
        Dim carikoduakt As String = ""

        Dim caritanimakt As String = ""
        Dim isyeriakt As String = ""
        Dim ambarakt As String = ""
        Dim ackakt As String = ""
        Dim entegsetakt As String = ""
        Dim dhakt As String = ""
        Dim profilid As String = ""
        Dim odemeplanirefakt As String = ""
        Dim trcurrakt As Double = 0
        Dim trrateakt As Double = 0
        Dim trnetakt As Double = 0
        Dim reportrateakt As Double = 0
        Dim reportnetakt As Double = 0
        Dim gindtopakt As Double = 0
        Dim indtopakt As Double = 0
        Dim indlitopakt As Double = 0
        Dim kdvtopakt As Double = 0
        Dim grostotakt As Double = 0
        Dim netotakt As Double = 0

        Dim DNETTOT As Double = 0

        Dim ack1 As String = ""
        Dim ack2 As String = ""


        Try

            sqlcommMobil.Connection = Sqlcon
            sqlcommMobil.CommandText = "Select * FROM " & sqldatabase & "..KMCFIS WHERE ID=@id"
            objDr = sqlcommMobil.ExecuteReader()

            While objDr.Read
                belgeno = objDr("BNO").ToString
                fisno = objDr("FISNO").ToString
                tarih = objDr("TARIH").ToString
                carirefakt = objDr("CARIREF").ToString
                carikoduakt = objDr("CARIKODU").ToString
                caritanimakt = objDr("UNVAN").ToString
                isyeriakt = objDr("ISYERI").ToString
                ambarakt = objDr("AMBAR").ToString
                ackakt = objDr("ACK").ToString
                entegsetakt = objDr("ENTEGSET").ToString
                dhakt = objDr("DH").ToString
                profilid = objDr("PROFILID").ToString
                odemeplanirefakt = objDr("ODMPLREF").ToString

                trcurrakt = objDr("TRCURR").ToString
                trrateakt = objDr("TRRATE").ToString
                trnetakt = objDr("TRNET").ToString
                reportrateakt = objDr("REPORTRATE").ToString
                reportnetakt = objDr("REPOTNET").ToString
                gindtopakt = objDr("GINDTOP").ToString
                indtopakt = objDr("INDTOP").ToString
                indlitopakt = objDr("INDLITOP").ToString
                kdvtopakt = objDr("KDVTOP").ToString
                grostotakt = objDr("GROSTOT").ToString
                netotakt = objDr("NETTOT").ToString
                DNETTOT = objDr("DNETTOT").ToString
                ack1 = objDr("ACK1").ToString
                ack2 = objDr("ACK2").ToString

            End While
            objDr.Close()

        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressModule.CompressString(Err.Description)

            Log_SqlControl("LogoNormalmalcikisFisisle 105->" & Err.Description)

            Return "error"
        End Try


        If dt.Rows.Count = 0 Then
            ErrorString = "error"
            ReceivedData = CompressModule.CompressString("İşlenecek Fiş Bulunamadı")
            Log_SqlControl("LogoNormalmalcikisFisisle 106->İşlenecek Fiş Bulunamadı")
            Return "error"

        End If

        Dim gid As String = ""
        Dim rid As String = ""
        Dim cid As String = ""
        Dim gidfinal As String = ""
        Try

            sqlcomm.Connection = Sqlcon
            sqlcomm.CommandText = "SET TRANSACTION ISOLATION LEVEL READ COMMITTED BEGIN TRANSACTION"
            sqlcomm.ExecuteNonQuery()


        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressModule.CompressString(Err.Description)

            Log_SqlControl("LogoNormalmalcikisFisisle 107->" & Err.Description)

            Return "error"

        End Try

        Dim ambar2 As Integer = 0
        Dim ambar3 As Integer = 0
        Dim branch As Integer = 0
        Dim department As Integer = 0
        Dim fabrika As Integer = 0

        ambar2 = 0
        Try
            ambar2 = Split(ambarakt, ",")(0)
        Catch ex As Exception

        End Try

        branch = 0
        Try
            branch = Split(isyeriakt, ",")(0)
        Catch ex As Exception

        End Try

        department = 0


        fabrika = 0


        Dim sqlquery As String = My.Resources._STFICHE

        sqlquery = Replace(sqlquery, "<VERITABANI>", veritabani)
        sqlquery = Replace(sqlquery, "<FIRMADONEM>", donemno)
        sqlquery = Replace(sqlquery, "<GRUPKOD>", "2")
        sqlquery = Replace(sqlquery, "<TRCODE>", "8")
        sqlquery = Replace(sqlquery, "<IOCODE>", "3")
        sqlquery = Replace(sqlquery, "<FISNO>", fisno)
        sqlquery = Replace(sqlquery, "<TARIH>", Format(tarih.Day, "00") & "-" & Format(tarih.Month, "00") & "-" & tarih.Year)

        sqlquery = Replace(sqlquery, "<SAATNUMARA>", saathesaplama(Now.Hour & ":" & Now.Minute & ":" & Now.Second))

        sqlquery = Replace(sqlquery, "<BELGENO>", belgeno)
        sqlquery = Replace(sqlquery, "<FATNO>", "") 'fatura no
        sqlquery = Replace(sqlquery, "<OZKOD>", "") 'ozel kod
        sqlquery = Replace(sqlquery, "<YETKIKODU>", "")
        sqlquery = Replace(sqlquery, "<ISYERI>", branch)
        sqlquery = Replace(sqlquery, "<DEPARTMAN>", department)
        sqlquery = Replace(sqlquery, "<FABRIKANO>", fabrika)
        sqlquery = Replace(sqlquery, "<AMBARNO>", ambar2)
        sqlquery = Replace(sqlquery, "<FATREF>", "0")
        sqlquery = Replace(sqlquery, "<CARIREF>", carirefakt)
        sqlquery = Replace(sqlquery, "<ACK1>", "")
        sqlquery = Replace(sqlquery, "<ACK2>", "")
        sqlquery = Replace(sqlquery, "<ACK3>", "")
        sqlquery = Replace(sqlquery, "<ACK4>", "")
        sqlquery = Replace(sqlquery, "<GUID>", UCase(Guid.NewGuid.ToString))
        sqlquery = Replace(sqlquery, "<GENELINDTOPLAMI>", rakamvn1(gindtopakt))
        sqlquery = Replace(sqlquery, "<TOPLAMINDIRIM>", rakamvn1(indtopakt)) 'tanımsız
        sqlquery = Replace(sqlquery, "<KDVHARICTUTAR-SATIRINDIRIMTOPLAMI>", rakamvn1(indlitopakt)) 'tanımsız
        sqlquery = Replace(sqlquery, "<TOPLAMKDVTUTARI>", rakamvn1(kdvtopakt))
        sqlquery = Replace(sqlquery, "<KDVHARICTOPLAMTUTAR>", rakamvn1(grostotakt))
        sqlquery = Replace(sqlquery, "<NETTOPLAM>", rakamvn1(netotakt))

        sqlquery = Replace(sqlquery, "<TRCURR>", rakamvn(trcurrakt))
        sqlquery = Replace(sqlquery, "<TRRATE>", rakamvn(trrateakt))
        sqlquery = Replace(sqlquery, "<TRNET>", rakamvn1(trnetakt))
        sqlquery = Replace(sqlquery, "<REPORTRATE>", rakamvn(reportrateakt))
        sqlquery = Replace(sqlquery, "<REPORTNET>", rakamvn1(reportnetakt)) 'tanımsız
        sqlquery = Replace(sqlquery, "<ODEMEPLANIREF>", odemeplanirefakt)
        sqlquery = Replace(sqlquery, "<KULLANICINO>", "1") 'tanımsız
        sqlquery = Replace(sqlquery, "<SAAT>", Now.Hour)
        sqlquery = Replace(sqlquery, "<DAKIKA>", Now.Minute)
        sqlquery = Replace(sqlquery, "<SANIYE>", Now.Second)
        sqlquery = Replace(sqlquery, "<SATELEMANREF>", "0") 'tanımsız
        sqlquery = Replace(sqlquery, "<PARABIRIMIGENEL>", "1")
        sqlquery = Replace(sqlquery, "<PARABIRIMISATIR>", "0")
        sqlcomm.Connection = Sqlcon
        sqlcomm.CommandText = sqlquery

        Try

            objDr = sqlcomm.ExecuteReader()
            While objDr.Read
                gidfinal = objDr("SCOPE_ID_COLUMN")
            End While
            objDr.Close()

            'logo efatura durum girilir.
            If profilid = "1" Or profilid = "2" Then
                Dim f_tarih As String = Format(tarih.Day, "00") & "-" & Format(tarih.Month, "00") & "-" & tarih.Year
                Dim kayit_time As String = saathesaplama(Now.Hour & ":" & Now.Minute & ":" & Now.Second)
                sqlcomm.Connection = Sqlcon
                sqlcomm.CommandText = "UPDATE " & veritabani & ".." & donemno & "_STFICHE SET EINVOICE='1',EDESPATCH='1',PROFILEID='" & profilid & "',SHIPDATE='" & f_tarih & "',SHIPTIME='" & kayit_time & "',DOCDATE='" & f_tarih & "',DOCTIME='" & kayit_time & "' WHERE LOGICALREF='" & gidfinal & "'"
                sqlcomm.ExecuteNonQuery()

            End If

        Catch ex As Exception
            If objDr IsNot Nothing AndAlso Not objDr.IsClosed Then objDr.Close()
            ErrorString = "error"
            ReceivedData = CompressModule.CompressString(Err.Description)

            Log_SqlControl("LogoNormalmalcikisFisisle108->" & Err.Description)

            GoTo GeriAl

        End Try
        If gidfinal = "" Then
            ErrorString = "error"
            ReceivedData = CompressModule.CompressString("Fiş İşlenmedi")
            Log_SqlControl("LogoNormalmalcikisFisisle109")

            GoTo GeriAl

        End If

        'kalemler
        Dim gid2 As String = ""
        Dim deponorno As Integer = 0
        Dim birim2 As String = ""
        Dim miktar11 As Double = 1
        Dim miktar22 As Double = 1
        Dim sayac As Integer = 0
        Dim sqlquery11 As String = ""
        Dim kdvoran As Double = 0
        Dim miktar6 As Double = 1
        Dim miktar7 As Double = 0
        Dim miktar8 As Double = 0
        Dim miktar As Double = 0
        Dim miktar1 As Double = 0
        Dim miktar2 As Double = 0
        Dim miktar3 As Double = 0
        Dim miktar4 As Double = 0
        Dim miktar5 As Double = 0
        Dim factor2 As Double = 0

        Dim serino As String = ""
        Dim inserial As String = ""
        Dim hareketref As String = ""
        Dim serilaststring As String = ""


        Dim skt As Date = "31-12-" & Now.Year

        Dim dataserilist As New List(Of String)
        Dim miktarserilist As New List(Of String)

        Dim miktartopla As Double = 0

        For i As Integer = 0 To dt.Rows.Count - 1

            miktar11 = 1
            miktar22 = 1
            kdvoran = 0

            'birime göre miktar bulma
            sqlcomm.Connection = Sqlcon
            sqlcomm.CommandText = "SELECT UNIT.LOGICALREF AS UNITLOGICALREF,UNIT.CODE AS UNITCODE,UNIT.NAME AS UNITNAME,UNIT.UNITSETREF AS UNITUNITSETREF,UNIT.LINENR AS UNITLINENR,ITMU.LOGICALREF AS ITMULOGICALREF,ISNULL(ITMU.CONVFACT1,UNIT.CONVFACT1) AS ITMUCONVFACT1,ISNULL(ITMU.CONVFACT2,UNIT.CONVFACT2) AS ITMUCONVFACT2 " &
                                 " FROM " & veritabani & ".." & firmano & "_UNITSETL UNIT WITH(NOLOCK) " &
                                 " LEFT OUTER JOIN " & veritabani & ".." & firmano & "_ITMUNITA ITMU WITH(NOLOCK) ON (UNIT.LOGICALREF  =  ITMU.UNITLINEREF AND ITMU.ITEMREF='" & dt.Rows(i)("ITEMREF") & "') WHERE UNIT.LOGICALREF='" & dt.Rows(i)("BIRIMREF") & "'"
            objDr = sqlcomm.ExecuteReader()
            While objDr.Read

                miktar11 = objDr("ITMUCONVFACT1")
                miktar22 = objDr("ITMUCONVFACT2")
            End While
            objDr.Close()

            If dt.Rows(i)("TRACKTYPE") = "1" Then
                miktar6 = dt.Rows(i)("MIKTAR")
                miktar7 = dt.Rows(i)("MIKTAR")
                miktar8 = (CDbl(dt.Rows(i)("MIKTAR")) / miktar11) * miktar22

            ElseIf dt.Rows(i)("TRACKTYPE") = "2" Then
                miktar6 = (CDbl(dt.Rows(i)("MIKTAR")) * miktar11) / miktar22
                miktar7 = miktar11
                miktar8 = miktar22


            Else
                miktar6 = dt.Rows(i)("MIKTAR")
                miktar7 = miktar11
                miktar8 = miktar22

            End If

            deponorno = deponorno + 1

            miktartopla = 0 'siparişlerden gelen miktarı toplatmak için
            ambar3 = 0
            Try
                ambar3 = Split(dt.Rows(i)("AMBAR"), ",")(0)
            Catch ex As Exception

            End Try

            deponorno = deponorno + 1

            'ürün bilgisi satırı
            Dim sqlquery21 = My.Resources._STLINE

            sqlquery21 = Replace(sqlquery21, "<VERITABANI>", veritabani)
            sqlquery21 = Replace(sqlquery21, "<FIRMADONEM>", donemno)
            sqlquery21 = Replace(sqlquery21, "<STOKREF>", dt.Rows(i)("ITEMREF"))
            sqlquery21 = Replace(sqlquery21, "<LINETYPE>", "0") 'hizmet kartı 1, stok 0
            sqlquery21 = Replace(sqlquery21, "<TRCODE>", "8")
            sqlquery21 = Replace(sqlquery21, "<TARIH>", Format(tarih.Day, "00") & "-" & Format(tarih.Month, "00") & "-" & tarih.Year)
            sqlquery21 = Replace(sqlquery21, "<SAATNUMARA>", saathesaplama(Now.Hour & ":" & Now.Minute & ":" & Now.Second))
            sqlquery21 = Replace(sqlquery21, "<GLOBTRAS>", "0")
            sqlquery21 = Replace(sqlquery21, "<HESAPLAMATIPI>", "0")
            sqlquery21 = Replace(sqlquery21, "<AMBARNO>", ambar3)
            sqlquery21 = Replace(sqlquery21, "<FABRIKANO>", fabrika)
            sqlquery21 = Replace(sqlquery21, "<IOCODE>", "4")
            sqlquery21 = Replace(sqlquery21, "<RETCOSTTYPE>", "0")
            sqlquery21 = Replace(sqlquery21, "<PRCLISTREF>", "0")

            sqlquery21 = Replace(sqlquery21, "<STOKFISREF>", gidfinal)
            sqlquery21 = Replace(sqlquery21, "<SIRANO>", deponorno)

            sqlquery21 = Replace(sqlquery21, "<FATREF>", "0") 'fatura ref
            sqlquery21 = Replace(sqlquery21, "<CARIREF>", carirefakt)
            sqlquery21 = Replace(sqlquery21, "<MIKTAR>", rakamvn(miktar6))

            sqlquery21 = Replace(sqlquery21, "<BIRIMFIYAT>", rakamvn1(dt.Rows(i)("FIYAT")))
            sqlquery21 = Replace(sqlquery21, "<TUTAR>", rakamvn1(dt.Rows(i)("TUTAR")))
            sqlquery21 = Replace(sqlquery21, "<PRCURR>", "0")
            sqlquery21 = Replace(sqlquery21, "<PRPRICE>", "0")
            sqlquery21 = Replace(sqlquery21, "<TRCURR>", rakamvn(trcurrakt))
            sqlquery21 = Replace(sqlquery21, "<TRRATE>", rakamvn(trrateakt))
            sqlquery21 = Replace(sqlquery21, "<REPORTRATE>", rakamvn(reportrateakt))
            sqlquery21 = Replace(sqlquery21, "<TOPINDCOST>", rakamvn1(dt.Rows(i)("TOPIND")))
            sqlquery21 = Replace(sqlquery21, "<TOPINDDISC>", "0")
            sqlquery21 = Replace(sqlquery21, "<INDORANI>", "0")

            sqlquery21 = Replace(sqlquery21, "<BIRIMREF>", dt.Rows(i)("BIRIMREF"))
            sqlquery21 = Replace(sqlquery21, "<BIRIMSETREF>", dt.Rows(i)("BSETREF"))
            sqlquery21 = Replace(sqlquery21, "<FACT1>", rakamvn(miktar7))
            sqlquery21 = Replace(sqlquery21, "<FACT2>", rakamvn(miktar8))


            sqlquery21 = Replace(sqlquery21, "<KDVDAHIL>", dt.Rows(i)("KDVDHL"))
            sqlquery21 = Replace(sqlquery21, "<KDV>", rakamvn(dt.Rows(i)("KDV")))
            sqlquery21 = Replace(sqlquery21, "<KDVTUTARI>", rakamvn(dt.Rows(i)("KDVTUTAR")))
            sqlquery21 = Replace(sqlquery21, "<KDVMATRAH>", rakamvn(dt.Rows(i)("MATRAH")))
            sqlquery21 = Replace(sqlquery21, "<LINENET>", rakamvn(dt.Rows(i)("NETTUTAR")))
            sqlquery21 = Replace(sqlquery21, "<SATELEMANREF>", "0") 'tanımsız
            sqlquery21 = Replace(sqlquery21, "<PRRATE>", "0") 'tanımsız
            sqlquery21 = Replace(sqlquery21, "<AY>", Now.Month)
            sqlquery21 = Replace(sqlquery21, "<YIL>", Now.Year)
            sqlquery21 = Replace(sqlquery21, "<PARENTLINEREF>", "0") 'tanımsız
            sqlquery21 = Replace(sqlquery21, "<DEDUCPART1>", "0") 'tanımsız
            sqlquery21 = Replace(sqlquery21, "<DEDUCPART2>", "0") 'tanımsız

            sqlquery21 = Replace(sqlquery21, "<SIPLINEREF>", dt.Rows(i)("SIPREF"))



            sqlcomm.Connection = Sqlcon
            sqlcomm.CommandText = "SELECT * FROM " & veritabani & ".." & donemno & "_ORFLINE WHERE LOGICALREF='" & dt.Rows(i)("SIPREF") & "'"
            objDr = sqlcomm.ExecuteReader()
            While objDr.Read

                sqlquery21 = Replace(sqlquery21, "<SIPREF>", objDr("ORDFICHEREF"))


            End While
            objDr.Close()

            sqlquery21 = Replace(sqlquery21, "<SIPREF>", "0")

            sqlquery21 = Replace(sqlquery21, "<GUID>", UCase(Guid.NewGuid.ToString))

            sqlcomm.Connection = Sqlcon
            sqlcomm.CommandText = sqlquery21
            gid = ""
            Try
                objDr = sqlcomm.ExecuteReader()
                While objDr.Read
                    gid = objDr("SCOPE_ID_COLUMN")
                End While
                objDr.Close()

            Catch ex As Exception
                ErrorString = "error"
                ReceivedData = CompressModule.CompressString(Err.Description)

                Log_SqlControl("LogoNormalmalcikisFisisle 110->" & Err.Description)

                GoTo GeriAl
            End Try


            If gid = "" Then
                ErrorString = "error"
                ReceivedData = CompressModule.CompressString("Fiş İşlenmedi")
                Log_SqlControl("LogoNormalmalcikisFisisle 111")

                GoTo GeriAl

            End If


            dataserilist.Clear()
            miktarserilist.Clear()
            sayac = 0

            sqlcommMobil.Connection = Sqlcon
            sqlcommMobil.CommandText = "SELECT * FROM " & sqldatabase & "..DEPOSERILOT WHERE PLACE='3' AND DTRANSREF='" & dt.Rows(i)("ID") & "'"
            objDr = sqlcommMobil.ExecuteReader()
            While objDr.Read
                dataserilist.Add(objDr("SLTRANSREF"))
                miktarserilist.Add(objDr("MIKTAR"))

            End While
            objDr.Close()


            For a As Integer = 0 To dataserilist.Count - 1
                serino = "0"
                inserial = "0"
                hareketref = "0"

                miktar = 0
                miktar1 = 0
                miktar2 = 0
                miktar3 = 0
                miktar4 = 0
                miktar5 = 0
                factor2 = 0


                sayac = sayac + 1


                sqlcomm.Connection = Sqlcon
                sqlcomm.CommandText = "SELECT * FROM " & veritabani & ".." & donemno & "_SLTRANS WITH(NOLOCK) WHERE LOGICALREF='" & dataserilist(a).ToString & "'"
                objDr = sqlcomm.ExecuteReader()
                While objDr.Read
                    serino = objDr("STTRANSREF")
                    inserial = objDr("LOGICALREF")
                    hareketref = objDr("SLREF")
                    skt = objDr("EXPDATE")
                    serilaststring = objDr("SLTYPE")

                End While
                objDr.Close()

                'serilaststring="2" ise virman gelmiş demektir.
                If serilaststring = "1" Then
                    miktar = (miktarserilist(a) / miktar11) * miktar22
                    miktar1 = (miktarserilist(a) / miktar11) * miktar22
                    miktar2 = miktarserilist(a)
                    miktar3 = 0
                    miktar4 = 0
                    miktar5 = miktarserilist(a)
                    factor2 = (miktarserilist(a) / miktar11) * miktar22

                ElseIf serilaststring = "2" Then
                    miktar = 1
                    miktar1 = 1
                    miktar2 = 1
                    miktar3 = 0
                    miktar4 = 0
                    miktar5 = 1
                    factor2 = 1


                End If



                sayac = sayac + 1

                sqlquery11 = My.Resources.SLTRANS

                sqlquery11 = Replace(sqlquery11, "<VERITABANI>", veritabani)
                sqlquery11 = Replace(sqlquery11, "<FIRMADONEM>", donemno)
                sqlquery11 = Replace(sqlquery11, "<STFISREF>", gidfinal)
                sqlquery11 = Replace(sqlquery11, "<STLINEREF>", gid)
                sqlquery11 = Replace(sqlquery11, "<INTRANSREF>", serino)
                sqlquery11 = Replace(sqlquery11, "<INSLTRANSREF>", inserial)
                sqlquery11 = Replace(sqlquery11, "<INSLAMOUNT>", rakamvn(miktar))

                sqlquery11 = Replace(sqlquery11, "<SIRANO>", sayac)
                sqlquery11 = Replace(sqlquery11, "<STOKREF>", dt.Rows(i)("ITEMREF"))
                sqlquery11 = Replace(sqlquery11, "<TARIH>", Format(tarih.Day, "00") & "-" & Format(tarih.Month, "00") & "-" & tarih.Year)
                sqlquery11 = Replace(sqlquery11, "<IOKOD>", "4")
                sqlquery11 = Replace(sqlquery11, "<AMBARNO>", ambar3)

                sqlquery11 = Replace(sqlquery11, "<FISTYPE>", "8")
                sqlquery11 = Replace(sqlquery11, "<SLTYPE>", serilaststring)
                sqlquery11 = Replace(sqlquery11, "<SLREF>", hareketref)
                sqlquery11 = Replace(sqlquery11, "<MAINAMOUNT>", rakamvn(miktar1))
                sqlquery11 = Replace(sqlquery11, "<BIRIMREF>", dt.Rows(i)("BIRIMREF"))
                sqlquery11 = Replace(sqlquery11, "<MIKTAR>", rakamvn(miktar2))
                sqlquery11 = Replace(sqlquery11, "<REMAMOUNT>", rakamvn(miktar2))

                sqlquery11 = Replace(sqlquery11, "<REMLNUNITAMNT>", rakamvn(miktar2))
                sqlquery11 = Replace(sqlquery11, "<OUTCOST>", rakamvn(dt.Rows(i)("NETTUTAR")))
                sqlquery11 = Replace(sqlquery11, "<UINFO1>", rakamvn(miktar5))
                sqlquery11 = Replace(sqlquery11, "<UINFO2>", rakamvn(factor2))
                sqlquery11 = Replace(sqlquery11, "<SONKULTARIH>", Format(skt.Day, "00") & "-" & Format(skt.Month, "00") & "-" & skt.Year)
                sqlquery11 = Replace(sqlquery11, "<OUTCOSTCURR>", "0")
                sqlquery11 = Replace(sqlquery11, "<OUTCOSTUFRS>", "0")
                sqlquery11 = Replace(sqlquery11, "<OUTCOSTCURRUFRS>", "0")
                sqlquery11 = Replace(sqlquery11, "<GUID>", Guid.NewGuid.ToString)

                sqlcomm.Connection = Sqlcon
                sqlcomm.CommandText = sqlquery11

                gid2 = ""
                Try
                    objDr = sqlcomm.ExecuteReader()
                    While objDr.Read

                        gid2 = objDr("SCOPE_ID_COLUMN")
                    End While
                    objDr.Close()

                Catch ex As Exception
                    objDr.Close()
                    ErrorString = "error"
                    ReceivedData = CompressModule.CompressString(Err.Description)

                    Log_SqlControl("LogoNormalmalcikisFisisle 113:" & Err.Description)

                    GoTo GeriAl
                End Try

                If gid2 = "" Then
                    ErrorString = "error"
                    ReceivedData = CompressModule.CompressString("Serilot İşlenmedi")
                    Log_SqlControl("LogoNormalmalcikisFisisle 114:Serilot İşlenmedi")

                    GoTo GeriAl

                End If


                Try
                    sqlcomm.Connection = Sqlcon
                    sqlcomm.CommandText = "UPDATE " & veritabani & ".." & donemno & "_SLTRANS SET PRDORDREF='0' WHERE LOGICALREF='" & gid2 & "'"
                    sqlcomm.ExecuteNonQuery()

                Catch ex As Exception

                End Try


                Try
                    sqlcomm.Connection = Sqlcon
                    sqlcomm.CommandText = "UPDATE " & veritabani & ".." & donemno & "_SLTRANS SET PRDORDSLPLNRESERVE='0' WHERE LOGICALREF='" & gid2 & "'"
                    sqlcomm.ExecuteNonQuery()

                Catch ex As Exception

                End Try

                Try
                    sqlcomm.Connection = Sqlcon
                    sqlcomm.CommandText = "UPDATE " & veritabani & ".." & donemno & "_SLTRANS SET INPLNSLTRANSREF='0' WHERE LOGICALREF='" & gid2 & "'"
                    sqlcomm.ExecuteNonQuery()

                Catch ex As Exception

                End Try

                Try
                    sqlcomm.Connection = Sqlcon
                    sqlcomm.CommandText = "UPDATE " & veritabani & ".." & donemno & "_SLTRANS SET NOTSHIPPED='0' WHERE LOGICALREF='" & gid2 & "'"
                    sqlcomm.ExecuteNonQuery()

                Catch ex As Exception

                End Try

            Next


        Next

        sqlcommMobil.Connection = Sqlcon
        sqlcommMobil.CommandText = "UPDATE " & sqldatabase & "..KMCFIS SET DRM='1',LFREF='" & gidfinal & "' WHERE ID=@id"

        sqlcommMobil.ExecuteNonQuery()

        Try

            sqlcomm.Connection = Sqlcon
            sqlcomm.CommandText = "UPDATE " & veritabani & ".." & donemno & "_STFICHE SET PRINTEDDESPFCNO='' WHERE LOGICALREF='" & gidfinal & "'"

            sqlcomm.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        sqlcomm.Connection = Sqlcon
        sqlcomm.CommandText = "COMMIT TRANSACTION"
        sqlcomm.ExecuteNonQuery()

        Sqlcon.Close()
        Return "ok"


GeriAl:
        sqlcomm.Connection = Sqlcon
        sqlcomm.CommandText = "ROLLBACK TRANSACTION"
        sqlcomm.ExecuteNonQuery()
        Sqlcon.Close()
        Return "error"


        End Using
    End Function

End Class
