<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDBViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDBViewer))
        Me.TextLuminaireName = New System.Windows.Forms.TextBox
        Me.LabLuminaireName = New System.Windows.Forms.Label
        Me.LabArticleNumber = New System.Windows.Forms.Label
        Me.TextArticleNumber = New System.Windows.Forms.TextBox
        Me.LabNumberOfLightSources = New System.Windows.Forms.Label
        Me.TextNumberOfLightSources = New System.Windows.Forms.TextBox
        Me.LabLightSourceWattage = New System.Windows.Forms.Label
        Me.TextLightSourceWattage = New System.Windows.Forms.TextBox
        Me.ListViewLuminaires = New System.Windows.Forms.ListView
        Me.ColumnHeaderLuminaireName = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderArticleNumber = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderNumberOfLightSources = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderLightSourceWattage = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderMountingType = New System.Windows.Forms.ColumnHeader
        Me.TableLayoutPanelSearchPrefs = New System.Windows.Forms.TableLayoutPanel
        Me.LabMountingType = New System.Windows.Forms.Label
        Me.ComboBoxMountingType = New System.Windows.Forms.ComboBox
        Me.BtnClearAll = New System.Windows.Forms.Button
        Me.BtnInsertLuminaire = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BWorker = New System.ComponentModel.BackgroundWorker
        Me.GroupBoxSearch = New System.Windows.Forms.GroupBox
        Me.TimerSearch = New System.Windows.Forms.Timer(Me.components)
        Me.LabSearchPattern = New System.Windows.Forms.Label
        Me.GroupBoxSelection = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.LabSelLuminaireName = New System.Windows.Forms.Label
        Me.LabSelArticleNumber = New System.Windows.Forms.Label
        Me.LabSelMountingType = New System.Windows.Forms.Label
        Me.LabSelNumberOfLightSources = New System.Windows.Forms.Label
        Me.LabSelLightSourceWattage = New System.Windows.Forms.Label
        Me.LabSelTotalLoad = New System.Windows.Forms.Label
        Me.LabSelParasiticPower = New System.Windows.Forms.Label
        Me.LabSelLightSourceType = New System.Windows.Forms.Label
        Me.LabSelLightSourceLifeTime = New System.Windows.Forms.Label
        Me.LabSelBallastChanges = New System.Windows.Forms.Label
        Me.LabSelBallastLifeTime = New System.Windows.Forms.Label
        Me.LabNameValue = New System.Windows.Forms.Label
        Me.LabArticleNumberValue = New System.Windows.Forms.Label
        Me.LabMountingTypeValue = New System.Windows.Forms.Label
        Me.LabLightSourceTypeValue = New System.Windows.Forms.Label
        Me.LabLightSourceLifeTimeValue = New System.Windows.Forms.Label
        Me.LabBallastChangesValue = New System.Windows.Forms.Label
        Me.LabBallastLifeTimeValue = New System.Windows.Forms.Label
        Me.LabNumberOfLightSourcesValue = New System.Windows.Forms.Label
        Me.LabLightSourceWattageValue = New System.Windows.Forms.Label
        Me.LabTotalLoadValue = New System.Windows.Forms.Label
        Me.LabParasiticPowerValue = New System.Windows.Forms.Label
        Me.PictureBoxLuminaire = New System.Windows.Forms.PictureBox
        Me.TimerFormUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.LabLightSourceIncluded = New System.Windows.Forms.Label
        Me.LabLightSourceIncludedValue = New System.Windows.Forms.Label
        Me.TableLayoutPanelSearchPrefs.SuspendLayout()
        Me.GroupBoxSearch.SuspendLayout()
        Me.GroupBoxSelection.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBoxLuminaire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextLuminaireName
        '
        Me.TextLuminaireName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextLuminaireName.Location = New System.Drawing.Point(3, 16)
        Me.TextLuminaireName.Name = "TextLuminaireName"
        Me.TextLuminaireName.Size = New System.Drawing.Size(148, 20)
        Me.TextLuminaireName.TabIndex = 0
        '
        'LabLuminaireName
        '
        Me.LabLuminaireName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabLuminaireName.AutoSize = True
        Me.LabLuminaireName.Location = New System.Drawing.Point(3, 0)
        Me.LabLuminaireName.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabLuminaireName.Name = "LabLuminaireName"
        Me.LabLuminaireName.Size = New System.Drawing.Size(148, 13)
        Me.LabLuminaireName.TabIndex = 1
        Me.LabLuminaireName.Tag = "Luminaire name"
        Me.LabLuminaireName.Text = "Luminaire name"
        '
        'LabArticleNumber
        '
        Me.LabArticleNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabArticleNumber.AutoSize = True
        Me.LabArticleNumber.Location = New System.Drawing.Point(157, 0)
        Me.LabArticleNumber.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabArticleNumber.Name = "LabArticleNumber"
        Me.LabArticleNumber.Size = New System.Drawing.Size(148, 13)
        Me.LabArticleNumber.TabIndex = 3
        Me.LabArticleNumber.Tag = "Article no."
        Me.LabArticleNumber.Text = "Article no."
        '
        'TextArticleNumber
        '
        Me.TextArticleNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextArticleNumber.Location = New System.Drawing.Point(157, 16)
        Me.TextArticleNumber.Name = "TextArticleNumber"
        Me.TextArticleNumber.Size = New System.Drawing.Size(148, 20)
        Me.TextArticleNumber.TabIndex = 2
        '
        'LabNumberOfLightSources
        '
        Me.LabNumberOfLightSources.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabNumberOfLightSources.AutoSize = True
        Me.LabNumberOfLightSources.Location = New System.Drawing.Point(311, 0)
        Me.LabNumberOfLightSources.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabNumberOfLightSources.Name = "LabNumberOfLightSources"
        Me.LabNumberOfLightSources.Size = New System.Drawing.Size(148, 13)
        Me.LabNumberOfLightSources.TabIndex = 5
        Me.LabNumberOfLightSources.Tag = "No. of light sources/luminaire"
        Me.LabNumberOfLightSources.Text = "No. of light sources/luminaire"
        '
        'TextNumberOfLightSources
        '
        Me.TextNumberOfLightSources.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextNumberOfLightSources.Location = New System.Drawing.Point(311, 16)
        Me.TextNumberOfLightSources.Name = "TextNumberOfLightSources"
        Me.TextNumberOfLightSources.Size = New System.Drawing.Size(148, 20)
        Me.TextNumberOfLightSources.TabIndex = 4
        '
        'LabLightSourceWattage
        '
        Me.LabLightSourceWattage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabLightSourceWattage.AutoSize = True
        Me.LabLightSourceWattage.Location = New System.Drawing.Point(465, 0)
        Me.LabLightSourceWattage.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabLightSourceWattage.Name = "LabLightSourceWattage"
        Me.LabLightSourceWattage.Size = New System.Drawing.Size(148, 13)
        Me.LabLightSourceWattage.TabIndex = 7
        Me.LabLightSourceWattage.Tag = "Light source wattage"
        Me.LabLightSourceWattage.Text = "Light source wattage"
        '
        'TextLightSourceWattage
        '
        Me.TextLightSourceWattage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextLightSourceWattage.Location = New System.Drawing.Point(465, 16)
        Me.TextLightSourceWattage.Name = "TextLightSourceWattage"
        Me.TextLightSourceWattage.Size = New System.Drawing.Size(148, 20)
        Me.TextLightSourceWattage.TabIndex = 6
        '
        'ListViewLuminaires
        '
        Me.ListViewLuminaires.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewLuminaires.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderLuminaireName, Me.ColumnHeaderArticleNumber, Me.ColumnHeaderNumberOfLightSources, Me.ColumnHeaderLightSourceWattage, Me.ColumnHeaderMountingType})
        Me.ListViewLuminaires.FullRowSelect = True
        Me.ListViewLuminaires.HideSelection = False
        Me.ListViewLuminaires.Location = New System.Drawing.Point(5, 76)
        Me.ListViewLuminaires.Name = "ListViewLuminaires"
        Me.ListViewLuminaires.Size = New System.Drawing.Size(864, 220)
        Me.ListViewLuminaires.TabIndex = 8
        Me.ListViewLuminaires.UseCompatibleStateImageBehavior = False
        Me.ListViewLuminaires.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderLuminaireName
        '
        Me.ColumnHeaderLuminaireName.Tag = "Luminaire name"
        Me.ColumnHeaderLuminaireName.Text = "Luminaire name"
        Me.ColumnHeaderLuminaireName.Width = 164
        '
        'ColumnHeaderArticleNumber
        '
        Me.ColumnHeaderArticleNumber.Tag = "Article no."
        Me.ColumnHeaderArticleNumber.Text = "Article no."
        Me.ColumnHeaderArticleNumber.Width = 89
        '
        'ColumnHeaderNumberOfLightSources
        '
        Me.ColumnHeaderNumberOfLightSources.Tag = "No. of light sources/luminaire"
        Me.ColumnHeaderNumberOfLightSources.Text = "No. of light sources/luminaire"
        Me.ColumnHeaderNumberOfLightSources.Width = 62
        '
        'ColumnHeaderLightSourceWattage
        '
        Me.ColumnHeaderLightSourceWattage.Tag = "Light source wattage"
        Me.ColumnHeaderLightSourceWattage.Text = "Light source wattage"
        Me.ColumnHeaderLightSourceWattage.Width = 70
        '
        'ColumnHeaderMountingType
        '
        Me.ColumnHeaderMountingType.Tag = "Mounting type"
        Me.ColumnHeaderMountingType.Text = "Mounting type"
        Me.ColumnHeaderMountingType.Width = 120
        '
        'TableLayoutPanelSearchPrefs
        '
        Me.TableLayoutPanelSearchPrefs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelSearchPrefs.ColumnCount = 6
        Me.TableLayoutPanelSearchPrefs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelSearchPrefs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelSearchPrefs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelSearchPrefs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelSearchPrefs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelSearchPrefs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.TextLuminaireName, 0, 1)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.TextArticleNumber, 1, 1)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.LabLightSourceWattage, 3, 0)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.TextNumberOfLightSources, 2, 1)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.LabNumberOfLightSources, 2, 0)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.TextLightSourceWattage, 3, 1)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.LabArticleNumber, 1, 0)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.LabLuminaireName, 0, 0)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.LabMountingType, 4, 0)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.ComboBoxMountingType, 4, 1)
        Me.TableLayoutPanelSearchPrefs.Controls.Add(Me.BtnClearAll, 5, 1)
        Me.TableLayoutPanelSearchPrefs.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanelSearchPrefs.Name = "TableLayoutPanelSearchPrefs"
        Me.TableLayoutPanelSearchPrefs.RowCount = 2
        Me.TableLayoutPanelSearchPrefs.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSearchPrefs.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSearchPrefs.Size = New System.Drawing.Size(852, 41)
        Me.TableLayoutPanelSearchPrefs.TabIndex = 9
        '
        'LabMountingType
        '
        Me.LabMountingType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabMountingType.AutoSize = True
        Me.LabMountingType.Location = New System.Drawing.Point(619, 0)
        Me.LabMountingType.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabMountingType.Name = "LabMountingType"
        Me.LabMountingType.Size = New System.Drawing.Size(148, 13)
        Me.LabMountingType.TabIndex = 8
        Me.LabMountingType.Tag = "Mounting type"
        Me.LabMountingType.Text = "Mounting type"
        '
        'ComboBoxMountingType
        '
        Me.ComboBoxMountingType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxMountingType.FormattingEnabled = True
        Me.ComboBoxMountingType.Location = New System.Drawing.Point(619, 16)
        Me.ComboBoxMountingType.MaxDropDownItems = 10
        Me.ComboBoxMountingType.Name = "ComboBoxMountingType"
        Me.ComboBoxMountingType.Size = New System.Drawing.Size(148, 21)
        Me.ComboBoxMountingType.Sorted = True
        Me.ComboBoxMountingType.TabIndex = 9
        '
        'BtnClearAll
        '
        Me.BtnClearAll.AutoSize = True
        Me.BtnClearAll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnClearAll.Location = New System.Drawing.Point(773, 16)
        Me.BtnClearAll.MaximumSize = New System.Drawing.Size(200, 23)
        Me.BtnClearAll.MinimumSize = New System.Drawing.Size(50, 23)
        Me.BtnClearAll.Name = "BtnClearAll"
        Me.BtnClearAll.Size = New System.Drawing.Size(76, 23)
        Me.BtnClearAll.TabIndex = 10
        Me.BtnClearAll.Tag = "Clear search"
        Me.BtnClearAll.Text = "Clear search"
        Me.BtnClearAll.UseVisualStyleBackColor = True
        '
        'BtnInsertLuminaire
        '
        Me.BtnInsertLuminaire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInsertLuminaire.AutoSize = True
        Me.BtnInsertLuminaire.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnInsertLuminaire.Location = New System.Drawing.Point(678, 124)
        Me.BtnInsertLuminaire.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtnInsertLuminaire.MaximumSize = New System.Drawing.Size(280, 23)
        Me.BtnInsertLuminaire.MinimumSize = New System.Drawing.Size(180, 23)
        Me.BtnInsertLuminaire.Name = "BtnInsertLuminaire"
        Me.BtnInsertLuminaire.Size = New System.Drawing.Size(180, 23)
        Me.BtnInsertLuminaire.TabIndex = 7
        Me.BtnInsertLuminaire.Tag = ""
        Me.BtnInsertLuminaire.Text = "Insert luminaire"
        Me.BtnInsertLuminaire.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.AutoSize = True
        Me.BtnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BtnCancel.Location = New System.Drawing.Point(768, 459)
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
        'BWorker
        '
        Me.BWorker.WorkerReportsProgress = True
        Me.BWorker.WorkerSupportsCancellation = True
        '
        'GroupBoxSearch
        '
        Me.GroupBoxSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSearch.Controls.Add(Me.TableLayoutPanelSearchPrefs)
        Me.GroupBoxSearch.Location = New System.Drawing.Point(5, 3)
        Me.GroupBoxSearch.Name = "GroupBoxSearch"
        Me.GroupBoxSearch.Size = New System.Drawing.Size(864, 67)
        Me.GroupBoxSearch.TabIndex = 18
        Me.GroupBoxSearch.TabStop = False
        Me.GroupBoxSearch.Tag = "Search"
        Me.GroupBoxSearch.Text = "Search"
        '
        'TimerSearch
        '
        Me.TimerSearch.Interval = 250
        '
        'LabSearchPattern
        '
        Me.LabSearchPattern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabSearchPattern.AutoSize = True
        Me.LabSearchPattern.Location = New System.Drawing.Point(2, 464)
        Me.LabSearchPattern.Name = "LabSearchPattern"
        Me.LabSearchPattern.Size = New System.Drawing.Size(93, 13)
        Me.LabSearchPattern.TabIndex = 19
        Me.LabSearchPattern.Text = "LabSearchPattern"
        '
        'GroupBoxSelection
        '
        Me.GroupBoxSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSelection.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBoxSelection.Controls.Add(Me.BtnInsertLuminaire)
        Me.GroupBoxSelection.Controls.Add(Me.PictureBoxLuminaire)
        Me.GroupBoxSelection.Location = New System.Drawing.Point(5, 302)
        Me.GroupBoxSelection.Name = "GroupBoxSelection"
        Me.GroupBoxSelection.Size = New System.Drawing.Size(864, 154)
        Me.GroupBoxSelection.TabIndex = 20
        Me.GroupBoxSelection.TabStop = False
        Me.GroupBoxSelection.Text = "Selection"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.LabLightSourceIncludedValue, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabLightSourceIncluded, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelLuminaireName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelArticleNumber, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelMountingType, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelNumberOfLightSources, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelLightSourceWattage, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelTotalLoad, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelParasiticPower, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelLightSourceType, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelLightSourceLifeTime, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelBallastChanges, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabSelBallastLifeTime, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabNameValue, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabArticleNumberValue, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabMountingTypeValue, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabLightSourceTypeValue, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabLightSourceLifeTimeValue, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabBallastChangesValue, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabBallastLifeTimeValue, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabNumberOfLightSourcesValue, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabLightSourceWattageValue, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabTotalLoadValue, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabParasiticPowerValue, 5, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(212, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(646, 100)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'LabSelLuminaireName
        '
        Me.LabSelLuminaireName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelLuminaireName.AutoEllipsis = True
        Me.LabSelLuminaireName.AutoSize = True
        Me.LabSelLuminaireName.Location = New System.Drawing.Point(3, 6)
        Me.LabSelLuminaireName.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelLuminaireName.Name = "LabSelLuminaireName"
        Me.LabSelLuminaireName.Size = New System.Drawing.Size(81, 13)
        Me.LabSelLuminaireName.TabIndex = 8
        Me.LabSelLuminaireName.Tag = "Luminaire name"
        Me.LabSelLuminaireName.Text = "Luminaire name"
        '
        'LabSelArticleNumber
        '
        Me.LabSelArticleNumber.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelArticleNumber.AutoEllipsis = True
        Me.LabSelArticleNumber.AutoSize = True
        Me.LabSelArticleNumber.Location = New System.Drawing.Point(3, 31)
        Me.LabSelArticleNumber.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelArticleNumber.Name = "LabSelArticleNumber"
        Me.LabSelArticleNumber.Size = New System.Drawing.Size(54, 13)
        Me.LabSelArticleNumber.TabIndex = 9
        Me.LabSelArticleNumber.Tag = "Article no."
        Me.LabSelArticleNumber.Text = "Article no."
        '
        'LabSelMountingType
        '
        Me.LabSelMountingType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelMountingType.AutoEllipsis = True
        Me.LabSelMountingType.AutoSize = True
        Me.LabSelMountingType.Location = New System.Drawing.Point(3, 56)
        Me.LabSelMountingType.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelMountingType.Name = "LabSelMountingType"
        Me.LabSelMountingType.Size = New System.Drawing.Size(74, 13)
        Me.LabSelMountingType.TabIndex = 12
        Me.LabSelMountingType.Tag = "Mounting type"
        Me.LabSelMountingType.Text = "Mounting type"
        '
        'LabSelNumberOfLightSources
        '
        Me.LabSelNumberOfLightSources.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelNumberOfLightSources.AutoEllipsis = True
        Me.LabSelNumberOfLightSources.AutoSize = True
        Me.LabSelNumberOfLightSources.Location = New System.Drawing.Point(433, 6)
        Me.LabSelNumberOfLightSources.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelNumberOfLightSources.Name = "LabSelNumberOfLightSources"
        Me.LabSelNumberOfLightSources.Size = New System.Drawing.Size(144, 13)
        Me.LabSelNumberOfLightSources.TabIndex = 10
        Me.LabSelNumberOfLightSources.Tag = "No. of light sources/luminaire"
        Me.LabSelNumberOfLightSources.Text = "No. of light sources/luminaire"
        '
        'LabSelLightSourceWattage
        '
        Me.LabSelLightSourceWattage.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelLightSourceWattage.AutoEllipsis = True
        Me.LabSelLightSourceWattage.AutoSize = True
        Me.LabSelLightSourceWattage.Location = New System.Drawing.Point(433, 31)
        Me.LabSelLightSourceWattage.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelLightSourceWattage.Name = "LabSelLightSourceWattage"
        Me.LabSelLightSourceWattage.Size = New System.Drawing.Size(106, 13)
        Me.LabSelLightSourceWattage.TabIndex = 11
        Me.LabSelLightSourceWattage.Tag = "Light source wattage"
        Me.LabSelLightSourceWattage.Text = "Light source wattage"
        '
        'LabSelTotalLoad
        '
        Me.LabSelTotalLoad.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelTotalLoad.AutoEllipsis = True
        Me.LabSelTotalLoad.AutoSize = True
        Me.LabSelTotalLoad.Location = New System.Drawing.Point(433, 56)
        Me.LabSelTotalLoad.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelTotalLoad.Name = "LabSelTotalLoad"
        Me.LabSelTotalLoad.Size = New System.Drawing.Size(139, 13)
        Me.LabSelTotalLoad.TabIndex = 13
        Me.LabSelTotalLoad.Tag = "Total load (light source incl. ballast)"
        Me.LabSelTotalLoad.Text = "Total load (light source incl. ballast)"
        '
        'LabSelParasiticPower
        '
        Me.LabSelParasiticPower.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelParasiticPower.AutoEllipsis = True
        Me.LabSelParasiticPower.AutoSize = True
        Me.LabSelParasiticPower.Location = New System.Drawing.Point(433, 81)
        Me.LabSelParasiticPower.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelParasiticPower.Name = "LabSelParasiticPower"
        Me.LabSelParasiticPower.Size = New System.Drawing.Size(79, 13)
        Me.LabSelParasiticPower.TabIndex = 16
        Me.LabSelParasiticPower.Tag = "Parasitic power"
        Me.LabSelParasiticPower.Text = "Parasitic power"
        '
        'LabSelLightSourceType
        '
        Me.LabSelLightSourceType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelLightSourceType.AutoEllipsis = True
        Me.LabSelLightSourceType.AutoSize = True
        Me.LabSelLightSourceType.Location = New System.Drawing.Point(218, 6)
        Me.LabSelLightSourceType.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelLightSourceType.Name = "LabSelLightSourceType"
        Me.LabSelLightSourceType.Size = New System.Drawing.Size(88, 13)
        Me.LabSelLightSourceType.TabIndex = 14
        Me.LabSelLightSourceType.Tag = "Light source type"
        Me.LabSelLightSourceType.Text = "Light source type"
        '
        'LabSelLightSourceLifeTime
        '
        Me.LabSelLightSourceLifeTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelLightSourceLifeTime.AutoEllipsis = True
        Me.LabSelLightSourceLifeTime.AutoSize = True
        Me.LabSelLightSourceLifeTime.Location = New System.Drawing.Point(218, 31)
        Me.LabSelLightSourceLifeTime.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelLightSourceLifeTime.Name = "LabSelLightSourceLifeTime"
        Me.LabSelLightSourceLifeTime.Size = New System.Drawing.Size(103, 13)
        Me.LabSelLightSourceLifeTime.TabIndex = 15
        Me.LabSelLightSourceLifeTime.Tag = "Light source life time"
        Me.LabSelLightSourceLifeTime.Text = "Light source life time"
        '
        'LabSelBallastChanges
        '
        Me.LabSelBallastChanges.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelBallastChanges.AutoEllipsis = True
        Me.LabSelBallastChanges.AutoSize = True
        Me.LabSelBallastChanges.Location = New System.Drawing.Point(218, 56)
        Me.LabSelBallastChanges.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelBallastChanges.Name = "LabSelBallastChanges"
        Me.LabSelBallastChanges.Size = New System.Drawing.Size(99, 13)
        Me.LabSelBallastChanges.TabIndex = 17
        Me.LabSelBallastChanges.Tag = "Ballast replacement"
        Me.LabSelBallastChanges.Text = "Ballast replacement"
        '
        'LabSelBallastLifeTime
        '
        Me.LabSelBallastLifeTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabSelBallastLifeTime.AutoEllipsis = True
        Me.LabSelBallastLifeTime.AutoSize = True
        Me.LabSelBallastLifeTime.Location = New System.Drawing.Point(218, 81)
        Me.LabSelBallastLifeTime.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabSelBallastLifeTime.Name = "LabSelBallastLifeTime"
        Me.LabSelBallastLifeTime.Size = New System.Drawing.Size(146, 13)
        Me.LabSelBallastLifeTime.TabIndex = 18
        Me.LabSelBallastLifeTime.Tag = "Ballast life time with max 10% reduction"
        Me.LabSelBallastLifeTime.Text = "Ballast life time with max 10% reduction"
        '
        'LabNameValue
        '
        Me.LabNameValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabNameValue.AutoEllipsis = True
        Me.LabNameValue.AutoSize = True
        Me.LabNameValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNameValue.Location = New System.Drawing.Point(159, 6)
        Me.LabNameValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabNameValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabNameValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabNameValue.Name = "LabNameValue"
        Me.LabNameValue.Size = New System.Drawing.Size(50, 13)
        Me.LabNameValue.TabIndex = 19
        Me.LabNameValue.Text = "Value"
        '
        'LabArticleNumberValue
        '
        Me.LabArticleNumberValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabArticleNumberValue.AutoEllipsis = True
        Me.LabArticleNumberValue.AutoSize = True
        Me.LabArticleNumberValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabArticleNumberValue.Location = New System.Drawing.Point(159, 31)
        Me.LabArticleNumberValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabArticleNumberValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabArticleNumberValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabArticleNumberValue.Name = "LabArticleNumberValue"
        Me.LabArticleNumberValue.Size = New System.Drawing.Size(50, 13)
        Me.LabArticleNumberValue.TabIndex = 20
        Me.LabArticleNumberValue.Text = "Value"
        '
        'LabMountingTypeValue
        '
        Me.LabMountingTypeValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabMountingTypeValue.AutoEllipsis = True
        Me.LabMountingTypeValue.AutoSize = True
        Me.LabMountingTypeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMountingTypeValue.Location = New System.Drawing.Point(159, 56)
        Me.LabMountingTypeValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabMountingTypeValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabMountingTypeValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabMountingTypeValue.Name = "LabMountingTypeValue"
        Me.LabMountingTypeValue.Size = New System.Drawing.Size(50, 13)
        Me.LabMountingTypeValue.TabIndex = 21
        Me.LabMountingTypeValue.Text = "Value"
        '
        'LabLightSourceTypeValue
        '
        Me.LabLightSourceTypeValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabLightSourceTypeValue.AutoEllipsis = True
        Me.LabLightSourceTypeValue.AutoSize = True
        Me.LabLightSourceTypeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLightSourceTypeValue.Location = New System.Drawing.Point(374, 6)
        Me.LabLightSourceTypeValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabLightSourceTypeValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabLightSourceTypeValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabLightSourceTypeValue.Name = "LabLightSourceTypeValue"
        Me.LabLightSourceTypeValue.Size = New System.Drawing.Size(50, 13)
        Me.LabLightSourceTypeValue.TabIndex = 22
        Me.LabLightSourceTypeValue.Text = "Value"
        '
        'LabLightSourceLifeTimeValue
        '
        Me.LabLightSourceLifeTimeValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabLightSourceLifeTimeValue.AutoEllipsis = True
        Me.LabLightSourceLifeTimeValue.AutoSize = True
        Me.LabLightSourceLifeTimeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLightSourceLifeTimeValue.Location = New System.Drawing.Point(374, 31)
        Me.LabLightSourceLifeTimeValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabLightSourceLifeTimeValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabLightSourceLifeTimeValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabLightSourceLifeTimeValue.Name = "LabLightSourceLifeTimeValue"
        Me.LabLightSourceLifeTimeValue.Size = New System.Drawing.Size(50, 13)
        Me.LabLightSourceLifeTimeValue.TabIndex = 23
        Me.LabLightSourceLifeTimeValue.Text = "Value"
        '
        'LabBallastChangesValue
        '
        Me.LabBallastChangesValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabBallastChangesValue.AutoEllipsis = True
        Me.LabBallastChangesValue.AutoSize = True
        Me.LabBallastChangesValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBallastChangesValue.Location = New System.Drawing.Point(374, 56)
        Me.LabBallastChangesValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabBallastChangesValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabBallastChangesValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabBallastChangesValue.Name = "LabBallastChangesValue"
        Me.LabBallastChangesValue.Size = New System.Drawing.Size(50, 13)
        Me.LabBallastChangesValue.TabIndex = 24
        Me.LabBallastChangesValue.Text = "Value"
        '
        'LabBallastLifeTimeValue
        '
        Me.LabBallastLifeTimeValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabBallastLifeTimeValue.AutoEllipsis = True
        Me.LabBallastLifeTimeValue.AutoSize = True
        Me.LabBallastLifeTimeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBallastLifeTimeValue.Location = New System.Drawing.Point(374, 81)
        Me.LabBallastLifeTimeValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabBallastLifeTimeValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabBallastLifeTimeValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabBallastLifeTimeValue.Name = "LabBallastLifeTimeValue"
        Me.LabBallastLifeTimeValue.Size = New System.Drawing.Size(50, 13)
        Me.LabBallastLifeTimeValue.TabIndex = 25
        Me.LabBallastLifeTimeValue.Text = "Value"
        '
        'LabNumberOfLightSourcesValue
        '
        Me.LabNumberOfLightSourcesValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabNumberOfLightSourcesValue.AutoEllipsis = True
        Me.LabNumberOfLightSourcesValue.AutoSize = True
        Me.LabNumberOfLightSourcesValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNumberOfLightSourcesValue.Location = New System.Drawing.Point(589, 6)
        Me.LabNumberOfLightSourcesValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabNumberOfLightSourcesValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabNumberOfLightSourcesValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabNumberOfLightSourcesValue.Name = "LabNumberOfLightSourcesValue"
        Me.LabNumberOfLightSourcesValue.Size = New System.Drawing.Size(50, 13)
        Me.LabNumberOfLightSourcesValue.TabIndex = 26
        Me.LabNumberOfLightSourcesValue.Text = "Value"
        '
        'LabLightSourceWattageValue
        '
        Me.LabLightSourceWattageValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabLightSourceWattageValue.AutoEllipsis = True
        Me.LabLightSourceWattageValue.AutoSize = True
        Me.LabLightSourceWattageValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLightSourceWattageValue.Location = New System.Drawing.Point(589, 31)
        Me.LabLightSourceWattageValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabLightSourceWattageValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabLightSourceWattageValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabLightSourceWattageValue.Name = "LabLightSourceWattageValue"
        Me.LabLightSourceWattageValue.Size = New System.Drawing.Size(50, 13)
        Me.LabLightSourceWattageValue.TabIndex = 27
        Me.LabLightSourceWattageValue.Text = "Value"
        '
        'LabTotalLoadValue
        '
        Me.LabTotalLoadValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabTotalLoadValue.AutoEllipsis = True
        Me.LabTotalLoadValue.AutoSize = True
        Me.LabTotalLoadValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotalLoadValue.Location = New System.Drawing.Point(589, 56)
        Me.LabTotalLoadValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabTotalLoadValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabTotalLoadValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabTotalLoadValue.Name = "LabTotalLoadValue"
        Me.LabTotalLoadValue.Size = New System.Drawing.Size(50, 13)
        Me.LabTotalLoadValue.TabIndex = 28
        Me.LabTotalLoadValue.Text = "Value"
        '
        'LabParasiticPowerValue
        '
        Me.LabParasiticPowerValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabParasiticPowerValue.AutoEllipsis = True
        Me.LabParasiticPowerValue.AutoSize = True
        Me.LabParasiticPowerValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabParasiticPowerValue.Location = New System.Drawing.Point(589, 81)
        Me.LabParasiticPowerValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabParasiticPowerValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabParasiticPowerValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabParasiticPowerValue.Name = "LabParasiticPowerValue"
        Me.LabParasiticPowerValue.Size = New System.Drawing.Size(50, 13)
        Me.LabParasiticPowerValue.TabIndex = 29
        Me.LabParasiticPowerValue.Text = "Value"
        '
        'PictureBoxLuminaire
        '
        Me.PictureBoxLuminaire.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxLuminaire.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxLuminaire.ErrorImage = My.Resources.Resources.NoLuminaireFound
        Me.PictureBoxLuminaire.Image = My.Resources.Resources.NoLuminaireFound
        Me.PictureBoxLuminaire.Location = New System.Drawing.Point(6, 19)
        Me.PictureBoxLuminaire.Name = "PictureBoxLuminaire"
        Me.PictureBoxLuminaire.Size = New System.Drawing.Size(200, 130)
        Me.PictureBoxLuminaire.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxLuminaire.TabIndex = 30
        Me.PictureBoxLuminaire.TabStop = False
        '
        'TimerFormUpdate
        '
        Me.TimerFormUpdate.Interval = 1000
        '
        'LabLightSourceIncluded
        '
        Me.LabLightSourceIncluded.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabLightSourceIncluded.AutoEllipsis = True
        Me.LabLightSourceIncluded.AutoSize = True
        Me.LabLightSourceIncluded.Location = New System.Drawing.Point(3, 81)
        Me.LabLightSourceIncluded.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabLightSourceIncluded.Name = "LabLightSourceIncluded"
        Me.LabLightSourceIncluded.Size = New System.Drawing.Size(108, 13)
        Me.LabLightSourceIncluded.TabIndex = 30
        Me.LabLightSourceIncluded.Tag = "Light source included"
        Me.LabLightSourceIncluded.Text = "Light source included"
        '
        'LabLightSourceIncludedValue
        '
        Me.LabLightSourceIncludedValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabLightSourceIncludedValue.AutoEllipsis = True
        Me.LabLightSourceIncludedValue.AutoSize = True
        Me.LabLightSourceIncludedValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLightSourceIncludedValue.Location = New System.Drawing.Point(159, 81)
        Me.LabLightSourceIncludedValue.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.LabLightSourceIncludedValue.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabLightSourceIncludedValue.MinimumSize = New System.Drawing.Size(50, 13)
        Me.LabLightSourceIncludedValue.Name = "LabLightSourceIncludedValue"
        Me.LabLightSourceIncludedValue.Size = New System.Drawing.Size(50, 13)
        Me.LabLightSourceIncludedValue.TabIndex = 31
        Me.LabLightSourceIncludedValue.Text = "Value"
        '
        'FormDBViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 488)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBoxSelection)
        Me.Controls.Add(Me.LabSearchPattern)
        Me.Controls.Add(Me.GroupBoxSearch)
        Me.Controls.Add(Me.ListViewLuminaires)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDBViewer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Brisavik LCC database"
        Me.TableLayoutPanelSearchPrefs.ResumeLayout(False)
        Me.TableLayoutPanelSearchPrefs.PerformLayout()
        Me.GroupBoxSearch.ResumeLayout(False)
        Me.GroupBoxSelection.ResumeLayout(False)
        Me.GroupBoxSelection.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBoxLuminaire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextLuminaireName As System.Windows.Forms.TextBox
    Friend WithEvents LabLuminaireName As System.Windows.Forms.Label
    Friend WithEvents LabArticleNumber As System.Windows.Forms.Label
    Friend WithEvents TextArticleNumber As System.Windows.Forms.TextBox
    Friend WithEvents LabNumberOfLightSources As System.Windows.Forms.Label
    Friend WithEvents TextNumberOfLightSources As System.Windows.Forms.TextBox
    Friend WithEvents LabLightSourceWattage As System.Windows.Forms.Label
    Friend WithEvents TextLightSourceWattage As System.Windows.Forms.TextBox
    Friend WithEvents ListViewLuminaires As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderLuminaireName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderArticleNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderNumberOfLightSources As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderLightSourceWattage As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanelSearchPrefs As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnInsertLuminaire As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents LabMountingType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMountingType As System.Windows.Forms.ComboBox
    Friend WithEvents BWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtnClearAll As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSearch As System.Windows.Forms.GroupBox
    Friend WithEvents TimerSearch As System.Windows.Forms.Timer
    Friend WithEvents LabSearchPattern As System.Windows.Forms.Label
    Friend WithEvents ColumnHeaderMountingType As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBoxSelection As System.Windows.Forms.GroupBox
    Friend WithEvents LabSelNumberOfLightSources As System.Windows.Forms.Label
    Friend WithEvents LabSelArticleNumber As System.Windows.Forms.Label
    Friend WithEvents LabSelLuminaireName As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabSelLightSourceWattage As System.Windows.Forms.Label
    Friend WithEvents LabSelMountingType As System.Windows.Forms.Label
    Friend WithEvents LabSelParasiticPower As System.Windows.Forms.Label
    Friend WithEvents LabSelLightSourceType As System.Windows.Forms.Label
    Friend WithEvents LabSelTotalLoad As System.Windows.Forms.Label
    Friend WithEvents LabSelLightSourceLifeTime As System.Windows.Forms.Label
    Friend WithEvents LabSelBallastChanges As System.Windows.Forms.Label
    Friend WithEvents LabSelBallastLifeTime As System.Windows.Forms.Label
    Friend WithEvents LabNameValue As System.Windows.Forms.Label
    Friend WithEvents LabArticleNumberValue As System.Windows.Forms.Label
    Friend WithEvents LabMountingTypeValue As System.Windows.Forms.Label
    Friend WithEvents LabLightSourceTypeValue As System.Windows.Forms.Label
    Friend WithEvents LabLightSourceLifeTimeValue As System.Windows.Forms.Label
    Friend WithEvents LabBallastChangesValue As System.Windows.Forms.Label
    Friend WithEvents LabBallastLifeTimeValue As System.Windows.Forms.Label
    Friend WithEvents LabNumberOfLightSourcesValue As System.Windows.Forms.Label
    Friend WithEvents LabLightSourceWattageValue As System.Windows.Forms.Label
    Friend WithEvents LabTotalLoadValue As System.Windows.Forms.Label
    Friend WithEvents LabParasiticPowerValue As System.Windows.Forms.Label
    Friend WithEvents PictureBoxLuminaire As System.Windows.Forms.PictureBox
    Friend WithEvents TimerFormUpdate As System.Windows.Forms.Timer
    Friend WithEvents LabLightSourceIncluded As System.Windows.Forms.Label
    Friend WithEvents LabLightSourceIncludedValue As System.Windows.Forms.Label

End Class
