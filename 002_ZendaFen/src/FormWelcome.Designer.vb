<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWelcome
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanelLogo = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.LinkLabBrisavik = New System.Windows.Forms.LinkLabel
        Me.CheckBoxShowOnStartUp = New System.Windows.Forms.CheckBox
        Me.LabMadeBy = New System.Windows.Forms.Label
        Me.LabDescription = New System.Windows.Forms.Label
        Me.PictureBoxCompany = New System.Windows.Forms.PictureBox
        Me.PictureBoxBrisavikSM = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanelButtons = New System.Windows.Forms.TableLayoutPanel
        Me.BtnOpenProject = New System.Windows.Forms.Button
        Me.BtnCreateNewProject = New System.Windows.Forms.Button
        Me.LabVersion = New System.Windows.Forms.Label
        Me.LabWelcome = New System.Windows.Forms.Label
        Me.PanelOpenLast = New System.Windows.Forms.Panel
        Me.BtnOpenLastProject = New System.Windows.Forms.Button
        Me.BtnOpanLastMenu = New System.Windows.Forms.Button
        Me.ContextMenuOpenRecent = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PictureBoxWelcome = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanelLogo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBoxCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxBrisavikSM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelButtons.SuspendLayout()
        Me.PanelOpenLast.SuspendLayout()
        CType(Me.PictureBoxWelcome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanelLogo
        '
        Me.TableLayoutPanelLogo.AutoSize = True
        Me.TableLayoutPanelLogo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelLogo.ColumnCount = 2
        Me.TableLayoutPanelLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelLogo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelLogo.Controls.Add(Me.TableLayoutPanel1, 1, 1)
        Me.TableLayoutPanelLogo.Controls.Add(Me.LabDescription, 0, 0)
        Me.TableLayoutPanelLogo.Controls.Add(Me.PictureBoxCompany, 0, 1)
        Me.TableLayoutPanelLogo.Location = New System.Drawing.Point(0, 258)
        Me.TableLayoutPanelLogo.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelLogo.MaximumSize = New System.Drawing.Size(550, 0)
        Me.TableLayoutPanelLogo.MinimumSize = New System.Drawing.Size(550, 0)
        Me.TableLayoutPanelLogo.Name = "TableLayoutPanelLogo"
        Me.TableLayoutPanelLogo.RowCount = 2
        Me.TableLayoutPanelLogo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLogo.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLogo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLogo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLogo.Size = New System.Drawing.Size(550, 111)
        Me.TableLayoutPanelLogo.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabBrisavik, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxShowOnStartUp, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabMadeBy, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(330, 32)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(217, 76)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'LinkLabBrisavik
        '
        Me.LinkLabBrisavik.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabBrisavik.AutoSize = True
        Me.LinkLabBrisavik.LinkColor = System.Drawing.Color.Black
        Me.LinkLabBrisavik.Location = New System.Drawing.Point(113, 35)
        Me.LinkLabBrisavik.Margin = New System.Windows.Forms.Padding(6, 6, 6, 12)
        Me.LinkLabBrisavik.Name = "LinkLabBrisavik"
        Me.LinkLabBrisavik.Size = New System.Drawing.Size(98, 13)
        Me.LinkLabBrisavik.TabIndex = 4
        Me.LinkLabBrisavik.TabStop = True
        Me.LinkLabBrisavik.Tag = "www.brisavik.com"
        Me.LinkLabBrisavik.Text = "www.brisavik.com"
        '
        'CheckBoxShowOnStartUp
        '
        Me.CheckBoxShowOnStartUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxShowOnStartUp.AutoSize = True
        Me.CheckBoxShowOnStartUp.Location = New System.Drawing.Point(12, 6)
        Me.CheckBoxShowOnStartUp.Margin = New System.Windows.Forms.Padding(12, 6, 3, 6)
        Me.CheckBoxShowOnStartUp.MaximumSize = New System.Drawing.Size(540, 0)
        Me.CheckBoxShowOnStartUp.Name = "CheckBoxShowOnStartUp"
        Me.CheckBoxShowOnStartUp.Size = New System.Drawing.Size(202, 17)
        Me.CheckBoxShowOnStartUp.TabIndex = 5
        Me.CheckBoxShowOnStartUp.Tag = "Show this dialog at next program start"
        Me.CheckBoxShowOnStartUp.Text = "Show this dialog at next program start"
        Me.CheckBoxShowOnStartUp.UseVisualStyleBackColor = True
        '
        'LabMadeBy
        '
        Me.LabMadeBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabMadeBy.AutoSize = True
        Me.LabMadeBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMadeBy.Location = New System.Drawing.Point(59, 60)
        Me.LabMadeBy.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.LabMadeBy.Name = "LabMadeBy"
        Me.LabMadeBy.Size = New System.Drawing.Size(155, 13)
        Me.LabMadeBy.TabIndex = 6
        Me.LabMadeBy.Text = "Made by Brisavik for Gartetor"
        Me.LabMadeBy.Visible = False
        '
        'LabDescription
        '
        Me.LabDescription.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabDescription.AutoEllipsis = True
        Me.LabDescription.AutoSize = True
        Me.TableLayoutPanelLogo.SetColumnSpan(Me.LabDescription, 2)
        Me.LabDescription.ForeColor = System.Drawing.Color.Gray
        Me.LabDescription.Location = New System.Drawing.Point(245, 0)
        Me.LabDescription.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.LabDescription.MaximumSize = New System.Drawing.Size(540, 26)
        Me.LabDescription.MinimumSize = New System.Drawing.Size(0, 26)
        Me.LabDescription.Name = "LabDescription"
        Me.LabDescription.Size = New System.Drawing.Size(60, 26)
        Me.LabDescription.TabIndex = 3
        Me.LabDescription.Text = "Description"
        Me.LabDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBoxCompany
        '
        Me.PictureBoxCompany.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxCompany.Image = My.Resources.Resources.brisavik
        Me.PictureBoxCompany.Location = New System.Drawing.Point(24, 60)
        Me.PictureBoxCompany.Margin = New System.Windows.Forms.Padding(24, 6, 6, 24)
        Me.PictureBoxCompany.Name = "PictureBoxCompany"
        Me.PictureBoxCompany.Size = New System.Drawing.Size(220, 27)
        Me.PictureBoxCompany.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxCompany.TabIndex = 2
        Me.PictureBoxCompany.TabStop = False
        '
        'PictureBoxBrisavikSM
        '
        Me.PictureBoxBrisavikSM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxBrisavikSM.ErrorImage = Nothing
        Me.PictureBoxBrisavikSM.Image = My.Resources.Resources.Print_Loggo_Professional_sm
        Me.PictureBoxBrisavikSM.Location = New System.Drawing.Point(450, 369)
        Me.PictureBoxBrisavikSM.Margin = New System.Windows.Forms.Padding(9, 3, 9, 9)
        Me.PictureBoxBrisavikSM.Name = "PictureBoxBrisavikSM"
        Me.PictureBoxBrisavikSM.Size = New System.Drawing.Size(100, 12)
        Me.PictureBoxBrisavikSM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxBrisavikSM.TabIndex = 6
        Me.PictureBoxBrisavikSM.TabStop = False
        Me.PictureBoxBrisavikSM.Visible = False
        '
        'TableLayoutPanelButtons
        '
        Me.TableLayoutPanelButtons.ColumnCount = 2
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelButtons.Controls.Add(Me.BtnOpenProject, 1, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.BtnCreateNewProject, 0, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.LabVersion, 1, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.LabWelcome, 0, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.PanelOpenLast, 1, 2)
        Me.TableLayoutPanelButtons.Location = New System.Drawing.Point(0, 103)
        Me.TableLayoutPanelButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelButtons.Name = "TableLayoutPanelButtons"
        Me.TableLayoutPanelButtons.RowCount = 3
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelButtons.Size = New System.Drawing.Size(550, 155)
        Me.TableLayoutPanelButtons.TabIndex = 6
        '
        'BtnOpenProject
        '
        Me.BtnOpenProject.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnOpenProject.AutoEllipsis = True
        Me.BtnOpenProject.Image = My.Resources.Resources.open_project_large
        Me.BtnOpenProject.Location = New System.Drawing.Point(301, 32)
        Me.BtnOpenProject.Name = "BtnOpenProject"
        Me.BtnOpenProject.Size = New System.Drawing.Size(223, 50)
        Me.BtnOpenProject.TabIndex = 1
        Me.BtnOpenProject.Tag = "Open project"
        Me.BtnOpenProject.Text = "Open project"
        Me.BtnOpenProject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOpenProject.UseVisualStyleBackColor = True
        '
        'BtnCreateNewProject
        '
        Me.BtnCreateNewProject.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnCreateNewProject.AutoEllipsis = True
        Me.BtnCreateNewProject.Image = My.Resources.Resources.create_new_project
        Me.BtnCreateNewProject.Location = New System.Drawing.Point(26, 32)
        Me.BtnCreateNewProject.Name = "BtnCreateNewProject"
        Me.BtnCreateNewProject.Size = New System.Drawing.Size(223, 50)
        Me.BtnCreateNewProject.TabIndex = 4
        Me.BtnCreateNewProject.Tag = "Create new project"
        Me.BtnCreateNewProject.Text = "Create new project"
        Me.BtnCreateNewProject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCreateNewProject.UseVisualStyleBackColor = True
        '
        'LabVersion
        '
        Me.LabVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabVersion.AutoSize = True
        Me.LabVersion.ForeColor = System.Drawing.Color.Gray
        Me.LabVersion.Location = New System.Drawing.Point(502, 0)
        Me.LabVersion.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabVersion.Name = "LabVersion"
        Me.LabVersion.Size = New System.Drawing.Size(42, 13)
        Me.LabVersion.TabIndex = 6
        Me.LabVersion.Text = "Version"
        '
        'LabWelcome
        '
        Me.LabWelcome.AutoSize = True
        Me.LabWelcome.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWelcome.Location = New System.Drawing.Point(6, 0)
        Me.LabWelcome.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabWelcome.MaximumSize = New System.Drawing.Size(275, 25)
        Me.LabWelcome.Name = "LabWelcome"
        Me.LabWelcome.Size = New System.Drawing.Size(95, 25)
        Me.LabWelcome.TabIndex = 7
        Me.LabWelcome.Tag = "Welcome"
        Me.LabWelcome.Text = "Welcome"
        '
        'PanelOpenLast
        '
        Me.PanelOpenLast.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PanelOpenLast.Controls.Add(Me.BtnOpenLastProject)
        Me.PanelOpenLast.Controls.Add(Me.BtnOpanLastMenu)
        Me.PanelOpenLast.Location = New System.Drawing.Point(301, 97)
        Me.PanelOpenLast.Name = "PanelOpenLast"
        Me.PanelOpenLast.Size = New System.Drawing.Size(223, 50)
        Me.PanelOpenLast.TabIndex = 8
        '
        'BtnOpenLastProject
        '
        Me.BtnOpenLastProject.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnOpenLastProject.AutoEllipsis = True
        Me.BtnOpenLastProject.Image = My.Resources.Resources.open_last_project
        Me.BtnOpenLastProject.Location = New System.Drawing.Point(0, 0)
        Me.BtnOpenLastProject.Name = "BtnOpenLastProject"
        Me.BtnOpenLastProject.Size = New System.Drawing.Size(206, 50)
        Me.BtnOpenLastProject.TabIndex = 5
        Me.BtnOpenLastProject.Tag = "Open last project"
        Me.BtnOpenLastProject.Text = "Open last project"
        Me.BtnOpenLastProject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnOpenLastProject.UseVisualStyleBackColor = True
        '
        'BtnOpanLastMenu
        '
        Me.BtnOpanLastMenu.Image = My.Resources.Resources.down
        Me.BtnOpanLastMenu.Location = New System.Drawing.Point(205, 0)
        Me.BtnOpanLastMenu.Name = "BtnOpanLastMenu"
        Me.BtnOpanLastMenu.Size = New System.Drawing.Size(18, 50)
        Me.BtnOpanLastMenu.TabIndex = 9
        Me.BtnOpanLastMenu.UseVisualStyleBackColor = True
        '
        'ContextMenuOpenRecent
        '
        Me.ContextMenuOpenRecent.Name = "ContextMenuOpenRecent"
        Me.ContextMenuOpenRecent.Size = New System.Drawing.Size(61, 4)
        '
        'PictureBoxWelcome
        '
        Me.PictureBoxWelcome.Image = My.Resources.Resources.Welcome
        Me.PictureBoxWelcome.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxWelcome.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxWelcome.Name = "PictureBoxWelcome"
        Me.PictureBoxWelcome.Size = New System.Drawing.Size(550, 100)
        Me.PictureBoxWelcome.TabIndex = 0
        Me.PictureBoxWelcome.TabStop = False
        '
        'FormWelcome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(673, 552)
        Me.Controls.Add(Me.TableLayoutPanelButtons)
        Me.Controls.Add(Me.TableLayoutPanelLogo)
        Me.Controls.Add(Me.PictureBoxWelcome)
        Me.Controls.Add(Me.PictureBoxBrisavikSM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWelcome"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Welcome"
        Me.TableLayoutPanelLogo.ResumeLayout(False)
        Me.TableLayoutPanelLogo.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBoxCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxBrisavikSM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelButtons.ResumeLayout(False)
        Me.TableLayoutPanelButtons.PerformLayout()
        Me.PanelOpenLast.ResumeLayout(False)
        CType(Me.PictureBoxWelcome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBoxWelcome As System.Windows.Forms.PictureBox
    Friend WithEvents BtnOpenProject As System.Windows.Forms.Button
    Friend WithEvents PictureBoxCompany As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanelLogo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabDescription As System.Windows.Forms.Label
    Friend WithEvents BtnCreateNewProject As System.Windows.Forms.Button
    Friend WithEvents BtnOpenLastProject As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabVersion As System.Windows.Forms.Label
    Friend WithEvents LabWelcome As System.Windows.Forms.Label
    Friend WithEvents LinkLabBrisavik As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxShowOnStartUp As System.Windows.Forms.CheckBox
    Friend WithEvents PanelOpenLast As System.Windows.Forms.Panel
    Friend WithEvents BtnOpanLastMenu As System.Windows.Forms.Button
    Friend WithEvents ContextMenuOpenRecent As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PictureBoxBrisavikSM As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabMadeBy As System.Windows.Forms.Label
End Class
