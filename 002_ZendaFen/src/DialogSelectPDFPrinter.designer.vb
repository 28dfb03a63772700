<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSelectPDFPrinter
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
        Me.LabMessage = New System.Windows.Forms.Label
        Me.GroupBoxPDFExport = New System.Windows.Forms.GroupBox
        Me.ComboBoxPDFPrinter = New System.Windows.Forms.ComboBox
        Me.LabPDFPrinter = New System.Windows.Forms.Label
        Me.GroupBoxdoPDF = New System.Windows.Forms.GroupBox
        Me.TableLayoutPaneldoPDF = New System.Windows.Forms.TableLayoutPanel
        Me.LabdoPDFDescription = New System.Windows.Forms.Label
        Me.LinkLabdoPDF = New System.Windows.Forms.LinkLabel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.GroupBoxPDFExport.SuspendLayout()
        Me.GroupBoxdoPDF.SuspendLayout()
        Me.TableLayoutPaneldoPDF.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabMessage
        '
        Me.LabMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabMessage.Location = New System.Drawing.Point(12, 9)
        Me.LabMessage.Name = "LabMessage"
        Me.LabMessage.Size = New System.Drawing.Size(391, 26)
        Me.LabMessage.TabIndex = 2
        Me.LabMessage.Tag = "A PDF printer could not be found. Please select your printer bellow."
        Me.LabMessage.Text = "A PDF printer could not be found. Please select your printer bellow."
        Me.LabMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxPDFExport
        '
        Me.GroupBoxPDFExport.Controls.Add(Me.ComboBoxPDFPrinter)
        Me.GroupBoxPDFExport.Controls.Add(Me.LabPDFPrinter)
        Me.GroupBoxPDFExport.Location = New System.Drawing.Point(12, 38)
        Me.GroupBoxPDFExport.Name = "GroupBoxPDFExport"
        Me.GroupBoxPDFExport.Size = New System.Drawing.Size(391, 50)
        Me.GroupBoxPDFExport.TabIndex = 7
        Me.GroupBoxPDFExport.TabStop = False
        Me.GroupBoxPDFExport.Tag = "PDF export"
        Me.GroupBoxPDFExport.Text = "PDF export"
        '
        'ComboBoxPDFPrinter
        '
        Me.ComboBoxPDFPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxPDFPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPDFPrinter.FormattingEnabled = True
        Me.ComboBoxPDFPrinter.Location = New System.Drawing.Point(195, 19)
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
        'GroupBoxdoPDF
        '
        Me.GroupBoxdoPDF.Controls.Add(Me.TableLayoutPaneldoPDF)
        Me.GroupBoxdoPDF.Location = New System.Drawing.Point(12, 94)
        Me.GroupBoxdoPDF.Name = "GroupBoxdoPDF"
        Me.GroupBoxdoPDF.Size = New System.Drawing.Size(391, 108)
        Me.GroupBoxdoPDF.TabIndex = 8
        Me.GroupBoxdoPDF.TabStop = False
        Me.GroupBoxdoPDF.Tag = "Free PDF printer available to download"
        Me.GroupBoxdoPDF.Text = "Free PDF printer available to download"
        '
        'TableLayoutPaneldoPDF
        '
        Me.TableLayoutPaneldoPDF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPaneldoPDF.ColumnCount = 1
        Me.TableLayoutPaneldoPDF.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPaneldoPDF.Controls.Add(Me.LabdoPDFDescription, 0, 0)
        Me.TableLayoutPaneldoPDF.Controls.Add(Me.LinkLabdoPDF, 0, 1)
        Me.TableLayoutPaneldoPDF.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPaneldoPDF.Name = "TableLayoutPaneldoPDF"
        Me.TableLayoutPaneldoPDF.RowCount = 2
        Me.TableLayoutPaneldoPDF.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPaneldoPDF.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPaneldoPDF.Size = New System.Drawing.Size(379, 83)
        Me.TableLayoutPaneldoPDF.TabIndex = 9
        '
        'LabdoPDFDescription
        '
        Me.LabdoPDFDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabdoPDFDescription.AutoSize = True
        Me.LabdoPDFDescription.Location = New System.Drawing.Point(3, 0)
        Me.LabdoPDFDescription.Name = "LabdoPDFDescription"
        Me.LabdoPDFDescription.Size = New System.Drawing.Size(373, 49)
        Me.LabdoPDFDescription.TabIndex = 3
        Me.LabdoPDFDescription.Tag = "doPDF is a free PDF printer compatible with Brisavik Life Cycle Cost calculator." & _
            " You can download and install doPDF from the following homepage:"
        Me.LabdoPDFDescription.Text = "doPDF is a free PDF printer compatible with Brisavik Life Cycle Cost calculator." & _
            " You can download and install doPDF from the following homepage:"
        Me.LabdoPDFDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabdoPDF
        '
        Me.LinkLabdoPDF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LinkLabdoPDF.AutoSize = True
        Me.LinkLabdoPDF.Location = New System.Drawing.Point(147, 59)
        Me.LinkLabdoPDF.Name = "LinkLabdoPDF"
        Me.LinkLabdoPDF.Size = New System.Drawing.Size(84, 13)
        Me.LinkLabdoPDF.TabIndex = 2
        Me.LinkLabdoPDF.TabStop = True
        Me.LinkLabdoPDF.Text = "www.dopdf.com"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.BtnOK, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BtnCancel, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 208)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(391, 27)
        Me.TableLayoutPanel2.TabIndex = 19
        '
        'BtnOK
        '
        Me.BtnOK.AutoSize = True
        Me.BtnOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnOK.Location = New System.Drawing.Point(235, 0)
        Me.BtnOK.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtnOK.MinimumSize = New System.Drawing.Size(75, 23)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 3
        Me.BtnOK.Tag = "OK"
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.AutoSize = True
        Me.BtnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(316, 0)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BtnCancel.MinimumSize = New System.Drawing.Size(75, 23)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Tag = "Cancel"
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'DialogSelectPDFPrinter
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(415, 237)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.GroupBoxdoPDF)
        Me.Controls.Add(Me.GroupBoxPDFExport)
        Me.Controls.Add(Me.LabMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogSelectPDFPrinter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select PDF printer"
        Me.GroupBoxPDFExport.ResumeLayout(False)
        Me.GroupBoxdoPDF.ResumeLayout(False)
        Me.TableLayoutPaneldoPDF.ResumeLayout(False)
        Me.TableLayoutPaneldoPDF.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabMessage As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPDFExport As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxPDFPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents LabPDFPrinter As System.Windows.Forms.Label
    Friend WithEvents GroupBoxdoPDF As System.Windows.Forms.GroupBox
    Friend WithEvents LabdoPDFDescription As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPaneldoPDF As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LinkLabdoPDF As System.Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
