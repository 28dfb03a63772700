Partial Class FormPrg
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(166, 24)
        Me.TableLayoutPanel1.TabIndex = 31
        '
        'LabBurningDurationUnit
        '
        Me.LabBurningDurationUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.LabBurningDurationUnit.AutoSize = true
        Me.LabBurningDurationUnit.Location = New System.Drawing.Point(97, 4)
        Me.LabBurningDurationUnit.Margin = New System.Windows.Forms.Padding(3, 3, 3, 7)
        Me.LabBurningDurationUnit.MinimumSize = New System.Drawing.Size(66, 13)
        Me.LabBurningDurationUnit.Name = "LabBurningDurationUnit"
        Me.LabBurningDurationUnit.Size = New System.Drawing.Size(66, 13)
        Me.LabBurningDurationUnit.TabIndex = 30
        Me.LabBurningDurationUnit.Tag = "hours/year"
        Me.LabBurningDurationUnit.Text = "hours/year"
        '
        'ComboOperatingHours
        '
        Me.ComboOperatingHours.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboOperatingHours.DropDownWidth = 150
        Me.ComboOperatingHours.Items.AddRange(New Object() {"Office (2500 h)", "Education Institute (2000 h)", "Hospital (5000 h)", "Hotel (5000 h)", "Restaurant (2500 h)", "Sport hall (4000 h)", "Store (5000 h)", "Industrial building (4000 h)"})
        Me.ComboOperatingHours.Location = New System.Drawing.Point(0, 0)
        Me.ComboOperatingHours.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.ComboOperatingHours.MaxDropDownItems = 12
        Me.ComboOperatingHours.Name = "ComboOperatingHours"
        Me.ComboOperatingHours.Size = New System.Drawing.Size(94, 21)
        Me.ComboOperatingHours.TabIndex = 2
        '
        'BtnOperatingHoursCalc
        '
        Me.BtnOperatingHoursCalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOperatingHoursCalc.AutoSize = true
        Me.BtnOperatingHoursCalc.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnOperatingHoursCalc.Location = New System.Drawing.Point(200, 19)
        Me.BtnOperatingHoursCalc.MaximumSize = New System.Drawing.Size(358, 23)
        Me.BtnOperatingHoursCalc.MinimumSize = New System.Drawing.Size(167, 23)
        Me.BtnOperatingHoursCalc.Name = "BtnOperatingHoursCalc"
        Me.BtnOperatingHoursCalc.Size = New System.Drawing.Size(167, 23)
        Me.BtnOperatingHoursCalc.TabIndex = 1
        Me.BtnOperatingHoursCalc.Tag = "Operating hours calculator"
        Me.BtnOperatingHoursCalc.Text = "Operating hours calculator"
        Me.BtnOperatingHoursCalc.UseVisualStyleBackColor = true
        '
        'LabBurningDuration
        '
        Me.LabBurningDuration.AutoEllipsis = true
        Me.LabBurningDuration.Location = New System.Drawing.Point(6, 49)
        Me.LabBurningDuration.Name = "LabBurningDuration"
        Me.LabBurningDuration.Size = New System.Drawing.Size(192, 13)
        Me.LabBurningDuration.TabIndex = 29
        Me.LabBurningDuration.Tag = "Operating hours"
        Me.LabBurningDuration.Text = "Operating hours"
        '
        'GroupBoxUsageFasctor
        '
        Me.GroupBoxUsageFasctor.Controls.Add(Me.TextUsageFactor)
        Me.GroupBoxUsageFasctor.Controls.Add(Me.BtnUsageFactorGuide)
        Me.GroupBoxUsageFasctor.Controls.Add(Me.LabUsageFactor)
        Me.GroupBoxUsageFasctor.Controls.Add(Me.LabUsageAmountUnit)
        Me.GroupBoxUsageFasctor.Location = New System.Drawing.Point(6, 87)
        Me.GroupBoxUsageFasctor.Name = "GroupBoxUsageFasctor"
        Me.GroupBoxUsageFasctor.Size = New System.Drawing.Size(372, 76)
        Me.GroupBoxUsageFasctor.TabIndex = 1
        Me.GroupBoxUsageFasctor.TabStop = false
        Me.GroupBoxUsageFasctor.Tag = "Usage factor"
        Me.GroupBoxUsageFasctor.Text = "Usage factor"
        '
        'TextUsageFactor
        '
        Me.TextUsageFactor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextUsageFactor.BackColor = System.Drawing.SystemColors.Window
        Me.TextUsageFactor.Location = New System.Drawing.Point(199, 48)
        Me.TextUsageFactor.MaxLength = 12
        Me.TextUsageFactor.Name = "TextUsageFactor"
        Me.TextUsageFactor.Size = New System.Drawing.Size(96, 20)
        Me.TextUsageFactor.TabIndex = 4
        Me.TextUsageFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnUsageFactorGuide
        '
        Me.BtnUsageFactorGuide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUsageFactorGuide.AutoSize = true
        Me.BtnUsageFactorGuide.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnUsageFactorGuide.Location = New System.Drawing.Point(199, 19)
        Me.BtnUsageFactorGuide.MaximumSize = New System.Drawing.Size(358, 23)
        Me.BtnUsageFactorGuide.MinimumSize = New System.Drawing.Size(167, 23)
        Me.BtnUsageFactorGuide.Name = "BtnUsageFactorGuide"
        Me.BtnUsageFactorGuide.Size = New System.Drawing.Size(167, 23)
        Me.BtnUsageFactorGuide.TabIndex = 3
        Me.BtnUsageFactorGuide.Tag = "Usage factor guide"
        Me.BtnUsageFactorGuide.Text = "Usage factor guide"
        Me.BtnUsageFactorGuide.UseVisualStyleBackColor = true
        '
        'LabUsageFactor
        '
        Me.LabUsageFactor.AutoSize = true
        Me.LabUsageFactor.Location = New System.Drawing.Point(6, 51)
        Me.LabUsageFactor.Name = "LabUsageFactor"
        Me.LabUsageFactor.Size = New System.Drawing.Size(68, 13)
        Me.LabUsageFactor.TabIndex = 32
        Me.LabUsageFactor.Tag = "Usage factor"
        Me.LabUsageFactor.Text = "Usage factor"
        '
        'LabUsageAmountUnit
        '
        Me.LabUsageAmountUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabUsageAmountUnit.AutoSize = true
        Me.LabUsageAmountUnit.Location = New System.Drawing.Point(297, 51)
        Me.LabUsageAmountUnit.Name = "LabUsageAmountUnit"
        Me.LabUsageAmountUnit.Size = New System.Drawing.Size(15, 13)
        Me.LabUsageAmountUnit.TabIndex = 43
        Me.LabUsageAmountUnit.Text = "%"
        '
        'GroupMaintenance
        '
        Me.GroupMaintenance.Controls.Add(Me.BtnGetFromLampLifeTime)
        Me.GroupMaintenance.Controls.Add(Me.LabOpTimeBefCleanUnit)
        Me.GroupMaintenance.Controls.Add(Me.LabOpTimeBefClean)
        Me.GroupMaintenance.Controls.Add(Me.TextOpTimeBefClean)
        Me.GroupMaintenance.Controls.Add(Me.LabMaintenanceCostUnit)
        Me.GroupMaintenance.Controls.Add(Me.LabMaintenanceCost)
        Me.GroupMaintenance.Controls.Add(Me.TextMaintenanceCost)
        Me.GroupMaintenance.Location = New System.Drawing.Point(6, 169)
        Me.GroupMaintenance.Name = "GroupMaintenance"
        Me.GroupMaintenance.Size = New System.Drawing.Size(373, 135)
        Me.GroupMaintenance.TabIndex = 2
        Me.GroupMaintenance.TabStop = false
        Me.GroupMaintenance.Tag = "Maintenance"
        Me.GroupMaintenance.Text = "Maintenance"
        '
        'BtnGetFromLampLifeTime
        '
        Me.BtnGetFromLampLifeTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGetFromLampLifeTime.AutoSize = true
        Me.BtnGetFromLampLifeTime.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnGetFromLampLifeTime.Enabled = false
        Me.BtnGetFromLampLifeTime.Location = New System.Drawing.Point(200, 105)
        Me.BtnGetFromLampLifeTime.MaximumSize = New System.Drawing.Size(358, 23)
        Me.BtnGetFromLampLifeTime.MinimumSize = New System.Drawing.Size(167, 23)
        Me.BtnGetFromLampLifeTime.Name = "BtnGetFromLampLifeTime"
        Me.BtnGetFromLampLifeTime.Size = New System.Drawing.Size(167, 23)
        Me.BtnGetFromLampLifeTime.TabIndex = 7
        Me.BtnGetFromLampLifeTime.Tag = "Copy from light source life time"
        Me.BtnGetFromLampLifeTime.Text = "Copy from light source life time"
        Me.BtnGetFromLampLifeTime.UseVisualStyleBackColor = true
        '
        'LabOpTimeBefCleanUnit
        '
        Me.LabOpTimeBefCleanUnit.AutoSize = true
        Me.LabOpTimeBefCleanUnit.Location = New System.Drawing.Point(107, 82)
        Me.LabOpTimeBefCleanUnit.Name = "LabOpTimeBefCleanUnit"
        Me.LabOpTimeBefCleanUnit.Size = New System.Drawing.Size(33, 13)
        Me.LabOpTimeBefCleanUnit.TabIndex = 44
        Me.LabOpTimeBefCleanUnit.Tag = "hours"
        Me.LabOpTimeBefCleanUnit.Text = "hours"
        '
        'LabOpTimeBefClean
        '
        Me.LabOpTimeBefClean.AutoSize = true
        Me.LabOpTimeBefClean.Location = New System.Drawing.Point(6, 63)
        Me.LabOpTimeBefClean.Name = "LabOpTimeBefClean"
        Me.LabOpTimeBefClean.Size = New System.Drawing.Size(111, 13)
        Me.LabOpTimeBefClean.TabIndex = 43
        Me.LabOpTimeBefClean.Tag = "Maintenance intervals"
        Me.LabOpTimeBefClean.Text = "Maintenance intervals"
        '
        'TextOpTimeBefClean
        '
        Me.TextOpTimeBefClean.BackColor = System.Drawing.SystemColors.Window
        Me.TextOpTimeBefClean.Location = New System.Drawing.Point(9, 79)
        Me.TextOpTimeBefClean.MaxLength = 12
        Me.TextOpTimeBefClean.Name = "TextOpTimeBefClean"
        Me.TextOpTimeBefClean.Size = New System.Drawing.Size(96, 20)
        Me.TextOpTimeBefClean.TabIndex = 6
        Me.TextOpTimeBefClean.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabMaintenanceCostUnit
        '
        Me.LabMaintenanceCostUnit.AutoSize = true
        Me.LabMaintenanceCostUnit.Location = New System.Drawing.Point(107, 35)
        Me.LabMaintenanceCostUnit.Name = "LabMaintenanceCostUnit"
        Me.LabMaintenanceCostUnit.Size = New System.Drawing.Size(28, 13)
        Me.LabMaintenanceCostUnit.TabIndex = 41
        Me.LabMaintenanceCostUnit.Tag = ""
        Me.LabMaintenanceCostUnit.Text = "euro"
        '
        'LabMaintenanceCost
        '
        Me.LabMaintenanceCost.AutoSize = true
        Me.LabMaintenanceCost.Location = New System.Drawing.Point(6, 16)
        Me.LabMaintenanceCost.Name = "LabMaintenanceCost"
        Me.LabMaintenanceCost.Size = New System.Drawing.Size(138, 13)
        Me.LabMaintenanceCost.TabIndex = 40
        Me.LabMaintenanceCost.Tag = "Maintenance cost/luminaire"
        Me.LabMaintenanceCost.Text = "Maintenance cost/luminaire"
        '
        'TextMaintenanceCost
        '
        Me.TextMaintenanceCost.BackColor = System.Drawing.SystemColors.Window
        Me.TextMaintenanceCost.Location = New System.Drawing.Point(9, 32)
        Me.TextMaintenanceCost.MaxLength = 12
        Me.TextMaintenanceCost.Name = "TextMaintenanceCost"
        Me.TextMaintenanceCost.Size = New System.Drawing.Size(96, 20)
        Me.TextMaintenanceCost.TabIndex = 5
        Me.TextMaintenanceCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabContProj
        '
        Me.TabContProj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabContProj.Controls.Add(Me.TabProj)
        Me.TabContProj.Controls.Add(Me.TabContact)
        Me.TabContProj.Controls.Add(Me.TabNotes)
        Me.TabContProj.Controls.Add(Me.TabProjUnitSetup)
        Me.TabContProj.Location = New System.Drawing.Point(0, 6)
        Me.TabContProj.Name = "TabContProj"
        Me.TabContProj.SelectedIndex = 0
        Me.TabContProj.Size = New System.Drawing.Size(393, 507)
        Me.TabContProj.TabIndex = 2
        '
        'TabProj
        '
        Me.TabProj.Controls.Add(Me.GroupBoxCoolingEnergy)
        Me.TabProj.Controls.Add(Me.ComboCo2Factor)
        Me.TabProj.Controls.Add(Me.GroupBoxWattagePerAreaAndVolume)
        Me.TabProj.Controls.Add(Me.LabEnergyPriceInflationUnit)
        Me.TabProj.Controls.Add(Me.CheckBoxEnergyPriceInflation)
        Me.TabProj.Controls.Add(Me.TextEnergyPriceInflation)
        Me.TabProj.Controls.Add(Me.LabCO2UnitKVAh)
        Me.TabProj.Controls.Add(Me.LabCO2Unit2)
        Me.TabProj.Controls.Add(Me.LabCO2UnitKgCO)
        Me.TabProj.Controls.Add(Me.LabCO2Factor)
        Me.TabProj.Controls.Add(Me.LabCO2Factor2)
        Me.TabProj.Controls.Add(Me.LabCO2FactorCO)
        Me.TabProj.Controls.Add(Me.LabDate)
        Me.TabProj.Controls.Add(Me.TextDate)
        Me.TabProj.Controls.Add(Me.LabEnergyCostUnit)
        Me.TabProj.Controls.Add(Me.LabCalculationPeriodUnit)
        Me.TabProj.Controls.Add(Me.LabAnnualInterestUnit)
        Me.TabProj.Controls.Add(Me.LabInflationUnit)
        Me.TabProj.Controls.Add(Me.LabEnergyCost)
        Me.TabProj.Controls.Add(Me.TextEnergyCost)
        Me.TabProj.Controls.Add(Me.LabCalculationPeriod)
        Me.TabProj.Controls.Add(Me.TextCalculationPeriod)
        Me.TabProj.Controls.Add(Me.LabInflation)
        Me.TabProj.Controls.Add(Me.TextInflation)
        Me.TabProj.Controls.Add(Me.LabAnualInterest)
        Me.TabProj.Controls.Add(Me.TextAnualInterest)
        Me.TabProj.Controls.Add(Me.LabelProjName)
        Me.TabProj.Controls.Add(Me.TextProjName)
        Me.TabProj.Location = New System.Drawing.Point(4, 22)
        Me.TabProj.Name = "TabProj"
        Me.TabProj.Padding = New System.Windows.Forms.Padding(3)
        Me.TabProj.Size = New System.Drawing.Size(385, 481)
        Me.TabProj.TabIndex = 0
        Me.TabProj.Tag = "Project"
        Me.TabProj.Text = "Project"
        Me.TabProj.UseVisualStyleBackColor = true
        '
        'GroupBoxCoolingEnergy
        '
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.LabCoolingEfficiencyDesc)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.LabCoolingEfficiencyUnitD)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.LabCoolingEfficiencyUnitC)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.LabCoolingEfficiencyUnitB)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.ComboBoxCoolingEfficiency)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.TextCoolingSystemUsageFactor)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.LabCoolingEfficiencyUnitA)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.LabCoolingEfficiency)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.CheckBoxCoolingEnergy)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.LabTimeReductionUnit)
        Me.GroupBoxCoolingEnergy.Controls.Add(Me.LabTimeReduction)
        Me.GroupBoxCoolingEnergy.Location = New System.Drawing.Point(6, 248)
        Me.GroupBoxCoolingEnergy.Name = "GroupBoxCoolingEnergy"
        Me.GroupBoxCoolingEnergy.Size = New System.Drawing.Size(368, 98)
        Me.GroupBoxCoolingEnergy.TabIndex = 41
        Me.GroupBoxCoolingEnergy.TabStop = false
        Me.GroupBoxCoolingEnergy.Tag = "Cooling energy"
        Me.GroupBoxCoolingEnergy.Text = "     Cooling energy"
        '
        'LabCoolingEfficiencyDesc
        '
        Me.LabCoolingEfficiencyDesc.AutoEllipsis = true
        Me.LabCoolingEfficiencyDesc.Enabled = false
        Me.LabCoolingEfficiencyDesc.Location = New System.Drawing.Point(6, 68)
        Me.LabCoolingEfficiencyDesc.Name = "LabCoolingEfficiencyDesc"
        Me.LabCoolingEfficiencyDesc.Size = New System.Drawing.Size(356, 26)
        Me.LabCoolingEfficiencyDesc.TabIndex = 60
        Me.LabCoolingEfficiencyDesc.Tag = "where H is the heat energy and C is the cooling energy."
        Me.LabCoolingEfficiencyDesc.Text = "where H is the heat energy and C is the cooling energy."
        Me.LabCoolingEfficiencyDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabCoolingEfficiencyUnitD
        '
        Me.LabCoolingEfficiencyUnitD.AutoSize = true
        Me.LabCoolingEfficiencyUnitD.Enabled = false
        Me.LabCoolingEfficiencyUnitD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCoolingEfficiencyUnitD.Location = New System.Drawing.Point(346, 55)
        Me.LabCoolingEfficiencyUnitD.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LabCoolingEfficiencyUnitD.Name = "LabCoolingEfficiencyUnitD"
        Me.LabCoolingEfficiencyUnitD.Size = New System.Drawing.Size(12, 12)
        Me.LabCoolingEfficiencyUnitD.TabIndex = 27
        Me.LabCoolingEfficiencyUnitD.Tag = ""
        Me.LabCoolingEfficiencyUnitD.Text = "C"
        '
        'LabCoolingEfficiencyUnitC
        '
        Me.LabCoolingEfficiencyUnitC.AutoSize = true
        Me.LabCoolingEfficiencyUnitC.Enabled = false
        Me.LabCoolingEfficiencyUnitC.Location = New System.Drawing.Point(324, 49)
        Me.LabCoolingEfficiencyUnitC.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCoolingEfficiencyUnitC.Name = "LabCoolingEfficiencyUnitC"
        Me.LabCoolingEfficiencyUnitC.Size = New System.Drawing.Size(26, 13)
        Me.LabCoolingEfficiencyUnitC.TabIndex = 28
        Me.LabCoolingEfficiencyUnitC.Tag = ""
        Me.LabCoolingEfficiencyUnitC.Text = "/VA"
        '
        'LabCoolingEfficiencyUnitB
        '
        Me.LabCoolingEfficiencyUnitB.AutoSize = true
        Me.LabCoolingEfficiencyUnitB.Enabled = false
        Me.LabCoolingEfficiencyUnitB.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCoolingEfficiencyUnitB.Location = New System.Drawing.Point(316, 55)
        Me.LabCoolingEfficiencyUnitB.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LabCoolingEfficiencyUnitB.Name = "LabCoolingEfficiencyUnitB"
        Me.LabCoolingEfficiencyUnitB.Size = New System.Drawing.Size(12, 12)
        Me.LabCoolingEfficiencyUnitB.TabIndex = 29
        Me.LabCoolingEfficiencyUnitB.Tag = ""
        Me.LabCoolingEfficiencyUnitB.Text = "H"
        '
        'ComboBoxCoolingEfficiency
        '
        Me.ComboBoxCoolingEfficiency.DropDownWidth = 200
        Me.ComboBoxCoolingEfficiency.Enabled = false
        Me.ComboBoxCoolingEfficiency.FormattingEnabled = true
        Me.ComboBoxCoolingEfficiency.Items.AddRange(New Object() {"Europe (0.515 kg CO2/KWh)", "China (1.0 kg CO2/KWh)"})
        Me.ComboBoxCoolingEfficiency.Location = New System.Drawing.Point(200, 46)
        Me.ComboBoxCoolingEfficiency.Name = "ComboBoxCoolingEfficiency"
        Me.ComboBoxCoolingEfficiency.Size = New System.Drawing.Size(96, 21)
        Me.ComboBoxCoolingEfficiency.TabIndex = 42
        '
        'TextCoolingSystemUsageFactor
        '
        Me.TextCoolingSystemUsageFactor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextCoolingSystemUsageFactor.BackColor = System.Drawing.SystemColors.Window
        Me.TextCoolingSystemUsageFactor.Enabled = false
        Me.TextCoolingSystemUsageFactor.Location = New System.Drawing.Point(200, 20)
        Me.TextCoolingSystemUsageFactor.MaxLength = 12
        Me.TextCoolingSystemUsageFactor.Name = "TextCoolingSystemUsageFactor"
        Me.TextCoolingSystemUsageFactor.Size = New System.Drawing.Size(96, 20)
        Me.TextCoolingSystemUsageFactor.TabIndex = 58
        Me.TextCoolingSystemUsageFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabCoolingEfficiencyUnitA
        '
        Me.LabCoolingEfficiencyUnitA.AutoSize = true
        Me.LabCoolingEfficiencyUnitA.Enabled = false
        Me.LabCoolingEfficiencyUnitA.Location = New System.Drawing.Point(298, 49)
        Me.LabCoolingEfficiencyUnitA.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCoolingEfficiencyUnitA.Name = "LabCoolingEfficiencyUnitA"
        Me.LabCoolingEfficiencyUnitA.Size = New System.Drawing.Size(21, 13)
        Me.LabCoolingEfficiencyUnitA.TabIndex = 26
        Me.LabCoolingEfficiencyUnitA.Tag = ""
        Me.LabCoolingEfficiencyUnitA.Text = "VA"
        '
        'LabCoolingEfficiency
        '
        Me.LabCoolingEfficiency.AutoEllipsis = true
        Me.LabCoolingEfficiency.Enabled = false
        Me.LabCoolingEfficiency.Location = New System.Drawing.Point(6, 42)
        Me.LabCoolingEfficiency.Name = "LabCoolingEfficiency"
        Me.LabCoolingEfficiency.Size = New System.Drawing.Size(188, 26)
        Me.LabCoolingEfficiency.TabIndex = 59
        Me.LabCoolingEfficiency.Tag = "Cooling efficiency"
        Me.LabCoolingEfficiency.Text = "Cooling efficiency"
        Me.LabCoolingEfficiency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxCoolingEnergy
        '
        Me.CheckBoxCoolingEnergy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxCoolingEnergy.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCoolingEnergy.Location = New System.Drawing.Point(6, 0)
        Me.CheckBoxCoolingEnergy.Name = "CheckBoxCoolingEnergy"
        Me.CheckBoxCoolingEnergy.Size = New System.Drawing.Size(356, 14)
        Me.CheckBoxCoolingEnergy.TabIndex = 57
        Me.CheckBoxCoolingEnergy.UseVisualStyleBackColor = false
        '
        'LabTimeReductionUnit
        '
        Me.LabTimeReductionUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabTimeReductionUnit.AutoEllipsis = true
        Me.LabTimeReductionUnit.Enabled = false
        Me.LabTimeReductionUnit.Location = New System.Drawing.Point(298, 23)
        Me.LabTimeReductionUnit.Name = "LabTimeReductionUnit"
        Me.LabTimeReductionUnit.Size = New System.Drawing.Size(61, 13)
        Me.LabTimeReductionUnit.TabIndex = 56
        Me.LabTimeReductionUnit.Tag = ""
        Me.LabTimeReductionUnit.Text = "%"
        '
        'LabTimeReduction
        '
        Me.LabTimeReduction.AutoEllipsis = true
        Me.LabTimeReduction.Enabled = false
        Me.LabTimeReduction.Location = New System.Drawing.Point(6, 16)
        Me.LabTimeReduction.Name = "LabTimeReduction"
        Me.LabTimeReduction.Size = New System.Drawing.Size(188, 26)
        Me.LabTimeReduction.TabIndex = 55
        Me.LabTimeReduction.Tag = "Cooling system usage factor"
        Me.LabTimeReduction.Text = "Cooling system usage factor"
        Me.LabTimeReduction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboCo2Factor
        '
        Me.ComboCo2Factor.DropDownWidth = 200
        Me.ComboCo2Factor.FormattingEnabled = true
        Me.ComboCo2Factor.Items.AddRange(New Object() {"Europe (0.515 kg CO2/KWh)", "China (1.0 kg CO2/KWh)"})
        Me.ComboCo2Factor.Location = New System.Drawing.Point(206, 221)
        Me.ComboCo2Factor.Name = "ComboCo2Factor"
        Me.ComboCo2Factor.Size = New System.Drawing.Size(96, 21)
        Me.ComboCo2Factor.TabIndex = 8
        '
        'GroupBoxWattagePerAreaAndVolume
        '
        Me.GroupBoxWattagePerAreaAndVolume.Controls.Add(Me.GroupBoxWattagePerVolume)
        Me.GroupBoxWattagePerAreaAndVolume.Controls.Add(Me.LabRoomAreaUnit2)
        Me.GroupBoxWattagePerAreaAndVolume.Controls.Add(Me.LabRoomAreaUnit)
        Me.GroupBoxWattagePerAreaAndVolume.Controls.Add(Me.TextRoomArea)
        Me.GroupBoxWattagePerAreaAndVolume.Controls.Add(Me.LabRoomArea)
        Me.GroupBoxWattagePerAreaAndVolume.Controls.Add(Me.CheckBoxWattagePerArea)
        Me.GroupBoxWattagePerAreaAndVolume.Location = New System.Drawing.Point(6, 352)
        Me.GroupBoxWattagePerAreaAndVolume.Name = "GroupBoxWattagePerAreaAndVolume"
        Me.GroupBoxWattagePerAreaAndVolume.Size = New System.Drawing.Size(368, 132)
        Me.GroupBoxWattagePerAreaAndVolume.TabIndex = 9
        Me.GroupBoxWattagePerAreaAndVolume.TabStop = false
        Me.GroupBoxWattagePerAreaAndVolume.Tag = "LENI and wattage per area"
        Me.GroupBoxWattagePerAreaAndVolume.Text = "     LENI and wattage per area"
        '
        'GroupBoxWattagePerVolume
        '
        Me.GroupBoxWattagePerVolume.Controls.Add(Me.RadioButtonVolumeHeightFromLuminaireTypes)
        Me.GroupBoxWattagePerVolume.Controls.Add(Me.LabVolumeHeightUnit)
        Me.GroupBoxWattagePerVolume.Controls.Add(Me.RadioButtonSpecifyVolumeHeight)
        Me.GroupBoxWattagePerVolume.Controls.Add(Me.TextVolumeHeight)
        Me.GroupBoxWattagePerVolume.Controls.Add(Me.CheckWattagePerVolume)
        Me.GroupBoxWattagePerVolume.Enabled = false
        Me.GroupBoxWattagePerVolume.Location = New System.Drawing.Point(6, 45)
        Me.GroupBoxWattagePerVolume.Name = "GroupBoxWattagePerVolume"
        Me.GroupBoxWattagePerVolume.Size = New System.Drawing.Size(356, 77)
        Me.GroupBoxWattagePerVolume.TabIndex = 2
        Me.GroupBoxWattagePerVolume.TabStop = false
        Me.GroupBoxWattagePerVolume.Tag = "Wattage per volume"
        Me.GroupBoxWattagePerVolume.Text = "     Wattage per volume"
        '
        'RadioButtonVolumeHeightFromLuminaireTypes
        '
        Me.RadioButtonVolumeHeightFromLuminaireTypes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonVolumeHeightFromLuminaireTypes.Enabled = false
        Me.RadioButtonVolumeHeightFromLuminaireTypes.Location = New System.Drawing.Point(6, 47)
        Me.RadioButtonVolumeHeightFromLuminaireTypes.Name = "RadioButtonVolumeHeightFromLuminaireTypes"
        Me.RadioButtonVolumeHeightFromLuminaireTypes.Size = New System.Drawing.Size(344, 26)
        Me.RadioButtonVolumeHeightFromLuminaireTypes.TabIndex = 3
        Me.RadioButtonVolumeHeightFromLuminaireTypes.Tag = "Specify mounting height in each luminaire type"
        Me.RadioButtonVolumeHeightFromLuminaireTypes.Text = "Specify mounting height in each luminaire type"
        Me.RadioButtonVolumeHeightFromLuminaireTypes.UseVisualStyleBackColor = true
        '
        'LabVolumeHeightUnit
        '
        Me.LabVolumeHeightUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabVolumeHeightUnit.AutoEllipsis = true
        Me.LabVolumeHeightUnit.Enabled = false
        Me.LabVolumeHeightUnit.Location = New System.Drawing.Point(292, 24)
        Me.LabVolumeHeightUnit.Name = "LabVolumeHeightUnit"
        Me.LabVolumeHeightUnit.Size = New System.Drawing.Size(55, 13)
        Me.LabVolumeHeightUnit.TabIndex = 53
        Me.LabVolumeHeightUnit.Tag = "euro"
        Me.LabVolumeHeightUnit.Text = "m"
        '
        'RadioButtonSpecifyVolumeHeight
        '
        Me.RadioButtonSpecifyVolumeHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonSpecifyVolumeHeight.Checked = true
        Me.RadioButtonSpecifyVolumeHeight.Enabled = false
        Me.RadioButtonSpecifyVolumeHeight.Location = New System.Drawing.Point(6, 17)
        Me.RadioButtonSpecifyVolumeHeight.Name = "RadioButtonSpecifyVolumeHeight"
        Me.RadioButtonSpecifyVolumeHeight.Size = New System.Drawing.Size(182, 26)
        Me.RadioButtonSpecifyVolumeHeight.TabIndex = 1
        Me.RadioButtonSpecifyVolumeHeight.TabStop = true
        Me.RadioButtonSpecifyVolumeHeight.Tag = "Specify height"
        Me.RadioButtonSpecifyVolumeHeight.Text = "Specify height"
        Me.RadioButtonSpecifyVolumeHeight.UseVisualStyleBackColor = true
        '
        'TextVolumeHeight
        '
        Me.TextVolumeHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextVolumeHeight.BackColor = System.Drawing.SystemColors.Window
        Me.TextVolumeHeight.Location = New System.Drawing.Point(194, 21)
        Me.TextVolumeHeight.MaxLength = 12
        Me.TextVolumeHeight.Name = "TextVolumeHeight"
        Me.TextVolumeHeight.Size = New System.Drawing.Size(96, 20)
        Me.TextVolumeHeight.TabIndex = 2
        Me.TextVolumeHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckWattagePerVolume
        '
        Me.CheckWattagePerVolume.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckWattagePerVolume.BackColor = System.Drawing.Color.Transparent
        Me.CheckWattagePerVolume.Checked = true
        Me.CheckWattagePerVolume.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckWattagePerVolume.Location = New System.Drawing.Point(6, 0)
        Me.CheckWattagePerVolume.Name = "CheckWattagePerVolume"
        Me.CheckWattagePerVolume.Size = New System.Drawing.Size(344, 14)
        Me.CheckWattagePerVolume.TabIndex = 0
        Me.CheckWattagePerVolume.UseVisualStyleBackColor = false
        '
        'LabRoomAreaUnit2
        '
        Me.LabRoomAreaUnit2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabRoomAreaUnit2.AutoSize = true
        Me.LabRoomAreaUnit2.Enabled = false
        Me.LabRoomAreaUnit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRoomAreaUnit2.Location = New System.Drawing.Point(309, 18)
        Me.LabRoomAreaUnit2.Name = "LabRoomAreaUnit2"
        Me.LabRoomAreaUnit2.Size = New System.Drawing.Size(10, 12)
        Me.LabRoomAreaUnit2.TabIndex = 54
        Me.LabRoomAreaUnit2.Tag = ""
        Me.LabRoomAreaUnit2.Text = "2"
        '
        'LabRoomAreaUnit
        '
        Me.LabRoomAreaUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabRoomAreaUnit.AutoEllipsis = true
        Me.LabRoomAreaUnit.Enabled = false
        Me.LabRoomAreaUnit.Location = New System.Drawing.Point(298, 22)
        Me.LabRoomAreaUnit.Name = "LabRoomAreaUnit"
        Me.LabRoomAreaUnit.Size = New System.Drawing.Size(61, 13)
        Me.LabRoomAreaUnit.TabIndex = 53
        Me.LabRoomAreaUnit.Tag = "euro"
        Me.LabRoomAreaUnit.Text = "m"
        '
        'TextRoomArea
        '
        Me.TextRoomArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextRoomArea.BackColor = System.Drawing.SystemColors.Window
        Me.TextRoomArea.Enabled = false
        Me.TextRoomArea.Location = New System.Drawing.Point(200, 19)
        Me.TextRoomArea.MaxLength = 12
        Me.TextRoomArea.Name = "TextRoomArea"
        Me.TextRoomArea.Size = New System.Drawing.Size(96, 20)
        Me.TextRoomArea.TabIndex = 1
        Me.TextRoomArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabRoomArea
        '
        Me.LabRoomArea.AutoEllipsis = true
        Me.LabRoomArea.Enabled = false
        Me.LabRoomArea.Location = New System.Drawing.Point(6, 15)
        Me.LabRoomArea.Name = "LabRoomArea"
        Me.LabRoomArea.Size = New System.Drawing.Size(188, 26)
        Me.LabRoomArea.TabIndex = 52
        Me.LabRoomArea.Tag = "Room area"
        Me.LabRoomArea.Text = "Room area"
        Me.LabRoomArea.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxWattagePerArea
        '
        Me.CheckBoxWattagePerArea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxWattagePerArea.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWattagePerArea.Location = New System.Drawing.Point(6, 0)
        Me.CheckBoxWattagePerArea.Name = "CheckBoxWattagePerArea"
        Me.CheckBoxWattagePerArea.Size = New System.Drawing.Size(356, 14)
        Me.CheckBoxWattagePerArea.TabIndex = 0
        Me.CheckBoxWattagePerArea.UseVisualStyleBackColor = false
        '
        'LabEnergyPriceInflationUnit
        '
        Me.LabEnergyPriceInflationUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabEnergyPriceInflationUnit.AutoSize = true
        Me.LabEnergyPriceInflationUnit.Enabled = false
        Me.LabEnergyPriceInflationUnit.Location = New System.Drawing.Point(304, 192)
        Me.LabEnergyPriceInflationUnit.Name = "LabEnergyPriceInflationUnit"
        Me.LabEnergyPriceInflationUnit.Size = New System.Drawing.Size(15, 13)
        Me.LabEnergyPriceInflationUnit.TabIndex = 40
        Me.LabEnergyPriceInflationUnit.Text = "%"
        '
        'CheckBoxEnergyPriceInflation
        '
        Me.CheckBoxEnergyPriceInflation.AutoEllipsis = true
        Me.CheckBoxEnergyPriceInflation.Location = New System.Drawing.Point(6, 185)
        Me.CheckBoxEnergyPriceInflation.Name = "CheckBoxEnergyPriceInflation"
        Me.CheckBoxEnergyPriceInflation.Size = New System.Drawing.Size(197, 30)
        Me.CheckBoxEnergyPriceInflation.TabIndex = 39
        Me.CheckBoxEnergyPriceInflation.Tag = "Energy price growth (inflation for energy price)"
        Me.CheckBoxEnergyPriceInflation.Text = "Energy price growth (inflation for energy price)"
        Me.CheckBoxEnergyPriceInflation.UseVisualStyleBackColor = true
        '
        'TextEnergyPriceInflation
        '
        Me.TextEnergyPriceInflation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextEnergyPriceInflation.BackColor = System.Drawing.SystemColors.Window
        Me.TextEnergyPriceInflation.Enabled = false
        Me.TextEnergyPriceInflation.Location = New System.Drawing.Point(206, 189)
        Me.TextEnergyPriceInflation.MaxLength = 10
        Me.TextEnergyPriceInflation.Name = "TextEnergyPriceInflation"
        Me.TextEnergyPriceInflation.Size = New System.Drawing.Size(96, 20)
        Me.TextEnergyPriceInflation.TabIndex = 7
        Me.TextEnergyPriceInflation.Tag = "[TTHelp]Energy price"
        Me.TextEnergyPriceInflation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabCO2UnitKVAh
        '
        Me.LabCO2UnitKVAh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCO2UnitKVAh.Location = New System.Drawing.Point(342, 224)
        Me.LabCO2UnitKVAh.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCO2UnitKVAh.Name = "LabCO2UnitKVAh"
        Me.LabCO2UnitKVAh.Size = New System.Drawing.Size(43, 13)
        Me.LabCO2UnitKVAh.TabIndex = 31
        Me.LabCO2UnitKVAh.Text = "/kVAh"
        '
        'LabCO2Unit2
        '
        Me.LabCO2Unit2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCO2Unit2.AutoSize = true
        Me.LabCO2Unit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCO2Unit2.Location = New System.Drawing.Point(336, 228)
        Me.LabCO2Unit2.Name = "LabCO2Unit2"
        Me.LabCO2Unit2.Size = New System.Drawing.Size(10, 12)
        Me.LabCO2Unit2.TabIndex = 35
        Me.LabCO2Unit2.Tag = ""
        Me.LabCO2Unit2.Text = "2"
        '
        'LabCO2UnitKgCO
        '
        Me.LabCO2UnitKgCO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCO2UnitKgCO.AutoSize = true
        Me.LabCO2UnitKgCO.Location = New System.Drawing.Point(304, 224)
        Me.LabCO2UnitKgCO.Name = "LabCO2UnitKgCO"
        Me.LabCO2UnitKgCO.Size = New System.Drawing.Size(37, 13)
        Me.LabCO2UnitKgCO.TabIndex = 34
        Me.LabCO2UnitKgCO.Tag = ""
        Me.LabCO2UnitKgCO.Text = "kg CO"
        '
        'LabCO2Factor
        '
        Me.LabCO2Factor.AutoEllipsis = true
        Me.LabCO2Factor.Location = New System.Drawing.Point(27, 224)
        Me.LabCO2Factor.Name = "LabCO2Factor"
        Me.LabCO2Factor.Size = New System.Drawing.Size(173, 13)
        Me.LabCO2Factor.TabIndex = 32
        Me.LabCO2Factor.Tag = "factor"
        Me.LabCO2Factor.Text = "factor"
        '
        'LabCO2Factor2
        '
        Me.LabCO2Factor2.AutoSize = true
        Me.LabCO2Factor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCO2Factor2.Location = New System.Drawing.Point(20, 228)
        Me.LabCO2Factor2.Name = "LabCO2Factor2"
        Me.LabCO2Factor2.Size = New System.Drawing.Size(10, 12)
        Me.LabCO2Factor2.TabIndex = 33
        Me.LabCO2Factor2.Tag = ""
        Me.LabCO2Factor2.Text = "2"
        '
        'LabCO2FactorCO
        '
        Me.LabCO2FactorCO.AutoSize = true
        Me.LabCO2FactorCO.Location = New System.Drawing.Point(3, 224)
        Me.LabCO2FactorCO.Name = "LabCO2FactorCO"
        Me.LabCO2FactorCO.Size = New System.Drawing.Size(22, 13)
        Me.LabCO2FactorCO.TabIndex = 30
        Me.LabCO2FactorCO.Tag = ""
        Me.LabCO2FactorCO.Text = "CO"
        '
        'LabDate
        '
        Me.LabDate.AutoEllipsis = true
        Me.LabDate.Location = New System.Drawing.Point(3, 36)
        Me.LabDate.Name = "LabDate"
        Me.LabDate.Size = New System.Drawing.Size(197, 13)
        Me.LabDate.TabIndex = 28
        Me.LabDate.Tag = "Date"
        Me.LabDate.Text = "Date"
        '
        'TextDate
        '
        Me.TextDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextDate.BackColor = System.Drawing.SystemColors.Window
        Me.TextDate.Location = New System.Drawing.Point(206, 33)
        Me.TextDate.MaxLength = 30
        Me.TextDate.Name = "TextDate"
        Me.TextDate.Size = New System.Drawing.Size(96, 20)
        Me.TextDate.TabIndex = 2
        Me.TextDate.Tag = "[TTHelp]Date"
        '
        'LabEnergyCostUnit
        '
        Me.LabEnergyCostUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabEnergyCostUnit.AutoEllipsis = true
        Me.LabEnergyCostUnit.Location = New System.Drawing.Point(304, 166)
        Me.LabEnergyCostUnit.Name = "LabEnergyCostUnit"
        Me.LabEnergyCostUnit.Size = New System.Drawing.Size(78, 13)
        Me.LabEnergyCostUnit.TabIndex = 26
        Me.LabEnergyCostUnit.Text = "euro/kVAh"
        '
        'LabCalculationPeriodUnit
        '
        Me.LabCalculationPeriodUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCalculationPeriodUnit.AutoEllipsis = true
        Me.LabCalculationPeriodUnit.Location = New System.Drawing.Point(304, 135)
        Me.LabCalculationPeriodUnit.Name = "LabCalculationPeriodUnit"
        Me.LabCalculationPeriodUnit.Size = New System.Drawing.Size(78, 13)
        Me.LabCalculationPeriodUnit.TabIndex = 25
        Me.LabCalculationPeriodUnit.Tag = "year"
        Me.LabCalculationPeriodUnit.Text = "year"
        '
        'LabAnnualInterestUnit
        '
        Me.LabAnnualInterestUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabAnnualInterestUnit.AutoSize = true
        Me.LabAnnualInterestUnit.Location = New System.Drawing.Point(304, 78)
        Me.LabAnnualInterestUnit.Name = "LabAnnualInterestUnit"
        Me.LabAnnualInterestUnit.Size = New System.Drawing.Size(15, 13)
        Me.LabAnnualInterestUnit.TabIndex = 24
        Me.LabAnnualInterestUnit.Text = "%"
        '
        'LabInflationUnit
        '
        Me.LabInflationUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabInflationUnit.AutoSize = true
        Me.LabInflationUnit.Location = New System.Drawing.Point(304, 104)
        Me.LabInflationUnit.Name = "LabInflationUnit"
        Me.LabInflationUnit.Size = New System.Drawing.Size(15, 13)
        Me.LabInflationUnit.TabIndex = 23
        Me.LabInflationUnit.Text = "%"
        '
        'LabEnergyCost
        '
        Me.LabEnergyCost.AutoEllipsis = true
        Me.LabEnergyCost.Location = New System.Drawing.Point(3, 159)
        Me.LabEnergyCost.Name = "LabEnergyCost"
        Me.LabEnergyCost.Size = New System.Drawing.Size(197, 26)
        Me.LabEnergyCost.TabIndex = 21
        Me.LabEnergyCost.Tag = "Energy price"
        Me.LabEnergyCost.Text = "Energy price"
        Me.LabEnergyCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextEnergyCost
        '
        Me.TextEnergyCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextEnergyCost.BackColor = System.Drawing.SystemColors.Window
        Me.TextEnergyCost.Location = New System.Drawing.Point(206, 163)
        Me.TextEnergyCost.MaxLength = 10
        Me.TextEnergyCost.Name = "TextEnergyCost"
        Me.TextEnergyCost.Size = New System.Drawing.Size(96, 20)
        Me.TextEnergyCost.TabIndex = 6
        Me.TextEnergyCost.Tag = ""
        Me.TextEnergyCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabCalculationPeriod
        '
        Me.LabCalculationPeriod.AutoEllipsis = true
        Me.LabCalculationPeriod.Location = New System.Drawing.Point(3, 128)
        Me.LabCalculationPeriod.Name = "LabCalculationPeriod"
        Me.LabCalculationPeriod.Size = New System.Drawing.Size(197, 26)
        Me.LabCalculationPeriod.TabIndex = 19
        Me.LabCalculationPeriod.Tag = "Calculation period"
        Me.LabCalculationPeriod.Text = "Calculation period"
        Me.LabCalculationPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextCalculationPeriod
        '
        Me.TextCalculationPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextCalculationPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.TextCalculationPeriod.Location = New System.Drawing.Point(206, 132)
        Me.TextCalculationPeriod.MaxLength = 10
        Me.TextCalculationPeriod.Name = "TextCalculationPeriod"
        Me.TextCalculationPeriod.Size = New System.Drawing.Size(96, 20)
        Me.TextCalculationPeriod.TabIndex = 5
        Me.TextCalculationPeriod.Tag = "[TTHelp]Calculation period"
        Me.TextCalculationPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabInflation
        '
        Me.LabInflation.AutoEllipsis = true
        Me.LabInflation.Location = New System.Drawing.Point(3, 104)
        Me.LabInflation.Name = "LabInflation"
        Me.LabInflation.Size = New System.Drawing.Size(197, 13)
        Me.LabInflation.TabIndex = 17
        Me.LabInflation.Tag = "Inflation"
        Me.LabInflation.Text = "Inflation"
        '
        'TextInflation
        '
        Me.TextInflation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextInflation.BackColor = System.Drawing.SystemColors.Window
        Me.TextInflation.Location = New System.Drawing.Point(206, 101)
        Me.TextInflation.MaxLength = 10
        Me.TextInflation.Name = "TextInflation"
        Me.TextInflation.Size = New System.Drawing.Size(96, 20)
        Me.TextInflation.TabIndex = 4
        Me.TextInflation.Tag = "[TTHelp]Inflation"
        Me.TextInflation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabAnualInterest
        '
        Me.LabAnualInterest.AutoEllipsis = true
        Me.LabAnualInterest.Location = New System.Drawing.Point(3, 71)
        Me.LabAnualInterest.Name = "LabAnualInterest"
        Me.LabAnualInterest.Size = New System.Drawing.Size(197, 26)
        Me.LabAnualInterest.TabIndex = 15
        Me.LabAnualInterest.Tag = "Annual interest for calculation"
        Me.LabAnualInterest.Text = "Annual interest for calculation"
        Me.LabAnualInterest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextAnualInterest
        '
        Me.TextAnualInterest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAnualInterest.BackColor = System.Drawing.SystemColors.Window
        Me.TextAnualInterest.Location = New System.Drawing.Point(206, 75)
        Me.TextAnualInterest.MaxLength = 10
        Me.TextAnualInterest.Name = "TextAnualInterest"
        Me.TextAnualInterest.Size = New System.Drawing.Size(96, 20)
        Me.TextAnualInterest.TabIndex = 3
        Me.TextAnualInterest.Tag = "[TTHelp]Annual interest"
        Me.TextAnualInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTipHelp.SetToolTip(Me.TextAnualInterest, "Annual interest for calculation")
        '
        'LabelProjName
        '
        Me.LabelProjName.AutoEllipsis = true
        Me.LabelProjName.Location = New System.Drawing.Point(3, 10)
        Me.LabelProjName.Name = "LabelProjName"
        Me.LabelProjName.Size = New System.Drawing.Size(197, 13)
        Me.LabelProjName.TabIndex = 13
        Me.LabelProjName.Tag = "Project name"
        Me.LabelProjName.Text = "Project name"
        '
        'TextProjName
        '
        Me.TextProjName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextProjName.BackColor = System.Drawing.SystemColors.Window
        Me.TextProjName.Location = New System.Drawing.Point(206, 7)
        Me.TextProjName.MaxLength = 70
        Me.TextProjName.Name = "TextProjName"
        Me.TextProjName.Size = New System.Drawing.Size(173, 20)
        Me.TextProjName.TabIndex = 1
        Me.TextProjName.Tag = "[TTHelp]Project name"
        '
        'TabContact
        '
        Me.TabContact.Controls.Add(Me.TabControlContact)
        Me.TabContact.Location = New System.Drawing.Point(4, 22)
        Me.TabContact.Name = "TabContact"
        Me.TabContact.Size = New System.Drawing.Size(385, 481)
        Me.TabContact.TabIndex = 2
        Me.TabContact.Tag = "Contact"
        Me.TabContact.Text = "Contact"
        Me.TabContact.UseVisualStyleBackColor = true
        '
        'TabControlContact
        '
        Me.TabControlContact.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlContact.Controls.Add(Me.TabPageOurReference)
        Me.TabControlContact.Controls.Add(Me.TabPageYourReference)
        Me.TabControlContact.Location = New System.Drawing.Point(3, 5)
        Me.TabControlContact.Name = "TabControlContact"
        Me.TabControlContact.SelectedIndex = 0
        Me.TabControlContact.Size = New System.Drawing.Size(379, 438)
        Me.TabControlContact.TabIndex = 49
        '
        'TabPageOurReference
        '
        Me.TabPageOurReference.Controls.Add(Me.BtnOurRemoveLogo)
        Me.TabPageOurReference.Controls.Add(Me.BtnOurLoadImage)
        Me.TabPageOurReference.Controls.Add(Me.LabOurLogo)
        Me.TabPageOurReference.Controls.Add(Me.PictureBoxOurLogo)
        Me.TabPageOurReference.Controls.Add(Me.TextOurReferenceName)
        Me.TabPageOurReference.Controls.Add(Me.BtnOurReferenceSaveAsDefault)
        Me.TabPageOurReference.Controls.Add(Me.LabOurReferenceName)
        Me.TabPageOurReference.Controls.Add(Me.TextOurReferenceAddress2)
        Me.TabPageOurReference.Controls.Add(Me.LabOurReferenceTelephone)
        Me.TabPageOurReference.Controls.Add(Me.TextOurReferenceAddress1)
        Me.TabPageOurReference.Controls.Add(Me.TextOurReferenceTelephone)
        Me.TabPageOurReference.Controls.Add(Me.LabOurReferenceAddress)
        Me.TabPageOurReference.Controls.Add(Me.LabOurReferenceFax)
        Me.TabPageOurReference.Controls.Add(Me.TextOurReferenceCompany2)
        Me.TabPageOurReference.Controls.Add(Me.TextOurReferenceFax)
        Me.TabPageOurReference.Controls.Add(Me.TextOurReferenceCompany1)
        Me.TabPageOurReference.Controls.Add(Me.LabOurReferenceEmail)
        Me.TabPageOurReference.Controls.Add(Me.LabOurReferenceCompany)
        Me.TabPageOurReference.Controls.Add(Me.TextOurReferenceEmail)
        Me.TabPageOurReference.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOurReference.Name = "TabPageOurReference"
        Me.TabPageOurReference.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOurReference.Size = New System.Drawing.Size(371, 412)
        Me.TabPageOurReference.TabIndex = 0
        Me.TabPageOurReference.Tag = "Our reference"
        Me.TabPageOurReference.Text = "Our reference"
        Me.TabPageOurReference.UseVisualStyleBackColor = true
        '
        'BtnOurRemoveLogo
        '
        Me.BtnOurRemoveLogo.Image = My.Resources.Resources.delete
        Me.BtnOurRemoveLogo.Location = New System.Drawing.Point(339, 337)
        Me.BtnOurRemoveLogo.Name = "BtnOurRemoveLogo"
        Me.BtnOurRemoveLogo.Size = New System.Drawing.Size(27, 23)
        Me.BtnOurRemoveLogo.TabIndex = 10
        Me.BtnOurRemoveLogo.UseVisualStyleBackColor = true
        '
        'BtnOurLoadImage
        '
        Me.BtnOurLoadImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOurLoadImage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnOurLoadImage.Location = New System.Drawing.Point(192, 337)
        Me.BtnOurLoadImage.Name = "BtnOurLoadImage"
        Me.BtnOurLoadImage.Size = New System.Drawing.Size(147, 23)
        Me.BtnOurLoadImage.TabIndex = 9
        Me.BtnOurLoadImage.Tag = "Import image..."
        Me.BtnOurLoadImage.Text = "Import image..."
        Me.BtnOurLoadImage.UseVisualStyleBackColor = true
        '
        'LabOurLogo
        '
        Me.LabOurLogo.AutoEllipsis = true
        Me.LabOurLogo.Location = New System.Drawing.Point(3, 231)
        Me.LabOurLogo.Name = "LabOurLogo"
        Me.LabOurLogo.Size = New System.Drawing.Size(183, 13)
        Me.LabOurLogo.TabIndex = 50
        Me.LabOurLogo.Tag = "Logotype"
        Me.LabOurLogo.Text = "Logotype"
        '
        'PictureBoxOurLogo
        '
        Me.PictureBoxOurLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxOurLogo.BackColor = System.Drawing.Color.White
        Me.PictureBoxOurLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxOurLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxOurLogo.Location = New System.Drawing.Point(193, 231)
        Me.PictureBoxOurLogo.Name = "PictureBoxOurLogo"
        Me.PictureBoxOurLogo.Size = New System.Drawing.Size(170, 100)
        Me.PictureBoxOurLogo.TabIndex = 49
    End Sub
End Class
