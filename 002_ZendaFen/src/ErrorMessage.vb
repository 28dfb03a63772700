''' <summary>
''' Modal error dialog. A caller passes a title, an optional message and a flag for the contact rows
''' to the ShowDialog overload, which takes the shared root object from FormPrg, fills the labels
''' and then opens the form. The Load handler and both link handlers read Root, so the form must be
''' opened through this overload; the parameterless ShowDialog leaves Root as Nothing. OK and Cancel
''' each set the matching DialogResult and close the form.
''' </summary>
Public Class ErrorMessage

    '----------------------------------------------------------------------------------------------------------------------------------------
    ' Property's

    ' Title of error message.
    Public WriteOnly Property Title As String
        Set(value As String)
            LabTitle.Text = value
            ' An empty string hides the label instead of showing a blank one.
            LabTitle.Visible = (value <> "")
        End Set
    End Property

    ' Error message.
    Public WriteOnly Property Message As String
        Set(value As String)
            LabMessage.Text = value
            LabMessage.Visible = (value <> "")
        End Set
    End Property

    '----------------------------------------------------------------------------------------------------------------------------------------
    ' Root object.

    Private Root As LCCclass.Root

    '----------------------------------------------------------------------------------------------------------------------------------------
    ' Shows the dialog.

    Public Overloads Function ShowDialog(ByVal Title As String, _
    Optional ByVal Message As String = "", _
    Optional ByVal ShowContact As Boolean = True) As DialogResult

        ' Root must be set before the base ShowDialog below, because the Load event it raises
        ' reads Root.
        Root = FormPrg.Root

        Me.Title = Title
        Me.Message = Message
        ' One flag shows or hides the contact label and both link rows together; by default they
        ' are shown.
        LabContact.Visible = ShowContact
        TableLayoutPanelWWW.Visible = ShowContact
        TableLayoutPanelEMail.Visible = ShowContact

        ' Show the dialog
        Return ShowDialog()

    End Function

    '----------------------------------------------------------------------------------------------------------------------------------------
    ' OK Button click event.

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' On a modal form, setting DialogResult already ends the dialog, and ShowDialog returns
        ' this value.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------
    ' Cancel Button click event

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------
    ' Form load 

    Private Sub DialogErrorMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window caption is the program's short title; the caller's Title goes to LabTitle
        ' instead.
        Text = Root.ProgramTitleShort

        ' Translate.
        Root.TranslateObject(LabContact)
        ' LabTitle and LabMessage are not translated here, because they hold text supplied by the
        ' caller.
        Root.TranslateObject(LabWWW)
        Root.TranslateObject(LinkLabWWW)
        Root.TranslateObject(LabEMail)
        Root.TranslateObject(LinkLabEMail)
        Root.TranslateObject(OK_Button)
        Root.TranslateObject(Cancel_Button)

    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------
    ' Web page link.

    Private Sub LinkLabWWW_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabWWW.LinkClicked
        ' The address goes through Translate before it is opened, so a translation can replace it.
        Root.OpenWithDesktop(Root.Translate("www.brisavik.com"))
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------
    ' E-mail link

    Private Sub LinkLabEMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabEMail.LinkClicked
        ' "mailto:" is added after translation, so only the address itself is looked up.
        Root.OpenWithDesktop("mailto:" & Root.Translate("lcc@brisavik.co.uk"))
    End Sub

End Class
