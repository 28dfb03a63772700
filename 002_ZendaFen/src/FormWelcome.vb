''' <summary>
''' A start-up dialog lets the user create a new project, browse for one, reopen the latest one or
''' pick one from a recent list, and then it closes itself. It reads and changes shared state on the
''' main form and on Root. Each open path first asks the main form to discard any loaded project. It
''' then opens the file through an OpenProject helper and, on success, makes the new project the
''' tree's only root node and resets the main form's tabs. The Load handler fills in text, branding
''' and the recent menu, and the Shown handler may start the background update check.
''' </summary>
Public Class FormWelcome
	''' <summary>
	''' Captured once when the form is built, so it is whatever the main form's Root holds at that
	''' moment.
	''' </summary>
	Private Root As LCCclass.Root = FormPrg.Root
	
	''' <summary>
	''' Set by the recent menu's ItemClicked handler and read by its Closed handler; while it is
	''' false, dismissing the menu does nothing.
	''' </summary>
	Private ItemClicked As Boolean = False
	Private ClickedItem As ToolStripItem
	
	Private Sub FormWelcome_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' The checkbox is written back on every close, whichever button closed the dialog.
		Root.ShowWelcomeDialog = CheckBoxShowOnStartUp.Checked
	End Sub
	
	Private Sub FormWelcome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		' Logo, link text and the made-by label follow the program's company; any unknown value
		' gets the same link text as the first case and keeps the designer images.
		Select Case Root.ProgramCompany
			Case LCCClass.ProgramCompanies.Brisavik
				LinkLabBrisavik.Text = Root.Translate("www.brisavik.com")
			Case LCCClass.ProgramCompanies.Gartetor
				PictureBoxCompany.Image = My.Resources.gartetor
				LinkLabBrisavik.Text = "www.gartetor.no"
				LabMadeBy.Visible = True
			Case LCCClass.ProgramCompanies.Bellelio
				PictureBoxWelcome.Image = My.Resources.Welcome_WLCc
				PictureBoxCompany.Image = My.Resources.Bellelio
				LinkLabBrisavik.Text = "www.belleliolighting.com"
			Case Else
				LinkLabBrisavik.Text = Root.Translate("www.brisavik.com")
		End Select
		
		
		Me.Text = Root.Translate("Welcome")
		FormPrg.setLangVal(LabWelcome, False)
		LabVersion.Text = Root.Translate("Version") & ": " & Root.ProgramVersion & " " & Root.ProgramCompanyStr
		FormPrg.setLangVal(BtnCreateNewProject, False)
		FormPrg.setLangVal(BtnOpenProject, False)
		FormPrg.setLangVal(BtnOpenLastProject, False)
		FormPrg.setLangVal(CheckBoxShowOnStartUp, False)
		CheckBoxShowOnStartUp.Checked = Root.ShowWelcomeDialog
		
		' Clears the hover help label; the MouseEnter handlers fill it and the MouseLeave handlers
		' clear it.
		LabDescription.Text = ""
		
		' If these items already belong to another strip, WinForms moves them into this menu when
		' they are added here.
		Dim Arr As ArrayList = Root.SetRecentProjects
		For Each OneItem As ToolStripItem In Arr
			ContextMenuOpenRecent.Items.Add(OneItem)
		Next
		' An empty recent-file string disables both the reopen button and its drop-down arrow.
		If Root.ResentProjFiles = "" Then
			BtnOpenLastProject.Enabled = False
			BtnOpanLastMenu.Enabled = False
		End If
	End Sub

    Private Sub FormWelcome_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Lets the dialog finish painting before a message box can appear or the worker starts.
        Application.DoEvents()
        If Root.AskIfUseAutomaticUpdateCheck Then
            If Root.BrisavikInternalMode Then
                Root.NewAutomaticUpdateCheck = True
            Else
                ' Translation runs first, and then each "<" becomes CR LF, so translated texts
                ' must keep the same markers; only a Yes answer turns checks on.
                If MessageBox.Show(Root.Translate("You have disabled automatic updates.<This version of Brisavik Life Cycle Cost calculator contains fully automatic updates. We strongly recommend you to use automatic updates so you can be sure that you are running the latest version of the program and it's databases.<Would you like to activate automatic updates?").Replace("<", Chr(13) & Chr(10)), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Root.NewAutomaticUpdateCheck = True
                End If
            End If
            ' This also covers a flag that was already true before the question, so the worker can
            ' start without any prompt.
            If Root.NewAutomaticUpdateCheck Then
                FormPrg.BackgroundWorkerUpdater.RunWorkerAsync()
            End If
        End If
	End Sub

	Private Sub BtnCreateNewProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCreateNewProject.Click
		' The default of True means that an empty tree has nothing to discard and the action goes
		' ahead.
		Dim AskedFirst As Boolean = True
		If FormPrg.projTree.Nodes.Count <> 0 Then
			AskedFirst = FormPrg.DiscardProject(FormPrg.projTree.Nodes(0).Tag)
		End If
		If AskedFirst Then
			FormPrg.newProject
			' Focus moves to the name box so the new project can be named at once.
			FormPrg.TextProjName.Select()
		End If
		' The dialog closes even when the user refuses to discard the current project.
		Me.Close()
	End Sub

	Private Sub BtnOpenProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenProject.Click
		Dim AskedFirst As Boolean = True
		If FormPrg.projTree.Nodes.Count <> 0 Then
			AskedFirst = FormPrg.DiscardProject(Root.Project)
		End If
		If AskedFirst Then
			' Cancelling the file dialog leaves everything unchanged and just closes this dialog.
			If FormPrg.OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
				
				Dim Open As New LCCclass.Root.OpenProject(Root)
				Open.Open(FormPrg.OpenFileDialog1.FileName)
				If Open.SuccessfulOpen Then
					' Clearing before adding leaves the opened project as the tree's single root
					' node, which later code reads as Nodes(0).
					FormPrg.projTree.Nodes.Clear
					FormPrg.projTree.Nodes.Add(Root.Project.Node)
					
					Dim Project As LCCclass.Project = Root.Project
					FormPrg.setOpenSaveFolder(Root.Project.FilePath)
					
					FormPrg.SetFormState(True)
					
					' AddRecentProject is a property with an argument; assigning the path to it
					' records the file in the main form's recent menu.
					Root.AddRecentProject(FormPrg.OpenRecentToolStripMenuItem) = Project.FilePath
					
					' All three tab controls go back to their first page for the newly loaded
					' project.
					FormPrg.TabContProj.SelectedIndex = 0
					FormPrg.TabControlContact.SelectedIndex = 0
					FormPrg.TabContLuminaire.SelectedIndex = 0
				End If
				
			End If
		End If
		Me.Close()
	End Sub

	Private Sub BtnOpenLastProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenLastProject.Click
		Dim AskedFirst As Boolean = True
		If FormPrg.projTree.Nodes.Count <> 0 Then
			AskedFirst = FormPrg.DiscardProject(Root.Project)
		End If
		If AskedFirst Then
			' The reopen target is the Tag of the first entry in the main form's recent menu, not
			' the recent-file string checked at load.
			If System.IO.File.Exists(FormPrg.OpenRecentToolStripMenuItem.DropDownItems(0).Tag) Then
				Dim Open As New LCCclass.Root.OpenProject(Root)
				Open.Open(FormPrg.OpenRecentToolStripMenuItem.DropDownItems(0).Tag)
				If Open.SuccessfulOpen Then
					FormPrg.projTree.Nodes.Clear
					FormPrg.projTree.Nodes.Add(Root.Project.Node)
					
					Dim Project As LCCclass.Project = Root.Project
					FormPrg.setOpenSaveFolder(Root.Project.FilePath)
					FormPrg.SetFormState(True)
					
					FormPrg.TabContProj.SelectedIndex = 0
					FormPrg.TabControlContact.SelectedIndex = 0
					FormPrg.TabContLuminaire.SelectedIndex = 0
				End If
			Else
				MessageBox.Show(Root.Translate("Project file not found. Please select Open file in the File menu."), Root.ProgramTitleShort)
				' A missing file is reported and its entry is removed, so the next attempt uses
				' the following entry.
				Root.RemoveRecentProject(FormPrg.OpenRecentToolStripMenuItem, FormPrg.OpenRecentToolStripMenuItem.DropDownItems(0).Tag)
			End If
		End If
		Me.Close()
	End Sub

	Private Sub BtnCreateNewProject_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCreateNewProject.MouseEnter
		LabDescription.Text = Root.Translate("Creates a new project.")
	End Sub

	Private Sub BtnOpenProject_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenProject.MouseEnter
		LabDescription.Text = Root.Translate("Let you choose an existing LCC project file to open.")
	End Sub

	Private Sub BtnOpenLastProject_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenLastProject.MouseEnter
		' The hover text adds the path the button would open.
		LabDescription.Text = Root.Translate("Open the last opened project.") & " (" & FormPrg.OpenRecentToolStripMenuItem.DropDownItems(0).Tag & ")"
	End Sub

	Private Sub BtnCreateNewProject_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCreateNewProject.MouseLeave
		LabDescription.Text = ""
	End Sub

	Private Sub BtnOpenProject_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenProject.MouseLeave
		LabDescription.Text = ""
	End Sub

	Private Sub BtnOpenLastProject_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenLastProject.MouseLeave
		LabDescription.Text = ""
	End Sub

	Private Sub BtnOpanLastMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpanLastMenu.Click
		' Check to make the menu not go out to fast
		ContextMenuOpenRecent.Show(BtnOpanLastMenu, BtnOpanLastMenu.Width - ContextMenuOpenRecent.Width, BtnOpanLastMenu.Height)
		ContextMenuOpenRecent.Close()
		' The second Show computes the offset again with the Width the menu has after being shown
		' once; for example, a 24-pixel button and a 150-pixel menu give x = -126, which aligns
		' their right edges just below the button.
		ContextMenuOpenRecent.Show(BtnOpanLastMenu, BtnOpanLastMenu.Width - ContextMenuOpenRecent.Width, BtnOpanLastMenu.Height)
	End Sub
	

	Private Sub ContextMenuOpenRecent_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles ContextMenuOpenRecent.Closed
		If ItemClicked Then
			Dim ok As Boolean
			ok = True
			If FormPrg.projTree.Nodes.Count <> 0 Then
				ok = FormPrg.DiscardProject(Root.Project)
			End If
			If ok Then
				' The path is saved before the entry is removed so that it can be added again
				' after the open attempt.
				Dim FilePath As String = ClickedItem.Tag
				Root.RemoveRecentProject(FormPrg.OpenRecentToolStripMenuItem, CType(ClickedItem.Tag,String))
				' The entry is added back only when the file exists, even if the open then fails.
				If System.IO.File.Exists(ClickedItem.Tag) Then
					Dim Open As New LCCclass.Root.OpenProject(Root)
					Open.Open(ClickedItem.Tag )
					
					
					Root.AddRecentProject(FormPrg.OpenRecentToolStripMenuItem) = FilePath
					
					If Open.SuccessfulOpen Then
						FormPrg.projTree.Nodes.Clear
						FormPrg.projTree.Nodes.Add(Root.Project.Node)
						
						Dim Project As LCCclass.Project = Root.Project
						FormPrg.setOpenSaveFolder(Root.Project.FilePath)
						FormPrg.SetFormState(True)
						
						FormPrg.TabContProj.SelectedIndex = 0
						FormPrg.TabControlContact.SelectedIndex = 0
						FormPrg.TabContLuminaire.SelectedIndex = 0
					End If
				Else
					MessageBox.Show(Root.Translate("Project file not found. Please select Open file in the File menu."), Root.ProgramTitleShort)
				End If
			End If
			' The dialog closes only after an item was picked; dismissing the menu without a pick
			' keeps it open.
			Me.Close()
		End If
	End Sub

	Private Sub ContextMenuOpenLast_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuOpenRecent.ItemClicked
		' Only records the choice, and the Closed handler does the work once the menu is gone.
		ClickedItem = e.ClickedItem
		ItemClicked = True
	End Sub

	Private Sub LinkLabBrisavik_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabBrisavik.LinkClicked
		' Opens the link's shown text. For Brisavik this is the translated address.
		Root.OpenWithDesktop(LinkLabBrisavik.Text)
		' Marks the link as visited.
		LinkLabBrisavik.LinkVisited = True
	End Sub
	
End Class
