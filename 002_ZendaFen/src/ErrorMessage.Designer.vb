<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorMessage
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrorMessage))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelWWW = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabWWW = New System.Windows.Forms.LinkLabel()
        Me.LabWWW = New System.Windows.Forms.Label()
        Me.TableLayoutPanelEMail = New System.Windows.Forms.TableLayoutPanel()
        Me.LabEMail = New System.Windows.Forms.Label()
        Me.LinkLabEMail = New System.Windows.Forms.LinkLabel()
        Me.LabTitle = New System.Windows.Forms.Label()
        Me.LabMessage = New System.Windows.Forms.Label()
        Me.LabContact = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelWWW.SuspendLayout()
        Me.TableLayoutPanelEMail.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(151, 104)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Tag = "OK"
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Tag = "Cancel"
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanelWWW, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanelEMail, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LabTitle, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabMessage, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.LabContact, 0, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel2.MinimumSize = New System.Drawing.Size(300, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(300, 136)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'TableLayoutPanelWWW
        '
        Me.TableLayoutPanelWWW.AutoSize = True
        Me.TableLayoutPanelWWW.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelWWW.ColumnCount = 2
        Me.TableLayoutPanelWWW.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelWWW.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelWWW.Controls.Add(Me.LinkLabWWW, 1, 0)
        Me.TableLayoutPanelWWW.Controls.Add(Me.LabWWW, 0, 0)
        Me.TableLayoutPanelWWW.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanelWWW.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelWWW.Name = "TableLayoutPanelWWW"
        Me.TableLayoutPanelWWW.RowCount = 1
        Me.TableLayoutPanelWWW.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelWWW.Size = New System.Drawing.Size(161, 19)
        Me.TableLayoutPanelWWW.TabIndex = 2
        '
        'LinkLabWWW
        '
        Me.LinkLabWWW.AutoSize = True
        Me.LinkLabWWW.Location = New System.Drawing.Point(60, 3)
        Me.LinkLabWWW.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.LinkLabWWW.Name = "LinkLabWWW"
        Me.LinkLabWWW.Size = New System.Drawing.Size(98, 13)
        Me.LinkLabWWW.TabIndex = 2
        Me.LinkLabWWW.TabStop = True
        Me.LinkLabWWW.Tag = "www.brisavik.com"
        Me.LinkLabWWW.Text = "www.brisavik.com"
        '
        'LabWWW
        '
        Me.LabWWW.AutoSize = True
        Me.LabWWW.Location = New System.Drawing.Point(3, 3)
        Me.LabWWW.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.LabWWW.Name = "LabWWW"
        Me.LabWWW.Size = New System.Drawing.Size(57, 13)
        Me.LabWWW.TabIndex = 3
        Me.LabWWW.Tag = "Web page"
        Me.LabWWW.Text = "Web page"
        '
        'TableLayoutPanelEMail
        '
        Me.TableLayoutPanelEMail.AutoSize = True
        Me.TableLayoutPanelEMail.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelEMail.ColumnCount = 2
        Me.TableLayoutPanelEMail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelEMail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelEMail.Controls.Add(Me.LabEMail, 0, 0)
        Me.TableLayoutPanelEMail.Controls.Add(Me.LinkLabEMail, 1, 0)
        Me.TableLayoutPanelEMail.Location = New System.Drawing.Point(0, 82)
        Me.TableLayoutPanelEMail.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelEMail.Name = "TableLayoutPanelEMail"
        Me.TableLayoutPanelEMail.RowCount = 1
        Me.TableLayoutPanelEMail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelEMail.Size = New System.Drawing.Size(144, 19)
        Me.TableLayoutPanelEMail.TabIndex = 3
        '
        'LabEMail
        '
        Me.LabEMail.AutoSize = True
        Me.LabEMail.Location = New System.Drawing.Point(3, 3)
        Me.LabEMail.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.LabEMail.Name = "LabEMail"
        Me.LabEMail.Size = New System.Drawing.Size(35, 13)
        Me.LabEMail.TabIndex = 3
        Me.LabEMail.Tag = "E-mail"
        Me.LabEMail.Text = "E-mail"
        '
        'LinkLabEMail
        '
        Me.LinkLabEMail.AutoSize = True
        Me.LinkLabEMail.Location = New System.Drawing.Point(38, 3)
        Me.LinkLabEMail.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.LinkLabEMail.Name = "LinkLabEMail"
        Me.LinkLabEMail.Size = New System.Drawing.Size(103, 13)
        Me.LinkLabEMail.TabIndex = 3
        Me.LinkLabEMail.TabStop = True
        Me.LinkLabEMail.Tag = "lcc@brisavik.co.uk"
        Me.LinkLabEMail.Text = "lcc@brisavik.co.uk"
        '
        'LabTitle
        '
        Me.LabTitle.AutoSize = True
        Me.LabTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTitle.Location = New System.Drawing.Point(3, 0)
        Me.LabTitle.Margin = New System.Windows.Forms.Padding(3, 0, 3, 6)
        Me.LabTitle.Name = "LabTitle"
        Me.LabTitle.Size = New System.Drawing.Size(32, 13)
        Me.LabTitle.TabIndex = 1
        Me.LabTitle.Text = "Title"
        '
        'LabMessage
        '
        Me.LabMessage.AutoSize = True
        Me.LabMessage.Location = New System.Drawing.Point(3, 22)
        Me.LabMessage.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.LabMessage.MaximumSize = New System.Drawing.Size(500, 0)
        Me.LabMessage.Name = "LabMessage"
        Me.LabMessage.Size = New System.Drawing.Size(50, 13)
        Me.LabMessage.TabIndex = 2
        Me.LabMessage.Text = "Message"
        '
        'LabContact
        '
        Me.LabContact.AutoSize = True
        Me.LabContact.Location = New System.Drawing.Point(3, 47)
        Me.LabContact.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.LabContact.Name = "LabContact"
        Me.LabContact.Size = New System.Drawing.Size(223, 13)
        Me.LabContact.TabIndex = 4
        Me.LabContact.Tag = "Please contact Brisavik for more information."
        Me.LabContact.Text = "Please contact Brisavik for more information."
        '
        'ErrorMessage
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 289)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErrorMessage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ZendaFen"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanelWWW.ResumeLayout(False)
        Me.TableLayoutPanelWWW.PerformLayout()
        Me.TableLayoutPanelEMail.ResumeLayout(False)
        Me.TableLayoutPanelEMail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabTitle As System.Windows.Forms.Label
    Friend WithEvents LinkLabEMail As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabWWW As System.Windows.Forms.LinkLabel
    Friend WithEvents LabMessage As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelWWW As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabWWW As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelEMail As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabEMail As System.Windows.Forms.Label
    Friend WithEvents LabContact As System.Windows.Forms.Label

End Class
