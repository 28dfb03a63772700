' Draws the title page of a printout onto the page's graphics surface, using fixed coordinates for
' almost everything. The page area only seeds the point p, which is then overwritten. The layout
' is a chain of dependencies. The notes box is placed first, and its top decides where the project
' name sits. Logos decide how high the block of calculation inputs sits. One label width, measured
' up front, aligns the values in both contact columns.
Imports LCCclass.DataClass
Imports LCCclass
Imports System.Drawing.Printing

Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form


#Region " Declaration "

    'Font list


#End Region

    'Function PageTitle. Title page
    Public Function PageTitle(ByVal Project As LCCclass.Project, ByVal e As PrintPageEventArgs, ByVal PageArea As Rectangle) As Boolean

        'Datum
        Dim p As New Point(PageArea.X, PageArea.Y)
        '   Linefeed:
        Dim FeedLine As Single = 17
        ' Two formats with separate lifetimes: sFormat wraps and trims the notes and is disposed
        ' right after them, while sFormatAl serves the project name and the input labels and is
        ' disposed after the input block.
        Dim sFormat As StringFormat
        Dim sFormatAl As StringFormat

        'Names, adresses on the right side
        sFormat = New StringFormat(StringFormatFlags.LineLimit)
        ' With LineLimit only whole lines are drawn, so notes that overflow their box end at a
        ' word boundary with an ellipsis rather than a half-clipped line.
        sFormat.Trimming = StringTrimming.EllipsisWord
        ' Takes the widest of six translated labels in FontHeading4 so every contact value can
        ' start at one shared x offset, whichever language is active. The first label is measured
        ' with a 150 layout width and the rest with 200.
        Dim MaxHeadingWidth As Single = e.Graphics.MeasureString(Root.Translate("Name"), FontHeading4, 150).Width

        If e.Graphics.MeasureString(Root.Translate("Telephone"), FontHeading4, 200).Width > MaxHeadingWidth Then
            MaxHeadingWidth = e.Graphics.MeasureString(Root.Translate("Telephone"), FontHeading4, 200).Width
        End If
        If e.Graphics.MeasureString(Root.Translate("Fax"), FontHeading4, 200).Width > MaxHeadingWidth Then
            MaxHeadingWidth = e.Graphics.MeasureString(Root.Translate("Fax"), FontHeading4, 200).Width
        End If
        If e.Graphics.MeasureString(Root.Translate("E-mail"), FontHeading4, 200).Width > MaxHeadingWidth Then
            MaxHeadingWidth = e.Graphics.MeasureString(Root.Translate("E-mail"), FontHeading4, 200).Width
        End If
        If e.Graphics.MeasureString(Root.Translate("Company"), FontHeading4, 200).Width > MaxHeadingWidth Then
            MaxHeadingWidth = e.Graphics.MeasureString(Root.Translate("Company"), FontHeading4, 200).Width
        End If
        If e.Graphics.MeasureString(Root.Translate("Address"), FontHeading4, 200).Width > MaxHeadingWidth Then
            MaxHeadingWidth = e.Graphics.MeasureString(Root.Translate("Address"), FontHeading4, 200).Width
        End If
        ' Adds an 8-unit gap between label and value; for example, widest label 62 gives values at
        ' p.X + 70.
        MaxHeadingWidth = MaxHeadingWidth + 8

        'Notes
        Dim PointNotes As New PointF(150, 400)
        ' Notes are anchored at (150, 400) and wrapped at 500 wide; the measured height decides
        ' everything placed above them.
        Dim AreaNotes As New RectangleF(PointNotes, e.Graphics.MeasureString(Project.Notes.Text, FontNormal, 500, sFormat))
        ' Up to 300 tall, the notes keep Y = 400 and grow downward. Taller notes grow upward so
        ' their bottom stays at 700, capped at 520 tall. Height 450 gives Y = 250; height 600 is
        ' cut to 520, giving Y = 180.
        If AreaNotes.Height > 300 Then
            If AreaNotes.Height > 520 Then
                AreaNotes.Height = 520
            End If
            AreaNotes.Y = AreaNotes.Y - (AreaNotes.Height - 300)
        End If

        ' Drawing into the capped rectangle clips notes that measured taller than 520, with the
        ' trimming set above.
        e.Graphics.DrawString(Project.Notes.Text, FontNormal, Brushes.Black, AreaNotes, sFormat)
        sFormat.Dispose()

        sFormatAl = New StringFormat(StringFormatFlags.DisplayFormatControl)
        ' Far line alignment puts text at the bottom of its rectangle, so the project name sits
        ' directly on top of the notes, and labels sit on the baseline of their row box.
        sFormatAl.LineAlignment = StringAlignment.Far
        sFormatAl.Trimming = StringTrimming.EllipsisCharacter


        'Project name
        Dim AreaProjectName As New RectangleF(120, AreaNotes.Y - 220, 580, 220)
        ' The 220-tall name box ends exactly at the notes' top, so a one-line or wrapped name
        ' always touches the notes, whatever their height.
        e.Graphics.DrawString(Root.Project.ProjectName, FontMainTitle, Brushes.Black, AreaProjectName, sFormatAl)


        'Calculation input
        Dim ItemCol() As String = {"%", Project.UnitWattage.Text & "/" & Root.Translate("year")}
        ' The unit strings that may follow a value are measured together in FontUnit, and the
        ' resulting width is handed to every WriteColumnValue call, so values share one column
        ' width.
        Dim ItemColSize As SizeF = MeasureString(ItemCol, FontUnit, 300, e)
        ' Single to Integer conversion rounds half to even, for example 36.5 becomes 36 and 37.5
        ' becomes 38.
        Dim ItemColWidth As Integer = ItemColSize.Width
        ' Left input column starts at x 150. Each row has a 225-wide label box followed by a
        ' 75-wide value box, spanning 150 to 450.
        p = New Point(150, 830)

        ' If either logo is wider than 1 pixel, the inputs move up 130, to y 700, to leave room
        ' for logos whose bottom edge is at y 880.
        If Project.OurLogo.Width > 1 Or Project.YourLogo.Width > 1 Then p.Y = p.Y - 130
        e.Graphics.DrawString(Root.Translate("Annual interest for calculation"), FontHeading4, Brushes.Black, New RectangleF(p, New SizeF(225, FeedLine)), sFormatAl)
        WriteColumnValue(FormatValue(Project.AnnualInterest.ValueAsDouble, "%"), ItemColWidth, New RectangleF(p.X + 225, p.Y, 75, FeedLine), Brushes.Black, e, FontValue)
        ' Rows step by FeedLine + 2, that is 19 units.
        p.Y = p.Y + FeedLine + 2

        e.Graphics.DrawString(Root.Translate("Inflation"), FontHeading4, Brushes.Black, New RectangleF(p, New SizeF(225, FeedLine)), sFormatAl)
        WriteColumnValue(FormatValue(Project.Inflation.ValueAsDouble, "%"), ItemColWidth, New RectangleF(p.X + 225, p.Y, 75, FeedLine), Brushes.Black, e, FontValue)

        ' The right column restarts at the same y as the left one, so its rows line up with the
        ' interest and inflation rows.
        p = New Point(460, 830)
        If Project.OurLogo.Width > 1 Or Project.YourLogo.Width > 1 Then p.Y = p.Y - 130


        e.Graphics.DrawString(Root.Translate("Calculation period"), FontHeading4, Brushes.Black, New RectangleF(p, New SizeF(225, FeedLine)), sFormatAl)
        WriteColumnValue(FormatValue(Project.CalculationPeriod.ValueAsDouble, Root.Translate("year"), , 1, 0), ItemColWidth, New RectangleF(p.X + 225, p.Y, 75, FeedLine), Brushes.Black, e, FontValue)
        p.Y = p.Y + FeedLine + 2

        ' The energy price growth row appears only when enabled; otherwise the right column has
        ' just the calculation period.
        If Project.EnergyPriceInflationEnabled Then
            e.Graphics.DrawString(Root.Translate("Energy price growth (inflation for energy price)"), FontHeading4, Brushes.Black, New RectangleF(p, New SizeF(225, FeedLine)), sFormatAl)
            WriteColumnValue(FormatValue(Project.EnergyPriceInflationAsValue.ValueAsDouble, "%"), ItemColWidth, New RectangleF(p.X + 225, p.Y, 75, FeedLine), Brushes.Black, e, FontValue)
        End If
        ' Everything after this point uses point-based DrawString overloads without a format.
        sFormatAl.Dispose()

        If Project.OurLogo.Width > 1 Then
            ' Logos are placed by their bottom edge at y 880, so taller images extend upward. With
            ' inputs ending near y 736, logos up to about 144 tall stay below them.
            e.Graphics.DrawImage(Project.OurLogo, 150, 880 - Project.OurLogo.Height)
        End If
        ' The "Our reference" block is printed only if at least one of its eight fields is
        ' non-empty. It starts at y 900, just below the logo line.
        If Project.OurReferenceAddress1.Text <> "" Or Project.OurReferenceAddress2.Text <> "" Or Project.OurReferenceCompany1.Text <> "" Or Project.OurReferenceCompany2.Text <> "" Or Project.OurReferenceEmail.Text <> "" Or Project.OurReferenceFax.Text <> "" Or Project.OurReferenceName.Text <> "" Or Project.OurReferenceTelephone.Text <> "" Then
            p = New Point(150, 900)
            e.Graphics.DrawString(Root.Translate("Our reference"), FontHeading3, Brushes.Black, p)
            p.Y = p.Y + 25
            ' Each present field draws its label at p.X and its value at p.X + MaxHeadingWidth,
            ' then advances FeedLine. Labelled rows after the first add 2 first. With name,
            ' e-mail, company 1 and company 2, rows fall at 925, 944, 963 and 980.
            If Root.Project.OurReferenceName.Text <> "" Then
                e.Graphics.DrawString(Root.Translate("Name"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.OurReferenceName.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.OurReferenceEmail.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("E-mail"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.OurReferenceEmail.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.OurReferenceTelephone.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("Telephone"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.OurReferenceTelephone.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.OurReferenceFax.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("Fax"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.OurReferenceFax.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.OurReferenceCompany1.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("Company"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.OurReferenceCompany1.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.OurReferenceCompany2.Text <> "" Then
                ' Second company and second address lines have no label and no extra 2, so they
                ' read as continuation lines directly under the first.
                e.Graphics.DrawString(Project.OurReferenceCompany2.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.OurReferenceAddress1.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("Address"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.OurReferenceAddress1.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.OurReferenceAddress2.Text <> "" Then
                e.Graphics.DrawString(Project.OurReferenceAddress2.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If

        End If
        If Project.YourLogo.Width > 1 Then
            ' The customer logo uses the same bottom edge at y 880, in the right column at x 460.
            e.Graphics.DrawImage(Project.YourLogo, 460, 880 - Project.YourLogo.Height)
        End If
        ' The "Your reference" block mirrors the "Our reference" block at x 460, reusing
        ' MaxHeadingWidth so both columns indent their values by the same amount.
        If Project.YourReferenceAddress1.Text <> "" Or Project.YourReferenceAddress2.Text <> "" Or Project.YourReferenceCompany1.Text <> "" Or Project.YourReferenceCompany2.Text <> "" Or Project.YourReferenceEmail.Text <> "" Or Project.YourReferenceFax.Text <> "" Or Project.YourReferenceName.Text <> "" Or Project.YourReferenceTelephone.Text <> "" Then
            p = New Point(460, 900)
            e.Graphics.DrawString(Root.Translate("Your reference"), FontHeading3, Brushes.Black, p)

            p.Y = p.Y + 25
            ' Same row rules as the left block: labelled rows after the first add 2 before
            ' drawing, and each row advances FeedLine.
            If Root.Project.YourReferenceName.Text <> "" Then
                e.Graphics.DrawString(Root.Translate("Name"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.YourReferenceName.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.YourReferenceEmail.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("E-mail"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.YourReferenceEmail.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.YourReferenceTelephone.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("Telephone"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.YourReferenceTelephone.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.YourReferenceFax.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("Fax"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.YourReferenceFax.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.YourReferenceCompany1.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("Company"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.YourReferenceCompany1.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.YourReferenceCompany2.Text <> "" Then
                e.Graphics.DrawString(Project.YourReferenceCompany2.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            If Root.Project.YourReferenceAddress1.Text <> "" Then
                p.Y = p.Y + 2
                e.Graphics.DrawString(Root.Translate("Address"), FontHeading4, Brushes.Black, p)
                e.Graphics.DrawString(Project.YourReferenceAddress1.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If
            ' Last continuation line; the final p.Y advance is not used after this.
            If Root.Project.YourReferenceAddress2.Text <> "" Then
                e.Graphics.DrawString(Project.YourReferenceAddress2.Text, FontNormal, Brushes.Black, p.X + MaxHeadingWidth, p.Y)
                p.Y = p.Y + FeedLine
            End If

        End If
    End Function


End Class
