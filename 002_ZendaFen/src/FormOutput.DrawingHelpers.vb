' Print-output window that sets up the page list, printer and page settings on load, and supplies
' the helpers its page-drawing code uses to format and place numbers and graphics. On load it
' restores the saved window layout, translates captions, switches to a PDF printer when one is
' installed and rebuilds both page trees. It then filters PageHeadsToShow down to pages still in
' the project and resets the preview to the first page. FormatValue turns a number into a
' text/unit pair, which WriteColumnValue and WriteValueCenterd draw with the unit beside the
' value; DrawDiagramMarkings uses FormatValue for its axis labels. Every drawing or measuring
' helper takes the PrintPageEventArgs of the page being rendered and works on its Graphics.
Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form

    Private Sub FormOutput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Position and size are applied before the maximized state, so the saved bounds are the
        ' ones the window returns to when it is restored.
        Left = Root.OutputPosX
        Top = Root.OutputPosY
        Width = Root.OutputWidth
        Height = Root.OutputHeight

        If Root.OutputWindowState = "Maximized" Then
            WindowState = FormWindowState.Maximized
        End If

        SplitContainerMain.SplitterDistance = Root.OutputSplitterPosition

        Text = Root.ProgramTitle & " - " & Root.Translate("Output")
        FormPrg.setLangVal(LabOutputPresets, False)
        FormPrg.setLangVal(TabPagesToOutput, False)
        FormPrg.setLangVal(GroupBoxManagePages, False)
        FormPrg.setLangVal(BtnPageMoveUp, False)
        FormPrg.setLangVal(BtnPageMoveDown, False)
        FormPrg.setLangVal(BtnRemoveOutputPage, False)
        FormPrg.setLangVal(GroupBoxOutputPages, False)
        FormPrg.setLangVal(BtnShowAllPages, False)
        FormPrg.setLangVal(BtnPrint, False)
        FormPrg.setLangVal(BtnCreatePDF, False)
        FormPrg.setLangVal(BtnClose, False)
        FormPrg.setLangVal(TabSelectPages, False)
        FormPrg.setLangVal(BtnAddPage, False)
        FormPrg.setLangVal(BtnRemovePage, False)
        FormPrg.setLangVal(BtnAddAllPages, False)
        FormPrg.setLangVal(BtnRemoveAllPages, False)
        FormPrg.setLangVal(LabZoom, False)
        FormPrg.setLangVal(BtnPageSetup, False)
        FormPrg.setLangVal(MoveUpToolStripMenuItem, False)
        FormPrg.setLangVal(MoveDownToolStripMenuItem, False)
        FormPrg.setLangVal(AddPageToolStripMenuItem, False)
        FormPrg.setLangVal(RemovePageToolStripMenuItem, False)
        FormPrg.setLangVal(CreatePDFToolStripMenuItem, False)
        FormPrg.setLangVal(PrintPageToolStripMenuItem, False)

        ' The three presets are rebuilt on every load and the text is cleared, so no preset
        ' appears chosen until the user picks one.
        ComboOutputPresets.Items.Clear()
        ComboOutputPresets.Items.Add(Root.Translate("Presence method (standard)"))
        ComboOutputPresets.Items.Add(Root.Translate("Cost growth method"))
        ComboOutputPresets.Items.Add(Root.Translate("Presence and cost growth method"))
        ComboOutputPresets.Text = ""
        ' DocumentName is the print job name, so characters that are invalid in file names are
        ' stripped from the project name.
        OutputDoc.DocumentName = Root.RemoveInvalidFileChars(Root.Project.ProjectName)

        ' DefaultPrinter is recorded only while it is still empty, which is before OutputDoc is
        ' switched to the PDF printer below, so later loads keep the original printer.
        If DefaultPrinter = "" Then
            DefaultPrinter = OutputDoc.PrinterSettings.PrinterName
        End If

        ' Passing False never opens a dialog here; if a PDF printer is known, it becomes
        ' OutputDoc's printer for preview and printing.
        If FindPDFPrinter(False) = True Then

            If Root.PDFPrinter <> "" Then
                OutputDoc.PrinterSettings.PrinterName = Root.PDFPrinter
            End If

        End If

        OutputDoc.DefaultPageSettings.Margins = Root.PageMargins

        Dim PageWidth As Integer = OutputDoc.DefaultPageSettings.PaperSize.Width - OutputDoc.DefaultPageSettings.Margins.Left - OutputDoc.DefaultPageSettings.Margins.Right
        Dim PageHeight As Integer = OutputDoc.DefaultPageSettings.PaperSize.Height - OutputDoc.DefaultPageSettings.Margins.Top - OutputDoc.DefaultPageSettings.Margins.Bottom

        TreePages.Nodes.Clear()

        ' TreePages lists only the project's visible pages, all with image 0, while TreeAllPages
        ' receives the project's full page tree.
        For Each Head As LCCclass.PageHead In Root.Project.VisiblePages
            Dim HeadNode As TreeNode = Head.CreateTreeNode
            HeadNode.ImageIndex = 0
            HeadNode.SelectedImageIndex = 0
            TreePages.Nodes.Add(HeadNode)
        Next

        TreeAllPages.Nodes.Clear()

        For Each PageNode As TreeNode In Root.Project.GetPagesTreeNodes
            TreeAllPages.Nodes.Add(PageNode)
        Next

        ' These shared StringFormat fields are set up once here for the drawing code, and each one
        ' trims overlong text with an ellipsis instead of cutting it.
        FormatAlignRight.Alignment = StringAlignment.Far
        FormatAlignRight.Trimming = StringTrimming.EllipsisCharacter
        FormatAlignCenter.Alignment = StringAlignment.Center
        FormatAlignCenter.Trimming = StringTrimming.EllipsisCharacter
        FormatHeading.Trimming = StringTrimming.EllipsisCharacter
        FormatHeading.LineAlignment = StringAlignment.Far
        FormatVerticalAlignCenter.LineAlignment = StringAlignment.Center

        ComboBoxZoom.Text = Root.OutputZoom

        ' Move and remove stay disabled because no output page is selected yet.
        BtnRemoveOutputPage.Enabled = False
        BtnPageMoveUp.Enabled = False
        BtnPageMoveDown.Enabled = False

        If TreePages.Nodes.Count > 0 Then

            ' Only heads that still exist in the project are kept, so pages deleted since the last
            ' view drop out of the output.
            Dim VisiblePages As New ArrayList

            For Each Head As LCCclass.PageHead In PageHeadsToShow
                If Root.Project.ContinsPageInWholeProject(Head) = True Then
                    VisiblePages.Add(Head)
                End If
            Next

            PageHeadsToShow = VisiblePages

            ' If nothing is left, the list falls back to every valid head in TreePages, in tree
            ' order.
            If PageHeadsToShow.Count = 0 Then

                For Each Node As TreeNode In TreePages.Nodes
                    Dim Head As LCCclass.PageHead = Node.Tag
                    If Head.IsValid = True Then PageHeadsToShow.Add(Head)
                Next

                If TreePages.Nodes.Count > 0 Then TreePages.SelectedNode = TreePages.Nodes(0)

            End If

            For Each Node As TreeNode In TreePages.Nodes

                ' Selects the tree node whose Tag is the first head being shown, if any is shown.
                If PageHeadsToShow.Count > 0 AndAlso Object.Equals(Node.Tag, PageHeadsToShow(0)) Then
                    TreePages.SelectedNode = Node
                    Exit For
                End If

            Next

            ' The preview restarts at the first head, and Rows is at least 1, so an empty list
            ' still shows one row.
            CurrentPageHead = 0
            PrintPreviewOutput.Rows = Math.Max(1, PageHeadsToShow.Count)
            PrintPreviewOutput.InvalidatePreview()

        End If

    End Sub

    ''' <summary>
    ''' Element 0 of the result holds the number text and element 1 the unit text, which is what the
    ''' callers index.
    ''' </summary>
    Function FormatValue(ByVal Value As Double, Optional ByVal Unit As String = "", Optional ByVal Prefixed As Boolean = False, Optional ByVal MaxDecimals As Integer = -1, Optional ByVal MinDecimals As Integer = 0, Optional ByVal Spaced As Boolean = True, Optional ByVal ReplacementString As String = "", Optional ByVal BeforeString As String = "") As String()

        Dim ReturnVal(2) As String
        Dim IsNaNOrInfinity As Boolean = False
        ReturnVal(1) = Unit

        ' A non-empty ReplacementString replaces the number entirely, while element 1 still holds
        ' the plain Unit with no prefix.
        If ReplacementString = "" Then

            ' Only values of 1000 or more get a prefix, so negative values never do; for example,
            ' 2500000 with "W" gives 2.5 and "MW".
            If Prefixed = True Then

                If Value >= 1000000000.0 Then
                    Value /= 1000000000.0
                    ReturnVal(1) = "G" & Unit
                ElseIf Value >= 1000000.0 Then
                    Value /= 1000000.0
                    ReturnVal(1) = "M" & Unit
                ElseIf Value >= 1000.0 Then
                    Value /= 1000.0
                    ReturnVal(1) = "k" & Unit
                End If
            End If

            ' The default MaxDecimals of -1 skips rounding; Math.Round rounds halves to even, so
            ' 2.25 at one decimal gives 2.2.
            If MaxDecimals >= 0 Then

                Value = Math.Round(Value, MaxDecimals)
            End If

            ReturnVal(0) = Value.ToString

            ' NaN and infinity become "-" and skip grouping, padding and BeforeString.
            If Double.IsNaN(Value) Or Double.IsInfinity(Value) Then
                ReturnVal(0) = "-"
                IsNaNOrInfinity = True
            End If

            If IsNaNOrInfinity = False Then

                If Spaced = True Then
                    Dim CharPos As Integer

                    ' Value.ToString has to produce Root.DecimalChar for this search to hit;
                    ' without a match, grouping counts from the end of the text.
                    If ReturnVal(0).Contains(Root.DecimalChar) Then
                        CharPos = ReturnVal(0).LastIndexOf(Root.DecimalChar)
                    Else
                        CharPos = ReturnVal(0).Length
                    End If

                    ' Walks left from the decimal char in steps of three and inserts a space
                    ' before each group; InsertPos must stay above 0 (1 after a minus sign) so no
                    ' space leads the number. Example: "1234567.5" becomes "1 234 567.5".
                    Dim InsertPos As Integer = CharPos - 3

                    While InsertPos > If(Value < 0, 1, 0)
                        ReturnVal(0) = ReturnVal(0).Insert(InsertPos, " ")
                        InsertPos -= 3

                    End While

                End If

                ' Example with MinDecimals 2: "12" becomes "12.", then "12.0", then "12.00", where
                ' the length minus the separator index reaches 3 and the loop stops.
                If MinDecimals > 0 Then

                    If Not ReturnVal(0).Contains(Root.DecimalChar) Then
                        ReturnVal(0) += Root.DecimalChar
                    End If

                    While (ReturnVal(0).Length - ReturnVal(0).LastIndexOf(Root.DecimalChar)) <= MinDecimals
                        ReturnVal(0) += "0"
                    End While

                End If

                ' BeforeString is added after grouping, so it is never split by spaces.
                ReturnVal(0) = BeforeString & ReturnVal(0)

            End If

        Else
            ReturnVal(0) = ReplacementString

        End If

        Return ReturnVal

    End Function

    ''' <summary>
    ''' Width and height maxima are taken independently: texts measuring 30x10 and 20x24 give 30x24,
    ''' and an empty array gives 0x0.
    ''' </summary>
    Function MeasureString(ByVal Texts As String(), ByVal Font As Font, ByVal MaxWidth As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As System.Drawing.SizeF
        Dim TextSize As New SizeF(0, 0)

        For Each Text As String In Texts
            Dim ThisSize As SizeF = e.Graphics.MeasureString(Text, Font, MaxWidth)

            If ThisSize.Width > TextSize.Width Then TextSize.Width = ThisSize.Width
            If ThisSize.Height > TextSize.Height Then TextSize.Height = ThisSize.Height
        Next

        Return TextSize

    End Function

    ''' <summary>
    ''' Value and unit meet at the x that lies UnitWidth left of the rectangle's right edge. The
    ''' unit starts there, the value is right-aligned to end there, and both bottoms sit on the
    ''' rectangle's bottom because LineAlignment is Far.
    ''' </summary>
    Public Function WriteColumnValue(ByVal Value As String(), ByVal UnitWidth As Integer, ByVal Rectangle As RectangleF, ByVal Color As Brush, ByVal e As System.Drawing.Printing.PrintPageEventArgs, SetValueFont As Font) As Boolean
        Dim Unit As New StringFormat()
        Unit.Trimming = StringTrimming.EllipsisCharacter
        Dim Font As New StringFormat(FormatAlignRight)
        Font.Trimming = StringTrimming.EllipsisCharacter

        Unit.LineAlignment = StringAlignment.Far
        Font.LineAlignment = StringAlignment.Far

        Dim UnitBump As Integer = 1

        ' The unit is raised 1 unit, or 2 when the value font is larger than 3.5 in its own unit,
        ' so it lines up with the taller value text.
        If SetValueFont.Size > 3.5 Then UnitBump = 2

        ' The unit always uses the FontUnit field, whatever SetValueFont is.
        e.Graphics.DrawString(Value(1), FontUnit, Color, Rectangle.X + Rectangle.Width - UnitWidth, Rectangle.Y + Rectangle.Height - UnitBump, Unit)
        e.Graphics.DrawString(Value(0), SetValueFont, Color, Rectangle.X + Rectangle.Width - UnitWidth, Rectangle.Y + Rectangle.Height, Font)

    End Function

    Function WriteValueCenterd(ByVal Value As String(), ByVal UnitWidth As Integer, ByVal CenterPos As Point, ByVal Height As Integer, ByVal Color As Brush, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean

        Dim ValueWidth As Integer = e.Graphics.MeasureString(Value(0), FontUnit).Width
        ' The rectangle is centred on CenterPos.X: for ValueWidth 40, UnitWidth 10 and centre 100,
        ' X is 75, the width is 50, and value and unit meet at 115.
        Dim Rectangle As New RectangleF(CenterPos.X - (Math.Round((ValueWidth + UnitWidth) / 2)), CenterPos.Y, ValueWidth + UnitWidth, Height)
        ' The value is drawn in FontValue, though its width was measured with FontUnit.
        WriteColumnValue(Value, UnitWidth, Rectangle, Color, e, FontValue)

    End Function

    Function Translate(ByVal Text As String) As String
        Return Root.Translate(Text)
    End Function

    ''' <summary>
    ''' Ties subtotal points (right edges of their rows, in top-down order) to the last point, the
    ''' total: a grey bracket Width units right of the rightmost point and a head into the total.
    ''' </summary>
    Sub DrawArrow(ByVal Points As ArrayList, ByVal Width As Integer, ByVal Colour As Color, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim ArrowPen As New Pen(Colour, 1.5)
        ' The bracket sits Width units right of the rightmost point, so one vertical line at X
        ' reaches every row.
        Dim X As Single = 0
        For Each P As PointF In Points
            X = Math.Max(X, P.X + Width)
        Next
        For Each P As PointF In Points
            ' Each horizontal line starts 2 units right of its point, leaving a gap after the
            ' row's text.
            e.Graphics.DrawLine(ArrowPen, P.X + 2, P.Y, X, P.Y)
        Next
        ' Points needs at least one entry because the last entry is read directly; the vertical
        ' line runs from the first point's Y to the last's.
        Dim Last As PointF = Points(Points.Count - 1)
        e.Graphics.DrawLine(ArrowPen, X, CType(Points(0), PointF).Y, X, Last.Y)
        ' The head is a filled triangle whose tip is 1 unit right of the total's point, with a
        ' base 5 units further right and 6 units tall, so it points left into the total.
        e.Graphics.FillPolygon(New SolidBrush(Colour), New PointF() {New PointF(Last.X + 1, Last.Y), New PointF(Last.X + 6, Last.Y - 3), New PointF(Last.X + 6, Last.Y + 3)})
    End Sub

    ''' <summary>
    ''' The result tells whether Root.PDFPrinter names an installed printer after the search, and
    ''' the search may overwrite Root.PDFPrinter.
    ''' </summary>
    Function FindPDFPrinter(ByVal LetTheUserSelect As Boolean) As Boolean
        Dim PrinterFound As Boolean = False

        For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1

            If System.Drawing.Printing.PrinterSettings.InstalledPrinters(i) = Root.PDFPrinter Then
                PrinterFound = True
            End If

        Next

        If PrinterFound = False Then

            For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1

                ' This fallback matches by name prefix and never exits the loop early, so when
                ' several printers match, the last one in the list wins.
                If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i).StartsWith("doPDF") Then
                    Root.PDFPrinter = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i)
                    PrinterFound = True
                End If

            Next

        End If

        ' The dialog appears only when the caller allows it and both searches failed.
        If LetTheUserSelect = True Then

            If PrinterFound = False Then
                DialogSelectPDFPrinter.ShowDialog()

                If DialogSelectPDFPrinter.OkPressed = True Then

                    ' The re-check reads Root.PDFPrinter again, so it succeeds only if that
                    ' setting names an installed printer after the dialog closes.
                    For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1

                        If System.Drawing.Printing.PrinterSettings.InstalledPrinters(i) = Root.PDFPrinter Then
                            PrinterFound = True
                        End If

                    Next

                End If
            End If

        End If

        Return PrinterFound

    End Function

    ''' <summary>
    ''' Draws the left and bottom edges of DiagramRect as axes and maps 0 to MaxX or MaxY onto the
    ''' rectangle's width or height; a marker count of 0 skips that axis's ticks and label.
    ''' </summary>
    Function DrawDiagramMarkings(ByVal DiagramRect As Rectangle, ByVal NoOfMarkersX As Integer, ByVal MaxX As Double, ByVal LabelX As String, ByVal NoOfMarkersY As Integer, ByVal MaxY As Double, ByVal LabelY As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean

        Dim p1 As New Pen(Color.Black, 1)
        Dim f1 As New Font("Arial", 2.5, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim FormatLabelX As New StringFormat
        FormatLabelX.Alignment = StringAlignment.Center
        Dim FormatLabelY As New StringFormat
        FormatLabelY.Alignment = StringAlignment.Far
        FormatLabelY.LineAlignment = StringAlignment.Center

        e.Graphics.DrawLine(p1, DiagramRect.X, DiagramRect.Y, DiagramRect.X, DiagramRect.Bottom)
        e.Graphics.DrawLine(p1, DiagramRect.X, DiagramRect.Bottom, DiagramRect.Right, DiagramRect.Bottom)

        If NoOfMarkersX > 0 Then
            Dim StepX As Double = MaxX / NoOfMarkersX
            Dim ScaleX As Double = DiagramRect.Width / MaxX
            Dim GridX As Single

            ' The step is rounded to one significant digit: MaxX 1000 with 7 markers gives
            ' 142.857, its rounded form "143" has 3 digits, the factor is 100, and the step
            ' becomes 100.
            Dim StepLength As Integer = System.Math.Round(StepX).ToString.Length
            Dim GridFactor As Double = System.Math.Pow(10, StepLength - 1)

            StepX = (System.Math.Round(StepX / GridFactor)) * GridFactor

            ' Steps of 0.5 or less round to 0, so no ticks are drawn; this guard also keeps the
            ' For loop from running forever with a zero step.
            If StepX > 0 Then

                For Steps As Double = 0 To MaxX Step StepX
                    ' Each tick reaches 2 units on either side of the axis, and its label is
                    ' centred 3 units below.
                    GridX = DiagramRect.X + (Steps * ScaleX)
                    e.Graphics.DrawLine(p1, GridX, DiagramRect.Bottom - 2, GridX, DiagramRect.Bottom + 2)
                    ' X labels always show one decimal, so 1000 appears as "1 000" followed by
                    ' DecimalChar and "0".
                    e.Graphics.DrawString(FormatValue(Steps, "", False, 1, 1)(0), f1, Brushes.Black, GridX, DiagramRect.Bottom + 3, FormatLabelX)
                Next

            End If

            If LabelX <> "" Then
                ' The X axis label is set in parentheses 15 units below the right end of the axis.
                e.Graphics.DrawString("(" & LabelX & ")", f1, Brushes.Black, DiagramRect.Right, DiagramRect.Bottom + 15, FormatLabelX)
            End If

        End If

        If NoOfMarkersY > 0 Then
            Dim StepY As Double = MaxY / NoOfMarkersY
            Dim ScaleY As Double = DiagramRect.Height / MaxY
            Dim GridY As Single

            Dim StepLength As Integer = System.Math.Round(StepY).ToString.Length
            Dim GridFactor As Double = System.Math.Pow(10, StepLength - 1)

            StepY = (System.Math.Round(StepY / GridFactor)) * GridFactor

            If StepY > 0 Then

                For Steps As Double = 0 To MaxY Step StepY
                    ' Y values grow upward, so positions are subtracted from the bottom edge.
                    GridY = DiagramRect.Bottom - (Steps * ScaleY)
                    e.Graphics.DrawLine(p1, DiagramRect.X - 2, GridY, DiagramRect.X + 2, GridY)
                    ' Y labels are rounded to one decimal with no padding, right-aligned 3 units
                    ' left of the axis and centred vertically on the tick.
                    e.Graphics.DrawString(FormatValue(Steps, "", False, 1, 0)(0), f1, Brushes.Black, DiagramRect.X - 3, GridY, FormatLabelY)
                Next

            End If

            If LabelY <> "" Then
                ' The Y axis label sits 25 units above the top of the axis, centred on it.
                e.Graphics.DrawString("(" & LabelY & ")", f1, Brushes.Black, DiagramRect.X, DiagramRect.Y - 25, FormatLabelX)
            End If

        End If

    End Function

    Function getSizeRegulatedFont(e As System.Drawing.Printing.PrintPageEventArgs, str As String, fromFont As Font, fitWithin As SizeF, Optional ByVal minSize As Double = 2.5) As Font
        'Reduces the font size of the supplied font until the string fits within the given size
        Dim sf As StringFormat = New StringFormat()
        ' No trimming, so the measurement counts whole wrapped lines instead of ellipsised text.
        sf.Trimming = StringTrimming.None
        Dim pointsz As Single = fromFont.Size
        Dim codepoints As Integer = 0
        Dim linesfilled As Integer = 0
        Dim fnt As Font = New Font(fromFont.FontFamily, pointsz, fromFont.Style, fromFont.Unit)
        Dim over As Boolean = True

        While over

            Dim sz As SizeF = e.Graphics.MeasureString(str, fnt, fitWithin, sf, codepoints, linesfilled)
            ' The needed height is the lines filled times the font's Height; the width is not
            ' compared because the text wraps at fitWithin.Width.
            Dim ph As Single = (fnt.Height * linesfilled)

            If ph > fitWithin.Height Then
                Dim diff As Single = ph - fitWithin.Height

                ' The size drops in steps of 0.5 when the overflow is above 10 and in steps of
                ' 0.25 otherwise, so it settles finely near the fit.
                If diff > 10 Then
                    pointsz -= 0.5
                Else
                    pointsz -= 0.25
                End If

                fnt = New Font(fromFont.FontFamily, pointsz, fromFont.Style, fromFont.Unit)
            Else
                over = False
            End If

            ' The size is floored at minSize and the loop stops there even if the text still
            ' overflows; this also applies when the input is already smaller, so a font of size 2
            ' comes back at the default 2.5.
            If pointsz <= minSize Then
                pointsz = minSize
                fnt = New Font(fromFont.FontFamily, pointsz, fromFont.Style, fromFont.Unit)
                over = False
            End If

        End While

        Return fnt
    End Function

End Class
