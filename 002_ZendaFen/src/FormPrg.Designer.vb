Partial Class FormPrg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated code "

#End Region

    Friend WithEvents MenuFormPrg As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projTree As System.Windows.Forms.TreeView
    Friend WithEvents HelpMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'PANELS
    Friend WithEvents PanelSolution As System.Windows.Forms.Panel

    Friend WithEvents LabSolutionName As System.Windows.Forms.Label
    Friend WithEvents TextSolutionName As System.Windows.Forms.TextBox

    '================================================================
    'LUMINAIRE------------------------------------------------------
    '================================================================

    Friend WithEvents TabContLuminaire As System.Windows.Forms.TabControl
    Friend WithEvents TabLum As System.Windows.Forms.TabPage
    Friend WithEvents TabLightSource As System.Windows.Forms.TabPage

    Friend WithEvents BtnCreateLuminaire As System.Windows.Forms.Button

    'Page Luminare

    Friend WithEvents TextManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents LabManufacturer As System.Windows.Forms.Label
    Friend WithEvents TextArticleNo As System.Windows.Forms.TextBox
    Friend WithEvents LabArtNo As System.Windows.Forms.Label
    Friend WithEvents TextLuminaireName As System.Windows.Forms.TextBox
    Friend WithEvents LabLuminaireName As System.Windows.Forms.Label
    Friend WithEvents TextNumberOfLuminaires As System.Windows.Forms.TextBox
    Friend WithEvents LabNumberOfLuminaires As System.Windows.Forms.Label
    Friend WithEvents TextNoLightSourcesPerLum As System.Windows.Forms.TextBox
    Friend WithEvents LabNoLampsPerLum As System.Windows.Forms.Label

    'Page light source

    Friend WithEvents TextTotalLoad As System.Windows.Forms.TextBox
    Friend WithEvents LabSystemEffect As System.Windows.Forms.Label

    '================================================================
    'PROJECT------------------------------------------------------
    '================================================================

    Friend WithEvents TabContProj As System.Windows.Forms.TabControl
    Friend WithEvents TabProj As System.Windows.Forms.TabPage

    Friend WithEvents BtnCreateSolution As System.Windows.Forms.Button

    'Page Project

    Friend WithEvents LabEnergyCost As System.Windows.Forms.Label
    Friend WithEvents TextEnergyCost As System.Windows.Forms.TextBox
    Friend WithEvents LabCalculationPeriod As System.Windows.Forms.Label
    Friend WithEvents TextCalculationPeriod As System.Windows.Forms.TextBox
    Friend WithEvents LabInflation As System.Windows.Forms.Label
    Friend WithEvents TextInflation As System.Windows.Forms.TextBox
    Friend WithEvents LabAnualInterest As System.Windows.Forms.Label
    Friend WithEvents TextAnualInterest As System.Windows.Forms.TextBox
    Friend WithEvents LabelProjName As System.Windows.Forms.Label
    Friend WithEvents TextProjName As System.Windows.Forms.TextBox

    '================================================================
    'LIGHT SOURCES------------------------------------------------------
    '================================================================

    Friend WithEvents TabProjUnitSetup As System.Windows.Forms.TabPage

    'Page Unit Setup

    Friend WithEvents LabUnitWattage As System.Windows.Forms.Label
    Friend WithEvents TextUnitWattage As System.Windows.Forms.TextBox

    Friend WithEvents LabUnitCurrency As System.Windows.Forms.Label
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabAnnualInterestUnit As System.Windows.Forms.Label
    Friend WithEvents LabInflationUnit As System.Windows.Forms.Label
    Friend WithEvents LabEnergyCostUnit As System.Windows.Forms.Label
    Friend WithEvents LabCalculationPeriodUnit As System.Windows.Forms.Label
    Friend WithEvents LabTotalLoadUnit As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnShowResoult As System.Windows.Forms.Button
    Friend WithEvents LabLumPriceUnit As System.Windows.Forms.Label
    Friend WithEvents TextLuminairePrice As System.Windows.Forms.TextBox
    Friend WithEvents LabLuminairePrice As System.Windows.Forms.Label
    Friend WithEvents LabLightSourcePriceUnit As System.Windows.Forms.Label
    Friend WithEvents TextLightSourcePrice As System.Windows.Forms.TextBox
    Friend WithEvents LabLampPrice As System.Windows.Forms.Label
    Friend WithEvents LabMaterialLaberCostUnit As System.Windows.Forms.Label
    Friend WithEvents TextMaterialLaberCost As System.Windows.Forms.TextBox
    Friend WithEvents LabMaterialLaberCost As System.Windows.Forms.Label
    Friend WithEvents TabUsage As System.Windows.Forms.TabPage
    Friend WithEvents TextUsageFactor As System.Windows.Forms.TextBox
    Friend WithEvents LabUsageFactor As System.Windows.Forms.Label
    Friend WithEvents LabBurningDurationUnit As System.Windows.Forms.Label
    Friend WithEvents LabBurningDuration As System.Windows.Forms.Label
    Friend WithEvents LabLampLifeTimeUnit As System.Windows.Forms.Label
    Friend WithEvents TextLampLifeTime As System.Windows.Forms.TextBox
    Friend WithEvents LabLampLifeTime As System.Windows.Forms.Label
    Friend WithEvents LabMaintenanceCostUnit As System.Windows.Forms.Label
    Friend WithEvents TextMaintenanceCost As System.Windows.Forms.TextBox
    Friend WithEvents LabMaintenanceCost As System.Windows.Forms.Label
    Friend WithEvents GroupMaintenance As System.Windows.Forms.GroupBox
    Friend WithEvents LabOpTimeBefCleanUnit As System.Windows.Forms.Label
    Friend WithEvents LabOpTimeBefClean As System.Windows.Forms.Label
    Friend WithEvents TextOpTimeBefClean As System.Windows.Forms.TextBox
    Friend WithEvents LabUsageAmountUnit As System.Windows.Forms.Label
    Friend WithEvents TabContact As System.Windows.Forms.TabPage
    Friend WithEvents LabReplacementCostUnit As System.Windows.Forms.Label
    Friend WithEvents TextReplacementCost As System.Windows.Forms.TextBox
    Friend WithEvents LabReplacementCost As System.Windows.Forms.Label
    Friend WithEvents TextOurReferenceTelephone As System.Windows.Forms.TextBox
    Friend WithEvents LabOurReferenceTelephone As System.Windows.Forms.Label
    Friend WithEvents TextOurReferenceName As System.Windows.Forms.TextBox
    Friend WithEvents LabOurReferenceName As System.Windows.Forms.Label
    Friend WithEvents TextOurReferenceFax As System.Windows.Forms.TextBox
    Friend WithEvents LabOurReferenceFax As System.Windows.Forms.Label
    Friend WithEvents TextOurReferenceEmail As System.Windows.Forms.TextBox
    Friend WithEvents LabOurReferenceEmail As System.Windows.Forms.Label

    Friend WithEvents TextOurReferenceCompany1 As System.Windows.Forms.TextBox
    Friend WithEvents LabOurReferenceCompany As System.Windows.Forms.Label
    Friend WithEvents TextOurReferenceAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents TextOurReferenceAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents LabOurReferenceAddress As System.Windows.Forms.Label
    Friend WithEvents TextOurReferenceCompany2 As System.Windows.Forms.TextBox
    Friend WithEvents CheckExistingSolution As System.Windows.Forms.CheckBox
    Friend WithEvents MenuProjTreeSolution As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateNewLumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjTreeLum As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemRemoveLuminaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DublicateSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DublicateLumToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLuminaireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteLuminaireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnLightSourceGuide As System.Windows.Forms.Button
    Friend WithEvents CheckBoxIncluded As System.Windows.Forms.CheckBox
    Friend WithEvents BtnGetFromLampLifeTime As System.Windows.Forms.Button
    Friend WithEvents BtnOurReferenceSaveAsDefault As System.Windows.Forms.Button
    Friend WithEvents LabDate As System.Windows.Forms.Label
    Friend WithEvents TextDate As System.Windows.Forms.TextBox
    Friend WithEvents LabNotes As System.Windows.Forms.Label
    Friend WithEvents TextSolNotes As System.Windows.Forms.TextBox
    Friend WithEvents TabNotes As System.Windows.Forms.TabPage
    Friend WithEvents TextNotes As System.Windows.Forms.TextBox
    Friend WithEvents ImageListTreeIcons As System.Windows.Forms.ImageList
    Friend WithEvents MenuProjTreeProject As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateNewSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabInstallation As System.Windows.Forms.TabPage
    Friend WithEvents LabControlEqUnit As System.Windows.Forms.Label
    Friend WithEvents TextControlEq As System.Windows.Forms.TextBox
    Friend WithEvents LabControlEq As System.Windows.Forms.Label
    Friend WithEvents LabOtherCostsUnit As System.Windows.Forms.Label
    Friend WithEvents TextOtherCosts As System.Windows.Forms.TextBox
    Friend WithEvents LabOtherCosts As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabOpenFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OpenRecentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabCO2UnitKVAh As System.Windows.Forms.Label
    Friend WithEvents LabCO2FactorCO As System.Windows.Forms.Label

    Friend WithEvents LabCO2Factor2 As System.Windows.Forms.Label
    Friend WithEvents LabCO2Factor As System.Windows.Forms.Label
    Friend WithEvents LabCO2Unit2 As System.Windows.Forms.Label
    Friend WithEvents LabCO2UnitKgCO As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripMnuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsCreateNewSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageLuminaireSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageLuminaireTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTipHelp As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanelPrg As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelProjTree As System.Windows.Forms.Panel
    Friend WithEvents PanelProject As System.Windows.Forms.Panel
    Friend WithEvents PanelLayouts As System.Windows.Forms.Panel
    Friend WithEvents LabControlEqUnitPerLum As System.Windows.Forms.Label
    Friend WithEvents TextControlEqPerLum As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxControlEq As System.Windows.Forms.GroupBox
    Friend WithEvents LabControlEqPerLum As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxOtherCosts As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabOtherCostsPerLum As System.Windows.Forms.Label
    Friend WithEvents LabOtherCostsUnitPerLum As System.Windows.Forms.Label
    Friend WithEvents TextOtherCostsPerLum As System.Windows.Forms.TextBox
    Friend WithEvents ComboOperatingHours As System.Windows.Forms.ComboBox
    Friend WithEvents ComboUnitCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents BtnUsageFactorGuide As System.Windows.Forms.Button
    Friend WithEvents BtnOperatingHoursCalc As System.Windows.Forms.Button
    Friend WithEvents GroupBoxOperatingHours As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxUsageFasctor As System.Windows.Forms.GroupBox
    Friend WithEvents GuidesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LightSourceGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsageFactorGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OperatingHoursCalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableOtherCostsLink As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableControlEqLink As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CopyLuminaireSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteLuminaireSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControlContact As System.Windows.Forms.TabControl
    Friend WithEvents TabPageOurReference As System.Windows.Forms.TabPage
    Friend WithEvents TabPageYourReference As System.Windows.Forms.TabPage
    Friend WithEvents TextYourReferenceName As System.Windows.Forms.TextBox
    Friend WithEvents LabYourReferenceName As System.Windows.Forms.Label

    Friend WithEvents TextYourReferenceAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents LabYourReferenceTelephone As System.Windows.Forms.Label
    Friend WithEvents TextYourReferenceAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents TextYourReferenceTelephone As System.Windows.Forms.TextBox
    Friend WithEvents LabYourReferenceAddress As System.Windows.Forms.Label
    Friend WithEvents LabYourReferenceFax As System.Windows.Forms.Label
    Friend WithEvents TextYourReferenceCompany2 As System.Windows.Forms.TextBox
    Friend WithEvents TextYourReferenceFax As System.Windows.Forms.TextBox
    Friend WithEvents TextYourReferenceCompany1 As System.Windows.Forms.TextBox
    Friend WithEvents LabYourReferenceEmail As System.Windows.Forms.Label
    Friend WithEvents LabYourReferenceCompany As System.Windows.Forms.Label
    Friend WithEvents TextYourReferenceEmail As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxOurLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LabOurLogo As System.Windows.Forms.Label
    Friend WithEvents BtnOurLoadImage As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogImage As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabYourLogo As System.Windows.Forms.Label
    Friend WithEvents BtnYourLoadImage As System.Windows.Forms.Button
    Friend WithEvents PictureBoxYourLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TabBallast As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxBallastChanges As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxBallastChanges As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxParasiticPower As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxParasiticPower As System.Windows.Forms.CheckBox
    Friend WithEvents LabCostPerBallastUnit As System.Windows.Forms.Label
    Friend WithEvents TextCostPerBallast As System.Windows.Forms.TextBox
    Friend WithEvents LabCostPerBallast As System.Windows.Forms.Label
    Friend WithEvents LabBallastLifeTimeWith10ReductionUnit As System.Windows.Forms.Label
    Friend WithEvents LabBallastLifeTimeWith10Reduction As System.Windows.Forms.Label
    Friend WithEvents LabParasiticPowerUnit As System.Windows.Forms.Label
    Friend WithEvents TextParasiticPower As System.Windows.Forms.TextBox
    Friend WithEvents LabParasiticPower As System.Windows.Forms.Label
    Friend WithEvents LabTimeConnectedToPowerUnit As System.Windows.Forms.Label
    Friend WithEvents TextTimeConnectedToPower As System.Windows.Forms.TextBox
    Friend WithEvents LabTimeConnectedToPower As System.Windows.Forms.Label
    Friend WithEvents LabBallastReplacementCostUnit As System.Windows.Forms.Label
    Friend WithEvents TextBallastReplacementCost As System.Windows.Forms.TextBox
    Friend WithEvents LabBallastReplacementCost As System.Windows.Forms.Label
    Friend WithEvents LabEnergyPriceInflationUnit As System.Windows.Forms.Label
    Friend WithEvents CheckBoxEnergyPriceInflation As System.Windows.Forms.CheckBox
    Friend WithEvents TextEnergyPriceInflation As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxWattagePerAreaAndVolume As System.Windows.Forms.GroupBox
    Friend WithEvents LabRoomAreaUnit As System.Windows.Forms.Label
    Friend WithEvents TextRoomArea As System.Windows.Forms.TextBox
    Friend WithEvents LabRoomArea As System.Windows.Forms.Label
End Class
