Partial Class FormOutput
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOutput))
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.TabPagesSelection = New System.Windows.Forms.TabControl()
        Me.TabPagesToOutput = New System.Windows.Forms.TabPage()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.GroupBoxManagePages = New System.Windows.Forms.GroupBox()
        Me.BtnRemoveOutputPage = New System.Windows.Forms.Button()
        Me.BtnPageMoveDown = New System.Windows.Forms.Button()
        Me.BtnPageMoveUp = New System.Windows.Forms.Button()
        Me.GroupBoxOutputPages = New System.Windows.Forms.GroupBox()
        Me.BtnShowAllPages = New System.Windows.Forms.Button()
        Me.BtnCreatePDF = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.TreePages = New System.Windows.Forms.TreeView()
        Me.ImageListPageTreeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.TabSelectPages = New System.Windows.Forms.TabPage()
        Me.BtnRemoveAllPages = New System.Windows.Forms.Button()
        Me.BtnAddAllPages = New System.Windows.Forms.Button()
        Me.TreeAllPages = New System.Windows.Forms.TreeView()
        Me.BtnRemovePage = New System.Windows.Forms.Button()
        Me.BtnAddPage = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboOutputPresets = New System.Windows.Forms.ComboBox()
        Me.LabOutputPresets = New System.Windows.Forms.Label()
        Me.BtnPageSetup = New System.Windows.Forms.Button()
        Me.TableLayoutPanelZoom = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxZoom = New System.Windows.Forms.ComboBox()
        Me.LabZoom = New System.Windows.Forms.Label()
        Me.PrintPreviewOutput = New System.Windows.Forms.PrintPreviewControl()
        Me.OutputDoc = New System.Drawing.Printing.PrintDocument()
        Me.ImageListCostDiagrams = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.ContextMenuOutputPage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemovePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreatePDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        Me.TabPagesSelection.SuspendLayout()
        Me.TabPagesToOutput.SuspendLayout()
        Me.GroupBoxManagePages.SuspendLayout()
        Me.GroupBoxOutputPages.SuspendLayout()
        Me.TabSelectPages.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanelZoom.SuspendLayout()
        Me.ContextMenuOutputPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainerMain
        '
        Me.SplitContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerMain.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerMain.Name = "SplitContainerMain"
        '
        'SplitContainerMain.Panel1
        '
        Me.SplitContainerMain.Panel1.Controls.Add(Me.TabPagesSelection)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.Controls.Add(Me.BtnPageSetup)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.TableLayoutPanelZoom)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.PrintPreviewOutput)
        Me.SplitContainerMain.Size = New System.Drawing.Size(714, 574)
        Me.SplitContainerMain.SplitterDistance = 201
        Me.SplitContainerMain.TabIndex = 0
        '
        'TabPagesSelection
        '
        Me.TabPagesSelection.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabPagesSelection.Controls.Add(Me.TabPagesToOutput)
        Me.TabPagesSelection.Controls.Add(Me.TabSelectPages)
        Me.TabPagesSelection.Location = New System.Drawing.Point(3, 30)
        Me.TabPagesSelection.Name = "TabPagesSelection"
        Me.TabPagesSelection.SelectedIndex = 0
        Me.TabPagesSelection.Size = New System.Drawing.Size(199, 541)
        Me.TabPagesSelection.TabIndex = 1
        '
        'TabPagesToOutput
        '
        Me.TabPagesToOutput.Controls.Add(Me.BtnClose)
        Me.TabPagesToOutput.Controls.Add(Me.GroupBoxManagePages)
        Me.TabPagesToOutput.Controls.Add(Me.GroupBoxOutputPages)
        Me.TabPagesToOutput.Controls.Add(Me.TreePages)
        Me.TabPagesToOutput.Location = New System.Drawing.Point(4, 22)
        Me.TabPagesToOutput.Name = "TabPagesToOutput"
        Me.TabPagesToOutput.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagesToOutput.Size = New System.Drawing.Size(191, 515)
        Me.TabPagesToOutput.TabIndex = 0
        Me.TabPagesToOutput.Tag = "Pages to output"
        Me.TabPagesToOutput.Text = "Pages to output"
        Me.TabPagesToOutput.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.AutoEllipsis = True
        Me.BtnClose.Location = New System.Drawing.Point(12, 486)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(167, 23)
        Me.BtnClose.TabIndex = 4
        Me.BtnClose.Tag = "Close output"
        Me.BtnClose.Text = "Close output"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'GroupBoxManagePages
        '
        Me.GroupBoxManagePages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxManagePages.Controls.Add(Me.BtnRemoveOutputPage)
        Me.GroupBoxManagePages.Controls.Add(Me.BtnPageMoveDown)
        Me.GroupBoxManagePages.Controls.Add(Me.BtnPageMoveUp)
        Me.GroupBoxManagePages.Location = New System.Drawing.Point(6, 260)
        Me.GroupBoxManagePages.Name = "GroupBoxManagePages"
        Me.GroupBoxManagePages.Size = New System.Drawing.Size(179, 109)
        Me.GroupBoxManagePages.TabIndex = 1
        Me.GroupBoxManagePages.TabStop = False
        Me.GroupBoxManagePages.Tag = "Manage pages"
        Me.GroupBoxManagePages.Text = "Manage pages"
        '
        'BtnRemoveOutputPage
        '
        Me.BtnRemoveOutputPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRemoveOutputPage.AutoEllipsis = True
        Me.BtnRemoveOutputPage.Location = New System.Drawing.Point(6, 77)
        Me.BtnRemoveOutputPage.Name = "BtnRemoveOutputPage"
        Me.BtnRemoveOutputPage.Size = New System.Drawing.Size(167, 23)
        Me.BtnRemoveOutputPage.TabIndex = 3
        Me.BtnRemoveOutputPage.Tag = "Remove selected page"
        Me.BtnRemoveOutputPage.Text = "Remove selected page"
        Me.BtnRemoveOutputPage.UseVisualStyleBackColor = True
        '
        'BtnPageMoveDown
        '
        Me.BtnPageMoveDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPageMoveDown.AutoEllipsis = True
        Me.BtnPageMoveDown.Location = New System.Drawing.Point(6, 48)
        Me.BtnPageMoveDown.Name = "BtnPageMoveDown"
        Me.BtnPageMoveDown.Size = New System.Drawing.Size(167, 23)
        Me.BtnPageMoveDown.TabIndex = 2
        Me.BtnPageMoveDown.Tag = "Move down"
        Me.BtnPageMoveDown.Text = "Move down"
        Me.BtnPageMoveDown.UseVisualStyleBackColor = True
        '
        'BtnPageMoveUp
        '
        Me.BtnPageMoveUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPageMoveUp.AutoEllipsis = True
        Me.BtnPageMoveUp.Location = New System.Drawing.Point(6, 19)
        Me.BtnPageMoveUp.Name = "BtnPageMoveUp"
        Me.BtnPageMoveUp.Size = New System.Drawing.Size(167, 23)
        Me.BtnPageMoveUp.TabIndex = 1
        Me.BtnPageMoveUp.Tag = "Move up"
        Me.BtnPageMoveUp.Text = "Move up"
        Me.BtnPageMoveUp.UseVisualStyleBackColor = True
        '
        'GroupBoxOutputPages
        '
        Me.GroupBoxOutputPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxOutputPages.Controls.Add(Me.BtnShowAllPages)
        Me.GroupBoxOutputPages.Controls.Add(Me.BtnCreatePDF)
        Me.GroupBoxOutputPages.Controls.Add(Me.BtnPrint)
        Me.GroupBoxOutputPages.Location = New System.Drawing.Point(6, 375)
        Me.GroupBoxOutputPages.Name = "GroupBoxOutputPages"
        Me.GroupBoxOutputPages.Size = New System.Drawing.Size(179, 105)
        Me.GroupBoxOutputPages.TabIndex = 2
        Me.GroupBoxOutputPages.TabStop = False
        Me.GroupBoxOutputPages.Tag = "Pages"
        Me.GroupBoxOutputPages.Text = "Pages"
        '
        'BtnShowAllPages
        '
        Me.BtnShowAllPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnShowAllPages.AutoEllipsis = True
        Me.BtnShowAllPages.Location = New System.Drawing.Point(6, 18)
        Me.BtnShowAllPages.Name = "BtnShowAllPages"
        Me.BtnShowAllPages.Size = New System.Drawing.Size(167, 23)
        Me.BtnShowAllPages.TabIndex = 1
        Me.BtnShowAllPages.Tag = "Show all pages"
        Me.BtnShowAllPages.Text = "Show all pages"
        Me.BtnShowAllPages.UseVisualStyleBackColor = True
        '
        'BtnCreatePDF
        '
        Me.BtnCreatePDF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCreatePDF.AutoEllipsis = True
        Me.BtnCreatePDF.Location = New System.Drawing.Point(6, 76)
        Me.BtnCreatePDF.Name = "BtnCreatePDF"
        Me.BtnCreatePDF.Size = New System.Drawing.Size(167, 23)
        Me.BtnCreatePDF.TabIndex = 3
        Me.BtnCreatePDF.Tag = "Create PDF"
        Me.BtnCreatePDF.Text = "Create PDF"
        Me.BtnCreatePDF.UseVisualStyleBackColor = True
        '
        'BtnPrint
        '
        Me.BtnPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrint.AutoEllipsis = True
        Me.BtnPrint.Location = New System.Drawing.Point(6, 47)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(167, 23)
        Me.BtnPrint.TabIndex = 2
        Me.BtnPrint.Tag = "Print"
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'TreePages
        '
        Me.TreePages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreePages.HideSelection = False
        Me.TreePages.ImageIndex = 0
        Me.TreePages.ImageList = Me.ImageListPageTreeIcons
        Me.TreePages.Location = New System.Drawing.Point(6, 6)
        Me.TreePages.Name = "TreePages"
        Me.TreePages.SelectedImageIndex = 0
        Me.TreePages.ShowLines = False
        Me.TreePages.ShowRootLines = False
        Me.TreePages.Size = New System.Drawing.Size(179, 248)
        Me.TreePages.TabIndex = 0
        '
        'ImageListPageTreeIcons
        '
        Me.ImageListPageTreeIcons.ImageStream = CType(resources.GetObject("ImageListPageTreeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListPageTreeIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListPageTreeIcons.Images.SetKeyName(0, "page.png")
        Me.ImageListPageTreeIcons.Images.SetKeyName(1, "page-active.png")
        Me.ImageListPageTreeIcons.Images.SetKeyName(2, "page-inactive.png")
        Me.ImageListPageTreeIcons.Images.SetKeyName(3, "solution.png")
        Me.ImageListPageTreeIcons.Images.SetKeyName(4, "luminaire.png")
        '
        'TabSelectPages
        '
        Me.TabSelectPages.Controls.Add(Me.BtnRemoveAllPages)
        Me.TabSelectPages.Controls.Add(Me.BtnAddAllPages)
        Me.TabSelectPages.Controls.Add(Me.TreeAllPages)
        Me.TabSelectPages.Controls.Add(Me.BtnRemovePage)
        Me.TabSelectPages.Controls.Add(Me.BtnAddPage)
        Me.TabSelectPages.Location = New System.Drawing.Point(4, 22)
        Me.TabSelectPages.Name = "TabSelectPages"
        Me.TabSelectPages.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSelectPages.Size = New System.Drawing.Size(191, 515)
        Me.TabSelectPages.TabIndex = 1
        Me.TabSelectPages.Tag = "Select pages"
        Me.TabSelectPages.Text = "Select pages"
        Me.TabSelectPages.UseVisualStyleBackColor = True
        '
        'BtnRemoveAllPages
        '
        Me.BtnRemoveAllPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRemoveAllPages.AutoEllipsis = True
        Me.BtnRemoveAllPages.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRemoveAllPages.ImageList = Me.ImageListPageTreeIcons
        Me.BtnRemoveAllPages.Location = New System.Drawing.Point(6, 487)
        Me.BtnRemoveAllPages.Name = "BtnRemoveAllPages"
        Me.BtnRemoveAllPages.Size = New System.Drawing.Size(179, 23)
        Me.BtnRemoveAllPages.TabIndex = 4
        Me.BtnRemoveAllPages.Tag = "Remove all pages"
        Me.BtnRemoveAllPages.Text = "Remove all pages"
        Me.BtnRemoveAllPages.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnRemoveAllPages.UseVisualStyleBackColor = True
        '
        'BtnAddAllPages
        '
        Me.BtnAddAllPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAddAllPages.AutoEllipsis = True
        Me.BtnAddAllPages.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAddAllPages.ImageList = Me.ImageListPageTreeIcons
        Me.BtnAddAllPages.Location = New System.Drawing.Point(6, 458)
        Me.BtnAddAllPages.Name = "BtnAddAllPages"
        Me.BtnAddAllPages.Size = New System.Drawing.Size(179, 23)
        Me.BtnAddAllPages.TabIndex = 3
        Me.BtnAddAllPages.Tag = "Add all pages"
        Me.BtnAddAllPages.Text = "Add all pages"
        Me.BtnAddAllPages.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnAddAllPages.UseVisualStyleBackColor = True
        '
        'TreeAllPages
        '
        Me.TreeAllPages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeAllPages.HideSelection = False
        Me.TreeAllPages.ImageIndex = 0
        Me.TreeAllPages.ImageList = Me.ImageListPageTreeIcons
        Me.TreeAllPages.Location = New System.Drawing.Point(6, 6)
        Me.TreeAllPages.Name = "TreeAllPages"
        Me.TreeAllPages.SelectedImageIndex = 0
        Me.TreeAllPages.Size = New System.Drawing.Size(179, 382)
        Me.TreeAllPages.TabIndex = 0
        '
        'BtnRemovePage
        '
        Me.BtnRemovePage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRemovePage.AutoEllipsis = True
        Me.BtnRemovePage.Enabled = False
        Me.BtnRemovePage.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRemovePage.ImageIndex = 2
        Me.BtnRemovePage.ImageList = Me.ImageListPageTreeIcons
        Me.BtnRemovePage.Location = New System.Drawing.Point(6, 423)
        Me.BtnRemovePage.Name = "BtnRemovePage"
        Me.BtnRemovePage.Size = New System.Drawing.Size(179, 25)
        Me.BtnRemovePage.TabIndex = 2
        Me.BtnRemovePage.Tag = "Remove selected page"
        Me.BtnRemovePage.Text = "Remove selected page"
        Me.BtnRemovePage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnRemovePage.UseVisualStyleBackColor = True
        '
        'BtnAddPage
        '
        Me.BtnAddPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAddPage.AutoEllipsis = True
        Me.BtnAddPage.Enabled = False
        Me.BtnAddPage.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAddPage.ImageIndex = 1
        Me.BtnAddPage.ImageList = Me.ImageListPageTreeIcons
        Me.BtnAddPage.Location = New System.Drawing.Point(6, 394)
        Me.BtnAddPage.Name = "BtnAddPage"
        Me.BtnAddPage.Size = New System.Drawing.Size(179, 25)
        Me.BtnAddPage.TabIndex = 1
        Me.BtnAddPage.Tag = "Add selected page"
        Me.BtnAddPage.Text = "Add selected page"
        Me.BtnAddPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnAddPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.ComboOutputPresets, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabOutputPresets, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 27)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'ComboOutputPresets
        '
        Me.ComboOutputPresets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboOutputPresets.FormattingEnabled = True
        Me.ComboOutputPresets.Items.AddRange(New Object() {"Presence method (standard)", "Cost growth method", "Presence and cost growth method"})
        Me.ComboOutputPresets.Location = New System.Drawing.Point(82, 3)
        Me.ComboOutputPresets.Name = "ComboOutputPresets"
        Me.ComboOutputPresets.Size = New System.Drawing.Size(110, 21)
        Me.ComboOutputPresets.TabIndex = 0
        '
        'LabOutputPresets
        '
        Me.LabOutputPresets.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabOutputPresets.AutoSize = True
        Me.LabOutputPresets.Location = New System.Drawing.Point(0, 8)
        Me.LabOutputPresets.Margin = New System.Windows.Forms.Padding(0, 3, 3, 6)
        Me.LabOutputPresets.Name = "LabOutputPresets"
        Me.LabOutputPresets.Size = New System.Drawing.Size(76, 13)
        Me.LabOutputPresets.TabIndex = 8
        Me.LabOutputPresets.Tag = "Output presets"
        Me.LabOutputPresets.Text = "Output presets"
        Me.LabOutputPresets.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnPageSetup
        '
        Me.BtnPageSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPageSetup.AutoSize = True
        Me.BtnPageSetup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnPageSetup.Location = New System.Drawing.Point(386, 3)
        Me.BtnPageSetup.MaximumSize = New System.Drawing.Size(300, 0)
        Me.BtnPageSetup.MinimumSize = New System.Drawing.Size(120, 0)
        Me.BtnPageSetup.Name = "BtnPageSetup"
        Me.BtnPageSetup.Size = New System.Drawing.Size(120, 23)
        Me.BtnPageSetup.TabIndex = 4
        Me.BtnPageSetup.Tag = "Page setup"
        Me.BtnPageSetup.Text = "Page setup"
        Me.BtnPageSetup.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelZoom
        '
        Me.TableLayoutPanelZoom.ColumnCount = 2
        Me.TableLayoutPanelZoom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelZoom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelZoom.Controls.Add(Me.ComboBoxZoom, 1, 0)
        Me.TableLayoutPanelZoom.Controls.Add(Me.LabZoom, 0, 0)
        Me.TableLayoutPanelZoom.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelZoom.Name = "TableLayoutPanelZoom"
        Me.TableLayoutPanelZoom.RowCount = 1
        Me.TableLayoutPanelZoom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelZoom.Size = New System.Drawing.Size(240, 26)
        Me.TableLayoutPanelZoom.TabIndex = 2
        '
        'ComboBoxZoom
        '
        Me.ComboBoxZoom.Items.AddRange(New Object() {"25%", "50%", "75%", "100%", "125%", "150%", "175%", "200%", "300%", "400%"})
        Me.ComboBoxZoom.Location = New System.Drawing.Point(46, 3)
        Me.ComboBoxZoom.Name = "ComboBoxZoom"
        Me.ComboBoxZoom.Size = New System.Drawing.Size(66, 21)
        Me.ComboBoxZoom.TabIndex = 2
        '
        'LabZoom
        '
        Me.LabZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabZoom.AutoSize = True
        Me.LabZoom.Location = New System.Drawing.Point(3, 6)
        Me.LabZoom.Margin = New System.Windows.Forms.Padding(3, 0, 6, 7)
        Me.LabZoom.Name = "LabZoom"
        Me.LabZoom.Size = New System.Drawing.Size(34, 13)
        Me.LabZoom.TabIndex = 2
        Me.LabZoom.Tag = "Zoom"
        Me.LabZoom.Text = "Zoom"
        '
        'PrintPreviewOutput
        '
        Me.PrintPreviewOutput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintPreviewOutput.AutoZoom = False
        Me.PrintPreviewOutput.Document = Me.OutputDoc
        Me.PrintPreviewOutput.Location = New System.Drawing.Point(3, 30)
        Me.PrintPreviewOutput.Name = "PrintPreviewOutput"
        Me.PrintPreviewOutput.Rows = 2
        Me.PrintPreviewOutput.Size = New System.Drawing.Size(503, 541)
        Me.PrintPreviewOutput.TabIndex = 3
        Me.PrintPreviewOutput.UseAntiAlias = True
        Me.PrintPreviewOutput.Zoom = 0.5R
        '
        'OutputDoc
        '
        Me.OutputDoc.DocumentName = "LCC calculation"
        '
        'ImageListCostDiagrams
        '
        Me.ImageListCostDiagrams.ImageStream = CType(resources.GetObject("ImageListCostDiagrams.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListCostDiagrams.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListCostDiagrams.Images.SetKeyName(0, "Diagram_green.png")
        Me.ImageListCostDiagrams.Images.SetKeyName(1, "Diagram_slightly_red.png")
        Me.ImageListCostDiagrams.Images.SetKeyName(2, "Diagram_light_red.png")
        Me.ImageListCostDiagrams.Images.SetKeyName(3, "Diagram_red.png")
        Me.ImageListCostDiagrams.Images.SetKeyName(4, "Diagram_yellow.png")
        Me.ImageListCostDiagrams.Images.SetKeyName(5, "Diagram_brown.png")
        Me.ImageListCostDiagrams.Images.SetKeyName(6, "Diagram_blue.png")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.OutputDoc
        Me.PrintDialog1.UseEXDialog = True
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.OutputDoc
        Me.PageSetupDialog1.EnableMetric = True
        '
        'ContextMenuOutputPage
        '
        Me.ContextMenuOutputPage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoveUpToolStripMenuItem, Me.MoveDownToolStripMenuItem, Me.ToolStripSeparator1, Me.AddPageToolStripMenuItem, Me.RemovePageToolStripMenuItem, Me.ToolStripSeparator2, Me.CreatePDFToolStripMenuItem, Me.PrintPageToolStripMenuItem})
        Me.ContextMenuOutputPage.Name = "ContextMenuOutputPage"
        Me.ContextMenuOutputPage.Size = New System.Drawing.Size(147, 148)
        '
        'MoveUpToolStripMenuItem
        '
        Me.MoveUpToolStripMenuItem.Name = "MoveUpToolStripMenuItem"
        Me.MoveUpToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.MoveUpToolStripMenuItem.Tag = "Move up"
        Me.MoveUpToolStripMenuItem.Text = "Move up"
        '
        'MoveDownToolStripMenuItem
        '
        Me.MoveDownToolStripMenuItem.Name = "MoveDownToolStripMenuItem"
        Me.MoveDownToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.MoveDownToolStripMenuItem.Tag = "Move down"
        Me.MoveDownToolStripMenuItem.Text = "Move down"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(143, 6)
        '
        'AddPageToolStripMenuItem
        '
        Me.AddPageToolStripMenuItem.Name = "AddPageToolStripMenuItem"
        Me.AddPageToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.AddPageToolStripMenuItem.Tag = "Add page"
        Me.AddPageToolStripMenuItem.Text = "Add page"
        '
        'RemovePageToolStripMenuItem
        '
        Me.RemovePageToolStripMenuItem.Name = "RemovePageToolStripMenuItem"
        Me.RemovePageToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.RemovePageToolStripMenuItem.Tag = "Remove page"
        Me.RemovePageToolStripMenuItem.Text = "Remove page"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(143, 6)
        '
        'CreatePDFToolStripMenuItem
        '
        Me.CreatePDFToolStripMenuItem.Name = "CreatePDFToolStripMenuItem"
        Me.CreatePDFToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CreatePDFToolStripMenuItem.Tag = "Create PDF"
        Me.CreatePDFToolStripMenuItem.Text = "Create PDF"
        '
        'PrintPageToolStripMenuItem
        '
        Me.PrintPageToolStripMenuItem.Name = "PrintPageToolStripMenuItem"
        Me.PrintPageToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.PrintPageToolStripMenuItem.Tag = "Print page"
        Me.PrintPageToolStripMenuItem.Text = "Print page"
        '
        'FormOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 574)
        Me.Controls.Add(Me.SplitContainerMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormOutput"
        Me.ShowInTaskbar = False
        Me.Text = "Output"
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.PerformLayout()
        Me.SplitContainerMain.ResumeLayout(False)
        Me.TabPagesSelection.ResumeLayout(False)
        Me.TabPagesToOutput.ResumeLayout(False)
        Me.GroupBoxManagePages.ResumeLayout(False)
        Me.GroupBoxOutputPages.ResumeLayout(False)
        Me.TabSelectPages.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanelZoom.ResumeLayout(False)
        Me.TableLayoutPanelZoom.PerformLayout()
        Me.ContextMenuOutputPage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
