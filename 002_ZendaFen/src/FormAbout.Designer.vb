<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAbout))
        Me.LabProduct = New System.Windows.Forms.Label
        Me.BtnOK = New System.Windows.Forms.Button
        Me.LabFileVersion = New System.Windows.Forms.Label
        Me.LinkBrisavik = New System.Windows.Forms.LinkLabel
        Me.LabReleaseDate = New System.Windows.Forms.Label
        Me.TextDescription = New System.Windows.Forms.TextBox
        Me.TableMain = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableMain.SuspendLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabProduct
        '
        Me.LabProduct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabProduct.AutoEllipsis = True
        Me.LabProduct.Location = New System.Drawing.Point(1, 0)
        Me.LabProduct.Name = "LabProduct"
        Me.LabProduct.Size = New System.Drawing.Size(510, 13)
        Me.LabProduct.TabIndex = 0
        Me.LabProduct.Text = "LCC"
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnOK.Location = New System.Drawing.Point(218, 359)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 23)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Tag = "OK"
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'LabFileVersion
        '
        Me.LabFileVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabFileVersion.Location = New System.Drawing.Point(1, 17)
        Me.LabFileVersion.Name = "LabFileVersion"
        Me.LabFileVersion.Size = New System.Drawing.Size(510, 13)
        Me.LabFileVersion.TabIndex = 2
        Me.LabFileVersion.Tag = ""
        Me.LabFileVersion.Text = "File version:"
        '
        'LinkBrisavik
        '
        Me.LinkBrisavik.AutoSize = True
        Me.LinkBrisavik.Location = New System.Drawing.Point(1, 51)
        Me.LinkBrisavik.Name = "LinkBrisavik"
        Me.LinkBrisavik.Size = New System.Drawing.Size(98, 13)
        Me.LinkBrisavik.TabIndex = 4
        Me.LinkBrisavik.TabStop = True
        Me.LinkBrisavik.Text = "www.brisavik.example"
        '
        'LabReleaseDate
        '
        Me.LabReleaseDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabReleaseDate.AutoEllipsis = True
        Me.LabReleaseDate.Location = New System.Drawing.Point(1, 34)
        Me.LabReleaseDate.Name = "LabReleaseDate"
        Me.LabReleaseDate.Size = New System.Drawing.Size(510, 13)
        Me.LabReleaseDate.TabIndex = 5
        Me.LabReleaseDate.Tag = ""
        Me.LabReleaseDate.Text = "Release date:"
        '
        'TextDescription
        '
        Me.TextDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextDescription.Location = New System.Drawing.Point(3, 163)
        Me.TextDescription.Margin = New System.Windows.Forms.Padding(3, 10, 3, 6)
        Me.TextDescription.Multiline = True
        Me.TextDescription.Name = "TextDescription"
        Me.TextDescription.ReadOnly = True
        Me.TextDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextDescription.Size = New System.Drawing.Size(511, 184)
        Me.TextDescription.TabIndex = 6
        '
        'TableMain
        '
        Me.TableMain.AutoSize = True
        Me.TableMain.ColumnCount = 1
        Me.TableMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableMain.Controls.Add(Me.PictureBoxLogo, 0, 0)
        Me.TableMain.Controls.Add(Me.Panel1, 0, 1)
        Me.TableMain.Controls.Add(Me.TextDescription, 0, 2)
        Me.TableMain.Controls.Add(Me.BtnOK, 0, 4)
        Me.TableMain.Location = New System.Drawing.Point(2, 2)
        Me.TableMain.Name = "TableMain"
        Me.TableMain.RowCount = 5
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableMain.Size = New System.Drawing.Size(517, 389)
        Me.TableMain.TabIndex = 8
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBoxLogo.Image = My.Resources.Resources.brisavik
        Me.PictureBoxLogo.Location = New System.Drawing.Point(148, 28)
        Me.PictureBoxLogo.Margin = New System.Windows.Forms.Padding(10, 28, 10, 28)
        Me.PictureBoxLogo.MinimumSize = New System.Drawing.Size(10, 10)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(220, 27)
        Me.PictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxLogo.TabIndex = 9
        Me.PictureBoxLogo.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.LabProduct)
        Me.Panel1.Controls.Add(Me.LabFileVersion)
        Me.Panel1.Controls.Add(Me.LabReleaseDate)
        Me.Panel1.Controls.Add(Me.LinkBrisavik)
        Me.Panel1.Location = New System.Drawing.Point(3, 86)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(511, 64)
        Me.Panel1.TabIndex = 4
        '
        'FormAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(757, 575)
        Me.Controls.Add(Me.TableMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ZendaFen - About"
        Me.TableMain.ResumeLayout(False)
        Me.TableMain.PerformLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabProduct As System.Windows.Forms.Label
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents LabFileVersion As System.Windows.Forms.Label
    Friend WithEvents LinkBrisavik As System.Windows.Forms.LinkLabel
    Friend WithEvents LabReleaseDate As System.Windows.Forms.Label
    Friend WithEvents TextDescription As System.Windows.Forms.TextBox
    Friend WithEvents TableMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxLogo As System.Windows.Forms.PictureBox
End Class
