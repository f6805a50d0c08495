' Loads connection settings into the form's controls when it opens and writes them back when
' Button1 is clicked, then closes the form. Values live in the per-user store of Visual Basic's
' GetSetting/SaveSetting, under one application name and the "settings" section.
Imports VB = Microsoft.VisualBasic

Public Class frmSettings

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty default stands for "not stored", so a control keeps its designer value when its
        ' key is missing.
        If VB.GetSetting("DreamRemote", "settings", "adres", "") <> "" Then
            TextBox1.Text = VB.GetSetting("DreamRemote", "settings", "adres", "")
        End If
        If VB.GetSetting("DreamRemote", "settings", "enigma", "") <> "" Then
            ' Any stored value other than "1" selects rb2.
            If VB.GetSetting("DreamRemote", "settings", "enigma", "") = "1" Then
                rb1.Checked = True
            Else
                rb2.Checked = True
            End If
        End If
        If VB.GetSetting("DreamRemote", "settings", "username", "") <> "" Then
            tbUser.Text = VB.GetSetting("DreamRemote", "settings", "username", "")
        End If
        If VB.GetSetting("DreamRemote", "settings", "password", "") <> "" Then
            tbPassword.Text = VB.GetSetting("DreamRemote", "settings", "password", "")
        End If
    End Sub

    ''' <summary>
    ''' Empty fields are skipped, so clearing a box never erases a stored value; if neither radio
    ''' button is checked, the enigma key stays unchanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text <> "" Then
            VB.SaveSetting("DreamRemote", "settings", "adres", TextBox1.Text)
        End If
        If rb1.Checked = True Then
            VB.SaveSetting("DreamRemote", "settings", "enigma", "1")
        End If
        If rb2.Checked = True Then
            VB.SaveSetting("DreamRemote", "settings", "enigma", "2")
        End If
        If tbUser.Text <> "" Then
            VB.SaveSetting("DreamRemote", "settings", "username", tbUser.Text)
        End If
        If tbPassword.Text <> "" Then
            VB.SaveSetting("DreamRemote", "settings", "password", tbPassword.Text)
        End If
        Me.Close()
    End Sub

End Class
