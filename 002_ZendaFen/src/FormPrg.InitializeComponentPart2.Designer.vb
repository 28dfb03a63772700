Partial Class FormPrg
    Inherits Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrg))
        '
        'TextMountingHeight
        '
        TextMountingHeight.Size = New System.Drawing.Size(96, 20)
        TextMountingHeight.TabIndex = 8
        TextMountingHeight.Tag = "[TTHelp]No of luminaires"
        TextMountingHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabMaterialLaberCostUnit
        '
        LabMaterialLaberCostUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabMaterialLaberCostUnit.AutoEllipsis = True
        LabMaterialLaberCostUnit.Location = New System.Drawing.Point(304, 163)
        LabMaterialLaberCostUnit.Name = "LabMaterialLaberCostUnit"
        LabMaterialLaberCostUnit.Size = New System.Drawing.Size(75, 13)
        LabMaterialLaberCostUnit.TabIndex = 44
        LabMaterialLaberCostUnit.Tag = ""
        LabMaterialLaberCostUnit.Text = "euro"
        '
        'LabLumPriceUnit
        '
        LabLumPriceUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabLumPriceUnit.AutoEllipsis = True
        LabLumPriceUnit.Location = New System.Drawing.Point(304, 137)
        LabLumPriceUnit.Name = "LabLumPriceUnit"
        LabLumPriceUnit.Size = New System.Drawing.Size(75, 13)
        LabLumPriceUnit.TabIndex = 32
        LabLumPriceUnit.Tag = ""
        LabLumPriceUnit.Text = "euro"
        '
        'TextLuminairePrice
        '
        TextLuminairePrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextLuminairePrice.BackColor = System.Drawing.SystemColors.Window
        TextLuminairePrice.Location = New System.Drawing.Point(206, 134)
        TextLuminairePrice.MaxLength = 12
        TextLuminairePrice.Name = "TextLuminairePrice"
        TextLuminairePrice.Size = New System.Drawing.Size(96, 20)
        TextLuminairePrice.TabIndex = 5
        TextLuminairePrice.Tag = "[TTHelp]Luminaire cost"
        TextLuminairePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMaterialLaberCost
        '
        TextMaterialLaberCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextMaterialLaberCost.BackColor = System.Drawing.SystemColors.Window
        TextMaterialLaberCost.Location = New System.Drawing.Point(206, 160)
        TextMaterialLaberCost.MaxLength = 12
        TextMaterialLaberCost.Name = "TextMaterialLaberCost"
        TextMaterialLaberCost.Size = New System.Drawing.Size(96, 20)
        TextMaterialLaberCost.TabIndex = 6
        TextMaterialLaberCost.Tag = "[TTHelp]Material and labour costs"
        TextMaterialLaberCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabMaterialLaberCost
        '
        LabMaterialLaberCost.AutoEllipsis = True
        LabMaterialLaberCost.Location = New System.Drawing.Point(3, 156)
        LabMaterialLaberCost.Name = "LabMaterialLaberCost"
        LabMaterialLaberCost.Size = New System.Drawing.Size(197, 26)
        LabMaterialLaberCost.TabIndex = 43
        LabMaterialLaberCost.Tag = "Material and labour cost/luminaire"
        LabMaterialLaberCost.Text = "Material and labour cost/luminaire"
        LabMaterialLaberCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabLuminairePrice
        '
        LabLuminairePrice.AutoEllipsis = True
        LabLuminairePrice.Location = New System.Drawing.Point(3, 130)
        LabLuminairePrice.Name = "LabLuminairePrice"
        LabLuminairePrice.Size = New System.Drawing.Size(197, 26)
        LabLuminairePrice.TabIndex = 31
        LabLuminairePrice.Tag = "Luminaire cost (á) (excl. light source)"
        LabLuminairePrice.Text = "Luminaire cost (á) (excl. light source)"
        LabLuminairePrice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextArticleNo
        '
        TextArticleNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextArticleNo.BackColor = System.Drawing.SystemColors.Window
        TextArticleNo.Location = New System.Drawing.Point(206, 65)
        TextArticleNo.MaxLength = 60
        TextArticleNo.Name = "TextArticleNo"
        TextArticleNo.Size = New System.Drawing.Size(173, 20)
        TextArticleNo.TabIndex = 3
        TextArticleNo.Tag = "[TTHelp]Art. nr."
        '
        'LabNumberOfLuminaires
        '
        LabNumberOfLuminaires.AutoEllipsis = True
        LabNumberOfLuminaires.Location = New System.Drawing.Point(3, 196)
        LabNumberOfLuminaires.Name = "LabNumberOfLuminaires"
        LabNumberOfLuminaires.Size = New System.Drawing.Size(197, 26)
        LabNumberOfLuminaires.TabIndex = 11
        LabNumberOfLuminaires.Tag = "Number of luminaires"
        LabNumberOfLuminaires.Text = "Number of luminaires"
        LabNumberOfLuminaires.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabArtNo
        '
        LabArtNo.AutoEllipsis = True
        LabArtNo.Location = New System.Drawing.Point(3, 68)
        LabArtNo.Name = "LabArtNo"
        LabArtNo.Size = New System.Drawing.Size(197, 13)
        LabArtNo.TabIndex = 7
        LabArtNo.Tag = "Article no."
        LabArtNo.Text = "Article no."
        '
        'TextNumberOfLuminaires
        '
        TextNumberOfLuminaires.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextNumberOfLuminaires.BackColor = System.Drawing.SystemColors.Window
        TextNumberOfLuminaires.Location = New System.Drawing.Point(206, 200)
        TextNumberOfLuminaires.MaxLength = 12
        TextNumberOfLuminaires.Name = "TextNumberOfLuminaires"
        TextNumberOfLuminaires.Size = New System.Drawing.Size(96, 20)
        TextNumberOfLuminaires.TabIndex = 7
        TextNumberOfLuminaires.Tag = "[TTHelp]No of luminaires"
        TextNumberOfLuminaires.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextLuminaireName
        '
        TextLuminaireName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextLuminaireName.BackColor = System.Drawing.SystemColors.Window
        TextLuminaireName.Location = New System.Drawing.Point(206, 39)
        TextLuminaireName.MaxLength = 60
        TextLuminaireName.Name = "TextLuminaireName"
        TextLuminaireName.Size = New System.Drawing.Size(173, 20)
        TextLuminaireName.TabIndex = 2
        TextLuminaireName.Tag = "[TTHelp]Luminaire name"
        '
        'LabLuminaireName
        '
        LabLuminaireName.AutoEllipsis = True
        LabLuminaireName.Location = New System.Drawing.Point(3, 42)
        LabLuminaireName.Name = "LabLuminaireName"
        LabLuminaireName.Size = New System.Drawing.Size(197, 13)
        LabLuminaireName.TabIndex = 5
        LabLuminaireName.Tag = "Luminaire name"
        LabLuminaireName.Text = "Luminaire name"
        '
        'TextManufacturer
        '
        TextManufacturer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextManufacturer.BackColor = System.Drawing.SystemColors.Window
        TextManufacturer.Location = New System.Drawing.Point(206, 13)
        TextManufacturer.MaxLength = 60
        TextManufacturer.Name = "TextManufacturer"
        TextManufacturer.Size = New System.Drawing.Size(173, 20)
        TextManufacturer.TabIndex = 1
        TextManufacturer.Tag = "[TTHelp]Manufacturer"
        '
        'LabManufacturer
        '
        LabManufacturer.AutoEllipsis = True
        LabManufacturer.Location = New System.Drawing.Point(3, 16)
        LabManufacturer.Name = "LabManufacturer"
        LabManufacturer.Size = New System.Drawing.Size(197, 13)
        LabManufacturer.TabIndex = 3
        LabManufacturer.Tag = "Manufacturer"
        LabManufacturer.Text = "Manufacturer"
        '
        'TabLightSource
        '
        TabLightSource.Controls.Add(TextLightSourceName)
        TabLightSource.Controls.Add(LabLightSourceName)
        TabLightSource.Controls.Add(BtnLightSourceGuide)
        TabLightSource.Controls.Add(LabReplacementCostUnit)
        TabLightSource.Controls.Add(TextReplacementCost)
        TabLightSource.Controls.Add(LabReplacementCost)
        TabLightSource.Controls.Add(LabLampLifeTimeUnit)
        TabLightSource.Controls.Add(TextLampLifeTime)
        TabLightSource.Controls.Add(LabLampLifeTime)
        TabLightSource.Controls.Add(LabLightSourcePriceUnit)
        TabLightSource.Controls.Add(TextLightSourcePrice)
        TabLightSource.Controls.Add(LabLampPrice)
        TabLightSource.Controls.Add(LabTotalLoadUnit)
        TabLightSource.Controls.Add(LabSystemEffect)
        TabLightSource.Controls.Add(TextTotalLoad)
        TabLightSource.Controls.Add(TextNoLightSourcesPerLum)
        TabLightSource.Controls.Add(LabNoLampsPerLum)
        TabLightSource.Location = New System.Drawing.Point(4, 22)
        TabLightSource.Name = "TabLightSource"
        TabLightSource.Padding = New System.Windows.Forms.Padding(3)
        TabLightSource.Size = New System.Drawing.Size(385, 511)
        TabLightSource.TabIndex = 1
        TabLightSource.Tag = "Light source"
        TabLightSource.Text = "Light source"
        TabLightSource.UseVisualStyleBackColor = True
        '
        'TextLightSourceName
        '
        TextLightSourceName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextLightSourceName.BackColor = System.Drawing.SystemColors.Window
        TextLightSourceName.Location = New System.Drawing.Point(206, 50)
        TextLightSourceName.MaxLength = 60
        TextLightSourceName.Name = "TextLightSourceName"
        TextLightSourceName.Size = New System.Drawing.Size(173, 20)
        TextLightSourceName.TabIndex = 1
        '
        'LabLightSourceName
        '
        LabLightSourceName.AutoEllipsis = True
        LabLightSourceName.Location = New System.Drawing.Point(3, 46)
        LabLightSourceName.Name = "LabLightSourceName"
        LabLightSourceName.Size = New System.Drawing.Size(196, 26)
        LabLightSourceName.TabIndex = 46
        LabLightSourceName.Tag = "Light source name"
        LabLightSourceName.Text = "Light source name"
        LabLightSourceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnLightSourceGuide
        '
        BtnLightSourceGuide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        BtnLightSourceGuide.AutoSize = True
        BtnLightSourceGuide.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        BtnLightSourceGuide.Location = New System.Drawing.Point(206, 21)
        BtnLightSourceGuide.MaximumSize = New System.Drawing.Size(376, 23)
        BtnLightSourceGuide.MinimumSize = New System.Drawing.Size(176, 23)
        BtnLightSourceGuide.Name = "BtnLightSourceGuide"
        BtnLightSourceGuide.Size = New System.Drawing.Size(176, 23)
        BtnLightSourceGuide.TabIndex = 0
        BtnLightSourceGuide.Tag = "Light source guide"
        BtnLightSourceGuide.Text = "Light source guide"
        BtnLightSourceGuide.UseVisualStyleBackColor = True
        '
        'LabReplacementCostUnit
        '
        LabReplacementCostUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabReplacementCostUnit.AutoEllipsis = True
        LabReplacementCostUnit.Location = New System.Drawing.Point(304, 226)
        LabReplacementCostUnit.Name = "LabReplacementCostUnit"
        LabReplacementCostUnit.Size = New System.Drawing.Size(75, 13)
        LabReplacementCostUnit.TabIndex = 44
        LabReplacementCostUnit.Tag = ""
        LabReplacementCostUnit.Text = "euro"
        '
        'TextReplacementCost
        '
        TextReplacementCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextReplacementCost.BackColor = System.Drawing.SystemColors.Window
        TextReplacementCost.Location = New System.Drawing.Point(206, 223)
        TextReplacementCost.MaxLength = 12
        TextReplacementCost.Name = "TextReplacementCost"
        TextReplacementCost.Size = New System.Drawing.Size(96, 20)
        TextReplacementCost.TabIndex = 6
        TextReplacementCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabReplacementCost
        '
        LabReplacementCost.AutoEllipsis = True
        LabReplacementCost.Location = New System.Drawing.Point(3, 219)
        LabReplacementCost.Name = "LabReplacementCost"
        LabReplacementCost.Size = New System.Drawing.Size(197, 26)
        LabReplacementCost.TabIndex = 43
        LabReplacementCost.Tag = "Replacement cost (excl. light source)/light source"
        LabReplacementCost.Text = "Replacement cost (excl. light source)/light source"
        LabReplacementCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabLampLifeTimeUnit
        '
        LabLampLifeTimeUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabLampLifeTimeUnit.AutoEllipsis = True
        LabLampLifeTimeUnit.Location = New System.Drawing.Point(304, 131)
        LabLampLifeTimeUnit.Name = "LabLampLifeTimeUnit"
        LabLampLifeTimeUnit.Size = New System.Drawing.Size(75, 13)
        LabLampLifeTimeUnit.TabIndex = 41
        LabLampLifeTimeUnit.Tag = "hours"
        LabLampLifeTimeUnit.Text = "hours"
        '
        'TextLampLifeTime
        '
        TextLampLifeTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextLampLifeTime.BackColor = System.Drawing.SystemColors.Window
        TextLampLifeTime.Location = New System.Drawing.Point(206, 128)
        TextLampLifeTime.MaxLength = 12
        TextLampLifeTime.Name = "TextLampLifeTime"
        TextLampLifeTime.Size = New System.Drawing.Size(96, 20)
        TextLampLifeTime.TabIndex = 4
        TextLampLifeTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabLampLifeTime
        '
        LabLampLifeTime.AutoEllipsis = True
        LabLampLifeTime.Location = New System.Drawing.Point(3, 124)
        LabLampLifeTime.Name = "LabLampLifeTime"
        LabLampLifeTime.Size = New System.Drawing.Size(196, 26)
        LabLampLifeTime.TabIndex = 40
        LabLampLifeTime.Tag = "Light source life time"
        LabLampLifeTime.Text = "Light source life time"
        LabLampLifeTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabLightSourcePriceUnit
        '
        LabLightSourcePriceUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabLightSourcePriceUnit.AutoEllipsis = True
        LabLightSourcePriceUnit.Location = New System.Drawing.Point(304, 200)
        LabLightSourcePriceUnit.Name = "LabLightSourcePriceUnit"
        LabLightSourcePriceUnit.Size = New System.Drawing.Size(75, 13)
        LabLightSourcePriceUnit.TabIndex = 38
        LabLightSourcePriceUnit.Tag = ""
        LabLightSourcePriceUnit.Text = "euro"
        '
        'TextLightSourcePrice
        '
        TextLightSourcePrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextLightSourcePrice.BackColor = System.Drawing.SystemColors.Window
        TextLightSourcePrice.Location = New System.Drawing.Point(206, 197)
        TextLightSourcePrice.MaxLength = 12
        TextLightSourcePrice.Name = "TextLightSourcePrice"
        TextLightSourcePrice.Size = New System.Drawing.Size(96, 20)
        TextLightSourcePrice.TabIndex = 5
        TextLightSourcePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabLampPrice
        '
        LabLampPrice.AutoEllipsis = True
        LabLampPrice.Location = New System.Drawing.Point(3, 200)
        LabLampPrice.Name = "LabLampPrice"
        LabLampPrice.Size = New System.Drawing.Size(196, 13)
        LabLampPrice.TabIndex = 37
        LabLampPrice.Tag = "Cost/light source"
        LabLampPrice.Text = "Cost/light source"
        '
        'LabTotalLoadUnit
        '
        LabTotalLoadUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabTotalLoadUnit.AutoEllipsis = True
        LabTotalLoadUnit.Location = New System.Drawing.Point(304, 105)
        LabTotalLoadUnit.Name = "LabTotalLoadUnit"
        LabTotalLoadUnit.Size = New System.Drawing.Size(75, 13)
        LabTotalLoadUnit.TabIndex = 28
        LabTotalLoadUnit.Tag = ""
        LabTotalLoadUnit.Text = "VA"
        '
        'LabSystemEffect
        '
        LabSystemEffect.AutoEllipsis = True
        LabSystemEffect.Location = New System.Drawing.Point(3, 98)
        LabSystemEffect.Name = "LabSystemEffect"
        LabSystemEffect.Size = New System.Drawing.Size(196, 26)
        LabSystemEffect.TabIndex = 21
        LabSystemEffect.Tag = "Total load (light source incl. ballast)/lum."
        LabSystemEffect.Text = "Total load (light source incl. ballast)/lum."
        LabSystemEffect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextTotalLoad
        '
        TextTotalLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextTotalLoad.BackColor = System.Drawing.SystemColors.Window
        TextTotalLoad.Location = New System.Drawing.Point(206, 102)
        TextTotalLoad.MaxLength = 12
        TextTotalLoad.Name = "TextTotalLoad"
        TextTotalLoad.Size = New System.Drawing.Size(96, 20)
        TextTotalLoad.TabIndex = 3
        TextTotalLoad.Tag = ""
        TextTotalLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextNoLightSourcesPerLum
        '
        TextNoLightSourcesPerLum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextNoLightSourcesPerLum.BackColor = System.Drawing.SystemColors.Window
        TextNoLightSourcesPerLum.Location = New System.Drawing.Point(206, 76)
        TextNoLightSourcesPerLum.MaxLength = 12
        TextNoLightSourcesPerLum.Name = "TextNoLightSourcesPerLum"
        TextNoLightSourcesPerLum.Size = New System.Drawing.Size(96, 20)
        TextNoLightSourcesPerLum.TabIndex = 2
        TextNoLightSourcesPerLum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabNoLampsPerLum
        '
        LabNoLampsPerLum.AutoEllipsis = True
        LabNoLampsPerLum.Location = New System.Drawing.Point(3, 72)
        LabNoLampsPerLum.Name = "LabNoLampsPerLum"
        LabNoLampsPerLum.Size = New System.Drawing.Size(196, 26)
        LabNoLampsPerLum.TabIndex = 13
        LabNoLampsPerLum.Tag = "No. of light sources/luminaire"
        LabNoLampsPerLum.Text = "No. of light sources/luminaire"
        LabNoLampsPerLum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabBallast
        '
        TabBallast.Controls.Add(GroupBoxParasiticPower)
        TabBallast.Controls.Add(GroupBoxBallastChanges)
        TabBallast.Location = New System.Drawing.Point(4, 22)
        TabBallast.Name = "TabBallast"
        TabBallast.Size = New System.Drawing.Size(385, 511)
        TabBallast.TabIndex = 4
        TabBallast.Tag = "Ballast"
        TabBallast.Text = "Ballast"
        TabBallast.UseVisualStyleBackColor = True
        '
        'GroupBoxParasiticPower
        '
        GroupBoxParasiticPower.Controls.Add(LabParasiticPowerUnit)
        GroupBoxParasiticPower.Controls.Add(TextParasiticPower)
        GroupBoxParasiticPower.Controls.Add(LabParasiticPower)
        GroupBoxParasiticPower.Controls.Add(LabTimeConnectedToPowerUnit)
        GroupBoxParasiticPower.Controls.Add(TextTimeConnectedToPower)
        GroupBoxParasiticPower.Controls.Add(LabTimeConnectedToPower)
        GroupBoxParasiticPower.Controls.Add(CheckBoxParasiticPower)
        GroupBoxParasiticPower.Location = New System.Drawing.Point(6, 12)
        GroupBoxParasiticPower.Name = "GroupBoxParasiticPower"
        GroupBoxParasiticPower.Size = New System.Drawing.Size(368, 79)
        GroupBoxParasiticPower.TabIndex = 1
        GroupBoxParasiticPower.TabStop = False
        GroupBoxParasiticPower.Tag = "Parasitic power"
        GroupBoxParasiticPower.Text = "     Parasitic power"
        '
        'LabParasiticPowerUnit
        '
        LabParasiticPowerUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabParasiticPowerUnit.AutoEllipsis = True
        LabParasiticPowerUnit.Location = New System.Drawing.Point(307, 22)
        LabParasiticPowerUnit.Name = "LabParasiticPowerUnit"
        LabParasiticPowerUnit.Size = New System.Drawing.Size(55, 13)
        LabParasiticPowerUnit.TabIndex = 53
        LabParasiticPowerUnit.Tag = "euro"
        LabParasiticPowerUnit.Text = "VA"
        '
        'TextParasiticPower
        '
        TextParasiticPower.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextParasiticPower.BackColor = System.Drawing.SystemColors.Window
        TextParasiticPower.Enabled = False
        TextParasiticPower.Location = New System.Drawing.Point(209, 19)
        TextParasiticPower.MaxLength = 12
        TextParasiticPower.Name = "TextParasiticPower"
        TextParasiticPower.Size = New System.Drawing.Size(96, 20)
        TextParasiticPower.TabIndex = 1
        TextParasiticPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabParasiticPower
        '
        LabParasiticPower.AutoEllipsis = True
        LabParasiticPower.Location = New System.Drawing.Point(6, 15)
        LabParasiticPower.Name = "LabParasiticPower"
        LabParasiticPower.Size = New System.Drawing.Size(196, 26)
        LabParasiticPower.TabIndex = 52
        LabParasiticPower.Tag = "Parasitic power"
        LabParasiticPower.Text = "Parasitic power"
        LabParasiticPower.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabTimeConnectedToPowerUnit
        '
        LabTimeConnectedToPowerUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabTimeConnectedToPowerUnit.AutoEllipsis = True
        LabTimeConnectedToPowerUnit.Location = New System.Drawing.Point(307, 48)
        LabTimeConnectedToPowerUnit.Name = "LabTimeConnectedToPowerUnit"
        LabTimeConnectedToPowerUnit.Size = New System.Drawing.Size(55, 13)
        LabTimeConnectedToPowerUnit.TabIndex = 50
        LabTimeConnectedToPowerUnit.Tag = "hours"
        LabTimeConnectedToPowerUnit.Text = "hours"
        '
        'TextTimeConnectedToPower
        '
        TextTimeConnectedToPower.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextTimeConnectedToPower.BackColor = System.Drawing.SystemColors.Window
        TextTimeConnectedToPower.Enabled = False
        TextTimeConnectedToPower.Location = New System.Drawing.Point(209, 45)
        TextTimeConnectedToPower.MaxLength = 12
        TextTimeConnectedToPower.Name = "TextTimeConnectedToPower"
        TextTimeConnectedToPower.Size = New System.Drawing.Size(96, 20)
        TextTimeConnectedToPower.TabIndex = 2
        TextTimeConnectedToPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabTimeConnectedToPower
        '
        LabTimeConnectedToPower.AutoEllipsis = True
        LabTimeConnectedToPower.Location = New System.Drawing.Point(6, 41)
        LabTimeConnectedToPower.Name = "LabTimeConnectedToPower"
        LabTimeConnectedToPower.Size = New System.Drawing.Size(196, 26)
        LabTimeConnectedToPower.TabIndex = 49
        LabTimeConnectedToPower.Tag = "Time connected to power/year"
        LabTimeConnectedToPower.Text = "Time connected to power/year"
        LabTimeConnectedToPower.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxParasiticPower
        '
        CheckBoxParasiticPower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CheckBoxParasiticPower.BackColor = System.Drawing.Color.Transparent
        CheckBoxParasiticPower.Location = New System.Drawing.Point(6, 0)
        CheckBoxParasiticPower.Name = "CheckBoxParasiticPower"
        CheckBoxParasiticPower.Size = New System.Drawing.Size(356, 14)
        CheckBoxParasiticPower.TabIndex = 0
        CheckBoxParasiticPower.UseVisualStyleBackColor = False
        '
        'GroupBoxBallastChanges
        '
        GroupBoxBallastChanges.AutoSize = True
        GroupBoxBallastChanges.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        GroupBoxBallastChanges.Controls.Add(TableLayoutPanel2)
        GroupBoxBallastChanges.Controls.Add(CheckBoxBallastChanges)
        GroupBoxBallastChanges.Location = New System.Drawing.Point(6, 97)
        GroupBoxBallastChanges.Name = "GroupBoxBallastChanges"
        GroupBoxBallastChanges.Size = New System.Drawing.Size(368, 159)
        GroupBoxBallastChanges.TabIndex = 2
        GroupBoxBallastChanges.TabStop = False
        GroupBoxBallastChanges.Tag = "Ballast replacement"
        GroupBoxBallastChanges.Text = "     Ballast replacement"
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.AutoSize = True
        TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        TableLayoutPanel2.ColumnCount = 1
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel2.Controls.Add(LinkLabBallastChanges, 0, 0)
        TableLayoutPanel2.Controls.Add(PanelBallastReplacementValues, 0, 1)
        TableLayoutPanel2.Location = New System.Drawing.Point(6, 19)
        TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 2
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel2.Size = New System.Drawing.Size(359, 124)
        TableLayoutPanel2.TabIndex = 3
        '
        'LinkLabBallastChanges
        '
        LinkLabBallastChanges.Location = New System.Drawing.Point(3, 0)
        LinkLabBallastChanges.Name = "LinkLabBallastChanges"
        LinkLabBallastChanges.Size = New System.Drawing.Size(353, 26)
        LinkLabBallastChanges.TabIndex = 51
        LinkLabBallastChanges.TabStop = True
        LinkLabBallastChanges.Tag = "Read more about HF ballast"
        LinkLabBallastChanges.Text = "Read more about HF ballast"
        LinkLabBallastChanges.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelBallastReplacementValues
        '
        PanelBallastReplacementValues.Controls.Add(LabBallastLifeTimeWith10Reduction)
        PanelBallastReplacementValues.Controls.Add(ComboBoxBallastLifeTimeWith10Reduction)
        PanelBallastReplacementValues.Controls.Add(LabBallastLifeTimeWith10ReductionUnit)
        PanelBallastReplacementValues.Controls.Add(LabBallastReplacementCostUnit)
        PanelBallastReplacementValues.Controls.Add(LabCostPerBallast)
        PanelBallastReplacementValues.Controls.Add(TextBallastReplacementCost)
        PanelBallastReplacementValues.Controls.Add(TextCostPerBallast)
        PanelBallastReplacementValues.Controls.Add(LabBallastReplacementCost)
        PanelBallastReplacementValues.Controls.Add(LabCostPerBallastUnit)
        PanelBallastReplacementValues.Location = New System.Drawing.Point(0, 26)
        PanelBallastReplacementValues.Margin = New System.Windows.Forms.Padding(0)
        PanelBallastReplacementValues.Name = "PanelBallastReplacementValues"
        PanelBallastReplacementValues.Size = New System.Drawing.Size(359, 98)
        PanelBallastReplacementValues.TabIndex = 0
        '
        'LabBallastLifeTimeWith10Reduction
        '
        LabBallastLifeTimeWith10Reduction.AutoEllipsis = True
        LabBallastLifeTimeWith10Reduction.Enabled = False
        LabBallastLifeTimeWith10Reduction.Location = New System.Drawing.Point(0, 8)
        LabBallastLifeTimeWith10Reduction.Name = "LabBallastLifeTimeWith10Reduction"
        LabBallastLifeTimeWith10Reduction.Size = New System.Drawing.Size(196, 26)
        LabBallastLifeTimeWith10Reduction.TabIndex = 43
        LabBallastLifeTimeWith10Reduction.Tag = "Life time with maximum 10% reduction"
        LabBallastLifeTimeWith10Reduction.Text = "Life time with maximum 10% reduction"
        LabBallastLifeTimeWith10Reduction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxBallastLifeTimeWith10Reduction
        '
        ComboBoxBallastLifeTimeWith10Reduction.DropDownWidth = 200
        ComboBoxBallastLifeTimeWith10Reduction.Enabled = False
        ComboBoxBallastLifeTimeWith10Reduction.FormattingEnabled = True
        ComboBoxBallastLifeTimeWith10Reduction.Items.AddRange(New Object() {"HF standard (50 000 h)", "Brisavik HF standard policy (75 000 h)", "HF industry (100 000 h)", "Brisavik HF industry policy (125 000 h)"})
        ComboBoxBallastLifeTimeWith10Reduction.Location = New System.Drawing.Point(203, 12)
        ComboBoxBallastLifeTimeWith10Reduction.Name = "ComboBoxBallastLifeTimeWith10Reduction"
        ComboBoxBallastLifeTimeWith10Reduction.Size = New System.Drawing.Size(96, 21)
        ComboBoxBallastLifeTimeWith10Reduction.TabIndex = 1
        '
        'LabBallastLifeTimeWith10ReductionUnit
        '
        LabBallastLifeTimeWith10ReductionUnit.AutoEllipsis = True
        LabBallastLifeTimeWith10ReductionUnit.Enabled = False
        LabBallastLifeTimeWith10ReductionUnit.Location = New System.Drawing.Point(301, 15)
        LabBallastLifeTimeWith10ReductionUnit.Name = "LabBallastLifeTimeWith10ReductionUnit"
        LabBallastLifeTimeWith10ReductionUnit.Size = New System.Drawing.Size(52, 13)
        LabBallastLifeTimeWith10ReductionUnit.TabIndex = 44
        LabBallastLifeTimeWith10ReductionUnit.Tag = "hours"
        LabBallastLifeTimeWith10ReductionUnit.Text = "hours"
        '
        'LabBallastReplacementCostUnit
        '
        LabBallastReplacementCostUnit.AutoEllipsis = True
        LabBallastReplacementCostUnit.Enabled = False
        LabBallastReplacementCostUnit.Location = New System.Drawing.Point(301, 76)
        LabBallastReplacementCostUnit.Name = "LabBallastReplacementCostUnit"
        LabBallastReplacementCostUnit.Size = New System.Drawing.Size(52, 13)
        LabBallastReplacementCostUnit.TabIndex = 50
        LabBallastReplacementCostUnit.Tag = "euro"
        LabBallastReplacementCostUnit.Text = "euro"
        '
        'LabCostPerBallast
        '
        LabCostPerBallast.AutoEllipsis = True
        LabCostPerBallast.Enabled = False
        LabCostPerBallast.Location = New System.Drawing.Point(0, 43)
        LabCostPerBallast.Name = "LabCostPerBallast"
        LabCostPerBallast.Size = New System.Drawing.Size(196, 26)
        LabCostPerBallast.TabIndex = 46
        LabCostPerBallast.Tag = "Cost/ballast"
        LabCostPerBallast.Text = "Cost/ballast"
        LabCostPerBallast.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBallastReplacementCost
        '
        TextBallastReplacementCost.BackColor = System.Drawing.SystemColors.Window
        TextBallastReplacementCost.Enabled = False
        TextBallastReplacementCost.Location = New System.Drawing.Point(203, 73)
        TextBallastReplacementCost.MaxLength = 12
        TextBallastReplacementCost.Name = "TextBallastReplacementCost"
        TextBallastReplacementCost.Size = New System.Drawing.Size(96, 20)
        TextBallastReplacementCost.TabIndex = 3
        TextBallastReplacementCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextCostPerBallast
        '
        TextCostPerBallast.BackColor = System.Drawing.SystemColors.Window
        TextCostPerBallast.Enabled = False
        TextCostPerBallast.Location = New System.Drawing.Point(203, 47)
        TextCostPerBallast.MaxLength = 12
        TextCostPerBallast.Name = "TextCostPerBallast"
        TextCostPerBallast.Size = New System.Drawing.Size(96, 20)
        TextCostPerBallast.TabIndex = 2
        TextCostPerBallast.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabBallastReplacementCost
        '
        LabBallastReplacementCost.AutoEllipsis = True
        LabBallastReplacementCost.Enabled = False
        LabBallastReplacementCost.Location = New System.Drawing.Point(0, 69)
        LabBallastReplacementCost.Name = "LabBallastReplacementCost"
        LabBallastReplacementCost.Size = New System.Drawing.Size(196, 26)
        LabBallastReplacementCost.TabIndex = 49
        LabBallastReplacementCost.Tag = "Replacement cost (excl. ballast)/ballast"
        LabBallastReplacementCost.Text = "Replacement cost (excl. ballast)/ballast"
        LabBallastReplacementCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabCostPerBallastUnit
        '
        LabCostPerBallastUnit.AutoEllipsis = True
        LabCostPerBallastUnit.Enabled = False
        LabCostPerBallastUnit.Location = New System.Drawing.Point(301, 50)
        LabCostPerBallastUnit.Name = "LabCostPerBallastUnit"
        LabCostPerBallastUnit.Size = New System.Drawing.Size(52, 13)
        LabCostPerBallastUnit.TabIndex = 47
        LabCostPerBallastUnit.Tag = "euro"
        LabCostPerBallastUnit.Text = "euro"
        '
        'CheckBoxBallastChanges
        '
        CheckBoxBallastChanges.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CheckBoxBallastChanges.BackColor = System.Drawing.Color.Transparent
        CheckBoxBallastChanges.Location = New System.Drawing.Point(6, 0)
        CheckBoxBallastChanges.Name = "CheckBoxBallastChanges"
        CheckBoxBallastChanges.Size = New System.Drawing.Size(356, 14)
        CheckBoxBallastChanges.TabIndex = 0
        CheckBoxBallastChanges.UseVisualStyleBackColor = False
        '
        'TabInstallation
        '
        TabInstallation.Controls.Add(GroupBoxOtherCosts)
        TabInstallation.Controls.Add(GroupBoxControlEq)
        TabInstallation.Location = New System.Drawing.Point(4, 22)
        TabInstallation.Name = "TabInstallation"
        TabInstallation.Padding = New System.Windows.Forms.Padding(3)
        TabInstallation.Size = New System.Drawing.Size(385, 511)
        TabInstallation.TabIndex = 3
        TabInstallation.Tag = "Installation"
        TabInstallation.Text = "Installation"
        TabInstallation.UseVisualStyleBackColor = True
        '
        'GroupBoxOtherCosts
        '
        GroupBoxOtherCosts.Controls.Add(TableOtherCostsLink)
        GroupBoxOtherCosts.Controls.Add(LabOtherCostsPerLum)
        GroupBoxOtherCosts.Controls.Add(LabOtherCosts)
        GroupBoxOtherCosts.Location = New System.Drawing.Point(6, 94)
        GroupBoxOtherCosts.Name = "GroupBoxOtherCosts"
        GroupBoxOtherCosts.Size = New System.Drawing.Size(368, 76)
        GroupBoxOtherCosts.TabIndex = 52
        GroupBoxOtherCosts.TabStop = False
        GroupBoxOtherCosts.Tag = "Other costs"
        GroupBoxOtherCosts.Text = "Other costs"
        '
        'TableOtherCostsLink
        '
        TableOtherCostsLink.ColumnCount = 3
        TableOtherCostsLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableOtherCostsLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableOtherCostsLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableOtherCostsLink.Controls.Add(LabOtherCostsUnitPerLum, 1, 1)
        TableOtherCostsLink.Controls.Add(TextOtherCosts, 0, 0)
        TableOtherCostsLink.Controls.Add(TextOtherCostsPerLum, 0, 1)
        TableOtherCostsLink.Controls.Add(LabOtherCostsUnit, 1, 0)
        TableOtherCostsLink.Controls.Add(PictureBox2, 2, 0)
        TableOtherCostsLink.Location = New System.Drawing.Point(200, 15)
        TableOtherCostsLink.Margin = New System.Windows.Forms.Padding(0)
        TableOtherCostsLink.Name = "TableOtherCostsLink"
        TableOtherCostsLink.RowCount = 2
        TableOtherCostsLink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableOtherCostsLink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableOtherCostsLink.Size = New System.Drawing.Size(159, 54)
        TableOtherCostsLink.TabIndex = 54
        '
        'LabOtherCostsUnitPerLum
        '
        LabOtherCostsUnitPerLum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        LabOtherCostsUnitPerLum.AutoSize = True
        LabOtherCostsUnitPerLum.Location = New System.Drawing.Point(103, 34)
        LabOtherCostsUnitPerLum.Margin = New System.Windows.Forms.Padding(0, 0, 0, 7)
        LabOtherCostsUnitPerLum.Name = "LabOtherCostsUnitPerLum"
        LabOtherCostsUnitPerLum.Size = New System.Drawing.Size(28, 13)
        LabOtherCostsUnitPerLum.TabIndex = 49
        LabOtherCostsUnitPerLum.Tag = ""
        LabOtherCostsUnitPerLum.Text = "euro"
        '
        'TextOtherCosts
        '
        TextOtherCosts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextOtherCosts.BackColor = System.Drawing.SystemColors.Window
        TextOtherCosts.Location = New System.Drawing.Point(0, 4)
        TextOtherCosts.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        TextOtherCosts.MaxLength = 12
        TextOtherCosts.Name = "TextOtherCosts"
        TextOtherCosts.Size = New System.Drawing.Size(100, 20)
        TextOtherCosts.TabIndex = 45
        TextOtherCosts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextOtherCostsPerLum
        '
        TextOtherCostsPerLum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextOtherCostsPerLum.BackColor = System.Drawing.SystemColors.Window
        TextOtherCostsPerLum.Enabled = False
        TextOtherCostsPerLum.Location = New System.Drawing.Point(0, 31)
        TextOtherCostsPerLum.Margin = New System.Windows.Forms.Padding(0, 2, 3, 3)
        TextOtherCostsPerLum.MaxLength = 12
        TextOtherCostsPerLum.Name = "TextOtherCostsPerLum"
        TextOtherCostsPerLum.Size = New System.Drawing.Size(100, 20)
        TextOtherCostsPerLum.TabIndex = 48
        TextOtherCostsPerLum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabOtherCostsUnit
        '
        LabOtherCostsUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        LabOtherCostsUnit.AutoSize = True
        LabOtherCostsUnit.Location = New System.Drawing.Point(103, 7)
        LabOtherCostsUnit.Margin = New System.Windows.Forms.Padding(0, 0, 0, 7)
        LabOtherCostsUnit.Name = "LabOtherCostsUnit"
        LabOtherCostsUnit.Size = New System.Drawing.Size(28, 13)
        LabOtherCostsUnit.TabIndex = 47
        LabOtherCostsUnit.Tag = ""
        LabOtherCostsUnit.Text = "euro"
        '
        'PictureBox2
        '
        PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Right
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        PictureBox2.Location = New System.Drawing.Point(131, 13)
        PictureBox2.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        PictureBox2.Name = "PictureBox2"
        TableOtherCostsLink.SetRowSpan(PictureBox2, 2)
        PictureBox2.Size = New System.Drawing.Size(28, 31)
        PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        PictureBox2.TabIndex = 51
        PictureBox2.TabStop = False
        '
        'LabOtherCostsPerLum
        '
        LabOtherCostsPerLum.Location = New System.Drawing.Point(6, 42)
        LabOtherCostsPerLum.Name = "LabOtherCostsPerLum"
        LabOtherCostsPerLum.Size = New System.Drawing.Size(187, 26)
        LabOtherCostsPerLum.TabIndex = 50
        LabOtherCostsPerLum.Tag = "per luminaire"
        LabOtherCostsPerLum.Text = "per luminaire"
        LabOtherCostsPerLum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabOtherCosts
        '
        LabOtherCosts.Location = New System.Drawing.Point(6, 15)
        LabOtherCosts.Name = "LabOtherCosts"
        LabOtherCosts.Size = New System.Drawing.Size(187, 26)
        LabOtherCosts.TabIndex = 46
        LabOtherCosts.Tag = "for all luminaires of this type"
        LabOtherCosts.Text = "for all luminaires of this type"
        LabOtherCosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxControlEq
        '
        GroupBoxControlEq.Controls.Add(TableControlEqLink)
        GroupBoxControlEq.Controls.Add(LabControlEqPerLum)
        GroupBoxControlEq.Controls.Add(LabControlEq)
        GroupBoxControlEq.Location = New System.Drawing.Point(6, 12)
        GroupBoxControlEq.Name = "GroupBoxControlEq"
        GroupBoxControlEq.Size = New System.Drawing.Size(368, 76)
        GroupBoxControlEq.TabIndex = 51
        GroupBoxControlEq.TabStop = False
        GroupBoxControlEq.Tag = "Control equipment cost"
        GroupBoxControlEq.Text = "Control equipment cost"
        '
        'TableControlEqLink
        '
        TableControlEqLink.ColumnCount = 3
        TableControlEqLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableControlEqLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableControlEqLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableControlEqLink.Controls.Add(TextControlEq, 0, 0)
        TableControlEqLink.Controls.Add(LabControlEqUnitPerLum, 1, 1)
        TableControlEqLink.Controls.Add(TextControlEqPerLum, 0, 1)
        TableControlEqLink.Controls.Add(LabControlEqUnit, 1, 0)
        TableControlEqLink.Controls.Add(PictureBox1, 2, 0)
        TableControlEqLink.Location = New System.Drawing.Point(200, 15)
        TableControlEqLink.Name = "TableControlEqLink"
        TableControlEqLink.RowCount = 2
        TableControlEqLink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableControlEqLink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableControlEqLink.Size = New System.Drawing.Size(159, 54)
        TableControlEqLink.TabIndex = 57
        '
        'TextControlEq
        '
        TextControlEq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextControlEq.BackColor = System.Drawing.SystemColors.Window
        TextControlEq.Location = New System.Drawing.Point(0, 4)
        TextControlEq.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        TextControlEq.MaxLength = 12
        TextControlEq.Name = "TextControlEq"
        TextControlEq.Size = New System.Drawing.Size(100, 20)
        TextControlEq.TabIndex = 42
        TextControlEq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabControlEqUnitPerLum
        '
        LabControlEqUnitPerLum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        LabControlEqUnitPerLum.AutoSize = True
        LabControlEqUnitPerLum.Location = New System.Drawing.Point(103, 34)
        LabControlEqUnitPerLum.Margin = New System.Windows.Forms.Padding(0, 0, 0, 7)
        LabControlEqUnitPerLum.Name = "LabControlEqUnitPerLum"
        LabControlEqUnitPerLum.Size = New System.Drawing.Size(28, 13)
        LabControlEqUnitPerLum.TabIndex = 49
        LabControlEqUnitPerLum.Tag = ""
        LabControlEqUnitPerLum.Text = "euro"
        '
        'TextControlEqPerLum
        '
        TextControlEqPerLum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TextControlEqPerLum.BackColor = System.Drawing.SystemColors.Window
        TextControlEqPerLum.Enabled = False
        TextControlEqPerLum.Location = New System.Drawing.Point(0, 31)
        TextControlEqPerLum.Margin = New System.Windows.Forms.Padding(0, 2, 3, 3)
        TextControlEqPerLum.MaxLength = 12
        TextControlEqPerLum.Name = "TextControlEqPerLum"
        TextControlEqPerLum.Size = New System.Drawing.Size(100, 20)
        TextControlEqPerLum.TabIndex = 48
        TextControlEqPerLum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabControlEqUnit
        '
        LabControlEqUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        LabControlEqUnit.AutoSize = True
        LabControlEqUnit.Location = New System.Drawing.Point(103, 7)
        LabControlEqUnit.Margin = New System.Windows.Forms.Padding(0, 0, 0, 7)
        LabControlEqUnit.Name = "LabControlEqUnit"
        LabControlEqUnit.Size = New System.Drawing.Size(28, 13)
        LabControlEqUnit.TabIndex = 44
        LabControlEqUnit.Tag = ""
        LabControlEqUnit.Text = "euro"
        '
        'PictureBox1
        '
        PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Left
        PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        PictureBox1.Location = New System.Drawing.Point(131, 13)
        PictureBox1.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        PictureBox1.Name = "PictureBox1"
        TableControlEqLink.SetRowSpan(PictureBox1, 2)
        PictureBox1.Size = New System.Drawing.Size(28, 31)
        PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        PictureBox1.TabIndex = 51
        PictureBox1.TabStop = False
        '
        'LabControlEqPerLum
        '
        LabControlEqPerLum.Location = New System.Drawing.Point(6, 42)
        LabControlEqPerLum.Name = "LabControlEqPerLum"
        LabControlEqPerLum.Size = New System.Drawing.Size(187, 26)
        LabControlEqPerLum.TabIndex = 50
        LabControlEqPerLum.Tag = "per luminaire"
        LabControlEqPerLum.Text = "per luminaire"
        LabControlEqPerLum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabControlEq
        '
        LabControlEq.Location = New System.Drawing.Point(6, 15)
        LabControlEq.Name = "LabControlEq"
        LabControlEq.Size = New System.Drawing.Size(187, 26)
        LabControlEq.TabIndex = 43
        LabControlEq.Tag = "for all luminaires of this type"
        LabControlEq.Text = "for all luminaires of this type"
        LabControlEq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabUsage
        '
        TabUsage.Controls.Add(GroupBoxOperatingHours)
        TabUsage.Controls.Add(GroupBoxUsageFasctor)
        TabUsage.Controls.Add(GroupMaintenance)
        TabUsage.Location = New System.Drawing.Point(4, 22)
        TabUsage.Name = "TabUsage"
        TabUsage.Size = New System.Drawing.Size(385, 511)
        TabUsage.TabIndex = 2
        TabUsage.Tag = "Usage"
        TabUsage.Text = "Usage"
        TabUsage.UseVisualStyleBackColor = True
        '
        'GroupBoxOperatingHours
        '
        GroupBoxOperatingHours.Controls.Add(TableLayoutPanel1)
        GroupBoxOperatingHours.Controls.Add(BtnOperatingHoursCalc)
        GroupBoxOperatingHours.Controls.Add(LabBurningDuration)
        GroupBoxOperatingHours.Location = New System.Drawing.Point(6, 7)
        GroupBoxOperatingHours.Name = "GroupBoxOperatingHours"
        GroupBoxOperatingHours.Size = New System.Drawing.Size(372, 76)
        GroupBoxOperatingHours.TabIndex = 0
        GroupBoxOperatingHours.TabStop = False
        GroupBoxOperatingHours.Tag = "Operating hours"
        GroupBoxOperatingHours.Text = "Operating hours"
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel1.Controls.Add(LabBurningDurationUnit, 1, 0)
        TableLayoutPanel1.Controls.Add(ComboOperatingHours, 0, 0)
        TableLayoutPanel1.Location = New System.Drawing.Point(201, 45)
        TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 1
    End Sub

End Class
