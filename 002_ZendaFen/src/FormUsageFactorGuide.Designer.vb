<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUsageFactorGuide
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUsageFactorGuide))
        Me.LabBuildning = New System.Windows.Forms.Label
        Me.GroupBoxSelectedRoom = New System.Windows.Forms.GroupBox
        Me.PictureBoxControlSystem = New System.Windows.Forms.PictureBox
        Me.LabSelectedControl = New System.Windows.Forms.Label
        Me.LabSelectedRoom = New System.Windows.Forms.Label
        Me.LabUsageFactor = New System.Windows.Forms.Label
        Me.LabUsageFactorValue = New System.Windows.Forms.Label
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.BtnUseFactor = New System.Windows.Forms.Button
        Me.LabControlSystem = New System.Windows.Forms.Label
        Me.LabRoom = New System.Windows.Forms.Label
        Me.ListBoxBuilding = New System.Windows.Forms.ListBox
        Me.ListBoxRoom = New System.Windows.Forms.ListBox
        Me.ListBoxControl = New System.Windows.Forms.ListBox
        Me.ImageListUsageImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContBuildRoom = New System.Windows.Forms.SplitContainer
        Me.TableInsertCancel = New System.Windows.Forms.TableLayoutPanel
        Me.SplitContBuildingRoomCont = New System.Windows.Forms.SplitContainer
        Me.GroupBoxSelectedRoom.SuspendLayout()
        CType(Me.PictureBoxControlSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContBuildRoom.Panel1.SuspendLayout()
        Me.SplitContBuildRoom.Panel2.SuspendLayout()
        Me.SplitContBuildRoom.SuspendLayout()
        Me.TableInsertCancel.SuspendLayout()
        Me.SplitContBuildingRoomCont.Panel1.SuspendLayout()
        Me.SplitContBuildingRoomCont.Panel2.SuspendLayout()
        Me.SplitContBuildingRoomCont.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabBuildning
        '
        Me.LabBuildning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabBuildning.AutoEllipsis = True
        Me.LabBuildning.Location = New System.Drawing.Point(-3, 3)
        Me.LabBuildning.Name = "LabBuildning"
        Me.LabBuildning.Size = New System.Drawing.Size(231, 13)
        Me.LabBuildning.TabIndex = 1
        Me.LabBuildning.Tag = "Building"
        Me.LabBuildning.Text = "Building"
        '
        'GroupBoxSelectedRoom
        '
        Me.GroupBoxSelectedRoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSelectedRoom.Controls.Add(Me.PictureBoxControlSystem)
        Me.GroupBoxSelectedRoom.Controls.Add(Me.LabSelectedControl)
        Me.GroupBoxSelectedRoom.Controls.Add(Me.LabSelectedRoom)
        Me.GroupBoxSelectedRoom.Controls.Add(Me.LabUsageFactor)
        Me.GroupBoxSelectedRoom.Controls.Add(Me.LabUsageFactorValue)
        Me.GroupBoxSelectedRoom.Location = New System.Drawing.Point(9, 236)
        Me.GroupBoxSelectedRoom.Name = "GroupBoxSelectedRoom"
        Me.GroupBoxSelectedRoom.Size = New System.Drawing.Size(526, 119)
        Me.GroupBoxSelectedRoom.TabIndex = 1
        Me.GroupBoxSelectedRoom.TabStop = False
        Me.GroupBoxSelectedRoom.Tag = "Selected room"
        Me.GroupBoxSelectedRoom.Text = "Selected room"
        '
        'PictureBoxControlSystem
        '
        Me.PictureBoxControlSystem.InitialImage = Nothing
        Me.PictureBoxControlSystem.Location = New System.Drawing.Point(9, 69)
        Me.PictureBoxControlSystem.Name = "PictureBoxControlSystem"
        Me.PictureBoxControlSystem.Size = New System.Drawing.Size(82, 41)
        Me.PictureBoxControlSystem.TabIndex = 6
        Me.PictureBoxControlSystem.TabStop = False
        '
        'LabSelectedControl
        '
        Me.LabSelectedControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabSelectedControl.Location = New System.Drawing.Point(6, 36)
        Me.LabSelectedControl.Name = "LabSelectedControl"
        Me.LabSelectedControl.Size = New System.Drawing.Size(514, 26)
        Me.LabSelectedControl.TabIndex = 5
        Me.LabSelectedControl.Tag = ""
        Me.LabSelectedControl.Text = "Control system"
        '
        'LabSelectedRoom
        '
        Me.LabSelectedRoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabSelectedRoom.AutoEllipsis = True
        Me.LabSelectedRoom.Location = New System.Drawing.Point(6, 18)
        Me.LabSelectedRoom.Name = "LabSelectedRoom"
        Me.LabSelectedRoom.Size = New System.Drawing.Size(514, 13)
        Me.LabSelectedRoom.TabIndex = 4
        Me.LabSelectedRoom.Tag = ""
        Me.LabSelectedRoom.Text = "Room"
        '
        'LabUsageFactor
        '
        Me.LabUsageFactor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabUsageFactor.Location = New System.Drawing.Point(97, 88)
        Me.LabUsageFactor.Name = "LabUsageFactor"
        Me.LabUsageFactor.Size = New System.Drawing.Size(341, 14)
        Me.LabUsageFactor.TabIndex = 2
        Me.LabUsageFactor.Tag = ""
        Me.LabUsageFactor.Text = "Usage factor:"
        Me.LabUsageFactor.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'LabUsageFactorValue
        '
        Me.LabUsageFactorValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabUsageFactorValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabUsageFactorValue.Location = New System.Drawing.Point(425, 70)
        Me.LabUsageFactorValue.Name = "LabUsageFactorValue"
        Me.LabUsageFactorValue.Size = New System.Drawing.Size(95, 32)
        Me.LabUsageFactorValue.TabIndex = 3
        Me.LabUsageFactorValue.Tag = ""
        Me.LabUsageFactorValue.Text = "100%"
        Me.LabUsageFactorValue.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ButtonCancel
        '
        Me.ButtonCancel.AutoSize = True
        Me.ButtonCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(171, 0)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ButtonCancel.MaximumSize = New System.Drawing.Size(223, 23)
        Me.ButtonCancel.MinimumSize = New System.Drawing.Size(101, 23)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(101, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Tag = "Cancel"
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'BtnUseFactor
        '
        Me.BtnUseFactor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUseFactor.AutoSize = True
        Me.BtnUseFactor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnUseFactor.Location = New System.Drawing.Point(0, 0)
        Me.BtnUseFactor.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtnUseFactor.MaximumSize = New System.Drawing.Size(308, 23)
        Me.BtnUseFactor.MinimumSize = New System.Drawing.Size(165, 23)
        Me.BtnUseFactor.Name = "BtnUseFactor"
        Me.BtnUseFactor.Size = New System.Drawing.Size(165, 23)
        Me.BtnUseFactor.TabIndex = 2
        Me.BtnUseFactor.Tag = "Insert usage factor"
        Me.BtnUseFactor.Text = "Insert usage factor"
        Me.BtnUseFactor.UseVisualStyleBackColor = True
        '
        'LabControlSystem
        '
        Me.LabControlSystem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabControlSystem.AutoEllipsis = True
        Me.LabControlSystem.Location = New System.Drawing.Point(-3, 0)
        Me.LabControlSystem.Name = "LabControlSystem"
        Me.LabControlSystem.Size = New System.Drawing.Size(529, 13)
        Me.LabControlSystem.TabIndex = 5
        Me.LabControlSystem.Tag = "Control system"
        Me.LabControlSystem.Text = "Control system"
        '
        'LabRoom
        '
        Me.LabRoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabRoom.AutoEllipsis = True
        Me.LabRoom.Location = New System.Drawing.Point(-2, 3)
        Me.LabRoom.Name = "LabRoom"
        Me.LabRoom.Size = New System.Drawing.Size(298, 13)
        Me.LabRoom.TabIndex = 4
        Me.LabRoom.Tag = "Room"
        Me.LabRoom.Text = "Room"
        '
        'ListBoxBuilding
        '
        Me.ListBoxBuilding.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxBuilding.FormattingEnabled = True
        Me.ListBoxBuilding.Location = New System.Drawing.Point(0, 19)
        Me.ListBoxBuilding.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.ListBoxBuilding.Name = "ListBoxBuilding"
        Me.ListBoxBuilding.Size = New System.Drawing.Size(228, 95)
        Me.ListBoxBuilding.Sorted = True
        Me.ListBoxBuilding.TabIndex = 0
        '
        'ListBoxRoom
        '
        Me.ListBoxRoom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxRoom.FormattingEnabled = True
        Me.ListBoxRoom.Location = New System.Drawing.Point(1, 19)
        Me.ListBoxRoom.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.ListBoxRoom.Name = "ListBoxRoom"
        Me.ListBoxRoom.Size = New System.Drawing.Size(295, 95)
        Me.ListBoxRoom.Sorted = True
        Me.ListBoxRoom.TabIndex = 1
        '
        'ListBoxControl
        '
        Me.ListBoxControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxControl.FormattingEnabled = True
        Me.ListBoxControl.Location = New System.Drawing.Point(0, 16)
        Me.ListBoxControl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBoxControl.Name = "ListBoxControl"
        Me.ListBoxControl.Size = New System.Drawing.Size(526, 82)
        Me.ListBoxControl.Sorted = True
        Me.ListBoxControl.TabIndex = 2
        '
        'ImageListUsageImages
        '
        Me.ImageListUsageImages.ImageStream = CType(resources.GetObject("ImageListUsageImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListUsageImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListUsageImages.Images.SetKeyName(0, "manual.png")
        Me.ImageListUsageImages.Images.SetKeyName(1, "daylight_presence.png")
        Me.ImageListUsageImages.Images.SetKeyName(2, "daylight_absence.png")
        Me.ImageListUsageImages.Images.SetKeyName(3, "daylight_manual.png")
        Me.ImageListUsageImages.Images.SetKeyName(4, "usage_none.png")
        Me.ImageListUsageImages.Images.SetKeyName(5, "central_switch_timer.png")
        Me.ImageListUsageImages.Images.SetKeyName(6, "absence.png")
        Me.ImageListUsageImages.Images.SetKeyName(7, "presence.png")
        '
        'SplitContBuildRoom
        '
        Me.SplitContBuildRoom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContBuildRoom.Location = New System.Drawing.Point(0, 3)
        Me.SplitContBuildRoom.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.SplitContBuildRoom.Name = "SplitContBuildRoom"
        '
        'SplitContBuildRoom.Panel1
        '
        Me.SplitContBuildRoom.Panel1.AccessibleName = ""
        Me.SplitContBuildRoom.Panel1.Controls.Add(Me.LabBuildning)
        Me.SplitContBuildRoom.Panel1.Controls.Add(Me.ListBoxBuilding)
        '
        'SplitContBuildRoom.Panel2
        '
        Me.SplitContBuildRoom.Panel2.Controls.Add(Me.LabRoom)
        Me.SplitContBuildRoom.Panel2.Controls.Add(Me.ListBoxRoom)
        Me.SplitContBuildRoom.Size = New System.Drawing.Size(526, 120)
        Me.SplitContBuildRoom.SplitterDistance = 229
        Me.SplitContBuildRoom.SplitterWidth = 1
        Me.SplitContBuildRoom.TabIndex = 7
        Me.SplitContBuildRoom.TabStop = False
        '
        'TableInsertCancel
        '
        Me.TableInsertCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableInsertCancel.AutoSize = True
        Me.TableInsertCancel.ColumnCount = 2
        Me.TableInsertCancel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableInsertCancel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableInsertCancel.Controls.Add(Me.ButtonCancel, 1, 0)
        Me.TableInsertCancel.Controls.Add(Me.BtnUseFactor, 0, 0)
        Me.TableInsertCancel.Location = New System.Drawing.Point(263, 361)
        Me.TableInsertCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.TableInsertCancel.Name = "TableInsertCancel"
        Me.TableInsertCancel.RowCount = 1
        Me.TableInsertCancel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableInsertCancel.Size = New System.Drawing.Size(272, 24)
        Me.TableInsertCancel.TabIndex = 7
        '
        'SplitContBuildingRoomCont
        '
        Me.SplitContBuildingRoomCont.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContBuildingRoomCont.Location = New System.Drawing.Point(9, 7)
        Me.SplitContBuildingRoomCont.Name = "SplitContBuildingRoomCont"
        Me.SplitContBuildingRoomCont.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContBuildingRoomCont.Panel1
        '
        Me.SplitContBuildingRoomCont.Panel1.Controls.Add(Me.SplitContBuildRoom)
        Me.SplitContBuildingRoomCont.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'SplitContBuildingRoomCont.Panel2
        '
        Me.SplitContBuildingRoomCont.Panel2.Controls.Add(Me.LabControlSystem)
        Me.SplitContBuildingRoomCont.Panel2.Controls.Add(Me.ListBoxControl)
        Me.SplitContBuildingRoomCont.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContBuildingRoomCont.Size = New System.Drawing.Size(526, 223)
        Me.SplitContBuildingRoomCont.SplitterDistance = 119
        Me.SplitContBuildingRoomCont.TabIndex = 0
        Me.SplitContBuildingRoomCont.TabStop = False
        '
        'FormUsageFactorGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(543, 394)
        Me.Controls.Add(Me.SplitContBuildingRoomCont)
        Me.Controls.Add(Me.TableInsertCancel)
        Me.Controls.Add(Me.GroupBoxSelectedRoom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(403, 378)
        Me.Name = "FormUsageFactorGuide"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Brisavik LCC - Usage factor guide"
        Me.Text = "Brisavik LCC - Usage factor guide"
        Me.GroupBoxSelectedRoom.ResumeLayout(False)
        CType(Me.PictureBoxControlSystem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContBuildRoom.Panel1.ResumeLayout(False)
        Me.SplitContBuildRoom.Panel2.ResumeLayout(False)
        Me.SplitContBuildRoom.ResumeLayout(False)
        Me.TableInsertCancel.ResumeLayout(False)
        Me.TableInsertCancel.PerformLayout()
        Me.SplitContBuildingRoomCont.Panel1.ResumeLayout(False)
        Me.SplitContBuildingRoomCont.Panel2.ResumeLayout(False)
        Me.SplitContBuildingRoomCont.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabBuildning As System.Windows.Forms.Label
    Friend WithEvents LabControlSystem As System.Windows.Forms.Label
    Friend WithEvents LabRoom As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents BtnUseFactor As System.Windows.Forms.Button
    Friend WithEvents ListBoxBuilding As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxRoom As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxControl As System.Windows.Forms.ListBox
    Friend WithEvents LabUsageFactor As System.Windows.Forms.Label
    Friend WithEvents LabUsageFactorValue As System.Windows.Forms.Label
    Friend WithEvents GroupBoxSelectedRoom As System.Windows.Forms.GroupBox
    Friend WithEvents LabSelectedControl As System.Windows.Forms.Label
    Friend WithEvents LabSelectedRoom As System.Windows.Forms.Label
    Friend WithEvents PictureBoxControlSystem As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListUsageImages As System.Windows.Forms.ImageList
    Friend WithEvents SplitContBuildRoom As System.Windows.Forms.SplitContainer
    Friend WithEvents TableInsertCancel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContBuildingRoomCont As System.Windows.Forms.SplitContainer
End Class
