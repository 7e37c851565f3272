' Shared helpers for a service that keeps one UnityObjects.UnityApplication session in the module
' field lg. They read its login settings from an INI file beside the assembly and append
' timestamped lines to size-capped text logs in the same folder. ObjectConnect builds a fresh
' session and ObjectControl reports on it. Both return the string "ok" on success and otherwise an
' error text, and both write to Log_Object. Each log writer empties its file once it reaches a
' byte limit and then appends, swallowing any I/O exception so logging does not throw to the
' caller.
Imports System.IO
Imports System.Text
Imports System.Reflection

Module ObjectModule
    ''' <summary>
    ''' Shared by ObjectControl and ObjectConnect. It stays Nothing until ObjectConnect creates an
    ''' instance, and each reconnect replaces it with a new object.
    ''' </summary>
    Public lg As UnityObjects.UnityApplication


    ''' <summary>
    ''' ANSI entry point for writing, while the reader below is declared Auto and so binds the
    ''' Unicode variant on current Windows.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationname As String, ByVal lpKeyname As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer


    Public Function ReadINI(iSection As String, iKeyName As String, iFileName As String)
        Try

            ' A value longer than the 1024-character capacity comes back truncated. A missing
            ' section or key yields the empty default, so callers get "" rather than Nothing.
            Dim TempString As New StringBuilder(1024)
            Dim sDefault As String = ""
            GetPrivateProfileString(iSection, iKeyName, sDefault, TempString, TempString.Capacity, iFileName)
            ReadINI = TempString.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Reached only when the call itself throws; a missing key does not land here.
            ReadINI = Nothing
        End Try
    End Function
    Public Sub WriteINI(iSection As String, iKeyName As String, iNewString As String, iFileName As String)
        Try
            ' The API's integer result is ignored, so a failed write goes unnoticed.
            WritePrivateProfileString(iSection, iKeyName, iNewString, iFileName)
        Catch

        End Try
    End Sub

    Public Function ApplicationPath() As String
        ' Uses the folder of the running assembly, not the current directory, so log and INI paths
        ' do not depend on how the process was started.
        Return Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
    End Function

    Public Sub Log_ConServer(hatatex As String)
        Try
            ' When the file does not exist yet, Length throws FileNotFoundException. The empty
            ' Catch skips truncation, and AppendAllText below then creates the file.
            Dim i As New System.IO.FileInfo(ApplicationPath() + "\Log_ConServer.txt")
            ' At 5,000,000 bytes the log is emptied rather than archived, so all earlier entries
            ' are lost.
            If i.Length >= 5000000 Then
                System.IO.File.WriteAllText(ApplicationPath() + "\Log_ConServer.txt", "")
            End If
        Catch

        End Try
        Try
            ' Each entry is the local time in the current culture's default format, then ": ", the
            ' text and CRLF.
            System.IO.File.AppendAllText(ApplicationPath() + "\Log_ConServer.txt", Now & ": " & hatatex & vbCrLf)
        Catch

        End Try
    End Sub

    Public Sub Log_Object(hatatex As String)
        Try
            Dim i As New System.IO.FileInfo(ApplicationPath() + "\Log_Object.txt")
            If i.Length >= 5000000 Then
                System.IO.File.WriteAllText(ApplicationPath() + "\Log_Object.txt", "")
            End If
        Catch

        End Try
        Try
            System.IO.File.AppendAllText(ApplicationPath() + "\Log_Object.txt", Now & ": " & hatatex & vbCrLf)
        Catch

        End Try
    End Sub


    Dim SyncLock_Log_ObjSet_DataStr As New Object
    Public Sub Log_ObjSet_DataStr(arg2 As String, xmlData As String)
        Try
            ' arg2 is used unchanged as the file name, so each distinct value gets its own log
            ' file.
            Dim i As New System.IO.FileInfo(ApplicationPath() + "\" & arg2 & ".txt")
            If i.Length >= 5000000 Then
                System.IO.File.WriteAllText(ApplicationPath() + "\" & arg2 & ".txt", "")
            End If
        Catch

        End Try
        Try
            System.IO.File.AppendAllText(ApplicationPath() + "\" & arg2 & ".txt", Now & ": " & xmlData & vbCrLf)
        Catch

        End Try
    End Sub

    Public Sub Log_SqlControl(hatatex As String)
        Try
            Dim i As New System.IO.FileInfo(ApplicationPath() + "\Log_SqlControl.txt")
            If i.Length >= 5000000 Then
                System.IO.File.WriteAllText(ApplicationPath() + "\Log_SqlControl.txt", "")
            End If
        Catch

        End Try
        Try
            System.IO.File.AppendAllText(ApplicationPath() + "\Log_SqlControl.txt", Now & ": " & hatatex & vbCrLf)
        Catch

        End Try
    End Sub


    Public Sub Log_SaveData(hatatex As String)
        Try
            Dim i As New System.IO.FileInfo(ApplicationPath() + "\Log_SaveData.txt")
            ' This log allows ten times the usual limit, 50,000,000 bytes, before it is emptied.
            If i.Length >= 50000000 Then
                System.IO.File.WriteAllText(ApplicationPath() + "\Log_SaveData.txt", "")
            End If
        Catch

        End Try
        Try
            System.IO.File.AppendAllText(ApplicationPath() + "\Log_SaveData.txt", Now & ": " & hatatex & vbCrLf)
        Catch

        End Try
    End Sub
    Public Sub Log_SessionControl(hatatex As String)
        Try
            Dim i As New System.IO.FileInfo(ApplicationPath() + "\Log_SessionControl.txt")
            ' This log is emptied at 500,000 bytes, a tenth of the usual limit.
            If i.Length >= 500000 Then
                System.IO.File.WriteAllText(ApplicationPath() + "\Log_SessionControl.txt", "")
            End If
        Catch

        End Try
        Try
            System.IO.File.AppendAllText(ApplicationPath() + "\Log_SessionControl.txt", Now & ": " & hatatex & vbCrLf)
        Catch

        End Try
    End Sub

    Public Sub Log_JsonData(hatatex As String)
        Try
            Dim i As New System.IO.FileInfo(ApplicationPath() + "\Log_JsonData.txt")
            If i.Length >= 5000000 Then
                System.IO.File.WriteAllText(ApplicationPath() + "\Log_JsonData.txt", "")
            End If
        Catch

        End Try
        Try
            System.IO.File.AppendAllText(ApplicationPath() + "\Log_JsonData.txt", Now & ": " & hatatex & vbCrLf)
        Catch

        End Try
    End Sub

    Function ObjectControl() As String
        Log_Object("ObjectControl ")
        Try
            ' While lg is still Nothing this access throws, and the Catch returns the exception
            ' text instead of "ok".
            If lg.Connected = True Then
                Return "ok"
            Else
                Return lg.GetLastErrorString
            End If
        Catch
            Log_Object("ObjectControl " & Err.Description)
            Return Err.Description
        End Try
    End Function
    Public Function ObjectConnect() As String
        Log_Object("ObjectConnect ")

        ' All four login values come from section Lobject of ServerControl.ini. A missing key
        ' gives an empty string, which is passed to Login unchanged.
        Dim ObjUser As String = ReadINI("Lobject", "ObjUser", ApplicationPath() & "\ServerControl.ini")
        Dim ObjPassword As String = ReadINI("Lobject", "ObjPassword", ApplicationPath() & "\ServerControl.ini")
        Dim ObjFirma As String = ReadINI("Lobject", "ObjFirma", ApplicationPath() & "\ServerControl.ini")
        Dim ObjDonem As String = ReadINI("Lobject", "ObjDonem", ApplicationPath() & "\ServerControl.ini")
        ' Tears down any previous session in order: company, user, then connection. On the first
        ' call lg is Nothing, and that exception is swallowed, as is any failure from a half-open
        ' session.
        Try
            lg.CompanyLogout()
            lg.UserLogout()
            lg.Disconnect()
        Catch

        End Try

        Try
            ' If creation fails, lg keeps its previous value or Nothing, and Login below then
            ' throws into the last Catch.
            lg = New UnityObjects.UnityApplication
        Catch
            Log_Object("ObjectConnect2 " & Err.Description)
        End Try

        Dim meta As String = ""

        Try

            ' On failure the component's own last error text is both logged and returned.
            If lg.Login(ObjUser, ObjPassword, ObjFirma, ObjDonem) = True Then
                Return "ok"
            Else
                Log_Object("ObjectConnect3 Object Bağlantısı Yok" & vbCrLf & lg.GetLastErrorString)
                Return lg.GetLastErrorString
            End If

        Catch
            Log_Object("ObjectConnect4 Object Bağlantısı Yok" & vbCrLf & Err.Description)
            Return Err.Description
        End Try
    End Function
End Module
