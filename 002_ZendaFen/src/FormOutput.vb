' Declares the controls of an output window (split layout, print preview, page trees with icon
' lists, page and print/PDF buttons, zoom and preset combo boxes, print and page-setup dialogs,
' page context menu) plus the state shared while rendering pages. That state is a list of checked
' output pages with an index into it, plus millimetre-sized fonts, string formats, line heights
' and heading brushes. Fields are built before the controls, and disposal releases the component
' container before the base form cleans up.
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormOutput : Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls with Handles clauses;
    ''' InitializeComponent, called from the constructor, creates and assigns them.
    ''' </summary>
    Friend WithEvents SplitContainerMain As System.Windows.Forms.SplitContainer
    Friend WithEvents PrintPreviewOutput As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents OutputDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents TreePages As System.Windows.Forms.TreeView
    Friend WithEvents ImageListCostDiagrams As System.Windows.Forms.ImageList
    Friend WithEvents BtnCreatePDF As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnShowAllPages As System.Windows.Forms.Button
    Friend WithEvents TabPagesSelection As System.Windows.Forms.TabControl
    Friend WithEvents TabPagesToOutput As System.Windows.Forms.TabPage
    Friend WithEvents TabSelectPages As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboOutputPresets As System.Windows.Forms.ComboBox
    Friend WithEvents LabOutputPresets As System.Windows.Forms.Label
    Friend WithEvents GroupBoxOutputPages As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxManagePages As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPageMoveUp As System.Windows.Forms.Button
    Friend WithEvents BtnPageMoveDown As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveOutputPage As System.Windows.Forms.Button
    Friend WithEvents TreeAllPages As System.Windows.Forms.TreeView
    Friend WithEvents ImageListPageTreeIcons As System.Windows.Forms.ImageList
    Friend WithEvents BtnAddPage As System.Windows.Forms.Button
    Friend WithEvents BtnRemovePage As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ComboBoxZoom As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanelZoom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabZoom As System.Windows.Forms.Label
    Friend WithEvents BtnPageSetup As System.Windows.Forms.Button
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ContextMenuOutputPage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreatePDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemovePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnRemoveAllPages As System.Windows.Forms.Button
    Friend WithEvents BtnAddAllPages As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button

    'Main variables to handle printing
    Dim Root As LCCclass.Root = FormPrg.Root
    ''' <summary>
    ''' Root is read from FormPrg.Root once, when this form is instantiated, so a later reassignment
    ''' of FormPrg.Root is not seen here. ArrayList is untyped, so entries come back as Object.
    ''' </summary>
    Dim PageHeadsToShow As New ArrayList()   'List of Checked outputpages in treeview
    ''' <summary>
    ''' As an index it is valid only from 0 to PageHeadsToShow.Count - 1, so with an empty list even
    ''' the initial 0 points at nothing.
    ''' </summary>
    Dim CurrentPageHead As Integer = 0       'Points at the actual PageHead in list during printout

    Dim DefaultPrinter As String = ""

    'Lineheigth parameters and fonts to compute the stringlength on printpage
    Dim LineHeight As Integer = 19
    Dim LargeLineHeight As Integer = 28
    Dim HeadingHeight As Integer = 38

    ''' <summary>
    ''' GraphicsUnit.Millimeter fixes each em size in physical millimetres, so the text keeps the
    ''' same physical size in the preview and on the printer.
    ''' </summary>
    Dim FontNormal As New Font("Arial", 3.5, FontStyle.Regular, GraphicsUnit.Millimeter)     'Normal print fonts
    Dim FontValue As New Font("Arial", 3.5, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim FontUnit As New Font("Arial", 3, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim FontTitle As New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim FontSolution As New Font("Arial", 4, FontStyle.Bold, GraphicsUnit.Millimeter)

    ''' <summary>
    ''' Heading sizes step down 6, 5, 4 and 3.1 mm from level 1 to level 4.
    ''' </summary>
    Dim FontHeading1 As New Font("Arial", 6, FontStyle.Bold, GraphicsUnit.Millimeter)          'Heading fonts
    Dim FontHeading2 As New Font("Arial", 5, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim FontHeading3 As New Font("Arial", 4, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim FontHeading4 As New Font("Arial", 3.1, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim FontMainTitle As New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Millimeter)

    ''' <summary>
    ''' New StringFormat() starts with near alignment both ways, so the alignment each name promises
    ''' has to be set on the object before it has any effect.
    ''' </summary>
    Dim FormatHeading As New StringFormat()     'Heading format
    Dim FormatAlignRight As New StringFormat()     'Format for right aligned text
    Dim FormatAlignCenter As New StringFormat()     'Format for centered alligned text
    Dim FormatVerticalAlignCenter As New StringFormat()     'Format for vertical centering

    'Colors for heading
    Dim BrushInvestment As New SolidBrush(Color.FromArgb(255, 58, 126, 20))
    ''' <summary>
    ''' Alpha 255 makes each heading brush fully opaque; only the RGB parts differ.
    ''' </summary>
    Dim BrushEnergy As New SolidBrush(Color.FromArgb(255, 164, 22, 21))
    Dim BrushBallast As New SolidBrush(Color.FromArgb(255, 121, 88, 0))
    Dim BrushLightSource As New SolidBrush(Color.FromArgb(255, 153, 141, 0))
    ''' <summary>
    ''' Declared as the base Brush type, so SolidBrush members such as Color need a cast here,
    ''' unlike the brushes above.
    ''' </summary>
    Dim BrushMaintenance As Brush = New SolidBrush(Color.FromArgb(255, 80, 94, 147))

    ''' <summary>
    ''' Field initializers run before this body, so fonts, brushes and Root already exist when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no container-owned components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base Form always does its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

End Class
