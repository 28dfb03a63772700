' Handles the main form's events for the luminaire cost fields, the project tree's context menus,
' the guide dialogs, help and keyboard focus chaining. Total and per-luminaire cost boxes are kept
' in step: a per-luminaire entry is multiplied by the luminaire count into the model's total, a
' total is divided back into a per-luminaire figure, and a new count recomputes both per-luminaire
' boxes. The luminaire being edited is read from the Tag of the tree's selected node. The shared
' CurVal field is set when a field gains focus, so a Validating handler can skip recomputing when
' the text has not changed. Tree nodes sit at three levels (project, solution, luminaire), and
' menus, copy/paste and duplication depend on that level.
Imports System.IO
Imports LCCclass
Partial Public Class FormPrg
    Inherits Form

#Region "TextControlEqPerLum"

    Private Sub TextControlEqPerLum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextControlEqPerLum.Validating
        ' The selected tree node must be a luminaire node here, since its Tag is treated as a
        ' Luminaire.
        Dim CurLum As Luminaire = projTree.SelectedNode.Tag

        ' The text is normalised with AddDecimal before it is compared with CurVal, so the
        ' comparison sees the same formatted text that the box will keep.
        TextControlEqPerLum.Text = Root.AddDecimal(TextControlEqPerLum.Text)
        ' CurVal holds the text captured in the Enter handler, so the total is only rewritten when
        ' the per-luminaire figure actually changed while the box had focus.
        If CurVal <> TextControlEqPerLum.Text Then
            If IsNumeric(TextControlEqPerLum.Text) Then
                ' The total is the per-luminaire amount times the model's count, rounded to two
                ' decimals; for example 12.5 per luminaire with a count of 8 gives 100. The string
                ' in the box is converted implicitly for the multiplication, and IsNumeric above
                ' guards that conversion.
                CurLum.ControlEquipmentCost.Text = Math.Round(TextControlEqPerLum.Text * CurLum.NumberOfLuminairesAsValue.ValueAsDouble, 2)
                ' The total box is refilled from the model rather than from the computed number,
                ' so it shows whatever text the model keeps.
                TextControlEq.Text = CurLum.ControlEquipmentCost.Text()
            Else
                ' Non-numeric per-luminaire text clears the total box but leaves the model's
                ' control equipment cost as it was.
                TextControlEq.Text = ""
            End If
        End If
    End Sub

    Private Sub TextControlEqPerLum_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextControlEqPerLum.Enter
        ' Records the text on entry so the Validating handler can tell whether the user changed
        ' it.
        CurVal = TextControlEqPerLum.Text
    End Sub
    Private Sub TextControlEqPerLum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextControlEqPerLum.KeyDown
        ' As in every KeyDown handler here, the second and third arguments are this control's
        ' neighbours in the chain; elsewhere TextProjName lists TextDate third and TextDate lists
        ' TextProjName second, so the two directions mirror each other.
        MoveSelection(TextControlEqPerLum, TextControlEq, TextOtherCosts, e)
    End Sub
#End Region

#Region "TextOtherCosts"
    Private Sub TextOtherCosts_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextOtherCosts.Validating
        Dim CurLum As Luminaire = projTree.SelectedNode.Tag
        ' The box is overwritten with the model's text for other costs, so the displayed total
        ' matches what the model holds.
        TextOtherCosts.Text = CurLum.OtherCosts.Text
        If CurLum.OtherCosts.Valid Then
            If CurLum.NumberOfLuminairesAsValue.Valid Then
                ' The per-luminaire figure is the total divided by the count, rounded to two
                ' decimals; 250 over 8 luminaires gives 31.25. When the count is invalid, the
                ' per-luminaire box keeps its previous text.
                TextOtherCostsPerLum.Text = Root.AddDecimal(Math.Round(CurLum.OtherCosts.ValueAsDouble / CurLum.NumberOfLuminairesAsValue.ValueAsDouble, 2))
            End If
        Else
            ' An invalid total clears the per-luminaire box whatever the count is.
            TextOtherCostsPerLum.Text = ""
        End If
    End Sub

    Private Sub TextOtherCosts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOtherCosts.KeyDown
        ' When the count box shows the invalid colour, the per-luminaire boxes are skipped, so
        ' TextControlEq and the tab control become the neighbours.
        If TextNumberOfLuminaires.BackColor = Root.ColorInvalid Then
            MoveSelection(TextOtherCosts, TextControlEq, TabContLuminaire, e)
        Else
            MoveSelection(TextOtherCosts, TextControlEqPerLum, TextOtherCostsPerLum, e)
        End If
    End Sub
#End Region

#Region "TextOtherCostsPerLum"
    ''' <summary>
    ''' Same scheme as the control equipment split. Here too the count is read from the model's
    ''' NumberOfLuminairesAsValue.
    ''' </summary>
    Private Sub TextOtherCostsPerLum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextOtherCostsPerLum.Validating
        Dim CurLum As Luminaire = projTree.SelectedNode.Tag

        ' Uses the same normalise-then-compare step as the control equipment per-luminaire box,
        ' again against the CurVal captured on Enter.
        TextOtherCostsPerLum.Text = Root.AddDecimal(TextOtherCostsPerLum.Text)
        If CurVal <> TextOtherCostsPerLum.Text Then
            If IsNumeric(TextOtherCostsPerLum.Text) Then
                ' Example: 31.25 per luminaire times a count of 8 stores 250 as the other costs
                ' total; CDbl makes the string-to-number conversion explicit here.
                CurLum.OtherCosts.Text = Math.Round(CDbl(TextOtherCostsPerLum.Text) * CurLum.NumberOfLuminairesAsValue.ValueAsDouble, 2)
                TextOtherCosts.Text = CurLum.OtherCosts.Text
            Else
                ' Non-numeric input clears only the displayed total; the model's OtherCosts is not
                ' changed on this path.
                TextOtherCosts.Text = ""
            End If
        End If
    End Sub

    Private Sub TextOtherCostsPerLum_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOtherCostsPerLum.Enter
        ' Captures the text on entry for the comparison in the Validating handler.
        CurVal = TextOtherCostsPerLum.Text
    End Sub
    Private Sub TextOtherCostsPerLum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOtherCostsPerLum.KeyDown
        ' The tab control follows this box, because it is the last field of the cost tab in the
        ' chain.
        MoveSelection(TextOtherCostsPerLum, TextOtherCosts, TabContLuminaire, e)
    End Sub
#End Region

#Region "Luminaire fields"
    Private Sub TextMaterialLaberCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextMaterialLaberCost.KeyDown
        MoveSelection(TextMaterialLaberCost, TextLuminairePrice, TextNumberOfLuminaires, e)
    End Sub
    Private Sub TextNoLightSourcesPerLum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextNoLightSourcesPerLum.KeyDown
        MoveSelection(TextNoLightSourcesPerLum, TextLightSourceName, TextTotalLoad, e)
    End Sub
    Private Sub TextSystemEffect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextTotalLoad.KeyDown
        MoveSelection(TextTotalLoad, TextNoLightSourcesPerLum, TextLampLifeTime, e)
    End Sub
    Private Sub TextLampLifeTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextLampLifeTime.KeyDown
        MoveSelection(TextLampLifeTime, TextTotalLoad, TextLightSourcePrice, e)
    End Sub
    Private Sub TextLightSourcePrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextLightSourcePrice.KeyDown
        MoveSelection(TextLightSourcePrice, TextLampLifeTime, TextReplacementCost, e)
    End Sub
    Private Sub TextBurningDuration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        MoveSelection(ComboOperatingHours, TabContLuminaire, TextUsageFactor, e)
    End Sub
    Private Sub TextBurningDuration_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub
    Private Sub TextUsageFactor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextUsageFactor.KeyDown
        MoveSelection(TextUsageFactor, BtnUsageFactorGuide, TextMaintenanceCost, e)
    End Sub
    Private Sub TextMaintenanceCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextMaintenanceCost.KeyDown
        MoveSelection(TextMaintenanceCost, TextUsageFactor, TextOpTimeBefClean, e)
    End Sub

    Private Sub TextOpTimeBefClean_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOpTimeBefClean.KeyDown
        MoveSelection(TextOpTimeBefClean, TextMaintenanceCost, BtnGetFromLampLifeTime, e)
    End Sub

    ''' <summary>
    ''' Replaces the typed text with the model's text for the interval before maintenance, so the
    ''' box shows the model's form of the value.
    ''' </summary>
    Private Sub TextOpTimeBefClean_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextOpTimeBefClean.Validating
        Dim CurLum As Luminaire = projTree.SelectedNode.Tag
        TextOpTimeBefClean.Text = CurLum.OperatingHoursBeforeMaintenance.Text
    End Sub

#End Region

#Region "Get results choise"
    Private Sub BtnShowResoult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowResoult.Click
        Dim CurProject As Project = Root.Project
        ' Hidden solutions have their output pages hidden before any validity check, so that state
        ' is updated even when the method returns early.
        CurProject.HidePagesFromHiddenSolutions()
        If CurProject.IsValid = False Then
            MessageBox.Show(Root.Translate("Check your project settings. At least one value in your project is not valid (marked with red)."), Root.ProgramTitleShort)
            ' An invalid project sends the selection to the root project node, where the red
            ' fields can be found.
            projTree.SelectedNode = projTree.Nodes(0)
            Exit Sub
        End If

        ' The checks run from broad to narrow: at least one valid solution, then an optional
        ' confirmation if some visible solution is invalid, then at least one valid solution
        ' included in output.
        If CurProject.GetValidSolutions.Count > 0 Then
            If CurProject.ContainsInvalidVisibleSolutions Then
                ' Answering No cancels output entirely; Yes continues, and the invalid solutions
                ' are left out of output.
                If MessageBox.Show(Root.Translate("At least one of the luminaire solutions is not valid. Would you like to show the output anyway (without the incomplete solution(s)?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            If CurProject.GetValidIncludedSolutions.Count > 0 Then
                ' The output form opens modally only when at least one valid solution is also
                ' included.
                FormOutput.ShowDialog()
            Else
                MessageBox.Show(Root.Translate("You must select at least one luminaire solution to be visible in output."), Root.ProgramTitleShort, MessageBoxButtons.OK)
            End If
        Else
            MessageBox.Show(Root.Translate("There were no valid luminaire solutions to output. Check if there are any red fields in the project."), Root.ProgramTitleShort, MessageBoxButtons.OK)
        End If
    End Sub

#End Region
 
#Region "Solutions not used"
    Private Sub CheckExistingSolution_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckExistingSolution.Leave

    End Sub
    Private Sub CheckExistingSolution_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckExistingSolution.KeyDown

    End Sub
    Private Sub CheckExistingSolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckExistingSolution.Click

    End Sub

    Private Sub CheckBoxIncluded_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxIncluded.Leave

    End Sub
#End Region


#Region "ProjTree"
    Private Sub projTree_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles projTree.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Starts as a new, unattached node, so it only changes if one of the hit tests below
            ' finds a tree node under the cursor.
            Dim CurNode As New TreeNode

            ' Test to see if the cursor is over the project node.
            If (projTree.Nodes(0).Bounds.IntersectsWith(System.Drawing.Rectangle.FromLTRB(e.X, e.Y, e.X, e.Y))) = True Then
                CurNode = projTree.Nodes(0)
            End If

            ' Test to see if the cursor is over any solution node.
            For i As Integer = 0 To projTree.Nodes(0).Nodes.Count - 1
                ' Test to see if the cursor is over a solution node.
                If (projTree.Nodes(0).Nodes(i).Bounds.IntersectsWith(System.Drawing.Rectangle.FromLTRB(e.X, e.Y, e.X, e.Y))) = True Then
                    CurNode = projTree.Nodes(0).Nodes(i)
                End If

                ' Test to see if the cursor is over any luminaire node.
                For j As Integer = 0 To projTree.Nodes(0).Nodes(i).Nodes.Count - 1
                    ' Test to see if the cursor is over a luminaire node.
                    If (projTree.Nodes(0).Nodes(i).Nodes(j).Bounds.IntersectsWith(System.Drawing.Rectangle.FromLTRB(e.X, e.Y, e.X, e.Y))) = True Then
                        CurNode = projTree.Nodes(0).Nodes(i).Nodes(j)
                    End If
                Next
            Next

            ' Selecting the node on right-click makes the menu handlers below act on the clicked
            ' node rather than on the earlier selection.
            projTree.SelectedNode = CurNode

            ' If the cursor is over a node exchange the context menu with another.
            If (projTree.SelectedNode.Bounds.IntersectsWith(System.Drawing.Rectangle.FromLTRB(e.X, e.Y, e.X, e.Y))) = True Then
                ' Node level picks the menu: 0 is the project, 1 a solution, 2 a luminaire.
                Select Case projTree.SelectedNode.Level
                    Case 0
                        MenuProjTreeProject.Show(projTree, e.Location)
                    Case 1
                        MenuProjTreeSolution.Show(projTree, e.Location)
                    Case 2
                        ' The luminaire menu is closed before being shown so a menu already open
                        ' from an earlier click is replaced at the new location.
                        MenuProjTreeLum.Close()
                        MenuProjTreeLum.Show(projTree, e.Location)
                End Select

            End If

        End If
    End Sub

    Private Sub ToolStripMenuItemRemoveLuminaire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemRemoveLuminaire.Click
        ' Acts on the node selected by the right-click handler, which has to run before this menu
        ' item can be reached.
        RemoveTreeNode(projTree.SelectedNode)
    End Sub

    Private Sub RemoveSolutionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveSolutionToolStripMenuItem.Click
        RemoveTreeNode(projTree.SelectedNode)
    End Sub

    Private Sub DublicateLumToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DublicateLumToolStripMenuItem1.Click
        ' The duplicate is added as a sibling under the same solution and takes the original
        ' node's text.
        Dim dubTreeNode As TreeNode = projTree.SelectedNode.Parent.Nodes.Add(projTree.SelectedNode.Text)
        Dim dubLum As New Luminaire(Root, dubTreeNode)
        ' Paste reads from the original node's Tag while it is still selected; the selection moves
        ' to the duplicate only afterwards.
        dubLum.Paste(projTree.SelectedNode.Tag)

        projTree.SelectedNode = dubTreeNode
    End Sub

    Private Sub CopyLuminaireToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLuminaireToolStripMenuItem.Click
        ' Only a reference to the tree node is kept, so the paste reads the luminaire's values as
        ' they are at paste time, not as they were when copied.
        CopiedNode = projTree.SelectedNode
    End Sub

    Private Sub PasteLuminaireToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteLuminaireToolStripMenuItem.Click
        ' The new luminaire goes under the selected solution node, with empty text until Paste
        ' fills its values.
        Dim NewTreeNode As TreeNode = projTree.SelectedNode.Nodes.Add("")
        Dim NewLum As New Luminaire(Root, NewTreeNode)

        NewLum.Paste(CopiedNode.Tag)
        ' Expanding the solution makes the new child visible before it is selected.
        projTree.SelectedNode.Expand()
        projTree.SelectedNode = NewTreeNode
        ' The first luminaire tab is shown and the manufacturer field gets focus, so editing
        ' starts at the top of the new luminaire.
        TabContLuminaire.SelectedIndex = 0
        TextManufacturer.Select()
    End Sub

    Private Sub CopyLuminaireSolutionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLuminaireSolutionToolStripMenuItem.Click
        ' Shares CopiedNode with the luminaire copy, so copying a solution replaces any luminaire
        ' copied earlier.
        CopiedNode = projTree.SelectedNode
    End Sub

    Private Sub MenuProjTreeSolution_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MenuProjTreeSolution.Opening
        ' Pasting a luminaire is only offered when the copied node is a luminaire (level 2); a
        ' copied solution, at level 1, disables it.
        If CopiedNode IsNot Nothing AndAlso CopiedNode.Level = 2 Then
            PasteLuminaireToolStripMenuItem.Enabled = True
        Else
            PasteLuminaireToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub DublicateSolutionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DublicateSolutionToolStripMenuItem.Click
        ' The duplicate solution is added next to the original under the project node, with the
        ' same text.
        Dim dubTreeNode As TreeNode = projTree.SelectedNode.Parent.Nodes.Add(projTree.SelectedNode.Text)
        Dim dubSol As New Solution(Root, dubTreeNode)
        ' The new Solution takes its data from the selected original before the selection is
        ' switched to the copy.
        dubSol.Paste(projTree.SelectedNode.Tag)
        projTree.SelectedNode = dubTreeNode
    End Sub
#End Region

#Region "Lampguide + usage factor guide"
    Private Sub BtnLightSourceGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLightSourceGuide.Click
        ' The guide is modal, so the lifetime is read back from the model only after the dialog
        ' closes.
        FormLightSourceGuide.ShowDialog()
        Dim curLum As Luminaire = projTree.SelectedNode.Tag
        TextLampLifeTime.Text = curLum.LightSourceLifeTime.Text
        TextLampLifeTime.Select()

    End Sub

    Private Sub BtnGetFromLampLifeTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetFromLampLifeTime.Click
        ' Copies the displayed lamp lifetime into the cleaning interval box as text.
        TextOpTimeBefClean.Text = TextLampLifeTime.Text
    End Sub
#End Region

#Region "Contact"

    Private Sub BtnSaveAsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOurReferenceSaveAsDefault.Click
        ' Saves the contact fields now on screen as program-wide defaults in Root.
        Root.OurReferenceName = TextOurReferenceName.Text
        Root.OurReferenceTelephone = TextOurReferenceTelephone.Text
        Root.OurReferenceFax = TextOurReferenceFax.Text
        Root.OurReferenceEmail = TextOurReferenceEmail.Text
        Root.OurReferenceCompany1 = TextOurReferenceCompany1.Text
        Root.OurReferenceCompany2 = TextOurReferenceCompany2.Text
        Root.OurReferenceAddress1 = TextOurReferenceAddress1.Text
        Root.OurReferenceAddress2 = TextOurReferenceAddress2.Text
        ' The logo is taken from the project's buffer, not from a control on the form.
        Root.OurLogoBuffer = Root.Project.OurLogoBuffer
    End Sub

#End Region

#Region "Menu"


    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click
        ' Clicking the File menu moves focus to the project tree.
        projTree.Select()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shows the About dialog modally.
        FormAbout.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub TextReplacementCost_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextReplacementCost.KeyDown
        ' The tab control follows the replacement cost field, as the last field of the light
        ' source tab in the chain.
        MoveSelection(TextReplacementCost, TextLightSourcePrice, TabContLuminaire, e)
    End Sub

#End Region

#Region "Movefocus"
    Private Sub TextDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextDate.KeyDown
        ' The project fields form one chain: tab control, project name, date, annual interest.
        MoveSelection(TextDate, TextProjName, TextAnualInterest, e)
    End Sub

    Private Sub TextProjName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextProjName.KeyDown
        MoveSelection(TextProjName, TabContProj, TextDate, e)
    End Sub
    Private Sub TextSolutionName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextSolutionName.KeyDown
        ' The solution name sits between the create-luminaire button and the existing-solution
        ' checkbox.
        MoveSelection(TextSolutionName, BtnCreateLuminaire, CheckExistingSolution, e)
    End Sub

    Private Sub TextContactName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOurReferenceName.KeyDown
        ' The contact fields form one chain from the tab control through name, telephone, fax,
        ' email, both company lines and both address lines to the load-image button.
        MoveSelection(TextOurReferenceName, TabContProj, TextOurReferenceTelephone, e)
    End Sub
    Private Sub TextContactAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOurReferenceAddress2.KeyDown
        MoveSelection(TextOurReferenceAddress2, TextOurReferenceAddress1, BtnOurLoadImage, e)
    End Sub
    Private Sub TextContactAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOurReferenceAddress1.KeyDown
        MoveSelection(TextOurReferenceAddress1, TextOurReferenceCompany2, TextOurReferenceAddress2, e)
    End Sub
    Private Sub TextContactCompany2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOurReferenceCompany2.KeyDown
        MoveSelection(TextOurReferenceCompany2, TextOurReferenceCompany1, TextOurReferenceAddress1, e)
    End Sub
    Private Sub TextContactCompany1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOurReferenceCompany1.KeyDown
        MoveSelection(TextOurReferenceCompany1, TextOurReferenceEmail, TextOurReferenceCompany2, e)
    End Sub
    Private Sub TextContactEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOurReferenceEmail.KeyDown
        MoveSelection(TextOurReferenceEmail, TextOurReferenceFax, TextOurReferenceCompany1, e)
    End Sub
    Private Sub TextContactFax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOurReferenceFax.KeyDown
        MoveSelection(TextOurReferenceFax, TextOurReferenceTelephone, TextOurReferenceEmail, e)
    End Sub
    Private Sub TextContactTelephone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextOurReferenceTelephone.KeyDown
        MoveSelection(TextOurReferenceTelephone, TextOurReferenceName, TextOurReferenceFax, e)
    End Sub

#End Region

#Region "Calculation Order"
    Private Sub TextNumberOfLuminaires_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextNumberOfLuminaires.Validating
        Dim CurLum As Luminaire = projTree.SelectedNode.Tag

        ' Writes the model's text for the count back into the box, so the box shows what the model
        ' keeps.
        TextNumberOfLuminaires.Text = CurLum.NumberOfLuminairesAsString

        If CurLum.NumberOfLuminairesAsValue.Valid Then
            ' A valid count makes the per-luminaire box take the same background colour as its
            ' total box.
            TextControlEqPerLum.BackColor = TextControlEq.BackColor
            If CurLum.ControlEquipmentCost.Valid Then
                ' The per-luminaire control cost is recomputed from the model: a total of 100 and
                ' a new count of 8 gives 12.5, then formatted by AddDecimal.
                TextControlEqPerLum.Text = Root.AddDecimal(Math.Round(CurLum.ControlEquipmentCost.ValueAsDouble / CurLum.NumberOfLuminairesAsValue.ValueAsDouble, 2))
            End If
        Else
            TextControlEqPerLum.Text = ""
            ' With no valid count there is nothing to divide by, so the per-luminaire box is
            ' cleared and shown in the inactive colour.
            TextControlEqPerLum.BackColor = Root.ColorInactive
        End If

        ' Uses the same rule for other costs as for control equipment, so both per-luminaire boxes
        ' follow the count together.
        If CurLum.NumberOfLuminairesAsValue.Valid Then
            TextOtherCostsPerLum.BackColor = TextOtherCosts.BackColor
            If CurLum.OtherCosts.Valid Then
                TextOtherCostsPerLum.Text = Root.AddDecimal(Math.Round(CurLum.OtherCosts.ValueAsDouble / CurLum.NumberOfLuminairesAsValue.ValueAsDouble, 2))
            End If
        Else
            TextOtherCostsPerLum.Text = ""
            TextOtherCostsPerLum.BackColor = Root.ColorInactive
        End If
    End Sub
#End Region

#Region "Options"
    Private Sub OptionsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormOptions.ShowDialog()
    End Sub
#End Region

#Region "Help"
    Private Sub HelpToolStripMnuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMnuItem.Click
        ' The help file name is looked up through Translate, and an empty result is treated as
        ' having no help file for the current language.
        Dim HelpFileName As String = Root.Translate("[helpfile]")
        If HelpFileName = "" Then
            If MessageBox.Show(Root.Translate("Help file is not available in the selected language. Would you like to read it in English?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Only when the user accepts is the English help file used; a No answer leaves the
                ' name empty and nothing is opened.
                HelpFileName = "BrareVan_eng.chm"
            End If
        End If

        If HelpFileName <> "" Then
            ' The file is looked for in the help folder under the program path before it is
            ' launched.
            If File.Exists(Root.ProgramPath + "\help\" + HelpFileName) Then
                ' The path is wrapped in quotes so that hh.exe gets it as one argument even when
                ' it contains spaces.
                Shell("hh.exe """ + Root.ProgramPath + "\help\" + HelpFileName + """", AppWinStyle.NormalFocus)
            Else
                MessageBox.Show(Root.Translate("File not found.") & vbCrLf & Root.Translate("Please contact Brisavik for more information. (www.brisavik.com)"), Root.ProgramTitleShort, MessageBoxButtons.OK)
            End If
        End If
    End Sub
#End Region

#Region "Ny Meny"
    Private Sub TabContProj_Key(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TabContProj.KeyDown
        ' The chain neighbours of the project tab control depend on which tab is open; the contact
        ' and notes tabs use the same control on both sides.
        Select Case TabContProj.SelectedIndex()
            Case 0
                MoveSelection(TabContProj, ComboCo2Factor, TextProjName, e)
            Case 1
                MoveSelection(TabContProj, TabControlContact, TabControlContact, e)
            Case 2
                MoveSelection(TabContProj, TextNotes, TextNotes, e)
            Case 3
                MoveSelection(TabContProj, ComboUnitCurrency, TextUnitWattage, e)
        End Select
    End Sub

    Private Sub TabContLuminare_Key(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TabContLuminaire.KeyDown
        ' Each luminaire tab links the tab control to the first and last fields of that tab.
        Select Case TabContLuminaire.SelectedIndex()
            Case 0 ' Luminaire
                MoveSelection(TabContLuminaire, TextMountingHeight, TextManufacturer, e)
            Case 1 'Light
                MoveSelection(TabContLuminaire, TextReplacementCost, BtnLightSourceGuide, e)
            Case 2 'Control
                ' The ballast replacement cost field is only the chain neighbour when ballast
                ' changes are checked; otherwise the checkbox itself is.
                If CheckBoxBallastChanges.Checked = True Then
                    MoveSelection(TabContLuminaire, TextBallastReplacementCost, CheckBoxParasiticPower, e)
                Else
                    MoveSelection(TabContLuminaire, CheckBoxBallastChanges, CheckBoxParasiticPower, e)
                End If
            Case 3 'Cost
                ' If the per-luminaire other costs box is disabled, the chain falls back to the
                ' total other costs box.
                If TextOtherCostsPerLum.Enabled Then
                    MoveSelection(TabContLuminaire, TextOtherCostsPerLum, TextControlEq, e)
                Else
                    MoveSelection(TabContLuminaire, TextOtherCosts, TextControlEq, e)
                End If
            Case 4 'Maintenance
                MoveSelection(TabContLuminaire, TextOpTimeBefClean, BtnOperatingHoursCalc, e)
        End Select

    End Sub
    Private Sub ToolsCreateNewSolutionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsCreateNewSolutionToolStripMenuItem.Click
        ' The new solution goes under the first root node, so a project node has to exist.
        Dim TreeNode As TreeNode = projTree.Nodes(0).Nodes.Add(Root.Translate("New luminaire solution"))
        ' The constructor gets the node, so the solution is bound to it even though the local
        ' variable is not used afterwards.
        Dim Sol As New Solution(Root, TreeNode)
        projTree.SelectedNode = TreeNode
        ' Selects the new node and gives focus to the manufacturer field.
        TextManufacturer.Select()

    End Sub


    Private Sub OptionsToolStripMenuItem_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        FormOptions.ShowDialog()

    End Sub
    Private Sub ComboBurningDuration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboOperatingHours.KeyDown
        ' The usage factor guide button is the forward neighbour of the operating hours combo.
        MoveSelection(ComboOperatingHours, TabContLuminaire, BtnUsageFactorGuide, e)
    End Sub
    Private Sub ComboUnitCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboUnitCurrency.KeyDown
        MoveSelection(ComboUnitCurrency, TextUnitWattage, TabContProj, e)
    End Sub
    Private Sub ComboUnitCurrency_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboUnitCurrency.Enter
        ' Records the currency text on entry, in the same CurVal field the cost boxes use.
        CurVal = ComboUnitCurrency.Text
    End Sub

    Private Sub BtnUsageFactorGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUsageFactorGuide.Click
        ' After the modal guide closes, the usage factor is read back from the selected luminaire
        ' in the model.
        FormUsageFactorGuide.ShowDialog()
        Dim curLum As Luminaire = projTree.SelectedNode.Tag
        TextUsageFactor.Text = curLum.UsageFactor
        TextUsageFactor.Select()
    End Sub

    Private Sub BtnOperatingHoursGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOperatingHoursCalc.Click
        ' The operating hours are read back from the model after the calculator dialog closes,
        ' then the combo gets focus.
        FormOperatingHoursCalc.ShowDialog()
        Dim curLum As Luminaire = projTree.SelectedNode.Tag
        ComboOperatingHours.Text = curLum.OperatingHours.Text
        ComboOperatingHours.Select()
    End Sub
    Private Sub BtnUsageFactorGuide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnUsageFactorGuide.KeyDown
        ' Forward from this button leads back to the usage factor box, closing the chain around
        ' it.
        MoveSelection(BtnUsageFactorGuide, ComboOperatingHours, TextUsageFactor, e)
    End Sub
#End Region

#Region "Global knappar"

    Private Sub LightSourceGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LightSourceGuideToolStripMenuItem.Click
        ' The menu version of the guide can be opened with no luminaire selected, so the field is
        ' only refreshed when the tree is not empty and a level 2 node is selected.
        FormLightSourceGuide.ShowDialog()
        If projTree.Nodes.Count > 0 Then
            If projTree.SelectedNode.Level = 2 Then
                Dim curLum As Luminaire = projTree.SelectedNode.Tag
                TextLampLifeTime.Text = curLum.LightSourceLifeTime.Text
                ' Switches to the light source tab so the refreshed lifetime field is visible when
                ' it gets focus.
                TabContLuminaire.SelectedTab = TabLightSource
                TextLampLifeTime.Select()
            End If
        End If
    End Sub

    Private Sub UsageFactorGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsageFactorGuideToolStripMenuItem.Click
        ' Only refreshes the field when the selection is a luminaire, as the light source guide
        ' menu does.
        FormUsageFactorGuide.ShowDialog()
        If projTree.Nodes.Count > 0 Then
            If projTree.SelectedNode.Level = 2 Then
                Dim curLum As Luminaire = projTree.SelectedNode.Tag
                TextUsageFactor.Text = curLum.UsageFactor
                TabContLuminaire.SelectedTab = TabUsage
                TextUsageFactor.Select()
            End If
        End If
    End Sub

    Private Sub OperatingHoursCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OperatingHoursCalculatorToolStripMenuItem.Click
        ' Opens the calculator modally, then copies its result into the combo only when a
        ' luminaire node is selected.
        FormOperatingHoursCalc.ShowDialog()
        If projTree.Nodes.Count > 0 Then
            If projTree.SelectedNode.Level = 2 Then
                Dim curLum As Luminaire = projTree.SelectedNode.Tag
                ComboOperatingHours.Text = curLum.OperatingHours.Text
                TabContLuminaire.SelectedTab = TabUsage
                ComboOperatingHours.Select()
            End If
        End If
    End Sub

#End Region


    Private Sub FormPrg_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Options are shown when the settings file is missing from the user path or loading
        ' settings failed.
        If Not (File.Exists(Root.ProgramUserPath & "\settings.txt") = True) Or Root.LoadSettingsFromFileSuccessful = False Then
            ' The options dialog is centred on the screen for this first run, then set back to
            ' centre on its parent for later openings.
            FormOptions.StartPosition = FormStartPosition.CenterScreen
            FormOptions.ShowDialog()
            FormOptions.StartPosition = FormStartPosition.CenterParent
        End If
        ' The welcome dialog only appears when the tree has no project and Root.ShowWelcomeDialog
        ' is set.
        If projTree.Nodes.Count = 0 Then
            If Root.ShowWelcomeDialog Then
                FormWelcome.ShowDialog()
            End If
        End If
    End Sub
#Region "TextReplacementCost"

    Private Sub TextReplacementCost_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextReplacementCost.Validating
        Dim CurLum As Luminaire = projTree.SelectedNode.Tag
        ' Replaces the typed text with the model's text for the replacement cost.
        TextReplacementCost.Text = CurLum.LightSourceReplacementCost.Text
    End Sub
#End Region

#Region "Real events"

#Region "Project NEW"
    Private Sub TextProjName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextProjName.TextChanged
        ' The model's project name is only written while Root.SaveValues is set; the window title
        ' is always rebuilt from the model's name.
        If Root.SaveValues Then Root.Project.ProjectName = TextProjName.Text
        ' With an empty project name the title shows just the program title and version; otherwise
        ' the name goes in front, separated by a dash.
        If Root.Project.ProjectName = "" Then
            Me.Text = Root.ProgramTitle + " " + Root.ProgramVersion
        Else
            Me.Text = Root.Project.ProjectName + " - " + Root.ProgramTitle + " " + Root.ProgramVersion
        End If

    End Sub
    Private Sub TextDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDate.TextChanged
        ' The creation date is also only written to the model while Root.SaveValues is set.
        If Root.SaveValues Then Root.Project.CreationDate.Text = TextDate.Text

    End Sub
    Private Sub TextAnualInterest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAnualInterest.TextChanged
        SaveValue(Root.Project.AnnualInterest, TextAnualInterest)
        ' Interest and inflation are checked together, so both boxes always get the same colour.
        If Root.Project.AnnualInterestAndInflationValid Then
            TextAnualInterest.BackColor = Root.ColorValid
            TextInflation.BackColor = Root.ColorValid
        Else
            TextAnualInterest.BackColor = Root.ColorInvalid
            TextInflation.BackColor = Root.ColorInvalid
        End If
    End Sub
    Private Sub TextInflation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextInflation.TextChanged
        SaveValue(Root.Project.Inflation, TextInflation)

        ' Uses the same joint check as the interest handler, so changing either field recolours
        ' both.
        If Root.Project.AnnualInterestAndInflationValid Then
            TextAnualInterest.BackColor = Root.ColorValid
            TextInflation.BackColor = Root.ColorValid
        Else
            TextAnualInterest.BackColor = Root.ColorInvalid
            TextInflation.BackColor = Root.ColorInvalid
        End If
    End Sub
    Private Sub TextCalculationPeriod_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextCalculationPeriod.TextChanged
        ' The calculation period is passed to SaveValue with its box.
        SaveValue(Root.Project.CalculationPeriod, TextCalculationPeriod)
    End Sub
    Private Sub TextEnergyCost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEnergyCost.TextChanged
        ' The energy cost is passed to SaveValue with its box.
        SaveValue(Root.Project.EnergyCost, TextEnergyCost)
    End Sub
#End Region

#Region "Contact"
    Private Sub TextContactName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextOurReferenceName.TextChanged
        ' Each contact field is copied into the project's matching value only while
        ' Root.SaveValues is set.
        If Root.SaveValues Then Root.Project.OurReferenceName.Text = TextOurReferenceName.Text


    End Sub
    Private Sub TextContactTelephone_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextOurReferenceTelephone.TextChanged
        If Root.SaveValues Then Root.Project.OurReferenceTelephone.Text = TextOurReferenceTelephone.Text

    End Sub
    Private Sub TextContactFax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextOurReferenceFax.TextChanged
        If Root.SaveValues Then Root.Project.OurReferenceFax.Text = TextOurReferenceFax.Text

    End Sub
#End Region

#End Region
End Class
