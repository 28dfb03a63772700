''' <summary>
''' Offers the user a link to the download page when an update is available. OK opens the translated
''' download page on the desktop and closes with an OK result, while Cancel closes with a Cancel
''' result. On load, the title and controls are translated, and the startup-check checkbox is either
''' hidden or kept in step with the automatic update setting.
''' </summary>
Public Class DialogUpdateAvailable

    ''' <summary>
    ''' Read only in Load, so it must be set before the dialog is shown; True hides the checkbox.
    ''' </summary>
    Public UserStarted As Boolean

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUpdateAvailable.Click
        FormPrg.Root.OpenWithDesktop(FormPrg.Root.Translate("[downloadpage]"))
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogUpdateAvaliable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = FormPrg.Root.ProgramTitleShort & " - " & FormPrg.Root.Translate("Go to download page")
        FormPrg.setLangVal(LabMessage, False)
        FormPrg.setLangVal(CheckBoxAutoCheckOnStartup, False)
        FormPrg.setLangVal(BtnUpdateAvailable, False)
        FormPrg.setLangVal(Cancel_Button, False)
        If UserStarted Then
            CheckBoxAutoCheckOnStartup.Visible = False
        Else
            ' If this changes Checked, it raises CheckedChanged, which writes the same value
            ' straight back.
            CheckBoxAutoCheckOnStartup.Checked = FormPrg.Root.NewAutomaticUpdateCheck
        End If
    End Sub

    Private Sub CheckBoxAutoCheckOnStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAutoCheckOnStartup.CheckedChanged
        ' The setting is saved on every toggle, even if the dialog is then closed with Cancel.
        FormPrg.Root.NewAutomaticUpdateCheck = CheckBoxAutoCheckOnStartup.Checked
    End Sub
End Class
