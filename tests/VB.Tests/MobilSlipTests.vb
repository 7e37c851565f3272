''' <summary>
''' The mobile slip transfers of MilaTor's LogoManualClass on slips put into the staging tables
''' (MOBIL) as the terminals do; the Logo tables of the direct route live in LOGOMANUAL.
''' </summary>
Public Class MobilSlipTests
    Implements IDisposable

    Private ReadOnly client As New MilaTorClient
    Private ReadOnly login As String = "<#>127.0.0.1," & Servers.Sql.Port & "<#>MOBIL<#>sa<#>sa<#>"
    Private Shared seeded As Boolean

    Public Sub New()
        If Not seeded Then
            seeded = True
            Servers.Sql.RunScript("LOGOMANUAL", File.ReadAllText(Path.Combine(Servers.Folder, "LogoTables.sql")) &
                " INSERT INTO LG_001_UNITSETL (CODE, NAME, UNITSETREF, LINENR, CONVFACT1, CONVFACT2) VALUES ('ADET', 'Adet', 1, 1, 1, 1)" &
                " INSERT INTO LG_001_01_SLTRANS (STTRANSREF, SLREF, EXPDATE, SLTYPE, STFICHEREF, INSLTRANSREF) VALUES (50, 'LOT1', '2027-01-31', 1, 0, 0)")
        End If
        client.Send("LogoObject|8||", "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        client.Dispose()
    End Sub

    Private Function Save(sql As String) As String
        Dim reply = client.Send("MobilSQLToSaveData|" & login & "|", sql & " SELECT SCOPE_IDENTITY() AS FISID", False)
        Assert.Equal("ok", reply(0))
        Return reply(1)
    End Function

    Private Function Query(sql As String) As String
        Return client.Send("MobilSQLToGetData|" & login & "|", sql, False)(1)
    End Function

    Private Function Operation(name As String, route As String, id As String) As String()
        Return client.Send("MobilSQLToGetData|" & login & name & "<#>" & route & "<#>LOGOMANUAL<#>LG_001<#>LG_001_01<#>|", id, False)
    End Function

    ''' <summary>A warehouse slip with an untracked line and a lot-tracked line holding lots of the given quantities.</summary>
    Private Function DepoSlip(lineQuantity As Integer, trackedQuantity As Integer, ParamArray lotQuantities() As Integer) As String
        Dim id = Save("INSERT INTO MOBIL..DEPOTRANSFIS (FISNO, TARIH, CISYERI, CAMBAR, GISYERI, GAMBAR, CARIREF, CRKOD, CARI, ACK, TED, TAL, ONAY, LFREF) VALUES ('D1', '15-03-2026', '0,', '1,Merkez', '0,', '2,Depo', 0, '', '', 'not', '', '', '0', 0)")
        Save("INSERT INTO MOBIL..DEPOTRANS (FISREF, ITEMREF, CODE, NAME, BIRIM, BIRIMREF, BSETREF, MIKTAR, TRACKTYPE) VALUES (" & id & ", 1, 'M1', 'Malzeme', 'ADET', 1, 1, " & lineQuantity & ", 0)")
        Dim line = Save("INSERT INTO MOBIL..DEPOTRANS (FISREF, ITEMREF, CODE, NAME, BIRIM, BIRIMREF, BSETREF, MIKTAR, TRACKTYPE) VALUES (" & id & ", 1, 'M1', 'Malzeme', 'ADET', 1, 1, " & trackedQuantity & ", 1)")
        For Each lotQuantity In lotQuantities
            Save("INSERT INTO MOBIL..DEPOSERILOT (PLACE, DTRANSREF, SLTRANSREF, SERILOT, MIKTAR, OUTLFISREF) VALUES (1, " & line & ", 1, 'LOT1', " & lotQuantity & ", 0)")
        Next
        Return id
    End Function

    Private Function KmcSlip(lineQuantity As Integer) As String
        Dim id = Save("INSERT INTO MOBIL..KMCFIS (FISNO, BNO, TARIH, CARIREF, CARIKODU, UNVAN, ISYERI, AMBAR, ACK, ACK1, ACK2, ENTEGSET, DH, PROFILID, ODMPLREF, TRCURR, TRRATE, TRNET, REPORTRATE, REPOTNET, GINDTOP, INDTOP, INDLITOP, KDVTOP, GROSTOT, NETTOT, DNETTOT, DRM, LFREF) VALUES ('K1', 'B1', '16-03-2026', 5, 'C001', 'Musteri', '0,', '1,Merkez', 'not', '', '', '', '', '', 0, 0, 1, 20, 1, 20, 0, 0, 0, 3.6, 20, 23.6, 0, '0', 0)")
        Save("INSERT INTO MOBIL..KMCTRANS (FISREF, ITEMREF, CODE, NAME, BIRIM, BIRIMREF, BSETREF, MIKTAR, FIYAT, TUTAR, KDV, TRACKTYPE, AMBAR, KDVDHL, KDVTUTAR, MATRAH, NETTUTAR, TOPIND, SIPREF) VALUES (" & id & ", 1, 'M1', 'Malzeme', 'ADET', 1, 1, " & lineQuantity & ", 10, 20, 18, 0, '1,Merkez', '0', 3.6, 20, 20, 0, 0)")
        Return id
    End Function

    Private Function Logo(table As String, lfref As String) As String
        Return Query("SELECT COUNT(*) AS N FROM LOGOMANUAL..LG_001_01_" & table & " WHERE " & If(table = "STFICHE", "LOGICALREF", "STFICHEREF") & "=" & lfref)
    End Function

    <Fact>
    Public Sub DepoSlipGoesThroughTheLogoObjectAndBack()
        Dim id = DepoSlip(2, 1, 1)
        Assert.Equal({"ok", ""}, Operation("depologoisle", "1", id))
        Assert.Matches("""ONAY"":""5"",""LFREF"":""[1-9]\d*""", Query("SELECT ONAY, LFREF FROM MOBIL..DEPOTRANSFIS WHERE ID=" & id))
        Assert.Equal({"ok", ""}, Operation("depologogerial", "1", id))
        Assert.Contains("""ONAY"":""4"",""LFREF"":""0""", Query("SELECT ONAY, LFREF FROM MOBIL..DEPOTRANSFIS WHERE ID=" & id))
    End Sub

    <Fact>
    Public Sub DepoSlipIsWrittenIntoTheLogoTablesAndTakenBack()
        Dim id = DepoSlip(5, 3, 1, 2)
        Assert.Equal({"ok", ""}, Operation("depologoisle", "0", id))
        Dim lfref = Text.RegularExpressions.Regex.Match(Query("SELECT ONAY, LFREF FROM MOBIL..DEPOTRANSFIS WHERE ID=" & id), """ONAY"":""5"",""LFREF"":""(\d+)""").Groups(1).Value
        Assert.Contains("""N"":""1""", Logo("STFICHE", lfref))
        Assert.Contains("""N"":""4""", Logo("STLINE", lfref))
        Assert.Equal("{""DATA"":{""Table"":[{""MIKTAR"":""3""},{""MIKTAR"":""3""},{""MIKTAR"":""5""},{""MIKTAR"":""5""}]}}", Query("SELECT MIKTAR FROM LOGOMANUAL..LG_001_01_STLINE WHERE STFICHEREF=" & lfref & " ORDER BY MIKTAR"))
        Assert.Equal("{""DATA"":{""Table"":[{""MIKTAR"":""1""},{""MIKTAR"":""1""},{""MIKTAR"":""2""},{""MIKTAR"":""2""}]}}", Query("SELECT MIKTAR FROM LOGOMANUAL..LG_001_01_SLTRANS WHERE STFICHEREF=" & lfref & " ORDER BY MIKTAR"))
        Assert.Equal({"ok", ""}, Operation("depologogerial", "0", id))
        Assert.Contains("""N"":""0""", Logo("STFICHE", lfref) & Logo("STLINE", lfref))
        Assert.Contains("""ONAY"":""4""", Query("SELECT ONAY FROM MOBIL..DEPOTRANSFIS WHERE ID=" & id))
    End Sub

    <Fact>
    Public Sub MaterialIssueGoesThroughTheLogoObjectAndBack()
        Dim id = KmcSlip(2)
        Assert.Equal({"ok", ""}, Operation("malcikislogoisle", "1", id))
        Assert.Matches("""DRM"":""1"",""LFREF"":""[1-9]\d*""", Query("SELECT DRM, LFREF FROM MOBIL..KMCFIS WHERE ID=" & id))
        Assert.Equal({"ok", ""}, Operation("malcikislogogerial", "1", id))
        Assert.Contains("""DRM"":""0"",""LFREF"":""0""", Query("SELECT DRM, LFREF FROM MOBIL..KMCFIS WHERE ID=" & id))
    End Sub

    <Fact>
    Public Sub MaterialIssueIsWrittenIntoTheLogoTablesAndTakenBack()
        Dim id = KmcSlip(2)
        Save("UPDATE MOBIL..KMCFIS SET PROFILID='1', INDTOP=2 WHERE ID=" & id)
        Assert.Equal({"ok", ""}, Operation("malcikislogoisle", "0", id))
        Dim lfref = Text.RegularExpressions.Regex.Match(Query("SELECT DRM, LFREF FROM MOBIL..KMCFIS WHERE ID=" & id), """DRM"":""1"",""LFREF"":""(\d+)""").Groups(1).Value
        Assert.Contains("""N"":""1""", Logo("STFICHE", lfref) & Logo("STLINE", lfref))
        Assert.Contains("""TOPLAMINDIRIM"":""2"",""EINVOICE"":""1""", Query("SELECT TOPLAMINDIRIM, EINVOICE FROM LOGOMANUAL..LG_001_01_STFICHE WHERE LOGICALREF=" & lfref))
        Assert.Equal({"ok", ""}, Operation("malcikislogogerial", "0", id))
        Assert.Contains("""N"":""0""", Logo("STFICHE", lfref))
        Assert.Contains("""DRM"":""0"",""LFREF"":""0""", Query("SELECT DRM, LFREF FROM MOBIL..KMCFIS WHERE ID=" & id))
    End Sub

    <Fact>
    Public Sub LabelRowsGoIntoReportMobilPrint()
        Assert.Equal({"ok", ""}, Operation("malcikisetiketyazdir", "0", "{""Data"":[{""TYPE"":""1"",""TERMNO"":""T7"",""REPID"":""3"",""FISID"":""1"",""TRANSID"":""1"",""MIKTAR"":""2,5"",""SESREF"":""9""}]}"))
        Assert.Contains("""TERMNO"":""T7"",""REPID"":""3"",""FISID"":""1"",""TRANSID"":""1"",""MIKTAR"":""2.5""", Query("SELECT * FROM MOBIL..REPORTMOBILPRINT WHERE TERMNO='T7'"))
    End Sub

    ''' <summary>Refusals, through LogoManualClass as RstConnectionClass calls it: some come back as text.</summary>
    <Fact>
    Public Sub SlipsAreRefusedAsTheChecksSay()
        Dim manual As New MilaTor.LogoManualClass
        Dim args = Function(name As String, route As String) login & name & "<#>" & route & "<#>LOGOMANUAL<#>LG_001<#>LG_001_01<#>"
        Assert.Equal("Miktarı sıfır olan satırlar var. İşlem Durduruldu.", manual.MobilSQLToGetData(args("depologoisle", "1"), Encoding.UTF8.GetBytes(DepoSlip(0, 1, 1))))
        Assert.Equal("error", manual.MobilSQLToGetData(args("depologoisle", "1"), Encoding.UTF8.GetBytes(DepoSlip(2, 1, 3))))
        Assert.Equal("Seri/Lot numaralarında eksikler var. İşlem Durduruldu.", Encoding.UTF8.GetString(MilaTor.CompressModule.DECompressByte(manual.ReceivedData)))
        Assert.Equal("Kayıt Bulunamadı", manual.MobilSQLToGetData(args("malcikislogoisle", "1"), Encoding.UTF8.GetBytes("999999")))
        Assert.Equal("error", manual.MobilSQLToGetData(args("depologoisle", "0"), Encoding.UTF8.GetBytes("999999")))
        Assert.Equal("İşlenecek Fiş Bulunamadı", Encoding.UTF8.GetString(MilaTor.CompressModule.DECompressByte(manual.ReceivedData)))
        Assert.Equal("error", manual.MobilSQLToGetData(args("malcikislogogerial", "0"), Encoding.UTF8.GetBytes("999999")))
        Assert.Equal("Fis Referans Yok", Encoding.UTF8.GetString(MilaTor.CompressModule.DECompressByte(manual.ReceivedData)))
    End Sub
End Class
