Imports System.Collections.Concurrent
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' MilaTor's RstConnectionClass as its service starts it (port from ServerControl.ini), the Logo
''' stand-in and the SQL Server stand-in, all on free loopback ports; settings files beside the
''' test assembly.
''' </summary>
Public Module Servers
    Public ReadOnly Folder As String = Path.GetDirectoryName(GetType(MilaTor.RstConnectionClass).Assembly.Location)
    Public MilaTorPort As Integer
    Public Sql As TdsStandIn.TdsServer
    Private started As Boolean

    Public Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Public Sub WriteLobject(password As String)
        File.WriteAllText(Path.Combine(Folder, "ServerControl.ini"), "[Server]" & vbCrLf & "Port=" & MilaTorPort & vbCrLf &
                          "[Lobject]" & vbCrLf & "ObjUser=LOGO" & vbCrLf & "ObjPassword=" & password & vbCrLf & "ObjFirma=1" & vbCrLf & "ObjDonem=1" & vbCrLf)
    End Sub

    Public Sub Start()
        If started Then Return
        started = True
        Sql = New TdsStandIn.TdsServer(FreePort(), Path.Combine(Path.GetTempPath(), "tds-" & Guid.NewGuid().ToString("N")))
        Sql.Start()
        Dim standIn = Path.Combine(Folder, "LogoStandIn.xml")
        File.WriteAllText(standIn, File.ReadAllText(standIn).Replace("127.0.0.1,14330", "127.0.0.1," & Sql.Port))
        Sql.RunScript("LOGODB", "CREATE TABLE LG_001_01_SLTRANS (LOGICALREF INTEGER PRIMARY KEY, STFICHEREF INT, INSLTRANSREF INT)")
        MilaTorPort = FreePort()
        WriteLobject("1234")
        Dim server As New MilaTor.RstConnectionClass
        server.Start()
    End Sub
End Module

''' <summary>A WebSocket4Net client speaking MilaTor's protocol: a text frame, then a binary one.</summary>
Public Class MilaTorClient
    Implements IDisposable

    Private ReadOnly socket As WebSocket4Net.WebSocket
    Private ReadOnly replies As New BlockingCollection(Of Object)

    Public Sub New()
        Servers.Start()
        socket = New WebSocket4Net.WebSocket("ws://127.0.0.1:" & Servers.MilaTorPort)
        Dim opened As New Threading.ManualResetEventSlim
        AddHandler socket.Opened, Sub() opened.Set()
        AddHandler socket.MessageReceived, Sub(s, e) replies.Add(e.Message)
        AddHandler socket.DataReceived, Sub(s, e) replies.Add(e.Data)
        For tries = 1 To 50
            socket.Open()
            If opened.Wait(200) Then Exit For
        Next
    End Sub

    ''' <summary>Sends header and payload; returns the reply and its data, unpacked.</summary>
    Public Function Send(header As String, payload As String, Optional compress As Boolean = True) As String()
        socket.Send(header)
        Dim data = Encoding.UTF8.GetBytes(payload)
        If compress Then data = MilaTor.CompressModule.CompressByte(data)
        socket.Send(data, 0, data.Length)
        Dim reply As Object = Nothing, body As Object = Nothing
        Assert.True(replies.TryTake(reply, 20000))
        Assert.True(replies.TryTake(body, 20000))
        Return {reply, Encoding.UTF8.GetString(MilaTor.CompressModule.DECompressByte(body))}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        socket.Close()
    End Sub
End Class

Public Class MilaTorTests

    Private Shared Function NewSlip(client As MilaTorClient) As String
        Dim reply = client.Send("LogoObject|9|1|", "<MATERIAL_SLIPS><SLIP><NUMBER>1</NUMBER></SLIP></MATERIAL_SLIPS>")
        Assert.Equal("ok", reply(0))
        Return Split(reply(1), "|")(2)
    End Function

    <Fact>
    Public Sub GetConnectionFollowsSetConnection()
        Using client As New MilaTorClient
            Servers.WriteLobject("wrong")
            Assert.Equal({"error", "User name or password is wrong: LOGO"}, client.Send("LogoObject|8||", ""))
            Assert.Equal({"error", "User name or password is wrong: LOGO"}, client.Send("LogoObject|7||", ""))
            Servers.WriteLobject("1234")
            Assert.Equal({"ok", ""}, client.Send("LogoObject|8||", ""))
            Assert.Equal({"ok", ""}, client.Send("LogoObject|7||", ""))
        End Using
    End Sub

    <Fact>
    Public Sub NewRecordGivesTheLogicalRefOrTheValidateErrors()
        Using client As New MilaTorClient
            client.Send("LogoObject|8||", "")
            Assert.Matches("^\|logicalref\|\d+\|$", client.Send("LogoObject|9|1|", "<MATERIAL_SLIPS><SLIP/></MATERIAL_SLIPS>")(1))
            Assert.Equal({"error", "(3) - The XML holds no record."}, client.Send("LogoObject|9|1|", "<MATERIAL_SLIPS/>"))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveRecordDeletesAHeldSlipOnly()
        Using client As New MilaTorClient
            client.Send("LogoObject|8||", "")
            Dim reference = NewSlip(client)
            Assert.Equal({"ok", ""}, client.Send("LogoObject|10|1|", reference))
            Assert.Equal({"error", "DBError(1)-Record not found. doMaterialSlip " & reference & " does not exist."}, client.Send("LogoObject|10|1|", reference))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveRecordRefusesASlipWithShippedSerialLotRows()
        Using client As New MilaTorClient
            client.Send("LogoObject|8||", "")
            Dim reference = NewSlip(client)
            Servers.Sql.RunScript("LOGODB", "INSERT INTO LG_001_01_SLTRANS VALUES (" & reference & "00, " & reference & ", 0) INSERT INTO LG_001_01_SLTRANS VALUES (" & reference & "01, 0, " & reference & "00)")
            Assert.Equal({"error", "Fişte Sevk Edilmiş Seri/Lot ve Stok Yeri Bilgisi Olan Malzemeler var."}, client.Send("LogoObject|10|1|", reference))
        End Using
    End Sub

    <Fact>
    Public Sub GetStockPriceGivesTheHeldPriceOrZero()
        Using client As New MilaTorClient
            client.Send("LogoObject|8||", "")
            Assert.Equal({"ok", "12,5"}, client.Send("LogoObject|11||", "<#>2<#>1<#>15.03.2026<#>0<#>1<#>1<#>0<#>"))
            Assert.Equal({"error", "0"}, client.Send("LogoObject|11||", "<#>2<#>999<#>15.03.2026<#>0<#>1<#>1<#>0<#>"))
        End Using
    End Sub

    <Fact>
    Public Sub CsLibraryNamesTheArgumentItCannotServe()
        Using client As New MilaTorClient
            Assert.Equal({"error", "CSLibrary: unknown argument 'rapor'"}, client.Send("CSLibrary|rapor||", "raw data", False))
        End Using
    End Sub

    <Fact>
    Public Sub DataFirmaDonemIsWrittenThenReadBack()
        Using client As New MilaTorClient
            Assert.Equal({"ok", ""}, client.Send("DataFirmaDonemWrite|<#>127.0.0.1,1433<#>LOGODB<#>RSTDB<#>sa<#>gizli<#>q1<#>q2<#>q3<#>1<#>2<#>||", ""))
            Dim json = Newtonsoft.Json.Linq.JObject.Parse(client.Send("GetDataFirmaDonem|||", "")(1))
            Assert.Equal("127.0.0.1,1433", json("Sqlserver").ToString)
            Assert.Equal("gizli", json("SqlSifre").ToString)
            Assert.Equal("2", json("ProgramBilgileriFirma").ToString)
            Assert.Equal("1", json("objfirma").ToString)
            Assert.Contains("""SqlSifre"": ""***""", File.ReadAllText(Path.Combine(Servers.Folder, "Log_SqlControl.txt")))
        End Using
    End Sub
End Class
