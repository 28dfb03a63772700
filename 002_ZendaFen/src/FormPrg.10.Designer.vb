Partial Class FormPrg
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextYourReferenceAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents LabYourReferenceTelephone As System.Windows.Forms.Label
    Friend WithEvents TextYourReferenceAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents TextYourReferenceTelephone As System.Windows.Forms.TextBox
    Friend WithEvents LabYourReferenceAddress As System.Windows.Forms.Label
    Friend WithEvents LabYourReferenceFax As System.Windows.Forms.Label
    Friend WithEvents TextYourReferenceCompany2 As System.Windows.Forms.TextBox
    Friend WithEvents TextYourReferenceFax As System.Windows.Forms.TextBox
    Friend WithEvents TextYourReferenceCompany1 As System.Windows.Forms.TextBox
    Friend WithEvents LabYourReferenceEmail As System.Windows.Forms.Label
    Friend WithEvents LabYourReferenceCompany As System.Windows.Forms.Label
    Friend WithEvents TextYourReferenceEmail As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxOurLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LabOurLogo As System.Windows.Forms.Label
    Friend WithEvents BtnOurLoadImage As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogImage As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabYourLogo As System.Windows.Forms.Label
    Friend WithEvents BtnYourLoadImage As System.Windows.Forms.Button
    Friend WithEvents PictureBoxYourLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TabBallast As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxBallastChanges As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxBallastChanges As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxParasiticPower As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxParasiticPower As System.Windows.Forms.CheckBox
    Friend WithEvents LabCostPerBallastUnit As System.Windows.Forms.Label
    Friend WithEvents TextCostPerBallast As System.Windows.Forms.TextBox
    Friend WithEvents LabCostPerBallast As System.Windows.Forms.Label
    Friend WithEvents LabBallastLifeTimeWith10ReductionUnit As System.Windows.Forms.Label
    Friend WithEvents LabBallastLifeTimeWith10Reduction As System.Windows.Forms.Label
    Friend WithEvents LabParasiticPowerUnit As System.Windows.Forms.Label
    Friend WithEvents TextParasiticPower As System.Windows.Forms.TextBox
    Friend WithEvents LabParasiticPower As System.Windows.Forms.Label
    Friend WithEvents LabTimeConnectedToPowerUnit As System.Windows.Forms.Label
    Friend WithEvents TextTimeConnectedToPower As System.Windows.Forms.TextBox
    Friend WithEvents LabTimeConnectedToPower As System.Windows.Forms.Label
    Friend WithEvents LabBallastReplacementCostUnit As System.Windows.Forms.Label
    Friend WithEvents TextBallastReplacementCost As System.Windows.Forms.TextBox
    Friend WithEvents LabBallastReplacementCost As System.Windows.Forms.Label
    Friend WithEvents LabEnergyPriceInflationUnit As System.Windows.Forms.Label
    Friend WithEvents CheckBoxEnergyPriceInflation As System.Windows.Forms.CheckBox
    Friend WithEvents TextEnergyPriceInflation As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxWattagePerAreaAndVolume As System.Windows.Forms.GroupBox
    Friend WithEvents LabRoomAreaUnit As System.Windows.Forms.Label
    Friend WithEvents TextRoomArea As System.Windows.Forms.TextBox
    Friend WithEvents LabRoomArea As System.Windows.Forms.Label

End Class
