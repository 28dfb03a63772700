<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOperatingHoursCalc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOperatingHoursCalc))
        Me.TextHpDay = New System.Windows.Forms.TextBox()
        Me.LabHpDay = New System.Windows.Forms.Label()
        Me.LabDayspYear = New System.Windows.Forms.Label()
        Me.TextDayspYear = New System.Windows.Forms.TextBox()
        Me.LabDayspWeek = New System.Windows.Forms.Label()
        Me.TextDayspWeek = New System.Windows.Forms.TextBox()
        Me.LabWeekspYear = New System.Windows.Forms.Label()
        Me.TextWeekspYear = New System.Windows.Forms.TextBox()
        Me.LabHpYear = New System.Windows.Forms.Label()
        Me.TextHpYear = New System.Windows.Forms.TextBox()
        Me.LabOperatingHours = New System.Windows.Forms.Label()
        Me.PictureArrowDN02 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.BtnInsertOperatingHours = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.PictureArrowDN03 = New System.Windows.Forms.PictureBox()
        Me.PictureArrowDN01 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableInsertCancel = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.PictureArrowDN02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureArrowDN03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureArrowDN01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableInsertCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextHpDay
        '
        Me.TextHpDay.Location = New System.Drawing.Point(12, 12)
        Me.TextHpDay.Name = "TextHpDay"
        Me.TextHpDay.Size = New System.Drawing.Size(100, 20)
        Me.TextHpDay.TabIndex = 0
        Me.TextHpDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabHpDay
        '
        Me.LabHpDay.AutoSize = True
        Me.LabHpDay.Location = New System.Drawing.Point(118, 15)
        Me.LabHpDay.Name = "LabHpDay"
        Me.LabHpDay.Size = New System.Drawing.Size(55, 13)
        Me.LabHpDay.TabIndex = 1
        Me.LabHpDay.Tag = "hours/day"
        Me.LabHpDay.Text = "hours/day"
        '
        'LabDayspYear
        '
        Me.LabDayspYear.AutoSize = True
        Me.LabDayspYear.Location = New System.Drawing.Point(118, 57)
        Me.LabDayspYear.Name = "LabDayspYear"
        Me.LabDayspYear.Size = New System.Drawing.Size(54, 13)
        Me.LabDayspYear.TabIndex = 3
        Me.LabDayspYear.Tag = "days/year"
        Me.LabDayspYear.Text = "days/year"
        '
        'TextDayspYear
        '
        Me.TextDayspYear.Location = New System.Drawing.Point(12, 54)
        Me.TextDayspYear.Name = "TextDayspYear"
        Me.TextDayspYear.Size = New System.Drawing.Size(100, 20)
        Me.TextDayspYear.TabIndex = 2
        Me.TextDayspYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabDayspWeek
        '
        Me.LabDayspWeek.AutoSize = True
        Me.LabDayspWeek.Location = New System.Drawing.Point(339, 57)
        Me.LabDayspWeek.Name = "LabDayspWeek"
        Me.LabDayspWeek.Size = New System.Drawing.Size(60, 13)
        Me.LabDayspWeek.TabIndex = 5
        Me.LabDayspWeek.Tag = "days/week"
        Me.LabDayspWeek.Text = "days/week"
        '
        'TextDayspWeek
        '
        Me.TextDayspWeek.Location = New System.Drawing.Point(233, 54)
        Me.TextDayspWeek.Name = "TextDayspWeek"
        Me.TextDayspWeek.Size = New System.Drawing.Size(100, 20)
        Me.TextDayspWeek.TabIndex = 4
        Me.TextDayspWeek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabWeekspYear
        '
        Me.LabWeekspYear.AutoSize = True
        Me.LabWeekspYear.Location = New System.Drawing.Point(339, 99)
        Me.LabWeekspYear.Name = "LabWeekspYear"
        Me.LabWeekspYear.Size = New System.Drawing.Size(63, 13)
        Me.LabWeekspYear.TabIndex = 7
        Me.LabWeekspYear.Tag = "weeks/year"
        Me.LabWeekspYear.Text = "weeks/year"
        '
        'TextWeekspYear
        '
        Me.TextWeekspYear.Location = New System.Drawing.Point(233, 96)
        Me.TextWeekspYear.Name = "TextWeekspYear"
        Me.TextWeekspYear.Size = New System.Drawing.Size(100, 20)
        Me.TextWeekspYear.TabIndex = 6
        Me.TextWeekspYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabHpYear
        '
        Me.LabHpYear.AutoSize = True
        Me.LabHpYear.Location = New System.Drawing.Point(339, 155)
        Me.LabHpYear.Name = "LabHpYear"
        Me.LabHpYear.Size = New System.Drawing.Size(58, 13)
        Me.LabHpYear.TabIndex = 9
        Me.LabHpYear.Tag = "hours/year"
        Me.LabHpYear.Text = "hours/year"
        '
        'TextHpYear
        '
        Me.TextHpYear.Location = New System.Drawing.Point(233, 152)
        Me.TextHpYear.Name = "TextHpYear"
        Me.TextHpYear.Size = New System.Drawing.Size(100, 20)
        Me.TextHpYear.TabIndex = 8
        Me.TextHpYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabOperatingHours
        '
        Me.LabOperatingHours.Location = New System.Drawing.Point(112, 155)
        Me.LabOperatingHours.Name = "LabOperatingHours"
        Me.LabOperatingHours.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LabOperatingHours.Size = New System.Drawing.Size(115, 13)
        Me.LabOperatingHours.TabIndex = 30
        Me.LabOperatingHours.Tag = "Operating hours"
        Me.LabOperatingHours.Text = "Operating hours"
        '
        'PictureArrowDN02
        '
        Me.PictureArrowDN02.Image = CType(resources.GetObject("PictureArrowDN02.Image"), System.Drawing.Image)
        Me.PictureArrowDN02.ImageLocation = ""
        Me.PictureArrowDN02.Location = New System.Drawing.Point(233, 75)
        Me.PictureArrowDN02.Name = "PictureArrowDN02"
        Me.PictureArrowDN02.Size = New System.Drawing.Size(100, 20)
        Me.PictureArrowDN02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureArrowDN02.TabIndex = 32
        Me.PictureArrowDN02.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImageLocation = ""
        Me.PictureBox2.Location = New System.Drawing.Point(47, 75)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(76, 97)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 35
        Me.PictureBox2.TabStop = False
        '
        'BtnInsertOperatingHours
        '
        Me.BtnInsertOperatingHours.AutoSize = True
        Me.BtnInsertOperatingHours.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnInsertOperatingHours.Enabled = False
        Me.BtnInsertOperatingHours.Location = New System.Drawing.Point(0, 0)
        Me.BtnInsertOperatingHours.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtnInsertOperatingHours.MaximumSize = New System.Drawing.Size(300, 23)
        Me.BtnInsertOperatingHours.MinimumSize = New System.Drawing.Size(180, 23)
        Me.BtnInsertOperatingHours.Name = "BtnInsertOperatingHours"
        Me.BtnInsertOperatingHours.Size = New System.Drawing.Size(180, 23)
        Me.BtnInsertOperatingHours.TabIndex = 36
        Me.BtnInsertOperatingHours.Tag = "Insert operating hours"
        Me.BtnInsertOperatingHours.Text = "Insert operating hours"
        Me.BtnInsertOperatingHours.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.AutoSize = True
        Me.BtnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(186, 0)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BtnCancel.MaximumSize = New System.Drawing.Size(251, 23)
        Me.BtnCancel.MinimumSize = New System.Drawing.Size(101, 23)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(101, 23)
        Me.BtnCancel.TabIndex = 37
        Me.BtnCancel.Tag = "Cancel"
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'PictureArrowDN03
        '
        Me.PictureArrowDN03.Image = CType(resources.GetObject("PictureArrowDN03.Image"), System.Drawing.Image)
        Me.PictureArrowDN03.ImageLocation = ""
        Me.PictureArrowDN03.Location = New System.Drawing.Point(233, 117)
        Me.PictureArrowDN03.Name = "PictureArrowDN03"
        Me.PictureArrowDN03.Size = New System.Drawing.Size(100, 34)
        Me.PictureArrowDN03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureArrowDN03.TabIndex = 33
        Me.PictureArrowDN03.TabStop = False
        '
        'PictureArrowDN01
        '
        Me.PictureArrowDN01.Image = CType(resources.GetObject("PictureArrowDN01.Image"), System.Drawing.Image)
        Me.PictureArrowDN01.ImageLocation = ""
        Me.PictureArrowDN01.Location = New System.Drawing.Point(12, 33)
        Me.PictureArrowDN01.Name = "PictureArrowDN01"
        Me.PictureArrowDN01.Size = New System.Drawing.Size(100, 20)
        Me.PictureArrowDN01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureArrowDN01.TabIndex = 31
        Me.PictureArrowDN01.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImageLocation = ""
        Me.PictureBox1.Location = New System.Drawing.Point(189, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'TableInsertCancel
        '
        Me.TableInsertCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableInsertCancel.AutoSize = True
        Me.TableInsertCancel.ColumnCount = 2
        Me.TableInsertCancel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableInsertCancel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableInsertCancel.Controls.Add(Me.BtnInsertOperatingHours, 0, 0)
        Me.TableInsertCancel.Controls.Add(Me.BtnCancel, 1, 0)
        Me.TableInsertCancel.Location = New System.Drawing.Point(154, 190)
        Me.TableInsertCancel.Name = "TableInsertCancel"
        Me.TableInsertCancel.RowCount = 1
        Me.TableInsertCancel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableInsertCancel.Size = New System.Drawing.Size(287, 23)
        Me.TableInsertCancel.TabIndex = 38
        '
        'FormOperatingHoursCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(450, 221)
        Me.Controls.Add(Me.TableInsertCancel)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureArrowDN03)
        Me.Controls.Add(Me.PictureArrowDN02)
        Me.Controls.Add(Me.PictureArrowDN01)
        Me.Controls.Add(Me.LabOperatingHours)
        Me.Controls.Add(Me.LabHpYear)
        Me.Controls.Add(Me.TextHpYear)
        Me.Controls.Add(Me.LabWeekspYear)
        Me.Controls.Add(Me.TextWeekspYear)
        Me.Controls.Add(Me.LabDayspWeek)
        Me.Controls.Add(Me.TextDayspWeek)
        Me.Controls.Add(Me.LabDayspYear)
        Me.Controls.Add(Me.TextDayspYear)
        Me.Controls.Add(Me.LabHpDay)
        Me.Controls.Add(Me.TextHpDay)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOperatingHoursCalc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Brisavik LCC - Operating hours calculator"
        CType(Me.PictureArrowDN02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureArrowDN03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureArrowDN01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableInsertCancel.ResumeLayout(False)
        Me.TableInsertCancel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextHpDay As System.Windows.Forms.TextBox
    Friend WithEvents LabHpDay As System.Windows.Forms.Label
    Friend WithEvents LabDayspYear As System.Windows.Forms.Label
    Friend WithEvents TextDayspYear As System.Windows.Forms.TextBox
    Friend WithEvents LabDayspWeek As System.Windows.Forms.Label
    Friend WithEvents TextDayspWeek As System.Windows.Forms.TextBox
    Friend WithEvents LabWeekspYear As System.Windows.Forms.Label
    Friend WithEvents TextWeekspYear As System.Windows.Forms.TextBox
    Friend WithEvents LabHpYear As System.Windows.Forms.Label
    Friend WithEvents TextHpYear As System.Windows.Forms.TextBox
    Friend WithEvents LabOperatingHours As System.Windows.Forms.Label
    Friend WithEvents PictureArrowDN02 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnInsertOperatingHours As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents PictureArrowDN03 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureArrowDN01 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableInsertCancel As System.Windows.Forms.TableLayoutPanel

End Class
