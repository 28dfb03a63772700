Partial Class FormPrg
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextOurReferenceCompany1 As System.Windows.Forms.TextBox
    Friend WithEvents LabOurReferenceCompany As System.Windows.Forms.Label
    Friend WithEvents TextOurReferenceAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents TextOurReferenceAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents LabOurReferenceAddress As System.Windows.Forms.Label
    Friend WithEvents TextOurReferenceCompany2 As System.Windows.Forms.TextBox
    Friend WithEvents CheckExistingSolution As System.Windows.Forms.CheckBox
    Friend WithEvents MenuProjTreeSolution As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateNewLumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuProjTreeLum As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemRemoveLuminaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DublicateSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DublicateLumToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLuminaireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteLuminaireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnLightSourceGuide As System.Windows.Forms.Button
    Friend WithEvents CheckBoxIncluded As System.Windows.Forms.CheckBox
    Friend WithEvents BtnGetFromLampLifeTime As System.Windows.Forms.Button
    Friend WithEvents BtnOurReferenceSaveAsDefault As System.Windows.Forms.Button
    Friend WithEvents LabDate As System.Windows.Forms.Label
    Friend WithEvents TextDate As System.Windows.Forms.TextBox
    Friend WithEvents LabNotes As System.Windows.Forms.Label
    Friend WithEvents TextSolNotes As System.Windows.Forms.TextBox
    Friend WithEvents TabNotes As System.Windows.Forms.TabPage
    Friend WithEvents TextNotes As System.Windows.Forms.TextBox
    Friend WithEvents ImageListTreeIcons As System.Windows.Forms.ImageList
    Friend WithEvents MenuProjTreeProject As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateNewSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabInstallation As System.Windows.Forms.TabPage
    Friend WithEvents LabControlEqUnit As System.Windows.Forms.Label
    Friend WithEvents TextControlEq As System.Windows.Forms.TextBox
    Friend WithEvents LabControlEq As System.Windows.Forms.Label
    Friend WithEvents LabOtherCostsUnit As System.Windows.Forms.Label
    Friend WithEvents TextOtherCosts As System.Windows.Forms.TextBox
    Friend WithEvents LabOtherCosts As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabOpenFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OpenRecentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabCO2UnitKVAh As System.Windows.Forms.Label
    Friend WithEvents LabCO2FactorCO As System.Windows.Forms.Label
End Class
