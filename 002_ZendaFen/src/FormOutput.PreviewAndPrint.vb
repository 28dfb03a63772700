' Builds the page list for the print preview, the printer and the PDF printer, and lets the user
' choose which report pages are output. Pages are LCCclass.PageHead objects carried in the Tag of
' each tree node, and their Visible flag records the selection. Every preview, print or PDF path
' first refills the shared PageHeadsToShow list and resets CurrentPageHead to 0, and only then
' calls InvalidatePreview or Print. Picking a preset rewrites the Visible flags for the whole
' project. Any manual change clears the preset combo text, because the selection then no longer
' matches a preset.
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class FormOutput
    Inherits Form

#Region " Print preview "

    ''' <summary>
    ''' Rebuilds the preview from the pages listed in TreePages, in tree order, and skips any page
    ''' whose IsValid is false. For example, with 5 nodes of which 3 are valid, the preview gets 3
    ''' rows.
    ''' </summary>
    Private Sub BtnShowAllPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowAllPages.Click

        PageHeadsToShow.Clear()

        For Each TreeNode As TreeNode In TreePages.Nodes
            Dim PageHead As LCCclass.PageHead = CType(TreeNode.Tag, LCCclass.PageHead)
            ' Add only pages that will output something
            If PageHead.IsValid Then PageHeadsToShow.Add(PageHead)
        Next

        CurrentPageHead = 0 ' First page

        ' Updates the Print Preview
        PrintPreviewOutput.Rows = Math.Max(1, PageHeadsToShow.Count)
        PrintPreviewOutput.InvalidatePreview()

    End Sub

#End Region

#Region " Print and save "

    ''' <summary>
    ''' Prints every node in TreePages to the PDF printer, but only if FindPDFPrinter succeeds.
    ''' Unlike the preview, this path adds each page without checking IsValid.
    ''' </summary>
    Private Sub BtnCreatePDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCreatePDF.Click

        If FindPDFPrinter(True) Then

            PageHeadsToShow.Clear()

            For Each TreeNode As TreeNode In TreePages.Nodes
                PageHeadsToShow.Add(TreeNode.Tag)
            Next

            CurrentPageHead = 0 ' First page

            ' The printer name and the margins stored by page setup are written onto the document
            ' before printing, and they remain set after this handler returns.
            OutputDoc.PrinterSettings.PrinterName = Root.PDFPrinter
            OutputDoc.PrinterSettings.DefaultPageSettings.Margins = Root.PageMargins

            ' Under Mono the preview leaves its own controller on the document; this one prints.
            OutputDoc.PrintController = New StandardPrintController
            Try
                OutputDoc.Print()
            Catch expException As Exception
                ' An exception carrying exactly this message text counts as success and is
                ' ignored. Any other message is shown to the user with an offer to open the PDF
                ' printer selection dialog.
                If expException.Message <> "The operation completed successfully" Then
                    If MessageBox.Show(Root.Translate("The PDF file could not be created.") & vbCrLf & Root.Translate("Printer message") & ": " & expException.Message & vbCrLf & vbCrLf & Root.Translate("Would you like to open the PDF printer settings?"), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then DialogSelectPDFPrinter.ShowDialog()
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Prints every node in TreePages to a printer chosen in PrintDialog1. The document's printer
    ''' name is switched to DefaultPrinter before the dialog opens and put back at the end.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        Dim sOldPrinter As String = OutputDoc.PrinterSettings.PrinterName

        OutputDoc.PrinterSettings.PrinterName = DefaultPrinter

        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            PageHeadsToShow.Clear()

            For Each TreeNode As TreeNode In TreePages.Nodes
                PageHeadsToShow.Add(TreeNode.Tag)
            Next

            CurrentPageHead = 0 ' First page

            ' Under Mono the preview leaves its own controller on the document; this one prints.
            OutputDoc.PrintController = New StandardPrintController
            Try
                OutputDoc.Print()
            Catch expException As Exception
                MessageBox.Show(Root.Translate("The document could not be printed."), Root.ProgramTitleShort)
            End Try

        End If

        ' The earlier printer name is restored on every route: when the dialog is cancelled, after
        ' a print, and after a failed print.
        OutputDoc.PrinterSettings.PrinterName = sOldPrinter

    End Sub

#End Region

#Region " Print preview: Zoom "

    ''' <summary>
    ''' Handles both picking a list entry and typing, so the zoom follows each keystroke that forms
    ''' a valid number.
    ''' </summary>
    Private Sub ComboBoxZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxZoom.SelectedIndexChanged, ComboBoxZoom.TextChanged

        Dim sZoom As String

        If ComboBoxZoom.Text <> "" Then
            ' Removes the percent sign, if typed
            sZoom = ComboBoxZoom.Text.TrimEnd("%"c)
            ' Text that is not a positive number after the sign is removed leaves the zoom and the
            ' stored setting unchanged.
            If IsNumeric(sZoom) AndAlso CDbl(sZoom) > 0 Then
                ' The percentage becomes a scale factor. For example, "150%" becomes "150" and
                ' then 1.5, and "75" becomes 0.75.
                PrintPreviewOutput.Zoom = CDbl(sZoom) / 100
                ' The zoom is stored as the combo box shows it.
                Root.OutputZoom = ComboBoxZoom.Text
            End If
        End If

    End Sub

#End Region

#Region " Print attributes "

    ''' <summary>
    ''' Applies a named preset to the whole project. The combo text is translated back to its
    ''' untranslated key before matching, so the presets work in every interface language.
    ''' </summary>
    Private Sub ComboOutputPresets_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboOutputPresets.SelectedIndexChanged

        Dim PresetObjects As New Dictionary(Of LCCclass.PageHead.PageType, Boolean)
        Dim NodeList As ArrayList

        Select Case Root.TranslateBack(ComboOutputPresets.Text)
            Case "Presence method (standard)"
                PresetObjects.Add(LCCclass.PageHead.PageType.PageTitle, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageLuminaireSolutionCostComparison, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageLifeCycleCostDiagrams, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageCO2EmmitionDiagrams, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageSolutionSummary, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageLuminaireCostDetails, True)
            Case "Cost growth method"
                PresetObjects.Add(LCCclass.PageHead.PageType.PageTitle, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageSolutionCostGrowth, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageLuminaireCostGrowth, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageCostGrowthComparison, True)
            Case "Presence and cost growth method"
                PresetObjects.Add(LCCclass.PageHead.PageType.PageTitle, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageLuminaireSolutionCostComparison, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageLifeCycleCostDiagrams, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageCO2EmmitionDiagrams, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageSolutionSummary, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageLuminaireCostDetails, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageSolutionCostGrowth, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageLuminaireCostGrowth, True)
                PresetObjects.Add(LCCclass.PageHead.PageType.PageCostGrowthComparison, True)
            Case Else
                ' Text matching no preset leaves the page selection untouched. This includes the
                ' empty text that manual edits put into the combo.
                Exit Sub
        End Select

        ' All pages are hidden first, so that only the types listed in PresetObjects end up
        ' visible.
        Root.Project.SetVisibleStateForAllPages(False)
        Root.Project.SetVisibleStateForPages(PresetObjects)

        ' Updates the selection tree
        Select Case TabPagesSelection.SelectedIndex
            ' Only the tree on the active tab is rebuilt, because the other tab's tree is not
            ' refreshed here.
            Case 0
                TreePages.Nodes.Clear()
                Root.Project.GetVisiblePageNodes(TreePages, 0)
            Case 1
                TreeAllPages.Nodes.Clear()
                NodeList = Root.Project.GetPagesTreeNodes
                For Each SelNode As TreeNode In NodeList
                    TreeAllPages.Nodes.Add(SelNode)
                Next
        End Select

        ' The rebuilt tree has no selected node, so buttons that act on a selection are turned
        ' off.
        BtnRemoveOutputPage.Enabled = False
        BtnPageMoveUp.Enabled = False
        BtnPageMoveDown.Enabled = False

    End Sub

#End Region

#Region " Print attributes: Page setup "

    ''' <summary>
    ''' Stores the margins from the page setup dialog in Root.PageMargins. The PDF handlers later
    ''' copy that value onto the document.
    ''' </summary>
    Private Sub BtnPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPageSetup.Click

        If PageSetupDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Root.PageMargins = PageSetupDialog1.PageSettings.Margins

            ' The preview is redrawn from the first page so it shows the new margins.
            CurrentPageHead = 0
            PrintPreviewOutput.InvalidatePreview()

            ' The active tab's tree is rebuilt from the project. Here GetVisiblePageNodes gets -1,
            ' where the preset handler passes 0.
            Select Case TabPagesSelection.SelectedIndex
                Case 0
                    TreePages.Nodes.Clear()
                    Root.Project.GetVisiblePageNodes(TreePages, -1)
                Case 1
                    TreeAllPages.Nodes.Clear()
                    For Each SelectionNode As TreeNode In Root.Project.GetPagesTreeNodes
                        TreeAllPages.Nodes.Add(SelectionNode)
                    Next
            End Select

        End If

    End Sub

#End Region

#Region " Selection tree: Page popup menu "

    ''' <summary>
    ''' Prints only the page selected in the active tab's tree, after the same printer switch and
    ''' restore as BtnPrint_Click. This needs a selected node, which the right-click handlers set
    ''' before showing the menu.
    ''' </summary>
    Private Sub PrintPageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintPageToolStripMenuItem.Click

        Dim sOldPrinter As String = OutputDoc.PrinterSettings.PrinterName
        OutputDoc.PrinterSettings.PrinterName = DefaultPrinter

        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            PageHeadsToShow.Clear()

            If TabPagesSelection.SelectedIndex = 1 Then
                PageHeadsToShow.Add(TreeAllPages.SelectedNode.Tag)
            Else
                PageHeadsToShow.Add(TreePages.SelectedNode.Tag)
            End If

            CurrentPageHead = 0 ' First page

            ' Under Mono the preview leaves its own controller on the document; this one prints.
            OutputDoc.PrintController = New StandardPrintController
            Try
                OutputDoc.Print()
            Catch expException As Exception
                MessageBox.Show(Root.Translate("The document could not be printed."), Root.ProgramTitleShort)
            End Try

        End If

        OutputDoc.PrinterSettings.PrinterName = sOldPrinter

    End Sub

    ''' <summary>
    ''' Sends only the selected page of the active tab to the PDF printer. Errors here get a plain
    ''' message, without the printer-settings offer.
    ''' </summary>
    Private Sub CreatePDFToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreatePDFToolStripMenuItem.Click

        If FindPDFPrinter(True) Then

            PageHeadsToShow.Clear()

            If TabPagesSelection.SelectedIndex = 1 Then
                PageHeadsToShow.Add(TreeAllPages.SelectedNode.Tag)
            Else
                PageHeadsToShow.Add(TreePages.SelectedNode.Tag)
            End If

            CurrentPageHead = 0 ' First page

            OutputDoc.PrinterSettings.PrinterName = Root.PDFPrinter
            OutputDoc.PrinterSettings.DefaultPageSettings.Margins = Root.PageMargins

            ' Under Mono the preview leaves its own controller on the document; this one prints.
            OutputDoc.PrintController = New StandardPrintController
            Try
                OutputDoc.Print()
            Catch expException As Exception
                MessageBox.Show(Root.Translate("The PDF file could not be created."), Root.ProgramTitleShort)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Always acts on TreeAllPages, whatever tab is active. Image index 1 marks a visible page and
    ''' 2 a hidden one, the same convention the check-box click uses.
    ''' </summary>
    Private Sub AddPageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddPageToolStripMenuItem.Click

        Dim TreePageHead As LCCclass.PageHead

        TreePageHead = TreeAllPages.SelectedNode.Tag
        TreePageHead.Visible = True
        TreeAllPages.SelectedNode.ImageIndex = 1
        TreeAllPages.SelectedNode.SelectedImageIndex = 1
        BtnAddPage.Enabled = False
        BtnRemovePage.Enabled = True

        ' Clearing the preset text shows that the selection is now custom.
        ComboOutputPresets.Text = ""

    End Sub

    ''' <summary>
    ''' TreePages lists only visible pages, so there a hidden page's node is removed. TreeAllPages
    ''' keeps the node and only switches its image to the hidden mark.
    ''' </summary>
    Private Sub RemovePageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemovePageToolStripMenuItem.Click

        Select Case TabPagesSelection.SelectedIndex
            Case 0
                Dim PageHead As LCCclass.PageHead = TreePages.SelectedNode.Tag
                PageHead.Visible = False
                TreePages.SelectedNode.Remove()
            Case 1
                Dim PageHead As LCCclass.PageHead = TreeAllPages.SelectedNode.Tag
                PageHead.Visible = False
                TreeAllPages.SelectedNode.ImageIndex = 2
                TreeAllPages.SelectedNode.SelectedImageIndex = 2
                BtnRemovePage.Enabled = False
                BtnAddPage.Enabled = True
        End Select

        ComboOutputPresets.Text = ""

    End Sub

    ''' <summary>
    ''' Hit-tests the top-level nodes with a 1x1 rectangle at the click point. The menu opens only
    ''' over a node, and that node is selected first so the menu handlers can use it.
    ''' </summary>
    Private Sub TreePages_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreePages.NodeMouseClick

        ' Right click (popup menu)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            For Each Node As TreeNode In TreePages.Nodes
                If Node.Bounds.IntersectsWith(New Rectangle(e.X, e.Y, 1, 1)) Then
                    TreePages.SelectedNode = Node
                    ContextMenuOutputPage.Show(TreePages, e.Location)
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Move items are shown only on the first tab, where tree order is the output order. Add and
    ''' Remove are enabled from the page's Visible flag, so exactly one of them is active.
    ''' </summary>
    Private Sub ContextMenuOutputPage_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ContextMenuOutputPage.Opening

        Dim PageHead As LCCclass.PageHead
        If TabPagesSelection.SelectedIndex = 0 Then
            PageHead = CType(TreePages.SelectedNode.Tag, LCCclass.PageHead)
            MoveUpToolStripMenuItem.Visible = True
            MoveDownToolStripMenuItem.Visible = True
            ToolStripSeparator1.Visible = True
        Else
            PageHead = CType(TreeAllPages.SelectedNode.Tag, LCCclass.PageHead)
            MoveUpToolStripMenuItem.Visible = False
            MoveDownToolStripMenuItem.Visible = False
            ToolStripSeparator1.Visible = False
        End If

        If PageHead.Visible Then
            AddPageToolStripMenuItem.Enabled = False
            RemovePageToolStripMenuItem.Enabled = True
        Else
            AddPageToolStripMenuItem.Enabled = True
            RemovePageToolStripMenuItem.Enabled = False
        End If

    End Sub

#End Region

#Region " Selection tree: All pages: Node clicked "

    Private Sub TreeAllPages_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeAllPages.NodeMouseClick

        Select Case e.Button
            ' Left click (check box)
            Case Windows.Forms.MouseButtons.Left
                ' The check-box area is taken as a square one node-height wide, directly left of
                ' the node's bounds. For example, Bounds X=40, Y=20, Height=16 gives a square from
                ' X=24 to 40 and Y=20 to 36. A click at (30,25) toggles the page, while a click at
                ' (50,25) on the label does not.
                Dim rectCheckBox As Rectangle = New Rectangle(e.Node.Bounds.X - e.Node.Bounds.Height, e.Node.Bounds.Y, e.Node.Bounds.Height, e.Node.Bounds.Height)
                If rectCheckBox.IntersectsWith(New Rectangle(e.X, e.Y, 1, 1)) Then
                    Dim TreePageHead As LCCclass.PageHead = e.Node.Tag
                    If TreePageHead.Visible Then
                        TreePageHead.Visible = False
                        e.Node.ImageIndex = 2
                        e.Node.SelectedImageIndex = 2
                        BtnAddPage.Enabled = True
                        BtnRemovePage.Enabled = False
                        ComboOutputPresets.Text = ""
                    Else
                        TreePageHead.Visible = True
                        e.Node.ImageIndex = 1
                        e.Node.SelectedImageIndex = 1
                        BtnAddPage.Enabled = False
                        BtnRemovePage.Enabled = True
                        ComboOutputPresets.Text = ""
                    End If
                End If

                ' Right click (popup menu)
            Case Windows.Forms.MouseButtons.Right
                ' The node is selected before the menu opens, because the menu and its Opening
                ' handler read SelectedNode.
                TreeAllPages.SelectedNode = e.Node
                ContextMenuOutputPage.Show(TreeAllPages, e.Location)

        End Select

    End Sub

#End Region

    ''' <summary>
    ''' Marks every page visible and refills TreeAllPages with new nodes from the project, so every
    ''' image shows the new state. No node is selected afterwards, so both single-page buttons are
    ''' turned off.
    ''' </summary>
    Private Sub BtnAddAllPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddAllPages.Click

        Root.Project.SetVisibleStateForAllPages(True)

        TreeAllPages.Nodes.Clear()

        For Each SelectionNode As TreeNode In Root.Project.GetPagesTreeNodes
            TreeAllPages.Nodes.Add(SelectionNode)
        Next

        BtnAddPage.Enabled = False
        BtnRemovePage.Enabled = False

    End Sub

    ''' <summary>
    ''' Same rebuild as above, but every page is hidden first.
    ''' </summary>
    Private Sub BtnRemoveAllPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveAllPages.Click

        Root.Project.SetVisibleStateForAllPages(False)

        TreeAllPages.Nodes.Clear()

        For Each SelectionNode As TreeNode In Root.Project.GetPagesTreeNodes
            TreeAllPages.Nodes.Add(SelectionNode)
        Next

        BtnAddPage.Enabled = False
        BtnRemovePage.Enabled = False

    End Sub

#Region " Close button "

    ''' <summary>
    ''' Only closes the form. Page selections were already written to the PageHead objects as each
    ''' change was made.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click

        Me.Close()

    End Sub

#End Region

End Class
