' Shows an About dialog whose title, product line, file version, release date, description, link
' text and logo are filled in on load from the shared Root object and the main form, with the
' contact block, link and logo chosen by Root.ProgramCompany. Closing the dialog re-enables the
' main form, and clicking the link passes its current text to Root.OpenWithDesktop.
Imports LCCclass
Public Class FormAbout
	''' <summary>
	''' Taken from FormPrg when the form is constructed; the code below uses this field and
	''' FormPrg.Root interchangeably.
	''' </summary>
	Dim Root As LCCclass.Root = FormPrg.Root

#Region "Buttons..."
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Runs on every close, whether from the OK button or the window frame, so the main form is
    ''' re-enabled however the dialog ends.
    ''' </summary>
    Private Sub FormAbout_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormPrg.Enabled = True
    End Sub

    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Me.Text = String.Concat(Root.ProgramTitleShort, " - ", FormPrg.Root.Translate("About"))
		LabProduct.Text = String.Concat(FormPrg.Root.ProgramTitle, " ", Root.ProgramVersion, " ", Root.ProgramCompanyStr)
		LabFileVersion.Text = String.Concat(FormPrg.Root.Translate("File version"), ": XML file version ", FormPrg.Root.FileVersion)
		LabReleaseDate.Text = String.Concat(FormPrg.Root.Translate("Release date"), ": ", FormPrg.PrgReleaseDate.ToShortDateString)

		' The translated description comes first, then the company case appends its own contact
		' block, and the shared credit line is appended last.
		Dim Description As String = String.Concat(FormPrg.Root.Translate("[PrgDescription]"), vbNewLine)
		Select Case Root.ProgramCompany
			Case ProgramCompanies.Gartetor
				Description &= "Programmet er utviklet av Brisavik for Gartetor." & vbNewLine
				Description &= vbNewLine & "Gartetor" & vbNewLine & "Sampleveien 1" & vbNewLine & "NO-0000 Sampleby" & vbNewLine & "Norway" & vbNewLine
			Case ProgramCompanies.Bellelio
				Description &= vbNewLine & "Bellelio Lighting Limited" & vbNewLine & "Example Street" & vbNewLine & _
				"Sampletown" & vbNewLine & "Samplecounty AB1 2CD" & vbNewLine & "United Kingdom" & vbNewLine
			Case Else
				Description &= vbNewLine & "Brisavik Group" & vbNewLine & "SE-000 00 Exampleby" & vbNewLine & "Sweden" & vbNewLine
		End Select
		Description &= vbNewLine & "Created by Brisavik, Erik Sample and Lena Example."
		TextDescription.Text = Description

		Me.BtnOK.Text = FormPrg.Root.Translate("OK")

		' Only Gartetor and Bellelio replace the logo; every other company keeps the designer's
		' Brisavik image.
		Select Case Root.ProgramCompany
			' This case and Case Else set the same translated link text and keep the default logo.
			Case ProgramCompanies.Brisavik
				Me.LinkBrisavik.Text = FormPrg.Root.Translate("www.brisavik.com")
			Case ProgramCompanies.Gartetor
				Me.LinkBrisavik.Text = "www.gartetor.example"
				Me.PictureBoxLogo.Image = My.Resources.gartetor
			Case ProgramCompanies.Bellelio
				Me.LinkBrisavik.Text = "www.belleliolighting.example"
				Me.PictureBoxLogo.Image = My.Resources.Bellelio
			Case Else
				Me.LinkBrisavik.Text = FormPrg.Root.Translate("www.brisavik.com")
        End Select

	End Sub


    Private Sub LinkBrisavik_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBrisavik.LinkClicked

        ' The displayed link text is also the target opened, so whatever Load put in the label
        ' decides where the click goes.
        Root.OpenWithDesktop(Me.LinkBrisavik.Text)
        Me.LinkBrisavik.LinkVisited = True

    End Sub
End Class
