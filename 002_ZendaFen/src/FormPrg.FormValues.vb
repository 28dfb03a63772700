' Moves values between the project model and the form's controls, and handles project-level
' actions such as starting a new project, asking whether to save, and removing tree nodes. A tree
' node's level picks what is shown: level 0 is the project in Root.Project, level 1 a Solution in
' the node's Tag, and level 2 a Luminaire in the node's Tag. LoadValue and SaveValue copy a
' Value's text into or out of a control and colour the control as valid, invalid or inactive. The
' shared flag Root.SaveValues is cleared while controls are being filled, so SaveValue does not
' write that text back into the model. Other helpers enable or hide the editing area, move focus
' on arrow and Enter keys, and strip non-numeric text from input.
Partial Public Class FormPrg
    Inherits System.Windows.Forms.Form

    Public Function LoadValuesToForm(ByVal Node As TreeNode) As Boolean
        ' SaveValue only copies control text into the model while Root.SaveValues is True, so
        ' clearing it here stops any SaveValue call made while the controls are being filled. The
        ' flag is set back at the end, and nodes of any other level load nothing.
        Root.SaveValues = False
        Select Case Node.Level
            Case 0  'project level
                Dim Project As LCCclass.Project = Root.Project

                TextProjName.Text = Project.ProjectName
                Dim saved As Boolean = Project.Saved
                'project creation date
                TextDate.Text = Project.CreationDate.Text
                'at calcuation start check if annual interest and inflation is valid and whether energy price inflation replaces inflation
                LoadValue(TextAnualInterest, Project.AnnualInterest, True)
                LoadValue(TextInflation, Project.Inflation, True)
                ' Interest and inflation share one validity flag, so both fields get the same
                ' colour. This replaces the colour that LoadValue just gave each field from its
                ' own Valid.
                If Root.Project.AnnualInterestAndInflationValid = True Then
                    TextAnualInterest.BackColor = Root.ColorValid
                    TextInflation.BackColor = Root.ColorValid
                Else
                    TextAnualInterest.BackColor = Root.ColorInvalid
                    TextInflation.BackColor = Root.ColorInvalid
                End If

                LoadValue(TextCalculationPeriod, Project.CalculationPeriod, True)
                LoadValue(TextEnergyCost, Project.EnergyCost, True)
                CheckBoxEnergyPriceInflation.Checked = Project.EnergyPriceInflationEnabled
                ' When energy price inflation is off, the field shows the general inflation
                ' instead. Passing the disabled flag greys it as inactive.
                If CheckBoxEnergyPriceInflation.Checked Then
                    LoadValue(TextEnergyPriceInflation, Project.EnergyPriceInflationAsValue, Project.EnergyPriceInflationEnabled)
                Else
                    LoadValue(TextEnergyPriceInflation, Project.Inflation, Project.EnergyPriceInflationEnabled)
                End If


                ' LoadValue is late bound, so it works on a ComboBox as well as a TextBox. It only
                ' needs Text and BackColor.
                LoadValue(ComboCo2Factor, Project.Co2Factor, True)
                CheckBoxCoolingEnergy.Checked = Project.CoolingEnergyEnabled
                ' Disabled cooling fields still get their text loaded. Only their colour becomes
                ' inactive.
                LoadValue(TextCoolingSystemUsageFactor, Project.CoolingCoolingSystemUsageFactor, Project.CoolingEnergyEnabled)
                LoadValue(ComboBoxCoolingEfficiency, Project.CoolingEfficiency, Project.CoolingEnergyEnabled)
                CheckBoxWattagePerArea.Checked = Project.WattagePerAreaEnabled
                LoadValue(TextRoomArea, Project.RoomArea, Project.WattagePerAreaEnabled)
                CheckWattagePerVolume.Checked = Project.WattagePerVolumeEnabled
                RadioButtonSpecifyVolumeHeight.Checked = Project.WattagePerVolumeHeightEnabled
                ' Whether the height field is active depends on Project.SpecifyHeightUsed, not on
                ' the radio button that was just set.
                LoadValue(TextVolumeHeight, Project.WattagePerVolumeHeight, Project.SpecifyHeightUsed)
                Project.UpdateLuminairesMountingHeght()

                ' The contact and note fields are plain text, copied with no validity colouring.
                TextOurReferenceName.Text = Project.OurReferenceName.Text
                TextOurReferenceTelephone.Text = Project.OurReferenceTelephone.Text
                TextOurReferenceFax.Text = Project.OurReferenceFax.Text
                TextOurReferenceEmail.Text = Project.OurReferenceEmail.Text
                TextOurReferenceCompany1.Text = Project.OurReferenceCompany1.Text
                TextOurReferenceCompany2.Text = Project.OurReferenceCompany2.Text
                TextOurReferenceAddress1.Text = Project.OurReferenceAddress1.Text
                TextOurReferenceAddress2.Text = Project.OurReferenceAddress2.Text
                PictureBoxOurLogo.BackgroundImage = Project.OurLogo
                TextYourReferenceName.Text = Project.YourReferenceName.Text
                TextYourReferenceTelephone.Text = Project.YourReferenceTelephone.Text
                TextYourReferenceFax.Text = Project.YourReferenceFax.Text
                TextYourReferenceEmail.Text = Project.YourReferenceEmail.Text
                TextYourReferenceCompany1.Text = Project.YourReferenceCompany1.Text
                TextYourReferenceCompany2.Text = Project.YourReferenceCompany2.Text
                TextYourReferenceAddress1.Text = Project.YourReferenceAddress1.Text
                TextYourReferenceAddress2.Text = Project.YourReferenceAddress2.Text
                PictureBoxYourLogo.BackgroundImage = Project.YourLogo
                TextNotes.Text = Project.Notes.Text
                TextUnitWattage.Text = Project.UnitWattage.Text
                ComboUnitCurrency.Text = Project.UnitCurrency.Text
            Case 1
                ' The cast throws InvalidCastException if the level-1 Tag does not hold a
                ' Solution.
                Dim Solution As LCCclass.Solution = CType(Node.Tag, LCCclass.Solution)

                TextSolutionName.Text = Solution.Name
                CheckExistingSolution.Checked = Solution.Existing
                CheckBoxIncluded.Checked = Solution.Included
                TextSolNotes.Text = Solution.Notes

            Case 2
                Dim luminaire As LCCclass.Luminaire = CType(Node.Tag, LCCclass.Luminaire)

                TextManufacturer.Text = luminaire.Manufacturer
                TextLuminaireName.Text = luminaire.Name
                TextArticleNo.Text = luminaire.ArticleNumber
                CheckLightSourceCostIncluded.Checked = luminaire.LightSourceIncluded
                LoadValue(TextLuminairePrice, luminaire.Price, True)
                LoadValue(TextMaterialLaberCost, luminaire.MaterialLaberCost, True)

                LoadValue(TextNumberOfLuminaires, luminaire.NumberOfLuminairesAsValue, True)
                LoadValue(TextMountingHeight, luminaire.MountingHeightAsValue, True)
                TextLightSourceName.Text = luminaire.LightSourceName.Text
                LoadValue(TextNoLightSourcesPerLum, luminaire.NumberOfLightSources, True)
                LoadValue(TextTotalLoad, luminaire.TotalLoad, True)

                LoadValue(TextLampLifeTime, luminaire.LightSourceLifeTime, True)
                LoadValue(TextLightSourcePrice, luminaire.LightSourcePrice, True)
                LoadValue(TextReplacementCost, luminaire.LightSourceReplacementCost, True)

                CheckBoxParasiticPower.Checked = luminaire.ParasiticPowerEnabled
                LoadValue(TextParasiticPower, luminaire.ParasiticPower, luminaire.ParasiticPowerEnabled)
                LoadValue(TextTimeConnectedToPower, luminaire.TimeConnectedToPower, luminaire.ParasiticPowerEnabled)
                If luminaire.ParasiticPowerEnabled Then
                    ' The connection time has its own validity flag, which replaces LoadValue's
                    ' colour. This is only done when the field is enabled, so a disabled field
                    ' stays grey.
                    TextTimeConnectedToPower.BackColor = Root.GetValidColor(luminaire.TimeConnectedToPowerValid)
                End If

                CheckBoxBallastChanges.Checked = luminaire.BallastChangesEnabled
                LoadValue(ComboBoxBallastLifeTimeWith10Reduction, luminaire.BallastLifeTimeWith10Reduction, luminaire.BallastChangesEnabled)
                LoadValue(TextCostPerBallast, luminaire.BallastCost, luminaire.BallastChangesEnabled)
                LoadValue(TextBallastReplacementCost, luminaire.BallastReplacementCost, luminaire.BallastChangesEnabled)
                'load control equipment
                LoadValue(TextControlEq, luminaire.ControlEquipmentCost, True)
                ' The per-luminaire field can only be computed from a valid luminaire count. With
                ' a valid count it copies the colour of the total field; with an invalid count it
                ' is emptied and greyed.
                If luminaire.NumberOfLuminairesAsValue.Valid Then
                    TextControlEqPerLum.BackColor = TextControlEq.BackColor
                    If luminaire.ControlEquipmentCost.Valid Then
                        ' The per-luminaire figure is the total divided by the number of
                        ' luminaires, rounded to 2 decimals. For example, 1000 / 3 gives 333.33.
                        ' When the total is invalid the text here is cleared, and the field
                        ' only takes the total's colour.
                        TextControlEqPerLum.Text = Root.AddDecimal(Math.Round(luminaire.ControlEquipmentCost.ValueAsDouble / luminaire.NumberOfLuminairesAsValue.ValueAsDouble, 2))
                    Else
                        TextControlEqPerLum.Text = ""
                    End If
                Else
                    TextControlEqPerLum.Text = ""
                    TextControlEqPerLum.BackColor = Root.ColorInactive
                End If
                LoadValue(TextOtherCosts, luminaire.OtherCosts, True)
                ' Same split as control equipment. For example, other costs of 500 and 4
                ' luminaires give Math.Round(125, 2) = 125 before AddDecimal formats it.
                If luminaire.NumberOfLuminairesAsValue.Valid Then
                    TextOtherCostsPerLum.BackColor = TextOtherCosts.BackColor
                    If luminaire.OtherCosts.Valid Then
                        TextOtherCostsPerLum.Text = Root.AddDecimal(Math.Round(luminaire.OtherCosts.ValueAsDouble / luminaire.NumberOfLuminairesAsValue.ValueAsDouble, 2))
                    Else
                        TextOtherCostsPerLum.Text = ""
                    End If
                Else
                    TextOtherCostsPerLum.Text = ""
                    TextOtherCostsPerLum.BackColor = Root.ColorInactive
                End If

                LoadValue(ComboOperatingHours, luminaire.OperatingHours, True)
                LoadValue(TextUsageFactor, luminaire.UsageFactorAsValue, True)

                LoadValue(TextMaintenanceCost, luminaire.MaintenanceCost, True)
                LoadValue(TextOpTimeBefClean, luminaire.OperatingHoursBeforeMaintenance, True)
        End Select

        Root.SaveValues = True

    End Function

    ''' <summary>
    ''' Copies Value.Text into the control, then colours it. Enabled and valid gives ColorValid,
    ''' enabled and invalid gives ColorInvalid, and disabled gives ColorInactive whatever the
    ''' validity. Obj is late bound, so a control without Text or BackColor fails at run time. The
    ''' return value is always True.
    ''' </summary>
    Public Function LoadValue(ByVal Obj As Object, ByVal Value As LCCclass.Value, Optional ByVal IsEnabled As Boolean = True) As Boolean
        Obj.Text = Value.Text
        If IsEnabled Then
            If Value.Valid Then
                Obj.BackColor = Root.ColorValid
            Else
                Obj.BackColor = Root.ColorInvalid
            End If
        Else
            Obj.BackColor = Root.ColorInactive
        End If
        Return True
    End Function

    ''' <summary>
    ''' Works in the opposite direction to LoadValue. The text is written into the model only when
    ''' Root.SaveValues is True, but the colour is always refreshed from Value.Valid. There is no
    ''' inactive state here.
    ''' </summary>
    Public Function SaveValue(ByVal Value As LCCclass.Value, ByVal Obj As Object)
        If Root.SaveValues Then Value.Text = CStr(Obj.Text)
        If Value.Valid Then
            Obj.BackColor = Root.ColorValid
        Else
            Obj.BackColor = Root.ColorInvalid
        End If
        Return True

    End Function

    ''' <summary>
    ''' The project must be created and tied to the new root node before LoadValuesToForm runs,
    ''' because level 0 reads Root.Project. The root caption is translated, and focus goes to the
    ''' project name field.
    ''' </summary>
    Public Function newProject()
        projTree.Nodes.Clear()
        Dim RootNode As TreeNode = projTree.Nodes.Add(Root.Translate("New project"))
        Root.Project = New LCCclass.Project(Root, RootNode)

        SetFormState(True)

        projTree.SelectedNode = projTree.Nodes(0)
        TabContProj.SelectedIndex = 0

        TabControlContact.SelectedIndex = 0

        TextProjName.Select()
        LoadValuesToForm(RootNode)
        Return True
    End Function

    ''' <summary>
    ''' Hides as well as disables the editing tabs and panels, while the tree, buttons and menu
    ''' items are only disabled. Turning the state on expands and selects the root node when one
    ''' exists.
    ''' </summary>
    Public Function SetFormState(ByVal State As Boolean)
        projTree.Enabled = State
        TabContProj.Enabled = State
        BtnCreateSolution.Enabled = State
        PanelSolution.Enabled = State
        TabContLuminaire.Enabled = State
        CloseToolStripMenuItem.Enabled = State
        SaveToolStripMenuItem.Enabled = State
        SaveAsToolStripMenuItem.Enabled = State
        BtnShowResoult.Enabled = State
        ToolsCreateNewSolutionToolStripMenuItem.Enabled = State
        ManageLuminaireSolutionToolStripMenuItem.Enabled = State
        ManageLuminaireTypeToolStripMenuItem.Enabled = State
        TabContProj.Visible = State
        BtnCreateSolution.Visible = State
        PanelSolution.Visible = State
        TabContLuminaire.Visible = State

        If State Then
            If projTree.Nodes.Count > 0 Then
                projTree.Nodes(0).Expand()
                projTree.SelectedNode = projTree.Nodes(0)
            End If
        End If

        Return True
    End Function

    Public Function setOpenSaveFolder(ByVal Path As String)
        ' An empty path returns False and leaves both dialogs' folders unchanged. A Nothing path
        ' would fail on Length.
        If Path.Length > 0 Then
            ' Path is a file path and the folder is its directory, so "C:\x\a.lcc" gives "C:\x".
            OpenFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(Path)
            SaveFileDialog1.InitialDirectory = OpenFileDialog1.InitialDirectory

            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True when the caller may go on and drop the project: it was already saved, the user
    ''' saved it, or the user chose No. It returns False on Cancel or when the Save As dialog is
    ''' dismissed.
    ''' </summary>
    Public Function DiscardProject(ByVal Project As LCCclass.Project) As Boolean
        If Project.Saved = False Then
            Dim Answer As System.Windows.Forms.DialogResult = MessageBox.Show(Root.Translate("Save changes to current project?"), Root.ProgramTitleShort, MessageBoxButtons.YesNoCancel)
            Select Case Answer
                Case System.Windows.Forms.DialogResult.Yes
                    ' A project with no file path yet needs a Save As dialog. The chosen name is
                    ' stored before Save is called.
                    If Project.FilePath = "" Then
                        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            Project.FilePath = SaveFileDialog1.FileName
                            Project.Save()
                        Else
                            Return False
                        End If
                    Else
                        ' For a known path, the dialogs are first pointed at the project's folder,
                        ' then the project is saved to that path.
                        setOpenSaveFolder(Project.FilePath)
                        Project.Save()
                    End If
                ' No does nothing here and falls through to Return True.
                Case System.Windows.Forms.DialogResult.No 'discard project
                Case Else
                    Return False
            End Select
        End If
        Return True
    End Function


    ''' <summary>
    ''' Acts only when Current has focus. Enter and Down move focus to After, and Up moves it to
    ''' Before. SuppressKeyPress keeps the key from also reaching the focused control.
    ''' </summary>
    Public Function MoveSelection(ByVal Current As Object, ByVal Before As Object, ByVal After As Object, ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        If Current.Focused Then
            Select Case e.KeyData
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    After.Select()
                    ' A TextBox's ToString starts with its type name, and only text boxes get
                    ' their whole content selected.
                    If After.ToString.StartsWith("System.Windows.Forms.TextBox") Then
                        After.SelectAll()
                    End If
                Case Keys.Up
                    e.SuppressKeyPress = True
                    Before.Select()
                    If Before.ToString.StartsWith("System.Windows.Forms.TextBox") Then
                        Before.SelectAll()
                    End If
                Case Keys.Down
                    e.SuppressKeyPress = True
                    After.Select()
                    If After.ToString.StartsWith("System.Windows.Forms.TextBox") Then
                        After.SelectAll()
                    End If
            End Select
        End If
    End Function

    ''' <summary>
    ''' For example, "abc 1 234,5kg" skips "abc " before the first digit, drops the space, and keeps
    ''' the comma. It stops at "k" and returns "1234,5". A minus sign is never kept, so "-5" gives
    ''' "5", and empty input gives "".
    ''' </summary>
    Public Function removeLetters(ByVal inStr As String) As String
        'for numerical text boxes
        'remove anything that is not a number starting with the first samhor detected
        'remove spaces separating number. If a char other than number or space is encountered in the middle of a string, stop reading string

        Dim keepString As String = ""
        Dim startRead As Boolean = False
        For i = 0 To inStr.Length - 1
            If Char.IsDigit(inStr(i)) Then
                keepString = keepString & inStr(i)
                startRead = True
            ElseIf startRead Then
                If inStr(i) = "." Or inStr(i) = "," Then
                    keepString = keepString & inStr(i)
                ElseIf Not (inStr(i) = " ") Then
                    If startRead Then
                        Return keepString
                    End If
                End If

            End If

        Next
        Return keepString


    End Function

    ''' <summary>
    ''' Node should be the selected node, because the pages are read from projTree.SelectedNode
    ''' while Node is the one removed. Level 0 nodes and a No answer return False.
    ''' </summary>
    Public Function RemoveTreeNode(ByVal Node As TreeNode) As Boolean
        Select Case Node.Level
            Case 1
                If MessageBox.Show(Root.Translate("Are you sure you want to remove the selected luminaire solution?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    'remove visible pages in the solution
                    Dim s As LCCclass.Solution = CType(projTree.SelectedNode.Tag, LCCclass.Solution)
                    ' Pages holds key/value pairs, and the values are what VisiblePages contains.
                    ' Checking Contains first removes only pages that are currently visible.
                    For Each p In s.Pages
                        If Root.Project.VisiblePages.Contains(p.Value) Then
                            Root.Project.VisiblePages.Remove(p.Value)
                        End If
                    Next
                    ' The pages of every child luminaire under the solution are also removed from
                    ' the visible set, before the node is deleted.
                    For Each n As TreeNode In projTree.SelectedNode.Nodes
                        Dim l As LCCclass.Luminaire = n.Tag
                        For Each p In l.Pages
                            If Root.Project.VisiblePages.Contains(p.Value) Then
                                Root.Project.VisiblePages.Remove(p.Value)
                            End If
                        Next
                    Next
                    ' The selection is moved to the parent before Remove, so the tree is never
                    ' left with the deleted node selected. The project is then marked unsaved.
                    projTree.SelectedNode = Node.Parent
                    Node.Remove()
                    Root.Project.Saved = False
                    Return True
                End If
            Case 2
                If MessageBox.Show(Root.Translate("Are you sure you want to remove the selected luminaire type?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    'remove visible pages for luminaire
                    Dim l As LCCclass.Luminaire = CType(projTree.SelectedNode.Tag, LCCclass.Luminaire)
                    For Each p In l.Pages
                        If Root.Project.VisiblePages.Contains(p.Value) Then
                            Root.Project.VisiblePages.Remove(p.Value)
                        End If
                    Next
                    ' This does the same as for a solution, but only this luminaire's pages are
                    ' removed from the visible set.
                    projTree.SelectedNode = Node.Parent
                    Node.Remove()
                    Root.Project.Saved = False
                    Return True
                End If
        End Select
        Return False
    End Function

End Class
