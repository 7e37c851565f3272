Imports ZenvaVex

''' <summary>ZenvaVex's ControlClass against MilaTor's RstConnectionClass started in the test.</summary>
Public Class ZenvaVexTests

    Private Shared Function Connect() As ControlClass
        Servers.Start()
        Dim client As New ControlClass
        client.Connection("127.0.0.1", Servers.MilaTorPort)
        Return client
    End Function

    ''' <summary>The events are raised on the socket's thread, the last after Connection returns.</summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim waited = Stopwatch.StartNew()
        Do While Not condition() AndAlso waited.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Private Shared Function Text(data As Byte()) As String
        Return Encoding.UTF8.GetString(data)
    End Function

    <Fact>
    Public Sub ConnectionRaisesOpenAndCloseAndAnErrorWhereNothingListens()
        Servers.Start()
        Dim client As New ControlClass, events As New List(Of String)
        AddHandler client.ConnectionOpen, Sub() events.Add("open")
        AddHandler client.ConnectionClose, Sub() events.Add("close")
        AddHandler client.ConnectionError, Sub(message) events.Add("error")
        Assert.True(client.Connection("127.0.0.1", Servers.MilaTorPort))
        client.Close()
        WaitFor(Function() events.Contains("close"))
        Assert.Equal({"open", "close"}, events)
        Dim nowhere As New ControlClass, errors As New List(Of String)
        AddHandler nowhere.ConnectionError, Sub(message) errors.Add(message)
        Assert.False(nowhere.Connection("127.0.0.1", Servers.FreePort()))
        WaitFor(Function() errors.Count > 0)
        Assert.NotEmpty(errors)
        Assert.False(nowhere.GetConnection)
    End Sub

    <Fact>
    Public Sub LogoObjectControlConnectsPostsAndRemoves()
        Dim client = Connect()
        Servers.WriteLobject("1234")
        Assert.True(client.LogoObjectControl(ControlClass.LogoObjectControlType.LogoObject_SetConnection, ControlClass.ObjectDataObjectType.Tanımsız, New Byte() {}))
        Assert.True(client.LogoObjectControl(ControlClass.LogoObjectControlType.LogoObject_GetConnection, ControlClass.ObjectDataObjectType.Tanımsız, New Byte() {}))
        Assert.True(client.LogoObjectControl(ControlClass.LogoObjectControlType.LogoObject_NewRecord, ControlClass.ObjectDataObjectType.Malzeme_Fişi, Encoding.UTF8.GetBytes("<MATERIAL_SLIPS><SLIP/></MATERIAL_SLIPS>")))
        Dim reference = Split(Text(client.ReceivedData), "|")(2)
        Assert.True(client.LogoObjectControl(ControlClass.LogoObjectControlType.LogoObject_RemoveRecord, ControlClass.ObjectDataObjectType.Malzeme_Fişi, Encoding.UTF8.GetBytes(reference)))
        client.Close()
    End Sub

    <Fact>
    Public Sub LogoObjectControlReportsARefusedRecordAndAnUnknownReference()
        Dim client = Connect()
        client.LogoObjectControl(ControlClass.LogoObjectControlType.LogoObject_SetConnection, ControlClass.ObjectDataObjectType.Tanımsız, New Byte() {})
        Assert.False(client.LogoObjectControl(ControlClass.LogoObjectControlType.LogoObject_NewRecord, ControlClass.ObjectDataObjectType.Malzeme_Fişi, Encoding.UTF8.GetBytes("<MATERIAL_SLIPS>")))
        Assert.StartsWith("Unexpected end of file", client.ErrorString)
        Assert.False(client.LogoObjectControl(ControlClass.LogoObjectControlType.LogoObject_RemoveRecord, ControlClass.ObjectDataObjectType.Muhasebe_Fişi, Encoding.UTF8.GetBytes("987654")))
        Assert.Equal("DBError(1)-Record not found. doGLVoucher 987654 does not exist.LogoObjectControlError", client.ErrorString)
        client.Close()
    End Sub

    <Fact>
    Public Sub GetStockPriceAnswersTheHeldPrice()
        Dim client = Connect()
        client.LogoObjectControl(ControlClass.LogoObjectControlType.LogoObject_SetConnection, ControlClass.ObjectDataObjectType.Tanımsız, New Byte() {})
        Assert.True(client.LogoObjectGetStockPrice(ControlClass.Fiyattipi.Tanımlı_Alış_Fiyatı, "1", "15.03.2026", "0", "1", "1", "0"))
        Assert.Equal("10", Text(client.ReceivedData))
        client.Close()
    End Sub

    <Fact>
    Public Sub SqlQueriesComeBackAsDataSetXmlOrJsonAndATableNameIsTakenOnce()
        Dim client = Connect()
        Servers.Sql.RunScript("ZENVA", "CREATE TABLE IF NOT EXISTS KART (KOD NVARCHAR(10))")
        Servers.Sql.RunScript("ZENVA", "INSERT INTO KART VALUES ('K1')")
        client.SqlControl_Query_Clear()
        Assert.Equal("", client.SqlControl_Query_Add("SELECT KOD FROM KART", "KARTLAR"))
        Assert.Equal("Aynı Tablo İsminden Zaten Var.", client.SqlControl_Query_Add("SELECT 1", "KARTLAR"))
        Assert.True(client.SqlControl_Query_GetData(ControlClass.GetDataType.DatasetXml, "127.0.0.1," & Servers.Sql.Port, "ZENVA", "sa", "sa"))
        Assert.Contains("<KOD>K1</KOD>", Text(client.ReceivedData))
        Assert.True(client.SqlControl_Query_GetData(ControlClass.GetDataType.JSON, "127.0.0.1," & Servers.Sql.Port, "ZENVA", "sa", "sa"))
        Assert.Contains("""KARTLAR"":{""KOD"":""K1""}", Text(client.ReceivedData))
        client.SqlControl_Query_Clear()
        client.SqlControl_Query_Add("SELECT * FROM YOK", "T")
        Assert.False(client.SqlControl_Query_GetData(ControlClass.GetDataType.JSON, "127.0.0.1," & Servers.Sql.Port, "ZENVA", "sa", "sa"))
        Assert.Contains("no such table: YOK", client.ErrorString)
        client.Close()
    End Sub

    <Fact>
    Public Sub DataFirmaDonemWriteStoresEveryField()
        Dim client = Connect()
        Assert.True(client.DataFirmaDonemWrite("127.0.0.1,2", "LOGODB", "RST", "sa", "sifre", "a", "b", "c", "1", "3"))
        Dim ini = File.ReadAllText(Path.Combine(Servers.Folder, "DataFirmaDonem.ini"))
        Assert.Contains("server=127.0.0.1,2", ini)
        Assert.Contains("ProgramBilgileriFirma=3", ini)
        client.Close()
    End Sub

    <Fact>
    Public Sub CsLibraryControlGivesTheServersAnswer()
        Dim client = Connect()
        Assert.False(client.CSLibraryControl("rapor", Encoding.UTF8.GetBytes("veri")))
        Assert.Equal("CSLibrary: unknown argument 'rapor'", client.ErrorString)
        client.Close()
    End Sub
End Class
