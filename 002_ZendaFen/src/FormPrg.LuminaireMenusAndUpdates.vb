Partial Public Class FormPrg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces whatever was typed with the text held by the selected luminaire's BallastCost, so
    ''' on leaving the box it shows the stored value rather than raw input. This needs
    ''' projTree.SelectedNode.Tag to be a LCCclass.Luminaire; the other Validating handlers below
    ''' follow the same pattern.
    ''' </summary>
    Private Sub TextCostPerBallast_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextCostPerBallast.Validating
        Dim tmpLumObject As LCCclass.Luminaire = projTree.SelectedNode.Tag
        TextCostPerBallast.Text = tmpLumObject.BallastCost.Text
    End Sub

    Private Sub TextBallastReplacementCost_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBallastReplacementCost.Validating
        Dim tmpLumObject As LCCclass.Luminaire = projTree.SelectedNode.Tag
        TextBallastReplacementCost.Text = tmpLumObject.BallastReplacementCost.Text
    End Sub

    ''' <summary>
    ''' UsageFactor is assigned straight to Text, not through a .Text member as the neighbouring
    ''' handlers do, so its string form comes from the property itself.
    ''' </summary>
    Private Sub TextUsageFactor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextUsageFactor.Validating
        Dim tmpLumObject As LCCclass.Luminaire = projTree.SelectedNode.Tag
        TextUsageFactor.Text = tmpLumObject.UsageFactor
    End Sub

    Private Sub TextMaintenanceCost_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextMaintenanceCost.Validating
        Dim tmpLumObject As LCCclass.Luminaire = projTree.SelectedNode.Tag
        TextMaintenanceCost.Text = tmpLumObject.MaintenanceCost.text
    End Sub

    ''' <summary>
    ''' Runs only while the combo has focus, so changes made by code while focus is elsewhere never
    ''' prompt. CurVal holds the last currency handled here, so picking the same currency again does
    ''' nothing.
    ''' </summary>
    Private Sub ComboUnitCurrency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboUnitCurrency.SelectedIndexChanged
        If ComboUnitCurrency.Focused Then
            If CurVal <> ComboUnitCurrency.Text Then
                CurVal = ComboUnitCurrency.Text
                ' Energy price keys are looked up in upper case, so choosing "eur" reads the entry
                ' "EUR". A known currency offers to replace a differing price; an unknown one only
                ' reminds the user to check the price.
                If Root.EnergyPrices.ContainsKey(ComboUnitCurrency.Text.ToUpper) Then
                    If Root.EnergyPrices(ComboUnitCurrency.Text.ToUpper) <> TextEnergyCost.Text Then
                        If MessageBox.Show(Root.Translate("Would you like to change the energy price to the default value?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            TextEnergyCost.Text = Root.EnergyPrices(ComboUnitCurrency.Text.ToUpper)
                        End If
                    End If
                Else
                    MessageBox.Show(Root.Translate("Don’t forget to check the energy price of your project."), Root.ProgramTitleShort, MessageBoxButtons.OK)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each KeyDown handler passes the box that raised the event, followed by the control before it
    ''' and the control after it in this form's keyboard order. MoveSelection works out the move
    ''' from the key in e.
    ''' </summary>
    Private Sub TextLightSourceName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextLightSourceName.KeyDown
        MoveSelection(TextLightSourceName, BtnLightSourceGuide, TextNoLightSourcesPerLum, e)
    End Sub

    Private Sub TextParasiticPower_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextParasiticPower.KeyDown
        MoveSelection(TextParasiticPower, CheckBoxParasiticPower, TextTimeConnectedToPower, e)
    End Sub

    Private Sub TextTimeConnectedToPower_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextTimeConnectedToPower.KeyDown
        MoveSelection(TextTimeConnectedToPower, TextParasiticPower, CheckBoxBallastChanges, e)
    End Sub

    Private Sub ComboBoxBallastLifeTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxBallastLifeTimeWith10Reduction.KeyDown
        MoveSelection(ComboBoxBallastLifeTimeWith10Reduction, CheckBoxBallastChanges, TextCostPerBallast, e)
    End Sub

    Private Sub TextCostPerBallast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextCostPerBallast.KeyDown
        MoveSelection(TextCostPerBallast, ComboBoxBallastLifeTimeWith10Reduction, TextBallastReplacementCost, e)
    End Sub

    Private Sub TextBallastReplacementCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBallastReplacementCost.KeyDown
        MoveSelection(TextBallastReplacementCost, TextCostPerBallast, TabContLuminaire, e)
    End Sub

    Private Sub TextMountingHeight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextMountingHeight.KeyDown
        MoveSelection(TextMountingHeight, TextNumberOfLuminaires, TabContLuminaire, e)
    End Sub

    Private Sub TextEnergyPriceInflation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextEnergyPriceInflation.KeyDown
        MoveSelection(TextEnergyPriceInflation, TextEnergyCost, ComboCo2Factor, e)
    End Sub

    Private Sub TextRoomArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextRoomArea.KeyDown
        MoveSelection(TextRoomArea, CheckBoxWattagePerArea, CheckWattagePerVolume, e)
    End Sub

    Private Sub TextVolumeHeight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextVolumeHeight.KeyDown
        ' Both neighbour arguments are the same radio button, so moving either way from the volume
        ' height box lands on it.
        MoveSelection(TextVolumeHeight, RadioButtonSpecifyVolumeHeight, RadioButtonSpecifyVolumeHeight, e)
    End Sub

    ''' <summary>
    ''' The next target depends on the contact tab showing: index 0 goes to our reference name and
    ''' index 1 to your reference name. Any other index leaves the key unhandled.
    ''' </summary>
    Private Sub TabControlContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TabControlContact.KeyDown
        Select Case TabControlContact.SelectedIndex
            Case 0
                MoveSelection(TabControlContact, TabContProj, TextOurReferenceName, e)
            Case 1
                MoveSelection(TabControlContact, TabContProj, TextYourReferenceName, e)
        End Select
    End Sub

    Private Sub TextYourReferenceName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextYourReferenceName.KeyDown
        MoveSelection(TextYourReferenceName, TabControlContact, TextYourReferenceTelephone, e)
    End Sub

    Private Sub TextYourReferenceTelephone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextYourReferenceTelephone.KeyDown
        MoveSelection(TextYourReferenceTelephone, TextYourReferenceName, TextYourReferenceFax, e)
    End Sub

    Private Sub TextYourReferenceEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextYourReferenceEmail.KeyDown
        MoveSelection(TextYourReferenceEmail, TextYourReferenceTelephone, TextYourReferenceCompany1, e)
    End Sub

    Private Sub TextYourReferenceCompany1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextYourReferenceCompany1.KeyDown
        MoveSelection(TextYourReferenceCompany1, TextYourReferenceEmail, TextYourReferenceCompany2, e)
    End Sub

    Private Sub TextYourReferenceCompany2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextYourReferenceCompany2.KeyDown
        MoveSelection(TextYourReferenceCompany2, TextYourReferenceCompany1, TextYourReferenceAddress1, e)
    End Sub

    Private Sub TextYourReferenceAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextYourReferenceAddress1.KeyDown
        MoveSelection(TextYourReferenceAddress1, TextYourReferenceCompany2, TextYourReferenceAddress2, e)
    End Sub

    Private Sub TextYourReferenceAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextYourReferenceAddress2.KeyDown
        MoveSelection(TextYourReferenceAddress2, TextYourReferenceAddress1, BtnYourLoadImage, e)
    End Sub

    Private Sub TextYourReferenceFax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextYourReferenceFax.KeyDown
        MoveSelection(TextYourReferenceFax, TextYourReferenceTelephone, TextYourReferenceEmail, e)
    End Sub

    Private Sub LinkLabBallastChanges_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabBallastChanges.LinkClicked
        ' A translation that comes back equal to its bracketed key is taken to mean the language
        ' has no entry. In that case the user is offered the English document instead of opening
        ' the key text as an address.
        Dim tmpAdr As String = Root.Translate("[Read more about HF ballast]")
        If tmpAdr = "[Read more about HF ballast]" Then
            If MessageBox.Show(Root.Translate("The information is not available in the selected language. Would you like to read it in English?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Root.OpenWithDesktop("http://www.brisavik.example/products/technical-info/documents/BRISAVIK_HF-info_UK.pdf?s")
            End If
        Else
            Root.OpenWithDesktop(tmpAdr)
        End If
    End Sub
    ''' <summary>
    ''' Stores the current wattage unit and currency as program defaults. The form is not reloaded.
    ''' </summary>
    Private Sub BtnUnitSaveAsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUnitSaveAsDefault.Click
        Root.UnitWattage = TextUnitWattage.Text
        Root.UnitCurrency = ComboUnitCurrency.Text
    End Sub

    ''' <summary>
    ''' The recipient address also goes through Translate, so each language table can supply its own
    ''' feedback address.
    ''' </summary>
    Private Sub SendFeedbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendFeedbackToolStripMenuItem.Click
        'Opens default mail client and creates new mail draft
        Root.OpenWithDesktop("mailto:" & Root.Translate("lcc@brisavik.example"))
    End Sub
    ''' <summary>
    ''' The new node is added under the selected node and handed to the new Luminaire together with
    ''' Root. Selecting the node, showing the first luminaire tab and focusing the manufacturer box
    ''' then put the user straight into editing it.
    ''' </summary>
    Private Sub NewEmptyLuminaireToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewEmptyLuminaireToolStripMenuItem.Click
        Dim newNode As TreeNode
        newNode = projTree.SelectedNode.Nodes.Add(Root.Translate("New luminaire type"))
        Dim newLuminaire As New LCCclass.Luminaire(Root, newNode)
        projTree.SelectedNode = newNode
        TabContLuminaire.SelectedIndex = 0
        TextManufacturer.Select()
    End Sub

    ''' <summary>
    ''' The save dialog is pre-filled with the luminaire's FullName. Nothing is written unless the
    ''' user confirms with OK.
    ''' </summary>
    Private Sub SaveLuminaireTypeToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLuminaireTypeToFileToolStripMenuItem.Click
        Dim SelectedLuminaire As LCCclass.Luminaire = projTree.SelectedNode.Tag
        SaveFileDialogLuminaire.FileName = SelectedLuminaire.FullName
        If SaveFileDialogLuminaire.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SelectedLuminaire.SaveLuminaireFile(SaveFileDialogLuminaire.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Every file picked in the dialog is loaded under the selected node, in the order the dialog
    ''' returns them. Afterwards the node's last child, normally the last luminaire added, becomes
    ''' the selection.
    ''' </summary>
    Private Sub CreateLuminaireFromFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateLuminaireFromFileToolStripMenuItem.Click

        If OpenFileDialogLuminaire.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim CouldLoadLuminaire As Boolean = False
            For Each filePath As String In OpenFileDialogLuminaire.FileNames
                If Root.LoadLuminaireFile(filePath, projTree.SelectedNode) = True Then
                    CouldLoadLuminaire = True
                End If
            Next
            projTree.SelectedNode = projTree.SelectedNode.LastNode
        End If
    End Sub

    Private Sub CreateLuminaireFromBrisavikDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateLuminaireFromBrisavikDatabaseToolStripMenuItem.Click
        ' Opens the database viewer modally, so this handler returns only after that dialog
        ' closes.
        FormDBViewer.ShowDialog()
    End Sub

    '#############################################################################################################################################
    'Updater

    Class ProgressMessage
        ''' <summary>
        ''' Text shown in the status strip, and in the options form when it is open.
        ''' </summary>
        Public Message As String
        ''' <summary>
        ''' When True, ProgressChanged draws the message in red with a raised border.
        ''' </summary>
        Public HighLight As Boolean = False
        ''' <summary>
        ''' When True, ProgressChanged makes the manual download menu item visible.
        ''' </summary>
        Public ManuallyDownloadMenu As Boolean = False
        Public Sub New(ByVal SetMessage As String, ByVal SetHighLight As Boolean, Optional ByVal ShowManuallyDownloadMenu As Boolean = False)
            Message = SetMessage
            HighLight = SetHighLight
            ManuallyDownloadMenu = ShowManuallyDownloadMenu
        End Sub
    End Class

    ''' <summary>
    ''' Runs on the worker thread and talks to the UI only through ReportProgress(0,
    ''' ProgressMessage). A percentage of 0 hides the progress bar. It checks for a program update
    ''' first and only runs the database and image steps when the program is current. Most paths end
    ''' with the final report at the bottom, but the failure exits inside the installer branch leave
    ''' their own message as the last one.
    ''' </summary>
    Private Sub BackgroundWorkerDBUpdater_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerUpdater.DoWork
        Dim StatusText As String = Root.Translate("Program is up to date.")
        Dim DisplaySearchingText As Boolean
        Dim DisplaySearchingForDBUpdatesInstallText As Boolean = False
        Dim HighLightText As Boolean = False

        BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(Root.Translate("Searching for program updates..."), False))
        ' A False result from Updater for the running version is treated as a program update being
        ' available.
        If Updater(Root.ProgramVersion) = False Then
            SyncLock Updater
                Updater.UpdateStatus = Updater.UpdateStatusOptions.UpdateAvaliable
            End SyncLock
            DisplaySearchingForDBUpdatesInstallText = True
            ' With installation turned off, the update is only announced, highlighted. The Boolean
            ' result then makes RunWorkerCompleted show DialogUpdateAvailable.
            If Updater.InstallProgramUpdates = False Then
                StatusText = Root.Translate("A program update is available.")
                HighLightText = True
                BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(StatusText, HighLightText))
                ' RunWorkerCompleted then shows DialogUpdateAvailable; RunUpdate passes True when the user asked for the check.
                e.Result = CBool(e.Argument)
            Else
                ' When the server cannot be verified, the highlighted message also reveals the
                ' manual download item. Leaving here skips the final report, so this message stays
                ' on screen.
                If Not Updater.IsValidServer Then
                    StatusText = Root.Translate("An update is available, but the server could not be verified. Click here to continue.")
                    HighLightText = True
                    BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(StatusText, HighLightText, True))
                    Exit Sub
                End If
                StatusText = Root.Translate("Downloading update installer...")
                BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(StatusText, False))
                ' The download gets the worker so it can report its own progress. An array of
                ' length 0 or 1 is treated as a failed download.
                Dim buff As Byte() = Updater.Download(Updater.PublicUpdaterURL, BackgroundWorkerUpdater)
                If buff.Length > 1 Then
                    Try
                        ' Any write failure reports the download failure and stops before the
                        ' installer could be started from a partial file.
                        System.IO.File.WriteAllBytes(Updater.LocalUpdaterPath, buff)
                    Catch ex As Exception
                        StatusText = Root.Translate("The updater could not be downloaded.")
                        BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(StatusText, False))
                        Exit Sub
                    End Try
                Else
                    StatusText = Root.Translate("The updater could not be downloaded.")
                    BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(StatusText, False))
                    Exit Sub
                End If
                StatusText = Root.Translate("The program is being updated in background.")
                BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(StatusText, False))
                ' The file is checked again before launch; if it is missing, only the status text
                ' changes and the final report shows it.
                If System.IO.File.Exists(Updater.LocalUpdaterPath) Then
                    ' Builds the installer arguments. For example, with language "en", program
                    ' path C:\LCC and version 3, the string becomes /silentmode plus the info file
                    ' name, an optional company flag, then /language:"en" /lccprogrampath:"C:\LCC"
                    ' /programversion:3. The quotes keep paths with spaces as single arguments.
                    Dim strParameters As String = "/silentmode " & UpdateInfoFileName & " "
                    Select Case Root.ProgramCompany
                        Case LCCclass.ProgramCompanies.Retail
                            strParameters &= " /retail"
                        Case LCCclass.ProgramCompanies.Bellelio
                            strParameters &= " /bellelio"
                        Case LCCclass.ProgramCompanies.GartetorNO
                            strParameters &= " /gartetorno"
                    End Select
                    strParameters &= " /language:""" & Root.Language & """"
                    strParameters &= " /lccprogrampath:""" & Root.ProgramPath & """"
                    strParameters &= " /programversion:" & Root.ProgramVersion
                    ' In debug mode /debug is added and the full command line is shown first. The
                    ' updater starts only if the user answers Yes.
                    If Root.DebugMode Then
                        strParameters &= " /debug"
                        If MessageBox.Show("Run updater with following parameters?" & vbNewLine & Updater.LocalUpdaterPath & vbNewLine & "Arguments: " & strParameters, Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            Process.Start(Updater.LocalUpdaterPath, strParameters)
                        End If
                    Else
                        ' The updater is started and this process does not wait for it.
                        Process.Start(Updater.LocalUpdaterPath, strParameters)
                    End If
                    DisplaySearchingForDBUpdatesInstallText = True
                Else
                    StatusText = Root.Translate("Brisavik LCC Updater could not be found.")
                End If
            End If
        Else
            ' Reached when the program is current. DisplaySearchingText stays True unless a
            ' database update is found, and at the end that turns the status into "Program is up
            ' to date."
            DisplaySearchingText = True
            StatusText = Root.Translate("Searching for program updates...") & " (*)"
            BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(StatusText, False))

            '#############################################################################################################################################
            'Database Update            
            If Root.ProgramCompany <> LCCclass.ProgramCompanies.GartetorNO Then
                ' The whole database and image section runs only when the program company is not
                ' the value excluded in the condition above. For that company the status therefore
                ' ends as "Program is up to date."
                BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(Root.Translate("Searching for database updates..."), False))
                ' Clearing DisplaySearchingText here keeps the database message that follows from
                ' being overwritten by "up to date" at the end.
                If Updater.DBIsUpToDate = False Then
                    DisplaySearchingText = False
                    Updater.UpdateStatus = Updater.UpdateStatusOptions.UpdateAvaliable
                    ' When updates must be confirmed, the new database version is only announced,
                    ' highlighted. Otherwise it is installed now.
                    If Updater.UpdatesMustBeConfirmed Then
                        StatusText = Root.Translate("A database update is available.") & " " & Root.Translate("Version") & ": " & Updater.DBVersionAsString
                        HighLightText = True
                    Else
                        BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(Root.Translate("Updating database..."), False))
                        If Updater.UpdateDBPublic() = True Then
                            StatusText = Root.Translate("Database is updated.")
                            ' Resetting the status to NotChecked after a successful install stops
                            ' the menu and the options form from offering "Install updates" again.
                            Updater.UpdateStatus = Updater.UpdateStatusOptions.NotChecked
                            SyncLock Root
                                ' Clearing DatabaseUpdateComplete makes the image check below run
                                ' against the freshly installed database.
                                Root.DatabaseUpdateComplete = False
                            End SyncLock
                        Else
                            StatusText = Root.Translate("The database could not be updated.")
                        End If
                    End If
                End If


                '##############################################################################################################################################################################
                'Maximum update
                If Updater.DoMaximumUpdate And Not Root.DatabaseUpdateComplete And System.IO.File.Exists(Updater.LocalDBFilePath) Then
                    ' This block runs only when DoMaximumUpdate is set, the last image pass was
                    ' not recorded as complete and the local database file exists. It refreshes
                    ' the image list, downloads images and, only if that succeeds, removes unused
                    ' ones.
                    Dim ImageUpdateComplete As Boolean = False
                    BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(Root.Translate("Checking database data..."), False))
                    Updater.UpdateDBImageList()

                    ImageUpdateComplete = Updater.UpdateDBImages(BackgroundWorkerUpdater)

                    If ImageUpdateComplete Then
                        BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(Root.Translate("Cleaning database data..."), False))
                        ImageUpdateComplete = Updater.RemoveUnusedDBImages(BackgroundWorkerUpdater)
                    End If
                    ' A fully successful pass is recorded, so later runs skip this block. Any
                    ' failure leaves the flag False, so the next run tries again.
                    Root.DatabaseUpdateComplete = ImageUpdateComplete
                End If
            End If
            '#############################################################################################################################################

            If DisplaySearchingText Then
                StatusText = Root.Translate("Program is up to date.")
            End If

        End If
        ' HighLightText is True only on the announce-only paths, so plain status messages are
        ' drawn in black.
        BackgroundWorkerUpdater.ReportProgress(0, New ProgressMessage(StatusText, HighLightText))
    End Sub

    ''' <summary>
    ''' Runs on the UI thread for each ReportProgress call, including calls made by the Updater
    ''' methods that receive the worker.
    ''' </summary>
    Private Sub BackgroundWorkerDBUpdater_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerUpdater.ProgressChanged
        ' Once cancellation is pending, progress reports no longer change the UI.
        If BackgroundWorkerUpdater.CancellationPending Then
            Exit Sub
        End If

        ' Reports without a ProgressMessage leave the text alone and only affect the progress bar
        ' below.
        If Not Object.Equals(e.UserState, Nothing) Then
            Dim ProgressMsg As ProgressMessage = e.UserState
            ToolStripUpdateStatus.Text = ProgressMsg.Message
            If ProgressMsg.HighLight Then
                ToolStripUpdateStatus.ForeColor = Drawing.Color.Red
                ToolStripUpdateStatus.BorderStyle = Border3DStyle.Raised
            Else
                ToolStripUpdateStatus.ForeColor = Drawing.Color.Black
                ToolStripUpdateStatus.BorderStyle = Border3DStyle.Flat
            End If
            ' The options form mirrors the message and its colour only while it is visible. It is
            ' not refreshed later if it opens afterwards.
            If FormOptions.Visible Then
                FormOptions.LabUpdateStatus.Text = ProgressMsg.Message
                FormOptions.LabUpdateStatus.ForeColor = ToolStripUpdateStatus.ForeColor
            End If
            ' This handler only reveals the manual download item; it never hides it again.
            If ProgressMsg.ManuallyDownloadMenu Then
                ToolStripMenuItemOpenManualUpdate.Visible = True
            End If
        End If
        ' The bar value is set only for 1 to 99, and the bar is visible for any value above 0. For
        ' example, 40 sets and shows the bar, 100 shows it without changing its value, and 0 hides
        ' it.
        If (e.ProgressPercentage > 0) And (e.ProgressPercentage < 100) Then
            ToolStripProgressBarUpdate.Value = e.ProgressPercentage
        End If
        ToolStripProgressBarUpdate.Visible = e.ProgressPercentage > 0
    End Sub

    Private Sub BackgroundWorkerDBUpdater_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerUpdater.RunWorkerCompleted
        ' Retitles the options button when the worker left an update marked as available.
        If FormOptions.Visible And Updater.UpdateStatus = Updater.UpdateStatusOptions.UpdateAvaliable Then
            FormOptions.BtnCheckForUpdates.Text = Root.Translate("Install updates")
        End If
        ' e.Result is a Boolean only on the announce-only program update path, so the dialog
        ' appears only there. AndAlso matters here: reading Result after DoWork has thrown raises
        ' an exception, so Error is tested first.
        If e.Error Is Nothing AndAlso TypeOf e.Result Is Boolean Then
            DialogUpdateAvailable.UserStarted = e.Result
            DialogUpdateAvailable.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The My database submenu is rebuilt only when LastMyDatabaseUpdate is more than five seconds
    ''' in the past.
    ''' </summary>
    Private Sub MenuCreateLuminaire_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MenuCreateLuminaire.Opening
        If LastMyDatabaseUpdate.AddSeconds(5) < Now() Then
            Dim MyDatabaseItem As New LCCclass.Root.MyDatabaseItem(Root.MyDatabasePath, Root)
            CreateLuminaireFromMyDatabaseToolStripMenuItem.DropDownItems.Clear()
            ' The items are copied to an array first, because adding a ToolStripItem to another
            ' menu takes it out of its old owner. Doing that would change the collection while it
            ' is being enumerated.
            For Each Item As ToolStripItem In MyDatabaseItem.Item.DropDownItems.Cast(Of ToolStripItem).ToArray
                CreateLuminaireFromMyDatabaseToolStripMenuItem.DropDownItems.Add(Item)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The target file is MyDatabasePath\FullName.lccl; a luminaire named "Panel 60" becomes "Panel
    ''' 60.lccl". An existing file is overwritten only after the user agrees.
    ''' </summary>
    Private Sub SaveLuminaireTypeToMyDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLuminaireTypeToMyDatabaseToolStripMenuItem.Click
        Dim SelectedLuminaireObject As LCCclass.Luminaire = projTree.SelectedNode.Tag
        'Writes the file to the database if the file doesn't exist. Otherwise asks if the user wants to overwrite the existing luminaire

        If IO.File.Exists(Root.MyDatabasePath & "\" & SelectedLuminaireObject.FullName & ".lccl") Then
            If MessageBox.Show(Root.Translate("The luminaire does already exist in My luminaires. Would you like to overwrite it?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Try
            ' The folder is created when it is missing. Any exception from creating it or from
            ' writing the file ends in the same message.
            If IO.Directory.Exists(Root.MyDatabasePath) = False Then
                IO.Directory.CreateDirectory(Root.MyDatabasePath)
            End If
            SelectedLuminaireObject.SaveLuminaireFile(Root.MyDatabasePath & "\" & SelectedLuminaireObject.FullName & ".lccl")
        Catch ex As Exception
            MessageBox.Show(Root.Translate("Could not save the luminaire in the database."), Root.ProgramTitleShort)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Items are told apart by Name. "EditDatabase" opens the folder and "Luminaire" items carry
    ''' their file path in Tag; items with any other name are ignored.
    ''' </summary>
    Private Sub CreateLuminaireFromMyDatabaseToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CreateLuminaireFromMyDatabaseToolStripMenuItem.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "EditDatabase"
                'Opens the folder. If the folder is deleted, then it will be created
                If IO.Directory.Exists(Root.MyDatabasePath) = True Then
                    Root.OpenWithDesktop(Root.MyDatabasePath)
                Else
                    ' A folder that has been deleted is recreated before it is opened. If creation
                    ' fails, a permission error is shown.
                    Try
                        IO.Directory.CreateDirectory(Root.MyDatabasePath)
                        Root.OpenWithDesktop(Root.MyDatabasePath)
                    Catch ex As Exception
                        ErrorMessage.ShowDialog(Root.Translate("The database folder could not be created."), Root.Translate("File write permission error."), True)
                        Exit Sub
                    End Try
                End If
            Case "Luminaire"
                Dim LoadingError As Boolean = False
                ' A missing Tag or a file that no longer exists counts as a loading error. The
                ' stale entry is then dropped from the submenu so it cannot be clicked again.
                If Not Object.Equals(e.ClickedItem.Tag, Nothing) Then
                    Dim LuminaireFilePath As String = e.ClickedItem.Tag
                    If IO.File.Exists(LuminaireFilePath) Then
                        ' The result of LoadLuminaireFile is not checked, so a file that exists
                        ' but fails to load is not removed from the menu.
                        Root.LoadLuminaireFile(e.ClickedItem.Tag, projTree.SelectedNode)
                        projTree.SelectedNode = projTree.SelectedNode.LastNode 'Sets the selected node to the last tree node
                    Else
                        LoadingError = True
                    End If
                Else
                    LoadingError = True
                End If
                If LoadingError Then
                    MessageBox.Show(Root.Translate("Could not load the selected luminaire."), Root.ProgramTitleShort)
                    CreateLuminaireFromMyDatabaseToolStripMenuItem.DropDownItems.Remove(e.ClickedItem)
                End If

        End Select
    End Sub

    '#############################################################################################################################################
    'Updates

    Private Sub ToolStripUpdateStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripUpdateStatus.Click
        ' The negative y offset of the menu height places the menu above the status strip, and the
        ' x offset lines it up after the open-file label. The second Show reads the height after
        ' the menu has been laid out once by the first Show.
        MenuStripUpdates.Show(StatusStrip1, ToolStripStatusLabOpenFile.Width, -MenuStripUpdates.Height)
        MenuStripUpdates.Close()
        MenuStripUpdates.Show(StatusStrip1, ToolStripStatusLabOpenFile.Width, -MenuStripUpdates.Height)
    End Sub
    Private Sub MenuStripUpdates_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MenuStripUpdates.Opening
        ' The check marks are synced from Root each time the menu opens.
        AutomaticUpdateCheckToolStripMenuItem.Checked = Root.NewAutomaticUpdateCheck
        UpdatesMustBeConfirmedToolStripMenuItem.Checked = Root.UpdatesMustBeConfirmed
        ' The item text is reset to its translated default first, then replaced with "Install
        ' updates" when an update is known to be available. Updater may be Nothing before the
        ' first check.
        setLangVal(CheckForUpdatesToolStripMenuItem, False)
        If Not Object.Equals(Updater, Nothing) Then
            If Updater.UpdateStatus = Updater.UpdateStatusOptions.UpdateAvaliable Then
                CheckForUpdatesToolStripMenuItem.Text = Root.Translate("Install updates")
            End If
        End If
    End Sub

    Private Sub AutomaticUpdateCheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutomaticUpdateCheckToolStripMenuItem.Click
        ' Copies the item's current check state into Root's automatic check setting.
        Root.NewAutomaticUpdateCheck = AutomaticUpdateCheckToolStripMenuItem.Checked
    End Sub

    Private Sub UpdatesMustBeConfirmedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatesMustBeConfirmedToolStripMenuItem.Click
        Root.UpdatesMustBeConfirmed = UpdatesMustBeConfirmedToolStripMenuItem.Checked
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        RunUpdate()
    End Sub

    ''' <summary>
    ''' Does nothing while the worker is busy. When an update is already known, the next run
    ''' installs it without confirmation; otherwise Root's confirmation setting decides whether
    ''' updates are installed or only announced.
    ''' </summary>
    Public Function RunUpdate() As Boolean
        If BackgroundWorkerUpdater.IsBusy = False Then
            If Updater.UpdateStatus = Updater.UpdateStatusOptions.UpdateAvaliable Then
                Updater.UpdatesMustBeConfirmed = False
                Updater.InstallProgramUpdates = True
            Else
                Updater.UpdatesMustBeConfirmed = Root.UpdatesMustBeConfirmed
                Updater.InstallProgramUpdates = Not Root.UpdatesMustBeConfirmed
            End If
            ' The True argument reaches DoWork as e.Argument and ends up as
            ' DialogUpdateAvailable.UserStarted.
            BackgroundWorkerUpdater.RunWorkerAsync(True)
        End If
    End Function

    Private Sub CheckBoxCoolingEnergy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCoolingEnergy.CheckedChanged
        ' The project is written only while Root.SaveValues is set; the controls are enabled to
        ' match the box either way. Reloading the form from the selected node then refreshes the
        ' values shown.
        If Root.SaveValues Then
            Root.Project.CoolingEnergyEnabled = CheckBoxCoolingEnergy.Checked
        End If
        LabTimeReduction.Enabled = CheckBoxCoolingEnergy.Checked
        LabTimeReductionUnit.Enabled = CheckBoxCoolingEnergy.Checked
        TextCoolingSystemUsageFactor.Enabled = CheckBoxCoolingEnergy.Checked
        LabCoolingEfficiency.Enabled = CheckBoxCoolingEnergy.Checked
        ComboBoxCoolingEfficiency.Enabled = CheckBoxCoolingEnergy.Checked
        LabCoolingEfficiencyDesc.Enabled = CheckBoxCoolingEnergy.Checked
        LabCoolingEfficiencyUnitA.Enabled = CheckBoxCoolingEnergy.Checked
        LabCoolingEfficiencyUnitB.Enabled = CheckBoxCoolingEnergy.Checked
        LabCoolingEfficiencyUnitC.Enabled = CheckBoxCoolingEnergy.Checked
        LabCoolingEfficiencyUnitD.Enabled = CheckBoxCoolingEnergy.Checked
        LoadValuesToForm(projTree.SelectedNode)
    End Sub

    Private Sub TextTimeReduction_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCoolingSystemUsageFactor.TextChanged
        ' Values are saved only while cooling energy is enabled, so edits to the disabled boxes
        ' never reach the project.
        If CheckBoxCoolingEnergy.Checked Then
            SaveValue(Root.Project.CoolingCoolingSystemUsageFactor, TextCoolingSystemUsageFactor)
        End If
    End Sub

    Private Sub TextTimeReduction_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextCoolingSystemUsageFactor.Validating
        TextCoolingSystemUsageFactor.Text = Root.Project.CoolingCoolingSystemUsageFactor.Text
    End Sub

    Private Sub ComboBoxCoolingEfficiency_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxCoolingEfficiency.TextChanged
        If CheckBoxCoolingEnergy.Checked Then
            SaveValue(Root.Project.CoolingEfficiency, ComboBoxCoolingEfficiency)
        End If
    End Sub

    ''' <summary>
    ''' After validation the combo shows the text stored in the project's CoolingEfficiency.
    ''' </summary>
    Private Sub ComboBoxCoolingEfficiency_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCoolingEfficiency.Validated
        ComboBoxCoolingEfficiency.Text = Root.Project.CoolingEfficiency.Text
    End Sub
    Private Sub TextTimeReduction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextCoolingSystemUsageFactor.KeyDown
        MoveSelection(TextCoolingSystemUsageFactor, CheckBoxCoolingEnergy, ComboBoxCoolingEfficiency, e)
    End Sub
    Private Sub ComboBoxCoolingEfficiency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxCoolingEfficiency.KeyDown
        MoveSelection(ComboBoxCoolingEfficiency, TextCoolingSystemUsageFactor, CheckBoxWattagePerArea, e)
    End Sub

    Private Sub projTree_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles projTree.KeyUp
        If e.KeyCode = Keys.Delete Then
            RemoveTreeNode(projTree.SelectedNode)
        End If
    End Sub

    Private Sub LabCoolingEfficiencyUnitA_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabCoolingEfficiencyUnitA.SizeChanged
        ' Each unit label starts a few pixels before the previous one ends (4, 3 and 4), so the
        ' four labels read as one continuous unit and follow A when its width changes.
        LabCoolingEfficiencyUnitB.Left = LabCoolingEfficiencyUnitA.Right - 4
        LabCoolingEfficiencyUnitC.Left = LabCoolingEfficiencyUnitB.Right - 3
        LabCoolingEfficiencyUnitD.Left = LabCoolingEfficiencyUnitC.Right - 4
    End Sub

    ''' <summary>
    ''' Setting Text here also raises TextChanged, so the cleaned value is what gets saved to the
    ''' project.
    ''' </summary>
    Private Sub ComboBoxCoolingEfficiency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxCoolingEfficiency.SelectedIndexChanged
        'REMOVES THE LETTERS FROM THE ENTERED TEXT
        ComboBoxCoolingEfficiency.Text = removeLetters(ComboBoxCoolingEfficiency.Text)
    End Sub

    Private Sub ToolStripMenuItemOpenManualUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemOpenManualUpdate.Click
        ' The download page address comes from the translation table, so each language can point
        ' to its own page.
        Root.OpenWithDesktop(Root.Translate("[downloadpage]"))
    End Sub

    Private Sub CheckLightSourceIncluded_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckLightSourceCostIncluded.CheckedChanged
        ' The label's Tag holds the untranslated caption, which setLangVal translates into the
        ' label.
        If CheckLightSourceCostIncluded.Checked Then
            LabLuminairePrice.Tag = "Luminaire cost (á) (incl. light source)"
        Else
            LabLuminairePrice.Tag = "Luminaire cost (á) (excl. light source)"
        End If
        setLangVal(LabLuminairePrice, False)

        ' The selected node must hold a Luminaire even when SaveValues is off, because the cast
        ' happens before that check.
        Dim SelectedLuminaire As LCCclass.Luminaire = projTree.SelectedNode.Tag
        If Root.SaveValues Then
            SelectedLuminaire.LightSourceIncluded = CheckLightSourceCostIncluded.Checked
        End If
    End Sub
End Class
