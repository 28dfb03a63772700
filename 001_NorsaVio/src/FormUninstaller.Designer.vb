<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUninstaller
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUninstaller))
        Me.TableLayoutPanelMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.LabUninstallingFiles = New System.Windows.Forms.Label()
        Me.LabSelectFiles = New System.Windows.Forms.Label()
        Me.TableLayoutPanelButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.LabHeading = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabInfo = New System.Windows.Forms.Label()
        Me.ProgressBarMain = New System.Windows.Forms.ProgressBar()
        Me.LabMessage = New System.Windows.Forms.Label()
        Me.LinkLabelSendQuestion = New System.Windows.Forms.LinkLabel()
        Me.CheckBoxRemoveDB = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRemoveSettings = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRemoveMyDBs = New System.Windows.Forms.CheckBox()
        Me.PanelLine = New System.Windows.Forms.Panel()
        Me.Worker = New System.ComponentModel.BackgroundWorker()
        Me.TimerToClose = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanelMenu.SuspendLayout()
        Me.TableLayoutPanelButtons.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanelMenu
        '
        Me.TableLayoutPanelMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelMenu.ColumnCount = 1
        Me.TableLayoutPanelMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMenu.Controls.Add(Me.LabUninstallingFiles, 0, 1)
        Me.TableLayoutPanelMenu.Controls.Add(Me.LabSelectFiles, 0, 0)
        Me.TableLayoutPanelMenu.Location = New System.Drawing.Point(12, 110)
        Me.TableLayoutPanelMenu.Name = "TableLayoutPanelMenu"
        Me.TableLayoutPanelMenu.RowCount = 2
        Me.TableLayoutPanelMenu.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelMenu.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelMenu.Size = New System.Drawing.Size(157, 194)
        Me.TableLayoutPanelMenu.TabIndex = 0
        '
        'LabUninstallingFiles
        '
        Me.LabUninstallingFiles.AutoSize = True
        Me.LabUninstallingFiles.Location = New System.Drawing.Point(3, 22)
        Me.LabUninstallingFiles.Margin = New System.Windows.Forms.Padding(3)
        Me.LabUninstallingFiles.Name = "LabUninstallingFiles"
        Me.LabUninstallingFiles.Size = New System.Drawing.Size(82, 13)
        Me.LabUninstallingFiles.TabIndex = 4
        Me.LabUninstallingFiles.Text = "Uninstalling files"
        '
        'LabSelectFiles
        '
        Me.LabSelectFiles.AutoSize = True
        Me.LabSelectFiles.Location = New System.Drawing.Point(3, 3)
        Me.LabSelectFiles.Margin = New System.Windows.Forms.Padding(3)
        Me.LabSelectFiles.Name = "LabSelectFiles"
        Me.LabSelectFiles.Size = New System.Drawing.Size(58, 13)
        Me.LabSelectFiles.TabIndex = 3
        Me.LabSelectFiles.Text = "Select files"
        '
        'TableLayoutPanelButtons
        '
        Me.TableLayoutPanelButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelButtons.ColumnCount = 2
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelButtons.Controls.Add(Me.BtnCancel, 0, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.BtnNext, 1, 0)
        Me.TableLayoutPanelButtons.Location = New System.Drawing.Point(12, 315)
        Me.TableLayoutPanelButtons.Name = "TableLayoutPanelButtons"
        Me.TableLayoutPanelButtons.RowCount = 1
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelButtons.Size = New System.Drawing.Size(536, 32)
        Me.TableLayoutPanelButtons.TabIndex = 1
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.Location = New System.Drawing.Point(377, 6)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnNext
        '
        Me.BtnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNext.Location = New System.Drawing.Point(458, 6)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(75, 23)
        Me.BtnNext.TabIndex = 0
        Me.BtnNext.Text = "Next"
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'LabHeading
        '
        Me.LabHeading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHeading.Location = New System.Drawing.Point(175, 40)
        Me.LabHeading.Name = "LabHeading"
        Me.LabHeading.Size = New System.Drawing.Size(289, 67)
        Me.LabHeading.TabIndex = 2
        Me.LabHeading.Text = "Heading"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabInfo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBarMain, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabMessage, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabelSendQuestion, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxRemoveDB, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxRemoveSettings, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxRemoveMyDBs, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(179, 110)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(370, 194)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'LabInfo
        '
        Me.LabInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabInfo.AutoEllipsis = True
        Me.LabInfo.Location = New System.Drawing.Point(3, 0)
        Me.LabInfo.Name = "LabInfo"
        Me.LabInfo.Size = New System.Drawing.Size(364, 13)
        Me.LabInfo.TabIndex = 0
        Me.LabInfo.Text = "Info"
        '
        'ProgressBarMain
        '
        Me.ProgressBarMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMain.Location = New System.Drawing.Point(3, 16)
        Me.ProgressBarMain.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.ProgressBarMain.Name = "ProgressBarMain"
        Me.ProgressBarMain.Size = New System.Drawing.Size(364, 23)
        Me.ProgressBarMain.TabIndex = 1
        '
        'LabMessage
        '
        Me.LabMessage.AutoSize = True
        Me.LabMessage.Location = New System.Drawing.Point(3, 45)
        Me.LabMessage.Margin = New System.Windows.Forms.Padding(3, 0, 3, 12)
        Me.LabMessage.Name = "LabMessage"
        Me.LabMessage.Size = New System.Drawing.Size(50, 13)
        Me.LabMessage.TabIndex = 5
        Me.LabMessage.Text = "Message"
        '
        'LinkLabelSendQuestion
        '
        Me.LinkLabelSendQuestion.AutoSize = True
        Me.LinkLabelSendQuestion.Location = New System.Drawing.Point(3, 151)
        Me.LinkLabelSendQuestion.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.LinkLabelSendQuestion.Name = "LinkLabelSendQuestion"
        Me.LinkLabelSendQuestion.Size = New System.Drawing.Size(233, 13)
        Me.LinkLabelSendQuestion.TabIndex = 2
        Me.LinkLabelSendQuestion.TabStop = True
        Me.LinkLabelSendQuestion.Text = "Send a question by e-mail (questions@calculator-support.example)"
        '
        'CheckBoxRemoveDB
        '
        Me.CheckBoxRemoveDB.AutoSize = True
        Me.CheckBoxRemoveDB.Checked = True
        Me.CheckBoxRemoveDB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRemoveDB.Location = New System.Drawing.Point(3, 119)
        Me.CheckBoxRemoveDB.Name = "CheckBoxRemoveDB"
        Me.CheckBoxRemoveDB.Size = New System.Drawing.Size(113, 17)
        Me.CheckBoxRemoveDB.TabIndex = 4
        Me.CheckBoxRemoveDB.Text = "Remove database"
        Me.CheckBoxRemoveDB.UseVisualStyleBackColor = True
        '
        'CheckBoxRemoveSettings
        '
        Me.CheckBoxRemoveSettings.AutoSize = True
        Me.CheckBoxRemoveSettings.Location = New System.Drawing.Point(3, 96)
        Me.CheckBoxRemoveSettings.Name = "CheckBoxRemoveSettings"
        Me.CheckBoxRemoveSettings.Size = New System.Drawing.Size(153, 17)
        Me.CheckBoxRemoveSettings.TabIndex = 3
        Me.CheckBoxRemoveSettings.Text = "Remove my saved settings"
        Me.CheckBoxRemoveSettings.UseVisualStyleBackColor = True
        '
        'CheckBoxRemoveMyDBs
        '
        Me.CheckBoxRemoveMyDBs.AutoSize = True
        Me.CheckBoxRemoveMyDBs.Location = New System.Drawing.Point(3, 73)
        Me.CheckBoxRemoveMyDBs.Name = "CheckBoxRemoveMyDBs"
        Me.CheckBoxRemoveMyDBs.Size = New System.Drawing.Size(179, 17)
        Me.CheckBoxRemoveMyDBs.TabIndex = 6
        Me.CheckBoxRemoveMyDBs.Text = "Remove My luminaire databases"
        Me.CheckBoxRemoveMyDBs.UseVisualStyleBackColor = True
        '
        'PanelLine
        '
        Me.PanelLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelLine.BackColor = System.Drawing.Color.Black
        Me.PanelLine.Location = New System.Drawing.Point(0, 312)
        Me.PanelLine.Name = "PanelLine"
        Me.PanelLine.Size = New System.Drawing.Size(560, 2)
        Me.PanelLine.TabIndex = 5
        '
        'Worker
        '
        Me.Worker.WorkerReportsProgress = True
        Me.Worker.WorkerSupportsCancellation = True
        '
        'TimerToClose
        '
        Me.TimerToClose.Interval = 1000
        '
        'PictureBoxIcon
        '
        Me.PictureBoxIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxIcon.Image = My.Resources.Resources.Uninstaller_icon01
        Me.PictureBoxIcon.Location = New System.Drawing.Point(472, 12)
        Me.PictureBoxIcon.Name = "PictureBoxIcon"
        Me.PictureBoxIcon.Size = New System.Drawing.Size(77, 76)
        Me.PictureBoxIcon.TabIndex = 4
        Me.PictureBoxIcon.TabStop = False
        '
        'FormUninstaller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 350)
        Me.Controls.Add(Me.PanelLine)
        Me.Controls.Add(Me.PictureBoxIcon)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.LabHeading)
        Me.Controls.Add(Me.TableLayoutPanelButtons)
        Me.Controls.Add(Me.TableLayoutPanelMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormUninstaller"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LCC uninstaller"
        Me.TopMost = True
        Me.TableLayoutPanelMenu.ResumeLayout(False)
        Me.TableLayoutPanelMenu.PerformLayout()
        Me.TableLayoutPanelButtons.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabSelectFiles As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents LabHeading As System.Windows.Forms.Label
    Friend WithEvents LabUninstallingFiles As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabInfo As System.Windows.Forms.Label
    Friend WithEvents ProgressBarMain As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabelSendQuestion As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxRemoveSettings As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxRemoveDB As System.Windows.Forms.CheckBox
    Friend WithEvents PanelLine As System.Windows.Forms.Panel
    Friend WithEvents Worker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LabMessage As System.Windows.Forms.Label
    Friend WithEvents CheckBoxRemoveMyDBs As System.Windows.Forms.CheckBox
    Friend WithEvents TimerToClose As System.Windows.Forms.Timer

End Class
