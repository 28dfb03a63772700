Partial Class FormPrg
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuFormPrg As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents projTree As System.Windows.Forms.TreeView
    Friend WithEvents HelpMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'PANELS
    Friend WithEvents PanelSolution As System.Windows.Forms.Panel

    Friend WithEvents LabSolutionName As System.Windows.Forms.Label
    Friend WithEvents TextSolutionName As System.Windows.Forms.TextBox

    '================================================================
    'LUMINAIRE------------------------------------------------------
    '================================================================

    Friend WithEvents TabContLuminaire As System.Windows.Forms.TabControl
    Friend WithEvents TabLum As System.Windows.Forms.TabPage
    Friend WithEvents TabLightSource As System.Windows.Forms.TabPage

    Friend WithEvents BtnCreateLuminaire As System.Windows.Forms.Button

    'Page Luminare

    Friend WithEvents TextManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents LabManufacturer As System.Windows.Forms.Label
    Friend WithEvents TextArticleNo As System.Windows.Forms.TextBox
    Friend WithEvents LabArtNo As System.Windows.Forms.Label
    Friend WithEvents TextLuminaireName As System.Windows.Forms.TextBox
    Friend WithEvents LabLuminaireName As System.Windows.Forms.Label
    Friend WithEvents TextNumberOfLuminaires As System.Windows.Forms.TextBox
    Friend WithEvents LabNumberOfLuminaires As System.Windows.Forms.Label
    Friend WithEvents TextNoLightSourcesPerLum As System.Windows.Forms.TextBox
    Friend WithEvents LabNoLampsPerLum As System.Windows.Forms.Label

    'Page light source

    Friend WithEvents TextTotalLoad As System.Windows.Forms.TextBox
    Friend WithEvents LabSystemEffect As System.Windows.Forms.Label

    '================================================================
    'PROJECT------------------------------------------------------
    '================================================================

    Friend WithEvents TabContProj As System.Windows.Forms.TabControl
    Friend WithEvents TabProj As System.Windows.Forms.TabPage

    Friend WithEvents BtnCreateSolution As System.Windows.Forms.Button

    'Page Project

    Friend WithEvents LabEnergyCost As System.Windows.Forms.Label
    Friend WithEvents TextEnergyCost As System.Windows.Forms.TextBox
    Friend WithEvents LabCalculationPeriod As System.Windows.Forms.Label
    Friend WithEvents TextCalculationPeriod As System.Windows.Forms.TextBox
    Friend WithEvents LabInflation As System.Windows.Forms.Label
    Friend WithEvents TextInflation As System.Windows.Forms.TextBox
    Friend WithEvents LabAnualInterest As System.Windows.Forms.Label
    Friend WithEvents TextAnualInterest As System.Windows.Forms.TextBox
    Friend WithEvents LabelProjName As System.Windows.Forms.Label
    Friend WithEvents TextProjName As System.Windows.Forms.TextBox

    '================================================================
    'LIGHT SOURCES------------------------------------------------------
    '================================================================

    Friend WithEvents TabProjUnitSetup As System.Windows.Forms.TabPage

    'Page Unit Setup

    Friend WithEvents LabUnitWattage As System.Windows.Forms.Label
    Friend WithEvents TextUnitWattage As System.Windows.Forms.TextBox

End Class
