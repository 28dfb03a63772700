Partial Class FormPrg
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrg))
        PictureBoxOurLogo.TabStop = False
        '
        'TextOurReferenceName
        '
        Me.TextOurReferenceName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOurReferenceName.BackColor = System.Drawing.SystemColors.Window
        Me.TextOurReferenceName.Location = New System.Drawing.Point(192, 6)
        Me.TextOurReferenceName.MaxLength = 60
        Me.TextOurReferenceName.Name = "TextOurReferenceName"
        Me.TextOurReferenceName.Size = New System.Drawing.Size(173, 20)
        Me.TextOurReferenceName.TabIndex = 1
        '
        'BtnOurReferenceSaveAsDefault
        '
        Me.BtnOurReferenceSaveAsDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOurReferenceSaveAsDefault.AutoSize = True
        Me.BtnOurReferenceSaveAsDefault.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnOurReferenceSaveAsDefault.Location = New System.Drawing.Point(192, 374)
        Me.BtnOurReferenceSaveAsDefault.MaximumSize = New System.Drawing.Size(373, 23)
        Me.BtnOurReferenceSaveAsDefault.MinimumSize = New System.Drawing.Size(174, 23)
        Me.BtnOurReferenceSaveAsDefault.Name = "BtnOurReferenceSaveAsDefault"
        Me.BtnOurReferenceSaveAsDefault.Size = New System.Drawing.Size(174, 23)
        Me.BtnOurReferenceSaveAsDefault.TabIndex = 11
        Me.BtnOurReferenceSaveAsDefault.Tag = "Save as default"
        Me.BtnOurReferenceSaveAsDefault.Text = "Save as default"
        Me.BtnOurReferenceSaveAsDefault.UseVisualStyleBackColor = True
        '
        'LabOurReferenceName
        '
        Me.LabOurReferenceName.AutoEllipsis = True
        Me.LabOurReferenceName.Location = New System.Drawing.Point(3, 9)
        Me.LabOurReferenceName.Name = "LabOurReferenceName"
        Me.LabOurReferenceName.Size = New System.Drawing.Size(183, 13)
        Me.LabOurReferenceName.TabIndex = 5
        Me.LabOurReferenceName.Tag = "Name"
        Me.LabOurReferenceName.Text = "Name"
        '
        'TextOurReferenceAddress2
        '
        Me.TextOurReferenceAddress2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOurReferenceAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.TextOurReferenceAddress2.Location = New System.Drawing.Point(192, 197)
        Me.TextOurReferenceAddress2.MaxLength = 60
        Me.TextOurReferenceAddress2.Name = "TextOurReferenceAddress2"
        Me.TextOurReferenceAddress2.Size = New System.Drawing.Size(173, 20)
        Me.TextOurReferenceAddress2.TabIndex = 8
        '
        'LabOurReferenceTelephone
        '
        Me.LabOurReferenceTelephone.AutoEllipsis = True
        Me.LabOurReferenceTelephone.Location = New System.Drawing.Point(3, 35)
        Me.LabOurReferenceTelephone.Name = "LabOurReferenceTelephone"
        Me.LabOurReferenceTelephone.Size = New System.Drawing.Size(183, 13)
        Me.LabOurReferenceTelephone.TabIndex = 7
        Me.LabOurReferenceTelephone.Tag = "Telephone"
        Me.LabOurReferenceTelephone.Text = "Telephone"
        '
        'TextOurReferenceAddress1
        '
        Me.TextOurReferenceAddress1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOurReferenceAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.TextOurReferenceAddress1.Location = New System.Drawing.Point(192, 174)
        Me.TextOurReferenceAddress1.MaxLength = 60
        Me.TextOurReferenceAddress1.Name = "TextOurReferenceAddress1"
        Me.TextOurReferenceAddress1.Size = New System.Drawing.Size(173, 20)
        Me.TextOurReferenceAddress1.TabIndex = 7
        '
        'TextOurReferenceTelephone
        '
        Me.TextOurReferenceTelephone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOurReferenceTelephone.BackColor = System.Drawing.SystemColors.Window
        Me.TextOurReferenceTelephone.Location = New System.Drawing.Point(192, 32)
        Me.TextOurReferenceTelephone.MaxLength = 60
        Me.TextOurReferenceTelephone.Name = "TextOurReferenceTelephone"
        Me.TextOurReferenceTelephone.Size = New System.Drawing.Size(173, 20)
        Me.TextOurReferenceTelephone.TabIndex = 2
        '
        'LabOurReferenceAddress
        '
        Me.LabOurReferenceAddress.AutoEllipsis = True
        Me.LabOurReferenceAddress.Location = New System.Drawing.Point(3, 177)
        Me.LabOurReferenceAddress.Name = "LabOurReferenceAddress"
        Me.LabOurReferenceAddress.Size = New System.Drawing.Size(183, 13)
        Me.LabOurReferenceAddress.TabIndex = 16
        Me.LabOurReferenceAddress.Tag = "Address"
        Me.LabOurReferenceAddress.Text = "Address"
        '
        'LabOurReferenceFax
        '
        Me.LabOurReferenceFax.AutoEllipsis = True
        Me.LabOurReferenceFax.Location = New System.Drawing.Point(3, 61)
        Me.LabOurReferenceFax.Name = "LabOurReferenceFax"
        Me.LabOurReferenceFax.Size = New System.Drawing.Size(183, 13)
        Me.LabOurReferenceFax.TabIndex = 9
        Me.LabOurReferenceFax.Tag = "Fax"
        Me.LabOurReferenceFax.Text = "Fax"
        '
        'TextOurReferenceCompany2
        '
        Me.TextOurReferenceCompany2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOurReferenceCompany2.BackColor = System.Drawing.SystemColors.Window
        Me.TextOurReferenceCompany2.Location = New System.Drawing.Point(192, 141)
        Me.TextOurReferenceCompany2.MaxLength = 60
        Me.TextOurReferenceCompany2.Name = "TextOurReferenceCompany2"
        Me.TextOurReferenceCompany2.Size = New System.Drawing.Size(173, 20)
        Me.TextOurReferenceCompany2.TabIndex = 6
        '
        'TextOurReferenceFax
        '
        Me.TextOurReferenceFax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOurReferenceFax.BackColor = System.Drawing.SystemColors.Window
        Me.TextOurReferenceFax.Location = New System.Drawing.Point(192, 58)
        Me.TextOurReferenceFax.MaxLength = 60
        Me.TextOurReferenceFax.Name = "TextOurReferenceFax"
        Me.TextOurReferenceFax.Size = New System.Drawing.Size(173, 20)
        Me.TextOurReferenceFax.TabIndex = 3
        '
        'TextOurReferenceCompany1
        '
        Me.TextOurReferenceCompany1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOurReferenceCompany1.BackColor = System.Drawing.SystemColors.Window
        Me.TextOurReferenceCompany1.Location = New System.Drawing.Point(192, 118)
        Me.TextOurReferenceCompany1.MaxLength = 60
        Me.TextOurReferenceCompany1.Name = "TextOurReferenceCompany1"
        Me.TextOurReferenceCompany1.Size = New System.Drawing.Size(173, 20)
        Me.TextOurReferenceCompany1.TabIndex = 5
        '
        'LabOurReferenceEmail
        '
        Me.LabOurReferenceEmail.AutoEllipsis = True
        Me.LabOurReferenceEmail.Location = New System.Drawing.Point(3, 87)
        Me.LabOurReferenceEmail.Name = "LabOurReferenceEmail"
        Me.LabOurReferenceEmail.Size = New System.Drawing.Size(183, 13)
        Me.LabOurReferenceEmail.TabIndex = 11
        Me.LabOurReferenceEmail.Tag = "E-mail"
        Me.LabOurReferenceEmail.Text = "E-mail"
        '
        'LabOurReferenceCompany
        '
        Me.LabOurReferenceCompany.AutoEllipsis = True
        Me.LabOurReferenceCompany.Location = New System.Drawing.Point(3, 121)
        Me.LabOurReferenceCompany.Name = "LabOurReferenceCompany"
        Me.LabOurReferenceCompany.Size = New System.Drawing.Size(183, 13)
        Me.LabOurReferenceCompany.TabIndex = 13
        Me.LabOurReferenceCompany.Tag = "Company"
        Me.LabOurReferenceCompany.Text = "Company"
        '
        'TextOurReferenceEmail
        '
        Me.TextOurReferenceEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOurReferenceEmail.BackColor = System.Drawing.SystemColors.Window
        Me.TextOurReferenceEmail.Location = New System.Drawing.Point(192, 84)
        Me.TextOurReferenceEmail.MaxLength = 60
        Me.TextOurReferenceEmail.Name = "TextOurReferenceEmail"
        Me.TextOurReferenceEmail.Size = New System.Drawing.Size(173, 20)
        Me.TextOurReferenceEmail.TabIndex = 4
        '
        'TabPageYourReference
        '
        Me.TabPageYourReference.Controls.Add(Me.BtnYourRemoveLogo)
        Me.TabPageYourReference.Controls.Add(Me.LabYourLogo)
        Me.TabPageYourReference.Controls.Add(Me.BtnYourLoadImage)
        Me.TabPageYourReference.Controls.Add(Me.TextYourReferenceName)
        Me.TabPageYourReference.Controls.Add(Me.LabYourReferenceName)
        Me.TabPageYourReference.Controls.Add(Me.TextYourReferenceAddress2)
        Me.TabPageYourReference.Controls.Add(Me.LabYourReferenceTelephone)
        Me.TabPageYourReference.Controls.Add(Me.TextYourReferenceAddress1)
        Me.TabPageYourReference.Controls.Add(Me.TextYourReferenceTelephone)
        Me.TabPageYourReference.Controls.Add(Me.LabYourReferenceAddress)
        Me.TabPageYourReference.Controls.Add(Me.LabYourReferenceFax)
        Me.TabPageYourReference.Controls.Add(Me.TextYourReferenceCompany2)
        Me.TabPageYourReference.Controls.Add(Me.TextYourReferenceFax)
        Me.TabPageYourReference.Controls.Add(Me.TextYourReferenceCompany1)
        Me.TabPageYourReference.Controls.Add(Me.LabYourReferenceEmail)
        Me.TabPageYourReference.Controls.Add(Me.LabYourReferenceCompany)
        Me.TabPageYourReference.Controls.Add(Me.TextYourReferenceEmail)
        Me.TabPageYourReference.Controls.Add(Me.PictureBoxYourLogo)
        Me.TabPageYourReference.Location = New System.Drawing.Point(4, 22)
        Me.TabPageYourReference.Name = "TabPageYourReference"
        Me.TabPageYourReference.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageYourReference.Size = New System.Drawing.Size(371, 412)
        Me.TabPageYourReference.TabIndex = 1
        Me.TabPageYourReference.Tag = "Your reference"
        Me.TabPageYourReference.Text = "Your reference"
        Me.TabPageYourReference.UseVisualStyleBackColor = True
        '
        'BtnYourRemoveLogo
        '
        Me.BtnYourRemoveLogo.Image = My.Resources.Resources.delete
        Me.BtnYourRemoveLogo.Location = New System.Drawing.Point(339, 337)
        Me.BtnYourRemoveLogo.Name = "BtnYourRemoveLogo"
        Me.BtnYourRemoveLogo.Size = New System.Drawing.Size(27, 23)
        Me.BtnYourRemoveLogo.TabIndex = 9
        Me.BtnYourRemoveLogo.UseVisualStyleBackColor = True
        '
        'LabYourLogo
        '
        Me.LabYourLogo.AutoEllipsis = True
        Me.LabYourLogo.Location = New System.Drawing.Point(3, 231)
        Me.LabYourLogo.Name = "LabYourLogo"
        Me.LabYourLogo.Size = New System.Drawing.Size(183, 13)
        Me.LabYourLogo.TabIndex = 65
        Me.LabYourLogo.Tag = "Logotype"
        Me.LabYourLogo.Text = "Logotype"
        '
        'BtnYourLoadImage
        '
        Me.BtnYourLoadImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnYourLoadImage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnYourLoadImage.Location = New System.Drawing.Point(192, 337)
        Me.BtnYourLoadImage.Name = "BtnYourLoadImage"
        Me.BtnYourLoadImage.Size = New System.Drawing.Size(147, 23)
        Me.BtnYourLoadImage.TabIndex = 8
        Me.BtnYourLoadImage.Tag = "Import image..."
        Me.BtnYourLoadImage.Text = "Import image..."
        Me.BtnYourLoadImage.UseVisualStyleBackColor = True
        '
        'TextYourReferenceName
        '
        Me.TextYourReferenceName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextYourReferenceName.BackColor = System.Drawing.SystemColors.Window
        Me.TextYourReferenceName.Location = New System.Drawing.Point(192, 6)
        Me.TextYourReferenceName.MaxLength = 60
        Me.TextYourReferenceName.Name = "TextYourReferenceName"
        Me.TextYourReferenceName.Size = New System.Drawing.Size(173, 20)
        Me.TextYourReferenceName.TabIndex = 0
        '
        'LabYourReferenceName
        '
        Me.LabYourReferenceName.AutoEllipsis = True
        Me.LabYourReferenceName.Location = New System.Drawing.Point(3, 9)
        Me.LabYourReferenceName.Name = "LabYourReferenceName"
        Me.LabYourReferenceName.Size = New System.Drawing.Size(183, 13)
        Me.LabYourReferenceName.TabIndex = 53
        Me.LabYourReferenceName.Tag = "Name"
        Me.LabYourReferenceName.Text = "Name"
        '
        'TextYourReferenceAddress2
        '
        Me.TextYourReferenceAddress2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextYourReferenceAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.TextYourReferenceAddress2.Location = New System.Drawing.Point(192, 197)
        Me.TextYourReferenceAddress2.MaxLength = 60
        Me.TextYourReferenceAddress2.Name = "TextYourReferenceAddress2"
        Me.TextYourReferenceAddress2.Size = New System.Drawing.Size(173, 20)
        Me.TextYourReferenceAddress2.TabIndex = 7
        '
        'LabYourReferenceTelephone
        '
        Me.LabYourReferenceTelephone.AutoEllipsis = True
        Me.LabYourReferenceTelephone.Location = New System.Drawing.Point(3, 35)
        Me.LabYourReferenceTelephone.Name = "LabYourReferenceTelephone"
        Me.LabYourReferenceTelephone.Size = New System.Drawing.Size(183, 13)
        Me.LabYourReferenceTelephone.TabIndex = 56
        Me.LabYourReferenceTelephone.Tag = "Telephone"
        Me.LabYourReferenceTelephone.Text = "Telephone"
        '
        'TextYourReferenceAddress1
        '
        Me.TextYourReferenceAddress1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextYourReferenceAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.TextYourReferenceAddress1.Location = New System.Drawing.Point(192, 174)
        Me.TextYourReferenceAddress1.MaxLength = 60
        Me.TextYourReferenceAddress1.Name = "TextYourReferenceAddress1"
        Me.TextYourReferenceAddress1.Size = New System.Drawing.Size(173, 20)
        Me.TextYourReferenceAddress1.TabIndex = 6
        '
        'TextYourReferenceTelephone
        '
        Me.TextYourReferenceTelephone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextYourReferenceTelephone.BackColor = System.Drawing.SystemColors.Window
        Me.TextYourReferenceTelephone.Location = New System.Drawing.Point(192, 32)
        Me.TextYourReferenceTelephone.MaxLength = 60
        Me.TextYourReferenceTelephone.Name = "TextYourReferenceTelephone"
        Me.TextYourReferenceTelephone.Size = New System.Drawing.Size(173, 20)
        Me.TextYourReferenceTelephone.TabIndex = 1
        '
        'LabYourReferenceAddress
        '
        Me.LabYourReferenceAddress.AutoEllipsis = True
        Me.LabYourReferenceAddress.Location = New System.Drawing.Point(3, 177)
        Me.LabYourReferenceAddress.Name = "LabYourReferenceAddress"
        Me.LabYourReferenceAddress.Size = New System.Drawing.Size(183, 13)
        Me.LabYourReferenceAddress.TabIndex = 62
        Me.LabYourReferenceAddress.Tag = "Address"
        Me.LabYourReferenceAddress.Text = "Address"
        '
        'LabYourReferenceFax
        '
        Me.LabYourReferenceFax.AutoEllipsis = True
        Me.LabYourReferenceFax.Location = New System.Drawing.Point(3, 61)
        Me.LabYourReferenceFax.Name = "LabYourReferenceFax"
        Me.LabYourReferenceFax.Size = New System.Drawing.Size(183, 13)
        Me.LabYourReferenceFax.TabIndex = 59
        Me.LabYourReferenceFax.Tag = "Fax"
        Me.LabYourReferenceFax.Text = "Fax"
        '
        'TextYourReferenceCompany2
        '
        Me.TextYourReferenceCompany2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextYourReferenceCompany2.BackColor = System.Drawing.SystemColors.Window
        Me.TextYourReferenceCompany2.Location = New System.Drawing.Point(192, 141)
        Me.TextYourReferenceCompany2.MaxLength = 60
        Me.TextYourReferenceCompany2.Name = "TextYourReferenceCompany2"
        Me.TextYourReferenceCompany2.Size = New System.Drawing.Size(173, 20)
        Me.TextYourReferenceCompany2.TabIndex = 5
        '
        'TextYourReferenceFax
        '
        Me.TextYourReferenceFax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextYourReferenceFax.BackColor = System.Drawing.SystemColors.Window
        Me.TextYourReferenceFax.Location = New System.Drawing.Point(192, 58)
        Me.TextYourReferenceFax.MaxLength = 60
        Me.TextYourReferenceFax.Name = "TextYourReferenceFax"
        Me.TextYourReferenceFax.Size = New System.Drawing.Size(173, 20)
        Me.TextYourReferenceFax.TabIndex = 2
        '
        'TextYourReferenceCompany1
        '
        Me.TextYourReferenceCompany1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextYourReferenceCompany1.BackColor = System.Drawing.SystemColors.Window
        Me.TextYourReferenceCompany1.Location = New System.Drawing.Point(192, 118)
        Me.TextYourReferenceCompany1.MaxLength = 60
        Me.TextYourReferenceCompany1.Name = "TextYourReferenceCompany1"
        Me.TextYourReferenceCompany1.Size = New System.Drawing.Size(173, 20)
        Me.TextYourReferenceCompany1.TabIndex = 4
        '
        'LabYourReferenceEmail
        '
        Me.LabYourReferenceEmail.AutoEllipsis = True
        Me.LabYourReferenceEmail.Location = New System.Drawing.Point(3, 87)
        Me.LabYourReferenceEmail.Name = "LabYourReferenceEmail"
        Me.LabYourReferenceEmail.Size = New System.Drawing.Size(183, 13)
        Me.LabYourReferenceEmail.TabIndex = 60
        Me.LabYourReferenceEmail.Tag = "E-mail"
        Me.LabYourReferenceEmail.Text = "E-mail"
        '
        'LabYourReferenceCompany
        '
        Me.LabYourReferenceCompany.AutoEllipsis = True
        Me.LabYourReferenceCompany.Location = New System.Drawing.Point(3, 121)
        Me.LabYourReferenceCompany.Name = "LabYourReferenceCompany"
        Me.LabYourReferenceCompany.Size = New System.Drawing.Size(183, 13)
        Me.LabYourReferenceCompany.TabIndex = 61
        Me.LabYourReferenceCompany.Tag = "Company"
        Me.LabYourReferenceCompany.Text = "Company"
        '
        'TextYourReferenceEmail
        '
        Me.TextYourReferenceEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextYourReferenceEmail.BackColor = System.Drawing.SystemColors.Window
        Me.TextYourReferenceEmail.Location = New System.Drawing.Point(192, 84)
        Me.TextYourReferenceEmail.MaxLength = 60
        Me.TextYourReferenceEmail.Name = "TextYourReferenceEmail"
        Me.TextYourReferenceEmail.Size = New System.Drawing.Size(173, 20)
        Me.TextYourReferenceEmail.TabIndex = 3
        '
        'PictureBoxYourLogo
        '
        Me.PictureBoxYourLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxYourLogo.BackColor = System.Drawing.Color.White
        Me.PictureBoxYourLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxYourLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxYourLogo.Location = New System.Drawing.Point(193, 231)
        Me.PictureBoxYourLogo.Name = "PictureBoxYourLogo"
        Me.PictureBoxYourLogo.Size = New System.Drawing.Size(170, 100)
        Me.PictureBoxYourLogo.TabIndex = 63
        Me.PictureBoxYourLogo.TabStop = False
        '
        'TabNotes
        '
        Me.TabNotes.Controls.Add(Me.TextNotes)
        Me.TabNotes.Location = New System.Drawing.Point(4, 22)
        Me.TabNotes.Name = "TabNotes"
        Me.TabNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNotes.Size = New System.Drawing.Size(385, 481)
        Me.TabNotes.TabIndex = 3
        Me.TabNotes.Tag = "Notes"
        Me.TabNotes.Text = "Notes"
        Me.TabNotes.UseVisualStyleBackColor = True
        '
        'TextNotes
        '
        Me.TextNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextNotes.Location = New System.Drawing.Point(6, 6)
        Me.TextNotes.Multiline = True
        Me.TextNotes.Name = "TextNotes"
        Me.TextNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextNotes.Size = New System.Drawing.Size(373, 434)
        Me.TextNotes.TabIndex = 6
        '
        'TabProjUnitSetup
        '
        Me.TabProjUnitSetup.Controls.Add(Me.BtnUnitSaveAsDefault)
        Me.TabProjUnitSetup.Controls.Add(Me.ComboUnitCurrency)
        Me.TabProjUnitSetup.Controls.Add(Me.LabUnitCurrency)
        Me.TabProjUnitSetup.Controls.Add(Me.LabUnitWattage)
        Me.TabProjUnitSetup.Controls.Add(Me.TextUnitWattage)
        Me.TabProjUnitSetup.Location = New System.Drawing.Point(4, 22)
        Me.TabProjUnitSetup.Name = "TabProjUnitSetup"
        Me.TabProjUnitSetup.Padding = New System.Windows.Forms.Padding(3)
        Me.TabProjUnitSetup.Size = New System.Drawing.Size(385, 481)
        Me.TabProjUnitSetup.TabIndex = 1
        Me.TabProjUnitSetup.Tag = "Project unit setup"
        Me.TabProjUnitSetup.Text = "Project unit setup"
        Me.TabProjUnitSetup.UseVisualStyleBackColor = True
        '
        'BtnUnitSaveAsDefault
        '
        Me.BtnUnitSaveAsDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUnitSaveAsDefault.AutoSize = True
        Me.BtnUnitSaveAsDefault.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnUnitSaveAsDefault.Location = New System.Drawing.Point(205, 68)
        Me.BtnUnitSaveAsDefault.MaximumSize = New System.Drawing.Size(373, 23)
        Me.BtnUnitSaveAsDefault.MinimumSize = New System.Drawing.Size(174, 23)
        Me.BtnUnitSaveAsDefault.Name = "BtnUnitSaveAsDefault"
        Me.BtnUnitSaveAsDefault.Size = New System.Drawing.Size(174, 23)
        Me.BtnUnitSaveAsDefault.TabIndex = 21
        Me.BtnUnitSaveAsDefault.Tag = "Save as default"
        Me.BtnUnitSaveAsDefault.Text = "Save as default"
        Me.BtnUnitSaveAsDefault.UseVisualStyleBackColor = True
        '
        'ComboUnitCurrency
        '
        Me.ComboUnitCurrency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboUnitCurrency.FormattingEnabled = True
        Me.ComboUnitCurrency.Location = New System.Drawing.Point(206, 41)
        Me.ComboUnitCurrency.Name = "ComboUnitCurrency"
        Me.ComboUnitCurrency.Size = New System.Drawing.Size(96, 21)
        Me.ComboUnitCurrency.TabIndex = 20
        '
        'LabUnitCurrency
        '
        Me.LabUnitCurrency.AutoEllipsis = True
        Me.LabUnitCurrency.Location = New System.Drawing.Point(3, 44)
        Me.LabUnitCurrency.Name = "LabUnitCurrency"
        Me.LabUnitCurrency.Size = New System.Drawing.Size(197, 16)
        Me.LabUnitCurrency.TabIndex = 19
        Me.LabUnitCurrency.Tag = "Currency"
        Me.LabUnitCurrency.Text = "Currency"
        '
        'LabUnitWattage
        '
        Me.LabUnitWattage.AutoEllipsis = True
        Me.LabUnitWattage.Location = New System.Drawing.Point(3, 18)
        Me.LabUnitWattage.Name = "LabUnitWattage"
        Me.LabUnitWattage.Size = New System.Drawing.Size(197, 16)
        Me.LabUnitWattage.TabIndex = 17
        Me.LabUnitWattage.Tag = "Wattage unit"
        Me.LabUnitWattage.Text = "Wattage unit"
        '
        'TextUnitWattage
        '
        Me.TextUnitWattage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextUnitWattage.BackColor = System.Drawing.SystemColors.Window
        Me.TextUnitWattage.Location = New System.Drawing.Point(206, 15)
        Me.TextUnitWattage.MaxLength = 10
        Me.TextUnitWattage.Name = "TextUnitWattage"
        Me.TextUnitWattage.Size = New System.Drawing.Size(96, 20)
        Me.TextUnitWattage.TabIndex = 1
        Me.TextUnitWattage.Tag = "[TTHelp]Wattage unit"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "lcc"
        Me.SaveFileDialog1.Filter = "(*.lcc)|*.lcc|All files (*.*)|*.*"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "lcc"
        Me.OpenFileDialog1.Filter = "(*.lcc)|*.lcc|All files (*.*)|*.*"
        '
        'BtnShowResoult
        '
        Me.BtnShowResoult.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShowResoult.AutoEllipsis = True
        Me.BtnShowResoult.Location = New System.Drawing.Point(3, 517)
        Me.BtnShowResoult.Name = "BtnShowResoult"
        Me.BtnShowResoult.Size = New System.Drawing.Size(66, 23)
        Me.BtnShowResoult.TabIndex = 5
        Me.BtnShowResoult.Tag = "Show life cycle cost"
        Me.BtnShowResoult.Text = "Show life cycle cost"
        Me.BtnShowResoult.UseVisualStyleBackColor = True
        '
        'MenuProjTreeProject
        '
        Me.MenuProjTreeProject.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateNewSolutionToolStripMenuItem, Me.PasteLuminaireSolutionToolStripMenuItem})
        Me.MenuProjTreeProject.Name = "ContextMenuStrip1"
        Me.MenuProjTreeProject.Size = New System.Drawing.Size(235, 52)
        '
        'CreateNewSolutionToolStripMenuItem
        '
        Me.CreateNewSolutionToolStripMenuItem.Image = My.Resources.Resources.create_solution
        Me.CreateNewSolutionToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CreateNewSolutionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CreateNewSolutionToolStripMenuItem.Name = "CreateNewSolutionToolStripMenuItem"
        Me.CreateNewSolutionToolStripMenuItem.Size = New System.Drawing.Size(234, 24)
        Me.CreateNewSolutionToolStripMenuItem.Tag = "Create new luminaire solution"
        Me.CreateNewSolutionToolStripMenuItem.Text = "Create new luminaire solution"
        '
        'PasteLuminaireSolutionToolStripMenuItem
        '
        Me.PasteLuminaireSolutionToolStripMenuItem.Image = My.Resources.Resources.paste
        Me.PasteLuminaireSolutionToolStripMenuItem.Name = "PasteLuminaireSolutionToolStripMenuItem"
        Me.PasteLuminaireSolutionToolStripMenuItem.Size = New System.Drawing.Size(234, 24)
        Me.PasteLuminaireSolutionToolStripMenuItem.Tag = "Paste luminaire solution"
        Me.PasteLuminaireSolutionToolStripMenuItem.Text = "Paste luminaire solution"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabOpenFile, Me.ToolStripUpdateStatus, Me.ToolStripProgressBarUpdate})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 574)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1284, 24)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabOpenFile
        '
        Me.ToolStripStatusLabOpenFile.AutoSize = False
        Me.ToolStripStatusLabOpenFile.Name = "ToolStripStatusLabOpenFile"
        Me.ToolStripStatusLabOpenFile.Size = New System.Drawing.Size(300, 19)
        Me.ToolStripStatusLabOpenFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripUpdateStatus
        '
        Me.ToolStripUpdateStatus.AutoToolTip = True
        Me.ToolStripUpdateStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripUpdateStatus.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.ToolStripUpdateStatus.Margin = New System.Windows.Forms.Padding(0, 3, 3, 2)
        Me.ToolStripUpdateStatus.Name = "ToolStripUpdateStatus"
        Me.ToolStripUpdateStatus.Size = New System.Drawing.Size(83, 19)
        Me.ToolStripUpdateStatus.Text = "Update status"
        Me.ToolStripUpdateStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripProgressBarUpdate
        '
        Me.ToolStripProgressBarUpdate.Name = "ToolStripProgressBarUpdate"
        Me.ToolStripProgressBarUpdate.Size = New System.Drawing.Size(180, 18)
        Me.ToolStripProgressBarUpdate.Visible = False
        '
        'ToolTipHelp
        '
        Me.ToolTipHelp.AutomaticDelay = 50
        Me.ToolTipHelp.AutoPopDelay = 5000000
        Me.ToolTipHelp.InitialDelay = 100
        Me.ToolTipHelp.ReshowDelay = 10
        Me.ToolTipHelp.ShowAlways = True
        '
        'TableLayoutPanelPrg
        '
        Me.TableLayoutPanelPrg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelPrg.ColumnCount = 2
        Me.TableLayoutPanelPrg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPrg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelPrg.Controls.Add(Me.PanelLayouts, 1, 0)
        Me.TableLayoutPanelPrg.Controls.Add(Me.PanelProjTree, 0, 0)
        Me.TableLayoutPanelPrg.Location = New System.Drawing.Point(3, 27)
        Me.TableLayoutPanelPrg.Name = "TableLayoutPanelPrg"
        Me.TableLayoutPanelPrg.RowCount = 1
        Me.TableLayoutPanelPrg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPrg.Size = New System.Drawing.Size(1281, 546)
        Me.TableLayoutPanelPrg.TabIndex = 9
        '
        'PanelLayouts
        '
        Me.PanelLayouts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelLayouts.AutoSize = True
        Me.PanelLayouts.Controls.Add(Me.PanelProject)
        Me.PanelLayouts.Controls.Add(Me.PanelSolution)
        Me.PanelLayouts.Controls.Add(Me.TabContLuminaire)
        Me.PanelLayouts.Location = New System.Drawing.Point(78, 0)
        Me.PanelLayouts.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLayouts.Name = "PanelLayouts"
        Me.PanelLayouts.Size = New System.Drawing.Size(1203, 546)
        Me.PanelLayouts.TabIndex = 11
        '
        'PanelProject
        '
        Me.PanelProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelProject.Controls.Add(Me.BtnCreateSolution)
        Me.PanelProject.Controls.Add(Me.TabContProj)
        Me.PanelProject.Location = New System.Drawing.Point(0, 0)
        Me.PanelProject.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.PanelProject.Name = "PanelProject"
        Me.PanelProject.Size = New System.Drawing.Size(393, 546)
        Me.PanelProject.TabIndex = 10
        '
        'BtnCreateSolution
        '
        Me.BtnCreateSolution.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCreateSolution.AutoSize = True
        Me.BtnCreateSolution.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnCreateSolution.Image = My.Resources.Resources.create_solution
        Me.BtnCreateSolution.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCreateSolution.Location = New System.Drawing.Point(150, 519)
        Me.BtnCreateSolution.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.BtnCreateSolution.MaximumSize = New System.Drawing.Size(393, 24)
        Me.BtnCreateSolution.MinimumSize = New System.Drawing.Size(243, 24)
        Me.BtnCreateSolution.Name = "BtnCreateSolution"
        Me.BtnCreateSolution.Size = New System.Drawing.Size(243, 24)
        Me.BtnCreateSolution.TabIndex = 8
        Me.BtnCreateSolution.Tag = "Create new luminaire solution"
        Me.BtnCreateSolution.Text = "Create new luminaire solution"
        Me.BtnCreateSolution.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCreateSolution.UseVisualStyleBackColor = True
        '
        'PanelProjTree
        '
        Me.PanelProjTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelProjTree.Controls.Add(Me.BtnShowResoult)
        Me.PanelProjTree.Controls.Add(Me.projTree)
        Me.PanelProjTree.Location = New System.Drawing.Point(3, 3)
        Me.PanelProjTree.Name = "PanelProjTree"
        Me.PanelProjTree.Size = New System.Drawing.Size(72, 540)
        Me.PanelProjTree.TabIndex = 10
        '
        'OpenFileDialogImage
        '
        Me.OpenFileDialogImage.Filter = "All supported file formats|*.jpeg;*.jpg;*.jpe*;*.bmp;*.tif;*.tiff;*.gif;*.png|JPEG|" & _
            "*.jpeg;*.jpg;*.jpe|BMP|*.bmp|TIFF|*.tif;*.tiff|GIF|*.gif|PNG|*.png|All files|*.*"
        '
        'MenuCreateLuminaire
        '
        Me.MenuCreateLuminaire.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewEmptyLuminaireToolStripMenuItem, Me.ToolStripSeparator9, Me.CreateLuminaireFromBrisavikDatabaseToolStripMenuItem, Me.CreateLuminaireFromFileToolStripMenuItem, Me.CreateLuminaireFromMyDatabaseToolStripMenuItem})
        Me.MenuCreateLuminaire.Name = "MenuCreateLuminaire"
        Me.MenuCreateLuminaire.Size = New System.Drawing.Size(204, 98)
        '
        'NewEmptyLuminaireToolStripMenuItem
        '
        Me.NewEmptyLuminaireToolStripMenuItem.Image = My.Resources.Resources.create_luminaire
        Me.NewEmptyLuminaireToolStripMenuItem.Name = "NewEmptyLuminaireToolStripMenuItem"
        Me.NewEmptyLuminaireToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.NewEmptyLuminaireToolStripMenuItem.Tag = "New empty luminaire"
        Me.NewEmptyLuminaireToolStripMenuItem.Text = "New empty luminaire"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(200, 6)
        '
        'CreateLuminaireFromBrisavikDatabaseToolStripMenuItem
        '
        Me.CreateLuminaireFromBrisavikDatabaseToolStripMenuItem.Name = "CreateLuminaireFromBrisavikDatabaseToolStripMenuItem"
        Me.CreateLuminaireFromBrisavikDatabaseToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CreateLuminaireFromBrisavikDatabaseToolStripMenuItem.Tag = "from Brisavik database"
        Me.CreateLuminaireFromBrisavikDatabaseToolStripMenuItem.Text = "from Brisavik database"
        '
        'CreateLuminaireFromFileToolStripMenuItem
        '
        Me.CreateLuminaireFromFileToolStripMenuItem.Name = "CreateLuminaireFromFileToolStripMenuItem"
        Me.CreateLuminaireFromFileToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CreateLuminaireFromFileToolStripMenuItem.Tag = "from file..."
        Me.CreateLuminaireFromFileToolStripMenuItem.Text = "from file..."
        '
        'CreateLuminaireFromMyDatabaseToolStripMenuItem
        '
        Me.CreateLuminaireFromMyDatabaseToolStripMenuItem.Name = "CreateLuminaireFromMyDatabaseToolStripMenuItem"
        Me.CreateLuminaireFromMyDatabaseToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CreateLuminaireFromMyDatabaseToolStripMenuItem.Tag = "from My luminaires"
        Me.CreateLuminaireFromMyDatabaseToolStripMenuItem.Text = "from My luminaires"
        '
        'SaveFileDialogLuminaire
        '
        Me.SaveFileDialogLuminaire.DefaultExt = "lccl"
        Me.SaveFileDialogLuminaire.Filter = "(*.lccl)|*.lccl|All files (*.*)|*.*"
        '
        'OpenFileDialogLuminaire
        '
        Me.OpenFileDialogLuminaire.DefaultExt = "lccl"
        Me.OpenFileDialogLuminaire.Filter = "(*.lccl)|*.lccl|All files (*.*)|*.*"
        Me.OpenFileDialogLuminaire.Multiselect = True
        '
        'BackgroundWorkerUpdater
        '
        Me.BackgroundWorkerUpdater.WorkerReportsProgress = True
        Me.BackgroundWorkerUpdater.WorkerSupportsCancellation = True
        '
        'FormPrg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 598)
        Me.Controls.Add(Me.TableLayoutPanelPrg)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuFormPrg)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuFormPrg
        Me.MinimumSize = New System.Drawing.Size(623, 410)
        Me.Name = "FormPrg"
        Me.Tag = ""
        Me.Text = "Brisavik Life Cycle Cost calculator"
        Me.MenuFormPrg.ResumeLayout(False)
        Me.MenuFormPrg.PerformLayout()
        Me.MenuStripUpdates.ResumeLayout(False)
        Me.MenuProjTreeSolution.ResumeLayout(False)
        Me.MenuProjTreeLum.ResumeLayout(False)
        Me.PanelSolution.ResumeLayout(False)
        Me.PanelSolution.PerformLayout()
        Me.TabContLuminaire.ResumeLayout(False)
        Me.TabLum.ResumeLayout(False)
        Me.TabLum.PerformLayout()
        Me.TabLightSource.ResumeLayout(False)
        Me.TabLightSource.PerformLayout()
        Me.TabBallast.ResumeLayout(False)
        Me.TabBallast.PerformLayout()
        Me.GroupBoxParasiticPower.ResumeLayout(False)
        Me.GroupBoxParasiticPower.PerformLayout()
        Me.GroupBoxBallastChanges.ResumeLayout(False)
        Me.GroupBoxBallastChanges.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PanelBallastReplacementValues.ResumeLayout(False)
        Me.PanelBallastReplacementValues.PerformLayout()
        Me.TabInstallation.ResumeLayout(False)
        Me.GroupBoxOtherCosts.ResumeLayout(False)
        Me.TableOtherCostsLink.ResumeLayout(False)
        Me.TableOtherCostsLink.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxControlEq.ResumeLayout(False)
        Me.TableControlEqLink.ResumeLayout(False)
        Me.TableControlEqLink.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabUsage.ResumeLayout(False)
        Me.GroupBoxOperatingHours.ResumeLayout(False)
        Me.GroupBoxOperatingHours.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBoxUsageFasctor.ResumeLayout(False)
        Me.GroupBoxUsageFasctor.PerformLayout()
        Me.GroupMaintenance.ResumeLayout(False)
        Me.GroupMaintenance.PerformLayout()
        Me.TabContProj.ResumeLayout(False)
        Me.TabProj.ResumeLayout(False)
        Me.TabProj.PerformLayout()
        Me.GroupBoxCoolingEnergy.ResumeLayout(False)
        Me.GroupBoxCoolingEnergy.PerformLayout()
        Me.GroupBoxWattagePerAreaAndVolume.ResumeLayout(False)
        Me.GroupBoxWattagePerAreaAndVolume.PerformLayout()
        Me.GroupBoxWattagePerVolume.ResumeLayout(False)
        Me.GroupBoxWattagePerVolume.PerformLayout()
        Me.TabContact.ResumeLayout(False)
        Me.TabControlContact.ResumeLayout(False)
        Me.TabPageOurReference.ResumeLayout(False)
        Me.TabPageOurReference.PerformLayout()
        CType(Me.PictureBoxOurLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageYourReference.ResumeLayout(False)
        Me.TabPageYourReference.PerformLayout()
        CType(Me.PictureBoxYourLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNotes.ResumeLayout(False)
        Me.TabNotes.PerformLayout()
        Me.TabProjUnitSetup.ResumeLayout(False)
        Me.TabProjUnitSetup.PerformLayout()
        Me.MenuProjTreeProject.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanelPrg.ResumeLayout(False)
        Me.TableLayoutPanelPrg.PerformLayout()
        Me.PanelLayouts.ResumeLayout(False)
        Me.PanelProject.ResumeLayout(False)
        Me.PanelProject.PerformLayout()
        Me.PanelProjTree.ResumeLayout(False)
        Me.MenuCreateLuminaire.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
