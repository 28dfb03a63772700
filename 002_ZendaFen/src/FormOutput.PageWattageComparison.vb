' Prints one page that compares wattage per area, and optionally wattage per volume, across the
' project's valid included solutions. Row labels go in a left header column, and each solution
' gets its own column to the right. The label pass and the per-solution pass step down the page by
' the same offsets, so values line up with their labels. The fonts, line heights and value helpers
' are shared members of the form.
Option Explicit On

Imports System.Drawing.Printing
Imports LCCclass
Imports System.Windows.Forms
Imports System.math
Imports System.String

Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws in page coordinates inside PageArea. Every value column passes the same unit width, so
    ''' units and numbers sit at the same place in every solution column.
    ''' </summary>
    Public Function PageWattagePerAreaAndVolumeComparison( _
        ByVal Project As LCCclass.Project, _
        ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
        ByVal PageArea As Rectangle _
        ) As Boolean

        Dim R As Point ' Current position

        Dim R2 As Point ' Temporary point used in loops

        R = PageArea.Location
        R.Y += 50 ' Add a little space

        Dim IncludedSolutions As ArrayList = Project.GetValidIncludedSolutions
        ' The header column gets two shares of the width and each solution one share. With Width
        ' 800 and two solutions, the header is Round(1600/4) = 400 and each column is Round(400/2)
        ' = 200. With no solutions the header takes the whole width and the loop below draws
        ' nothing.
        Dim SolutionHeaderSize As SizeF = New SizeF(Round((2 * PageArea.Width) / (2 + IncludedSolutions.Count)), 20) ' X,Y
        Dim ColumnSize As SizeF = New SizeF(Round((PageArea.Width - SolutionHeaderSize.Width) / IncludedSolutions.Count), 20) ' X,Y

        ' Format1 bottom-aligns labels and values in their rectangles. Format0 also centres text
        ' horizontally and is used for solution names. Both trim overflowing text with an
        ' ellipsis.
        Dim Format1 As New System.Drawing.StringFormat() : Format1.Trimming = StringTrimming.EllipsisCharacter : Format1.LineAlignment = StringAlignment.Far
        Dim Format0 As New System.Drawing.StringFormat() : Format0.Trimming = StringTrimming.EllipsisCharacter : Format0.Alignment = StringAlignment.Center : Format0.LineAlignment = StringAlignment.Far

        ' These three strings are measured together so that one width, MeasuredUnitWidth, can be
        ' given to every WriteColumnValue call below.
        Dim Units() As String = New String() {Project.UnitCurrency.Text & "/" & Root.Translate("year"), Project.UnitWattage.Text & "/" & Root.Translate("year"), "k" & Project.UnitEnergyConsumption & "/m2, " & Root.Translate("year")}
        Dim MeasuredUnitSize As SizeF = MeasureString(Units, FontUnit, 300, e)
        Dim MeasuredUnitWidth As Integer = CInt(MeasuredUnitSize.Width)

        e.Graphics.DrawString(Root.Translate("Wattage per area and volume"), FontHeading1, Brushes.Black, R)

        ' R keeps the top of the table. R2 walks down the label column and is reset to R for each
        ' solution column.
        R.Y += 40 : R2 = R
        e.Graphics.DrawString(Root.Translate("Wattage per area"), FontHeading2, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, 30)), Format1)
        R2.Y += 30 : e.Graphics.DrawString(Root.Translate("Total installed wattage"), FontNormal, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)
        R2.Y += LineHeight : e.Graphics.DrawString(Root.Translate("Average usage factor"), FontNormal, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)
        R2.Y += LineHeight : e.Graphics.DrawString(Root.Translate("Total usage wattage"), FontNormal, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)
        R2.Y += LineHeight : e.Graphics.DrawString(Root.Translate("Area"), FontNormal, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)

        ' Summary rows get 5 extra pixels above them and use a heading font, and the value loop
        ' repeats the same spacing.
        R2.Y += LineHeight + 5 : e.Graphics.DrawString(Root.Translate("Wattage per area"), FontHeading3, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)
        R2.Y += LineHeight + 5 : e.Graphics.DrawString(Root.Translate("LENI"), FontHeading3, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)

        ' This 30-pixel gap matches the R2.Y += 30 after the LENI value in the loop, so the
        ' optional volume section starts at the same height on both sides.
        R2.Y += 30

        'Only print part if it is used    
        If Project.WattagePerVolumeEnabled Then
            e.Graphics.DrawString(Root.Translate("Wattage per volume"), FontHeading2, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, 30)), Format1)
            R2.Y += 30

            ' The value shown in this row is always volume divided by room area. Only the label
            ' changes, depending on whether a height is entered.
            If Project.WattagePerVolumeHeightEnabled Then
                e.Graphics.DrawString(Root.Translate("Height"), FontNormal, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)
            Else
                e.Graphics.DrawString(Root.Translate("Average height"), FontNormal, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)
            End If

            R2.Y += LineHeight : e.Graphics.DrawString(Root.Translate("Volume"), FontNormal, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)
            R2.Y += LineHeight + 5 : e.Graphics.DrawString(Root.Translate("Wattage per volume"), FontHeading3, Brushes.Black, New RectangleF(R2, New SizeF(SolutionHeaderSize.Width, LineHeight)), Format1)
            R2.Y += LineHeight
        End If

        'Creates the text of the sollution names
        Dim ActiveSolution As Solution
        For i As Integer = 0 To IncludedSolutions.Count - 1
            ActiveSolution = CType(IncludedSolutions.Item(i), Solution)
            ' The column's left edge is header width plus i column widths. With the widths above,
            ' solution 1 starts at X + 400 + 200 = X + 600.
            R2 = R : R2.X = CInt(R2.X + (SolutionHeaderSize.Width + ColumnSize.Width * i))
            ' The previous solution's font is disposed before it is replaced, so only one font
            ' object is held at a time. Existing solutions are drawn bold italic and the others
            ' bold only, at 4 mm.
            If FontSolution IsNot Nothing Then FontSolution.Dispose()
            If ActiveSolution.Existing Then
                FontSolution = New System.Drawing.Font("Arial", 4, _
                                             (System.Drawing.FontStyle.Bold Or _
                                              System.Drawing.FontStyle.Italic), System.Drawing.GraphicsUnit.Millimeter)
            Else
                FontSolution = New System.Drawing.Font("Arial", 4, _
                                             (System.Drawing.FontStyle.Bold), System.Drawing.GraphicsUnit.Millimeter)
            End If
            ' Adding LargeLineHeight minus HeadingHeight and then HeadingHeight moves down by
            ' LargeLineHeight in total. The name sits at the bottom of the band that the label
            ' side gives to the section heading.
            R2.Y += LargeLineHeight - HeadingHeight
            e.Graphics.DrawString(ActiveSolution.Name, FontSolution, Brushes.Black, New RectangleF(R2, New SizeF(ColumnSize.Width, HeadingHeight)), Format0) : R2.Y += HeadingHeight

            WriteColumnValue(FormatValue(ActiveSolution.InstalledWattage, Project.UnitWattage.Text, True, -1, 0, True, "", ""), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue) : R2.Y += LineHeight
            ' Usage factor as a percentage, for example 1200 / 1500 * 100 = 80 %.
            WriteColumnValue(FormatValue(ActiveSolution.UsageWattage / ActiveSolution.InstalledWattage * 100, "%", True, 1, 0, True, "", ""), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue) : R2.Y += LineHeight
            WriteColumnValue(FormatValue(ActiveSolution.UsageWattage, Project.UnitWattage.Text, True, 1, 0, True, "", ""), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue) : R2.Y += LineHeight
            ' Room area comes from the project, so every solution column shows the same area.
            WriteColumnValue(FormatValue(Project.RoomArea.ValueAsDouble, "m2", False, 2, 1, True, "", ""), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue) : R2.Y += LineHeight + 5

            ' Usage wattage over room area, for example 1200 / 60 = 20 per m2.
            WriteColumnValue(FormatValue(ActiveSolution.UsageWattage / Project.RoomArea.ValueAsDouble, Project.UnitWattage.Text & "/m2", False, 2, 1, True, "", ""), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontHeading3) : R2.Y += LineHeight + 5
            ' Yearly energy is divided by 1000 to match the "k" prefix and then by area. For
            ' example, 3,000,000 / 1000 / 60 = 50. The "~" argument is passed only for this row.
            WriteColumnValue(FormatValue(CDbl(ActiveSolution.EnergyConsumptionPerYear(True, False) / 1000 / Project.RoomArea.ValueAsDouble), "k" & Project.UnitEnergyConsumption & "/m2, " & Root.Translate("year"), False, 2, 1, True, "", "~"), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontHeading3) : R2.Y += 30


            If Project.WattagePerVolumeEnabled Then
                ' This repeats the heading step so that the solution name lines up with the
                ' "Wattage per volume" section heading on the label side.
                R2.Y += LargeLineHeight - HeadingHeight
                e.Graphics.DrawString(ActiveSolution.Name, FontSolution, Brushes.Black, New RectangleF(R2, New SizeF(ColumnSize.Width, HeadingHeight)), Format0) : R2.Y += HeadingHeight
                ' Height is derived as solution volume over room area, for example 180 m3 / 60 m2
                ' = 3 m.
                WriteColumnValue(FormatValue(ActiveSolution.Volume / Project.RoomArea.ValueAsDouble, "m", False, 2, 1, True, "", ""), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue) : R2.Y += LineHeight
                WriteColumnValue(FormatValue(ActiveSolution.Volume, "m3", False, 2, 1, True, "", ""), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontValue) : R2.Y += LineHeight + 5
                ' Usage wattage per solution volume, for example 1200 / 180 ≈ 6.67 per m3.
                WriteColumnValue(FormatValue(ActiveSolution.UsageWattage / ActiveSolution.Volume, Project.UnitWattage.Text & "/m3", False, 2, 1, True, "", ""), MeasuredUnitWidth, New RectangleF(R2, New SizeF(ColumnSize.Width, LineHeight)), Brushes.Black, e, FontHeading3) : R2.Y += LineHeight
            End If
        Next i
    End Function

End Class
