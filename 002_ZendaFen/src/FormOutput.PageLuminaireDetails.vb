' Draws one printed page with the cost breakdown for a single luminaire: investment, energy, light
' source, an optional ballast section, maintenance and a final total. The page has a label column
' two fifths of the width wide and three value columns of one fifth each: per light source, per
' luminaire and per luminaire type. A single Y cursor walks down the page, moving by LineHeight
' per row and by LargeLineHeight per section header. Figures come from the Luminaire and
' Root.Project, are formatted by FormatValue and placed by WriteColumnValue. Section subtotals are
' collected as arrow points and drawn in two DrawArrow calls. Optional rows depend on
' ParasiticPowerEnabled, CoolingEnergyEnabled, BallastChangesEnabled and Root.ShowPresenceFactors,
' and any rows after a skipped block move up to fill the space.
Imports System.Drawing.Printing
Imports LCCclass.OutputBasics
Imports BrareVan.FormatingClass
Imports LCCclass.Function
Imports LCCclass.Language
Imports LCCclass
Imports BrareVan.DataPrintDocument
Imports BrareVan.Files
Imports LCCclass.Presence
Imports LCCclass.StringExt
Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form
#Region "Printing"
#Region "Print page functions"


    ''' <summary>
    ''' Renders the page into e.Graphics, using the form's shared line heights, fonts, brushes and
    ''' FormatHeading. PageArea is a Rectangle structure passed ByVal, so the width reduction below
    ''' changes only this method's copy and not the caller's rectangle. The sections are drawn
    ''' strictly top to bottom, because each row's position comes from the running LabelPos.Y left
    ''' by the row before it.
    ''' </summary>
    Public Function PageLuminaireDetails(ByVal Luminaire As LCCclass.Luminaire, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PageArea As Rectangle) As Boolean
        ' Read once and used throughout for unit texts, the cooling settings, the energy price and
        ' the present sum factor, so every row on the page is based on the same project.
        Dim Project As LCCclass.Project = Root.Project
        Dim LabelSize As SizeF
        Dim LargeLabelSize As SizeF
        Dim ValuesSize As SizeF
        Dim ColumnStart0 As Integer
        Dim ColumnStart1 As Integer
        Dim ColumnStart2 As Integer
        Dim ArrowPoints As ArrayList
        Dim StrFormatLabels As System.Drawing.StringFormat
        Dim FontHeading As System.Drawing.Font
        Dim Break As Boolean
        Dim HeadingText As String
        Dim HeadingSize As SizeF

        'Adjust the page area so that 
        PageArea.Width = PageArea.Width - 15
        ' Layout starts at the top-left of the area and drops 50 units before the heading. Point
        ' is used only for the heading; all later rows use LabelPos.
        Dim Point As New Point(PageArea.X, PageArea.Y)
        Point.Y = Point.Y + 50

        'Add the headings

        'Calculate extra size of labels and headings
        LargeLabelSize = New SizeF(Math.Round(PageArea.Width * 2 / 5), Me.LineHeight)
        ' Worked example: a 615-wide area becomes 600 after the 15 is removed, giving a large
        ' label width of Math.Round(240) = 240 and a column width of 120. With 602, 240.8 rounds
        ' to 241 and 120.4 to 120.
        LabelSize = New SizeF(Math.Round(PageArea.Width / 5), Me.LineHeight)
        ' The remainder after the label column covers all three value columns (600 - 240 = 360 in
        ' the example). Only the final total row uses it, so that its value can span the columns.
        ValuesSize = New SizeF(PageArea.Width - LargeLabelSize.Width, Me.LineHeight)

        'Determine start points for values columns
        ColumnStart0 = LargeLabelSize.Width
        ' Column starts are offsets from LabelPos.X. In the example they are 240, 360 and 480, so
        ' the per-type column ends at 600, the right edge of the reduced area, which is where the
        ' arrow points are placed.
        ColumnStart1 = LargeLabelSize.Width + LabelSize.Width
        ColumnStart2 = LargeLabelSize.Width + LabelSize.Width * 2

        'Set format for labels to bottom right alignment
        StrFormatLabels = New System.Drawing.StringFormat
        ' Long sub-header text is cut with an ellipsis so it stays inside its one-fifth cell and
        ' does not run into the next column.
        StrFormatLabels.Trimming = StringTrimming.EllipsisCharacter
        ' With Far for both the line alignment and the alignment, sub-headers such as "per
        ' luminaire" sit at the bottom-right of their cell, above the right-aligned values.
        StrFormatLabels.LineAlignment = StringAlignment.Far
        StrFormatLabels.Alignment = StringAlignment.Far

        'Adjust value width so that the unit text will fit in the column
        Dim columnvalues() As String = {Project.UnitEnergyConsumption & "/" & Translate("year"), Project.UnitWattage.Text, Project.UnitCurrency.Text}
        ' The three unit texts used on this page are measured with FontUnit. The single width is
        ' passed to every WriteColumnValue call, so every value cell reserves the same unit space
        ' and the numbers in each column line up.
        Dim unitwidth As Integer = MeasureString(columnvalues, Me.FontUnit, 300, e).Width

        'Intialize the arraylist for the arrows
        ArrowPoints = New ArrayList

        'find out which detail header to display, and size it
        HeadingSize = New SizeF(PageArea.Width, 30)
        ' The heading adds the luminaire's name from GetAnyName after the translated title, so the
        ' text length varies by luminaire.
        HeadingText = Translate("Luminaire cost details") & " - " & Luminaire.GetAnyName
        ' The heading font comes from getSizeRegulatedFont for the 30-high, full-width box the
        ' heading is drawn in. This lets a long name be sized to that box instead of relying on
        ' FontHeading1 unchanged.
        FontHeading = Me.getSizeRegulatedFont(e, HeadingText, Me.FontHeading1, HeadingSize, 4)

        'write the details header
        e.Graphics.DrawString(HeadingText, FontHeading, System.Drawing.Brushes.Black, New RectangleF(Point.X, Point.Y, PageArea.Width, 30), Me.FormatHeading)
        ' Moves down by exactly the 30-unit heading box height, so the first section header starts
        ' directly below it.
        Point.Y = Point.Y + 30

        ' A separate cursor for every following row, starting where the heading ended. Its Y value
        ' is the only running state shared between sections.
        Dim LabelPos As Point = New Point(Point)

        'Invstment cost label
        e.Graphics.DrawString(Translate("Investment cost"), Me.FontHeading2, Me.BrushInvestment, New RectangleF(LabelPos, New SizeF(LargeLabelSize.Width, Me.LargeLineHeight)), Me.FormatHeading)

        'Per luminaire

        'Increase label height
        LabelPos.Y += Me.LargeLineHeight

        'Luminaire cost label
        e.Graphics.DrawString(Translate("Luminaire cost"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)

        'Size text to fit luminaire and luminaire type headings
        'confine the text to a specific width
        e.Graphics.DrawString(Translate("per luminaire"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart1, LabelPos.Y, LabelSize.Width, LargeLabelSize.Height), StrFormatLabels)
        e.Graphics.DrawString(Translate("per luminaire type"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart2, LabelPos.Y, LabelSize.Width, LargeLabelSize.Height), StrFormatLabels)

        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Nr of luminaires
        e.Graphics.DrawString(Translate("Number of luminaires"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' The luminaire count is shown only in the per-type column, because it describes the whole
        ' luminaire type. It is the multiplier behind most of the per-type figures that follow.
        Me.WriteColumnValue(FormatValue(Luminaire.NumberOfLuminairesAsValue.ValueAsDouble), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'Luminaire cost
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        ' The label uses the investment brush, marking this row as one of the investment subtotals
        ' that the first arrow links.
        e.Graphics.DrawString(Translate("Luminaire cost"), Me.FontNormal, Me.BrushInvestment, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' The per-luminaire price goes in the middle column. The leading column stays empty
        ' because this cost is not split by light source.
        Me.WriteColumnValue(FormatValue(Luminaire.Price.ValueAsDouble, Project.UnitCurrency.Text, False, -1), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        ' Per-type luminaire cost is price times count, for example 150 × 20 = 3000. It is drawn
        ' with the investment brush to mark it as a subtotal.
        Me.WriteColumnValue(FormatValue(Luminaire.Price.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Me.BrushInvestment, e, Me.FontValue)
        ' Arrow points sit at the right edge of the per-type column (ColumnStart2 +
        ' LabelSize.Width) and halfway down the row. This is the first of four points in the
        ' investment group.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LineHeight / 2))

        'light source cost
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Lightsource cost label
        e.Graphics.DrawString(Translate("Light source cost"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)

        'Per light source
        e.Graphics.DrawString(Translate("per light source"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart0, LabelPos.Y, LabelSize.Width, LargeLabelSize.Height), StrFormatLabels)
        'Per luminaire
        e.Graphics.DrawString(Translate("per luminaire"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart1, LabelPos.Y, LabelSize.Width, LargeLabelSize.Height), StrFormatLabels)
        'Per luminaire type
        e.Graphics.DrawString(Translate("per luminaire type"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart2, LabelPos.Y, LabelSize.Width, LargeLabelSize.Height), StrFormatLabels)

        'Move text down
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Nr of light sources
        e.Graphics.DrawString(Translate("Number of light sources"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Light sources per luminaire go in the middle column, and the per-type figure multiplies
        ' this by the luminaire count, for example 2 × 20 = 40.
        Me.WriteColumnValue(FormatValue(Luminaire.NumberOfLightSources.ValueAsDouble), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.NumberOfLightSources.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'Move text down
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Life time
        e.Graphics.DrawString(Translate("Light source life time"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Lifetime applies to each light source, so only the leading column is filled.
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourceLifeTime.ValueAsDouble, Translate("hours")), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'Lightsource cost
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        e.Graphics.DrawString(Translate("Light source cost"), Me.FontNormal, Me.BrushInvestment, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' When the light source is included in the luminaire, the per-source and per-luminaire
        ' cells show 0 instead of the stored LightSourcePrice.
        If Luminaire.LightSourceIncluded = True Then
            Me.WriteColumnValue(FormatValue(0, Project.UnitCurrency.Text, False, -1), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(0, Project.UnitCurrency.Text), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Else
            ' When the light source is not included, it is shown at its own price per source and
            ' at price times number of sources per luminaire, for example 5 × 2 = 10.
            Me.WriteColumnValue(FormatValue(Luminaire.LightSourcePrice.ValueAsDouble, Project.UnitCurrency.Text, False, -1), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.LightSourcePrice.ValueAsDouble * Luminaire.NumberOfLightSources.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        End If
        ' The per-type subtotal always comes from TotalLightSourceCost, whichever branch above
        ' ran. It is not computed here from the two cells to its left.
        Me.WriteColumnValue(FormatValue(Luminaire.TotalLightSourceCost, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Me.BrushInvestment, e, Me.FontValue)
        ' Second investment arrow point, at the light source subtotal row.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LineHeight / 2))

        'Installation cost
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Installation cost label
        e.Graphics.DrawString(Translate("Installation cost"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)

        'Per light source
        e.Graphics.DrawString(Translate("per light source"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart0, LabelPos.Y, LabelSize.Width, LargeLabelSize.Height), StrFormatLabels)
        'Per luminaire
        e.Graphics.DrawString(Translate("per luminaire"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart1, LabelPos.Y, LabelSize.Width, LargeLabelSize.Height), StrFormatLabels)
        'Per luminaire type
        e.Graphics.DrawString(Translate("per luminaire type"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart2, LabelPos.Y, LabelSize.Width, LargeLabelSize.Height), StrFormatLabels)

        'move the bottom of the label down
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Material labour cost
        e.Graphics.DrawString(Translate("Material and labour cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Material and labour cost is held per luminaire. The per-type figure below multiplies it
        ' by the luminaire count.
        Me.WriteColumnValue(FormatValue(Luminaire.MaterialLaberCost.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.MaterialLaberCost.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        LabelPos.Y = LabelPos.Y + Me.LineHeight
        'Control cost
        e.Graphics.DrawString(Translate("Control equipment cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Control equipment cost is held as a per-type total, so the per-luminaire cell divides by
        ' the count, for example 200 / 20 = 10. A count of zero gives a Double Infinity or NaN
        ' here rather than an exception.
        Me.WriteColumnValue(FormatValue(Luminaire.ControlEquipmentCost.ValueAsDouble / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.ControlEquipmentCost.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'Other cost cost
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        e.Graphics.DrawString(Translate("Other costs"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Other costs follow the same pattern as control equipment: they are stored per type and
        ' divided by the luminaire count for the per-luminaire cell.
        Me.WriteColumnValue(FormatValue(Luminaire.OtherCosts.ValueAsDouble / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.OtherCosts.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        ' The rule is drawn at the top edge of the total row, not under the last item, so it
        ' separates the items from their sum.
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'draw a line
        e.Graphics.DrawLine(Pens.Black, LabelPos.X, LabelPos.Y, LabelPos.X + PageArea.Width, LabelPos.Y)

        'Installation cost (total)
        e.Graphics.DrawString(Translate("Installation cost"), Me.FontNormal, Me.BrushInvestment, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Installation total = material × count + control + other, for example 40 × 20 + 200 + 100
        ' = 1100. It must stay consistent with the per-type cells of the three rows above.
        Me.WriteColumnValue(FormatValue(Luminaire.MaterialLaberCost.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble + Luminaire.ControlEquipmentCost.ValueAsDouble + Luminaire.OtherCosts.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Me.BrushInvestment, e, Me.FontValue)
        ' Third investment arrow point, at the installation subtotal.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LineHeight / 2))

        'Total investment cost
        LabelPos.Y = LabelPos.Y + Me.LineHeight + 5
        'Invstment cost label
        e.Graphics.DrawString(Translate("Investment cost"), Me.FontHeading3, Me.BrushInvestment, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)

        'Total investment cost
        Me.WriteColumnValue(FormatValue(Luminaire.TotalInvestmentCost, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Me.BrushInvestment, e, Me.FontValue)
        ' The investment total gets the fourth point, so the first arrow runs through the
        ' luminaire, light source and installation subtotals down to this total.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LineHeight / 2))

        ' Draws the first group of arrow points. The list is then cleared and reused for the
        ' second group.
        Me.DrawArrow(ArrowPoints, 6, Color.LightGray, e)
        ArrowPoints.Clear()
        ' Seeds the second group 11 units to the right of the investment total row. The second
        ' arrow therefore starts beside the first one and runs down to the later section totals.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width + 11, LabelPos.Y + Me.LineHeight / 2))

        'Energy cost per year
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Energy cost label
        e.Graphics.DrawString(Translate("Energy cost"), Me.FontHeading2, Me.BrushEnergy, New RectangleF(LabelPos, New SizeF(LargeLabelSize.Width, Me.LargeLineHeight)), Me.FormatHeading)

        'Per luminaire
        e.Graphics.DrawString(Translate("per luminaire"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart1, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)
        'Per luminaire type
        e.Graphics.DrawString(Translate("per luminaire type"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart2, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)

        ' Section headers take LargeLineHeight. Their sub-headers are drawn 7 units down with a
        ' height of LargeLineHeight - 9, so their bottom edge sits 2 units above the first row.
        ' For example, with LargeLineHeight 30 the sub-headers span 7 to 28.
        LabelPos.Y = LabelPos.Y + Me.LargeLineHeight

        'Energy cost per year
        e.Graphics.DrawString(Translate("Operating hours"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Operating hours are shown only per luminaire, with an hours/year unit built from two
        ' translated words.
        Me.WriteColumnValue(FormatValue(Luminaire.OperatingHours.ValueAsDouble, Translate("hours") & "/" & Translate("year")), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'luminaire total load        
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        e.Graphics.DrawString(Translate("Total load (light source incl. ballast)"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Total load per luminaire, and below it load times count for the type, for example 58 ×
        ' 20 = 1160.
        Me.WriteColumnValue(FormatValue(Luminaire.TotalLoad.ValueAsDouble, Project.UnitWattage.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.TotalLoad.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitWattage.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        LabelPos.Y = LabelPos.Y + Me.LineHeight
        'luminaire usage factor
        e.Graphics.DrawString(Translate("Usage factor"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' The usage factor is a percentage, as shown by the "%" unit here and the division by 100
        ' in the wattage rows.
        Me.WriteColumnValue(FormatValue(Luminaire.UsageFactorAsValue.ValueAsDouble, "%"), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'luminaire usage wattage
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        e.Graphics.DrawString(Translate("Usage wattage"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Usage wattage = load × factor / 100, for example 58 × 80 / 100 = 46.4 per luminaire.
        Me.WriteColumnValue(FormatValue(Luminaire.TotalLoad.ValueAsDouble * Luminaire.UsageFactorAsValue.ValueAsDouble / 100, Project.UnitWattage.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        ' Per-type usage wattage multiplies the per-luminaire figure by the count, for example
        ' 46.4 × 20 = 928.
        Me.WriteColumnValue(FormatValue(Luminaire.TotalLoad.ValueAsDouble * Luminaire.UsageFactorAsValue.ValueAsDouble / 100 * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitWattage.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        LabelPos.Y = LabelPos.Y + Me.LineHeight

        ' Four parasitic-power rows appear only for luminaires with parasitic power enabled. Each
        ' row moves the cursor itself, so nothing is left over when the block is skipped.
        If Luminaire.ParasiticPowerEnabled Then
            'Energy cost per year
            e.Graphics.DrawString(Translate("Total energy consumption (excl. parasitic power)/year"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' The per-luminaire figure is the per-type EnergyConsumptionPerYear(False, False)
            ' divided by the count. The same call fills the per-type cell, so the two cells always
            ' differ by exactly that factor.
            Me.WriteColumnValue(FormatValue(Luminaire.EnergyConsumptionPerYear(False, False) / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitEnergyConsumption, True, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.EnergyConsumptionPerYear(False, False), Project.UnitEnergyConsumption, True, 2), unitwidth, New  _
             RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight

            'Parasitic time
            e.Graphics.DrawString(Translate("Time for parasitic power/year"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Parasitic hours are the connected time minus the operating hours, for example 8760 -
            ' 4000 = 4760.
            Me.WriteColumnValue(FormatValue(Luminaire.TimeConnectedToPower.ValueAsDouble - Luminaire.OperatingHours.ValueAsDouble, Translate("hours"), False, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight

            'parasitic power
            e.Graphics.DrawString(Translate("Parasitic power"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Parasitic power per luminaire, then times the count for the type, for example 0.5 ×
            ' 20 = 10.
            Me.WriteColumnValue(FormatValue(Luminaire.ParasiticPower.ValueAsDouble, Project.UnitWattage.Text, False, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.ParasiticPower.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitWattage.Text, False, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight

            'Parasitic energy consumption
            e.Graphics.DrawString(Translate("Parasitic energy consumption"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Parasitic energy per luminaire = power × parasitic hours, for example 0.5 × 4760 =
            ' 2380. The per-type cell multiplies this by the count, giving 47600 for 20
            ' luminaires.
            Me.WriteColumnValue(FormatValue(Luminaire.ParasiticPower.ValueAsDouble * (Luminaire.TimeConnectedToPower.ValueAsDouble - Luminaire.OperatingHours.ValueAsDouble), Project.UnitEnergyConsumption & "/" & Translate("year"), True, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.ParasiticPower.ValueAsDouble * (Luminaire.TimeConnectedToPower.ValueAsDouble - Luminaire.OperatingHours.ValueAsDouble) * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitEnergyConsumption, True, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight

        End If

        ' The cooling rows depend on the project setting, not the luminaire, so they appear or not
        ' for every luminaire page in the same project.
        If Project.CoolingEnergyEnabled Then
            'Luminaire energy consumption 
            e.Graphics.DrawString(Translate("Luminaire energy consumption"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Uses the (True, False) variant of EnergyConsumptionPerYear, divided by the count for
            ' the per-luminaire cell. The same value, undivided, fills the per-type cell.
            Me.WriteColumnValue(FormatValue(Luminaire.EnergyConsumptionPerYear(True, False) / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitEnergyConsumption & "/" & Translate("year"), True, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.EnergyConsumptionPerYear(True, False), Project.UnitEnergyConsumption, True, 2), unitwidth, New  _
             RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight

            'cooling usage factor
            e.Graphics.DrawString(Translate("Cooling system usage factor"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' The cooling usage factor and efficiency are project-wide inputs, so only the
            ' per-luminaire column shows them.
            Me.WriteColumnValue(FormatValue(Project.CoolingCoolingSystemUsageFactor.ValueAsDouble, "%", True, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight

            'cooling efficiency
            e.Graphics.DrawString(Translate("Cooling efficiency"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Cooling efficiency is printed with an empty unit string.
            Me.WriteColumnValue(FormatValue(Project.CoolingEfficiency.ValueAsDouble, "", True, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight

            'Coolling energy consumption
            e.Graphics.DrawString(Translate("Cooling energy consumption"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Cooling energy per luminaire is the luminaire's CoolingEnergyConsumptionPerYear
            ' divided by the count. The undivided value fills the per-type cell.
            Me.WriteColumnValue(FormatValue(Luminaire.CoolingEnergyConsumptionPerYear / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitEnergyConsumption & "/" & Translate("year"), True, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.CoolingEnergyConsumptionPerYear, Project.UnitEnergyConsumption, True, 2), unitwidth, New  _
             RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            'move down the totals header
            LabelPos.Y = LabelPos.Y + Me.LineHeight
        End If


        'Energy cost per year (total)
        e.Graphics.DrawString(Translate("Energy consumption/year"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' The total consumption row uses EnergyConsumptionPerYear(True, True), the same call that
        ' feeds the energy cost row below, so the two rows stay consistent.
        Me.WriteColumnValue(FormatValue(Luminaire.EnergyConsumptionPerYear(True, True) / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitEnergyConsumption, True, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.EnergyConsumptionPerYear(True, True), Project.UnitEnergyConsumption, True, 2), unitwidth, New  _
         RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'energy cost/year per luminaire
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        e.Graphics.DrawString(Translate("Energy cost") & "/" & Translate("year"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Energy cost = consumption × EnergyCost / 1000. For example, 18560 × 1.2 / 1000 = 22.272
        ' for the type, or 928 × 1.2 / 1000 = 1.1136 for one of 20 luminaires.
        Me.WriteColumnValue(FormatValue(Luminaire.EnergyConsumptionPerYear(True, True) / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble * Project.EnergyCost.ValueAsDouble / 1000, Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.EnergyConsumptionPerYear(True, True) * Project.EnergyCost.ValueAsDouble / 1000, Project.UnitCurrency.Text, False, 2), unitwidth, New  _
         RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'write the time factor
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        ' The present sum factor row is optional. When it is hidden, the cursor does not move and
        ' the present energy cost takes its place.
        If Root.ShowPresenceFactors Then
            e.Graphics.DrawString(Translate("Present sum factor"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' The factor comes from the Project, not the luminaire, and is placed in the per-type
            ' column.
            Me.WriteColumnValue(FormatValue(Project.TimeFactorEnergyCost(Double.NaN), "", False, 3, 3), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight
        End If

        'present energy cost
        e.Graphics.DrawString(Translate("Present energy cost"), Me.FontHeading3, Me.BrushEnergy, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Present energy cost per luminaire is the per-type TotalPresentEnergyCost(True, True)
        ' divided by the count. Only the per-type cell below uses the energy brush.
        Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentEnergyCost(True, True) / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentEnergyCost(True, True), Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Me.BrushEnergy, e, Me.FontValue)
        ' Second point of the second arrow group, at the present energy cost subtotal.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LineHeight / 2))
        'Lightsource cost
        LabelPos.Y = LabelPos.Y + Me.LineHeight


        'Label og lightsourcecost 
        e.Graphics.DrawString(Translate("Light source cost"), Me.FontHeading2, Me.BrushLightSource, New RectangleF(LabelPos, New SizeF(LargeLabelSize.Width, Me.LargeLineHeight)), Me.FormatHeading)

        'per light source
        e.Graphics.DrawString(Translate("per light source"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart0, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)

        'per luminaire
        e.Graphics.DrawString(Translate("per luminaire"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart1, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)

        'per luminaire type
        e.Graphics.DrawString(Translate("per luminaire type"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart2, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)

        'go to lifetime
        LabelPos.Y = LabelPos.Y + Me.LargeLineHeight

        'write the lifetime
        e.Graphics.DrawString(Translate("Light source life time"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Light source lifetime is shown per light source only, as in the investment section.
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourceLifeTime.ValueAsDouble, Translate("hours")), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'write the lightsource price, and total lightsource price after change
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        e.Graphics.DrawString(Translate("Light source cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' The price chain goes per source, then × sources per luminaire, then × luminaire count.
        ' For example: 5, 5 × 2 = 10, 10 × 20 = 200. Unlike the investment rows, this section
        ' ignores LightSourceIncluded.
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourcePrice.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourcePrice.ValueAsDouble * Luminaire.NumberOfLightSources.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
         RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourcePrice.ValueAsDouble * Luminaire.NumberOfLightSources.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
         RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)

        'write the lightsource replacement cost
        LabelPos.Y = LabelPos.Y + Me.LineHeight
        e.Graphics.DrawString(Translate("Light source replacement cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' The replacement cost uses the same chain, for example 3, 3 × 2 = 6, 6 × 20 = 120.
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourceReplacementCost.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourceReplacementCost.ValueAsDouble * Luminaire.NumberOfLightSources.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
         RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourceReplacementCost.ValueAsDouble * Luminaire.NumberOfLightSources.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
         RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)


        LabelPos.Y = LabelPos.Y + Me.LineHeight
        ' The rule is drawn at the top edge of the total replacement row, marking it as the sum of
        ' the two rows above.
        e.Graphics.DrawLine(Pens.Black, LabelPos.X, LabelPos.Y, LabelPos.X + PageArea.Width, LabelPos.Y)

        'lightsourcecost after change
        e.Graphics.DrawString(Translate("Total light source replacement cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' The per-source total is price plus replacement cost, for example 5 + 3 = 8.
        Me.WriteColumnValue(FormatValue(Luminaire.LightSourcePrice.ValueAsDouble + Luminaire.LightSourceReplacementCost.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        ' The per-luminaire total multiplies the per-source total by the number of sources, for
        ' example 8 × 2 = 16.
        Me.WriteColumnValue(FormatValue((Luminaire.LightSourcePrice.ValueAsDouble + Luminaire.LightSourceReplacementCost.ValueAsDouble) * Luminaire.NumberOfLightSources.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
         RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        ' The per-type total also multiplies by the luminaire count, for example 16 × 20 = 320.
        Me.WriteColumnValue(FormatValue((Luminaire.LightSourcePrice.ValueAsDouble + Luminaire.LightSourceReplacementCost.ValueAsDouble) * Luminaire.NumberOfLightSources.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
         RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        ' presentsumfaktor
        If Root.ShowPresenceFactors Then
            e.Graphics.DrawString(Translate("Present value factor"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' The light source factor is placed in the per-source column, because the per-source
            ' present cost below is computed from it directly.
            Me.WriteColumnValue(FormatValue(Luminaire.PresentLigtSourceFactor(Double.NaN), "", False, 3, 3), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight
        End If

        'Present lightsource cost
        e.Graphics.DrawString(Translate("Present light source cost"), Me.FontHeading3, Me.BrushLightSource, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        'per light source
        'per luminaire

        Me.WriteColumnValue(FormatValue((Luminaire.LightSourcePrice.ValueAsDouble + Luminaire.LightSourceReplacementCost.ValueAsDouble) * Luminaire.PresentLigtSourceFactor(Double.NaN), Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        ' The per-source present cost is computed here as (price + replacement) ×
        ' PresentLigtSourceFactor(NaN). The per-luminaire and per-type figures instead come from
        ' TotalPresentLightSourceCost(NaN), divided by the count for the middle column.
        Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentLightSourceCost(Double.NaN) / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentLightSourceCost(Double.NaN), Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Me.BrushLightSource, e, Me.FontValue)
        ' Third point of the second arrow group, at the present light source subtotal.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LineHeight / 2))
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'if any ballasts 
        If Luminaire.BallastChangesEnabled Then
            'Label for ballast cost
            e.Graphics.DrawString(Translate("Ballast cost"), Me.FontHeading2, Me.BrushBallast, New RectangleF(LabelPos, New SizeF(LargeLabelSize.Width, Me.LargeLineHeight)), Me.FormatHeading)
            'per luminaire
            'per luminaire type
            e.Graphics.DrawString(Translate("per luminaire"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart1, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)
            ' The ballast sub-headers cover only the per-luminaire and per-type columns, because
            ' no ballast figure is split per light source.
            e.Graphics.DrawString(Translate("per luminaire type"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart2, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)
            ' The ballast block moves the cursor by its own header and rows, so the maintenance
            ' section starts directly below the light source section when ballast changes are
            ' disabled.
            LabelPos.Y = LabelPos.Y + Me.LargeLineHeight
            'Ballast life time
            e.Graphics.DrawString(Translate("Life time with maximum 10% reduction"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Ballast lifetime sits in the leading column, even though the ballast header has no
            ' per-light-source sub-header.
            Me.WriteColumnValue(FormatValue(Luminaire.BallastLifeTimeWith10Reduction.ValueAsDouble, Translate("hours")), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight
            'ballast replacements
            e.Graphics.DrawString(Translate("Number of ballast replacements"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' The number of replacements is printed with no unit, in the leading column.
            Me.WriteColumnValue(FormatValue(Luminaire.TotalBallastChanges(Double.NaN)), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight
            'Ballast cost
            e.Graphics.DrawString(Translate("Ballast cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Ballast cost is held per luminaire, and the per-type cell multiplies it by the
            ' count.
            Me.WriteColumnValue(FormatValue(Luminaire.BallastCost.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.BallastCost.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight
            'ballast replacement cost
            e.Graphics.DrawString(Translate("Ballast replacement cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Ballast replacement cost follows the same per-luminaire and per-type pattern.
            Me.WriteColumnValue(FormatValue(Luminaire.BallastReplacementCost.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.BallastReplacementCost.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight
            'draw a line:
            e.Graphics.DrawLine(Pens.Black, LabelPos.X, LabelPos.Y, LabelPos.X + PageArea.Width, LabelPos.Y)
            'total ballast replacement cost
            e.Graphics.DrawString(Translate("Total ballast replacement cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Total ballast cost per luminaire is cost plus replacement cost, for example 12 + 8 =
            ' 20. The per-type cell multiplies this by the count, giving 400 for 20 luminaires.
            Me.WriteColumnValue(FormatValue(Luminaire.BallastCost.ValueAsDouble + Luminaire.BallastReplacementCost.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue((Luminaire.BallastCost.ValueAsDouble + Luminaire.BallastReplacementCost.ValueAsDouble) * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight
            ' presentsumfaktor
            If Root.ShowPresenceFactors Then
                e.Graphics.DrawString(Translate("Present value factor"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
                ' The ballast factor row appears only when both ballast changes and presence
                ' factors are enabled, and it uses the leading column.
                Me.WriteColumnValue(FormatValue(Luminaire.PresentBallastFactor(Double.NaN), "", False, 3, 3), unitwidth, New  _
                RectangleF(New PointF(LabelPos.X + ColumnStart0, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
                LabelPos.Y = LabelPos.Y + Me.LineHeight
            End If
            'Present ballast cost
            e.Graphics.DrawString(Translate("Present ballast cost"), Me.FontHeading3, Me.BrushBallast, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' Present ballast cost per luminaire is TotalPresentBallastCost(NaN) divided by the
            ' count. The per-type cell below uses the ballast brush and gets an arrow point.
            Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentBallastCost(Double.NaN) / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text, False, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentBallastCost(Double.NaN), Project.UnitCurrency.Text, False, 2), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Me.BrushBallast, e, Me.FontValue)
            ' This arrow point exists only when ballast changes are enabled, so the second arrow
            ' group has 6 points with the ballast section and 5 without it.
            ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LineHeight / 2))
            LabelPos.Y = LabelPos.Y + Me.LineHeight

        End If

        'Label for maintenance cost
        e.Graphics.DrawString(Translate("Maintenance cost"), Me.FontHeading2, Me.BrushMaintenance, New RectangleF(LabelPos, New SizeF(LargeLabelSize.Width, Me.LargeLineHeight)), Me.FormatHeading)
        'per luminaire
        'per luminaire type
        e.Graphics.DrawString(Translate("per luminaire"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart1, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)
        ' Maintenance sub-headers use the same offset of 7 and height of LargeLineHeight - 9 as
        ' the other later section headers.
        e.Graphics.DrawString(Translate("per luminaire type"), Me.FontHeading3, Brushes.Black, New RectangleF(LabelPos.X + ColumnStart2, LabelPos.Y + 7, LabelSize.Width, Me.LargeLineHeight - 2 - 7), StrFormatLabels)
        LabelPos.Y = LabelPos.Y + Me.LargeLineHeight

        'maintenance inveral
        e.Graphics.DrawString(Translate("Maintenance intervals"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' The maintenance interval is shown in hours per luminaire.
        Me.WriteColumnValue(FormatValue(Luminaire.OperatingHoursBeforeMaintenance.ValueAsDouble, Translate("hours")), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Maintenance operation hour
        e.Graphics.DrawString(Translate("Operating hours"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' These are the same operating hours as in the energy section, here shown with an hours
        ' unit only.
        Me.WriteColumnValue(FormatValue(Luminaire.OperatingHours.ValueAsDouble, Translate("hours")), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        'Maintenance cost
        e.Graphics.DrawString(Translate("Maintenance cost"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
        ' Maintenance cost is held per luminaire, and the per-type cell multiplies it by the
        ' count, for example 15 × 20 = 300.
        Me.WriteColumnValue(FormatValue(Luminaire.MaintenanceCost.ValueAsDouble, Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.MaintenanceCost.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        LabelPos.Y = LabelPos.Y + Me.LineHeight

        ' presentsumfaktor
        If Root.ShowPresenceFactors Then
            e.Graphics.DrawString(Translate("Present value factor"), Me.FontNormal, Brushes.Black, New RectangleF(LabelPos, LargeLabelSize), Me.FormatHeading)
            ' The maintenance factor is placed in the per-type column, as the energy factor is,
            ' not in the leading column.
            Me.WriteColumnValue(FormatValue(Luminaire.PresentMaintenanceFactor(Double.NaN), "", False, 3, 3), unitwidth, New  _
            RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
            LabelPos.Y = LabelPos.Y + Me.LineHeight
        End If
        'Present maintenance cost
        e.Graphics.DrawString(Translate("Present maintenance cost"), Me.FontHeading3, Me.BrushMaintenance, New RectangleF(LabelPos, New SizeF(LargeLabelSize.Width, Me.LineHeight)), Me.FormatHeading)
        ' Present maintenance cost per luminaire is the per-type TotalPresentMaintenanceCost(NaN)
        ' divided by the count.
        Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentMaintenanceCost(Double.NaN) / Luminaire.NumberOfLuminairesAsValue.ValueAsDouble, Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart1, LabelPos.Y), LabelSize), Brushes.Black, e, Me.FontValue)
        Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentMaintenanceCost(Double.NaN), Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(New PointF(LabelPos.X + ColumnStart2, LabelPos.Y), LabelSize), Me.BrushMaintenance, e, Me.FontValue)
        ' Arrow point at the present maintenance subtotal, the last section subtotal before the
        ' grand total.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LineHeight / 2))
        LabelPos.Y = LabelPos.Y + Me.LineHeight



        ' The total row uses the larger header font and LargeLineHeight, so it is taller than the
        ' rows above.
        e.Graphics.DrawString(Translate("Total luminaire cost"), Me.FontHeading2, Brushes.Black, New RectangleF(LabelPos, New SizeF(LargeLabelSize.Width, Me.LargeLineHeight)), Me.FormatHeading)
        ' The total spans all three value columns (ValuesSize.Width from ColumnStart0). It is
        ' raised by 2 and drawn in FontHeading3, and its value comes from TotalPresentCost(NaN),
        ' not from adding up the subtotals on the page.
        Me.WriteColumnValue(FormatValue(Luminaire.TotalPresentCost(Double.NaN), Project.UnitCurrency.Text, False, 2), unitwidth, New  _
        RectangleF(LabelPos.X + ColumnStart0, LabelPos.Y - 2, ValuesSize.Width, Me.LargeLineHeight), Brushes.Black, e, Me.FontHeading3)
        ' The last arrow point is centred on the taller total row by using LargeLineHeight / 2
        ' instead of LineHeight / 2.
        ArrowPoints.Add(New PointF(LabelPos.X + ColumnStart2 + LabelSize.Width, LabelPos.Y + Me.LargeLineHeight / 2))
        LabelPos.Y = LabelPos.Y + Me.LargeLineHeight

        ' Draws the second arrow group, from the seed beside the investment total through each
        ' present-cost subtotal to the grand total.
        Me.DrawArrow(ArrowPoints, 4, Color.LightGray, e)
        Return Break

    End Function


#End Region
#End Region
End Class
