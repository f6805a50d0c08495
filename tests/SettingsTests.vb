Imports System.Windows.Forms
Imports Xunit

' The tests run with HOME set to their build folder (see the .vbproj), so the store they
' empty and fill is their own, never the user's.
Public Class SettingsTests

    Public Sub New()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\DreamRemote", False)
    End Sub

    Private Shared Function ShowSettings() As frmSettings
        Dim form As New frmSettings
        form.Show()
        Return form
    End Function

    Private Shared Sub ClickOk(form As Form)
        CType(form.Controls("Button1"), Button).PerformClick()
    End Sub

    Private Shared Function Radio(form As Form, name As String) As RadioButton
        Return CType(form.Controls(name), RadioButton)
    End Function

    <Fact>
    Public Sub StartOpensSettingsAndOkEndsTheProgram()
        Dim shown As Form = Nothing
        Dim stillRunning As Boolean
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                If shown Is Nothing Then
                    shown = Application.OpenForms(0)
                    ClickOk(shown)
                Else
                    stillRunning = True
                    Application.Exit()
                End If
            End Sub
        timer.Start()
        GetType(frmSettings).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        timer.Dispose()
        Assert.IsType(Of frmSettings)(shown)
        Assert.False(stillRunning)
    End Sub

    <Fact>
    Public Sub LoadShowsTheStoredSettings()
        SaveSetting("DreamRemote", "settings", "adres", "dreambox.local")
        SaveSetting("DreamRemote", "settings", "enigma", "2")
        SaveSetting("DreamRemote", "settings", "username", "root")
        SaveSetting("DreamRemote", "settings", "password", "dreambox")
        Dim form = ShowSettings()
        Assert.Equal("dreambox.local", form.Controls("TextBox1").Text)
        Assert.True(Radio(form, "rb2").Checked)
        Assert.Equal("root", form.Controls("tbUser").Text)
        Assert.Equal("dreambox", form.Controls("tbPassword").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub OkStoresTheFieldsAndClosesTheWindow()
        Dim form = ShowSettings()
        form.Controls("TextBox1").Text = "dreambox.local"
        Radio(form, "rb2").Checked = True
        form.Controls("tbUser").Text = "root"
        form.Controls("tbPassword").Text = "dreambox"
        ClickOk(form)
        Assert.False(form.Visible)
        Assert.Equal("dreambox.local", GetSetting("DreamRemote", "settings", "adres"))
        Assert.Equal("2", GetSetting("DreamRemote", "settings", "enigma"))
        Assert.Equal("root", GetSetting("DreamRemote", "settings", "username"))
        Assert.Equal("dreambox", GetSetting("DreamRemote", "settings", "password"))
    End Sub

    <Theory>
    <InlineData("1", "rb1")>
    <InlineData("x", "rb2")>
    Public Sub EnigmaOneChecksEnigma1AndAnyOtherValueEnigma2(stored As String, checkedName As String)
        SaveSetting("DreamRemote", "settings", "enigma", stored)
        Dim form = ShowSettings()
        Assert.True(Radio(form, checkedName).Checked)
        ClickOk(form)
        Assert.Equal(If(checkedName = "rb1", "1", "2"), GetSetting("DreamRemote", "settings", "enigma"))
    End Sub

    <Fact>
    Public Sub MissingStoredValuesLeaveTheDesignerDefaults()
        Dim form = ShowSettings()
        Assert.Equal("", form.Controls("TextBox1").Text)
        Assert.False(Radio(form, "rb1").Checked OrElse Radio(form, "rb2").Checked)
        form.Close()
    End Sub

    <Fact>
    Public Sub EmptyFieldsAndNoGenerationKeepWhatIsStored()
        SaveSetting("DreamRemote", "settings", "adres", "dreambox.local")
        SaveSetting("DreamRemote", "settings", "enigma", "1")
        SaveSetting("DreamRemote", "settings", "username", "root")
        SaveSetting("DreamRemote", "settings", "password", "dreambox")
        Dim form = ShowSettings()
        form.Controls("TextBox1").Text = ""
        Radio(form, "rb1").Checked = False
        form.Controls("tbUser").Text = ""
        form.Controls("tbPassword").Text = ""
        ClickOk(form)
        Assert.Equal("dreambox.local", GetSetting("DreamRemote", "settings", "adres"))
        Assert.Equal("1", GetSetting("DreamRemote", "settings", "enigma"))
        Assert.Equal("root", GetSetting("DreamRemote", "settings", "username"))
        Assert.Equal("dreambox", GetSetting("DreamRemote", "settings", "password"))
    End Sub

End Class
