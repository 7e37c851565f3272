Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports UnityObjects

''' <summary>
''' Loads login settings from an INI file next to the executable into the text boxes. Button3 saves
''' them back and closes the form. Button1 tears down any existing UnityApplication session, creates
''' a new one and logs in with the user, password and two integer fields, writing each outcome to
''' TextBox3. INI access goes through the kernel32 profile-string functions wrapped by ReadINI and
''' WriteINI.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Holds the current session. It is Nothing until the first connect, so the first Connected
    ''' check and teardown throw and are swallowed.
    ''' </summary>
    Dim lg As UnityApplication

    Public Declare Function WritePrivateProfileString Lib "kernel32" _
  Alias "WritePrivateProfileStringA" ( _
 ByVal lpApplicationname As String, _
 ByVal lpKeyname As String, _
 ByVal lpString As String, _
 ByVal lpFileName As String) As Integer

    Public Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String,
ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder,
ByVal nSize As Integer, ByVal lpFileName As String) As Integer




    ''' <summary>
    ''' Returns the key's text, or the default GetString when the section, key or file is missing.
    ''' Values longer than 1023 characters are cut to fit the 1024-character buffer.
    ''' </summary>
    Function ReadINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iFileName As String)
        Try
            Dim Value As StringBuilder = New StringBuilder(1024)
            Dim GetString As String = ""
            'Get the value of a particular entry in the INI File for given
            'section.
            GetPrivateProfileString(iSection, iKeyName, GetString, Value, Value.Capacity, iFileName)
            ReadINI = Value.ToString
        Catch ex As Exception
            'Display the error in message box.
            MsgBox(ex.Message)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' The API's return value is not checked and exceptions are discarded, so a failed write goes
    ''' unreported.
    ''' </summary>
    Sub WriteINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iNewString As String, ByVal iFileName As String)
        Try
            ' Write a particular entry in an INI file.
            WritePrivateProfileString(iSection, iKeyName, iNewString, iFileName)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ObjectBaglan()

    End Sub

    Sub ObjectBaglan()

        TextBox3.Text = ""

        Try
            ' This only reports status; the code below reconnects either way.
            If lg.Connected = True Then
                TextBox3.Text &= "Object Bağlı" & vbCrLf
            End If
        Catch

        End Try


        ' All three teardown calls share one Try, so if CompanyLogout throws, UserLogout and
        ' Disconnect are skipped.
        Try

            lg.CompanyLogout()
            lg.UserLogout()
            lg.Disconnect()

        Catch

        End Try


        Try

            ' If construction throws, the assignment never happens and lg keeps the previous
            ' instance.
            lg = New UnityApplication

        Catch

            TextBox3.Text = TextBox3.Text & "Error New: " & Err.Description & vbCrLf

            Exit Sub

        End Try

        Try

            ' CInt throws on empty or non-numeric text, which jumps to the Catch below before
            ' Login runs.
            If lg.Login(TextBox1.Text, TextBox2.Text, CInt(TextBox4.Text), CInt(TextBox5.Text)) = True Then

                TextBox3.Text &= "Login Ok" & vbCrLf

                ' The green colour is set on success but never reset on a later failure.
                Button1.BackColor = System.Drawing.Color.LightGreen


            Else

                TextBox3.Text = TextBox3.Text & "Error Login: " & lg.GetLastErrorString & vbCrLf

                Exit Sub


            End If

        Catch

            TextBox3.Text = TextBox3.Text & "Error Try: " & Err.Description & vbCrLf

        End Try

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' All four keys live in section Lobject of ServerControl.ini, the same keys Button3
        ' writes.
        TextBox1.Text = ReadINI("Lobject", "ObjUser", ApplicationPath() & "\ServerControl.ini")
        TextBox2.Text = ReadINI("Lobject", "ObjPassword", ApplicationPath() & "\ServerControl.ini")
        TextBox4.Text = ReadINI("Lobject", "ObjFirma", ApplicationPath() & "\ServerControl.ini")
        TextBox5.Text = ReadINI("Lobject", "ObjDonem", ApplicationPath() & "\ServerControl.ini")

    End Sub

    Public Function ApplicationPath() As String
        ' Uses the assembly's location, so the INI path follows the executable rather than the
        ' working directory.
        Return Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location())
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        WriteINI("Lobject", "ObjUser", TextBox1.Text, ApplicationPath() & "\ServerControl.ini")
        WriteINI("Lobject", "ObjPassword", TextBox2.Text, ApplicationPath() & "\ServerControl.ini")
        WriteINI("Lobject", "ObjFirma", TextBox4.Text, ApplicationPath() & "\ServerControl.ini")
        WriteINI("Lobject", "ObjDonem", TextBox5.Text, ApplicationPath() & "\ServerControl.ini")

        MsgBox("Bilgiler Kaydedildi")

        Me.Close()


    End Sub
End Class
