' Declares the controls and shared state fields of the FormPrg window as one part of a partial
' class marked as designer generated. The controls are declared Friend WithEvents so that handlers
' elsewhere in the class can bind to them through Handles clauses. Every control field starts as
' Nothing and refers to a control only once something assigns it, so no code may touch these
' fields before then. The public fields at the end hold state that the form's code shares, such as
' the Root object, a copied tree node, the release date and the updater.
Imports System
Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports LCCclass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormPrg
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents CheckBoxWattagePerArea As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Because each of these fields is WithEvents, assigning a different control to it moves every
    ''' Handles-bound handler from the old control to the new one, and assigning Nothing detaches
    ''' them all.
    ''' </summary>
    Friend WithEvents LabRoomAreaUnit2 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonVolumeHeightFromLuminaireTypes As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSpecifyVolumeHeight As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxWattagePerVolume As System.Windows.Forms.GroupBox
    Friend WithEvents LabVolumeHeightUnit As System.Windows.Forms.Label
    Friend WithEvents TextVolumeHeight As System.Windows.Forms.TextBox
    Friend WithEvents CheckWattagePerVolume As System.Windows.Forms.CheckBox
    Friend WithEvents TextLightSourceName As System.Windows.Forms.TextBox
    Friend WithEvents LabLightSourceName As System.Windows.Forms.Label
    Friend WithEvents LabMountingHeightUnit As System.Windows.Forms.Label
    Friend WithEvents LabMountingHeight As System.Windows.Forms.Label
    Friend WithEvents TextMountingHeight As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxBallastLifeTimeWith10Reduction As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOurRemoveLogo As System.Windows.Forms.Button
    Friend WithEvents BtnYourRemoveLogo As System.Windows.Forms.Button
    Friend WithEvents ComboCo2Factor As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabBallastChanges As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnUnitSaveAsDefault As System.Windows.Forms.Button
    Friend WithEvents SendFeedbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCreateLuminaire As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateLuminaireFromBrisavikDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateLuminaireFromFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateLuminaireFromMyDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewEmptyLuminaireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveLuminaireTypeToMyDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveLuminaireTypeToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialogLuminaire As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialogLuminaire As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripUpdateStatus As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' DoWork for this worker runs on a thread-pool thread, so the status label and progress bar
    ''' below should be changed only from its ProgressChanged or RunWorkerCompleted handlers, which
    ''' the worker raises back on the thread that started it when that is the UI thread.
    ''' </summary>
    Friend WithEvents BackgroundWorkerUpdater As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripProgressBarUpdate As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents MenuStripUpdates As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AutomaticUpdateCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatesMustBeConfirmedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxCoolingEnergy As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxCoolingEnergy As System.Windows.Forms.CheckBox
    Friend WithEvents LabTimeReductionUnit As System.Windows.Forms.Label
    Friend WithEvents LabTimeReduction As System.Windows.Forms.Label
    Friend WithEvents TextCoolingSystemUsageFactor As System.Windows.Forms.TextBox
    Friend WithEvents LabCoolingEfficiency As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCoolingEfficiency As System.Windows.Forms.ComboBox
    Friend WithEvents LabCoolingEfficiencyUnitB As System.Windows.Forms.Label
    Friend WithEvents LabCoolingEfficiencyUnitC As System.Windows.Forms.Label
    Friend WithEvents LabCoolingEfficiencyUnitD As System.Windows.Forms.Label
    Friend WithEvents LabCoolingEfficiencyUnitA As System.Windows.Forms.Label
    Friend WithEvents LabCoolingEfficiencyDesc As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelBallastReplacementValues As System.Windows.Forms.Panel
    Friend WithEvents ToolStripMenuItemOpenManualUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckLightSourceCostIncluded As System.Windows.Forms.CheckBox

    Public prgPath As String
    ''' <summary>
    ''' The field initializer creates the Root instance while the form is being constructed, so it
    ''' already exists before any event handler on the form can run.
    ''' </summary>
    Public Root As New Root
    ''' <summary>
    ''' This holds the default Date value until something assigns it, so any comparison made before
    ''' then sees the earliest value a Date can hold.
    ''' </summary>
    Public PrgReleaseDate As Date
    ''' <summary>
    ''' This stays Nothing until a node is stored. A TreeNode can belong to only one TreeView at a
    ''' time, so a stored node that is still attached elsewhere has to be cloned or removed before
    ''' it is inserted again.
    ''' </summary>
    Public CopiedNode As TreeNode
    Public CurVal As String
    ''' <summary>
    ''' This is declared without New, so it stays Nothing until other code assigns an Updater, and
    ''' every use has to come after that assignment.
    ''' </summary>
    Public Updater As Updater
    ''' <summary>
    ''' The name of the file containing information about the updates
    ''' </summary>
    Public UpdateInfoFileName As String
    ''' <summary>
    ''' Indicates whether a DropDownItem in the menu was clicked
    ''' </summary>
    Dim IsClickedDropDownItem As Boolean
    ''' <summary>
    ''' The last clicked DropDownItem in the menu
    ''' </summary>
    Dim ClickedDropDownItem As ToolStripItem
    ''' <summary>
    ''' The date of the last update in My Database
    ''' </summary>
    Dim LastMyDatabaseUpdate As Date

End Class
