' Lets the user pick a PDF printer from the installed printers and stores the choice in the shared
' Root object. The combo box is refreshed whenever the form is activated or its visibility
' changes. OK writes the selected name to Root.PDFPrinter and sets OkPressed, while Cancel clears
' it, so callers read OkPressed after the dialog closes to learn whether a printer was chosen.
Imports System.Drawing.Printing

Public Class DialogSelectPDFPrinter
#Region "Declarations"
    Private Root As LCCclass.Root = FormPrg.Root
    ''' <summary>
    ''' Set True only by a successful OK and False by Cancel; closing the window any other way
    ''' leaves the previous value.
    ''' </summary>
    Public OkPressed As Boolean
#End Region
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        OkPressed = False
        Me.Close()
    End Sub
    Public Function UpdatePrinterList() As Boolean
        ' Runs on every activation and showing (Xvfb has no activation), so the Contains check keeps
        ' printers from being listed twice.
        ' Printers installed meanwhile are appended; removed ones stay listed. The combo box is
        ' sorted, so order stays alphabetical.
        For Each printername As String In PrinterSettings.InstalledPrinters
            If Not ComboBoxPDFPrinter.Items.Contains(printername) Then
                ComboBoxPDFPrinter.Items.Add(printername)
            End If
        Next
    End Function
    ''' <summary>
    ''' Rebuilds the list from scratch by clearing it first, so printers that were removed drop out,
    ''' unlike UpdatePrinterList.
    ''' </summary>
    Public Function UpdatePrinterListOld() As Boolean
        ComboBoxPDFPrinter.Items.Clear()
        For i As Integer = 0 To PrinterSettings.InstalledPrinters.Count - 1
            ComboBoxPDFPrinter.Items.Add(PrinterSettings.InstalledPrinters.Item(i).ToString)
        Next
    End Function
    Private Sub DialogSelectPDFPrinter_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.VisibleChanged
        UpdatePrinterList()
    End Sub

    Private Sub DialogUpdateAvaliable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The title is the short program title plus the translated caption, for example "Name -
        ' Select PDF printer".
        Me.Text = FormPrg.Root.ProgramTitleShort & " - " & FormPrg.Root.Translate("Select PDF printer")
        FormPrg.setLangVal(LabMessage, False)
        FormPrg.setLangVal(GroupBoxPDFExport, False)
        FormPrg.setLangVal(LabPDFPrinter, False)
        FormPrg.setLangVal(GroupBoxdoPDF, False)


        FormPrg.setLangVal(LabdoPDFDescription, False)
        FormPrg.setLangVal(BtnOK, False)
        FormPrg.setLangVal(BtnCancel, False)

    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Only empty text is rejected here; the dialog then stays open so the user can choose.
        If ComboBoxPDFPrinter.Text = "" Then
            MessageBox.Show(Root.Translate("Please select a PDF printer from the list."), Root.ProgramTitleShort)
        Else
            Root.PDFPrinter = ComboBoxPDFPrinter.Text
            OkPressed = True
            Me.Close()
        End If

    End Sub

    Private Sub LinkLabdoPDF_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabdoPDF.LinkClicked
        Root.OpenWithDesktop("www.dopdf.com")
        LinkLabdoPDF.LinkVisited = True
    End Sub
End Class
