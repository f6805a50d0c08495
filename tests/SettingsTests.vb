Imports System.Windows.Forms
Imports Xunit

' The tests run with HOME set to their build folder (see the .vbproj), so the store they
' empty and fill is their own, never the user's.
Public Class SettingsTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one and wipes the
    ''' program's registry section; passing False avoids an error when the key does not exist yet.
    ''' </summary>
    Public Sub New()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\DreamRemote", False)
    End Sub

    ''' <summary>
    ''' Showing the form raises its Load event before the tests read or change the controls.
    ''' </summary>
    Private Shared Function ShowSettings() As frmSettings
        Dim form As New frmSettings
        form.Show()
        Return form
    End Function

    Private Shared Sub StoreSettings(enigma As String)
        ' SaveSetting writes under the current user's VB and VBA Program Settings key, the same
        ' tree the constructor deletes.
        SaveSetting("DreamRemote", "settings", "adres", "dreambox.local")
        SaveSetting("DreamRemote", "settings", "enigma", enigma)
        SaveSetting("DreamRemote", "settings", "username", "root")
        SaveSetting("DreamRemote", "settings", "password", "dreambox")
    End Sub

    Private Shared Sub AssertStored(enigma As String)
        Assert.Equal("dreambox.local", GetSetting("DreamRemote", "settings", "adres"))
        Assert.Equal(enigma, GetSetting("DreamRemote", "settings", "enigma"))
        Assert.Equal("root", GetSetting("DreamRemote", "settings", "username"))
        Assert.Equal("dreambox", GetSetting("DreamRemote", "settings", "password"))
    End Sub

    Private Shared Sub ClickOk(form As Form)
        ' Looks the button up by name among the form's top-level controls; a missing name yields
        ' Nothing and the click then throws.
        CType(form.Controls("Button1"), Button).PerformClick()
    End Sub

    Private Shared Function Radio(form As Form, name As String) As RadioButton
        Return CType(form.Controls(name), RadioButton)
    End Function

    <Fact>
    Public Sub StartOpensSettingsAndOkEndsTheProgram()
        Dim shown As Form = Nothing
        Dim stillRunning As Boolean
        ' A Windows Forms timer ticks only while a message loop runs, so it fires inside the
        ' program started below.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                ' The first tick presses OK on the form that opened. A second tick can only happen
                ' if the loop survived that click, so it is recorded and the loop is ended to keep
                ' the test from hanging.
                If shown Is Nothing Then
                    shown = Application.OpenForms(0)
                    ClickOk(shown)
                Else
                    stillRunning = True
                    Application.Exit()
                End If
            End Sub
        timer.Start()
        ' Runs the program's entry point with an empty argument list; the call returns once its
        ' message loop ends.
        GetType(frmSettings).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        timer.Dispose()
        Assert.IsType(Of frmSettings)(shown)
        Assert.False(stillRunning)
    End Sub

    <Fact>
    Public Sub LoadShowsTheStoredSettings()
        StoreSettings("2")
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
        ' Pressing OK must leave the window hidden.
        Assert.False(form.Visible)
        AssertStored("2")
    End Sub

    <Theory>
    <InlineData("1", "rb1")>
    <InlineData("x", "rb2")>
    Public Sub EnigmaOneChecksEnigma1AndAnyOtherValueEnigma2(stored As String, checkedName As String)
        SaveSetting("DreamRemote", "settings", "enigma", stored)
        Dim form = ShowSettings()
        Assert.True(Radio(form, checkedName).Checked)
        ClickOk(form)
        ' For example, stored "x" checks rb2, and pressing OK then writes "2", not the earlier
        ' "x".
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
        StoreSettings("1")
        Dim form = ShowSettings()
        form.Controls("TextBox1").Text = ""
        ' Stored "1" checked rb1, so unchecking it leaves no radio button selected.
        Radio(form, "rb1").Checked = False
        form.Controls("tbUser").Text = ""
        form.Controls("tbPassword").Text = ""
        ' The empty fields and the missing selection must leave each earlier stored value
        ' untouched.
        ClickOk(form)
        AssertStored("1")
    End Sub

End Class
