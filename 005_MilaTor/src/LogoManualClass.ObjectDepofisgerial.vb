' Removes an object referenced by a DEPOTRANSFIS row and then updates that row. It reads the row's
' LFREF by ID, makes sure ObjectModule is connected, and asks ObjectClass to remove the object
' keyed by that reference. On success the row gets ONAY='4' and LFREF='0'. Failures set
' ReceivedData (and sometimes ErrorString) and return "error".
Imports System.Data.SqlClient

Partial Public Class LogoManualClass
    Implements IDisposable

    Public Function ObjectDepofisgerial(arg2 As String, id As String) As String
        ' arg2 is a "<#>"-delimited string read by position, so "a<#>srv<#>db<#>u<#>p..." gives
        ' Servername "srv"; fewer than ten fields throws here, before the Try.
        Dim Servername As String = Split(arg2, "<#>")(1)
        Dim dbname As String = Split(arg2, "<#>")(2)
        Dim dbuser As String = Split(arg2, "<#>")(3)
        Dim dbpass As String = Split(arg2, "<#>")(4)
        Dim objecttip As String = Split(arg2, "<#>")(6)
        Dim logoveritabani As String = Split(arg2, "<#>")(7)
        Dim logosirket As String = Split(arg2, "<#>")(8)
        Dim logodonem As String = Split(arg2, "<#>")(9)

        Dim myCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand()
        Using mySqlConn As SqlClient.SqlConnection = New SqlClient.SqlConnection()

        Dim Command As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try
            ' No database is named here, so tables are later addressed as dbname..DEPOTRANSFIS.
            mySqlConn.ConnectionString = "Server=" & Servername & ";User ID=" & dbuser & ";Password=" & dbpass & ""
            mySqlConn.Open()
            If mySqlConn.State = ConnectionState.Open Then
                Command.Connection = mySqlConn
                ' Switches this session to day-month-year date parsing before any query runs.
                Command.CommandText = "Set DateFormat dmy"
                Command.ExecuteNonQuery()
            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Return "error"
            End If
        Catch
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("ObjectDepofisgerial 100->" + Err.Description)
            Return "error"
        End Try

        Dim objectreader As SqlClient.SqlDataReader

        ' Stays "0" if no row matches; if several match, the last one read wins.
        Dim LFREF As String = "0"
        Dim dbQuoted As String = QuoteName(dbname)
        myCommand.Connection = mySqlConn
        myCommand.CommandText = "SELECT * FROM " + dbQuoted + "..DEPOTRANSFIS WHERE ID=@ID"
        myCommand.Parameters.AddWithValue("@ID", id)
        objectreader = myCommand.ExecuteReader
        While objectreader.Read = True
            LFREF = objectreader("LFREF")
        End While
        objectreader.Close()

        ' A status other than "ok" gets one reconnect attempt, and if that fails the method
        ' returns before any removal.
        Dim ObjectControl As String = ObjectModule.ObjectControl()
        If ObjectControl <> "ok" Then
            Log_SqlControl("ObjectDepofisgerial ObjectControl->" + ObjectControl)
            Dim ObjectConnect As String = ObjectModule.ObjectConnect()
            If ObjectConnect <> "ok" Then
                ReceivedData = CompressString(ObjectConnect)
                Log_SqlControl("ObjectDepofisgerial ObjectConnect->" & ObjectConnect)
                Return "error"
            End If
        End If

        Dim Objectc As New ObjectClass
        ' LFREF's UTF-8 bytes are the removal key; Sonuc(0) is the status and Sonuc(1) the error
        ' text.
        Dim Sonuc() As String = Objectc.ObjectRemove(Objectc.GetUnityObjects(1), System.Text.Encoding.UTF8.GetBytes(LFREF))
        If Sonuc(0) = "ok" Then
            myCommand.Connection = mySqlConn
            ' The row is changed only after the removal reports "ok".
            myCommand.CommandText = "UPDATE " + dbQuoted + "..DEPOTRANSFIS SET ONAY='4',LFREF='0'" + " WHERE ID=@ID"
            myCommand.ExecuteNonQuery()

            Objectc.Dispose()
            Return "ok"
        ElseIf Sonuc(0) = "error" Then
            ReceivedData = CompressModule.CompressString(Sonuc(1))
            Log_SqlControl("ObjectDepofisgerial ObjectWriteStr->" + Sonuc(1))

            Objectc.Dispose()
            Return "error"
        End If

        ' Any status other than "ok" or "error" also returns "ok", but without updating the row.
        Objectc.Dispose()
        Return "ok"
        End Using
    End Function

End Class
