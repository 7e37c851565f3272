Imports System.Data.SqlClient
Imports System.Xml
Imports Newtonsoft.Json
Imports System.Text


Partial Public Class LogoManualClass
    Implements IDisposable
    ''' <summary>
    ''' Output buffer that each call fills. On success it holds the compressed result; on failure it
    ''' holds a compressed error text. Callers read it after checking the returned "ok" or "error".
    ''' </summary>
    Public ReceivedData() As Byte
    ''' <summary>
    ''' Any failing path sets this to "error", and nothing here resets it. A caller that reuses the
    ''' instance keeps seeing an earlier failure until it clears the field itself.
    ''' </summary>
    Public ErrorString As String = ""
    Public LogoXmlStr As String = ""
#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Only the flag is recorded; the disposing branch releases nothing.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub


    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
        ' After suppressing finalization, Dispose also forces a full garbage collection, so every
        ' Dispose call pays that cost.
        GC.Collect()
    End Sub
#End Region
    ''' <summary>
    ''' Chooses what SQLToGetData compresses into ReceivedData: the dataset's XML as it is, or that
    ''' XML converted to JSON.
    ''' </summary>
    Public Enum GetDataType
        DatasetXml
        JSON
    End Enum
    ''' <summary>
    ''' Runs one or more queries over one connection and loads each into its own named table of a
    ''' dataset named DATA. It then stores the compressed XML or JSON in ReceivedData and returns
    ''' "ok". On any failure it returns "error" and stores a compressed message instead.
    ''' </summary>
    Public Function SQLToGetData(ByVal DataType As GetDataType, ByVal arg2 As String, ByVal value() As Byte) As String
        ' arg2 holds "<#>"-separated fields, and index 0 is skipped; "x<#>srv<#>db<#>u<#>p" gives
        ' server srv, database db, user u and password p. With fewer than five fields these lines
        ' throw outside any Try, so the exception reaches the caller.
        Dim sqlserver As String = Split(arg2, "<#>")(1)
        Dim sqldatabase As String = Split(arg2, "<#>")(2)
        Dim sqluser As String = Split(arg2, "<#>")(3)
        Dim sqlpass As String = Split(arg2, "<#>")(4)

        Dim tmpdata As New DataSet

        tmpdata.Clear()
        ' DATA becomes the root element of the XML and therefore the top key of the JSON made from
        ' it.
        tmpdata.DataSetName = "DATA"
        Dim sqlConnec As New SqlConnection
        Dim sqlcmd As New SqlCommand
        Dim sqldr As SqlDataReader
        Try
            sqlConnec.ConnectionString = "Server=" & sqlserver & ";Database=" & sqldatabase & ";User ID=" & sqluser & ";Password=" & sqlpass
            sqlConnec.Open()
            ' Open throws when it cannot connect, so failures normally land in the Catch, which
            ' logs the message. The Else branch returns a fixed text and logs nothing.
            If sqlConnec.State = ConnectionState.Open Then

            Else
                ErrorString = "error"
                ReceivedData = CompressString("error")
                Return "error"
            End If
        Catch
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl(Err.Description)
            Return "error"
        End Try

        Dim sqlselect As String = ""

        Dim listquery As New List(Of String)


        ' <#>0<#>  lg_102_fatura_rapor dataset name 
        '<#>select * from  <#>lg_102_fatura_rapor
        Dim qrystr As String = System.Text.Encoding.UTF8.GetString(value)
        ' value is UTF-8 text made of entries joined by "<->". Each entry is split on "<#>": index
        ' 1 is the SQL and index 2 the table name. For example, "a<#>select 1<#>T1<->a<#>select
        ' 2<#>T2" yields tables T1 and T2. An entry missing either field fails inside the Try and
        ' aborts the whole call.
        Dim splQuery() As String = Split(qrystr, "<->")
        ' The loop reuses qrystr as its variable, so from here on it holds one entry, not the
        ' whole text.
        For Each qrystr In splQuery
            Try
                sqlcmd.Connection = sqlConnec
                sqlcmd.CommandText = Split(qrystr, "<#>")(1)
                sqldr = sqlcmd.ExecuteReader

                ' A table is added and then the last one is named, so table order follows query
                ' order. Table names must be unique within a dataset, so a repeated name throws
                ' and the call returns "error".
                tmpdata.Tables.Add()
                tmpdata.Tables(tmpdata.Tables.Count - 1).TableName = Split(qrystr, "<#>")(2)
                tmpdata.Tables(tmpdata.Tables.Count - 1).Load(sqldr)

                ' The reader must be closed before the next ExecuteReader on the same connection,
                ' because a connection allows only one open reader unless multiple active result
                ' sets are enabled.
                sqldr.Close()
            Catch
                ErrorString = "error"

                ReceivedData = CompressString("SQLToGetDataSetXmlString: " & Err.Description)
                Log_SqlControl(Err.Description)
                ' When any query fails, the tables already loaded are discarded and none of them
                ' is returned.
                sqlConnec.Close()
                Return "error"
            End Try
        Next
        ' If DataType matches neither value, ReceivedData keeps whatever it held before and "ok"
        ' is still returned.
        If DataType = GetDataType.DatasetXml Then
            ReceivedData = CompressByte(System.Text.Encoding.UTF8.GetBytes(tmpdata.GetXml))
        End If

        If DataType = GetDataType.JSON Then

            Dim tmpxml As New XmlDocument
            ' Json.NET's SerializeXmlNode turns elements of the loaded dataset XML into JSON
            ' properties.
            tmpxml.LoadXml(tmpdata.GetXml)


            ReceivedData = CompressByte(System.Text.Encoding.UTF8.GetBytes(JsonConvert.SerializeXmlNode(tmpxml)))
        End If
        sqlConnec.Close()
        Return "ok"

    End Function
    ''' <summary>
    ''' Opens a connection using settings from the "server" section of DataFirmaDonem.ini in the
    ''' application folder and logs the outcome. Failure is reported only through ErrorString and
    ''' ReceivedData; success leaves ReceivedData untouched.
    ''' </summary>
    Public Sub SQLConnectionTest()
        Dim sqlConnec As New SqlConnection
        Dim sqlcmd As New SqlCommand
        Dim sqldr As SqlDataReader
        Dim sqlserver As String = ReadINI("server", "server", ApplicationPath() & "\DataFirmaDonem.ini")
        Dim sqldatabase As String = ReadINI("server", "Sqldatabase", ApplicationPath() & "\DataFirmaDonem.ini")
        Dim sqluser As String = ReadINI("server", "SqlKullanıcı", ApplicationPath() & "\DataFirmaDonem.ini")
        Dim sqlpass As String = ReadINI("server", "SqlSifre", ApplicationPath() & "\DataFirmaDonem.ini")

        Try
            sqlConnec.ConnectionString = "Server=" & sqlserver & ";User ID=" & sqluser & ";Password=" & sqlpass & ""
            ' The logged text repeats the connection string without the password.
            Log_SqlControl("SQLConnectionTest->" & "Server=" & sqlserver & ";User ID=" & sqluser)

            sqlConnec.Open()
            If sqlConnec.State = ConnectionState.Open Then
                Log_SqlControl("SQLConnectionTest ConnectionOk")
            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Log_SqlControl("SQLConnectionTest Sql Connection Error")
            End If

        Catch
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("SQLConnectionTest Error->" & Err.Description)
        End Try
        ' Close runs on every path, including after a failed Open.
        sqlConnec.Close()
    End Sub
    ''' <summary>
    ''' Has two modes. When field 5 of arg2 names an operation, the call goes to one of the fis or
    ''' malcikis handlers and their return value is passed through. When field 5 is absent or empty,
    ''' value runs as one SQL batch and the result tables come back as JSON in ReceivedData.
    ''' </summary>
    Public Function MobilSQLToGetData(ByVal arg2 As String, ByVal value() As Byte) As String
        Dim islemtipi As String = ""
        Dim objecttip As String = ""
        Dim sqlserver As String = Split(arg2, "<#>")(1)
        Dim sqldatabase As String = Split(arg2, "<#>")(2)
        Dim sqluser As String = Split(arg2, "<#>")(3)
        Dim sqlpass As String = Split(arg2, "<#>")(4)
        ' Fields 5 and 6 are optional. A missing field raises an index error that is swallowed,
        ' leaving the empty default.
        Try
            islemtipi = Split(arg2, "<#>")(5)
        Catch
        End Try
        Try
            objecttip = Split(arg2, "<#>")(6)
        Catch
        End Try

        Dim tmpdata As New DataSet
        tmpdata.Clear()
        tmpdata.DataSetName = "DATA"

        Try
            If islemtipi <> "" Then
                If islemtipi = "depologoisle" Then
                    ' Field 6 equal to "1" selects the Object handler; any other value selects the
                    ' other handler for the same operation. Before each handoff, ReceivedData is
                    ' set to compressed empty text, so no payload from an earlier call stays there
                    ' unless the handler writes its own.
                    If objecttip = "1" Then
                        Dim objectqry As String = System.Text.Encoding.UTF8.GetString(value)
                        ReceivedData = CompressString("")
                        Return ObjectDepofisisle(arg2, objectqry)
                    End If
                    Dim normalqry As String = System.Text.Encoding.UTF8.GetString(value)
                    ReceivedData = CompressString("")
                    Return LogoNormalFisisle(arg2, normalqry)
                End If
                If islemtipi = "depologogerial" Then
                    If objecttip = "1" Then
                        Dim objectqry As String = System.Text.Encoding.UTF8.GetString(value)
                        ReceivedData = CompressString("")
                        Return ObjectDepofisgerial(arg2, objectqry)
                    End If
                    Dim normalqry As String = System.Text.Encoding.UTF8.GetString(value)
                    ReceivedData = CompressString("")
                    Return Logomanualfisgerial(arg2, normalqry)
                End If
                If islemtipi = "malcikislogoisle" Then
                    If objecttip = "1" Then
                        Dim objectqry As String = System.Text.Encoding.UTF8.GetString(value)
                        ReceivedData = CompressString("")
                        Return Objectmalcikisisle(arg2, objectqry)
                    End If
                    Dim normalqry As String = System.Text.Encoding.UTF8.GetString(value)
                    ReceivedData = CompressString("")
                    Return LogoNormalmalcikisFisisle(arg2, normalqry)
                End If
                If islemtipi = "malcikislogogerial" Then
                    If objecttip = "1" Then
                        Dim objectqry As String = System.Text.Encoding.UTF8.GetString(value)
                        ReceivedData = CompressString("")
                        Return Objectmalcikisgerial(arg2, objectqry)
                    End If
                    Dim normalqry As String = System.Text.Encoding.UTF8.GetString(value)
                    ReceivedData = CompressString("")
                    Return Logomanualmalcikisfisgerial(arg2, normalqry)
                End If
                ' Printing has one handler only, so field 6 is ignored here.
                If islemtipi = "malcikisetiketyazdir" Then
                    ReceivedData = CompressString("")
                    Return Logomanualmalcikisfisyazdir(arg2, System.Text.Encoding.UTF8.GetString(value))
                End If
                ' A non-empty operation that matches none of the above returns an empty string,
                ' which is neither "ok" nor "error", and leaves ReceivedData unchanged.
                Return ""
            End If
        Catch
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("MobilSQLToGetData logoisle Error->" & Err.Description)
            Return "error"
        End Try

        Dim sqlConnec As New SqlConnection
        Dim sqlcmd As New SqlCommand
        Dim sqldr As SqlDataReader
        Try
            sqlConnec.ConnectionString = "Server=" & sqlserver & ";User ID=" & sqluser & ";Password=" & sqlpass & ""
            Log_SqlControl("ConnectionString->" & "Server=" & sqlserver & ";User ID=" & sqluser)
            sqlConnec.Open()
            If sqlConnec.State = ConnectionState.Open Then
                sqlcmd.Connection = sqlConnec
                ' This runs on the same session before the query, so date strings in the batch are
                ' read day first, then month, then year.
                sqlcmd.CommandText = "Set DateFormat dmy"
                sqlcmd.ExecuteNonQuery()
                Log_SqlControl("ConnectionOk")
            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Log_SqlControl("Sql Connection Error")
                Return "error"
            End If
        Catch
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("MobilSQLToGetData Error->" & Err.Description)
            Return "error"
        End Try

        Dim qrystr As String = System.Text.Encoding.UTF8.GetString(value)
        Log_SqlControl(qrystr)
        ' An empty payload closes the connection and returns "error" with empty compressed data,
        ' without setting ErrorString.
        If qrystr = "" Then
            sqlConnec.Close()
            ReceivedData = CompressString("")
            Return "error"
        Else
            Try
                ' Fill names the result sets Table, Table1, Table2 and so on, one per SELECT in
                ' the batch. The text replacements below depend on those names.
                Dim sqlda As New SqlDataAdapter(qrystr, sqlConnec)
                sqlda.Fill(tmpdata)
                Log_JsonData(tmpdata.GetXml)
                sqlda.Dispose()
                sqlConnec.Close()
            Catch
                ErrorString = "error"
                ReceivedData = CompressString(Err.Description)
                Log_SqlControl("MobilSQLToGetData 101->" & Err.Description)
                sqlConnec.Close()
                Return "error"
            End Try
            Dim tmpxml As New XmlDocument
            tmpxml.LoadXml(tmpdata.GetXml)
            Dim jsonstr As String = JsonConvert.SerializeXmlNode(tmpxml)
            ' Json.NET writes a repeated element as an array but a single element as an object, so
            ' a one-row table would come back as an object. These replacements open an array
            ' before that object. With the lines below, {"DATA":{"Table":{"A":"1"}}} becomes
            ' {"DATA":{"Table":[{"A":"1"}]}}. Only names from Table through Table10 are covered.
            jsonstr = Replace(jsonstr, "{""Table"":{", "{""Table"":[{")
            jsonstr = Replace(jsonstr, "{""Table1"":{", "{""Table1"":[{")
            jsonstr = Replace(jsonstr, "{""Table2"":{", "{""Table2"":[{")
            jsonstr = Replace(jsonstr, "{""Table3"":{", "{""Table3"":[{")
            jsonstr = Replace(jsonstr, "{""Table4"":{", "{""Table4"":[{")
            jsonstr = Replace(jsonstr, "{""Table5"":{", "{""Table5"":[{")
            jsonstr = Replace(jsonstr, "{""Table6"":{", "{""Table6"":[{")
            jsonstr = Replace(jsonstr, "{""Table7"":{", "{""Table7"":[{")
            jsonstr = Replace(jsonstr, "{""Table8"":{", "{""Table8"":[{")
            jsonstr = Replace(jsonstr, "{""Table9"":{", "{""Table9"":[{")
            jsonstr = Replace(jsonstr, "{""Table10"":{", "{""Table10"":[{")
            ' Closes the array when the one-row table is the last one in the document; in the
            ' example above, the tail "}}}" turns into "}]}}".
            jsonstr = Replace(jsonstr, "}}}", "}]}}")
            ' Opens the array for a one-row table that follows another table.
            jsonstr = Replace(jsonstr, ",""Table"":{", ",""Table"":[{")
            jsonstr = Replace(jsonstr, ",""Table1"":{", ",""Table1"":[{")
            jsonstr = Replace(jsonstr, ",""Table2"":{", ",""Table2"":[{")
            jsonstr = Replace(jsonstr, ",""Table3"":{", ",""Table3"":[{")
            jsonstr = Replace(jsonstr, ",""Table4"":{", ",""Table4"":[{")
            jsonstr = Replace(jsonstr, ",""Table5"":{", ",""Table5"":[{")
            jsonstr = Replace(jsonstr, ",""Table6"":{", ",""Table6"":[{")
            jsonstr = Replace(jsonstr, ",""Table7"":{", ",""Table7"":[{")
            jsonstr = Replace(jsonstr, ",""Table8"":{", ",""Table8"":[{")
            jsonstr = Replace(jsonstr, ",""Table9"":{", ",""Table9"":[{")
            jsonstr = Replace(jsonstr, ",""Table10"":{", ",""Table10"":[{")
            ' Closes the array of a one-row table where the next table starts, e.g.
            ' "Table":[{"A":"1"},"Table1":[ becomes "Table":[{"A":"1"}],"Table1":[.
            jsonstr = Replace(jsonstr, "},""Table1"":[", "}],""Table1"":[")
            jsonstr = Replace(jsonstr, "},""Table2"":[", "}],""Table2"":[")
            jsonstr = Replace(jsonstr, "},""Table3"":[", "}],""Table3"":[")
            jsonstr = Replace(jsonstr, "},""Table4"":[", "}],""Table4"":[")
            jsonstr = Replace(jsonstr, "},""Table5"":[", "}],""Table5"":[")
            jsonstr = Replace(jsonstr, "},""Table6"":[", "}],""Table6"":[")
            jsonstr = Replace(jsonstr, "},""Table7"":[", "}],""Table7"":[")
            jsonstr = Replace(jsonstr, "},""Table8"":[", "}],""Table8"":[")
            jsonstr = Replace(jsonstr, "},""Table9"":[", "}],""Table9"":[")
            jsonstr = Replace(jsonstr, "},""Table10"":[", "}],""Table10"":[")
            Log_JsonData(jsonstr)
            ReceivedData = CompressString(jsonstr)
            Return "ok"
        End If
    End Function
    ''' <summary>
    ''' Runs value as one batch inside a transaction on a new connection. It commits on success and
    ''' rolls back on any error. On success, ReceivedData holds the FISID column of the last row
    ''' read.
    ''' </summary>
    Public Function MobilSQLToSaveData(ByVal arg2 As String, ByVal value() As Byte) As String
        Dim sqlserver As String = Split(arg2, "<#>")(1)
        Dim sqldatabase As String = Split(arg2, "<#>")(2)
        Dim sqluser As String = Split(arg2, "<#>")(3)
        Dim sqlpass As String = Split(arg2, "<#>")(4)
        Dim sqlConnec As New SqlConnection
        Dim sqlcmd As New SqlCommand
        Try
            sqlConnec.ConnectionString = "Server=" & sqlserver & ";User ID=" & sqluser & ";Password=" & sqlpass & ""
            sqlConnec.Open()
            If sqlConnec.State = ConnectionState.Open Then
                sqlcmd.Connection = sqlConnec
                sqlcmd.CommandText = "Set DateFormat dmy"
                sqlcmd.ExecuteNonQuery()
            Else
                ErrorString = "error"
                ReceivedData = CompressString("Sql Connection Error")
                Return "error"
            End If
        Catch
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("MobilSQLToSaveData 100->" & Err.Description)
            Return "error"
        End Try
        Try
            sqlcmd.Connection = sqlConnec
            ' The transaction is begun with a plain T-SQL statement rather than a SqlTransaction
            ' object, so COMMIT and ROLLBACK below must be sent on this same connection.
            sqlcmd.CommandText = "SET TRANSACTION ISOLATION LEVEL READ COMMITTED BEGIN TRANSACTION"
            sqlcmd.ExecuteNonQuery()
        Catch
            ErrorString = "error"
            ReceivedData = CompressString(Err.Description)
            Log_SqlControl("MobilSQLToSaveData 101->" & Err.Description)
            sqlConnec.Close()
            Return "error"
        End Try
        Dim sqldr As SqlDataReader = Nothing
        Dim qrystr As String = System.Text.Encoding.UTF8.GetString(value)
        Dim fisid As String = ""
        Try
            Log_SqlControl(qrystr)
            sqlcmd.Connection = sqlConnec
            sqlcmd.CommandText = qrystr
            sqldr = sqlcmd.ExecuteReader
            ' Only the last FISID read survives. A batch that returns no rows gives an empty
            ' string and still returns "ok". A result without a FISID column throws, and the batch
            ' is rolled back.
            While sqldr.Read
                fisid = sqldr("FISID").ToString
            End While
            ' The reader is closed before COMMIT because the connection cannot run another command
            ' while a reader is open.
            sqldr.Close()
            sqlcmd.Connection = sqlConnec
            sqlcmd.CommandText = "COMMIT TRANSACTION"
            sqlcmd.ExecuteNonQuery()
            sqlConnec.Close()
        Catch ex As Exception
            ' The reader is closed here for the same reason, so that ROLLBACK can run. A failing
            ' ROLLBACK is ignored, so the original message is the one reported.
            If sqldr IsNot Nothing AndAlso Not sqldr.IsClosed Then sqldr.Close()
            sqlcmd.Connection = sqlConnec
            sqlcmd.CommandText = "ROLLBACK TRANSACTION"
            Try
                sqlcmd.ExecuteNonQuery()
            Catch
            End Try
            ErrorString = "error"
            ReceivedData = CompressString(ex.Message)
            Log_SqlControl("MobilSQLToSaveData 102->" & ex.Message)
            sqlConnec.Close()
            Return "error"
        End Try
        ReceivedData = CompressString(fisid)
        Return "ok"
    End Function
End Class
