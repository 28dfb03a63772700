''' <summary>
''' Options dialog that shows the program settings held in the shared Root object and writes each
''' change straight back as the user edits it, so there is no OK/Cancel step and closing just hides
''' the form. The Load handler fills the controls from Root, the main form and the installed
''' printers. SetLangFields re-applies translated captions; it is called on load and again whenever
''' the language changes. Several settings also update live objects on the main form: its tooltips,
''' its file dialog folders and its update status.
''' </summary>
Public Class FormOptions
    Dim Root As LCCclass.Root = FormPrg.Root
    Public Function SetLangFields()
        Me.Text = FormPrg.Root.ProgramTitleShort + " - " + FormPrg.Root.Translate("Options")
        FormPrg.setLangVal(LabLanguage, False)
        ' A translated caption gets the English text appended, e.g. "Sprache" becomes
        ' "Sprache/Program language", so the language option can still be found after switching to
        ' an unfamiliar language.
        If LabLanguage.Text <> "Program language" Then LabLanguage.Text = LabLanguage.Text + "/Program language"

        'Tabpage program
        FormPrg.setLangVal(TabPageOptionsProgram, False)
        FormPrg.setLangVal(CheckBoxOpenWelcomeDialog, False)

        FormPrg.setLangVal(GroupBoxProgramHelp, False)
        FormPrg.setLangVal(CheckBoxPopUpHelp, False)

        FormPrg.setLangVal(BtnOpenHelp, False)

        FormPrg.setLangVal(GroupBoxProgramUpdates, False)
        FormPrg.setLangVal(CheckBoxAutomaticlyCheckForUpdates, False)
        FormPrg.setLangVal(CheckBoxUpdatesMustBeFonfirmed, False)
        ' When the updater already reports an available update, the button caption says "Install
        ' updates" instead of its normal translated caption; the same button starts
        ' FormPrg.RunUpdate in both cases.
        If FormPrg.Updater.UpdateStatus = Updater.UpdateStatusOptions.UpdateAvaliable Then
            BtnCheckForUpdates.Text = Root.Translate("Install updates")
        Else
            FormPrg.setLangVal(BtnCheckForUpdates, False)
        End If

        'Tabpage project
        FormPrg.setLangVal(TabPageOptionsProject, False)
        FormPrg.setLangVal(GroupBoxPorjectFolder, False)
        FormPrg.setLangVal(BtnBrowseProjectFolder, False)
        FormPrg.setLangVal(GroupUnitDefoults, False)
        FormPrg.setLangVal(LabUnitWattage, False)
        FormPrg.setLangVal(LabUnitCurrency, False)

        'Tabpage output
        FormPrg.setLangVal(TabPageOptionsOutput, False)
        FormPrg.setLangVal(GroupBoxPDFExport, False)
        FormPrg.setLangVal(LabPDFPrinter, False)

        FormPrg.setLangVal(BtnClose, False)

        ' Tooltip text is looked up with a key made from "[TTHelp]" and the control's name, e.g.
        ' "[TTHelp]CheckBoxPopUpHelp".
        ToolTipHelp.SetToolTip(CheckBoxPopUpHelp, Root.Translate("[TTHelp]" + CheckBoxPopUpHelp.Name))

        ' The return value is always True.
        Return True
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub FormOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim ALang As ArrayList
        Dim Pair As KeyValuePair(Of String, String)

        SetLangFields()
        ' For these two program company values, the language selector is hidden and the user
        ' cannot change the language here.
        If Root.ProgramCompany = LCCclass.ProgramCompanies.GartetorNO Or _
            Root.ProgramCompany = LCCclass.ProgramCompanies.Bellelio Then

            LabLanguage.Visible = False
            ComboLanguage.Visible = False
        End If
        CheckBoxOpenWelcomeDialog.Checked = Root.ShowWelcomeDialog

        ALang = Root.GetAvaliableLanguages
        ComboLanguage.Items.Clear()
        For i = 0 To ALang.Count - 1
            ComboLanguage.Items.Add(ALang.Item(i))
        Next i
        ' If the current language is in the list, this selection fires
        ' ComboLanugage_SelectedIndexChanged, which writes the same language back and
        ' re-translates the main form and this dialog.
        ComboLanguage.SelectedItem = Root.Language


        TextProjectFolder.Text = Root.ProjectFolder

        TextUnitWattage.Text = Root.UnitWattage

        ' The currency box accepts free text. Its list holds the keys of Root.EnergyPrices, and
        ' the typed value is saved in ComboUnitCurrency_Validating.
        ComboUnitCurrency.Text = Root.UnitCurrency
        ComboUnitCurrency.Items.Clear()


        For Each Pair In Root.EnergyPrices
            ComboUnitCurrency.Items.Add(Pair.Key)
        Next

        ' Setting these check boxes can fire their CheckedChanged handlers, which write the same
        ' values back to Root; the values are unchanged.
        CheckBoxPopUpHelp.Checked = FormPrg.ToolTipHelp.Active

        CheckBoxAutomaticlyCheckForUpdates.Checked = FormPrg.Root.NewAutomaticUpdateCheck
        CheckBoxUpdatesMustBeFonfirmed.Checked = Root.UpdatesMustBeConfirmed

        ' The update status text and colour are copied from the main form's status strip rather
        ' than queried again.
        LabUpdateStatus.Text = FormPrg.ToolStripUpdateStatus.Text
        LabUpdateStatus.ForeColor = FormPrg.ToolStripUpdateStatus.ForeColor
        If FormPrg.Updater.UpdateStatus = Updater.UpdateStatusOptions.UpdateAvaliable Then BtnCheckForUpdates.Text = Root.Translate("Install updates")

        ComboBoxPDFPrinter.Items.Clear()
        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            ComboBoxPDFPrinter.Items.Add(System.Drawing.Printing.PrinterSettings.InstalledPrinters(i).ToString)
        Next
        ' The stored printer name is shown even if it is not among the installed printers; a
        ' matching name selects that entry and saves it again through
        ' ComboBoxPDFPrinter_SelectedIndexChanged.
        ComboBoxPDFPrinter.Text = Root.PDFPrinter

        TabControlOptions.SelectedIndex = 0

    End Sub

    Private Sub ComboLanugage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLanguage.SelectedIndexChanged
        FormPrg.Root.Language = Me.ComboLanguage.Text
        FormPrg.TranslateForm(FormPrg.Root.Language)
        SetLangFields()

    End Sub

    Private Sub BtnBrowseProjectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseProjectFolder.Click
        Dim ProjectFolder As String

        ' The dialog only starts in the saved folder when GetDirectoryName of it exists. With a
        ' trailing backslash, e.g. "C:\Projects\", that is the folder itself ("C:\Projects").
        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(FormPrg.Root.ProjectFolder)) Then
            FolderBrowserDialog1.SelectedPath = FormPrg.Root.ProjectFolder
        End If
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ProjectFolder = FolderBrowserDialog1.SelectedPath
            ' The folder is stored with a trailing backslash. For example, "C:\Projects" becomes
            ' "C:\Projects\", while a drive root such as "C:\" is left unchanged.
            If ProjectFolder(ProjectFolder.Length - 1) <> "\" Then ProjectFolder = ProjectFolder & "\"

            FormPrg.Root.ProjectFolder = ProjectFolder
            ' The new folder is also pushed into the main form's open/save dialogs, so they start
            ' there without a restart.
            FormPrg.setOpenSaveFolder(FormPrg.Root.ProjectFolder)
            FormPrg.OpenFileDialogImage.InitialDirectory = FormPrg.Root.ProjectFolder
            FormPrg.SaveFileDialogLuminaire.InitialDirectory = FormPrg.Root.ProjectFolder
            FormPrg.OpenFileDialogLuminaire.InitialDirectory = FormPrg.Root.ProjectFolder

            TextProjectFolder.Text = FormPrg.Root.ProjectFolder
        End If
    End Sub


    Private Sub TextUnitWattage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextUnitWattage.Leave
        ' The wattage unit is saved as raw text when focus leaves the box, with no check.
        FormPrg.Root.UnitWattage = TextUnitWattage.Text

    End Sub

    Private Sub TextUnitCurrency_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)

        FormPrg.Root.UnitCurrency = ComboUnitCurrency.Text

    End Sub


    Private Sub TextUnitWattage_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextUnitWattage.Validating

    End Sub

    Private Sub TextUnitCurrency_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub


    Private Sub CheckBoxPopUpHelp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPopUpHelp.CheckedChanged
        ' The main form's tooltip component is switched on or off at once, and the choice is also
        ' kept in Root.
        FormPrg.ToolTipHelp.Active = CheckBoxPopUpHelp.Checked
        Root.UsePopUpHelp = CheckBoxPopUpHelp.Checked
    End Sub

    Private Sub ComboUnitCurrency_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboUnitCurrency.Validating
        FormPrg.Root.UnitCurrency = ComboUnitCurrency.Text
    End Sub

    Private Sub CheckBoxAutomaticlyCheckForUpdates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAutomaticlyCheckForUpdates.CheckedChanged
        FormPrg.Root.NewAutomaticUpdateCheck = CheckBoxAutomaticlyCheckForUpdates.Checked
    End Sub

    Private Sub BtnCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCheckForUpdates.Click
        FormPrg.RunUpdate()
    End Sub

    Private Sub ComboBoxPDFPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPDFPrinter.SelectedIndexChanged
        Root.PDFPrinter = ComboBoxPDFPrinter.Text
    End Sub

    Private Sub CheckBoxOpenWelcomeDialog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOpenWelcomeDialog.CheckedChanged
        Root.ShowWelcomeDialog = CheckBoxOpenWelcomeDialog.Checked
    End Sub

    Private Sub BtnOpenHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenHelp.Click
        Dim helpfile As String
        ' The help file name comes from translating the "[helpfile]" key. An empty result means
        ' the current language has no help file, and the user is offered the English file instead.
        helpfile = Root.Translate("[helpfile]")
        If helpfile = "" Then
            If MessageBox.Show(Root.Translate("Help file is not available in the selected language. Would you like to read it in English?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                helpfile = "BrareVan_eng.chm"
            End If
        End If

        If helpfile <> "" Then
            ' Help files are expected in the "help" folder under Root.ProgramPath.
            If System.IO.File.Exists(Root.ProgramPath + "\help\" + helpfile) Then
                ' hh.exe is started with the path in quotes so that spaces in the program path do
                ' not break it. Wait is False, so the dialog does not block while help is open.
                Shell("hh.exe """ + Root.ProgramPath + "\help\" + helpfile + """", AppWinStyle.NormalFocus, False, -1)
            Else
                MessageBox.Show(Root.Translate("File not found.") + vbNewLine + Root.Translate("Please contact Brisavik for more information. (www.brisavik.com)"), Root.ProgramTitleShort, MessageBoxButtons.OK)
            End If

        End If
    End Sub

    Private Sub CheckBoxUpdatesMustBeFonfirmed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxUpdatesMustBeFonfirmed.CheckedChanged
        Root.UpdatesMustBeConfirmed = CheckBoxUpdatesMustBeFonfirmed.Checked
    End Sub
End Class
