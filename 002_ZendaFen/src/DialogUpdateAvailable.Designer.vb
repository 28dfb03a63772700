<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogUpdateAvailable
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
        Me.BtnUpdateAvailable = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.LabMessage = New System.Windows.Forms.Label()
        Me.CheckBoxAutoCheckOnStartup = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnUpdateAvailable
        '
        Me.BtnUpdateAvailable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUpdateAvailable.AutoSize = True
        Me.BtnUpdateAvailable.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnUpdateAvailable.Location = New System.Drawing.Point(131, 3)
        Me.BtnUpdateAvailable.MinimumSize = New System.Drawing.Size(184, 23)
        Me.BtnUpdateAvailable.Name = "BtnUpdateAvailable"
        Me.BtnUpdateAvailable.Size = New System.Drawing.Size(184, 23)
        Me.BtnUpdateAvailable.TabIndex = 0
        Me.BtnUpdateAvailable.Tag = "Go to download page"
        Me.BtnUpdateAvailable.Text = "Go to download page"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.AllowDrop = True
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.AutoSize = True
        Me.Cancel_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(321, 3)
        Me.Cancel_Button.MinimumSize = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Tag = "Close"
        Me.Cancel_Button.Text = "Close"
        '
        'LabMessage
        '
        Me.LabMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabMessage.Location = New System.Drawing.Point(12, 3)
        Me.LabMessage.Name = "LabMessage"
        Me.LabMessage.Size = New System.Drawing.Size(391, 43)
        Me.LabMessage.TabIndex = 2
        Me.LabMessage.Tag = "There is a newer version of the program available. Would you like to go to the pr" & _
            "ogram download page?"
        Me.LabMessage.Text = "There is a newer version of the program available. Would you like to go to the pr" & _
            "ogram download page?"
        Me.LabMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxAutoCheckOnStartup
        '
        Me.CheckBoxAutoCheckOnStartup.AutoEllipsis = True
        Me.CheckBoxAutoCheckOnStartup.Location = New System.Drawing.Point(12, 74)
        Me.CheckBoxAutoCheckOnStartup.Name = "CheckBoxAutoCheckOnStartup"
        Me.CheckBoxAutoCheckOnStartup.Size = New System.Drawing.Size(391, 26)
        Me.CheckBoxAutoCheckOnStartup.TabIndex = 2
        Me.CheckBoxAutoCheckOnStartup.Tag = "Automatically check for Updates on program start-up"
        Me.CheckBoxAutoCheckOnStartup.Text = "Automatically check for Updates on program start-up"
        Me.CheckBoxAutoCheckOnStartup.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelButtons
        '
        Me.TableLayoutPanelButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelButtons.ColumnCount = 2
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelButtons.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.BtnUpdateAvailable, 0, 0)
        Me.TableLayoutPanelButtons.Location = New System.Drawing.Point(12, 44)
        Me.TableLayoutPanelButtons.Name = "TableLayoutPanelButtons"
        Me.TableLayoutPanelButtons.RowCount = 1
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelButtons.Size = New System.Drawing.Size(391, 31)
        Me.TableLayoutPanelButtons.TabIndex = 4
        '
        'DialogUpdateAvailable
        '
        Me.AcceptButton = Me.BtnUpdateAvailable
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(415, 102)
        Me.Controls.Add(Me.CheckBoxAutoCheckOnStartup)
        Me.Controls.Add(Me.TableLayoutPanelButtons)
        Me.Controls.Add(Me.LabMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogUpdateAvailable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download avaliable"
        Me.TableLayoutPanelButtons.ResumeLayout(False)
        Me.TableLayoutPanelButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnUpdateAvailable As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents LabMessage As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAutoCheckOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanelButtons As System.Windows.Forms.TableLayoutPanel

End Class
