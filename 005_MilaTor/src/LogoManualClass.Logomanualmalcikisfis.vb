' Removes slips from the target database and records print rows, and also provides number, time
' and SQL-text helpers. Both entry functions split a "<#>"-delimited settings string, open their
' own SqlClient connection and set the session date format to dmy. On failure they set
' ErrorString, put a compressed message in ReceivedData, log through Log_SqlControl and return
' "error"; on success they return "ok". Logomanualmalcikisfisgerial looks up a slip reference in
' KMCFIS, deletes the slip's rows from three prefixed tables and resets the KMCFIS row inside one
' T-SQL transaction. Logomanualmalcikisfisyazdir inserts rows parsed from JSON and normalizes
' quantities with rakamvn.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Public Class LogoManualClass
    Implements IDisposable
    Function Logomanualmalcikisfisgerial(ByVal arg2 As String, ByVal id As String) As String

        ' Fields are read by position: 1 is the server, 2 the database holding KMCFIS, 3 the user,
        ' 4 the password, 7 the database holding the slip tables and 9 the table prefix; fewer
        ' than ten fields throws IndexOutOfRangeException before any Try.
        Dim dataarray() As String = Split(arg2, "<#>")
        Dim ipadresi As String = dataarray(1)
        Dim sqldatabase As String = dataarray(2)
        Dim sqluser As String = dataarray(3)
        Dim sqlpass As String = dataarray(4)
        Dim objecttip As String = dataarray(6)
        Dim logoveritabani As String = dataarray(7)
        Dim logosirket As String = dataarray(8)
        Dim logodonem As String = dataarray(9)
        Dim sqlcommandstr As String
        Dim sqlcommand As New SqlClient.SqlCommand
        Using sqlbaglan As New SqlClient.SqlConnection
        Dim sqlcommand1 As New SqlClient.SqlCommand
        Try
            ' The connection string has no Database key, so every table below is qualified as
            ' database..table.
            sqlbaglan.ConnectionString = "Server=" & ipadresi & ";User ID=" & sqluser & ";Password=" & sqlpass & ""
            sqlbaglan.Open()
            If sqlbaglan.State = ConnectionState.Open Then
                sqlcommand1.Connection = sqlbaglan
                sqlcommand1.CommandText = "Set DateFormat dmy"
                sqlcommand1.ExecuteNonQuery()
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
        Dim sqldr As SqlDataReader
        Dim logoref As String = ""
        sqlcommand.Connection = sqlbaglan
        sqlcommand.CommandText = "Select LFREF FROM " & QuoteName(sqldatabase) & "..KMCFIS WHERE ID=@id"
        sqlcommand.Parameters.AddWithValue("@id", id)
        sqldr = sqlcommand.ExecuteReader
        ' If several KMCFIS rows match, the last one read sets logoref; no match leaves it empty,
        ' and the method stops before any transaction is opened.
        While sqldr.Read
            logoref = sqldr.Item("LFREF").ToString
        End While
        sqldr.Close()
        If logoref = "" Then
            ErrorString = "error"
            ReceivedData = CompressString("Fis Referans Yok")
            Log_SqlControl("Logomanualfisgerial 101->Fis Referans Yok")
            Return "error"
        End If
        Dim sonuc(2) As String
        Try
            sqlcommand1.Connection = sqlbaglan
            ' The transaction is opened with T-SQL on the session instead of a SqlTransaction
            ' object, so sqlcommand and sqlcommand1 both take part without setting a Transaction
            ' property; after this point every path ends in COMMIT or in the ROLLBACK below.
            sqlcommand1.CommandText = "SET TRANSACTION ISOLATION LEVEL READ COMMITTED BEGIN TRANSACTION"
            sqlcommand1.ExecuteNonQuery()
        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("Logomanualfisgerial 101->" & Err.Description)
            Return "error"
        End Try
        Try
            Dim idlistesi As New List(Of String)
            sqlcommand1.Connection = sqlbaglan
            sqlcommand1.Parameters.Clear()
            ' The database name comes from the period field and the table name is the prefix plus
            ' "_SLTRANS", both bracket-quoted by QuoteName.
            sqlcommand1.CommandText = "SELECT LOGICALREF FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_SLTRANS") & " WHERE STFICHEREF=@ref"
            sqlcommand1.Parameters.AddWithValue("@ref", logoref)
            ' The LOGICALREF values are collected and the reader is closed before any DELETE runs,
            ' because the connection cannot execute another command while a reader is open.
            sqldr = sqlcommand1.ExecuteReader
            While sqldr.Read
                idlistesi.Add(sqldr.Item("LOGICALREF"))
            End While
            sqldr.Close()
            For i = 0 To idlistesi.Count - 1
                sqlcommand1.Connection = sqlbaglan
                sqlcommand1.Parameters.Clear()
                sqlcommand1.CommandText = "DELETE FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_SLTRANS") & " WHERE LOGICALREF=@ref"
                sqlcommand1.Parameters.AddWithValue("@ref", idlistesi(i).ToString)
                sqlcommand1.ExecuteNonQuery()
            Next
            Dim lineidlistesi As New List(Of String)
            sqlcommand1.Connection = sqlbaglan
            sqlcommand1.Parameters.Clear()
            sqlcommand1.CommandText = "SELECT LOGICALREF FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_STLINE") & " WHERE STFICHEREF=@ref"
            sqlcommand1.Parameters.AddWithValue("@ref", logoref)
            sqldr = sqlcommand1.ExecuteReader
            While sqldr.Read
                lineidlistesi.Add(sqldr.Item("LOGICALREF"))
            End While
            sqldr.Close()
            ' STLINE rows are handled the same way: collect the references, close the reader, then
            ' delete each row by LOGICALREF.
            For i = 0 To lineidlistesi.Count - 1
                sqlcommand1.Connection = sqlbaglan
                sqlcommand1.Parameters.Clear()
                sqlcommand1.CommandText = "DELETE FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_STLINE") & " WHERE LOGICALREF=@ref"
                sqlcommand1.Parameters.AddWithValue("@ref", lineidlistesi(i).ToString)
                sqlcommand1.ExecuteNonQuery()
            Next
            sqlcommand1.Connection = sqlbaglan
            sqlcommand1.Parameters.Clear()
            ' The slip row itself is deleted last, after the SLTRANS and STLINE rows that refer to
            ' it through STFICHEREF; its LOGICALREF is the reference read from KMCFIS.
            sqlcommand1.CommandText = "DELETE FROM " & QuoteName(logoveritabani) & ".." & QuoteName(logodonem & "_STFICHE") & " WHERE LOGICALREF=@ref"
            sqlcommand1.Parameters.AddWithValue("@ref", logoref)
            sqlcommand1.ExecuteNonQuery()
            ' sqlcommand still carries @id; the slip's status goes back in the same transaction.
            sqlcommand.CommandText = "UPDATE " & QuoteName(sqldatabase) & "..KMCFIS SET DRM='0',LFREF='0' WHERE ID=@id"
            sqlcommand.ExecuteNonQuery()
            sqlcommand1.Connection = sqlbaglan
            sqlcommand1.Parameters.Clear()
            sqlcommand1.CommandText = "COMMIT TRANSACTION"
            sqlcommand1.ExecuteNonQuery()
            sonuc(0) = "ok"
        Catch ex As Exception
            ' The open reader is closed first so the ROLLBACK can run on the same connection; a
            ' failed rollback is swallowed so that the original exception message is the one
            ' reported.
            If sqldr IsNot Nothing AndAlso Not sqldr.IsClosed Then sqldr.Close()
            sqlcommand1.Connection = sqlbaglan
            sqlcommand1.CommandText = "ROLLBACK TRANSACTION"
            Try
                sqlcommand1.ExecuteNonQuery()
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
    Function Logomanualmalcikisfisyazdir(ByVal arg2 As String, ByVal printdata As String) As String
        Dim dataarray() As String = Split(arg2, "<#>")
        Dim ipadresi As String = dataarray(1)
        Dim sqldatabase As String = dataarray(2)
        Dim sqluser As String = dataarray(3)
        Dim sqlpass As String = dataarray(4)
        Dim objecttip As String = dataarray(6)
        Dim logoveritabani As String = dataarray(7)
        Dim logosirket As String = dataarray(8)
        Dim logodonem As String = dataarray(9)
        Dim sqlcommandstr As String
        Dim sqlcommand As New SqlClient.SqlCommand
        Using sqlbaglan As New SqlClient.SqlConnection
        Dim sqlcommand1 As New SqlClient.SqlCommand
        Try
            sqlbaglan.ConnectionString = "Server=" & ipadresi & ";User ID=" & sqluser & ";Password=" & sqlpass & ""
            sqlbaglan.Open()
            If sqlbaglan.State = ConnectionState.Open Then
                sqlcommand1.Connection = sqlbaglan
                sqlcommand1.CommandText = "Set DateFormat dmy"
                sqlcommand1.ExecuteNonQuery()
            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Return "error"
            End If
        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("Logomanualmalcikisfisyazdir 100->" & Err.Description)
            Return "error"
        End Try
        Dim sqldr As SqlDataReader
        Dim data As String = printdata
        ' printdata is parsed before the Try, so malformed JSON raises out of the method instead
        ' of returning "error". A top-level "Data" property is expected; "metadata" and any other
        ' property are skipped.
        Dim jobj As JObject = JObject.Parse(data)
        Dim lstjoj As List(Of JToken) = jobj.Children.ToList()
        Dim type_ As String = ""
        Dim termno As String = ""
        Dim repid As String = ""
        Dim fisid As String = ""
        Dim transid As String = ""
        Dim miktar As String = ""
        Dim sesref As String = ""
        Try
            For Each item As JProperty In lstjoj
                item.CreateReader()
                Select Case item.Name
                    Case "metadata"

                    Case "Data"

                        ' Each object in Data becomes one REPORTMOBILPRINT row. No transaction
                        ' wraps this loop, so rows inserted before a failure, such as a missing
                        ' key whose ToString throws on Nothing, stay in the table.
                        For Each itemA As JObject In item.Values
                            type_ = itemA("TYPE").ToString
                            termno = itemA("TERMNO").ToString
                            repid = itemA("REPID").ToString
                            fisid = itemA("FISID").ToString
                            transid = itemA("TRANSID").ToString
                            miktar = itemA("MIKTAR").ToString
                            sesref = itemA("SESREF").ToString
                            sqlcommand1.Connection = sqlbaglan
                            sqlcommand1.Parameters.Clear()
                            ' VALUES has no column list, so the seven parameters must match the
                            ' table's column count and order.
                            sqlcommand1.CommandText = "INSERT INTO " & QuoteName(sqldatabase) & "..REPORTMOBILPRINT VALUES(@type,@termno,@repid,@fisid,@transid,@miktar,@sesref)"
                            sqlcommand1.Parameters.AddWithValue("@type", type_)
                            sqlcommand1.Parameters.AddWithValue("@termno", termno)
                            sqlcommand1.Parameters.AddWithValue("@repid", repid)
                            sqlcommand1.Parameters.AddWithValue("@fisid", fisid)
                            sqlcommand1.Parameters.AddWithValue("@transid", transid)
                            ' MIKTAR goes through rakamvn, so "1.234,5" is stored as "1234.5".
                            sqlcommand1.Parameters.AddWithValue("@miktar", rakamvn(miktar))
                            sqlcommand1.Parameters.AddWithValue("@sesref", sesref)
                            ' Only the command text with its placeholders is logged, not the
                            ' parameter values.
                            Log_SqlControl(sqlcommand1.CommandText)
                            sqlcommand1.ExecuteNonQuery()
                        Next
                End Select
            Next
        Catch ex As Exception
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("Logomanualmalcikisfisyazdir 101->" & Err.Description)
            Return "error"
        End Try
        Return "ok"
        End Using
    End Function
    Function saathesaplama(ByVal saatdegeri As Object) As String
        Dim dondurulecekdeger As String
        Try
            ' A value that CDate cannot convert sends control to the Catch, and the result is "0".
            Dim saat As Integer = DateAndTime.Hour(CDate(saatdegeri))
            Dim dakika As Integer = DateAndTime.Minute(CDate(saatdegeri))
            Dim saniye As Integer = DateAndTime.Second(CDate(saatdegeri))
            ' Hour, minute and second each go into their own byte of the integer, and the lowest
            ' byte stays zero. For example, 14:30:15 gives 14*16777216 + 30*65536 + 15*256 =
            ' 234881024 + 1966080 + 3840 = 236850944. The largest hour, 23, stays within Int32.
            saat = saat * 16777216
            dakika = dakika * 65536
            saniye = saniye * 256
            Dim saatdegeri1 As Integer = saat + dakika + saniye
            dondurulecekdeger = CStr(saatdegeri1)
        Catch ex As Exception
            dondurulecekdeger = "0"
        End Try
        Return dondurulecekdeger
    End Function

    Function sqltirnak(ByVal data As String)
        ' Doubles every single quote so the text can sit inside a quoted SQL literal: it's becomes
        ' it''s.
        Return Replace(data, "'", "''")
    End Function

    Function rakamvn(ByVal rakam As String) As String
        Dim donecekrakam As String = "0"
        Try
            donecekrakam = rakam
        Catch ex As Exception

        End Try
        Try
            ' Dots are removed first and commas then become dots, so "1.234,56" becomes "1234,56"
            ' and then "1234.56"; the reverse order would remove the decimal point as well.
            donecekrakam = Replace(donecekrakam, ".", "")
            donecekrakam = Replace(donecekrakam, ",", ".")
        Catch ex As Exception
            donecekrakam = "0"
        End Try
        Try
            ' IsNaN and IsInfinity receive the string converted implicitly to Double. Text that
            ' does not convert throws, and the Catch returns "0", so this step also works as a
            ' numeric check.
            If Double.IsNaN(donecekrakam) Or Double.IsInfinity(donecekrakam) Then
                donecekrakam = 0
            End If
        Catch ex As Exception
            donecekrakam = "0"
        End Try
        Return donecekrakam
    End Function
    Function rakamvn1(ByVal rakam As String) As String
        Dim donecekrakam As String = "0"
        Dim donecekrakam1 As Double = 0
        Try
            donecekrakam1 = CDbl(rakam)
            ' The "n2" format rounds to two decimals and adds group separators. Assigning that
            ' string back to the Double converts it again, and a failure in CDbl or in this round
            ' trip leaves 0.
            donecekrakam1 = donecekrakam1.ToString("" & "n" & 2)
        Catch ex As Exception
            donecekrakam1 = CDbl("0")
        End Try
        Try
            If Double.IsNaN(donecekrakam1) Or Double.IsInfinity(donecekrakam1) Then
                donecekrakam1 = 0
            End If
        Catch ex As Exception
            donecekrakam1 = CDbl("0")
        End Try
        Try
            ' The Double becomes a string under the current culture, and the replacements below
            ' then normalize the separators the same way rakamvn does.
            donecekrakam = donecekrakam1
        Catch ex As Exception

        End Try
        Try
            donecekrakam = Replace(donecekrakam, ".", "")
            donecekrakam = Replace(donecekrakam, ",", ".")
        Catch ex As Exception
            donecekrakam = "0"
        End Try

        Return donecekrakam
    End Function
End Class
