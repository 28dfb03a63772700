Partial Class FormPrg
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrg))
        Me.MenuFormPrg = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenRecentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsCreateNewSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageLuminaireSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageLuminaireTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GuidesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightSourceGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperatingHoursCalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsageFactorGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMnuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendFeedbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.UpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStripUpdates = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AutomaticUpdateCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatesMustBeConfirmedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemOpenManualUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuProjTreeSolution = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CreateNewLumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteLuminaireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyLuminaireSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DublicateSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuProjTreeLum = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DublicateLumToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyLuminaireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemRemoveLuminaire = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveLuminaireTypeToMyDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveLuminaireTypeToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.projTree = New System.Windows.Forms.TreeView()
        Me.ImageListTreeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelSolution = New System.Windows.Forms.Panel()
        Me.CheckExistingSolution = New System.Windows.Forms.CheckBox()
        Me.LabNotes = New System.Windows.Forms.Label()
        Me.TextSolNotes = New System.Windows.Forms.TextBox()
        Me.CheckBoxIncluded = New System.Windows.Forms.CheckBox()
        Me.BtnCreateLuminaire = New System.Windows.Forms.Button()
        Me.TextSolutionName = New System.Windows.Forms.TextBox()
        Me.LabSolutionName = New System.Windows.Forms.Label()
        Me.TabContLuminaire = New System.Windows.Forms.TabControl()
        Me.TabLum = New System.Windows.Forms.TabPage()
        Me.CheckLightSourceCostIncluded = New System.Windows.Forms.CheckBox()
        Me.LabMountingHeightUnit = New System.Windows.Forms.Label()
        Me.LabMountingHeight = New System.Windows.Forms.Label()
        Me.TextMountingHeight = New System.Windows.Forms.TextBox()
        Me.LabMaterialLaberCostUnit = New System.Windows.Forms.Label()
        Me.LabLumPriceUnit = New System.Windows.Forms.Label()
        Me.TextLuminairePrice = New System.Windows.Forms.TextBox()
        Me.TextMaterialLaberCost = New System.Windows.Forms.TextBox()
        Me.LabMaterialLaberCost = New System.Windows.Forms.Label()
        Me.LabLuminairePrice = New System.Windows.Forms.Label()
        Me.TextArticleNo = New System.Windows.Forms.TextBox()
        Me.LabNumberOfLuminaires = New System.Windows.Forms.Label()
        Me.LabArtNo = New System.Windows.Forms.Label()
        Me.TextNumberOfLuminaires = New System.Windows.Forms.TextBox()
        Me.TextLuminaireName = New System.Windows.Forms.TextBox()
        Me.LabLuminaireName = New System.Windows.Forms.Label()
        Me.TextManufacturer = New System.Windows.Forms.TextBox()
        Me.LabManufacturer = New System.Windows.Forms.Label()
        Me.TabLightSource = New System.Windows.Forms.TabPage()
        Me.TextLightSourceName = New System.Windows.Forms.TextBox()
        Me.LabLightSourceName = New System.Windows.Forms.Label()
        Me.BtnLightSourceGuide = New System.Windows.Forms.Button()
        Me.LabReplacementCostUnit = New System.Windows.Forms.Label()
        Me.TextReplacementCost = New System.Windows.Forms.TextBox()
        Me.LabReplacementCost = New System.Windows.Forms.Label()
        Me.LabLampLifeTimeUnit = New System.Windows.Forms.Label()
        Me.TextLampLifeTime = New System.Windows.Forms.TextBox()
        Me.LabLampLifeTime = New System.Windows.Forms.Label()
        Me.LabLightSourcePriceUnit = New System.Windows.Forms.Label()
        Me.TextLightSourcePrice = New System.Windows.Forms.TextBox()
        Me.LabLampPrice = New System.Windows.Forms.Label()
        Me.LabTotalLoadUnit = New System.Windows.Forms.Label()
        Me.LabSystemEffect = New System.Windows.Forms.Label()
        Me.TextTotalLoad = New System.Windows.Forms.TextBox()
        Me.TextNoLightSourcesPerLum = New System.Windows.Forms.TextBox()
        Me.LabNoLampsPerLum = New System.Windows.Forms.Label()
        Me.TabBallast = New System.Windows.Forms.TabPage()
        Me.GroupBoxParasiticPower = New System.Windows.Forms.GroupBox()
        Me.LabParasiticPowerUnit = New System.Windows.Forms.Label()
        Me.TextParasiticPower = New System.Windows.Forms.TextBox()
        Me.LabParasiticPower = New System.Windows.Forms.Label()
        Me.LabTimeConnectedToPowerUnit = New System.Windows.Forms.Label()
        Me.TextTimeConnectedToPower = New System.Windows.Forms.TextBox()
        Me.LabTimeConnectedToPower = New System.Windows.Forms.Label()
        Me.CheckBoxParasiticPower = New System.Windows.Forms.CheckBox()
        Me.GroupBoxBallastChanges = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabBallastChanges = New System.Windows.Forms.LinkLabel()
        Me.PanelBallastReplacementValues = New System.Windows.Forms.Panel()
        Me.LabBallastLifeTimeWith10Reduction = New System.Windows.Forms.Label()
        Me.ComboBoxBallastLifeTimeWith10Reduction = New System.Windows.Forms.ComboBox()
        Me.LabBallastLifeTimeWith10ReductionUnit = New System.Windows.Forms.Label()
        Me.LabBallastReplacementCostUnit = New System.Windows.Forms.Label()
        Me.LabCostPerBallast = New System.Windows.Forms.Label()
        Me.TextBallastReplacementCost = New System.Windows.Forms.TextBox()
        Me.TextCostPerBallast = New System.Windows.Forms.TextBox()
        Me.LabBallastReplacementCost = New System.Windows.Forms.Label()
        Me.LabCostPerBallastUnit = New System.Windows.Forms.Label()
        Me.CheckBoxBallastChanges = New System.Windows.Forms.CheckBox()
        Me.TabInstallation = New System.Windows.Forms.TabPage()
        Me.GroupBoxOtherCosts = New System.Windows.Forms.GroupBox()
        Me.TableOtherCostsLink = New System.Windows.Forms.TableLayoutPanel()
        Me.LabOtherCostsUnitPerLum = New System.Windows.Forms.Label()
        Me.TextOtherCosts = New System.Windows.Forms.TextBox()
        Me.TextOtherCostsPerLum = New System.Windows.Forms.TextBox()
        Me.LabOtherCostsUnit = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LabOtherCostsPerLum = New System.Windows.Forms.Label()
        Me.LabOtherCosts = New System.Windows.Forms.Label()
        Me.GroupBoxControlEq = New System.Windows.Forms.GroupBox()
        Me.TableControlEqLink = New System.Windows.Forms.TableLayoutPanel()
        Me.TextControlEq = New System.Windows.Forms.TextBox()
        Me.LabControlEqUnitPerLum = New System.Windows.Forms.Label()
        Me.TextControlEqPerLum = New System.Windows.Forms.TextBox()
        Me.LabControlEqUnit = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabControlEqPerLum = New System.Windows.Forms.Label()
        Me.LabControlEq = New System.Windows.Forms.Label()
        Me.TabUsage = New System.Windows.Forms.TabPage()
        Me.GroupBoxOperatingHours = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabBurningDurationUnit = New System.Windows.Forms.Label()
        Me.ComboOperatingHours = New System.Windows.Forms.ComboBox()
        Me.BtnOperatingHoursCalc = New System.Windows.Forms.Button()
        Me.LabBurningDuration = New System.Windows.Forms.Label()
        Me.GroupBoxUsageFasctor = New System.Windows.Forms.GroupBox()
        Me.TextUsageFactor = New System.Windows.Forms.TextBox()
        Me.BtnUsageFactorGuide = New System.Windows.Forms.Button()
        Me.LabUsageFactor = New System.Windows.Forms.Label()
        Me.LabUsageAmountUnit = New System.Windows.Forms.Label()
        Me.GroupMaintenance = New System.Windows.Forms.GroupBox()
        Me.BtnGetFromLampLifeTime = New System.Windows.Forms.Button()
        Me.LabOpTimeBefCleanUnit = New System.Windows.Forms.Label()
        Me.LabOpTimeBefClean = New System.Windows.Forms.Label()
        Me.TextOpTimeBefClean = New System.Windows.Forms.TextBox()
        Me.LabMaintenanceCostUnit = New System.Windows.Forms.Label()
        Me.LabMaintenanceCost = New System.Windows.Forms.Label()
        Me.TextMaintenanceCost = New System.Windows.Forms.TextBox()
        Me.TabContProj = New System.Windows.Forms.TabControl()
        Me.TabProj = New System.Windows.Forms.TabPage()
        Me.GroupBoxCoolingEnergy = New System.Windows.Forms.GroupBox()
        Me.LabCoolingEfficiencyDesc = New System.Windows.Forms.Label()
        Me.LabCoolingEfficiencyUnitD = New System.Windows.Forms.Label()
        Me.LabCoolingEfficiencyUnitC = New System.Windows.Forms.Label()
        Me.LabCoolingEfficiencyUnitB = New System.Windows.Forms.Label()
        Me.ComboBoxCoolingEfficiency = New System.Windows.Forms.ComboBox()
        Me.TextCoolingSystemUsageFactor = New System.Windows.Forms.TextBox()
        Me.LabCoolingEfficiencyUnitA = New System.Windows.Forms.Label()
        Me.LabCoolingEfficiency = New System.Windows.Forms.Label()
        Me.CheckBoxCoolingEnergy = New System.Windows.Forms.CheckBox()
        Me.LabTimeReductionUnit = New System.Windows.Forms.Label()
        Me.LabTimeReduction = New System.Windows.Forms.Label()
        Me.ComboCo2Factor = New System.Windows.Forms.ComboBox()
        Me.GroupBoxWattagePerAreaAndVolume = New System.Windows.Forms.GroupBox()
        Me.GroupBoxWattagePerVolume = New System.Windows.Forms.GroupBox()
        Me.RadioButtonVolumeHeightFromLuminaireTypes = New System.Windows.Forms.RadioButton()
        Me.LabVolumeHeightUnit = New System.Windows.Forms.Label()
        Me.RadioButtonSpecifyVolumeHeight = New System.Windows.Forms.RadioButton()
        Me.TextVolumeHeight = New System.Windows.Forms.TextBox()
        Me.CheckWattagePerVolume = New System.Windows.Forms.CheckBox()
        Me.LabRoomAreaUnit2 = New System.Windows.Forms.Label()
        Me.LabRoomAreaUnit = New System.Windows.Forms.Label()
        Me.TextRoomArea = New System.Windows.Forms.TextBox()
        Me.LabRoomArea = New System.Windows.Forms.Label()
        Me.CheckBoxWattagePerArea = New System.Windows.Forms.CheckBox()
        Me.LabEnergyPriceInflationUnit = New System.Windows.Forms.Label()
        Me.CheckBoxEnergyPriceInflation = New System.Windows.Forms.CheckBox()
        Me.TextEnergyPriceInflation = New System.Windows.Forms.TextBox()
        Me.LabCO2UnitKVAh = New System.Windows.Forms.Label()
        Me.LabCO2Unit2 = New System.Windows.Forms.Label()
        Me.LabCO2UnitKgCO = New System.Windows.Forms.Label()
        Me.LabCO2Factor = New System.Windows.Forms.Label()
        Me.LabCO2Factor2 = New System.Windows.Forms.Label()
        Me.LabCO2FactorCO = New System.Windows.Forms.Label()
        Me.LabDate = New System.Windows.Forms.Label()
        Me.TextDate = New System.Windows.Forms.TextBox()
        Me.LabEnergyCostUnit = New System.Windows.Forms.Label()
        Me.LabCalculationPeriodUnit = New System.Windows.Forms.Label()
        Me.LabAnnualInterestUnit = New System.Windows.Forms.Label()
        Me.LabInflationUnit = New System.Windows.Forms.Label()
        Me.LabEnergyCost = New System.Windows.Forms.Label()
        Me.TextEnergyCost = New System.Windows.Forms.TextBox()
        Me.LabCalculationPeriod = New System.Windows.Forms.Label()
        Me.TextCalculationPeriod = New System.Windows.Forms.TextBox()
        Me.LabInflation = New System.Windows.Forms.Label()
        Me.TextInflation = New System.Windows.Forms.TextBox()
        Me.LabAnualInterest = New System.Windows.Forms.Label()
        Me.TextAnualInterest = New System.Windows.Forms.TextBox()
        Me.LabelProjName = New System.Windows.Forms.Label()
        Me.TextProjName = New System.Windows.Forms.TextBox()
        Me.TabContact = New System.Windows.Forms.TabPage()
        Me.TabControlContact = New System.Windows.Forms.TabControl()
        Me.TabPageOurReference = New System.Windows.Forms.TabPage()
        Me.BtnOurRemoveLogo = New System.Windows.Forms.Button()
        Me.BtnOurLoadImage = New System.Windows.Forms.Button()
        Me.LabOurLogo = New System.Windows.Forms.Label()
        Me.PictureBoxOurLogo = New System.Windows.Forms.PictureBox()
        Me.TextOurReferenceName = New System.Windows.Forms.TextBox()
        Me.BtnOurReferenceSaveAsDefault = New System.Windows.Forms.Button()
        Me.LabOurReferenceName = New System.Windows.Forms.Label()
        Me.TextOurReferenceAddress2 = New System.Windows.Forms.TextBox()
        Me.LabOurReferenceTelephone = New System.Windows.Forms.Label()
        Me.TextOurReferenceAddress1 = New System.Windows.Forms.TextBox()
        Me.TextOurReferenceTelephone = New System.Windows.Forms.TextBox()
        Me.LabOurReferenceAddress = New System.Windows.Forms.Label()
        Me.LabOurReferenceFax = New System.Windows.Forms.Label()
        Me.TextOurReferenceCompany2 = New System.Windows.Forms.TextBox()
        Me.TextOurReferenceFax = New System.Windows.Forms.TextBox()
        Me.TextOurReferenceCompany1 = New System.Windows.Forms.TextBox()
        Me.LabOurReferenceEmail = New System.Windows.Forms.Label()
        Me.LabOurReferenceCompany = New System.Windows.Forms.Label()
        Me.TextOurReferenceEmail = New System.Windows.Forms.TextBox()
        Me.TabPageYourReference = New System.Windows.Forms.TabPage()
        Me.BtnYourRemoveLogo = New System.Windows.Forms.Button()
        Me.LabYourLogo = New System.Windows.Forms.Label()
        Me.BtnYourLoadImage = New System.Windows.Forms.Button()
        Me.TextYourReferenceName = New System.Windows.Forms.TextBox()
        Me.LabYourReferenceName = New System.Windows.Forms.Label()
        Me.TextYourReferenceAddress2 = New System.Windows.Forms.TextBox()
        Me.LabYourReferenceTelephone = New System.Windows.Forms.Label()
        Me.TextYourReferenceAddress1 = New System.Windows.Forms.TextBox()
        Me.TextYourReferenceTelephone = New System.Windows.Forms.TextBox()
        Me.LabYourReferenceAddress = New System.Windows.Forms.Label()
        Me.LabYourReferenceFax = New System.Windows.Forms.Label()
        Me.TextYourReferenceCompany2 = New System.Windows.Forms.TextBox()
        Me.TextYourReferenceFax = New System.Windows.Forms.TextBox()
        Me.TextYourReferenceCompany1 = New System.Windows.Forms.TextBox()
        Me.LabYourReferenceEmail = New System.Windows.Forms.Label()
        Me.LabYourReferenceCompany = New System.Windows.Forms.Label()
        Me.TextYourReferenceEmail = New System.Windows.Forms.TextBox()
        Me.PictureBoxYourLogo = New System.Windows.Forms.PictureBox()
        Me.TabNotes = New System.Windows.Forms.TabPage()
        Me.TextNotes = New System.Windows.Forms.TextBox()
        Me.TabProjUnitSetup = New System.Windows.Forms.TabPage()
        Me.BtnUnitSaveAsDefault = New System.Windows.Forms.Button()
        Me.ComboUnitCurrency = New System.Windows.Forms.ComboBox()
        Me.LabUnitCurrency = New System.Windows.Forms.Label()
        Me.LabUnitWattage = New System.Windows.Forms.Label()
        Me.TextUnitWattage = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BtnShowResoult = New System.Windows.Forms.Button()
        Me.MenuProjTreeProject = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CreateNewSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteLuminaireSolutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabOpenFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripUpdateStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBarUpdate = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolTipHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanelPrg = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelLayouts = New System.Windows.Forms.Panel()
        Me.PanelProject = New System.Windows.Forms.Panel()
        Me.BtnCreateSolution = New System.Windows.Forms.Button()
        Me.PanelProjTree = New System.Windows.Forms.Panel()
        Me.OpenFileDialogImage = New System.Windows.Forms.OpenFileDialog()
        Me.MenuCreateLuminaire = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewEmptyLuminaireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateLuminaireFromBrisavikDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateLuminaireFromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateLuminaireFromMyDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialogLuminaire = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialogLuminaire = New System.Windows.Forms.OpenFileDialog()
        Me.BackgroundWorkerUpdater = New System.ComponentModel.BackgroundWorker()
        Me.MenuFormPrg.SuspendLayout()
        Me.MenuStripUpdates.SuspendLayout()
        Me.MenuProjTreeSolution.SuspendLayout()
        Me.MenuProjTreeLum.SuspendLayout()
        Me.PanelSolution.SuspendLayout()
        Me.TabContLuminaire.SuspendLayout()
        Me.TabLum.SuspendLayout()
        Me.TabLightSource.SuspendLayout()
        Me.TabBallast.SuspendLayout()
        Me.GroupBoxParasiticPower.SuspendLayout()
        Me.GroupBoxBallastChanges.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PanelBallastReplacementValues.SuspendLayout()
        Me.TabInstallation.SuspendLayout()
        Me.GroupBoxOtherCosts.SuspendLayout()
        Me.TableOtherCostsLink.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxControlEq.SuspendLayout()
        Me.TableControlEqLink.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabUsage.SuspendLayout()
        Me.GroupBoxOperatingHours.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxUsageFasctor.SuspendLayout()
        Me.GroupMaintenance.SuspendLayout()
        Me.TabContProj.SuspendLayout()
        Me.TabProj.SuspendLayout()
        Me.GroupBoxCoolingEnergy.SuspendLayout()
        Me.GroupBoxWattagePerAreaAndVolume.SuspendLayout()
        Me.GroupBoxWattagePerVolume.SuspendLayout()
        Me.TabContact.SuspendLayout()
        Me.TabControlContact.SuspendLayout()
        Me.TabPageOurReference.SuspendLayout()
        CType(Me.PictureBoxOurLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageYourReference.SuspendLayout()
        CType(Me.PictureBoxYourLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNotes.SuspendLayout()
        Me.TabProjUnitSetup.SuspendLayout()
        Me.MenuProjTreeProject.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanelPrg.SuspendLayout()
        Me.PanelLayouts.SuspendLayout()
        Me.PanelProject.SuspendLayout()
        Me.PanelProjTree.SuspendLayout()
        Me.MenuCreateLuminaire.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuFormPrg
        '
        Me.MenuFormPrg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpMenuToolStripMenuItem})
        Me.MenuFormPrg.Location = New System.Drawing.Point(0, 0)
        Me.MenuFormPrg.Name = "MenuFormPrg"
        Me.MenuFormPrg.Size = New System.Drawing.Size(1284, 24)
        Me.MenuFormPrg.TabIndex = 2
        Me.MenuFormPrg.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.OpenRecentToolStripMenuItem, Me.CloseToolStripMenuItem, Me.ToolStripSeparator6, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Tag = "File"
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = My.Resources.Resources.newProject
        Me.NewToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NewToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.NewToolStripMenuItem.Tag = "New project"
        Me.NewToolStripMenuItem.Text = "New project"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.open
        Me.OpenToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OpenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.OpenToolStripMenuItem.Tag = "Open project"
        Me.OpenToolStripMenuItem.Text = "Open project"
        '
        'OpenRecentToolStripMenuItem
        '
        Me.OpenRecentToolStripMenuItem.Name = "OpenRecentToolStripMenuItem"
        Me.OpenRecentToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.OpenRecentToolStripMenuItem.Tag = "Open recent"
        Me.OpenRecentToolStripMenuItem.Text = "Open recent"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Enabled = False
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CloseToolStripMenuItem.Tag = "Close project"
        Me.CloseToolStripMenuItem.Text = "Close project"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(185, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Image = My.Resources.Resources.save
        Me.SaveToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SaveToolStripMenuItem.Tag = "Save"
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Enabled = False
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SaveAsToolStripMenuItem.Tag = "Save as"
        Me.SaveAsToolStripMenuItem.Text = "Save as"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(185, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ExitToolStripMenuItem.Tag = "Exit"
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsCreateNewSolutionToolStripMenuItem, Me.ManageLuminaireSolutionToolStripMenuItem, Me.ManageLuminaireTypeToolStripMenuItem, Me.ToolStripSeparator7, Me.GuidesToolStripMenuItem, Me.ToolStripSeparator2, Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Tag = "Tools"
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ToolsCreateNewSolutionToolStripMenuItem
        '
        Me.ToolsCreateNewSolutionToolStripMenuItem.Image = My.Resources.Resources.create_solution
        Me.ToolsCreateNewSolutionToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolsCreateNewSolutionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolsCreateNewSolutionToolStripMenuItem.Name = "ToolsCreateNewSolutionToolStripMenuItem"
        Me.ToolsCreateNewSolutionToolStripMenuItem.Size = New System.Drawing.Size(234, 24)
        Me.ToolsCreateNewSolutionToolStripMenuItem.Tag = "Create new luminaire solution"
        Me.ToolsCreateNewSolutionToolStripMenuItem.Text = "Create new luminaire solution"
        '
        'ManageLuminaireSolutionToolStripMenuItem
        '
        Me.ManageLuminaireSolutionToolStripMenuItem.Name = "ManageLuminaireSolutionToolStripMenuItem"
        Me.ManageLuminaireSolutionToolStripMenuItem.Size = New System.Drawing.Size(234, 24)
        Me.ManageLuminaireSolutionToolStripMenuItem.Tag = "Manage luminaire solution"
        Me.ManageLuminaireSolutionToolStripMenuItem.Text = "Manage luminaire solution"
        '
        'ManageLuminaireTypeToolStripMenuItem
        '
        Me.ManageLuminaireTypeToolStripMenuItem.Name = "ManageLuminaireTypeToolStripMenuItem"
        Me.ManageLuminaireTypeToolStripMenuItem.Size = New System.Drawing.Size(234, 24)
        Me.ManageLuminaireTypeToolStripMenuItem.Tag = "Manage luminaire type"
        Me.ManageLuminaireTypeToolStripMenuItem.Text = "Manage luminaire type"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(231, 6)
        '
        'GuidesToolStripMenuItem
        '
        Me.GuidesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LightSourceGuideToolStripMenuItem, Me.OperatingHoursCalculatorToolStripMenuItem, Me.UsageFactorGuideToolStripMenuItem})
        Me.GuidesToolStripMenuItem.Name = "GuidesToolStripMenuItem"
        Me.GuidesToolStripMenuItem.Size = New System.Drawing.Size(234, 24)
        Me.GuidesToolStripMenuItem.Tag = "Guides"
        Me.GuidesToolStripMenuItem.Text = "Guides"
        '
        'LightSourceGuideToolStripMenuItem
        '
        Me.LightSourceGuideToolStripMenuItem.Name = "LightSourceGuideToolStripMenuItem"
        Me.LightSourceGuideToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.LightSourceGuideToolStripMenuItem.Tag = "Light source guide"
        Me.LightSourceGuideToolStripMenuItem.Text = "Light source guide"
        '
        'OperatingHoursCalculatorToolStripMenuItem
        '
        Me.OperatingHoursCalculatorToolStripMenuItem.Name = "OperatingHoursCalculatorToolStripMenuItem"
        Me.OperatingHoursCalculatorToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.OperatingHoursCalculatorToolStripMenuItem.Tag = "Operating hours calculator"
        Me.OperatingHoursCalculatorToolStripMenuItem.Text = "Operating hours calculator"
        '
        'UsageFactorGuideToolStripMenuItem
        '
        Me.UsageFactorGuideToolStripMenuItem.Name = "UsageFactorGuideToolStripMenuItem"
        Me.UsageFactorGuideToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.UsageFactorGuideToolStripMenuItem.Tag = "Usage factor guide"
        Me.UsageFactorGuideToolStripMenuItem.Text = "Usage factor guide"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(231, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(234, 24)
        Me.OptionsToolStripMenuItem.Tag = "Options"
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'HelpMenuToolStripMenuItem
        '
        Me.HelpMenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMnuItem, Me.SendFeedbackToolStripMenuItem, Me.ToolStripSeparator3, Me.UpdatesToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpMenuToolStripMenuItem.Name = "HelpMenuToolStripMenuItem"
        Me.HelpMenuToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenuToolStripMenuItem.Tag = "Help"
        Me.HelpMenuToolStripMenuItem.Text = "Help"
        '
        'HelpToolStripMnuItem
        '
        Me.HelpToolStripMnuItem.Name = "HelpToolStripMnuItem"
        Me.HelpToolStripMnuItem.Size = New System.Drawing.Size(249, 22)
        Me.HelpToolStripMnuItem.Tag = "Help"
        Me.HelpToolStripMnuItem.Text = "Help"
        '
        'SendFeedbackToolStripMenuItem
        '
        Me.SendFeedbackToolStripMenuItem.Name = "SendFeedbackToolStripMenuItem"
        Me.SendFeedbackToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.SendFeedbackToolStripMenuItem.Tag = "Send a question/Send feedback..."
        Me.SendFeedbackToolStripMenuItem.Text = "Send a question/Send feedback..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(246, 6)
        '
        'UpdatesToolStripMenuItem
        '
        Me.UpdatesToolStripMenuItem.DropDown = Me.MenuStripUpdates
        Me.UpdatesToolStripMenuItem.Name = "UpdatesToolStripMenuItem"
        Me.UpdatesToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.UpdatesToolStripMenuItem.Tag = "Updates"
        Me.UpdatesToolStripMenuItem.Text = "Updates"
        '
        'MenuStripUpdates
        '
        Me.MenuStripUpdates.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutomaticUpdateCheckToolStripMenuItem, Me.UpdatesMustBeConfirmedToolStripMenuItem, Me.ToolStripSeparator11, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripMenuItemOpenManualUpdate})
        Me.MenuStripUpdates.Name = "MenuStripUpdates"
        Me.MenuStripUpdates.OwnerItem = Me.UpdatesToolStripMenuItem
        Me.MenuStripUpdates.Size = New System.Drawing.Size(364, 98)
        '
        'AutomaticUpdateCheckToolStripMenuItem
        '
        Me.AutomaticUpdateCheckToolStripMenuItem.CheckOnClick = True
        Me.AutomaticUpdateCheckToolStripMenuItem.Name = "AutomaticUpdateCheckToolStripMenuItem"
        Me.AutomaticUpdateCheckToolStripMenuItem.Size = New System.Drawing.Size(363, 22)
        Me.AutomaticUpdateCheckToolStripMenuItem.Tag = "Automatically check for Updates on program start-up"
        Me.AutomaticUpdateCheckToolStripMenuItem.Text = "Automatically check for Updates on program start-up"
        '
        'UpdatesMustBeConfirmedToolStripMenuItem
        '
        Me.UpdatesMustBeConfirmedToolStripMenuItem.CheckOnClick = True
        Me.UpdatesMustBeConfirmedToolStripMenuItem.Name = "UpdatesMustBeConfirmedToolStripMenuItem"
        Me.UpdatesMustBeConfirmedToolStripMenuItem.Size = New System.Drawing.Size(363, 22)
        Me.UpdatesMustBeConfirmedToolStripMenuItem.Tag = "Inform me before an update is being installed"
        Me.UpdatesMustBeConfirmedToolStripMenuItem.Text = "Inform me before an update is being installed"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(360, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(363, 22)
        Me.CheckForUpdatesToolStripMenuItem.Tag = "Check for Updates"
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'ToolStripMenuItemOpenManualUpdate
        '
        Me.ToolStripMenuItemOpenManualUpdate.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripMenuItemOpenManualUpdate.Name = "ToolStripMenuItemOpenManualUpdate"
        Me.ToolStripMenuItemOpenManualUpdate.Size = New System.Drawing.Size(363, 22)
        Me.ToolStripMenuItemOpenManualUpdate.Tag = "Open download page to manually update the program"
        Me.ToolStripMenuItemOpenManualUpdate.Text = "Open download page to manually update the program"
        Me.ToolStripMenuItemOpenManualUpdate.Visible = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.AboutToolStripMenuItem.Tag = "About"
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'MenuProjTreeSolution
        '
        Me.MenuProjTreeSolution.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateNewLumToolStripMenuItem, Me.PasteLuminaireToolStripMenuItem, Me.ToolStripSeparator8, Me.CopyLuminaireSolutionToolStripMenuItem, Me.DublicateSolutionToolStripMenuItem, Me.ToolStripSeparator4, Me.RemoveSolutionToolStripMenuItem})
        Me.MenuProjTreeSolution.Name = "MenuProjTree"
        Me.MenuProjTreeSolution.Size = New System.Drawing.Size(231, 146)
        '
        'CreateNewLumToolStripMenuItem
        '
        Me.CreateNewLumToolStripMenuItem.Image = My.Resources.Resources.create_luminaire
        Me.CreateNewLumToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CreateNewLumToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CreateNewLumToolStripMenuItem.Name = "CreateNewLumToolStripMenuItem"
        Me.CreateNewLumToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.CreateNewLumToolStripMenuItem.Tag = "Create new type of luminaire"
        Me.CreateNewLumToolStripMenuItem.Text = "Create new type of luminaire"
        '
        'PasteLuminaireToolStripMenuItem
        '
        Me.PasteLuminaireToolStripMenuItem.Image = My.Resources.Resources.paste
        Me.PasteLuminaireToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PasteLuminaireToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PasteLuminaireToolStripMenuItem.Name = "PasteLuminaireToolStripMenuItem"
        Me.PasteLuminaireToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.PasteLuminaireToolStripMenuItem.Tag = "Paste luminaire type"
        Me.PasteLuminaireToolStripMenuItem.Text = "Paste luminaire type"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(227, 6)
        '
        'CopyLuminaireSolutionToolStripMenuItem
        '
        Me.CopyLuminaireSolutionToolStripMenuItem.Image = My.Resources.Resources.copy
        Me.CopyLuminaireSolutionToolStripMenuItem.Name = "CopyLuminaireSolutionToolStripMenuItem"
        Me.CopyLuminaireSolutionToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.CopyLuminaireSolutionToolStripMenuItem.Tag = "Copy luminaire solution"
        Me.CopyLuminaireSolutionToolStripMenuItem.Text = "Copy luminaire solution"
        '
        'DublicateSolutionToolStripMenuItem
        '
        Me.DublicateSolutionToolStripMenuItem.Image = My.Resources.Resources.duplicate_solution
        Me.DublicateSolutionToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DublicateSolutionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DublicateSolutionToolStripMenuItem.Name = "DublicateSolutionToolStripMenuItem"
        Me.DublicateSolutionToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.DublicateSolutionToolStripMenuItem.Tag = "Duplicate luminaire solution"
        Me.DublicateSolutionToolStripMenuItem.Text = "Duplicate luminaire solution"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(227, 6)
        '
        'RemoveSolutionToolStripMenuItem
        '
        Me.RemoveSolutionToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.RemoveSolutionToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RemoveSolutionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveSolutionToolStripMenuItem.Name = "RemoveSolutionToolStripMenuItem"
        Me.RemoveSolutionToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.RemoveSolutionToolStripMenuItem.Tag = "Remove luminaire solution"
        Me.RemoveSolutionToolStripMenuItem.Text = "Remove luminaire solution"
        '
        'MenuProjTreeLum
        '
        Me.MenuProjTreeLum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DublicateLumToolStripMenuItem1, Me.CopyLuminaireToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolStripMenuItemRemoveLuminaire, Me.ToolStripSeparator10, Me.SaveLuminaireTypeToMyDatabaseToolStripMenuItem, Me.SaveLuminaireTypeToFileToolStripMenuItem})
        Me.MenuProjTreeLum.Name = "MenuProjTree"
        Me.MenuProjTreeLum.Size = New System.Drawing.Size(274, 146)
        '
        'DublicateLumToolStripMenuItem1
        '
        Me.DublicateLumToolStripMenuItem1.Image = My.Resources.Resources.duplicate_luminaire
        Me.DublicateLumToolStripMenuItem1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DublicateLumToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DublicateLumToolStripMenuItem1.Name = "DublicateLumToolStripMenuItem1"
        Me.DublicateLumToolStripMenuItem1.Size = New System.Drawing.Size(273, 26)
        Me.DublicateLumToolStripMenuItem1.Tag = "Duplicate luminaire type"
        Me.DublicateLumToolStripMenuItem1.Text = "Duplicate luminaire type"
        '
        'CopyLuminaireToolStripMenuItem
        '
        Me.CopyLuminaireToolStripMenuItem.Image = My.Resources.Resources.copy
        Me.CopyLuminaireToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CopyLuminaireToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CopyLuminaireToolStripMenuItem.Name = "CopyLuminaireToolStripMenuItem"
        Me.CopyLuminaireToolStripMenuItem.Size = New System.Drawing.Size(273, 26)
        Me.CopyLuminaireToolStripMenuItem.Tag = "Copy luminaire type"
        Me.CopyLuminaireToolStripMenuItem.Text = "Copy luminaire type"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(270, 6)
        '
        'ToolStripMenuItemRemoveLuminaire
        '
        Me.ToolStripMenuItemRemoveLuminaire.Image = My.Resources.Resources.delete
        Me.ToolStripMenuItemRemoveLuminaire.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripMenuItemRemoveLuminaire.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItemRemoveLuminaire.Name = "ToolStripMenuItemRemoveLuminaire"
        Me.ToolStripMenuItemRemoveLuminaire.Size = New System.Drawing.Size(273, 26)
        Me.ToolStripMenuItemRemoveLuminaire.Tag = "Remove luminaire type"
        Me.ToolStripMenuItemRemoveLuminaire.Text = "Remove luminaire type"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(270, 6)
        '
        'SaveLuminaireTypeToMyDatabaseToolStripMenuItem
        '
        Me.SaveLuminaireTypeToMyDatabaseToolStripMenuItem.Name = "SaveLuminaireTypeToMyDatabaseToolStripMenuItem"
        Me.SaveLuminaireTypeToMyDatabaseToolStripMenuItem.Size = New System.Drawing.Size(273, 26)
        Me.SaveLuminaireTypeToMyDatabaseToolStripMenuItem.Tag = "Save luminaire type to My luminaires"
        Me.SaveLuminaireTypeToMyDatabaseToolStripMenuItem.Text = "Save luminaire type to My luminaires"
        '
        'SaveLuminaireTypeToFileToolStripMenuItem
        '
        Me.SaveLuminaireTypeToFileToolStripMenuItem.Name = "SaveLuminaireTypeToFileToolStripMenuItem"
        Me.SaveLuminaireTypeToFileToolStripMenuItem.Size = New System.Drawing.Size(273, 26)
        Me.SaveLuminaireTypeToFileToolStripMenuItem.Tag = "Save luminaire type to file..."
        Me.SaveLuminaireTypeToFileToolStripMenuItem.Text = "Save luminaire type to file..."
        '
        'projTree
        '
        Me.projTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.projTree.HideSelection = False
        Me.projTree.ImageIndex = 0
        Me.projTree.ImageList = Me.ImageListTreeIcons
        Me.projTree.Indent = 16
        Me.projTree.Location = New System.Drawing.Point(3, 3)
        Me.projTree.Name = "projTree"
        Me.projTree.SelectedImageIndex = 0
        Me.projTree.ShowRootLines = False
        Me.projTree.Size = New System.Drawing.Size(66, 505)
        Me.projTree.TabIndex = 1
        '
        'ImageListTreeIcons
        '
        Me.ImageListTreeIcons.ImageStream = CType(resources.GetObject("ImageListTreeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTreeIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTreeIcons.Images.SetKeyName(0, "project.png")
        Me.ImageListTreeIcons.Images.SetKeyName(1, "solution.png")
        Me.ImageListTreeIcons.Images.SetKeyName(2, "solution_inactive.png")
        Me.ImageListTreeIcons.Images.SetKeyName(3, "luminaire.png")
        '
        'PanelSolution
        '
        Me.PanelSolution.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelSolution.Controls.Add(Me.CheckExistingSolution)
        Me.PanelSolution.Controls.Add(Me.LabNotes)
        Me.PanelSolution.Controls.Add(Me.TextSolNotes)
        Me.PanelSolution.Controls.Add(Me.CheckBoxIncluded)
        Me.PanelSolution.Controls.Add(Me.BtnCreateLuminaire)
        Me.PanelSolution.Controls.Add(Me.TextSolutionName)
        Me.PanelSolution.Controls.Add(Me.LabSolutionName)
        Me.PanelSolution.Location = New System.Drawing.Point(399, 6)
        Me.PanelSolution.Name = "PanelSolution"
        Me.PanelSolution.Size = New System.Drawing.Size(393, 540)
        Me.PanelSolution.TabIndex = 3
        '
        'CheckExistingSolution
        '
        Me.CheckExistingSolution.AutoEllipsis = True
        Me.CheckExistingSolution.Location = New System.Drawing.Point(15, 34)
        Me.CheckExistingSolution.Name = "CheckExistingSolution"
        Me.CheckExistingSolution.Size = New System.Drawing.Size(375, 30)
        Me.CheckExistingSolution.TabIndex = 2
        Me.CheckExistingSolution.Tag = "Existing solution (reference solution for pay-off calculation)"
        Me.CheckExistingSolution.Text = "Existing solution (reference solution for pay-off calculation)"
        Me.CheckExistingSolution.UseVisualStyleBackColor = True
        '
        'LabNotes
        '
        Me.LabNotes.AutoSize = True
        Me.LabNotes.Location = New System.Drawing.Point(3, 97)
        Me.LabNotes.Name = "LabNotes"
        Me.LabNotes.Size = New System.Drawing.Size(35, 13)
        Me.LabNotes.TabIndex = 6
        Me.LabNotes.Tag = "Notes"
        Me.LabNotes.Text = "Notes"
        '
        'TextSolNotes
        '
        Me.TextSolNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextSolNotes.Location = New System.Drawing.Point(2, 113)
        Me.TextSolNotes.Multiline = True
        Me.TextSolNotes.Name = "TextSolNotes"
        Me.TextSolNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextSolNotes.Size = New System.Drawing.Size(388, 390)
        Me.TextSolNotes.TabIndex = 4
        '
        'CheckBoxIncluded
        '
        Me.CheckBoxIncluded.AutoEllipsis = True
        Me.CheckBoxIncluded.Location = New System.Drawing.Point(15, 64)
        Me.CheckBoxIncluded.Name = "CheckBoxIncluded"
        Me.CheckBoxIncluded.Size = New System.Drawing.Size(375, 30)
        Me.CheckBoxIncluded.TabIndex = 3
        Me.CheckBoxIncluded.Tag = "Visible in output"
        Me.CheckBoxIncluded.Text = "Visible in output"
        Me.CheckBoxIncluded.UseVisualStyleBackColor = True
        '
        'BtnCreateLuminaire
        '
        Me.BtnCreateLuminaire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnCreateLuminaire.AutoSize = True
        Me.BtnCreateLuminaire.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnCreateLuminaire.Image = My.Resources.Resources.create_luminaire
        Me.BtnCreateLuminaire.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCreateLuminaire.Location = New System.Drawing.Point(150, 513)
        Me.BtnCreateLuminaire.MaximumSize = New System.Drawing.Size(393, 24)
        Me.BtnCreateLuminaire.MinimumSize = New System.Drawing.Size(243, 24)
        Me.BtnCreateLuminaire.Name = "BtnCreateLuminaire"
        Me.BtnCreateLuminaire.Size = New System.Drawing.Size(243, 24)
        Me.BtnCreateLuminaire.TabIndex = 5
        Me.BtnCreateLuminaire.Tag = "Create new type of luminaire"
        Me.BtnCreateLuminaire.Text = "Create new type of luminaire"
        Me.BtnCreateLuminaire.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCreateLuminaire.UseVisualStyleBackColor = True
        '
        'TextSolutionName
        '
        Me.TextSolutionName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSolutionName.BackColor = System.Drawing.SystemColors.Window
        Me.TextSolutionName.Location = New System.Drawing.Point(217, 12)
        Me.TextSolutionName.MaxLength = 60
        Me.TextSolutionName.Name = "TextSolutionName"
        Me.TextSolutionName.Size = New System.Drawing.Size(173, 20)
        Me.TextSolutionName.TabIndex = 1
        Me.TextSolutionName.Tag = "[TTHelp]Luminaire solution name"
        '
        'LabSolutionName
        '
        Me.LabSolutionName.Location = New System.Drawing.Point(3, 8)
        Me.LabSolutionName.Name = "LabSolutionName"
        Me.LabSolutionName.Size = New System.Drawing.Size(208, 26)
        Me.LabSolutionName.TabIndex = 1
        Me.LabSolutionName.Tag = "Luminaire solution name"
        Me.LabSolutionName.Text = "Luminaire solution name"
        Me.LabSolutionName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabContLuminaire
        '
        Me.TabContLuminaire.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabContLuminaire.Controls.Add(Me.TabLum)
        Me.TabContLuminaire.Controls.Add(Me.TabLightSource)
        Me.TabContLuminaire.Controls.Add(Me.TabBallast)
        Me.TabContLuminaire.Controls.Add(Me.TabInstallation)
        Me.TabContLuminaire.Controls.Add(Me.TabUsage)
        Me.TabContLuminaire.Location = New System.Drawing.Point(807, 6)
        Me.TabContLuminaire.Name = "TabContLuminaire"
        Me.TabContLuminaire.SelectedIndex = 0
        Me.TabContLuminaire.Size = New System.Drawing.Size(393, 537)
        Me.TabContLuminaire.TabIndex = 4
        '
        'TabLum
        '
        Me.TabLum.Controls.Add(Me.CheckLightSourceCostIncluded)
        Me.TabLum.Controls.Add(Me.LabMountingHeightUnit)
        Me.TabLum.Controls.Add(Me.LabMountingHeight)
        Me.TabLum.Controls.Add(Me.TextMountingHeight)
        Me.TabLum.Controls.Add(Me.LabMaterialLaberCostUnit)
        Me.TabLum.Controls.Add(Me.LabLumPriceUnit)
        Me.TabLum.Controls.Add(Me.TextLuminairePrice)
        Me.TabLum.Controls.Add(Me.TextMaterialLaberCost)
        Me.TabLum.Controls.Add(Me.LabMaterialLaberCost)
        Me.TabLum.Controls.Add(Me.LabLuminairePrice)
        Me.TabLum.Controls.Add(Me.TextArticleNo)
        Me.TabLum.Controls.Add(Me.LabNumberOfLuminaires)
        Me.TabLum.Controls.Add(Me.LabArtNo)
        Me.TabLum.Controls.Add(Me.TextNumberOfLuminaires)
        Me.TabLum.Controls.Add(Me.TextLuminaireName)
        Me.TabLum.Controls.Add(Me.LabLuminaireName)
        Me.TabLum.Controls.Add(Me.TextManufacturer)
        Me.TabLum.Controls.Add(Me.LabManufacturer)
        Me.TabLum.Location = New System.Drawing.Point(4, 22)
        Me.TabLum.Name = "TabLum"
        Me.TabLum.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLum.Size = New System.Drawing.Size(385, 511)
        Me.TabLum.TabIndex = 0
        Me.TabLum.Tag = "Luminaire"
        Me.TabLum.Text = "Luminaire"
        Me.TabLum.UseVisualStyleBackColor = True
        '
        'CheckLightSourceCostIncluded
        '
        Me.CheckLightSourceCostIncluded.AutoEllipsis = True
        Me.CheckLightSourceCostIncluded.Location = New System.Drawing.Point(6, 97)
        Me.CheckLightSourceCostIncluded.Name = "CheckLightSourceCostIncluded"
        Me.CheckLightSourceCostIncluded.Size = New System.Drawing.Size(372, 30)
        Me.CheckLightSourceCostIncluded.TabIndex = 4
        Me.CheckLightSourceCostIncluded.Tag = "Light source cost is included in luminaire cost"
        Me.CheckLightSourceCostIncluded.Text = "Light source cost is included in luminaire cost"
        Me.CheckLightSourceCostIncluded.UseVisualStyleBackColor = True
        '
        'LabMountingHeightUnit
        '
        Me.LabMountingHeightUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabMountingHeightUnit.AutoEllipsis = True
        Me.LabMountingHeightUnit.Location = New System.Drawing.Point(304, 245)
        Me.LabMountingHeightUnit.Name = "LabMountingHeightUnit"
        Me.LabMountingHeightUnit.Size = New System.Drawing.Size(74, 13)
        Me.LabMountingHeightUnit.TabIndex = 54
        Me.LabMountingHeightUnit.Tag = ""
        Me.LabMountingHeightUnit.Text = "m"
        '
        'LabMountingHeight
        '
        Me.LabMountingHeight.AutoEllipsis = True
        Me.LabMountingHeight.Location = New System.Drawing.Point(3, 238)
        Me.LabMountingHeight.Name = "LabMountingHeight"
        Me.LabMountingHeight.Size = New System.Drawing.Size(197, 26)
        Me.LabMountingHeight.TabIndex = 46
        Me.LabMountingHeight.Tag = "Mounting height"
        Me.LabMountingHeight.Text = "Mounting height"
        Me.LabMountingHeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextMountingHeight
        '
        Me.TextMountingHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextMountingHeight.BackColor = System.Drawing.SystemColors.Window
        Me.TextMountingHeight.Location = New System.Drawing.Point(206, 242)
        Me.TextMountingHeight.MaxLength = 12
        Me.TextMountingHeight.Name = "TextMountingHeight"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
