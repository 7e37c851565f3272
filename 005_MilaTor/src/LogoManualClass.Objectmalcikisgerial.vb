' Takes a "<#>"-delimited settings string and a record ID, then reads that KMCFIS row's LFREF from
' SQL Server. Once ObjectControl reports "ok" (or, failing that, ObjectConnect does), it passes
' the LFREF to ObjectClass.ObjectRemove. If removal succeeds, the same row gets DRM and LFREF set
' to '0'. Each "error" return first stores a compressed message in ReceivedData.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports System.Linq

Partial Public Class LogoManualClass
    Implements IDisposable

    Public Function Objectmalcikisgerial(ByVal arg2 As String, ByVal id As String) As String
        ' Fields are zero-based after splitting on "<#>". A string with fewer than ten fields
        ' throws here, before the Try is entered.
        Dim SqlServerName As String = Split(arg2, "<#>")(1)
        Dim SqlServerDb As String = Split(arg2, "<#>")(2)
        Dim SqlUsername As String = Split(arg2, "<#>")(3)
        Dim SqlPassword As String = Split(arg2, "<#>")(4)
        Dim objecttip As String = Split(arg2, "<#>")(6)
        Dim logoveritabani As String = Split(arg2, "<#>")(7)
        Dim logosirket As String = Split(arg2, "<#>")(8)
        Dim logodonem As String = Split(arg2, "<#>")(9)

        Dim SqlCommand As New SqlClient.SqlCommand
        Using SqlConnection As New SqlClient.SqlConnection
        Dim SqlCommandSet As New SqlClient.SqlCommand

        Try
            ' No database is named in the connection string, so the queries below qualify KMCFIS
            ' with the database from field 2.
            SqlConnection.ConnectionString = "Server=" & SqlServerName &
                                                                 ";User ID=" & SqlUsername &
                                                                 ";Password=" & SqlPassword & ""
            SqlConnection.Open()

            If (SqlConnection.State = ConnectionState.Open) Then
                SqlCommandSet.Connection = SqlConnection
                ' Makes this session parse date strings as day-month-year.
                SqlCommandSet.CommandText = "Set DateFormat dmy"
                SqlCommandSet.ExecuteNonQuery()

            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Return "error"
            End If

        Catch exsql As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("Objectmalcikisgerial 100->" & Err.Description)
            Return "error"
        End Try

        Dim SqlDr As SqlDataReader
        ' Stays "0" when no row matches, and when several match the last one read wins.
        Dim Object_Lfref As String = "0"
        SqlCommand.Connection = SqlConnection
        SqlCommand.CommandText = "SELECT * FROM " & QuoteName(SqlServerDb) & "..KMCFIS WHERE ID=@id"
        ' A null id is sent as an empty string. The parameter stays on this command and is used
        ' again by the UPDATE below.
        SqlCommand.Parameters.AddWithValue("@id", If(id, ""))
        SqlDr = SqlCommand.ExecuteReader()
        While SqlDr.Read
            Object_Lfref = SqlDr("LFREF")
        End While
        SqlDr.Close()

        Dim Result As String = ObjectControl()

        If Result <> "ok" Then
            Log_SqlControl("Objectmalcikisgerial ObjectControl->" & Result)
            Dim Result2 As String = ObjectConnect()
            If Result2 <> "ok" Then
                ReceivedData = CompressString(Result2)
                Log_SqlControl("Objectmalcikisgerial ObjectConnect->" & Result2)
                Return "error"
            End If
        End If

        Dim ObjectClas As New ObjectClass
        Dim MyRes() As String
        ' The reference goes in as UTF-8 bytes. MyRes(0) holds the status and MyRes(1) the message
        ' on error.
        MyRes = ObjectClas.ObjectRemove(ObjectClas.GetUnityObjects(17), System.Text.Encoding.UTF8.GetBytes(Object_Lfref))

        If MyRes(0) = "ok" Then
            SqlCommand.Connection = SqlConnection
            SqlCommand.CommandText = "UPDATE " & QuoteName(SqlServerDb) & "..KMCFIS SET DRM='0',LFREF='0' WHERE ID=@id"
            SqlCommand.ExecuteNonQuery()
            ObjectClas.Dispose()
            Return "ok"
        ElseIf MyRes(0) = "error" Then
            ReceivedData = CompressString(MyRes(1))
            Log_SqlControl("Objectmalcikisgerial ObjectWriteStr->" & MyRes(1))
            ObjectClas.Dispose()
            Return "error"
        End If
        ' A status other than "ok" or "error" also returns "ok", but leaves the row unchanged.
        ObjectClas.Dispose()
        Return "ok"
        End Using
    End Function

End Class
