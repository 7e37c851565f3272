' Reverses a posted stock fiche for one DEPOTRANSFIS row. It reads connection and target names
' from a "<#>"-delimited argument, connects, and looks up that row's LFREF by ID. Inside one
' explicit transaction it deletes the matching rows from the period-prefixed _SLTRANS, _STLINE and
' _STFICHE tables, then sets the row's ONAY to '4' and LFREF to '0'. Any failure sets ErrorString,
' stores a compressed message in ReceivedData, logs through Log_SqlControl and returns "error".
' SqlComL keeps the @id parameter for both DEPOTRANSFIS statements, while SqlComLL has its
' parameters cleared before each reuse.
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Partial Public Class LogoManualClass
    Implements IDisposable

    ''' <summary>
    ''' Brackets an identifier and doubles any "]" inside it, so "a]b" becomes "[a]]b]". Nothing
    ''' becomes "[]".
    ''' </summary>
    Private Shared Function QuoteName(ByVal name As String) As String
        Return "[" & If(name, "").Replace("]", "]]") & "]"
    End Function


    Function Logomanualfisgerial(ByVal arg2 As String, ByVal id As String) As String
        ' Reads fields 1–4 and 6–9 of arg2. If there are fewer than ten fields, an
        ' IndexOutOfRangeException is raised here, outside any Try, so it reaches the caller.
        Dim sqlServerName As String = Split(arg2, "<#>", , CompareMethod.Binary)(1)
        Dim sqldatabase As String = Split(arg2, "<#>", , CompareMethod.Binary)(2)
        Dim sqlkulad As String = Split(arg2, "<#>", , CompareMethod.Binary)(3)
        Dim sqlparola As String = Split(arg2, "<#>", , CompareMethod.Binary)(4)
        Dim objecttip As String = Split(arg2, "<#>", , CompareMethod.Binary)(6)
        Dim logoveritabani As String = Split(arg2, "<#>", , CompareMethod.Binary)(7)
        Dim logosirket As String = Split(arg2, "<#>", , CompareMethod.Binary)(8)
        Dim logodonem As String = Split(arg2, "<#>", , CompareMethod.Binary)(9)
        Dim SqlComL As New SqlCommand
        Using SqlConL As New SqlConnection
        Dim SqlComLL As New SqlCommand
        Dim SqlReaderL As SqlDataReader
        Try
            ' No database is named in the connection string. Every table is reached through a
            ' three-part name using "..", which resolves to the default schema.
            SqlConL.ConnectionString = "Server=" & sqlServerName & ";" &
                    "User ID=" & sqlkulad & ";" &
                    "Password=" & sqlparola & ""
            SqlConL.Open()
            ' A State of 1 is ConnectionState.Open.
            If SqlConL.State = 1 Then
                SqlComLL.Connection = SqlConL
                ' Applies dmy date parsing to this session only.
                SqlComLL.CommandText = "Set DateFormat dmy"
                SqlComLL.ExecuteNonQuery()
            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Return "error"
            End If
        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("Logomanualfisgerial 100->" & Err.Description)
            Return "error"
        End Try

        Dim Lfref As String = ""
        SqlComL.Connection = SqlConL
        ' This parameter stays on SqlComL and is reused by the UPDATE further down.
        SqlComL.Parameters.AddWithValue("@id", If(id, ""))
        SqlComL.CommandText = "Select LFREF FROM " & QuoteName(sqldatabase) & "..DEPOTRANSFIS WHERE ID=@id"
        SqlReaderL = SqlComL.ExecuteReader
        ' If several rows match, the last LFREF read wins. If none match, Lfref stays "".
        While SqlReaderL.Read
            Lfref = SqlReaderL("LFREF").ToString
        End While
        SqlReaderL.Close()

        ' With no linked fiche nothing is deleted and no transaction is opened.
        If Lfref = "" Then
            ErrorString = "error"
            ReceivedData = CompressString("Fis Referans Yok")
            Log_SqlControl("Logomanualfisgerial 101->Fis Referans Yok")
            Return "error"
        Else
            Try
                SqlComLL.Connection = SqlConL
                ' The transaction is opened in T-SQL on the session itself, so commands need no
                ' SqlTransaction object, and COMMIT or ROLLBACK must be sent the same way.
                SqlComLL.CommandText = "SET TRANSACTION ISOLATION LEVEL READ COMMITTED BEGIN TRANSACTION"
                SqlComLL.ExecuteNonQuery()
            Catch ex As Exception
                ErrorString = "error"
                ReceivedData = CompressString(Err.Description)
                Log_SqlControl("Logomanualfisgerial 101->" & Err.Description)
                Return "error"
            End Try
        End If

        Dim sonuc(2) As String
        Dim i As Integer

        Try
            Dim stranslist As List(Of String) = New List(Of String)
            SqlComLL.Connection = SqlConL
            SqlComLL.Parameters.Clear()
            SqlComLL.Parameters.AddWithValue("@lfref", Lfref)
            ' The period prefix and table suffix are quoted as one name, so logodonem "X" yields
            ' [X_SLTRANS].
            SqlComLL.CommandText = "SELECT LOGICALREF FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_SLTRANS") & " WHERE STFICHEREF=@lfref"
            SqlReaderL = SqlComLL.ExecuteReader
            While SqlReaderL.Read
                ' All keys are collected and the reader is closed before deleting, because the
                ' connection cannot run another command while a reader is open on it.
                stranslist.Add(SqlReaderL("LOGICALREF"))
            End While
            SqlReaderL.Close()
            For i = 0 To stranslist.Count - 1
                SqlComLL.Connection = SqlConL
                SqlComLL.Parameters.Clear()
                SqlComLL.Parameters.AddWithValue("@ref", stranslist.Item(i).ToString)
                SqlComLL.CommandText = "DELETE FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_SLTRANS") & " WHERE LOGICALREF=@ref"
                SqlComLL.ExecuteNonQuery()
            Next

            Dim stlinelist As List(Of String) = New List(Of String)
            SqlComLL.Connection = SqlConL
            SqlComLL.Parameters.Clear()
            SqlComLL.Parameters.AddWithValue("@lfref", Lfref)
            ' _STLINE rows are removed before the _STFICHE header they reference through
            ' STFICHEREF.
            SqlComLL.CommandText = "SELECT LOGICALREF FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_STLINE") & " WHERE STFICHEREF=@lfref"
            SqlReaderL = SqlComLL.ExecuteReader
            While SqlReaderL.Read
                stlinelist.Add(SqlReaderL("LOGICALREF"))
            End While
            SqlReaderL.Close()
            For i = 0 To stlinelist.Count - 1
                SqlComLL.Connection = SqlConL
                SqlComLL.Parameters.Clear()
                SqlComLL.Parameters.AddWithValue("@ref", stlinelist.Item(i).ToString)
                SqlComLL.CommandText = "DELETE FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_STLINE") & " WHERE LOGICALREF=@ref"
                SqlComLL.ExecuteNonQuery()
            Next

            SqlComLL.Connection = SqlConL
            SqlComLL.Parameters.Clear()
            SqlComLL.Parameters.AddWithValue("@lfref", Lfref)
            ' The header row is deleted last, by its own LOGICALREF, which equals the stored
            ' LFREF.
            SqlComLL.CommandText = "DELETE FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_STFICHE") & " WHERE LOGICALREF=@lfref"
            SqlComLL.ExecuteNonQuery()

            SqlComL.Connection = SqlConL
            ' Runs inside the same transaction, so the status change and the deletes are committed
            ' or rolled back together.
            SqlComL.CommandText = "UPDATE " & QuoteName(sqldatabase) & "..DEPOTRANSFIS SET ONAY='4',LFREF='0' WHERE ID=@id"
            SqlComL.ExecuteNonQuery()

            SqlComLL.Connection = SqlConL
            SqlComLL.Parameters.Clear()
            SqlComLL.CommandText = "COMMIT TRANSACTION"
            SqlComLL.ExecuteNonQuery()
            sonuc(0) = "ok"
        Catch ex As Exception
            ' An open reader would block the ROLLBACK command on this connection, so it is closed
            ' first.
            If SqlReaderL IsNot Nothing AndAlso Not SqlReaderL.IsClosed Then SqlReaderL.Close()
            SqlComLL.Connection = SqlConL
            SqlComLL.Parameters.Clear()
            SqlComLL.CommandText = "ROLLBACK TRANSACTION"
            ' Rollback errors are swallowed so that the original exception message is the one
            ' reported and logged.
            Try
                SqlComLL.ExecuteNonQuery()
            Catch
            End Try
            ErrorString = "error"
            ReceivedData = CompressString(ex.Message)
            Log_SqlControl("Logomanualfisgerial 101->" & ex.Message)
            Return "error"
        End Try

        Return "ok"
        End Using
    End Function

End Class
