<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOptions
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOptions))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBoxPorjectFolder = New System.Windows.Forms.GroupBox()
        Me.BtnBrowseProjectFolder = New System.Windows.Forms.Button()
        Me.TextProjectFolder = New System.Windows.Forms.TextBox()
        Me.LabLanguage = New System.Windows.Forms.Label()
        Me.ComboLanguage = New System.Windows.Forms.ComboBox()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.GroupUnitDefoults = New System.Windows.Forms.GroupBox()
        Me.ComboUnitCurrency = New System.Windows.Forms.ComboBox()
        Me.LabUnitCurrency = New System.Windows.Forms.Label()
        Me.LabUnitWattage = New System.Windows.Forms.Label()
        Me.TextUnitWattage = New System.Windows.Forms.TextBox()
        Me.GroupBoxProgramHelp = New System.Windows.Forms.GroupBox()
        Me.BtnOpenHelp = New System.Windows.Forms.Button()
        Me.CheckBoxPopUpHelp = New System.Windows.Forms.CheckBox()
        Me.GroupBoxProgramUpdates = New System.Windows.Forms.GroupBox()
        Me.CheckBoxUpdatesMustBeFonfirmed = New System.Windows.Forms.CheckBox()
        Me.LabUpdateStatus = New System.Windows.Forms.Label()
        Me.BtnCheckForUpdates = New System.Windows.Forms.Button()
        Me.CheckBoxAutomaticlyCheckForUpdates = New System.Windows.Forms.CheckBox()
        Me.GroupBoxPDFExport = New System.Windows.Forms.GroupBox()
        Me.ComboBoxPDFPrinter = New System.Windows.Forms.ComboBox()
        Me.LabPDFPrinter = New System.Windows.Forms.Label()
        Me.CheckBoxOpenWelcomeDialog = New System.Windows.Forms.CheckBox()
        Me.TabControlOptions = New System.Windows.Forms.TabControl()
        Me.TabPageOptionsProgram = New System.Windows.Forms.TabPage()
        Me.TabPageOptionsProject = New System.Windows.Forms.TabPage()
        Me.TabPageOptionsOutput = New System.Windows.Forms.TabPage()
        Me.ToolTipHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxPorjectFolder.SuspendLayout()
        Me.GroupUnitDefoults.SuspendLayout()
        Me.GroupBoxProgramHelp.SuspendLayout()
        Me.GroupBoxProgramUpdates.SuspendLayout()
        Me.GroupBoxPDFExport.SuspendLayout()
        Me.TabControlOptions.SuspendLayout()
        Me.TabPageOptionsProgram.SuspendLayout()
        Me.TabPageOptionsProject.SuspendLayout()
        Me.TabPageOptionsOutput.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxPorjectFolder
        '
        Me.GroupBoxPorjectFolder.Controls.Add(Me.BtnBrowseProjectFolder)
        Me.GroupBoxPorjectFolder.Controls.Add(Me.TextProjectFolder)
        Me.GroupBoxPorjectFolder.Location = New System.Drawing.Point(4, 6)
        Me.GroupBoxPorjectFolder.Name = "GroupBoxPorjectFolder"
        Me.GroupBoxPorjectFolder.Size = New System.Drawing.Size(388, 80)
        Me.GroupBoxPorjectFolder.TabIndex = 0
        Me.GroupBoxPorjectFolder.TabStop = False
        Me.GroupBoxPorjectFolder.Tag = "Project folder"
        Me.GroupBoxPorjectFolder.Text = "Project folder"
        '
        'BtnBrowseProjectFolder
        '
        Me.BtnBrowseProjectFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBrowseProjectFolder.AutoSize = True
        Me.BtnBrowseProjectFolder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnBrowseProjectFolder.Location = New System.Drawing.Point(192, 49)
        Me.BtnBrowseProjectFolder.MaximumSize = New System.Drawing.Size(376, 23)
        Me.BtnBrowseProjectFolder.MinimumSize = New System.Drawing.Size(190, 23)
        Me.BtnBrowseProjectFolder.Name = "BtnBrowseProjectFolder"
        Me.BtnBrowseProjectFolder.Size = New System.Drawing.Size(190, 23)
        Me.BtnBrowseProjectFolder.TabIndex = 1
        Me.BtnBrowseProjectFolder.Tag = "Set project folder..."
        Me.BtnBrowseProjectFolder.Text = "Set project folder..."
        Me.BtnBrowseProjectFolder.UseVisualStyleBackColor = True
        '
        'TextProjectFolder
        '
        Me.TextProjectFolder.BackColor = System.Drawing.SystemColors.Window
        Me.TextProjectFolder.Enabled = False
        Me.TextProjectFolder.Location = New System.Drawing.Point(6, 23)
        Me.TextProjectFolder.Name = "TextProjectFolder"
        Me.TextProjectFolder.ReadOnly = True
        Me.TextProjectFolder.Size = New System.Drawing.Size(376, 20)
        Me.TextProjectFolder.TabIndex = 0
        Me.TextProjectFolder.TabStop = False
        '
        'LabLanguage
        '
        Me.LabLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabLanguage.Location = New System.Drawing.Point(3, 0)
        Me.LabLanguage.Name = "LabLanguage"
        Me.LabLanguage.Size = New System.Drawing.Size(186, 26)
        Me.LabLanguage.TabIndex = 1
        Me.LabLanguage.Tag = "Program language"
        Me.LabLanguage.Text = "Program language"
        Me.LabLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboLanguage
        '
        Me.ComboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLanguage.FormattingEnabled = True
        Me.ComboLanguage.Location = New System.Drawing.Point(195, 3)
        Me.ComboLanguage.Name = "ComboLanguage"
        Me.ComboLanguage.Size = New System.Drawing.Size(190, 21)
        Me.ComboLanguage.Sorted = True
        Me.ComboLanguage.TabIndex = 0
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.AutoSize = True
        Me.BtnClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnClose.Location = New System.Drawing.Point(309, 327)
        Me.BtnClose.MaximumSize = New System.Drawing.Size(388, 23)
        Me.BtnClose.MinimumSize = New System.Drawing.Size(101, 23)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(101, 23)
        Me.BtnClose.TabIndex = 1
        Me.BtnClose.Tag = "Close"
        Me.BtnClose.Text = "Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'GroupUnitDefoults
        '
        Me.GroupUnitDefoults.Controls.Add(Me.ComboUnitCurrency)
        Me.GroupUnitDefoults.Controls.Add(Me.LabUnitCurrency)
        Me.GroupUnitDefoults.Controls.Add(Me.LabUnitWattage)
        Me.GroupUnitDefoults.Controls.Add(Me.TextUnitWattage)
        Me.GroupUnitDefoults.Location = New System.Drawing.Point(4, 92)
        Me.GroupUnitDefoults.Name = "GroupUnitDefoults"
        Me.GroupUnitDefoults.Size = New System.Drawing.Size(388, 77)
        Me.GroupUnitDefoults.TabIndex = 1
        Me.GroupUnitDefoults.TabStop = False
        Me.GroupUnitDefoults.Tag = "Default units"
        Me.GroupUnitDefoults.Text = "Default units"
        '
        'ComboUnitCurrency
        '
        Me.ComboUnitCurrency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboUnitCurrency.FormattingEnabled = True
        Me.ComboUnitCurrency.Location = New System.Drawing.Point(192, 48)
        Me.ComboUnitCurrency.Name = "ComboUnitCurrency"
        Me.ComboUnitCurrency.Size = New System.Drawing.Size(100, 21)
        Me.ComboUnitCurrency.TabIndex = 1
        '
        'LabUnitCurrency
        '
        Me.LabUnitCurrency.AutoSize = True
        Me.LabUnitCurrency.Location = New System.Drawing.Point(6, 51)
        Me.LabUnitCurrency.Name = "LabUnitCurrency"
        Me.LabUnitCurrency.Size = New System.Drawing.Size(49, 13)
        Me.LabUnitCurrency.TabIndex = 23
        Me.LabUnitCurrency.Tag = "Currency"
        Me.LabUnitCurrency.Text = "Currency"
        '
        'LabUnitWattage
        '
        Me.LabUnitWattage.AutoSize = True
        Me.LabUnitWattage.Location = New System.Drawing.Point(6, 25)
        Me.LabUnitWattage.Name = "LabUnitWattage"
        Me.LabUnitWattage.Size = New System.Drawing.Size(68, 13)
        Me.LabUnitWattage.TabIndex = 21
        Me.LabUnitWattage.Tag = "Wattage unit"
        Me.LabUnitWattage.Text = "Wattage unit"
        '
        'TextUnitWattage
        '
        Me.TextUnitWattage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextUnitWattage.Location = New System.Drawing.Point(192, 22)
        Me.TextUnitWattage.Name = "TextUnitWattage"
        Me.TextUnitWattage.Size = New System.Drawing.Size(100, 20)
        Me.TextUnitWattage.TabIndex = 0
        '
        'GroupBoxProgramHelp
        '
        Me.GroupBoxProgramHelp.Controls.Add(Me.BtnOpenHelp)
        Me.GroupBoxProgramHelp.Controls.Add(Me.CheckBoxPopUpHelp)
        Me.GroupBoxProgramHelp.Location = New System.Drawing.Point(6, 66)
        Me.GroupBoxProgramHelp.Name = "GroupBoxProgramHelp"
        Me.GroupBoxProgramHelp.Size = New System.Drawing.Size(388, 74)
        Me.GroupBoxProgramHelp.TabIndex = 2
        Me.GroupBoxProgramHelp.TabStop = False
        Me.GroupBoxProgramHelp.Tag = "Program help"
        Me.GroupBoxProgramHelp.Text = "Program help"
        '
        'BtnOpenHelp
        '
        Me.BtnOpenHelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOpenHelp.AutoSize = True
        Me.BtnOpenHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnOpenHelp.Location = New System.Drawing.Point(102, 45)
        Me.BtnOpenHelp.MaximumSize = New System.Drawing.Size(376, 23)
        Me.BtnOpenHelp.MinimumSize = New System.Drawing.Size(190, 23)
        Me.BtnOpenHelp.Name = "BtnOpenHelp"
        Me.BtnOpenHelp.Size = New System.Drawing.Size(190, 23)
        Me.BtnOpenHelp.TabIndex = 1
        Me.BtnOpenHelp.Tag = "Open help file"
        Me.BtnOpenHelp.Text = "Open help file"
        Me.BtnOpenHelp.UseVisualStyleBackColor = True
        '
        'CheckBoxPopUpHelp
        '
        Me.CheckBoxPopUpHelp.Location = New System.Drawing.Point(9, 19)
        Me.CheckBoxPopUpHelp.Name = "CheckBoxPopUpHelp"
        Me.CheckBoxPopUpHelp.Size = New System.Drawing.Size(373, 26)
        Me.CheckBoxPopUpHelp.TabIndex = 0
        Me.CheckBoxPopUpHelp.Tag = "Use pop-up help"
        Me.CheckBoxPopUpHelp.Text = "Use pop-up help"
        Me.CheckBoxPopUpHelp.UseVisualStyleBackColor = True
        '
        'GroupBoxProgramUpdates
        '
        Me.GroupBoxProgramUpdates.Controls.Add(Me.CheckBoxUpdatesMustBeFonfirmed)
        Me.GroupBoxProgramUpdates.Controls.Add(Me.LabUpdateStatus)
        Me.GroupBoxProgramUpdates.Controls.Add(Me.BtnCheckForUpdates)
        Me.GroupBoxProgramUpdates.Controls.Add(Me.CheckBoxAutomaticlyCheckForUpdates)
        Me.GroupBoxProgramUpdates.Location = New System.Drawing.Point(6, 143)
        Me.GroupBoxProgramUpdates.Name = "GroupBoxProgramUpdates"
        Me.GroupBoxProgramUpdates.Size = New System.Drawing.Size(389, 147)
        Me.GroupBoxProgramUpdates.TabIndex = 3
        Me.GroupBoxProgramUpdates.TabStop = False
        Me.GroupBoxProgramUpdates.Tag = "Updates"
        Me.GroupBoxProgramUpdates.Text = "Updates"
        '
        'CheckBoxUpdatesMustBeFonfirmed
        '
        Me.CheckBoxUpdatesMustBeFonfirmed.Location = New System.Drawing.Point(9, 45)
        Me.CheckBoxUpdatesMustBeFonfirmed.Name = "CheckBoxUpdatesMustBeFonfirmed"
        Me.CheckBoxUpdatesMustBeFonfirmed.Size = New System.Drawing.Size(373, 26)
        Me.CheckBoxUpdatesMustBeFonfirmed.TabIndex = 3
        Me.CheckBoxUpdatesMustBeFonfirmed.Tag = "Inform me before an update is being installed"
        Me.CheckBoxUpdatesMustBeFonfirmed.Text = "Inform me before an update is being installed"
        Me.CheckBoxUpdatesMustBeFonfirmed.UseVisualStyleBackColor = True
        '
        'LabUpdateStatus
        '
        Me.LabUpdateStatus.Location = New System.Drawing.Point(9, 110)
        Me.LabUpdateStatus.Name = "LabUpdateStatus"
        Me.LabUpdateStatus.Size = New System.Drawing.Size(373, 26)
        Me.LabUpdateStatus.TabIndex = 2
        Me.LabUpdateStatus.Text = "Update status"
        Me.LabUpdateStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnCheckForUpdates
        '
        Me.BtnCheckForUpdates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCheckForUpdates.AutoSize = True
        Me.BtnCheckForUpdates.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnCheckForUpdates.Location = New System.Drawing.Point(102, 77)
        Me.BtnCheckForUpdates.MaximumSize = New System.Drawing.Size(376, 23)
        Me.BtnCheckForUpdates.MinimumSize = New System.Drawing.Size(190, 23)
        Me.BtnCheckForUpdates.Name = "BtnCheckForUpdates"
        Me.BtnCheckForUpdates.Size = New System.Drawing.Size(190, 23)
        Me.BtnCheckForUpdates.TabIndex = 1
        Me.BtnCheckForUpdates.Tag = "Check for Updates"
        Me.BtnCheckForUpdates.Text = "Check for Updates"
        Me.BtnCheckForUpdates.UseVisualStyleBackColor = True
        '
        'CheckBoxAutomaticlyCheckForUpdates
        '
        Me.CheckBoxAutomaticlyCheckForUpdates.Location = New System.Drawing.Point(9, 19)
        Me.CheckBoxAutomaticlyCheckForUpdates.Name = "CheckBoxAutomaticlyCheckForUpdates"
        Me.CheckBoxAutomaticlyCheckForUpdates.Size = New System.Drawing.Size(373, 26)
        Me.CheckBoxAutomaticlyCheckForUpdates.TabIndex = 0
        Me.CheckBoxAutomaticlyCheckForUpdates.Tag = "Automatically check for Updates on program start-up"
        Me.CheckBoxAutomaticlyCheckForUpdates.Text = "Automatically check for Updates on program start-up"
        Me.CheckBoxAutomaticlyCheckForUpdates.UseVisualStyleBackColor = True
        '
        'GroupBoxPDFExport
        '
        Me.GroupBoxPDFExport.Controls.Add(Me.ComboBoxPDFPrinter)
        Me.GroupBoxPDFExport.Controls.Add(Me.LabPDFPrinter)
        Me.GroupBoxPDFExport.Location = New System.Drawing.Point(3, 6)
        Me.GroupBoxPDFExport.Name = "GroupBoxPDFExport"
        Me.GroupBoxPDFExport.Size = New System.Drawing.Size(389, 50)
        Me.GroupBoxPDFExport.TabIndex = 1
        Me.GroupBoxPDFExport.TabStop = False
        Me.GroupBoxPDFExport.Tag = "PDF export"
        Me.GroupBoxPDFExport.Text = "PDF export"
        '
        'ComboBoxPDFPrinter
        '
        Me.ComboBoxPDFPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxPDFPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPDFPrinter.FormattingEnabled = True
        Me.ComboBoxPDFPrinter.Location = New System.Drawing.Point(193, 19)
        Me.ComboBoxPDFPrinter.Name = "ComboBoxPDFPrinter"
        Me.ComboBoxPDFPrinter.Size = New System.Drawing.Size(190, 21)
        Me.ComboBoxPDFPrinter.Sorted = True
        Me.ComboBoxPDFPrinter.TabIndex = 1
        '
        'LabPDFPrinter
        '
        Me.LabPDFPrinter.Location = New System.Drawing.Point(6, 22)
        Me.LabPDFPrinter.Name = "LabPDFPrinter"
        Me.LabPDFPrinter.Size = New System.Drawing.Size(179, 13)
        Me.LabPDFPrinter.TabIndex = 0
        Me.LabPDFPrinter.Tag = "PDF printer"
        Me.LabPDFPrinter.Text = "PDF printer"
        '
        'CheckBoxOpenWelcomeDialog
        '
        Me.CheckBoxOpenWelcomeDialog.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel1.SetColumnSpan(Me.CheckBoxOpenWelcomeDialog, 2)
        Me.CheckBoxOpenWelcomeDialog.Location = New System.Drawing.Point(3, 30)
        Me.CheckBoxOpenWelcomeDialog.Name = "CheckBoxOpenWelcomeDialog"
        Me.CheckBoxOpenWelcomeDialog.Size = New System.Drawing.Size(382, 21)
        Me.CheckBoxOpenWelcomeDialog.TabIndex = 1
        Me.CheckBoxOpenWelcomeDialog.Tag = "Open Welcome dialog at program start-up"
        Me.CheckBoxOpenWelcomeDialog.Text = "Open Welcome dialog at program start-up"
        Me.CheckBoxOpenWelcomeDialog.UseVisualStyleBackColor = True
        '
        'TabControlOptions
        '
        Me.TabControlOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlOptions.Controls.Add(Me.TabPageOptionsProgram)
        Me.TabControlOptions.Controls.Add(Me.TabPageOptionsProject)
        Me.TabControlOptions.Controls.Add(Me.TabPageOptionsOutput)
        Me.TabControlOptions.Location = New System.Drawing.Point(4, 3)
        Me.TabControlOptions.Name = "TabControlOptions"
        Me.TabControlOptions.SelectedIndex = 0
        Me.TabControlOptions.Size = New System.Drawing.Size(406, 322)
        Me.TabControlOptions.TabIndex = 0
        '
        'TabPageOptionsProgram
        '
        Me.TabPageOptionsProgram.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageOptionsProgram.Controls.Add(Me.GroupBoxProgramHelp)
        Me.TabPageOptionsProgram.Controls.Add(Me.GroupBoxProgramUpdates)
        Me.TabPageOptionsProgram.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOptionsProgram.Name = "TabPageOptionsProgram"
        Me.TabPageOptionsProgram.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOptionsProgram.Size = New System.Drawing.Size(398, 296)
        Me.TabPageOptionsProgram.TabIndex = 0
        Me.TabPageOptionsProgram.Tag = "Program"
        Me.TabPageOptionsProgram.Text = "Program"
        Me.TabPageOptionsProgram.UseVisualStyleBackColor = True
        '
        'TabPageOptionsProject
        '
        Me.TabPageOptionsProject.Controls.Add(Me.GroupBoxPorjectFolder)
        Me.TabPageOptionsProject.Controls.Add(Me.GroupUnitDefoults)
        Me.TabPageOptionsProject.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOptionsProject.Name = "TabPageOptionsProject"
        Me.TabPageOptionsProject.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOptionsProject.Size = New System.Drawing.Size(398, 296)
        Me.TabPageOptionsProject.TabIndex = 1
        Me.TabPageOptionsProject.Tag = "Project"
        Me.TabPageOptionsProject.Text = "Project"
        Me.TabPageOptionsProject.UseVisualStyleBackColor = True
        '
        'TabPageOptionsOutput
        '
        Me.TabPageOptionsOutput.Controls.Add(Me.GroupBoxPDFExport)
        Me.TabPageOptionsOutput.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOptionsOutput.Name = "TabPageOptionsOutput"
        Me.TabPageOptionsOutput.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOptionsOutput.Size = New System.Drawing.Size(398, 296)
        Me.TabPageOptionsOutput.TabIndex = 2
        Me.TabPageOptionsOutput.Tag = "Output"
        Me.TabPageOptionsOutput.Text = "Output"
        Me.TabPageOptionsOutput.UseVisualStyleBackColor = True
        '
        'ToolTipHelp
        '
        Me.ToolTipHelp.AutomaticDelay = 50
        Me.ToolTipHelp.AutoPopDelay = 5000000
        Me.ToolTipHelp.InitialDelay = 100
        Me.ToolTipHelp.ReshowDelay = 10
        Me.ToolTipHelp.ShowAlways = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.LabLanguage, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxOpenWelcomeDialog, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboLanguage, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(388, 54)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'FormOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 355)
        Me.Controls.Add(Me.TabControlOptions)
        Me.Controls.Add(Me.BtnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = ""
        Me.Text = "Brisavik LCC calculator - Options"
        Me.GroupBoxPorjectFolder.ResumeLayout(False)
        Me.GroupBoxPorjectFolder.PerformLayout()
        Me.GroupUnitDefoults.ResumeLayout(False)
        Me.GroupUnitDefoults.PerformLayout()
        Me.GroupBoxProgramHelp.ResumeLayout(False)
        Me.GroupBoxProgramHelp.PerformLayout()
        Me.GroupBoxProgramUpdates.ResumeLayout(False)
        Me.GroupBoxProgramUpdates.PerformLayout()
        Me.GroupBoxPDFExport.ResumeLayout(False)
        Me.TabControlOptions.ResumeLayout(False)
        Me.TabPageOptionsProgram.ResumeLayout(False)
        Me.TabPageOptionsProject.ResumeLayout(False)
        Me.TabPageOptionsOutput.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBoxPorjectFolder As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBrowseProjectFolder As System.Windows.Forms.Button
    Friend WithEvents TextProjectFolder As System.Windows.Forms.TextBox
    Friend WithEvents LabLanguage As System.Windows.Forms.Label
    Friend WithEvents ComboLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents GroupUnitDefoults As System.Windows.Forms.GroupBox
    Friend WithEvents LabUnitCurrency As System.Windows.Forms.Label
    Friend WithEvents LabUnitWattage As System.Windows.Forms.Label
    Friend WithEvents TextUnitWattage As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxProgramHelp As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxPopUpHelp As System.Windows.Forms.CheckBox
    Friend WithEvents ComboUnitCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxProgramUpdates As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxAutomaticlyCheckForUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents BtnCheckForUpdates As System.Windows.Forms.Button
    Friend WithEvents GroupBoxPDFExport As System.Windows.Forms.GroupBox
    Friend WithEvents LabPDFPrinter As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPDFPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxOpenWelcomeDialog As System.Windows.Forms.CheckBox
    Friend WithEvents TabControlOptions As System.Windows.Forms.TabControl
    Friend WithEvents TabPageOptionsProgram As System.Windows.Forms.TabPage
    Friend WithEvents TabPageOptionsProject As System.Windows.Forms.TabPage
    Friend WithEvents TabPageOptionsOutput As System.Windows.Forms.TabPage
    Friend WithEvents BtnOpenHelp As System.Windows.Forms.Button
    Friend WithEvents ToolTipHelp As System.Windows.Forms.ToolTip
    Friend WithEvents LabUpdateStatus As System.Windows.Forms.Label
    Friend WithEvents CheckBoxUpdatesMustBeFonfirmed As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
