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
        File.WriteAllText(standIn, Text.RegularExpressions.Regex.Replace(File.ReadAllText(standIn), "127\.0\.0\.1,\d+", "127.0.0.1," & Sql.Port))
        Sql.RunScript("LOGODB", File.ReadAllText(Path.Combine(Folder, "LogoTables.sql")))
        Sql.RunScript("MOBIL", File.ReadAllText(Path.Combine(Folder, "MobilStaging.sql")))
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
            Servers.Sql.RunScript("LOGODB", "INSERT INTO LG_001_01_SLTRANS (LOGICALREF, STFICHEREF, INSLTRANSREF) VALUES (" & reference & "00, " & reference & ", 0) INSERT INTO LG_001_01_SLTRANS (LOGICALREF, STFICHEREF, INSLTRANSREF) VALUES (" & reference & "01, 0, " & reference & "00) INSERT INTO LG_001_01_SLTRANS (LOGICALREF, STFICHEREF, INSLTRANSREF) VALUES (" & reference & "02, " & reference & ", 0)")
            Assert.Equal({"error", "Fişte Sevk Edilmiş Seri/Lot ve Stok Yeri Bilgisi Olan Malzemeler var."}, client.Send("LogoObject|10|1|", reference))
            Servers.Sql.RunScript("LOGODB", "DELETE FROM LG_001_01_SLTRANS WHERE STFICHEREF=" & reference & " OR INSLTRANSREF=" & reference & "00")
            Assert.Equal({"ok", ""}, client.Send("LogoObject|10|1|", reference))
        End Using
    End Sub

    <Fact>
    Public Sub GetStockPriceGivesTheHeldPriceOrZero()
        Using client As New MilaTorClient
            client.Send("LogoObject|8||", "")
            Assert.Equal({"ok", "12,5"}, client.Send("LogoObject|11||", "<#>8<#>1<#>15.03.2026<#>0<#>1<#>1<#>0<#>"))
            Assert.Equal({"error", "0"}, client.Send("LogoObject|11||", "<#>8<#>999<#>15.03.2026<#>0<#>1<#>1<#>0<#>"))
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

''' <summary>MilaTor's SQL jobs on tables of the SQL Server stand-in.</summary>
Public Class MilaTorSqlTests

    Private Shared Function Server() As String
        Servers.Start()
        Servers.Sql.RunScript("SQLJOBS", "CREATE TABLE IF NOT EXISTS FIS (ID INT IDENTITY(1,1) PRIMARY KEY, NO NVARCHAR(20) NOT NULL, TARIH DATETIME, TUTAR FLOAT)")
        Return "<#>127.0.0.1," & Servers.Sql.Port & "<#>SQLJOBS<#>sa<#>sa<#>"
    End Function

    <Fact>
    Public Sub DataSetXmlHoldsOneNamedTablePerQuery()
        Using client As New MilaTorClient
            Dim login = Server()
            client.Send("MobilSQLToSaveData|" & login & "|", "INSERT INTO SQLJOBS..FIS (NO, TARIH, TUTAR) VALUES ('X1', '15-03-2026', 2.5)", False)
            Dim reply = client.Send("SQLToGetDataSetXmlString|" & login & "||", "<#>SELECT NO, TUTAR FROM FIS WHERE NO='X1'<#>FISLER<#><-><#>SELECT COUNT(*) AS ADET FROM FIS WITH(NOLOCK)<#>SAYI<#>")
            Assert.Equal("ok", reply(0))
            Assert.Contains("<FISLER>" & vbLf & "    <NO>X1</NO>" & vbLf & "    <TUTAR>2.5</TUTAR>" & vbLf & "  </FISLER>", reply(1).Replace(vbCrLf, vbLf))
            Assert.Contains("<SAYI>", reply(1))
            Assert.Equal("error", client.Send("SQLToGetDataSetXmlString|" & login & "||", "<#>SELECT * FROM YOK<#>T<#>")(0))
        End Using
    End Sub

    <Fact>
    Public Sub JsonStringHoldsTheSameData()
        Using client As New MilaTorClient
            Dim login = Server()
            client.Send("MobilSQLToSaveData|" & login & "|", "INSERT INTO SQLJOBS..FIS (NO, TUTAR) VALUES ('J1', 7)", False)
            Dim json = Newtonsoft.Json.Linq.JObject.Parse(client.Send("SQLToGetJSONString|" & login & "||", "<#>SELECT NO, TUTAR FROM FIS WHERE NO='J1'<#>FISLER<#>")(1))
            Assert.Equal("7", json("DATA")("FISLER")("TUTAR").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub MobilGetDataGivesTableArraysAndRefusesAnEmptyQuery()
        Using client As New MilaTorClient
            Dim login = Server()
            client.Send("MobilSQLToSaveData|" & login & "|", "INSERT INTO SQLJOBS..FIS (NO, TARIH) VALUES ('M1', '01-02-2026')", False)
            Dim reply = client.Send("MobilSQLToGetData|" & login & "|", "SELECT NO, TARIH FROM SQLJOBS..FIS WHERE NO='M1'", False)
            Dim json = Newtonsoft.Json.Linq.JObject.Parse(reply(1))
            Assert.Equal("M1", json("DATA")("Table")(0)("NO").ToString)
            Assert.StartsWith("2026-02-01T00:00:00", json("DATA")("Table")(0)("TARIH").ToString(Newtonsoft.Json.Formatting.None).Trim(""""c))
            Assert.Equal({"error", ""}, client.Send("MobilSQLToGetData|" & login & "|", "", False))
        End Using
    End Sub

    <Fact>
    Public Sub MobilSaveDataCommitsOrRollsBack()
        Using client As New MilaTorClient
            Dim login = Server()
            Dim saved = client.Send("MobilSQLToSaveData|" & login & "|", "INSERT INTO SQLJOBS..FIS (NO) VALUES ('S1') SELECT SCOPE_IDENTITY() AS FISID", False)
            Assert.Equal("ok", saved(0))
            Assert.Matches("^\d+$", saved(1))
            Dim failed = client.Send("MobilSQLToSaveData|" & login & "|", "INSERT INTO SQLJOBS..FIS (NO) VALUES ('S2') INSERT INTO SQLJOBS..FIS (NO) VALUES (NULL)", False)
            Assert.Equal("error", failed(0))
            Assert.Contains("NOT NULL", failed(1))
            Dim rows = client.Send("MobilSQLToGetData|" & login & "|", "SELECT ID FROM SQLJOBS..FIS WHERE NO IN ('S1','S2')", False)(1)
            Assert.Contains("""ID"":""" & saved(1) & """", rows)
            Assert.DoesNotContain("S2", rows)
        End Using
    End Sub
End Class
