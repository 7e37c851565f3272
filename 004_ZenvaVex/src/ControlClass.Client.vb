Imports System.Windows.Forms
Imports WebSocket4Net
Imports WebSocket4Net.WebSocket
Partial Public Class ControlClass

    Dim WithEvents scClient As WebSocket4Net.WebSocket

    Public Event ConnectionOpen()
    Public Event ConnectionClose()
    Public Event ConnectionError(ErrorStr As String)

    Public ErrorString As String = ""
    Dim waitsleep As Boolean = False
    Dim waitsleepStr As String = ""
    Public ReceivedData As Byte()

    Public Function Connection(ip As String, Port As String) As Boolean
        Try
            waitsleep = True
            scClient = New WebSocket4Net.WebSocket("ws://" & ip & ":" & Port)
            scClient.Open()
            Do While (waitsleep)
                Application.DoEvents()
            Loop
        Catch
            Return False
        End Try
        Return scClient.State = WebSocketState.Open
    End Function

    Public Sub Close()
        Try
            scClient.Close()
        Catch

        End Try
    End Sub

    Public GetConnection As Boolean

    Private Sub scClient_Opened(sender As Object, e As EventArgs) Handles scClient.Opened
        GetConnection = True
        RaiseEvent ConnectionOpen()
        waitsleep = False
    End Sub

    Private Sub scClient_Closed(sender As Object, e As EventArgs) Handles scClient.Closed
        ErrorString = "Client_Closed"
        GetConnection = False
        waitsleepStr = "error"
        waitsleep = False
        RaiseEvent ConnectionClose()
    End Sub

    Private Sub scClient_Error(sender As Object, e As SuperSocket.ClientEngine.ErrorEventArgs) Handles scClient.Error
        ErrorString = e.Exception.Message
        waitsleepStr = "error"
        waitsleep = False
        RaiseEvent ConnectionError(e.Exception.Message)
    End Sub

    Private Sub scClient_MessageReceived(ByVal sender As Object, ByVal e As WebSocket4Net.MessageReceivedEventArgs) Handles scClient.MessageReceived
        If Trim(e.Message.ToString()) = "" Then
            Exit Sub
        End If

        If e.Message = "ok" Then
            waitsleepStr = "ok"
        End If

        If e.Message = "error" Then
            ErrorString = "MessageReceivedError"
            waitsleepStr = "error"
        End If
    End Sub
    Private Sub scClient_DataReceived(sender As Object, e As WebSocket4Net.DataReceivedEventArgs) Handles scClient.DataReceived
        ReceivedData = CompressModule.DECompressByte(e.Data)
        If waitsleepStr = "ok" Then
            waitsleep = False
        End If
        If waitsleepStr = "error" Then
            ErrorString = System.Text.Encoding.UTF8.GetString(CompressModule.DECompressByte(e.Data))
            waitsleep = False
        End If
    End Sub

    Public Function LogoObjectControl(ControlType As LogoObjectControlType, DataType As ObjectDataObjectType, Data As Byte()) As Boolean
        ErrorString = ""

        waitsleep = True
        scClient.Send("LogoObject|" & ControlType & "|" & DataType & "|")
        Dim gidecek = CompressModule.CompressByte(Data)
        scClient.Send(gidecek, 0, gidecek.Length)

        Do While (waitsleep)
            Application.DoEvents()
        Loop

        If waitsleepStr = "ok" Then
            Return True
        End If

        If waitsleepStr = "error" Then
            ErrorString &= "LogoObjectControlError"
            Return False
        End If

        Return True
    End Function

    Public Function LogoObjectGetStockPrice(fiyattipi1 As Fiyattipi, logomalzemeref As String, tarih As String, ambar As String, miktar As String, birimref As String, isyeri As String) As Boolean
        ErrorString = ""
        waitsleep = True
        Dim gidecekVeri = "<#>" & fiyattipi1 & "<#>" & logomalzemeref & "<#>" & tarih & "<#>" & ambar & "<#>" & miktar & "<#>" & birimref & "<#>" & isyeri & "<#>"

        scClient.Send("LogoObject|" & LogoObjectControlType.LogoObject_GetStockPrice & "||")
        Dim giden = CompressModule.CompressByte(System.Text.Encoding.UTF8.GetBytes(gidecekVeri))
        scClient.Send(giden, 0, giden.Length)

        Do While (waitsleep)
            Application.DoEvents()
        Loop

        If waitsleepStr = "ok" Then
            Return True
        End If

        If waitsleepStr = "error" Then
            Return False
        End If

        Return True
    End Function

    Private SqlControl_Query As New List(Of String)

    Public Sub SqlControl_Query_Clear()
        SqlControl_Query.Clear()
    End Sub

    Public Function SqlControl_Query_Add(query As String, tablename As String) As String
        For i = 0 To SqlControl_Query.Count - 1
            If tablename = Split(SqlControl_Query(i), "<#>")(2) Then Return "Aynı Tablo İsminden Zaten Var."
        Next
        SqlControl_Query.Add("<#>" & query & "<#>" & tablename & "<#>")
        Return ""
    End Function


    Public Function SqlControl_Query_GetData(DataType As GetDataType, server As String, database As String, user As String, pasword As String) As Boolean
        Dim sqlstring = "<#>" & server & "<#>" & database & "<#>" & user & "<#>" & pasword & "<#>"
        ErrorString = ""
        waitsleep = True

        If DataType = GetDataType.DatasetXml Then
            scClient.Send("SQLToGetDataSetXmlString|" & sqlstring & "||")
        End If
        If DataType = GetDataType.JSON Then
            scClient.Send("SQLToGetJSONString|" & sqlstring & "||")
        End If

        Dim gidecek = CompressModule.CompressByte(System.Text.Encoding.UTF8.GetBytes(String.Join("<->", SqlControl_Query)))
        scClient.Send(gidecek, 0, gidecek.Length)


        Do While (waitsleep)
            Application.DoEvents()
        Loop

        If waitsleepStr = "ok" Then
            Return True
        End If

        If waitsleepStr = "error" Then
            Return False
        End If

        Return True
    End Function

    Public Function DataFirmaDonemWrite(server As String, Sqldatabase As String, SolretorSqldatabase As String, SqlKullanıcı As String, SqlSifre As String, sorgufirmalı As String, sorgufirmalıdonemlı As String, sorgufirmalıdonemlıwiev As String, Optional objcekCheckState As String = "", Optional ProgramBilgileriFirma As String = "") As Boolean
        Dim gidecekVeri = "<#>" & server & "<#>" & Sqldatabase & "<#>" & SolretorSqldatabase & "<#>" & SqlKullanıcı & "<#>" & SqlSifre & "<#>" & sorgufirmalı & "<#>" & sorgufirmalıdonemlı & "<#>" & sorgufirmalıdonemlıwiev & "<#>" & objcekCheckState & "<#>" & ProgramBilgileriFirma & "<#>"
        ErrorString = ""
        waitsleep = True
        scClient.Send("DataFirmaDonemWrite|" & gidecekVeri & "||")

        Dim gidecek = CompressModule.CompressByte(System.Text.Encoding.UTF8.GetBytes(""))
        scClient.Send(gidecek, 0, gidecek.Length)

        Do While (waitsleep)
            Application.DoEvents()
        Loop

        If waitsleepStr = "ok" Then
            Return True
        End If

        If waitsleepStr = "error" Then
            Return False
        End If

        Return True
    End Function

    Public Function CSLibraryControl(argument As String, Data As Byte()) As Boolean
        ErrorString = ""
        waitsleep = True
        scClient.Send("CSLibrary|" & argument & "|" & "|")
        scClient.Send(Data, 0, Data.Length)

        Do While (waitsleep)
            Application.DoEvents()
        Loop

        If waitsleepStr = "ok" Then
            Return True
        End If

        If waitsleepStr = "error" Then
            Return False
        End If
        Return True
    End Function


End Class
