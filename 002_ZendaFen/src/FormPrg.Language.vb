' Translates the main form's visible text at runtime. TranslateForm sets captions on a fixed list
' of menu items, tabs, labels, buttons and group boxes through setLangVal, attaches help tooltips
' to input controls through setTTHelp, and then refills four drop-down lists from translated
' strings. Both helpers get their text from Root.Translate. setLangVal uses the control's Tag as
' the key, while setTTHelp uses the control's Name prefixed with [TTHelp]. Calling TranslateForm
' again replaces the earlier text rather than adding to it, because every caption is overwritten
' and every list is cleared before it is refilled.
Imports System.Drawing.Drawing2D
Imports ZendaFen.LCCclass
Imports ZendaFen.Popup
Partial Public Class FormPrg
    Inherits System.Windows.Forms.Form

#Region "Language"

    ''' <summary>
    ''' Runs the whole translation pass and returns True unconditionally; the text shown is whatever
    ''' Root.Translate returns at call time for each key.
    ''' </summary>
    Public Function TranslateForm(ByVal langName As String) As Boolean

        ' Captions are set in menu order. The checks on the Options and Tools menus compare the
        ' freshly translated text, so each check must stay after the setLangVal call for its own
        ' item.
        setLangVal(FileToolStripMenuItem)
        setLangVal(NewToolStripMenuItem)
        setLangVal(OpenToolStripMenuItem)
        setLangVal(OpenRecentToolStripMenuItem)
        setLangVal(CloseToolStripMenuItem)
        setLangVal(OptionsToolStripMenuItem)
        ' Keeps the English word visible next to a translated caption. If the translation is
        ' "Valg", the menu reads "Valg/Options"; if the translation is exactly "Options", nothing
        ' is appended. Running TranslateForm twice is safe because setLangVal rewrites the caption
        ' before the append.
        If OptionsToolStripMenuItem.Text <> "Options" Then OptionsToolStripMenuItem.Text &= "/Options"
        setLangVal(SaveToolStripMenuItem)
        setLangVal(SaveAsToolStripMenuItem)
        setLangVal(ExitToolStripMenuItem)
        setLangVal(ToolsCreateNewSolutionToolStripMenuItem)
        setLangVal(ManageLuminaireSolutionToolStripMenuItem)
        setLangVal(ManageLuminaireTypeToolStripMenuItem)
        setLangVal(GuidesToolStripMenuItem)
        setLangVal(ToolsToolStripMenuItem)
        ' Same rule as for Options: a translated caption such as "Verktøy" becomes
        ' "Verktøy/Tools", while the English text stays unchanged.
        If ToolsToolStripMenuItem.Text <> "Tools" Then ToolsToolStripMenuItem.Text &= "/Tools"
        setLangVal(LightSourceGuideToolStripMenuItem)
        setLangVal(UsageFactorGuideToolStripMenuItem)
        setLangVal(OperatingHoursCalculatorToolStripMenuItem)
        setLangVal(HelpMenuToolStripMenuItem)
        setLangVal(HelpToolStripMnuItem)
        setLangVal(SendFeedbackToolStripMenuItem)
        setLangVal(UpdatesToolStripMenuItem)
        setLangVal(AboutToolStripMenuItem)
        setLangVal(AutomaticUpdateCheckToolStripMenuItem)
        setLangVal(UpdatesMustBeConfirmedToolStripMenuItem)
        setLangVal(ToolStripMenuItemOpenManualUpdate)

        ' Context-menu entries for solutions and luminaires go through the same Tag-keyed lookup
        ' as the main menu.
        setLangVal(CreateNewSolutionToolStripMenuItem)
        setLangVal(PasteLuminaireSolutionToolStripMenuItem)
        setLangVal(CreateNewLumToolStripMenuItem)
        setLangVal(PasteLuminaireToolStripMenuItem)
        setLangVal(CopyLuminaireToolStripMenuItem)
        setLangVal(DublicateSolutionToolStripMenuItem)
        setLangVal(RemoveSolutionToolStripMenuItem)
        setLangVal(DublicateLumToolStripMenuItem1)
        setLangVal(CopyLuminaireSolutionToolStripMenuItem)
        setLangVal(ToolStripMenuItemRemoveLuminaire)
        setLangVal(SaveLuminaireTypeToMyDatabaseToolStripMenuItem)
        setLangVal(SaveLuminaireTypeToFileToolStripMenuItem)
        setLangVal(NewEmptyLuminaireToolStripMenuItem)
        setLangVal(CreateLuminaireFromBrisavikDatabaseToolStripMenuItem)
        setLangVal(CreateLuminaireFromFileToolStripMenuItem)
        setLangVal(CreateLuminaireFromMyDatabaseToolStripMenuItem)

        setLangVal(BtnShowResoult)
        setLangVal(TabProj)
        setLangVal(LabDate)
        setLangVal(LabelProjName)
        setLangVal(LabAnualInterest)
        setLangVal(LabInflation)
        setLangVal(LabCalculationPeriod)
        setLangVal(LabCalculationPeriodUnit)
        setLangVal(LabEnergyCost)

        setLangVal(CheckBoxEnergyPriceInflation)
        setLangVal(LabCO2Factor)
        ' Passing True prefixes the caption with five spaces. Only some group boxes get this flag
        ' (for example GroupBoxControlEq is called without it), so the choice is made per control
        ' at each call.
        setLangVal(GroupBoxCoolingEnergy, True)
        setLangVal(LabTimeReduction)
        setLangVal(LabCoolingEfficiency)
        setLangVal(LabCoolingEfficiencyDesc)


        setLangVal(GroupBoxWattagePerAreaAndVolume, True)
        setLangVal(LabRoomArea)
        setLangVal(GroupBoxWattagePerVolume, True)
        setLangVal(RadioButtonSpecifyVolumeHeight)
        setLangVal(RadioButtonVolumeHeightFromLuminaireTypes)
        setLangVal(BtnCreateSolution)
        setLangVal(TabContact)
        setLangVal(TabPageOurReference)
        setLangVal(LabOurReferenceName)
        setLangVal(LabOurReferenceTelephone)
        setLangVal(LabOurReferenceFax)
        setLangVal(LabOurReferenceEmail)
        setLangVal(LabOurReferenceCompany)
        setLangVal(LabOurReferenceAddress)
        setLangVal(LabOurLogo)
        setLangVal(BtnOurLoadImage)
        setLangVal(BtnOurReferenceSaveAsDefault)

        setLangVal(TabPageYourReference)
        setLangVal(LabYourReferenceName)
        setLangVal(LabYourReferenceTelephone)
        setLangVal(LabYourReferenceFax)
        setLangVal(LabYourReferenceEmail)
        setLangVal(LabYourReferenceCompany)
        setLangVal(LabYourReferenceAddress)
        setLangVal(LabYourLogo)
        setLangVal(BtnYourLoadImage)
        setLangVal(TabNotes)
        setLangVal(TabProjUnitSetup)
        setLangVal(LabUnitWattage)
        setLangVal(LabUnitCurrency)
        setLangVal(BtnUnitSaveAsDefault)
        setLangVal(LabSolutionName)
        setLangVal(CheckBoxIncluded)
        setLangVal(CheckExistingSolution)

        setLangVal(LabNotes)
        setLangVal(BtnCreateLuminaire)
        setLangVal(TabLum)
        setLangVal(LabManufacturer)
        setLangVal(LabLuminaireName)
        setLangVal(LabArtNo)
        setLangVal(CheckLightSourceCostIncluded)
        setLangVal(LabLuminairePrice)
        setLangVal(LabMaterialLaberCost)
        setLangVal(LabNumberOfLuminaires)
        setLangVal(LabMountingHeight)
        setLangVal(TabLightSource)
        setLangVal(BtnLightSourceGuide)
        setLangVal(LabLightSourceName)
        setLangVal(LabSystemEffect)
        setLangVal(LabLampLifeTime)
        setLangVal(LabNoLampsPerLum)

        setLangVal(LabLampPrice)
        setLangVal(LabReplacementCost)
        setLangVal(LabLampLifeTimeUnit)

        setLangVal(TabBallast)
        setLangVal(GroupBoxParasiticPower, True)
        setLangVal(LabParasiticPower)

        setLangVal(LabTimeConnectedToPower)
        setLangVal(GroupBoxBallastChanges, True)
        setLangVal(LinkLabBallastChanges)
        setLangVal(LabBallastLifeTimeWith10Reduction)
        setLangVal(LabCostPerBallast)
        setLangVal(LabBallastReplacementCost)

        setLangVal(TabInstallation)
        setLangVal(GroupBoxControlEq)
        setLangVal(LabControlEq)
        setLangVal(LabControlEqPerLum)
        setLangVal(GroupBoxOtherCosts)
        setLangVal(LabOtherCosts)
        setLangVal(LabOtherCostsPerLum)

        setLangVal(TabUsage)
        setLangVal(GroupBoxOperatingHours)
        setLangVal(BtnOperatingHoursCalc)
        setLangVal(LabBurningDuration)
        setLangVal(GroupBoxUsageFasctor)
        setLangVal(BtnUsageFactorGuide)
        setLangVal(LabUsageFactor)
        setLangVal(GroupMaintenance)
        setLangVal(LabMaintenanceCost)
        setLangVal(LabOpTimeBefClean)
        setLangVal(BtnGetFromLampLifeTime)
        setLangVal(LabBurningDurationUnit)
        setLangVal(LabOpTimeBefCleanUnit)

        ' Tooltips are keyed by control Name, not Tag. Renaming one of these controls changes its
        ' lookup key from "[TTHelp]OldName" to "[TTHelp]NewName".
        setTTHelp(TextProjName)
        setTTHelp(TextDate)
        setTTHelp(TextAnualInterest)
        setTTHelp(TextInflation)
        setTTHelp(TextCalculationPeriod)
        setTTHelp(TextEnergyCost)
        setTTHelp(CheckBoxEnergyPriceInflation)
        setTTHelp(TextEnergyPriceInflation)
        setTTHelp(ComboCo2Factor)
        setTTHelp(CheckBoxCoolingEnergy)
        setTTHelp(TextCoolingSystemUsageFactor)
        setTTHelp(ComboBoxCoolingEfficiency)

        setTTHelp(CheckBoxWattagePerArea)
        setTTHelp(TextRoomArea)
        setTTHelp(CheckWattagePerVolume)
        setTTHelp(RadioButtonSpecifyVolumeHeight)
        setTTHelp(TextVolumeHeight)
        setTTHelp(RadioButtonVolumeHeightFromLuminaireTypes)
        setTTHelp(TextUnitWattage)
        setTTHelp(ComboUnitCurrency)
        setTTHelp(TextSolutionName)
        setTTHelp(CheckExistingSolution)
        setTTHelp(CheckBoxIncluded)

        setTTHelp(TextManufacturer)
        setTTHelp(TextLuminaireName)
        setTTHelp(TextArticleNo)
        setTTHelp(CheckLightSourceCostIncluded)
        setTTHelp(TextLuminairePrice)
        setTTHelp(TextMaterialLaberCost)
        setTTHelp(TextNumberOfLuminaires)
        setTTHelp(TextMountingHeight)

        setTTHelp(BtnLightSourceGuide)
        setTTHelp(TextLightSourceName)
        setTTHelp(TextNoLightSourcesPerLum)
        setTTHelp(TextTotalLoad)
        setTTHelp(TextLampLifeTime)

        setTTHelp(TextLightSourcePrice)
        setTTHelp(TextReplacementCost)

        setTTHelp(CheckBoxParasiticPower)
        setTTHelp(TextParasiticPower)
        setTTHelp(TextTimeConnectedToPower)
        setTTHelp(CheckBoxBallastChanges)
        setTTHelp(ComboBoxBallastLifeTimeWith10Reduction)
        setTTHelp(TextCostPerBallast)
        setTTHelp(TextBallastReplacementCost)
        setTTHelp(TextControlEq)
        setTTHelp(TextControlEqPerLum)
        setTTHelp(TextOtherCosts)
        setTTHelp(TextOtherCostsPerLum)

        setTTHelp(BtnOperatingHoursCalc)
        setTTHelp(ComboOperatingHours)
        setTTHelp(BtnUsageFactorGuide)
        setTTHelp(TextUsageFactor)
        setTTHelp(TextMaintenanceCost)
        setTTHelp(TextOpTimeBefClean)
        setTTHelp(BtnGetFromLampLifeTime)

        ' if OperatingHours needs to be translated reload list
        ComboOperatingHours.Items.Clear()
        ' The translated resource is one string with "<" between entries, so "A<B<C" becomes the
        ' three items A, B and C. Clearing first keeps repeated calls from stacking duplicate
        ' entries. It also removes any current selection in the combo box.
        ComboOperatingHours.Items.AddRange(Root.Translate("[DropDown]UsageFactor").Split("<"))
        ' If BallastChanges needs to be translated reload list
        ComboBoxBallastLifeTimeWith10Reduction.Items.Clear()
        ' Brisavik and Instalation share the same ballast list. Every other company gets the
        ' "NonBrisavik" list.
        Select Case Root.ProgramCompany
            ' The list choice depends on Root.ProgramCompany at the moment of the call. Changing
            ' the company without calling TranslateForm again leaves the previous list in place.
            Case ProgramCompanies.Brisavik
                    ComboBoxBallastLifeTimeWith10Reduction.Items.AddRange(Root.Translate("[DropDown]ComboBoxBallastTo10Fail").Split("<"))
            Case ProgramCompanies.Instalation
                    ComboBoxBallastLifeTimeWith10Reduction.Items.AddRange(Root.Translate("[DropDown]ComboBoxBallastTo10Fail").Split("<"))
            ' Any ProgramCompanies value other than the two listed, including values added later,
            ' falls through to the NonBrisavik list.
            Case Else
                    ComboBoxBallastLifeTimeWith10Reduction.Items.AddRange(Root.Translate("[DropDown]ComboBoxBallastTo10FailNonBrisavik").Split("<"))
        End Select

        ' The CO2 factor list is rebuilt with the same "<"-separated format and clear-then-fill
        ' order as the lists above.
        ComboCo2Factor.Items.Clear()
        ComboCo2Factor.Items.AddRange(Root.Translate("[DropDown]ComboCo2Factor").Split("<"))

        ' The cooling efficiency list is rebuilt the same way, so its items follow the current
        ' translation after every call.
        ComboBoxCoolingEfficiency.Items.Clear()
        ComboBoxCoolingEfficiency.Items.AddRange(Root.Translate("[DropDown]CoolingEfficiency").Split("<"))

        Return True
    End Function

    ''' <summary>
    ''' Item is typed as Object, so .Text and .tag are resolved by late binding at runtime. That is
    ''' what lets one method handle menu items, tab pages, labels and buttons alike. A passed object
    ''' without those members fails at the call, not at compile time. Returns True whenever the
    ''' assignment completes.
    ''' </summary>
    Public Function setLangVal(ByVal Item As Object, Optional ByVal Indent As Boolean = False) As Boolean
        Dim Ind As String = ""
        ' The five spaces become part of the caption text itself; nothing else on the control
        ' changes.
        If Indent Then Ind = "     " 'Indent for subitems
        ' Whatever the control's Tag holds is passed as the lookup key, so every control in the
        ' list above needs its Tag set to a resource key before TranslateForm runs.
        Item.Text = Ind & Root.Translate(Item.tag)
        Return True
    End Function

    ''' <summary>
    ''' Builds the tooltip key from the control's Name, so TextProjName looks up
    ''' "[TTHelp]TextProjName". SetToolTip replaces any tooltip already set on that control, which
    ''' keeps repeated translation passes from piling up tips.
    ''' </summary>
    Public Function setTTHelp(ByVal Item As Object) As Boolean
        'TTHelp is the resource name fore the ToolTips
        ToolTipHelp.SetToolTip(Item, Root.Translate("[TTHelp]" + Item.Name))
        ' The True result carries no status; a failed lookup or conversion surfaces from the calls
        ' above, not through this return value.
        Return True
    End Function

#End Region 'End Language-------------

End Class
