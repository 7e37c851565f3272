Imports SuperWebSocket
Imports RstCsLibrary
Imports SuperSocket.SocketBase.Logging
Imports SuperSocket.SocketBase
Imports SuperSocket.SocketBase.Config
Imports SuperSocket.SocketBase.Protocol
Imports System.Text
Imports Newtonsoft.Json.Linq
Imports System.Data

''' <summary>
''' Runs a WebSocket server in which each client request is two frames: a text header
''' "processname|packettype|service" and then a binary payload. The text handler stores the header
''' per session, and the binary handler reads it back and dispatches on processname. Each reply is a
''' text "ok" or "error" frame followed by one binary frame.
''' </summary>
Public Class RstConnectionClass

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach the connect, close, text and binary
    ''' handlers to this server instance.
    ''' </summary>
    Private WithEvents Supersc As New WebSocketServer
    ''' <summary>
    ''' Parallel to sessionslistmsg: the session ID at index i owns the last text header at the same
    ''' index i. Both lists are only touched while locked on this list, so they stay the same
    ''' length.
    ''' </summary>
    Private sessionslistindex As New List(Of String)
    ''' <summary>
    ''' Holds the last text header per session, not a queue, so a second text frame before the
    ''' binary frame replaces the first.
    ''' </summary>
    Private sessionslistmsg As New List(Of String)
    ''' <summary>
    ''' Default port, used only until Start reads the configured value.
    ''' </summary>
    Private SocketPort As String = "38001"

    Public Sub Start()
        ' An empty result from ReadINI means the key is absent or blank. The default is then
        ' written back so the INI file holds it on the next start.
        SocketPort = ReadINI("Server", "Port", ApplicationPath() & "\ServerControl.ini")
        If SocketPort = "" Then
            WriteINI("Server", "Port", "38001", ApplicationPath() & "\ServerControl.ini")
            SocketPort = "38001"
        End If
        StartServer()
    End Sub
    Private Sub StartServer()
        ' After the loop this holds the last IPv4 address in the host's address list, or stays
        ' empty when the host has none.
        Dim localIP As String = ""
        Dim strHostName As String
        strHostName = System.Net.Dns.GetHostName()
        Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)
        For Each ipheal As System.Net.IPAddress In iphe.AddressList
            If ipheal.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                localIP = ipheal.ToString()
            End If
        Next
        Try
            Dim options As ServerConfig = New ServerConfig()
            ' Close to Integer.MaxValue, so large compressed payloads are not rejected by the
            ' request length limit.
            options.MaxRequestLength = 2147483644
            options.ReceiveBufferSize = 4096
            options.Name = "PelvetroControl"
            ' "Any" makes the server listen on every local interface rather than one address.
            options.Ip = "Any"
            ' SocketPort is a string converted implicitly to the integer port. A non-numeric INI
            ' value throws here and is logged by the Catch, leaving the server unstarted.
            options.Port = SocketPort
            options.Mode = SocketMode.Tcp
            Supersc.Setup(options)
            Supersc.Start()
        Catch ex As Exception
            ' Err.Description inside a Catch block reflects the exception just caught.
            Log_ConServer("StartServer: " & Err.Description)
        End Try
    End Sub
    Private Sub stopserver()
        Supersc.Stop()
    End Sub
    ''' <summary>
    ''' Stores the text header that the next binary frame from this session will be interpreted
    ''' with. For an unknown session, IndexOf returns -1 and the list indexer throws, which is
    ''' logged, so the header is dropped.
    ''' </summary>
    Private Sub Supersc_NewMessageReceived(ByVal session As WebSocketSession, ByVal value As String) Handles Supersc.NewMessageReceived
        Log_SessionControl("NewMessage: " & session.SessionID & "= " & value)
        Try
            SyncLock sessionslistindex
                sessionslistmsg(sessionslistindex.IndexOf(session.SessionID)) = value
            End SyncLock
        Catch ex As Exception
            Log_ConServer("Supersc_NewMessageReceived: " & Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Registers each new session ID once and adds an empty header slot beside it, which keeps the
    ''' two lists index-aligned.
    ''' </summary>
    Private Sub Supersc_NewSessionConnected(ByVal session As WebSocketSession) Handles Supersc.NewSessionConnected
        Log_SessionControl(vbNewLine & "NewSessionConnected: " & session.SessionID)
        ' Set to 1 when the ID is already listed, so a repeated connect event adds no duplicate
        ' entry.
        Dim bul As Integer = 0
        SyncLock sessionslistindex
            For k As Integer = 0 To sessionslistindex.Count - 1
                If sessionslistindex(k) = session.SessionID Then
                    bul = 1
                End If
            Next
            Try
                If bul = 0 Then
                    sessionslistindex.Add(session.SessionID)
                    sessionslistmsg.Add("")
                End If
            Catch ex As Exception
                Log_ConServer("Supersc_NewSessionConnected: " & Err.Description)
            End Try
        End SyncLock
    End Sub
    ''' <summary>
    ''' The message slot is removed by index before the ID itself, because removing the ID first
    ''' would shift the index lookup. For an unknown ID, IndexOf gives -1 and RemoveAt throws before
    ''' either list changes.
    ''' </summary>
    Private Sub Supersc_SessionClosed(ByVal session As WebSocketSession, ByVal value As SuperSocket.SocketBase.CloseReason) Handles Supersc.SessionClosed
        Log_SessionControl("SessionClosed: " & session.SessionID)
        Try
            SyncLock sessionslistindex
                sessionslistmsg.RemoveAt(sessionslistindex.IndexOf(session.SessionID))
                sessionslistindex.Remove(session.SessionID)
            End SyncLock
        Catch ex As Exception
            Log_ConServer("Supersc_SessionClosed: " & Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the binary payload using the header saved by the text handler. Example: header
    ''' "LogoObject|9|svc" gives processname "LogoObject", packettype "9" and service "svc", so the
    ''' NewRecord branch runs. A header without "|" leaves all three empty and nothing is sent back.
    ''' </summary>
    Private Sub Supersc_NewDataReceived(ByVal session As WebSocketSession, ByVal value() As Byte) Handles Supersc.NewDataReceived
        Dim receiveddata As String = ""
        Dim processname As String = ""
        Dim packettype As String = ""
        Dim service As String = ""
        Try
            SyncLock sessionslistindex
                Log_SessionControl("NewDataReceived: " & sessionslistmsg(sessionslistindex.IndexOf(session.SessionID)))
                ' The header is copied under the lock, so the rest of the handler works on a
                ' snapshot even if a new text frame arrives meanwhile.
                receiveddata = sessionslistmsg(sessionslistindex.IndexOf(session.SessionID))
            End SyncLock
            If InStr(receiveddata, "|") > 0 Then
                processname = Split(receiveddata, "|")(0)
                packettype = Split(receiveddata, "|")(1)
                ' A header with fewer than three parts, such as "a|b", throws here. The Catch logs
                ' it and the client gets no reply.
                service = Split(receiveddata, "|")(2)
            End If
            If processname = "LogoObject" Then
                Log_SessionControl("NewDataReceived(LogoObject): " & value.Length)
                ' The string packettype is compared with an enum value, so VB converts it to a
                ' number: "7" matches GetConnection (7). A non-numeric packettype throws and is
                ' logged.
                If packettype = LogoObjectControlType.LogoObject_GetConnection Then
                    Dim errortext As String = ObjectControl()
                    If errortext = "ok" Then
                        ' Success replies still send a second frame, here a compressed empty
                        ' payload, so clients can always read status and payload as a pair.
                        session.Send("ok")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(""))
                        session.Send(newData, 0, newData.Length)
                    Else
                        session.Send("error")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(errortext))
                        session.Send(newData, 0, newData.Length)
                    End If
                ElseIf packettype = LogoObjectControlType.LogoObject_SetConnection Then
                    Dim errortext As String = ObjectConnect()
                    If errortext = "ok" Then
                        session.Send("ok")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(""))
                        session.Send(newData, 0, newData.Length)
                    Else
                        session.Send("error")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(errortext))
                        session.Send(newData, 0, newData.Length)
                    End If
                ElseIf packettype = LogoObjectControlType.LogoObject_NewRecord Then
                    Dim _ObjectClass As New ObjectClass
                    ' The payload is decompressed before it is handed on. The returned array
                    ' carries the status in element 0 and the reply text in element 1.
                    Dim txt() As String = _ObjectClass.ObjectWrite(service, DECompressByte(value))
                    ' If element 0 is neither "ok" nor "error", nothing is sent for this request.
                    If txt(0) = "ok" Then
                        session.Send("ok")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(txt(1)))
                        session.Send(newData, 0, newData.Length)
                    ElseIf txt(0) = "error" Then
                        session.Send("error")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(txt(1)))
                        session.Send(newData, 0, newData.Length)
                    End If
                    ' Dispose is skipped when ObjectWrite or a Send throws, because the exception
                    ' jumps straight to the outer Catch.
                    _ObjectClass.Dispose()
                ElseIf packettype = LogoObjectControlType.LogoObject_RemoveRecord Then
                    Dim _ObjectClass As New ObjectClass
                    Dim txt() As String = _ObjectClass.ObjectRemove(service, DECompressByte(value))
                    If txt(0) = "ok" Then
                        session.Send("ok")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(""))
                        session.Send(newData, 0, newData.Length)
                    ElseIf txt(0) = "error" Then
                        session.Send("error")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(txt(1)))
                        session.Send(newData, 0, newData.Length)
                    End If
                    _ObjectClass.Dispose()
                ElseIf packettype = LogoObjectControlType.LogoObject_GetStockPrice Then
                    Dim _ObjectClass As New ObjectClass
                    Dim txt() As String = _ObjectClass.ObjectGetStockPrice(DECompressByte(value))
                    If txt(0) = "ok" Then
                        session.Send("ok")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(txt(1)))
                        session.Send(newData, 0, newData.Length)
                    ElseIf txt(0) = "error" Then
                        session.Send("error")
                        Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(txt(1)))
                        session.Send(newData, 0, newData.Length)
                    End If
                    _ObjectClass.Dispose()
                End If
            End If
            ' The CSLibrary reply is not sent here but from CsLibrary_ReplyDataEvent. The lock
            ' makes storing the target session and starting the request one step against other
            ' callers.
            If processname = "CSLibrary" Then
                SyncLock CsLibrary
                    CsLibrarysession = session
                    ' Unlike the other branches, the raw payload is passed on without
                    ' decompressing it here.
                    CsLibrary.Start(packettype, value)
                End SyncLock
            End If
            If processname = "SQLToGetDataSetXmlString" Then
                Log_SessionControl("NewDataReceived(SQLToGetDataSetXmlString): " & value.Length)
                Dim _LogoManualClass As New LogoManualClass
                Dim errortext As String = _LogoManualClass.SQLToGetData(LogoManualClass.GetDataType.DatasetXml, packettype, DECompressByte(value))
                If errortext = "ok" Then
                    session.Send("ok")
                    ' ReceivedData is sent exactly as LogoManualClass left it. Any compression of
                    ' the reply is done inside that class, not here.
                    session.Send(_LogoManualClass.ReceivedData, 0, _LogoManualClass.ReceivedData.Length)
                ElseIf errortext = "error" Then
                    session.Send("error")
                    session.Send(_LogoManualClass.ReceivedData, 0, _LogoManualClass.ReceivedData.Length)
                End If
                _LogoManualClass.Dispose()
            End If
            If processname = "SQLToGetJSONString" Then
                Log_SessionControl("NewDataReceived(SQLToGetJSONString): " & value.Length)
                Dim _LogoManualClass As New LogoManualClass
                Dim errortext As String = _LogoManualClass.SQLToGetData(LogoManualClass.GetDataType.JSON, packettype, DECompressByte(value))
                If errortext = "ok" Then
                    session.Send("ok")
                    session.Send(_LogoManualClass.ReceivedData, 0, _LogoManualClass.ReceivedData.Length)
                ElseIf errortext = "error" Then
                    session.Send("error")
                    session.Send(_LogoManualClass.ReceivedData, 0, _LogoManualClass.ReceivedData.Length)
                End If
                _LogoManualClass.Dispose()
            End If

            If processname = "DataFirmaDonemWrite" Then
                Log_SessionControl("NewDataReceived(DataFirmaDonemWrite): " & value.Length)
                ' The whole "<#>"-separated settings record travels in the packettype part of the
                ' header. The binary payload is only measured for the log.
                session.Send(If(DataFirmaDonemWrite(packettype), "ok", "error"))
                Dim newData() As Byte = CompressByte(Encoding.UTF8.GetBytes(""))
                session.Send(newData, 0, newData.Length)
            End If
            If processname = "GetDataFirmaDonem" Then
                ' The payload is decompressed only to log it. GetDataFirmaDonem does not use it.
                Log_SessionControl("NewDataReceived GetDataFirmaDonem: " & Encoding.UTF8.GetString(DECompressByte(value)))
                GetDataFirmaDonem(session)
            End If
            If processname = "MobilSQLToGetData" Then
                Log_SessionControl("NewDataReceived(MobilSQLToGetData): " & value.Length)
                Dim _LogoManualClass As New LogoManualClass
                ' The Mobil branches pass the payload still compressed, unlike the SQLToGet
                ' branches, which call DECompressByte first.
                Dim errortext As String = _LogoManualClass.MobilSQLToGetData(packettype, value)
                If errortext = "ok" Then
                    session.Send("ok")
                    session.Send(_LogoManualClass.ReceivedData, 0, _LogoManualClass.ReceivedData.Length)
                ElseIf errortext = "error" Then
                    session.Send("error")
                    session.Send(_LogoManualClass.ReceivedData, 0, _LogoManualClass.ReceivedData.Length)
                End If
                _LogoManualClass.Dispose()
            End If
            If processname = "MobilSQLToSaveData" Then
                Log_SessionControl("NewDataReceived(MobilSQLToSaveData): " & value.Length)
                Dim _LogoManualClass As New LogoManualClass
                Dim errortext As String = _LogoManualClass.MobilSQLToSaveData(packettype, value)
                If errortext = "ok" Then
                    session.Send("ok")
                    session.Send(_LogoManualClass.ReceivedData, 0, _LogoManualClass.ReceivedData.Length)
                ElseIf errortext = "error" Then
                    session.Send("error")
                    session.Send(_LogoManualClass.ReceivedData, 0, _LogoManualClass.ReceivedData.Length)
                End If
                _LogoManualClass.Dispose()
            End If
        Catch ex As Exception
            Log_ConServer("DataReceived: " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Requests with processname "CSLibrary" are forwarded to this object, and its replies come
    ''' back through ReplyDataEvent.
    ''' </summary>
    Private WithEvents CsLibrary As New RstCsLibraryClass
    ''' <summary>
    ''' The session that receives the next CSLibrary reply. Each CSLibrary request overwrites it.
    ''' </summary>
    Private CsLibrarysession As WebSocketSession

    ''' <summary>
    ''' Sends to whichever session CsLibrarysession holds when the event fires, using the same
    ''' status-then-payload pair as the direct replies. A Reply other than "ok" or "error" sends
    ''' nothing.
    ''' </summary>
    Private Sub CsLibrary_ReplyDataEvent(Reply As String, Data() As Byte) Handles CsLibrary.ReplyDataEvent
        If Reply = "ok" Then
            CsLibrarysession.Send("ok")
            CsLibrarysession.Send(Data, 0, Data.Length)
        ElseIf Reply = "error" Then
            CsLibrarysession.Send("error")
            CsLibrarysession.Send(Data, 0, Data.Length)
        End If
    End Sub

    ''' <summary>
    ''' Field 0 of the "&lt;#&gt;" record is skipped, and fields 1 to 10 are saved to
    ''' DataFirmaDonem.ini. Every field is split out before the first write, so a record with fewer
    ''' than 11 parts throws early, writes nothing and returns False.
    ''' </summary>
    Public Function DataFirmaDonemWrite(ByVal arg2 As String) As Boolean
        Try
            Dim server As String = Split(arg2, "<#>")(1)
            Dim Sqldatabase As String = Split(arg2, "<#>")(2)
            Dim RstSqldatabase As String = Split(arg2, "<#>")(3)
            Dim SqlKullanıcı As String = Split(arg2, "<#>")(4)
            Dim SqlSifre As String = Split(arg2, "<#>")(5)
            Dim sorgufirmalı As String = Split(arg2, "<#>")(6)
            Dim sorgufirmalıdonemlı As String = Split(arg2, "<#>")(7)
            Dim sorgufirmalıdonemlıwiev As String = Split(arg2, "<#>")(8)
            Dim objcekCheckState As String = Split(arg2, "<#>")(9)
            Dim ProgramBilgileriFirma As String = Split(arg2, "<#>")(10)
            WriteINI("server", "server", server, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "Sqldatabase", Sqldatabase, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "RstSqldatabase", RstSqldatabase, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "SqlKullanıcı", SqlKullanıcı, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "SqlSifre", SqlSifre, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "sorgufirmalı", sorgufirmalı, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "sorgufirmalıdonemlı", sorgufirmalıdonemlı, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "sorgufirmalıdonemlıwiev", sorgufirmalıdonemlıwiev, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "objcekCheckState", objcekCheckState, ApplicationPath() & "\DataFirmaDonem.ini")
            WriteINI("server", "ProgramBilgileriFirma", ProgramBilgileriFirma, ApplicationPath() & "\DataFirmaDonem.ini")
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds the settings JSON from DataFirmaDonem.ini plus the object company and period values
    ''' from ServerControl.ini. It replies "ok" and then the compressed JSON, and keys that are
    ''' missing come back as empty strings.
    ''' </summary>
    Public Sub GetDataFirmaDonem(ByVal session As WebSocketSession)
        Try
            Dim Sqlserver As String = ReadINI("server", "server", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim Sqldatabase As String = ReadINI("server", "Sqldatabase", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim RstSqldatabase As String = ReadINI("server", "RstSqldatabase", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim SqlKullanıcı As String = ReadINI("server", "SqlKullanıcı", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim SqlSifre As String = ReadINI("server", "SqlSifre", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim sorgufirmalı As String = ReadINI("server", "sorgufirmalı", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim sorgufirmalıdonemlı As String = ReadINI("server", "sorgufirmalıdonemlı", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim sorgufirmalıdonemlıwiev As String = ReadINI("server", "sorgufirmalıdonemlıwiev", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim objfirma As String = ReadINI("Lobject", "ObjFirma", ApplicationPath() & "\ServerControl.ini")
            Dim objdonem As String = ReadINI("Lobject", "ObjDonem", ApplicationPath() & "\ServerControl.ini")
            Dim objcekCheckState As String = ReadINI("server", "objcekCheckState", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim ProgramBilgileriFirma As String = ReadINI("server", "ProgramBilgileriFirma", ApplicationPath() & "\DataFirmaDonem.ini")
            Dim jsonarray As JObject
            ' The JSON property names use the undotted ASCII spelling, for example "SqlKullanici",
            ' while the INI keys keep the Turkish letters. Clients must read the ASCII names.
            jsonarray = New JObject(
                           New JProperty("Sqlserver", Sqlserver),
                           New JProperty("Sqldatabase", Sqldatabase),
                           New JProperty("RstSqldatabase", RstSqldatabase),
                           New JProperty("SqlKullanici", SqlKullanıcı),
                           New JProperty("SqlSifre", SqlSifre),
                           New JProperty("objfirma", objfirma),
                           New JProperty("objdonem", objdonem),
                           New JProperty("sorgufirmali", sorgufirmalı),
                           New JProperty("sorgufirmalidonemli", sorgufirmalıdonemlı),
                           New JProperty("sorgufirmalidonemliwiev", sorgufirmalıdonemlıwiev),
                           New JProperty("objcekCheckState", objcekCheckState),
                       New JProperty("ProgramBilgileriFirma", ProgramBilgileriFirma))

            ' "ok" is sent before compression. If a later step throws, the Catch also sends
            ' "error", so the client can receive "ok" followed by "error" and an error payload.
            session.Send("ok")
            ' The log copy is a deep clone, so masking the password here does not change the JSON
            ' that is sent.
            Dim logjson As JObject = CType(jsonarray.DeepClone(), JObject)
            logjson("SqlSifre") = "***"
            Log_SqlControl(logjson.ToString)
            ' CompressString is used here instead of CompressByte with UTF-8, which the other
            ' replies use.
            Dim newData() As Byte = CompressString(jsonarray.ToString)
            session.Send(newData, 0, newData.Length)
        Catch ex As Exception
            session.Send("error")
            ' The error payload is the exception text, compressed the same way as the success
            ' payload.
            Dim newData() As Byte = CompressString(Err.Description)
            session.Send(newData, 0, newData.Length)
        End Try
    End Sub


    ''' <summary>
    ''' Numeric codes a client sends in the packettype part of a LogoObject header. Only
    ''' GetConnection (7) through GetStockPrice (11) have branches in the binary handler. Codes 1 to
    ''' 6 fall through and get no reply.
    ''' </summary>
    Enum LogoObjectControlType
        LogoObject_SetCheckTrue = 1
        LogoObject_SetCheckFalse = 2
        LogoObject_SetFirma = 3
        LogoObject_SetDonem = 4
        LogoObject_SetUser = 5
        LogoObject_SetPassword = 6
        LogoObject_GetConnection = 7
        LogoObject_SetConnection = 8
        LogoObject_NewRecord = 9
        LogoObject_RemoveRecord = 10
        LogoObject_GetStockPrice = 11
    End Enum
    Enum LogoManualControlType
        LogoManual_SetSqlServer = 1
        LogoManual_SetDataBase = 2
        LogoManual_SetFirma = 3
        LogoManual_SetDonem = 4
        LogoManual_Query = 5
    End Enum

End Class
