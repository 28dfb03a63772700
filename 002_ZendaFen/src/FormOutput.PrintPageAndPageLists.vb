' Draws the pages of the printed or previewed output and manages which pages appear and in what
' order. The PrintPage handler draws a shared header and footer, then picks a drawing method by
' the current page head's type (one of them, the solution summary, is defined here), or draws an
' error box when the head is invalid. PageHeadsToShow and CurrentPageHead are the shared state:
' the double-click handlers replace the list with one page and reset the index before invalidating
' the preview, and PrintPage advances the index and sets HasMorePages until the list ends. The
' remaining handlers rebuild the two page trees when the tab changes, toggle each page's Visible
' flag, and reorder pages by updating PageNumber.
Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form

#Region "Private Variables"
#End Region

#Region "Core"

    ''' <summary>
    ''' Lays the summary out top to bottom with ContentPos as a running cursor that starts 50 units
    ''' below the page top. Each row puts a translated label on the left and hands the value to
    ''' WriteColumnValue on the right. The luminaire types are read from the child nodes of
    ''' Solution.Node, whose Tag objects are luminaires.
    ''' </summary>
    Public Function PageSolutionSummary(ByVal Project As LCCclass.Project, ByVal Solution As LCCclass.Solution, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Rectangle) As Boolean
        Dim ContentPos As PointF = PageArea.Location
        ContentPos.Y += 50
        Dim SizeName As New SizeF(PageArea.Width * 2 / 2, 20)
        Dim SizeValue As New SizeF(PageArea.Width - SizeName.Width, 20)
        Dim NameFormatSolutions As New StringFormat()
        NameFormatSolutions.Trimming = StringTrimming.EllipsisCharacter
        NameFormatSolutions.Alignment = StringAlignment.Center
        NameFormatSolutions.LineAlignment = StringAlignment.Far
        Dim ValueFormat As New StringFormat()
        ValueFormat.Trimming = StringTrimming.EllipsisCharacter

        'Width of greatest value (unit has greatest width)
        Dim allText(0) As String
        ' The unit text with an "M" prefix is measured as the widest value that can occur, and its
        ' width becomes MaxWidthValue, which the rows pass to WriteColumnValue.
        allText(0) = "M" & Project.UnitWattage.Text & "/" & Root.Translate("year")
        Dim SizeText As SizeF = Me.MeasureString(allText, FontUnit, 300, e)
        Dim MaxWidthValue As Integer = SizeText.Width

        Dim HeadingSize As SizeF = New SizeF(PageArea.Width, 38)
        Dim Heading As String = Root.Translate("Luminaire solution summary") & " - " & Solution.Name
        ' The heading font comes from getSizeRegulatedFont, given the heading text and its 38-unit
        ' box, because solution names vary in length.
        Dim HeadingFont As Font = getSizeRegulatedFont(e, Heading, FontHeading1, HeadingSize, 4)
        e.Graphics.DrawString(Root.Translate("Luminaire solution summary") & " - " & Solution.Name, HeadingFont, Brushes.Black, New RectangleF(ContentPos.X, ContentPos.Y, PageArea.Width, 38), FormatHeading)
        ' Advances by 40, which is the 38-unit heading box plus a 2-unit gap.
        ContentPos.Y += 40

        'Notes
        If Not Solution.Notes = "" Then
            e.Graphics.DrawString(Root.Translate("Notes"), FontHeading2, Brushes.Black, New RectangleF(ContentPos, New SizeF(PageArea.Width, 30)))
            ContentPos.Y += 30
            ' The measuring area is the full page width and ten lines high, so the notes rectangle
            ' is never taller than ten lines. Text beyond that is cut by the ellipsis trimming of
            ' ValueFormat.
            Dim SizeCell As New SizeF(PageArea.Width, LineHeight * 10)
            Dim RectLastMaterial As New RectangleF(ContentPos, e.Graphics.MeasureString(Solution.Notes, FontValue, SizeCell, ValueFormat))
            e.Graphics.DrawString(Solution.Notes, FontValue, Brushes.Black, RectLastMaterial, ValueFormat)
            ' Moves past the measured notes height plus one empty line before the next section.
            ContentPos.Y += RectLastMaterial.Height + LineHeight
        End If

        'General information
        e.Graphics.DrawString(Root.Translate("General information"), FontHeading2, Brushes.Black, New RectangleF(ContentPos, New SizeF(PageArea.Width, 30)))
        ContentPos.Y += 30

        'Kuantity of luminaire types
        e.Graphics.DrawString(Root.Translate("Number of luminaire types"), FontNormal, Brushes.Black, New RectangleF(ContentPos, New SizeF(SizeName.Width, LineHeight)), FormatHeading)
        ' The number of luminaire types is the child node count of the solution node, the same
        ' collection the table at the end iterates.
        WriteColumnValue(FormatValue(Solution.Node.Nodes.Count, "", False, -1, 0, True, "", ""), MaxWidthValue, New RectangleF(ContentPos.X + SizeName.Width, ContentPos.Y, SizeValue.Width, LineHeight), Brushes.Black, e, FontValue)
        ContentPos.Y += LineHeight

        'Existing solution
        e.Graphics.DrawString(Root.Translate("Existing solution"), FontNormal, Brushes.Black, New RectangleF(ContentPos, New SizeF(SizeName.Width, LineHeight)), FormatHeading)
        ' The yes/no answer goes through FormatValue with a zero number and the translated word as
        ' a text argument, so it is drawn in the same column style as the numeric rows.
        If Solution.Existing Then
            WriteColumnValue(FormatValue(0, "", False, -1, 0, False, Root.Translate("Yes"), ""), MaxWidthValue, New RectangleF(ContentPos.X + SizeName.Width, ContentPos.Y, SizeValue.Width, LineHeight), Brushes.Black, e, FontValue)
        Else
            WriteColumnValue(FormatValue(0, "", False, -1, 0, False, Root.Translate("No"), ""), MaxWidthValue, New RectangleF(ContentPos.X + SizeName.Width, ContentPos.Y, SizeValue.Width, LineHeight), Brushes.Black, e, FontValue)
        End If
        ContentPos.Y += LineHeight

        'Quantity of luminaires
        e.Graphics.DrawString(Root.Translate("Number of luminaires"), FontNormal, Brushes.Black, New RectangleF(ContentPos, New SizeF(SizeName.Width, LineHeight)), FormatHeading)
        WriteColumnValue(FormatValue(Solution.NumberOfLuminaires, "", False, -1, 0, True, "", ""), MaxWidthValue, New RectangleF(ContentPos.X + SizeName.Width, ContentPos.Y, SizeValue.Width, LineHeight), Brushes.Black, e, FontValue)
        ContentPos.Y += LineHeight

        'Total energy consumption
        e.Graphics.DrawString(Root.Translate("Total energy consumption/year"), FontNormal, Brushes.Black, New RectangleF(ContentPos, New SizeF(SizeName.Width, LineHeight)), FormatHeading)
        ' The cursor is not advanced after this row; each branch below adds its own spacing.
        WriteColumnValue(FormatValue(Solution.EnergyConsumptionPerYear(True, True), Project.UnitWattage.Text & "/" & Root.Translate("year"), True, 1, 0, True, "", ""), MaxWidthValue, New RectangleF(ContentPos.X + SizeName.Width, ContentPos.Y, SizeValue.Width, LineHeight), Brushes.Black, e, FontValue)

        ' Per-volume wattage is only considered when per-area wattage is enabled. Each extra row
        ' first moves down one line, and both branches end with a 30-unit gap before the next
        ' heading.
        If Project.WattagePerAreaEnabled Then
            ContentPos.Y += LineHeight
            e.Graphics.DrawString(Root.Translate("Wattage per area"), FontNormal, Brushes.Black, New RectangleF(ContentPos, New SizeF(SizeName.Width, LineHeight)), FormatHeading)
            ' Usage wattage is divided by room area. For example, a usage wattage of 1200 over an
            ' area of 60 gives 20 per m2 in the project's wattage unit.
            WriteColumnValue(FormatValue(Solution.UsageWattage / Project.RoomArea.ValueAsDouble, Project.UnitWattage.Text & "/m2", False, 2, 1, True, "", ""), MaxWidthValue, New RectangleF(ContentPos.X + SizeName.Width, ContentPos.Y, SizeValue.Width, LineHeight), Brushes.Black, e, FontValue)

            If Project.WattagePerVolumeEnabled Then
                ContentPos.Y += LineHeight
                e.Graphics.DrawString(Root.Translate("Wattage per volume"), FontNormal, Brushes.Black, New RectangleF(ContentPos, New SizeF(SizeName.Width, LineHeight)), FormatHeading)
                WriteColumnValue(FormatValue(Solution.UsageWattage / Solution.Volume, Project.UnitWattage.Text & "/m3", False, 2, 1, True, "", ""), MaxWidthValue, New RectangleF(ContentPos.X + SizeName.Width, ContentPos.Y, SizeValue.Width, LineHeight), Brushes.Black, e, FontValue)
            End If
            ContentPos.Y += 30
        Else
            ContentPos.Y += 30
        End If

        'Luminaires detailed
        e.Graphics.DrawString(Root.Translate("Luminaire types"), FontHeading2, Brushes.Black, New RectangleF(ContentPos, New SizeF(PageArea.Width, 30)))
        ContentPos.Y += 30
        ' The table has three columns. The first is half the page width, and OffsetBetweenColumns
        ' is half of the remainder. For a 700-unit page, the type name is at X, the count at X+350
        ' and the energy at X+525, with each value cell 175 wide.
        Dim LuminaireDetailedPosition As New RectangleF(ContentPos.X, ContentPos.Y, PageArea.Width / 2, LineHeight)
        Dim OffsetBetweenColumns As Integer = Math.Round((PageArea.Width - LuminaireDetailedPosition.Width) / 2)
        e.Graphics.DrawString(Root.Translate("Luminaire type"), FontHeading4, Brushes.Black, LuminaireDetailedPosition, FormatHeading)
        e.Graphics.DrawString(Root.Translate("Number of luminaires"), FontHeading4, Brushes.Black, New RectangleF(LuminaireDetailedPosition.Right, LuminaireDetailedPosition.Y, LuminaireDetailedPosition.Width, LuminaireDetailedPosition.Height), FormatHeading)
        e.Graphics.DrawString(Root.Translate("Total energy consumption/year"), FontHeading4, Brushes.Black, New RectangleF(LuminaireDetailedPosition.Right + OffsetBetweenColumns, LuminaireDetailedPosition.Y, LuminaireDetailedPosition.Width, LuminaireDetailedPosition.Height), FormatHeading)
        LuminaireDetailedPosition.Y += LineHeight

        Dim Luminaire As LCCclass.Luminaire
        For i As Integer = 0 To Solution.Node.Nodes.Count - 1
            ' Each child node's Tag is taken as a luminaire, so the solution node must hold only
            ' luminaire nodes.
            Luminaire = Solution.Node.Nodes.Item(i).Tag
            e.Graphics.DrawString(Luminaire.NodeName(False), FontValue, Brushes.Black, LuminaireDetailedPosition, FormatHeading)
            ' The count column gets 0 as the maximum width, while the energy column below uses
            ' MaxWidthValue.
            WriteColumnValue(FormatValue(Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, "", False, -1, 0, True, "", ""), 0, New RectangleF(LuminaireDetailedPosition.Right, LuminaireDetailedPosition.Y, OffsetBetweenColumns, LuminaireDetailedPosition.Height), Brushes.Black, e, FontValue)
            ' Yearly energy per type is load times the usage factor percentage divided by 100,
            ' times operating hours, times the luminaire count. For example, a load of 50 at 80 %
            ' for 4000 hours with 10 luminaires gives 50 × 0.8 × 4000 × 10 = 1,600,000 before
            ' FormatValue formats it.
            WriteColumnValue(FormatValue((Luminaire.TotalLoad.ValueAsDouble * Luminaire.UsageFactorAsValue.ValueAsDouble / 100) * Luminaire.OperatingHours.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitWattage.Text & "/" & Root.Translate("year"), True, 1, 0, True, "", ""), MaxWidthValue, New RectangleF(LuminaireDetailedPosition.Right + OffsetBetweenColumns, LuminaireDetailedPosition.Y, OffsetBetweenColumns, LuminaireDetailedPosition.Height), Brushes.Black, e, FontValue)
            LuminaireDetailedPosition.Y += LineHeight
            ' The check runs after a row is drawn, so at most 41 rows (indexes 0 to 40) are
            ' listed. After that, an ellipsis goes on the next line and the loop stops.
            If i = 40 Then
                e.Graphics.DrawString("...", FontValue, Brushes.Black, LuminaireDetailedPosition, FormatHeading)
                Exit For
            End If
        Next

    End Function
#End Region

#Region "Handles"

    ''' <summary>
    ''' Runs once per page of the print document. The guard only draws while CurrentPageHead is a
    ''' valid index into PageHeadsToShow. Printer settings are refreshed only for the first page
    ''' head.
    ''' </summary>
    Private Sub OutputDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles OutputDoc.PrintPage
        If PageHeadsToShow.Count > 0 And PageHeadsToShow.Count > CurrentPageHead Then
            'Update Printer Settings
            If CurrentPageHead = 0 Then Root.UpdatePrinterSettings(e)
            ' On paper the pages are drawn in 1/100 inch as points scaled by 0.72: Mono's PostScript
            ' graphics place text in points whatever the page unit, and ignore PageScale.
            If TypeOf OutputDoc.PrintController Is System.Drawing.Printing.StandardPrintController Then
                e.Graphics.PageUnit = GraphicsUnit.Point
                ' A scale of 0.72 on both axes turns hundredths of an inch into points (1/72
                ' inch). For example, 100 units becomes 72 points, which is one inch. The preview
                ' does not take this branch.
                e.Graphics.Transform = New Drawing2D.Matrix(0.72, 0, 0, 0.72, 0, 0)
            End If

            Dim CurrentHead As LCCclass.PageHead = PageHeadsToShow(CurrentPageHead)
            Dim ProjectClass As LCCclass.Project = Root.Project
            ' All header, footer and page content is positioned relative to this copy of the
            ' printer paper rectangle.
            Dim PageArea As Rectangle = New Rectangle(Root.PrinterPaperRect.X, Root.PrinterPaperRect.Y, Root.PrinterPaperRect.Width, Root.PrinterPaperRect.Height)
            ' The footer font is 2.8 mm high and is disposed once both footer strings are drawn.
            Dim FontFooter As New Font("Arial", 2.8, FontStyle.Regular, GraphicsUnit.Millimeter)

            Dim LogoWidth As Integer = 0
            ' The project logo is drawn only when its buffer holds more than one byte. DelLogo
            ' scales it to 25 units high but never enlarges it. A 100-pixel-high logo gets 0.25,
            ' while a 20-pixel one would get 1.25 and is clamped to 1.
            If Root.Project.OurLogoBuffer.Length > 1 Then
                Dim ImageLogo As Image = Root.Project.OurLogo
                Dim DelLogo As Double = 25 / ImageLogo.Height
                If DelLogo > 1 Then DelLogo = 1
                LogoWidth = ImageLogo.Width * DelLogo
                Using ScaledLogo As New System.Drawing.Bitmap(ImageLogo, ImageLogo.Width * DelLogo, ImageLogo.Height * DelLogo)
                    e.Graphics.DrawImage(ScaledLogo, PageArea.X, PageArea.Y)
                End Using
                ImageLogo.Dispose()
            End If

            ' The centre of the title is shifted right by a quarter of the logo width. With Right
            ' at 800 and a 100-wide logo, the centre is (800 + 50) / 2 = 425.
            e.Graphics.DrawString(Root.ProgramTitleShort & " | " & Root.Project.ProjectName, FontFooter, Brushes.Gray, (PageArea.Right + LogoWidth / 2) / 2, PageArea.Y + 10, FormatAlignCenter)
            e.Graphics.DrawString(Root.Project.CreationDate.Text, FontFooter, Brushes.Gray, PageArea.Right, PageArea.Y + 10, FormatAlignRight)

            ' The header rule sits 28 units below the top, just under the logo, which is at most
            ' 25 units high.
            e.Graphics.DrawLine(Pens.Gray, PageArea.X, PageArea.Y + 28, PageArea.Right, PageArea.Y + 28)

            '---

            Dim ImageBrisavik As Image
            ' The bottom-left logo resource depends on the program company value. The default case
            ' is indented 16 units more than the other two.
            Select Case Root.ProgramCompany
                Case LCCclass.ProgramCompanies.GartetorNO
                    ImageBrisavik = My.Resources.Print_Loggo_Gartetor
                    e.Graphics.DrawImage(ImageBrisavik, PageArea.X, PageArea.Bottom - ImageBrisavik.Height - 2)
                Case LCCclass.ProgramCompanies.Bellelio
                    ImageBrisavik = My.Resources.Print_Loggo_Bellelio
                    e.Graphics.DrawImage(ImageBrisavik, PageArea.X, PageArea.Bottom - ImageBrisavik.Height - 2)
                Case Else
                    ImageBrisavik = My.Resources.Print_Loggo_Brisavik
                    e.Graphics.DrawImage(ImageBrisavik, PageArea.X + 16, PageArea.Bottom - ImageBrisavik.Height - 2)
            End Select

            ' The footer rule sits 5 units above the logo, or 18 above it when the logo is under
            ' 20 units tall. For a bottom of 1100, a 40-high logo puts the rule at 1055 and a
            ' 15-high logo puts it at 1067.
            Dim LineStart As Integer = PageArea.Bottom - ImageBrisavik.Height - 5
            If ImageBrisavik.Height < 20 Then LineStart = PageArea.Bottom - ImageBrisavik.Height - 18
            e.Graphics.DrawLine(Pens.Gray, PageArea.X, LineStart, PageArea.Right, LineStart)
            ' The page counter has the form "current(total)", for example "3(7)" on the third of
            ' seven pages.
            e.Graphics.DrawString(CurrentPageHead + 1 & "(" & PageHeadsToShow.Count & ")", FontFooter, Brushes.Gray, PageArea.Right, LineStart + 3, FormatAlignRight)

            Dim strFooter As String = ""
            Dim offset As Double = 0
            ' One company value gets its own footer text and a 26-unit offset. All others get the
            ' common text with no offset.
            If Root.ProgramCompany = LCCclass.ProgramCompanies.GartetorNO Then
                strFooter &= Root.ProgramTitle & " | " & Root.ProgramVersion & " | Program utviklet for Gartetor ©Brisavik Belysning AS"
                ' Shifts the centred Gartetor footer 26 units right of the point used for the other
                ' companies.
                offset = 26
            Else
                strFooter &= Root.ProgramTitle & " | " & Root.ProgramVersion & " | © BRISAVIK"
            End If
            ' For this company value, the footer built by the Else branch is replaced by title and
            ' version only, and the offset stays 0.
            If Root.ProgramCompany = LCCclass.ProgramCompanies.Bellelio Then
                strFooter = Root.ProgramTitle & " | " & Root.ProgramVersion
            End If

            ' The footer is centred like the header title, shifted by a quarter of the bottom
            ' logo's width plus the company offset.
            e.Graphics.DrawString(strFooter, FontFooter, Brushes.Gray, (PageArea.Right + ImageBrisavik.Width / 2) / 2 + offset, LineStart + 3, FormatAlignCenter)
            ' The footer shows today's date, while the header shows the project's creation date.
            e.Graphics.DrawString(Date.Now.Date, FontFooter, Brushes.Gray, PageArea.Right, LineStart + 19, FormatAlignRight)
            FontFooter.Dispose()

            '---- Page output

            If CurrentHead.IsValid Then
                ' Project-wide pages receive the project. Per-item pages receive
                ' CurrentHead.Content, which must hold the type that page's drawing method
                ' expects.
                Select Case CurrentHead.Type
                    Case LCCclass.PageHead.PageType.PageTitle
                        PageTitle(ProjectClass, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageLuminaireSolutionCostComparison
                        PageLuminaireSolutionCostComparison(ProjectClass, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageWattagePerAreaAndVolumeComparison
                        PageWattagePerAreaAndVolumeComparison(ProjectClass, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageLuminaireCostDetails
                        PageLuminaireDetails(CurrentHead.Content, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageLifeCycleCostDiagrams
                        PageLifeCycleCostDiagrams(ProjectClass, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageCO2EmmitionDiagrams
                        PageCO2EmmitionDiagrams(ProjectClass, e, PageArea)
                    Case LCCclass.PageHead.PageType.PagePayOffCalculation
                        PagePayOffCalculation(ProjectClass, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageSolutionSummary
                        PageSolutionSummary(ProjectClass, CurrentHead.Content, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageSolutionCostGrowth
                        PageSolutionCostGrowth(CurrentHead.Content, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageLuminaireCostGrowth
                        PageLuminaireCostGrowth(CurrentHead.Content, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageCostGrowthComparison
                        PageCostGrowthComparison(ProjectClass, e, PageArea)
                    Case LCCclass.PageHead.PageType.PageLuminaireBallastLossDiagram
                        PageLuminaireBallastLossDiagram(CurrentHead.Content, e, PageArea)
                End Select
            Else
                ' An invalid page gets a box three fifths of the page wide, starting a third of
                ' the way down. The head text, a red notice and the invalid message are stacked in
                ' it, each measured first so the next starts below it.
                Dim NomArea As New RectangleF(PageArea.Left + (PageArea.Width / 5), PageArea.Top + (PageArea.Height / 3), PageArea.Width * 3 / 5, 40)
                Dim TopArea As Integer = NomArea.Top
                Dim AllText As String = CurrentHead.Text
                Dim SizeText As SizeF = e.Graphics.MeasureString(AllText, FontHeading1, NomArea.Width)
                NomArea.Height = SizeText.Height
                e.Graphics.DrawString(AllText, FontHeading1, Brushes.Black, NomArea)
                NomArea.Y += NomArea.Height + 10

                AllText = Root.Translate("This page can not be shown correctly.")
                SizeText = e.Graphics.MeasureString(AllText, FontUnit, NomArea.Width)
                NomArea.Height = SizeText.Height
                e.Graphics.DrawString(AllText, FontUnit, Brushes.Red, NomArea)
                NomArea.Y += NomArea.Height + 5

                AllText = CurrentHead.InvalidMessage
                SizeText = e.Graphics.MeasureString(AllText, FontUnit, NomArea.Width)
                NomArea.Height = SizeText.Height
                e.Graphics.DrawString(AllText, FontUnit, Brushes.Black, NomArea)

                ' The red frame spans from the first text to the bottom of the last one, with a
                ' 10-unit margin on every side.
                e.Graphics.DrawRectangle(Pens.Red, New Rectangle(NomArea.X - 10, TopArea - 10, NomArea.Width + 20, NomArea.Bottom - TopArea + 20))
            End If

            ' More pages are requested only while another head follows. After the last page the
            ' index stays there until a handler resets it.
            If CurrentPageHead < PageHeadsToShow.Count - 1 Then

                CurrentPageHead += 1
                e.HasMorePages = True
            End If
            Me.Select(True, True)
        End If
    End Sub

    Private Sub FormOutput_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Bounds are saved as strings and only in the Normal window state, so maximized or
        ' minimized sizes are never stored.
        If Me.WindowState = FormWindowState.Normal Then
            Root.OutputPosX = Me.Left.ToString
            Root.OutputPosY = Me.Top.ToString
            Root.OutputWidth = Me.Width.ToString
            Root.OutputHeight = Me.Height.ToString
        End If
    End Sub

    Private Sub TreePages_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreePages.NodeMouseDoubleClick
        ' Double-clicking previews just that page. The list becomes the single head, the index
        ' returns to 0, and invalidating the preview makes the print run call PrintPage again.
        PageHeadsToShow.Clear()
        PageHeadsToShow.Add(TreePages.SelectedNode.Tag)
        CurrentPageHead = 0
        PrintPreviewOutput.Rows = 1
        PrintPreviewOutput.InvalidatePreview()
    End Sub

    Private Sub TreeAllPages_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeAllPages.NodeMouseDoubleClick
        ' Only nodes named "Page" carry a page head in their Tag; double-clicks on other nodes do
        ' nothing.
        If TreeAllPages.SelectedNode.Name = "Page" Then
            PageHeadsToShow.Clear()
            PageHeadsToShow.Add(TreeAllPages.SelectedNode.Tag)
            CurrentPageHead = 0
            PrintPreviewOutput.Rows = 1
            PrintPreviewOutput.InvalidatePreview()
        End If
    End Sub

    ''' <summary>
    ''' Add is enabled for hidden pages and Remove for visible ones. Any node that is not a page
    ''' disables both buttons.
    ''' </summary>
    Private Sub TreeAllPages_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeAllPages.AfterSelect
        If TreeAllPages.SelectedNode.Name = "Page" Then
            Dim Selected As LCCclass.PageHead = TreeAllPages.SelectedNode.Tag
            If Selected.Visible Then
                BtnAddPage.Enabled = False
                BtnRemovePage.Enabled = True
            Else
                BtnAddPage.Enabled = True
                BtnRemovePage.Enabled = False
            End If
        Else
            BtnAddPage.Enabled = False
            BtnRemovePage.Enabled = False
        End If
    End Sub

    Private Sub BtnAddPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddPage.Click
        ' In the all-pages tree, image index 1 marks a visible page and 2 a hidden one. Clearing
        ' the preset combo text shows that the page set was changed by hand.
        Dim Selected As LCCclass.PageHead = TreeAllPages.SelectedNode.Tag
        Selected.Visible = True
        TreeAllPages.SelectedNode.ImageIndex = 1
        TreeAllPages.SelectedNode.SelectedImageIndex = 1
        BtnAddPage.Enabled = False
        BtnRemovePage.Enabled = True
        ComboOutputPresets.Text = ""
    End Sub

    Private Sub BtnRemovePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemovePage.Click
        Dim Selected As LCCclass.PageHead = TreeAllPages.SelectedNode.Tag
        Selected.Visible = False
        TreeAllPages.SelectedNode.ImageIndex = 2
        TreeAllPages.SelectedNode.SelectedImageIndex = 2
        BtnRemovePage.Enabled = False
        BtnAddPage.Enabled = True
        ComboOutputPresets.Text = ""
    End Sub

    Private Sub TabPagesSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPagesSelection.SelectedIndexChanged
        ' Tab 0 rebuilds the output list from the project's visible pages, skipping the
        ' wattage-per-area-and-volume page for one company value. The group boxes are enabled only
        ' when the list has pages, and the first node is then selected. Tab 1 rebuilds the full
        ' tree and leaves both buttons off until a page is selected.
        Select Case TabPagesSelection.SelectedIndex
            Case 0
                TreePages.Nodes.Clear()
                For Each Page As LCCclass.PageHead In Root.Project.VisiblePages
                    'Solo vale para Brisavik, no para Gartetor
                    If Root.ProgramCompany = LCCclass.ProgramCompanies.GartetorNO Then
                        If Page.Type = LCCclass.PageHead.PageType.PageWattagePerAreaAndVolumeComparison Then Continue For
                    End If
                    Dim PageNode As TreeNode = Page.CreateTreeNode
                    PageNode.ImageIndex = 0
                    PageNode.SelectedImageIndex = 0
                    TreePages.Nodes.Add(PageNode)
                Next
                If TreePages.Nodes.Count = 0 Then
                    GroupBoxManagePages.Enabled = False
                    GroupBoxOutputPages.Enabled = False
                Else
                    GroupBoxManagePages.Enabled = True
                    GroupBoxOutputPages.Enabled = True
                    TreePages.SelectedNode = TreePages.Nodes(0)
                End If
            Case 1
                TreeAllPages.Nodes.Clear()
                For Each mtvn As TreeNode In Root.Project.GetPagesTreeNodes
                    TreeAllPages.Nodes.Add(mtvn)
                Next
                BtnAddPage.Enabled = False
                BtnRemovePage.Enabled = False
        End Select
    End Sub

    Private Sub BtnRemoveOutputPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemoveOutputPage.Click
        ' Hides the page and removes its node. When the list becomes empty, only the manage group
        ' box is disabled.
        Dim Selected As LCCclass.PageHead = TreePages.SelectedNode.Tag
        Selected.Visible = False
        TreePages.SelectedNode.Remove()
        If TreePages.Nodes.Count = 0 Then GroupBoxManagePages.Enabled = False
        ComboOutputPresets.Text = ""
    End Sub

    Private Sub TreePages_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreePages.AfterSelect
        'Set visibility of buttons
        BtnRemoveOutputPage.Enabled = True
        ' Moving up is disabled on the first node and moving down on the last, which keeps the
        ' move handlers' inserts within the list.
        If TreePages.SelectedNode.Index = 0 Then BtnPageMoveUp.Enabled = False Else BtnPageMoveUp.Enabled = True
        If TreePages.SelectedNode.Index = TreePages.Nodes.Count - 1 Then BtnPageMoveDown.Enabled = False Else BtnPageMoveDown.Enabled = True
    End Sub

    Private Sub BtnPageMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPageMoveUp.Click
        ' The node is taken out and reinserted one place higher. Only the moved page's PageNumber
        ' is set, to its new one-based position: moving from index 3 to 2 gives PageNumber 3.
        Dim Selected As TreeNode = TreePages.SelectedNode
        Dim Index As Integer = Selected.Index - 1
        Selected.Remove()
        TreePages.Nodes.Insert(Index, Selected)
        TreePages.SelectedNode = Selected
        Dim Page As LCCclass.PageHead = Selected.Tag
        Page.PageNumber = Index + 1
        ComboOutputPresets.Text = ""
    End Sub

    Private Sub BtnPageMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPageMoveDown.Click
        Dim Selected As TreeNode = TreePages.SelectedNode
        ' Same as moving up, but the node is reinserted one index lower. Moving from index 2 to 3
        ' gives PageNumber 4.
        Dim Index As Integer = Selected.Index + 1
        Selected.Remove()
        TreePages.Nodes.Insert(Index, Selected)
        TreePages.SelectedNode = Selected
        Dim Page As LCCclass.PageHead = Selected.Tag
        Page.PageNumber = Index + 1
        ComboOutputPresets.Text = ""
    End Sub

    Private Sub MoveUpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveUpToolStripMenuItem.Click
        ' Same steps as the move-up button, reached from the context menu.
        Dim Selected As TreeNode = TreePages.SelectedNode
        Dim Index As Integer = Selected.Index - 1
        Selected.Remove()
        TreePages.Nodes.Insert(Index, Selected)
        TreePages.SelectedNode = Selected
        Dim Page As LCCclass.PageHead = Selected.Tag
        Page.PageNumber = Index + 1
        ComboOutputPresets.Text = ""
    End Sub

    Private Sub MoveDownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveDownToolStripMenuItem.Click
        ' Same steps as the move-down button, reached from the context menu.
        Dim Selected As TreeNode = TreePages.SelectedNode
        Dim Index As Integer = Selected.Index + 1
        Selected.Remove()
        TreePages.Nodes.Insert(Index, Selected)
        TreePages.SelectedNode = Selected
        Dim Page As LCCclass.PageHead = Selected.Tag
        Page.PageNumber = Index + 1
        ComboOutputPresets.Text = ""
    End Sub
#End Region

End Class
