<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLightSourceGuide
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormLightSourceGuide))
        Me.ListBoxType = New System.Windows.Forms.ListBox
        Me.ListBoxWattage = New System.Windows.Forms.ListBox
        Me.ListBoxNoOfLamps = New System.Windows.Forms.ListBox
        Me.ListBoxBallast = New System.Windows.Forms.ListBox
        Me.BtnInsert = New System.Windows.Forms.Button
        Me.RadioBtnILCOS = New System.Windows.Forms.RadioButton
        Me.RadioBtnZvei = New System.Windows.Forms.RadioButton
        Me.LabType = New System.Windows.Forms.Label
        Me.LabNoOfLamps = New System.Windows.Forms.Label
        Me.LabWattage = New System.Windows.Forms.Label
        Me.LabBallast = New System.Windows.Forms.Label
        Me.GroupBoxSelectedLamp = New System.Windows.Forms.GroupBox
        Me.LabSlNoLampWattage = New System.Windows.Forms.Label
        Me.LabSlSystemEffect = New System.Windows.Forms.Label
        Me.LabSlBallast = New System.Windows.Forms.Label
        Me.LabSlLightSourceTime = New System.Windows.Forms.Label
        Me.LabSlIlcos = New System.Windows.Forms.Label
        Me.LabSlZvei = New System.Windows.Forms.Label
        Me.LabSlType = New System.Windows.Forms.Label
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.TableInsertCancel = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBoxSelectedLamp.SuspendLayout()
        Me.TableInsertCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxType
        '
        Me.ListBoxType.FormattingEnabled = True
        Me.ListBoxType.Location = New System.Drawing.Point(12, 56)
        Me.ListBoxType.Name = "ListBoxType"
        Me.ListBoxType.Size = New System.Drawing.Size(143, 186)
        Me.ListBoxType.Sorted = True
        Me.ListBoxType.TabIndex = 3
        '
        'ListBoxWattage
        '
        Me.ListBoxWattage.FormattingEnabled = True
        Me.ListBoxWattage.Location = New System.Drawing.Point(310, 56)
        Me.ListBoxWattage.Name = "ListBoxWattage"
        Me.ListBoxWattage.Size = New System.Drawing.Size(143, 186)
        Me.ListBoxWattage.Sorted = True
        Me.ListBoxWattage.TabIndex = 5
        '
        'ListBoxNoOfLamps
        '
        Me.ListBoxNoOfLamps.FormattingEnabled = True
        Me.ListBoxNoOfLamps.Location = New System.Drawing.Point(161, 56)
        Me.ListBoxNoOfLamps.Name = "ListBoxNoOfLamps"
        Me.ListBoxNoOfLamps.Size = New System.Drawing.Size(143, 186)
        Me.ListBoxNoOfLamps.Sorted = True
        Me.ListBoxNoOfLamps.TabIndex = 4
        '
        'ListBoxBallast
        '
        Me.ListBoxBallast.FormattingEnabled = True
        Me.ListBoxBallast.Location = New System.Drawing.Point(459, 56)
        Me.ListBoxBallast.Name = "ListBoxBallast"
        Me.ListBoxBallast.Size = New System.Drawing.Size(143, 186)
        Me.ListBoxBallast.Sorted = True
        Me.ListBoxBallast.TabIndex = 6
        '
        'BtnInsert
        '
        Me.BtnInsert.AutoSize = True
        Me.BtnInsert.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnInsert.Enabled = False
        Me.BtnInsert.Location = New System.Drawing.Point(0, 0)
        Me.BtnInsert.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtnInsert.MaximumSize = New System.Drawing.Size(280, 23)
        Me.BtnInsert.MinimumSize = New System.Drawing.Size(180, 23)
        Me.BtnInsert.Name = "BtnInsert"
        Me.BtnInsert.Size = New System.Drawing.Size(180, 23)
        Me.BtnInsert.TabIndex = 7
        Me.BtnInsert.Tag = "Insert light source"
        Me.BtnInsert.Text = "Insert light source"
        Me.BtnInsert.UseVisualStyleBackColor = True
        '
        'RadioBtnILCOS
        '
        Me.RadioBtnILCOS.AutoSize = True
        Me.RadioBtnILCOS.Location = New System.Drawing.Point(12, 33)
        Me.RadioBtnILCOS.Name = "RadioBtnILCOS"
        Me.RadioBtnILCOS.Size = New System.Drawing.Size(56, 17)
        Me.RadioBtnILCOS.TabIndex = 1
        Me.RadioBtnILCOS.Text = "ILCOS"
        Me.RadioBtnILCOS.UseVisualStyleBackColor = True
        '
        'RadioBtnZvei
        '
        Me.RadioBtnZvei.AutoSize = True
        Me.RadioBtnZvei.Location = New System.Drawing.Point(74, 33)
        Me.RadioBtnZvei.Name = "RadioBtnZvei"
        Me.RadioBtnZvei.Size = New System.Drawing.Size(49, 17)
        Me.RadioBtnZvei.TabIndex = 2
        Me.RadioBtnZvei.Text = "ZVEI"
        Me.RadioBtnZvei.UseVisualStyleBackColor = True
        '
        'LabType
        '
        Me.LabType.AutoSize = True
        Me.LabType.Location = New System.Drawing.Point(9, 17)
        Me.LabType.Name = "LabType"
        Me.LabType.Size = New System.Drawing.Size(31, 13)
        Me.LabType.TabIndex = 7
        Me.LabType.Tag = "Type"
        Me.LabType.Text = "Type"
        '
        'LabNoOfLamps
        '
        Me.LabNoOfLamps.AutoEllipsis = True
        Me.LabNoOfLamps.Location = New System.Drawing.Point(158, 27)
        Me.LabNoOfLamps.Name = "LabNoOfLamps"
        Me.LabNoOfLamps.Size = New System.Drawing.Size(146, 26)
        Me.LabNoOfLamps.TabIndex = 8
        Me.LabNoOfLamps.Tag = "No. of light sources"
        Me.LabNoOfLamps.Text = "No. of light sources"
        Me.LabNoOfLamps.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabWattage
        '
        Me.LabWattage.AutoEllipsis = True
        Me.LabWattage.Location = New System.Drawing.Point(307, 27)
        Me.LabWattage.Name = "LabWattage"
        Me.LabWattage.Size = New System.Drawing.Size(146, 26)
        Me.LabWattage.TabIndex = 9
        Me.LabWattage.Tag = "Wattage"
        Me.LabWattage.Text = "Wattage"
        Me.LabWattage.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabBallast
        '
        Me.LabBallast.AutoEllipsis = True
        Me.LabBallast.Location = New System.Drawing.Point(456, 27)
        Me.LabBallast.Name = "LabBallast"
        Me.LabBallast.Size = New System.Drawing.Size(146, 26)
        Me.LabBallast.TabIndex = 10
        Me.LabBallast.Tag = "Ballast"
        Me.LabBallast.Text = "Ballast"
        Me.LabBallast.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBoxSelectedLamp
        '
        Me.GroupBoxSelectedLamp.Controls.Add(Me.LabSlNoLampWattage)
        Me.GroupBoxSelectedLamp.Controls.Add(Me.LabSlSystemEffect)
        Me.GroupBoxSelectedLamp.Controls.Add(Me.LabSlBallast)
        Me.GroupBoxSelectedLamp.Controls.Add(Me.LabSlLightSourceTime)
        Me.GroupBoxSelectedLamp.Controls.Add(Me.LabSlIlcos)
        Me.GroupBoxSelectedLamp.Controls.Add(Me.LabSlZvei)
        Me.GroupBoxSelectedLamp.Controls.Add(Me.LabSlType)
        Me.GroupBoxSelectedLamp.Location = New System.Drawing.Point(12, 248)
        Me.GroupBoxSelectedLamp.Name = "GroupBoxSelectedLamp"
        Me.GroupBoxSelectedLamp.Size = New System.Drawing.Size(590, 71)
        Me.GroupBoxSelectedLamp.TabIndex = 11
        Me.GroupBoxSelectedLamp.TabStop = False
        Me.GroupBoxSelectedLamp.Tag = "Selected light sources"
        Me.GroupBoxSelectedLamp.Text = "Selected light sources"
        '
        'LabSlNoLampWattage
        '
        Me.LabSlNoLampWattage.AutoEllipsis = True
        Me.LabSlNoLampWattage.Location = New System.Drawing.Point(146, 16)
        Me.LabSlNoLampWattage.Name = "LabSlNoLampWattage"
        Me.LabSlNoLampWattage.Size = New System.Drawing.Size(146, 13)
        Me.LabSlNoLampWattage.TabIndex = 14
        '
        'LabSlSystemEffect
        '
        Me.LabSlSystemEffect.AutoEllipsis = True
        Me.LabSlSystemEffect.Location = New System.Drawing.Point(295, 21)
        Me.LabSlSystemEffect.Name = "LabSlSystemEffect"
        Me.LabSlSystemEffect.Size = New System.Drawing.Size(289, 26)
        Me.LabSlSystemEffect.TabIndex = 13
        Me.LabSlSystemEffect.Text = "Total load (light source incl. ballast)/lum.:"
        Me.LabSlSystemEffect.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabSlBallast
        '
        Me.LabSlBallast.AutoEllipsis = True
        Me.LabSlBallast.Location = New System.Drawing.Point(146, 33)
        Me.LabSlBallast.Name = "LabSlBallast"
        Me.LabSlBallast.Size = New System.Drawing.Size(146, 26)
        Me.LabSlBallast.TabIndex = 12
        Me.LabSlBallast.Text = "Ballast:"
        '
        'LabSlLightSourceTime
        '
        Me.LabSlLightSourceTime.AutoEllipsis = True
        Me.LabSlLightSourceTime.Location = New System.Drawing.Point(295, 50)
        Me.LabSlLightSourceTime.Name = "LabSlLightSourceTime"
        Me.LabSlLightSourceTime.Size = New System.Drawing.Size(289, 13)
        Me.LabSlLightSourceTime.TabIndex = 11
        Me.LabSlLightSourceTime.Text = "Light source life time:"
        '
        'LabSlIlcos
        '
        Me.LabSlIlcos.AutoSize = True
        Me.LabSlIlcos.Location = New System.Drawing.Point(6, 50)
        Me.LabSlIlcos.Name = "LabSlIlcos"
        Me.LabSlIlcos.Size = New System.Drawing.Size(41, 13)
        Me.LabSlIlcos.TabIndex = 10
        Me.LabSlIlcos.Text = "ILCOS:"
        '
        'LabSlZvei
        '
        Me.LabSlZvei.AutoSize = True
        Me.LabSlZvei.Location = New System.Drawing.Point(6, 33)
        Me.LabSlZvei.Name = "LabSlZvei"
        Me.LabSlZvei.Size = New System.Drawing.Size(34, 13)
        Me.LabSlZvei.TabIndex = 9
        Me.LabSlZvei.Text = "ZVEI:"
        '
        'LabSlType
        '
        Me.LabSlType.AutoSize = True
        Me.LabSlType.Location = New System.Drawing.Point(6, 16)
        Me.LabSlType.Name = "LabSlType"
        Me.LabSlType.Size = New System.Drawing.Size(31, 13)
        Me.LabSlType.TabIndex = 8
        Me.LabSlType.Tag = "Type"
        Me.LabSlType.Text = "Type"
        '
        'BtnCancel
        '
        Me.BtnCancel.AutoSize = True
        Me.BtnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnCancel.Location = New System.Drawing.Point(186, 0)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BtnCancel.MaximumSize = New System.Drawing.Size(251, 23)
        Me.BtnCancel.MinimumSize = New System.Drawing.Size(101, 23)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(101, 23)
        Me.BtnCancel.TabIndex = 8
        Me.BtnCancel.Tag = "Cancel"
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'TableInsertCancel
        '
        Me.TableInsertCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableInsertCancel.AutoSize = True
        Me.TableInsertCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableInsertCancel.ColumnCount = 2
        Me.TableInsertCancel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableInsertCancel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableInsertCancel.Controls.Add(Me.BtnInsert, 0, 0)
        Me.TableInsertCancel.Controls.Add(Me.BtnCancel, 1, 0)
        Me.TableInsertCancel.Location = New System.Drawing.Point(315, 323)
        Me.TableInsertCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.TableInsertCancel.Name = "TableInsertCancel"
        Me.TableInsertCancel.RowCount = 1
        Me.TableInsertCancel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableInsertCancel.Size = New System.Drawing.Size(287, 23)
        Me.TableInsertCancel.TabIndex = 15
        '
        'FormLightSourceGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 355)
        Me.Controls.Add(Me.TableInsertCancel)
        Me.Controls.Add(Me.GroupBoxSelectedLamp)
        Me.Controls.Add(Me.LabBallast)
        Me.Controls.Add(Me.LabWattage)
        Me.Controls.Add(Me.LabNoOfLamps)
        Me.Controls.Add(Me.LabType)
        Me.Controls.Add(Me.RadioBtnZvei)
        Me.Controls.Add(Me.RadioBtnILCOS)
        Me.Controls.Add(Me.ListBoxBallast)
        Me.Controls.Add(Me.ListBoxNoOfLamps)
        Me.Controls.Add(Me.ListBoxWattage)
        Me.Controls.Add(Me.ListBoxType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLightSourceGuide"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Brisavik LCC - Light source guide"
        Me.Text = "Brisavik LCC - Light source guide"
        Me.GroupBoxSelectedLamp.ResumeLayout(False)
        Me.GroupBoxSelectedLamp.PerformLayout()
        Me.TableInsertCancel.ResumeLayout(False)
        Me.TableInsertCancel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBoxType As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxWattage As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxNoOfLamps As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxBallast As System.Windows.Forms.ListBox
    Friend WithEvents BtnInsert As System.Windows.Forms.Button
    Friend WithEvents RadioBtnILCOS As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnZvei As System.Windows.Forms.RadioButton
    Friend WithEvents LabType As System.Windows.Forms.Label
    Friend WithEvents LabNoOfLamps As System.Windows.Forms.Label
    Friend WithEvents LabWattage As System.Windows.Forms.Label
    Friend WithEvents LabBallast As System.Windows.Forms.Label
    Friend WithEvents GroupBoxSelectedLamp As System.Windows.Forms.GroupBox
    Friend WithEvents LabSlIlcos As System.Windows.Forms.Label
    Friend WithEvents LabSlZvei As System.Windows.Forms.Label
    Friend WithEvents LabSlType As System.Windows.Forms.Label
    Friend WithEvents LabSlBallast As System.Windows.Forms.Label
    Friend WithEvents LabSlLightSourceTime As System.Windows.Forms.Label
    Friend WithEvents LabSlSystemEffect As System.Windows.Forms.Label
    Friend WithEvents LabSlNoLampWattage As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents TableInsertCancel As System.Windows.Forms.TableLayoutPanel
End Class
