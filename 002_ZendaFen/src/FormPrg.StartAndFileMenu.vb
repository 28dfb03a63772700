' Drives the main window's startup and its File menu. On load it reads the install folder, an
' optional company text file and command-line switches into the shared Root settings. It then
' applies language, window geometry, recent projects and currencies, opens any project or
' luminaire file named on the command line, prepares the company database and decides whether the
' background update check runs. The File menu and recent-projects handlers all call DiscardProject
' before replacing the tree, then open through Root.OpenProject and call setOpenSaveFolder,
' SetFormState and AddRecentProject. Selecting a tree node chooses which of three stacked views is
' shown.
Imports System.IO
Imports LCCclass.functions2

Partial Public Class FormPrg
    Inherits System.Windows.Forms.Form

    Sub FormPrg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Root.FormPrgLoaded = True
        ' Full path of the running executable; its last write time is taken as the release date
        ' before the path is cut down to the folder.
        prgPath = System.Reflection.Assembly.GetExecutingAssembly.Location
        PrgReleaseDate = File.GetLastWriteTime(prgPath)
        ' Strips the executable name, leaving the folder without a trailing separator. For
        ' example, "C:\App\prog.exe" becomes "C:\App".
        prgPath = Path.GetDirectoryName(prgPath)
        ' The menu-bar entries reuse the tree's context menus as their drop-downs, so enabling
        ' MenuProjTreeSolution or MenuProjTreeLum affects both places. Both start disabled until
        ' projTree_AfterSelect selects a node of their level.
        CreateNewLumToolStripMenuItem.DropDown = MenuCreateLuminaire
        ManageLuminaireSolutionToolStripMenuItem.DropDown = MenuProjTreeSolution
        ManageLuminaireTypeToolStripMenuItem.DropDown = MenuProjTreeLum
        MenuProjTreeSolution.Enabled = False
        MenuProjTreeLum.Enabled = False
        ' The solution panel and the luminaire tabs are stacked at the project tabs' position, so
        ' only the visibility set in projTree_AfterSelect decides which view the user sees.
        PanelSolution.Location = TabContProj.Location
        PanelSolution.Visible = False
        TabContLuminaire.Location = TabContProj.Location
        TabContLuminaire.Visible = False

        '**************************************************************************************************
        '                                   Determine who is starting the program
        '**************************************************************************************************
        If IO.File.Exists(prgPath & "\programcompany.txt") = True Then
            ' The whole file text is compared after lower-casing. Any text other than the four
            ' listed values leaves ProgramCompany as it was. Command-line switches are processed
            ' afterwards and override this.
            Dim companyCode As String = IO.File.ReadAllText(prgPath & "\programcompany.txt")

            Select Case companyCode.ToLower
                Case "indoor"
                    Root.ProgramCompany = LCCclass.ProgramCompanies.Indoor
                Case "retail"
                    Root.ProgramCompany = LCCclass.ProgramCompanies.Retail
                Case "gartetorno"
                    Root.ProgramCompany = LCCclass.ProgramCompanies.GartetorNO
                Case "bellelio"
                    Root.ProgramCompany = LCCclass.ProgramCompanies.Bellelio
            End Select
        End If

        '**************************************************************************************************
        '                                   Start program with parameters
        '**************************************************************************************************

        'Parameters are meant for debug purposes and will not be published in the installation manual
        Dim lccPath As String = ""
        ' Arguments are handled in order, so a later switch overrides an earlier one. Anything not
        ' matched by a prefix or an exact switch, including an unknown slash option, is taken as
        ' the file to open, and the last such argument wins.
        For Each s As String In My.Application.CommandLineArgs
            Dim paramHasBeenProccessed As Boolean = False

            'Set panel width.
            'Will force logo and project info under the project tree.
            If s.ToLower.StartsWith("/panelwidth:") = True Then
                paramHasBeenProccessed = True
                ' Removes the 12 characters of "/panelwidth:", so "/PanelWidth:300" leaves "300".
                ' A non-numeric rest is ignored without any message.
                Dim panelWidth As String = s.Remove(0, 12)
                If IsNumeric(panelWidth) = True Then
                    MessageBox.Show("Panel width set to " & panelWidth)
                    ' Column 1 switches to a fixed pixel width. The numeric string is converted
                    ' implicitly when it is assigned to Width.
                    TableLayoutPanelPrg.ColumnStyles(1).SizeType = SizeType.Absolute
                    TableLayoutPanelPrg.ColumnStyles(1).Width = panelWidth
                End If
            End If

            If s.ToLower.StartsWith("/updateinfofile:") = True Then
                paramHasBeenProccessed = True
                ' Removes the 16 characters of "/updateinfofile:". The rest keeps its original
                ' case and is passed to the Updater built at the end of this method.
                UpdateInfoFileName = s.Remove(0, 16)
            End If

            ' Exact switches are compared case-insensitively. Several are aliases that set the
            ' same ProgramCompany value.
            If paramHasBeenProccessed = False Then
                Select Case s.ToLower
                    Case "/noupdate"
                        Root.NewAutomaticUpdateCheck = False
                    Case "/debug"
                        Root.DebugMode = True
                    Case "/professional"
                        Root.ProgramCompany = LCCclass.ProgramCompanies.Indoor
                    Case "/pro"
                        Root.ProgramCompany = LCCclass.ProgramCompanies.Indoor
                    Case "/indoor"
                        Root.ProgramCompany = LCCclass.ProgramCompanies.Indoor
                    Case "/retail"
                        Root.ProgramCompany = LCCclass.ProgramCompanies.Retail
                    Case "/bellelio"
                        Root.ProgramCompany = LCCclass.ProgramCompanies.Bellelio
                    Case "/gartetorno"
                        Root.ProgramCompany = LCCclass.ProgramCompanies.GartetorNO
                    Case "/payoff"
                        Root.PayOffPageVisible = True
                    Case "/brisavikinternalmode"
                        Root.BrisavikInternalMode = True
                    Case "/oldpresencemethod"
                        Root.NewPresenceMethod = False
                    Case "/showpresencefactors"
                        Root.ShowPresenceFactors = True
                    Case Else
                        lccPath = s
                End Select
            End If
        Next

        '**************************************************************************************************
        '                               Set program title based on the company
        '**************************************************************************************************
        Me.Text = Root.ProgramTitle & " " & Root.ProgramVersion
        ' Two ProgramCompany values force the interface language, replacing the stored setting
        ' before the form is translated.
        Select Case Root.ProgramCompany
            Case LCCclass.ProgramCompanies.GartetorNO
                Root.Language = "Norsk/Norwegian"
            Case LCCclass.ProgramCompanies.Retail
                Root.Language = "English (United Kingdom)"
        End Select

        TranslateForm(Root.Language)
        ' The saved size is applied first. Any stored state other than "Normal" opens maximized,
        ' which pairs with FormPrg_FormClosing saving bounds only in the normal state.
        Me.Width = Root.sizeX
        Me.Height = Root.sizeY
        If Root.prgWindowState <> "Normal" Then
            Me.WindowState = FormWindowState.Maximized
        End If

        ToolTipHelp.Active = Root.UsePopUpHelp

        ' A saved position of exactly 0,0 counts as no saved position, and the window is centred
        ' instead.
        If Root.posX = 0 And Root.posY = 0 Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = Root.posX
            Me.Top = Root.posY
        End If

        '**************************************************************************************************
        '                               Add recent projects to the menu
        '**************************************************************************************************

        For Each d As ToolStripItem In Root.SetRecentProjects
            ' When a recent item is clicked, its Tag is read as the project path in
            ' OpenRecentToolStripMenuItem_DropDownClosed.
            OpenRecentToolStripMenuItem.DropDownItems.Add(d)
        Next

        '**************************************************************************************************
        '                               Add currency to combobox
        '**************************************************************************************************

        'Add currencies to combobox
        For Each p As KeyValuePair(Of String, String) In Root.EnergyPrices
            ' Only the keys of the energy price table are listed; the values stay in Root.
            Me.ComboUnitCurrency.Items.Add(p.Key)
        Next

        '**************************************************************************************************
        '                       Set program and local company specific settings
        '**************************************************************************************************

        Select Case Root.ProgramCompany
            ' For these ProgramCompany values, the title set above is replaced by one without the
            ' version.
            Case LCCclass.ProgramCompanies.Retail
                Me.Text = Root.ProgramTitle
                Me.CreateLuminaireFromBrisavikDatabaseToolStripMenuItem.Text = "from Bellelio database"

            ' This value also sets the currency to NOK. It hides the database luminaire entry, the
            ' cooling-energy and wattage-per-area groups, and the ballast-change link.
            Case LCCclass.ProgramCompanies.GartetorNO
                Me.Text = Root.ProgramTitle
                Root.UnitCurrency = "NOK"
                Me.CreateLuminaireFromBrisavikDatabaseToolStripMenuItem.Visible = False
                Me.GroupBoxCoolingEnergy.Visible = False
                Me.GroupBoxWattagePerAreaAndVolume.Visible = False
                Me.LinkLabBallastChanges.Visible = False
        End Select

        ' Starts with the project-dependent controls in their no-project state. Each successful
        ' open, below and in the menu handlers, calls SetFormState(True).
        SetFormState(False)

        '**************************************************************************************************
        '                                   Open project
        '**************************************************************************************************
        OpenFileDialog1.InitialDirectory = Root.ProjectFolder
        ' All three file dialogs start in the configured project folder. setOpenSaveFolder is
        ' called with the chosen path after each later open or save.
        SaveFileDialog1.InitialDirectory = Root.ProjectFolder

        OpenFileDialogImage.InitialDirectory = Root.ProjectFolder

        If lccPath <> "" Then
            If System.IO.File.Exists(lccPath) = True Then
                ' A .lccl argument is a single luminaire file. A new project is created and the
                ' luminaire is loaded under a fresh solution node. The last node under that
                ' solution is then selected, which runs projTree_AfterSelect. Any other existing
                ' file is opened as a whole project.
                If lccPath.ToLower.EndsWith(".lccl") = True Then
                    newProject()
                    Dim newSolNode As TreeNode = projTree.Nodes(0).Nodes.Add(Root.Translate("New luminaire solution"))
                    Dim newSol As New LCCclass.Solution(Root, newSolNode)

                    If Root.LoadLuminaireFile(lccPath, newSolNode) = True Then
                        newSolNode.Expand()
                        projTree.SelectedNode = newSolNode.LastNode
                    Else
                        ErrorMessage.ShowDialog(Root.Translate("Could not load the selected luminaire."), "", True)
                    End If
                Else
                    ' On success the project's own node becomes the tree root and its path goes to
                    ' the recent list. On failure nothing is added and the form stays in its
                    ' no-project state.
                    Dim p As New LCCclass.Root.OpenProject(Root)
                    p.Open(lccPath)

                    If p.SuccessfulOpen = True Then
                        projTree.Nodes.Add(Root.Project.Node)
                        SetFormState(True)
                        setOpenSaveFolder(lccPath)
                        Root.AddRecentProject(OpenRecentToolStripMenuItem) = Root.Project.FilePath
                    End If
                End If
            Else
                MessageBox.Show(Root.Translate("Project file not found. Please select Open file in the File menu."), Root.ProgramTitleShort)
            End If
        End If

        '**************************************************************************************************
        '                       Update the company database where one is used
        '**************************************************************************************************
        Dim dbExists As Boolean = False
        ' GartetorNO never gets a company database, so dbExists stays False and the update check
        ' below is always off for it.
        If Root.ProgramCompany <> LCCclass.ProgramCompanies.GartetorNO Then
            ' initCompanyDB returns False only when a database folder cannot be created, and only
            ' that turns off the update check below.
            dbExists = initCompanyDB()
        End If

        '**************************************************************************************************
        '                                   Default form settings
        '**************************************************************************************************
        updater = New Updater(Root.ProgramCompany, Root.ProgramPath, Root.ProgramSharedPath, "http://lcc.example", True, Root.UpdatesMustBeConfirmed, UpdateInfoFileName)

        ' The update worker runs only when automatic checks are on and the company database
        ' folders exist. The Updater created just before is built in both cases.
        If Root.NewAutomaticUpdateCheck = True And dbExists = True Then
            BackgroundWorkerUpdater.RunWorkerAsync()
        Else
            ToolStripUpdateStatus.Text = Root.Translate("The update check is turned off.")
        End If

    End Sub

    ''' <summary>
    ''' Creates the shared db folder, the company database folder and its image folder in that
    ''' order, returning False at the first one that cannot be created. For the two ProgramCompany
    ''' values checked below, it then moves a db.txt and images left in the shared db folder into
    ''' the company folders. Last, it seeds or refreshes db.txt from the backup copy. Errors while
    ''' moving or copying files are swallowed, so from that point the function returns True.
    ''' </summary>
    Public Function initCompanyDB() As Boolean

        'Ensure database folders exist
        If Directory.Exists(Root.ProgramSharedPath & "\db") = False Then
            Try
                Directory.CreateDirectory(Root.ProgramSharedPath & "\db")
            Catch ex As Exception
                Return False
            End Try
        End If

        If Directory.Exists(Root.CompanyDBPath) = False Then
            Try
                Directory.CreateDirectory(Root.CompanyDBPath)
            Catch ex As Exception
                Return False
            End Try
        End If

        If Directory.Exists(Root.CompanyDBImagePath) = False Then
            Try
                Directory.CreateDirectory(Root.CompanyDBImagePath)
            Catch ex As Exception
                Return False
            End Try
        End If

        '2.3.2 - Change directory where database is stored
        If Root.ProgramCompany = LCCclass.ProgramCompanies.Indoor Or Root.ProgramCompany = LCCclass.ProgramCompanies.Retail Then
            ' File.Move throws if db.txt already exists at the target. That error is ignored, and
            ' both files stay where they are.
            If File.Exists(Root.ProgramSharedPath & "\db\db.txt") = True Then
                Try
                    File.Move(Root.ProgramSharedPath & "\db\db.txt", Root.CompanyDBPath & "\db.txt")
                Catch ex As Exception

                End Try
            End If
            If Directory.Exists(Root.ProgramSharedPath & "\db\images") = True Then
                ' Each image is moved by file name. An image that cannot be moved stays behind,
                ' and the following non-recursive Directory.Delete then fails on the non-empty
                ' folder, which is also ignored.
                For Each imgfile As String In Directory.GetFiles(Root.ProgramSharedPath & "\db\images")
                    Try
                        System.IO.File.Move(imgfile, Root.CompanyDBImagePath & "\" & Path.GetFileName(imgfile))
                    Catch ex As Exception

                    End Try
                Next
                Try
                    Directory.Delete(Root.ProgramSharedPath & "\db\images")
                Catch ex As Exception

                End Try
            End If
        End If

        'Copy first or new version of database
        If File.Exists(Root.CompanyDBPath & "\db.txt") = False Then
            ' With no working db.txt, the backup is copied in and DatabaseUpdateComplete is
            ' cleared. If the backup is also missing, nothing is created and True is still
            ' returned.
            If File.Exists(Root.CompanyDBBackupFilePath) = True Then
                Try
                    File.Copy(Root.CompanyDBBackupFilePath, Root.CompanyDBPath & "\db.txt", True)
                    Root.DatabaseUpdateComplete = False
                Catch ex As Exception

                End Try
            End If
        Else
            'Compare version and replace company database
            If File.Exists(Root.CompanyDBBackupFilePath) = True Then
                ' The backup replaces the working copy only when its version is strictly higher.
                ' For example, backup 2.4 against working 2.3 copies, while 2.4 against 2.4 keeps
                ' the working file. An unreadable version counts as 0.
                Dim installedVersion As Double = getFileVersion(Root.CompanyDBBackupFilePath)
                Dim companyDBVersion As Double = getFileVersion(Root.CompanyDBPath & "\db.txt")

                If installedVersion > companyDBVersion Then
                    Try
                        File.Copy(Root.CompanyDBBackupFilePath, Root.CompanyDBPath & "\db.txt", True)
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Reads every line and returns the number after the last line that starts with "Version:". It
    ''' returns 0 when no such line exists. The file must exist; both callers check this first.
    ''' </summary>
    Public Function getFileVersion(ByVal filePath As String) As Double
        Dim sr As New StreamReader(filePath)
        Dim returnv As Double = 0

        While sr.EndOfStream = False
            Dim row As String = sr.ReadLine
            If row.StartsWith("Version:") Then
                Dim vText = row.Remove(0, 8)
                ' The dot is swapped for Root.DecimalChar so the implicit String-to-Double
                ' conversion, which follows the current culture, can read it. With DecimalChar
                ' ",", "Version:2.4" becomes "2,4" and yields 2.4.
                vText = vText.Replace(".", Root.DecimalChar)
                Try
                    ' A value that won't convert ends the scan at once with 0, even if an earlier
                    ' line held a valid version.
                    returnv = vText
                Catch ex As Exception
                    sr.Close()
                    Return 0
                End Try
            End If
        End While
        sr.Close()
        Return returnv
    End Function

    ''' <summary>
    ''' Acts only after RecentProjFiles_DropDownItemClicked has recorded an item. Closing the menu
    ''' without a click leaves the flag False and does nothing, and the flag is reset at the end on
    ''' every path.
    ''' </summary>
    Private Sub OpenRecentToolStripMenuItem_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenRecentToolStripMenuItem.DropDownClosed

        If IsClickedDropDownItem = True Then
            Dim discardOk As Boolean = True
            ' Count is used as a Boolean, so any node in the tree means a project is open. If the
            ' user refuses to discard it, the whole open is skipped.
            If projTree.Nodes.Count Then
                discardOk = DiscardProject(Root.Project)
            End If

            If discardOk Then
                Dim recentProjectPath As String = ClickedDropDownItem.Tag
                ' The entry is removed before the existence check, so a path whose file is gone
                ' drops out of the menu. When the file exists, the path is added back whether or
                ' not the open succeeds.
                Root.RemoveRecentProject(OpenRecentToolStripMenuItem, recentProjectPath)

                If File.Exists(recentProjectPath) = True Then
                    'Open project
                    Dim p As New LCCclass.Root.OpenProject(Root)
                    p.Open(recentProjectPath)
                    Root.AddRecentProject(OpenRecentToolStripMenuItem) = recentProjectPath

                    If p.SuccessfulOpen = True Then
                        ' The old tree is cleared only after a successful open. Every tab control
                        ' then returns to its first page.
                        projTree.Nodes.Clear()
                        projTree.Nodes.Add(Root.Project.Node)

                        Dim project As LCCclass.Project = Root.Project
                        setOpenSaveFolder(Root.Project.FilePath)
                        SetFormState(True)
                        TabContProj.SelectedIndex = 0
                        TabControlContact.SelectedIndex = 0
                        TabContLuminaire.SelectedIndex = 0
                    End If
                Else
                    MessageBox.Show(Root.Translate("Project file not found. Please select Open file in the File menu."), Root.ProgramTitleShort)
                End If
            End If
        End If

        IsClickedDropDownItem = False
    End Sub

    Private Sub RecentProjFiles_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles OpenRecentToolStripMenuItem.DropDownItemClicked
        ' Only stores the click. Opening happens in the DropDownClosed handler once the menu has
        ' closed.
        IsClickedDropDownItem = True
        ClickedDropDownItem = e.ClickedItem
    End Sub

    Private Sub projTree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles projTree.AfterSelect

        ' Node level picks the view: 0 shows the project panel, 1 the solution panel and 2 the
        ' luminaire tabs. Each context menu is enabled only for its own level, and
        ' LoadValuesToForm then fills the view from the selected node.
        Dim activeView() As Boolean = {False, False, False}
        activeView(projTree.SelectedNode.Level) = True

        PanelProject.Visible = activeView(0)
        PanelSolution.Visible = activeView(1)
        TabContLuminaire.Visible = activeView(2)
        MenuProjTreeSolution.Enabled = activeView(1)
        MenuProjTreeLum.Enabled = activeView(2)
        LoadValuesToForm(projTree.SelectedNode)
    End Sub

    Private Sub BtnCreateSolution_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCreateSolution.Click
        ' New solutions always go under the root project node, whatever is selected. Expand runs
        ' on the node selected before the switch. Selecting the new node raises
        ' projTree_AfterSelect, so the solution panel is showing before its name box gets focus.
        Dim newSolNode As TreeNode = projTree.Nodes(0).Nodes.Add(Root.Translate("New luminaire solution"))
        Dim newSol As New LCCclass.Solution(Root, newSolNode)
        projTree.SelectedNode.Expand()
        projTree.SelectedNode = newSolNode
        TextSolutionName.Select()
    End Sub

    Private Sub MenuProjTreeProject_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MenuProjTreeProject.Opening
        ' Paste is offered only when the copied node is a solution (level 1), so
        ' PasteLuminaireSolutionToolStripMenuItem_Click can pass CopiedNode.Tag as solution data.
        If CopiedNode IsNot Nothing AndAlso CopiedNode.Level = 1 Then
            PasteLuminaireSolutionToolStripMenuItem.Enabled = True
        Else
            PasteLuminaireSolutionToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub CreateNewSolutionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewSolutionToolStripMenuItem.Click
        ' Same steps as BtnCreateSolution_Click, reached from the context menu.
        Dim newSolNode As TreeNode = projTree.Nodes(0).Nodes.Add(Root.Translate("New luminaire solution"))
        Dim newSol As New LCCclass.Solution(Root, newSolNode)
        projTree.SelectedNode.Expand()
        projTree.SelectedNode = newSolNode
        TextSolutionName.Select()
    End Sub

    Private Sub PasteLuminaireSolutionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteLuminaireSolutionToolStripMenuItem.Click
        ' The copy goes under the selected node and takes the copied node's text. The new Solution
        ' then takes its content from the copied node's Tag.
        Dim newSolNode As TreeNode = projTree.SelectedNode.Nodes.Add(CopiedNode.Text)
        Dim newSol As New LCCclass.Solution(Root, newSolNode)
        newSol.Paste(CopiedNode.Tag)
        projTree.SelectedNode = newSolNode
    End Sub

    Private Sub BtnCreateLuminaire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCreateLuminaire.Click

        ' The menu opens above the button, offset by its own height. If the button is wider, their
        ' left edges align; otherwise the x offset right-aligns them. For example, a 100-pixel
        ' button and a 160-pixel menu give x = -60.
        If BtnCreateLuminaire.Width > MenuCreateLuminaire.Width Then
            MenuCreateLuminaire.Show(BtnCreateLuminaire, 0, -MenuCreateLuminaire.Height)
        Else
            MenuCreateLuminaire.Show(BtnCreateLuminaire, BtnCreateLuminaire.Width - MenuCreateLuminaire.Width, -MenuCreateLuminaire.Height)
        End If

        MenuCreateLuminaire.Close()
        'Workaround fix for right alignment - The menu is opened at an incorrect position. It will be closed and reopened.
        If BtnCreateLuminaire.Width > MenuCreateLuminaire.Width Then
            MenuCreateLuminaire.Show(BtnCreateLuminaire, 0, -MenuCreateLuminaire.Height)
        Else
            MenuCreateLuminaire.Show(BtnCreateLuminaire, BtnCreateLuminaire.Width - MenuCreateLuminaire.Width, -MenuCreateLuminaire.Height)
        End If
    End Sub

    Private Sub CreateNewLumToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateNewLumToolStripMenuItem.Click
    End Sub

    Private Sub TextManufacturer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextManufacturer.KeyDown
        ' Each KeyDown handler passes the control itself and two neighbouring controls to
        ' MoveSelection, which handles moving between fields.
        MoveSelection(TextManufacturer, TabContLuminaire, TextLuminaireName, e)
    End Sub

    Private Sub TextLuminaireName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextLuminaireName.KeyDown
        MoveSelection(TextLuminaireName, TextManufacturer, TextArticleNo, e)
    End Sub

    Private Sub TextArticleNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextArticleNo.KeyDown
        MoveSelection(TextArticleNo, TextLuminaireName, CheckLightSourceCostIncluded, e)
    End Sub

    Private Sub CheckLightSourceCostIncluded_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckLightSourceCostIncluded.KeyDown
        MoveSelection(CheckLightSourceCostIncluded, TextArticleNo, TextLuminairePrice, e)
    End Sub

    Private Sub TextNumberOfLuminaires_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextNumberOfLuminaires.KeyDown
        MoveSelection(TextNumberOfLuminaires, TextMaterialLaberCost, TextMountingHeight, e)
    End Sub

    Private Sub FormPrg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A refused discard cancels the close. The update worker is still asked to stop and the
        ' settings are still saved below.
        If projTree.Nodes.Count Then
            If DiscardProject(projTree.Nodes(0).Tag) = False Then
                e.Cancel = True
            End If
        End If

        If BackgroundWorkerUpdater.IsBusy = True Then
            ' CancelAsync only requests cancellation; the worker must check for it itself.
            BackgroundWorkerUpdater.CancelAsync()
        End If

        ' Bounds are stored only in the normal state, so a maximized or minimized window keeps the
        ' last normal bounds for the next start, which FormPrg_Load restores.
        Root.prgWindowState = WindowState.ToString
        If WindowState = FormWindowState.Normal Then
            Root.posX = Left : Root.posY = Top : Root.sizeX = Width : Root.sizeY = Height
        End If
        Root.SaveSettingsToFile()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Dim discardOk As Boolean = True

        ' With an empty tree there is nothing to discard and the new project starts at once.
        ' Otherwise the user may keep the current project, and nothing more happens.
        If projTree.Nodes.Count Then
            discardOk = DiscardProject(projTree.Nodes(0).Tag)
        End If

        If discardOk Then
            newProject()
            TextProjName.Select()
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If projTree.Nodes.Count > 0 Then
            Dim project As LCCclass.Project = projTree.Nodes(0).Tag
            'Use "Save file as" always if saveAsDialogForced is true in the settings.xml file.
            If project.FilePath = "" Or Root.SaveAsDialogForced = True Then
                'Project have not been saved before
                If project.FilePath = "" Then
                    ' A first save suggests the project name with characters that are invalid in
                    ' file names removed. A forced dialog on an already saved project suggests its
                    ' full existing path.
                    SaveFileDialog1.FileName = Root.RemoveInvalidFileChars(project.ProjectName)
                Else
                    SaveFileDialog1.FileName = project.FilePath
                End If
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    project.FilePath = SaveFileDialog1.FileName
                    setOpenSaveFolder(project.FilePath)
                    ' Path and folder are set before Save, so the project writes to the chosen
                    ' file. Only dialog saves update the recent list; the plain save below does
                    ' not.
                    project.Save()
                    Root.AddRecentProject(OpenRecentToolStripMenuItem) = project.FilePath
                End If
            Else
                'Save project
                project.Save()
            End If
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        ' Expects a project node in the tree. For an unsaved project it suggests the text in the
        ' project-name box. For a saved one it suggests only the file name, leaving the folder to
        ' InitialDirectory.
        Dim project As LCCclass.Project = projTree.Nodes(0).Tag
        If project.FilePath = "" Then
            SaveFileDialog1.FileName = Me.TextProjName.Text
        Else
            SaveFileDialog1.FileName = Path.GetFileName(project.FilePath)
        End If

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            project.FilePath = SaveFileDialog1.FileName
            setOpenSaveFolder(project.FilePath)
            project.Save()
            Root.AddRecentProject(OpenRecentToolStripMenuItem) = project.FilePath
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim discardOk As Boolean = True

        If projTree.Nodes.Count Then
            discardOk = DiscardProject(Root.Project)
        End If

        If discardOk Then
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                Dim p As New LCCclass.Root.OpenProject(Root)
                p.Open(OpenFileDialog1.FileName)

                ' The old tree is replaced only after a successful open. The chosen path is then
                ' remembered for later dialogs and the recent list.
                If p.SuccessfulOpen = True Then
                    projTree.Nodes.Clear()
                    projTree.Nodes.Add(Root.Project.Node)

                    Dim project As LCCclass.Project = Root.Project

                    setOpenSaveFolder(Root.Project.FilePath)

                    SetFormState(True)
                    Root.AddRecentProject(OpenRecentToolStripMenuItem) = project.FilePath
                    TabContProj.SelectedIndex = 0
                    TabControlContact.SelectedIndex = 0
                    TabContLuminaire.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click

        ' Clears the tree and disables both context menus, since no node remains to raise
        ' projTree_AfterSelect. Restores the no-project title and marks the discarded project
        ' object as not saved.
        If DiscardProject(Root.Project) Then
            SetFormState(False)
            Me.Text = Root.ProgramTitle & " " & Root.ProgramVersion
            projTree.Nodes.Clear()
            MenuProjTreeLum.Enabled = False
            MenuProjTreeSolution.Enabled = False
            Root.Project.Saved = False
        End If

    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        FormOptions.ShowDialog()
    End Sub

    Private Sub TextUnitWattage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextUnitWattage.KeyDown
        MoveSelection(TextUnitWattage, TabContProj, ComboUnitCurrency, e)
    End Sub

    Private Sub TextAnualInterest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextAnualInterest.KeyDown
        MoveSelection(TextAnualInterest, TextDate, TextInflation, e)
    End Sub

    Private Sub TextInflation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextInflation.KeyDown
        MoveSelection(TextInflation, TextAnualInterest, TextCalculationPeriod, e)
    End Sub

    Private Sub TextCalculationPeriod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextCalculationPeriod.KeyDown
        MoveSelection(TextCalculationPeriod, TextInflation, TextEnergyCost, e)
    End Sub

    Private Sub TextEnergyCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextEnergyCost.KeyDown
        ' When the energy-price inflation box is disabled, it is skipped and the CO2 factor combo
        ' becomes the next field.
        If TextEnergyPriceInflation.Enabled = True Then
            MoveSelection(TextEnergyCost, TextCalculationPeriod, TextEnergyPriceInflation, e)
        Else
            MoveSelection(TextEnergyCost, TextCalculationPeriod, ComboCo2Factor, e)
        End If
    End Sub

    Private Sub TextLuminairePrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextLuminairePrice.KeyDown
        MoveSelection(TextLuminairePrice, CheckLightSourceCostIncluded, TextMaterialLaberCost, e)
    End Sub

    Private Sub TextLuminairePrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextLuminairePrice.Validating
        ' The selected node must be a luminaire node. The box is overwritten with the text held by
        ' the luminaire's Price object. e.Cancel is never set, so focus always moves on.
        Dim l As LCCclass.Luminaire = projTree.SelectedNode.Tag
        TextLuminairePrice.Text = l.Price.Text
    End Sub

    Private Sub TextControlEq_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextControlEq.KeyDown
        ' An invalid count, shown by its background colour, means no per-luminaire cost can be
        ' derived, so that field is skipped in favour of TextOtherCosts.
        If TextNumberOfLuminaires.BackColor = Root.ColorInvalid Then
            MoveSelection(TextControlEq, TabContLuminaire, TextOtherCosts, e)
        Else
            MoveSelection(TextControlEq, TabContLuminaire, TextControlEqPerLum, e)
        End If
    End Sub

    Private Sub TextControlEq_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextControlEq.Validating
        Dim l As LCCclass.Luminaire = projTree.SelectedNode.Tag
        ' Per-luminaire cost is the total divided by the number of luminaires, rounded to two
        ' decimals before formatting; 250 over 3 luminaires gives 83.33. An invalid cost clears
        ' the field, and a valid cost with an invalid count leaves it unchanged.
        TextControlEq.Text = l.ControlEquipmentCost.Text

        If l.ControlEquipmentCost.Valid = True Then
            If l.NumberOfLuminairesAsValue.Valid = True Then
                TextControlEqPerLum.Text = Root.AddDecimal(Math.Round(l.ControlEquipmentCost.ValueAsDouble / l.NumberOfLuminairesAsValue.ValueAsDouble, 2))
            End If
        Else
            TextControlEqPerLum.Text = ""
        End If
    End Sub

End Class
