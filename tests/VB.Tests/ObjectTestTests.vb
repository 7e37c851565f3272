''' <summary>
''' Form1 as the program creates it, driven by clicking its real buttons (under Xvfb in CI).
''' </summary>
Public Class ObjectTestTests

    Private Shared ReadOnly IniPath As String = Path.Combine(Path.GetDirectoryName(GetType(ObjectTest.Form1).Assembly.Location), "ServerControl.ini")

    Private Shared Function OpenForm(firma As String, password As String) As ObjectTest.Form1
        File.WriteAllText(IniPath, "[Lobject]" & vbCrLf & "ObjUser=LOGO" & vbCrLf & "ObjPassword=" & password & vbCrLf & "ObjFirma=" & firma & vbCrLf & "ObjDonem=1" & vbCrLf)
        Dim form As New ObjectTest.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Text(form As Form, name As String) As String
        Return form.Controls(name).Text
    End Function

    Private Shared Sub Click(form As Form, name As String)
        CType(form.Controls(name), Button).PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub OpeningShowsTheLobjectSettings()
        Dim form = OpenForm("1", "1234")
        Assert.Equal({"LOGO", "1234", "1", "1"}, {Text(form, "TextBox1"), Text(form, "TextBox2"), Text(form, "TextBox4"), Text(form, "TextBox5")})
        form.Close()
    End Sub

    <Fact>
    Public Sub BaglanLogsInAndTurnsTheButtonGreen()
        Dim form = OpenForm("1", "1234")
        Click(form, "Button1")
        Assert.Equal("Login Ok" & vbCrLf, Text(form, "TextBox3"))
        Assert.Equal(System.Drawing.Color.LightGreen, form.Controls("Button1").BackColor)
        form.Close()
    End Sub

    <Fact>
    Public Sub BaglanReportsAWrongPasswordAndAFirmThatIsNoNumber()
        Dim form = OpenForm("1", "wrong")
        Click(form, "Button1")
        Assert.StartsWith("Error Login: User name or password is wrong", Text(form, "TextBox3"))
        form.Controls("TextBox4").Text = "bir"
        Click(form, "Button1")
        Assert.Contains("Error Try: ", Text(form, "TextBox3"))
        form.Close()
    End Sub

    <Fact>
    Public Sub KaydetWritesTheFieldsShowsTheMessageAndCloses()
        Dim form = OpenForm("1", "1234")
        form.Controls("TextBox1").Text = "KULLANICI"
        form.Controls("TextBox5").Text = "2"
        Dim shown As String = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each other As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                       shown = String.Join("|", other.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) f.GetValue(other)))
                                       other.Close()
                                   Next
                               End Sub
        timer.Start()
        Click(form, "Button3")
        timer.Stop()
        Assert.Contains("Bilgiler Kaydedildi", shown)
        Assert.True(form.IsDisposed)
        Dim ini = File.ReadAllText(IniPath)
        Assert.Contains("ObjUser=KULLANICI", ini)
        Assert.Contains("ObjDonem=2", ini)
    End Sub
End Class
