' Keeps the project model in step with the edit form. Each TextChanged or CheckedChanged handler
' copies a control's value into Root.Project, or into the Solution or Luminaire object stored in
' the Tag of the tree's selected node. It also updates the unit labels, enabled states and back
' colours that depend on that value. Validating handlers then overwrite the control with the text
' the model holds, so the model's formatting is what stays on screen after focus leaves.
' Root.SaveValues gates the write-backs, and the luminaire and solution handlers assume projTree
' has a selected node whose Tag is of the matching type. Logo buttons load, shrink and store
' images, or replace the stored logo buffer, and then redisplay whatever the project returns.
Imports System.IO
Imports System.Drawing
Imports System.ComponentModel

Partial Public Class FormPrg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes every user-facing message in this class through Root.Translate, so the dialogs below
    ''' appear in the language Root has selected.
    ''' </summary>
    Private Function Translate(ByVal Text As String) As String
        Return Root.Translate(Text)
    End Function

#Region "TextBlockChangeEvents"
    '___________________________________________________________________________________________________________LCCclass.Project OUR REFERENCE
    Private Sub TextContactEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOurReferenceEmail.TextChanged
        ' Root.SaveValues gates every write-back in these handlers. While it is False, a text
        ' change reaches only the control and the project is left as it was.
        If Root.SaveValues Then Root.Project.OurReferenceEmail.Text = TextOurReferenceEmail.Text
    End Sub

    Private Sub TextContactCompany1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOurReferenceCompany1.TextChanged
        If Root.SaveValues Then Root.Project.OurReferenceCompany1.Text = TextOurReferenceCompany1.Text
    End Sub
    Private Sub TextContactCompany2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOurReferenceCompany2.TextChanged
        If Root.SaveValues Then Root.Project.OurReferenceCompany2.Text = TextOurReferenceCompany2.Text
    End Sub
    Private Sub TextContactAddress1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOurReferenceAddress1.TextChanged
        If Root.SaveValues Then Root.Project.OurReferenceAddress1.Text = TextOurReferenceAddress1.Text
    End Sub
    Private Sub TextContactAddress2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOurReferenceAddress2.TextChanged
        If Root.SaveValues Then Root.Project.OurReferenceAddress2.Text = TextOurReferenceAddress2.Text
    End Sub

    Private Sub TextNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextNotes.TextChanged
        ' The notes box is stored as raw text, with no validity check or colouring, the same way
        ' as the reference fields above.
        If Root.SaveValues Then Root.Project.Notes.Text = TextNotes.Text

    End Sub

    Private Sub TextUnitWattage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextUnitWattage.TextChanged
        ' The label updates below run whether or not SaveValues is True, and they read the
        ' project's stored unit rather than the box. When saving is off, the labels therefore show
        ' the project value, not what is being typed.
        If Root.SaveValues Then Root.Project.UnitWattage.Text = TextUnitWattage.Text
        LabTotalLoadUnit.Text = Root.Project.UnitWattage.Text
        LabParasiticPowerUnit.Text = Root.Project.UnitWattage.Text
        ' Builds each unit caption from the stored wattage unit. With "W" this gives "/W" for the
        ' cooling efficiency, "W" for the loads, and "/kWh" for the CO2 label at the end of this
        ' handler.
        LabCoolingEfficiencyUnitC.Text = "/" & Root.Project.UnitWattage.Text
        LabCoolingEfficiencyUnitA.Text = Root.Project.UnitWattage.Text
        ' The energy cost caption combines both units, e.g. currency "EUR" and wattage "W" give
        ' "EUR/kWh". The currency handler builds the same string, so the caption stays correct
        ' whichever unit changes last.
        LabEnergyCostUnit.Text = Root.Project.UnitCurrency.Text & "/k" & Root.Project.UnitWattage.Text & "h"
        LabCO2UnitKVAh.Text = "/k" & Root.Project.UnitWattage.Text & "h"
    End Sub

    Private Sub ComboUnitCurrency_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboUnitCurrency.TextChanged
        With Root.Project
            ' Every currency caption below is read from the project rather than from the combo
            ' box, so it follows the stored value even when SaveValues suppresses the write.
            If Root.SaveValues Then .UnitCurrency.Text = ComboUnitCurrency.Text
            LabLumPriceUnit.Text = .UnitCurrency.Text
            LabMaterialLaberCostUnit.Text = .UnitCurrency.Text
            LabLightSourcePriceUnit.Text = .UnitCurrency.Text
            LabReplacementCostUnit.Text = .UnitCurrency.Text
            LabCostPerBallastUnit.Text = Root.Project.UnitCurrency.Text
            LabBallastReplacementCostUnit.Text = .UnitCurrency.Text
            LabControlEqUnit.Text = .UnitCurrency.Text
            LabControlEqUnitPerLum.Text = .UnitCurrency.Text
            LabOtherCostsUnit.Text = .UnitCurrency.Text
            LabOtherCostsUnitPerLum.Text = .UnitCurrency.Text
            LabMaintenanceCostUnit.Text = .UnitCurrency.Text

            ' Rebuilt here as well as in the wattage handler, because this caption depends on both
            ' units.
            LabEnergyCostUnit.Text = .UnitCurrency.Text & "/k" & .UnitWattage.Text & "h"
        End With
    End Sub
    '___________________________________________________________________________________________________________LCCclass.Solution
    Private Sub TextSolutionName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSolutionName.TextChanged
        ' The cast happens before the SaveValues check, so even when nothing is saved the selected
        ' node's Tag must be a Solution. Otherwise DirectCast throws an InvalidCastException, and
        ' a missing selection gives a NullReferenceException.
        Dim currSolution As LCCclass.Solution = DirectCast(projTree.SelectedNode.Tag, LCCclass.Solution)
        If Root.SaveValues Then currSolution.Name = TextSolutionName.Text
    End Sub

    Private Sub CheckExistingSolution_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckExistingSolution.CheckedChanged
        ' Same precondition as the solution name handler: the selected node must carry a Solution,
        ' whatever the state of SaveValues.
        Dim currSolution As LCCclass.Solution = DirectCast(projTree.SelectedNode.Tag, LCCclass.Solution)
        If Root.SaveValues Then currSolution.Existing = CheckExistingSolution.Checked
    End Sub

    Private Sub CheckBoxIncluded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxIncluded.CheckedChanged
        Dim currSolution As LCCclass.Solution = DirectCast(projTree.SelectedNode.Tag, LCCclass.Solution)
        If Root.SaveValues Then currSolution.Included = CheckBoxIncluded.Checked
    End Sub

    Private Sub TextSolNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSolNotes.TextChanged
        Dim currSolution As LCCclass.Solution = DirectCast(projTree.SelectedNode.Tag, LCCclass.Solution)
        If Root.SaveValues Then currSolution.Notes = TextSolNotes.Text
    End Sub

    '___________________________________________________________________________________________________________LCCclass.Luminaire
    Private Sub TextManufacturer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextManufacturer.TextChanged
        ' Every luminaire handler from here on requires the selected node's Tag to be a Luminaire;
        ' any other Tag type makes DirectCast throw.
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        If Root.SaveValues Then currLuminaire.Manufacturer = TextManufacturer.Text
    End Sub


    Private Sub TextLuminaireName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLuminaireName.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        If Root.SaveValues Then currLuminaire.Name = TextLuminaireName.Text
    End Sub

    Private Sub TextArticleNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextArticleNo.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        If Root.SaveValues Then currLuminaire.ArticleNumber = TextArticleNo.Text
    End Sub

    Private Sub TextLuminairePrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLuminairePrice.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' Numeric luminaire fields go through SaveValue, which receives both the model's value
        ' holder and the box. The plain text fields above assign their text directly.
        SaveValue(currLuminaire.Price, TextLuminairePrice)
    End Sub

    Private Sub TextMaterialLaberCost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMaterialLaberCost.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.MaterialLaberCost, TextMaterialLaberCost)
    End Sub

    Private Sub TextNumberOfLuminaires_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextNumberOfLuminaires.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' The count is stored as a string, and its parsed counterpart NumberOfLuminairesAsValue
        ' decides validity. The box colour is set only when a save actually happens.
        If Root.SaveValues Then
            currLuminaire.NumberOfLuminairesAsString = TextNumberOfLuminaires.Text
            If currLuminaire.NumberOfLuminairesAsValue.Valid Then
                TextNumberOfLuminaires.BackColor = Root.ColorValid
            Else
                TextNumberOfLuminaires.BackColor = Root.ColorInvalid
            End If
        End If

        ' Decides on the box's current back colour, not on the model's validity flag. When
        ' SaveValues is False, the colour the box already had decides whether the per-luminaire
        ' cost boxes are usable.
        If TextNumberOfLuminaires.BackColor = Root.ColorInvalid Then
            TextControlEqPerLum.Enabled = False
            ' With an invalid luminaire count, the per-luminaire boxes are emptied and greyed,
            ' since no per-luminaire figure can be shown for them.
            TextControlEqPerLum.Text = ""
            TextControlEqPerLum.BackColor = Root.ColorInactive
            TextOtherCostsPerLum.Enabled = False
            TextOtherCostsPerLum.Text = ""
            TextOtherCostsPerLum.BackColor = Root.ColorInactive
        Else
            ' Re-enabling sets the valid colour but leaves the text as it is; boxes emptied
            ' earlier stay empty until they are refilled.
            TextControlEqPerLum.Enabled = True
            TextControlEqPerLum.BackColor = Root.ColorValid
            TextOtherCostsPerLum.Enabled = True
            TextOtherCostsPerLum.BackColor = Root.ColorValid
        End If
    End Sub

    Private Sub TextNoLightSourcesPerLum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextNoLightSourcesPerLum.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.NumberOfLightSources, TextNoLightSourcesPerLum)
    End Sub

    Private Sub TextTotalLoad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTotalLoad.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.TotalLoad, TextTotalLoad)
    End Sub

    Private Sub TextTotalLoad_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextTotalLoad.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' On leaving the box, the text is replaced with the model's stored text, so the box shows
        ' the value the model kept rather than the raw typing. e.Cancel is never set, so focus
        ' always moves on.
        TextTotalLoad.Text = currLuminaire.TotalLoad.Text
    End Sub

    Private Sub TextLampLifeTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLampLifeTime.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.LightSourceLifeTime, TextLampLifeTime)
        ' The button is disabled when the lifetime is empty or when the maintenance interval box
        ' already holds exactly the same text. For example, "12000" and "12000" disable it, while
        ' "8000" enables it. This is a text comparison, whereas the maintenance handler compares
        ' the parsed numbers.
        If TextLampLifeTime.Text = "" Or TextOpTimeBefClean.Text = TextLampLifeTime.Text Then
            BtnGetFromLampLifeTime.Enabled = False
        Else
            BtnGetFromLampLifeTime.Enabled = True
        End If
    End Sub

    Private Sub TextLightSourcePrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLightSourcePrice.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.LightSourcePrice, TextLightSourcePrice)
    End Sub

    Private Sub TextReplacementCost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextReplacementCost.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.LightSourceReplacementCost, TextReplacementCost)
    End Sub

    Private Sub TextControlEq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextControlEq.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.ControlEquipmentCost, TextControlEq)
        ' After SaveValue has run, the per-luminaire box copies the total box's back colour, so
        ' both show the same validity.
        TextControlEqPerLum.BackColor = TextControlEq.BackColor
    End Sub

    Private Sub TextOtherCosts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOtherCosts.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.OtherCosts, TextOtherCosts)
        ' Mirrors the control equipment handler: the per-luminaire box takes the same back colour
        ' as the total box.
        TextOtherCostsPerLum.BackColor = TextOtherCosts.BackColor
    End Sub

    Private Sub ComboOperatingHours_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboOperatingHours.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' Typing and picking from the list both end up here, because setting Text in the
        ' SelectedIndexChanged handler below raises TextChanged again.
        SaveValue(currLuminaire.OperatingHours, ComboOperatingHours)
    End Sub

    Private Sub ComboOperatingHours_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboOperatingHours.SelectedIndexChanged
        ' A picked list entry is reduced with removeLetters, and the resulting text assignment
        ' raises TextChanged, which saves it. The stored value is therefore the stripped text, not
        ' the list label.
        ComboOperatingHours.Text = removeLetters(ComboOperatingHours.Text)
    End Sub

    Private Sub ComboOperatingHours_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ComboOperatingHours.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' Shows the model's operating hours text once focus leaves, in place of whatever was typed
        ' or picked.
        ComboOperatingHours.Text = currLuminaire.OperatingHours.Text
        ' Refreshes the time-connected box's colour from the luminaire's TimeConnectedToPowerValid
        ' flag after the operating hours were saved. Its own TextChanged handler only runs when
        ' that box's text changes.
        TextTimeConnectedToPower.BackColor = Root.GetValidColor(currLuminaire.TimeConnectedToPowerValid)
    End Sub

    Private Sub TextUsageFactor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextUsageFactor.TextChanged
        If Root.SaveValues Then
            Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
            ' The usage factor is assigned as a string, and UsageFactorAsValue.Valid then drives
            ' the colour. When SaveValues is False, neither the model nor the colour is touched.
            currLuminaire.UsageFactor = TextUsageFactor.Text
            If currLuminaire.UsageFactorAsValue.Valid Then
                TextUsageFactor.BackColor = Root.ColorValid
            Else
                TextUsageFactor.BackColor = Root.ColorInvalid
            End If
        End If

    End Sub

    Private Sub TextMaintenanceCost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMaintenanceCost.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.MaintenanceCost, TextMaintenanceCost)
    End Sub

    Private Sub TextOpTimeBefClean_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOpTimeBefClean.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.OperatingHoursBeforeMaintenance, TextOpTimeBefClean)
        ' Unlike the lifetime handler, this compares the parsed doubles, so "12000" and "12000.0"
        ' count as equal here. Because Or is used, ValueAsDouble is read even when the lifetime
        ' box is empty.
        If TextLampLifeTime.Text = "" Or currLuminaire.OperatingHoursBeforeMaintenance.ValueAsDouble = currLuminaire.LightSourceLifeTime.ValueAsDouble Then
            BtnGetFromLampLifeTime.Enabled = False
        Else
            BtnGetFromLampLifeTime.Enabled = True
        End If
    End Sub

    '___________________________________________________________________________________________________________LCCclass.Project YOUR REFERENCE
    Private Sub TextYourReferenceName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYourReferenceName.TextChanged
        ' The "your reference" fields are stored as raw text under the same SaveValues rule as the
        ' "our reference" fields.
        If Root.SaveValues Then Root.Project.YourReferenceName.Text = TextYourReferenceName.Text
    End Sub

    Private Sub TextYourReferenceTelephone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYourReferenceTelephone.TextChanged
        If Root.SaveValues Then Root.Project.YourReferenceTelephone.Text = TextYourReferenceTelephone.Text
    End Sub

    Private Sub TextYourReferenceFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYourReferenceFax.TextChanged
        If Root.SaveValues Then Root.Project.YourReferenceFax.Text = TextYourReferenceFax.Text
    End Sub

    Private Sub TextYourReferenceEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYourReferenceEmail.TextChanged
        If Root.SaveValues Then Root.Project.YourReferenceEmail.Text = TextYourReferenceEmail.Text

    End Sub
    Private Sub TextYourReferenceCompany1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYourReferenceCompany1.TextChanged
        If Root.SaveValues Then Root.Project.YourReferenceCompany1.Text = TextYourReferenceCompany1.Text
    End Sub
    Private Sub TextYourReferenceCompany2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYourReferenceCompany2.TextChanged
        If Root.SaveValues Then Root.Project.YourReferenceCompany2.Text = TextYourReferenceCompany2.Text
    End Sub
    Private Sub TextYourReferenceAddress1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYourReferenceAddress1.TextChanged
        If Root.SaveValues Then Root.Project.YourReferenceAddress1.Text = TextYourReferenceAddress1.Text
    End Sub
    Private Sub TextYourReferenceAddress2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextYourReferenceAddress2.TextChanged
        If Root.SaveValues Then Root.Project.YourReferenceAddress2.Text = TextYourReferenceAddress2.Text
    End Sub

#End Region

#Region "ChunkChangeEvents"
    '___________________________________________________________________________________________________________Chunk CHANGE EVENTS

    Private Sub BtnOurLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOurLoadImage.Click
        ' Clears the last file name so the dialog does not preselect the previously chosen file.
        OpenFileDialogImage.FileName = ""
        If OpenFileDialogImage.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim IsValidImage As Boolean = True
            Dim ResizeFactor As Double = 1
            Dim Image As Image
            ' This first load only probes whether the file can be read as an image; it is disposed
            ' at once so the file is not kept open. Any failure clears IsValidImage and shows a
            ' translated message, and the project's logo is left unchanged.
            Try
                Image = Image.FromFile(OpenFileDialogImage.FileName)
                Image.Dispose()
            Catch ex As Exception
                IsValidImage = False
                MessageBox.Show(Translate("Could not load image file.") & ControlChars.NewLine & Translate("Please contact Brisavik for more information. (www.brisavik.com)"), Root.ProgramTitleShort)
            End Try

            If IsValidImage Then
                ' Loaded a second time for the actual scaling, after the probe above succeeded.
                Image = Image.FromFile(OpenFileDialogImage.FileName)
                ' The scale factor is the smaller of the width and height ratios, never above 1,
                ' so the aspect ratio is kept and images are only shrunk. For example, with a logo
                ' area of 200x100 and an 800x200 image, the ratios are 0.25 and 0.5, the factor is
                ' 0.25 and the result is 200x50. A 100x50 image has ratios of 2 and 2 and stays at
                ' 100x50.
                If Root.LogoImageSize.Width / Image.Size.Width < ResizeFactor Then
                    ResizeFactor = Root.LogoImageSize.Width / Image.Size.Width
                End If
                If Root.LogoImageSize.Height / Image.Size.Height < ResizeFactor Then
                    ResizeFactor = Root.LogoImageSize.Height / Image.Size.Height
                End If
                If ResizeFactor > 1 Then ResizeFactor = 1
                ' CInt rounds to the nearest integer, with halves going to even, so 333 x 0.6 =
                ' 199.8 gives 200 pixels. The new Bitmap holds its own pixels, which is why the
                ' source image can be disposed on the next line.
                Root.Project.OurLogo = New Bitmap(Image, CInt(Image.Size.Width * ResizeFactor), CInt(Image.Size.Height * ResizeFactor))
                Image.Dispose()

                ' The picture box shows the bitmap just stored in the project, so the display and
                ' the model share the same logo object.
                PictureBoxOurLogo.BackgroundImage = Root.Project.OurLogo
            End If
        End If

    End Sub

    Private Sub BtnYourLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYourLoadImage.Click
        ' Same flow as the "our" logo button: probe the file, reload it, scale it to fit
        ' Root.LogoImageSize without enlarging, then store it as YourLogo.
        OpenFileDialogImage.FileName = ""
        If OpenFileDialogImage.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim IsValidImage As Boolean = True
            Dim ResizeFactor As Double = 1
            Dim Image As Image
            Try
                ' The probe load is disposed at once; only a failure here stops the logo from
                ' being replaced.
                Image = Image.FromFile(OpenFileDialogImage.FileName)
                Image.Dispose()
            Catch ex As Exception
                IsValidImage = False
                MessageBox.Show(Translate("Could not load image file.") & ControlChars.NewLine & Translate("Please contact Brisavik for more information. (www.brisavik.com)"), Root.ProgramTitleShort)
            End Try

            If IsValidImage Then
                Image = Image.FromFile(OpenFileDialogImage.FileName)
                ' Takes the smaller of the width and height ratios, as for the other logo, so the
                ' image keeps its proportions.
                If Root.LogoImageSize.Width / Image.Size.Width < ResizeFactor Then
                    ResizeFactor = Root.LogoImageSize.Width / Image.Size.Width
                End If
                If Root.LogoImageSize.Height / Image.Size.Height < ResizeFactor Then
                    ResizeFactor = Root.LogoImageSize.Height / Image.Size.Height
                End If
                If ResizeFactor > 1 Then ResizeFactor = 1
                ' The scaled copy becomes the project's logo, and the loaded source is released
                ' right after.
                Root.Project.YourLogo = New Bitmap(Image, CInt(Image.Size.Width * ResizeFactor), CInt(Image.Size.Height * ResizeFactor))
                Image.Dispose()
                PictureBoxYourLogo.BackgroundImage = Root.Project.YourLogo
            End If
        End If

    End Sub

    Private Sub CheckBoxParasiticPower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxParasiticPower.CheckedChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' The flag is saved first, and then the dependent parasitic power controls follow the
        ' checkbox state. This happens even when SaveValues suppressed the write.
        If Root.SaveValues Then currLuminaire.ParasiticPowerEnabled = CheckBoxParasiticPower.Checked
        LabParasiticPower.Enabled = CheckBoxParasiticPower.Checked
        LabParasiticPowerUnit.Enabled = CheckBoxParasiticPower.Checked
        LabTimeConnectedToPower.Enabled = CheckBoxParasiticPower.Checked
        TextParasiticPower.Enabled = CheckBoxParasiticPower.Checked
        LabTimeConnectedToPowerUnit.Enabled = CheckBoxParasiticPower.Checked
        TextTimeConnectedToPower.Enabled = CheckBoxParasiticPower.Checked
        ' Reloads the selected node into the form so that the fields affected by the toggle show
        ' the model's current values.
        LoadValuesToForm(projTree.SelectedNode)
    End Sub

    Private Sub CheckBoxBallastChanges_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBallastChanges.CheckedChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' The ballast fields are enabled only while ballast changes are switched on. The flag is
        ' written to the luminaire before the form is reloaded.
        If Root.SaveValues Then currLuminaire.BallastChangesEnabled = CheckBoxBallastChanges.Checked
        LabBallastLifeTimeWith10Reduction.Enabled = CheckBoxBallastChanges.Checked

        LabBallastLifeTimeWith10Reduction.Enabled = CheckBoxBallastChanges.Checked
        ComboBoxBallastLifeTimeWith10Reduction.Enabled = CheckBoxBallastChanges.Checked
        LabBallastLifeTimeWith10ReductionUnit.Enabled = CheckBoxBallastChanges.Checked
        LabCostPerBallast.Enabled = CheckBoxBallastChanges.Checked
        TextCostPerBallast.Enabled = CheckBoxBallastChanges.Checked
        LabCostPerBallastUnit.Enabled = CheckBoxBallastChanges.Checked
        LabBallastReplacementCost.Enabled = CheckBoxBallastChanges.Checked
        TextBallastReplacementCost.Enabled = CheckBoxBallastChanges.Checked
        LabBallastReplacementCostUnit.Enabled = CheckBoxBallastChanges.Checked

        ' Refreshes the form from the model after the ballast toggle, so the enabled fields show
        ' the stored values.
        LoadValuesToForm(projTree.SelectedNode)

    End Sub

    Private Sub TextParasiticPower_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextParasiticPower.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.ParasiticPower, TextParasiticPower)
    End Sub

    Private Sub TextTimeConnectedToPower_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTimeConnectedToPower.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.TimeConnectedToPower, TextTimeConnectedToPower)
        TextTimeConnectedToPower.BackColor = Root.GetValidColor(currLuminaire.TimeConnectedToPowerValid)
    End Sub

    Private Sub ComboBoxBallastLifeTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxBallastLifeTimeWith10Reduction.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.BallastLifeTimeWith10Reduction, ComboBoxBallastLifeTimeWith10Reduction)
    End Sub

    Private Sub ComboBoxBallastLifeTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxBallastLifeTimeWith10Reduction.SelectedIndexChanged
        ComboBoxBallastLifeTimeWith10Reduction.Text = removeLetters(ComboBoxBallastLifeTimeWith10Reduction.Text)
    End Sub

    Private Sub ComboBoxBallastLifeTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ComboBoxBallastLifeTimeWith10Reduction.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ComboBoxBallastLifeTimeWith10Reduction.Text = currLuminaire.BallastLifeTimeWith10Reduction.Text
    End Sub

    Private Sub TextCostPerBallast_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCostPerBallast.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.BallastCost, TextCostPerBallast)
    End Sub

    Private Sub TextBallastReplacementCost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBallastReplacementCost.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        SaveValue(currLuminaire.BallastReplacementCost, TextBallastReplacementCost)
    End Sub

    Private Sub CheckBoxEnergyPriceInflation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEnergyPriceInflation.CheckedChanged
        ' Energy price inflation is a project-wide setting, so it is written to Root.Project
        ' rather than to the selected luminaire.
        If Root.SaveValues Then Root.Project.EnergyPriceInflationEnabled = CheckBoxEnergyPriceInflation.Checked
        TextEnergyPriceInflation.Enabled = CheckBoxEnergyPriceInflation.Checked
        LabEnergyPriceInflationUnit.Enabled = CheckBoxEnergyPriceInflation.Checked
        ' Unlike the volume handlers, this reload is not guarded by a node count, so it relies on
        ' a node being selected.
        LoadValuesToForm(projTree.SelectedNode)
    End Sub

    Private Sub CheckBoxWattagePerAreaAndVolume_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxWattagePerArea.CheckedChanged
        ' Turning off wattage per area also disables the whole wattage per volume group, so the
        ' volume options can only be used while area is on.
        If Root.SaveValues Then Root.Project.WattagePerAreaEnabled = CheckBoxWattagePerArea.Checked
        LabRoomArea.Enabled = CheckBoxWattagePerArea.Checked
        LabRoomAreaUnit.Enabled = CheckBoxWattagePerArea.Checked
        LabRoomAreaUnit2.Enabled = CheckBoxWattagePerArea.Checked
        TextRoomArea.Enabled = CheckBoxWattagePerArea.Checked
        GroupBoxWattagePerVolume.Enabled = CheckBoxWattagePerArea.Checked
        LoadValuesToForm(projTree.SelectedNode)
    End Sub

    Private Sub CheckWattagePerVolume_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckWattagePerVolume.CheckedChanged
        ' Enables the height options for wattage per volume. Whether the height box itself is
        ' active is decided again by the radio button handler.
        If Root.SaveValues Then Root.Project.WattagePerVolumeEnabled = CheckWattagePerVolume.Checked
        RadioButtonSpecifyVolumeHeight.Enabled = CheckWattagePerVolume.Checked
        TextVolumeHeight.Enabled = CheckWattagePerVolume.Checked
        LabVolumeHeightUnit.Enabled = CheckWattagePerVolume.Checked
        RadioButtonVolumeHeightFromLuminaireTypes.Enabled = CheckWattagePerVolume.Checked

        ' The form is reloaded only when the tree has nodes, so toggling this box with an empty
        ' project does not touch the selected node.
        If projTree.Nodes.Count > 0 Then
            LoadValuesToForm(projTree.SelectedNode)
        End If
    End Sub

    Private Sub RadioButtonSpecifyVolumeHeight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSpecifyVolumeHeight.CheckedChanged
        ' The stored flag is True only while the "specify height" option is checked. Choosing the
        ' other option therefore saves False here.
        If Root.SaveValues Then Root.Project.WattagePerVolumeHeightEnabled = RadioButtonSpecifyVolumeHeight.Checked
        TextVolumeHeight.Enabled = RadioButtonSpecifyVolumeHeight.Checked
        LabVolumeHeightUnit.Enabled = RadioButtonSpecifyVolumeHeight.Checked
        If projTree.Nodes.Count > 0 Then
            LoadValuesToForm(projTree.SelectedNode)
        End If
        ' Unchecking a radio button in code does not check its partner, so the other option is
        ' checked here to keep exactly one of the pair selected.
        If RadioButtonSpecifyVolumeHeight.Checked = False Then RadioButtonVolumeHeightFromLuminaireTypes.Checked = True
    End Sub
    Private Sub TextRoomArea_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRoomArea.TextChanged
        ' The room area belongs to the project, so no tree selection is needed for this field.
        SaveValue(Root.Project.RoomArea, TextRoomArea)
    End Sub

    Private Sub TextMountingHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextMountingHeight.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        If Root.SaveValues Then
            ' The mounting height is stored as a string and checked through MountingHeightAsValue.
            ' The colour changes only when a save happens.
            currLuminaire.MountingHeight = TextMountingHeight.Text
            If currLuminaire.MountingHeightAsValue.Valid Then
                TextMountingHeight.BackColor = Root.ColorValid
            Else
                TextMountingHeight.BackColor = Root.ColorInvalid
            End If
        End If
    End Sub

    Private Sub TextVolumeHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextVolumeHeight.TextChanged
        ' The volume height is a project-wide value, saved through SaveValue like the room area.
        SaveValue(Root.Project.WattagePerVolumeHeight, TextVolumeHeight)
    End Sub

    Private Sub TextEnergyPriceInflation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextEnergyPriceInflation.TextChanged
        ' Text typed while the inflation checkbox is off is not saved. The box's Validating
        ' handler then restores the stored inflation text.
        If CheckBoxEnergyPriceInflation.Checked Then SaveValue(Root.Project.EnergyPriceInflationAsValue, TextEnergyPriceInflation)
    End Sub

    Private Sub TextLightSourceName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLightSourceName.TextChanged
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' The light source name is written into the luminaire's text holder, not replaced as an
        ' object.
        If Root.SaveValues Then currLuminaire.LightSourceName.Text = TextLightSourceName.Text
    End Sub

    Private Sub BtnOurRemoveLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOurRemoveLogo.Click
        ' Removal happens only after a Yes answer; No leaves the logo and the saved state as they
        ' were.
        If MessageBox.Show(Translate("Are you sure you want to remove the logotype from the project?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim LogoBuffer() As Byte
            ' The stored logo buffer is replaced by a one-byte array holding 0. The picture box is
            ' then given whatever OurLogo returns for that buffer.
            ReDim LogoBuffer(0)
            LogoBuffer(0) = 0
            Root.Project.OurLogoBuffer = LogoBuffer

            PictureBoxOurLogo.BackgroundImage = Root.Project.OurLogo
            ' Marks the project as having unsaved changes after the logo is removed.
            Root.Project.Saved = False
        End If

    End Sub

    Private Sub BtnYourRemoveLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYourRemoveLogo.Click
        ' Asks for confirmation in the same way as the "our" logo removal before anything changes.
        If MessageBox.Show(Translate("Are you sure you want to remove the logotype from the project?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim LogoBuffer() As Byte
            ReDim LogoBuffer(0)
            LogoBuffer(0) = 0
            ' Replaced with the same one-byte buffer as in the "our" logo case, and the displayed
            ' image is re-read from the project afterwards.
            Root.Project.YourLogoBuffer = LogoBuffer

            PictureBoxYourLogo.BackgroundImage = Root.Project.YourLogo
            Root.Project.Saved = False
        End If
    End Sub

    Private Sub ComboCo2Factor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboCo2Factor.KeyDown
        ' When the inflation box is disabled, TextEnergyCost is passed to MoveSelection in its
        ' place, so a disabled box is never given as a target. CheckBoxWattagePerArea is passed in
        ' both cases.
        If TextEnergyPriceInflation.Enabled Then
            MoveSelection(ComboCo2Factor, TextEnergyPriceInflation, CheckBoxWattagePerArea, e)
        Else
            MoveSelection(ComboCo2Factor, TextEnergyCost, CheckBoxWattagePerArea, e)
        End If

    End Sub

    Private Sub ComboCo2Factor_TextChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles ComboCo2Factor.TextChanged
        ' The CO2 factor is a project value; both typing and list picks reach this handler.
        SaveValue(Root.Project.Co2Factor, ComboCo2Factor)
    End Sub

    Private Sub ComboCo2Factor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboCo2Factor.SelectedIndexChanged
        ' A picked list entry is reduced with removeLetters, and setting Text raises TextChanged,
        ' which saves the stripped value.
        ComboCo2Factor.Text = removeLetters(ComboCo2Factor.Text)
    End Sub

    Private Sub ComboCo2Factor_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ComboCo2Factor.Validating
        ' On leaving, the combo shows the project's stored CO2 factor text instead of the raw
        ' entry.
        ComboCo2Factor.Text = Root.Project.Co2Factor.Text
    End Sub

    Private Sub TextAnualInterest_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextAnualInterest.Validating
        ' Each project-level Validating handler below does the same thing: it rewrites the box
        ' from the project's stored text when focus leaves. None of them cancels the focus change.
        TextAnualInterest.Text = Root.Project.AnnualInterest.Text
    End Sub

    Private Sub TextInflation_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextInflation.Validating
        TextInflation.Text = Root.Project.Inflation.Text
    End Sub

    Private Sub TextCalculationPeriod_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextCalculationPeriod.Validating
        TextCalculationPeriod.Text = Root.Project.CalculationPeriod.Text
    End Sub

    Private Sub TextEnergyCost_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextEnergyCost.Validating
        TextEnergyCost.Text = Root.Project.EnergyCost.Text
    End Sub

    Private Sub TextEnergyPriceInflation_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextEnergyPriceInflation.Validating
        TextEnergyPriceInflation.Text = Root.Project.EnergyPriceInflationAsValue.Text
    End Sub

    Private Sub TextRoomArea_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextRoomArea.Validating
        ' Shows the stored room area text after editing, even if the area box is disabled.
        TextRoomArea.Text = Root.Project.RoomArea.Text
    End Sub

    Private Sub TextVolumeHeight_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextVolumeHeight.Validating
        TextVolumeHeight.Text = Root.Project.WattagePerVolumeHeight.Text
    End Sub

    Private Sub TextMaterialLaberCost_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextMaterialLaberCost.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        TextMaterialLaberCost.Text = currLuminaire.MaterialLaberCost.Text
    End Sub

    Private Sub TextMountingHeight_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextMountingHeight.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' MountingHeight is itself a string on the luminaire, so it is copied straight back into
        ' the box without a .Text property.
        TextMountingHeight.Text = currLuminaire.MountingHeight
    End Sub

    Private Sub TextNoLightSourcesPerLum_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextNoLightSourcesPerLum.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        TextNoLightSourcesPerLum.Text = currLuminaire.NumberOfLightSources.Text
    End Sub

    Private Sub TextLampLifeTime_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextLampLifeTime.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        TextLampLifeTime.Text = currLuminaire.LightSourceLifeTime.Text
    End Sub

    Private Sub TextLightSourcePrice_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextLightSourcePrice.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        TextLightSourcePrice.Text = currLuminaire.LightSourcePrice.Text
    End Sub

    Private Sub TextParasiticPower_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextParasiticPower.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        TextParasiticPower.Text = currLuminaire.ParasiticPower.Text
    End Sub

    Private Sub TextTimeConnectedToPower_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextTimeConnectedToPower.Validating
        Dim currLuminaire As LCCclass.Luminaire = DirectCast(projTree.SelectedNode.Tag, LCCclass.Luminaire)
        ' As with the other luminaire fields, the box ends up showing the model's text for the
        ' selected luminaire once focus leaves.
        TextTimeConnectedToPower.Text = currLuminaire.TimeConnectedToPower.Text
    End Sub
#End Region


End Class
