Public Class FormOperatingHoursCalc

#Region "Form Validation"
    ''' <summary>
    ''' Colours every field and returns True only when all five hold a positive number within their
    ''' limits.
    ''' </summary>
    Public Function ValidateForm() As Boolean
        Dim bAllValid As Boolean 'Indicates if form is completely valid for use.
        bAllValid = True


        'Validate
        '   '-Hours/day
        If isPosNumber(TextHpDay.Text) Then
            If CDbl(TextHpDay.Text) <= 24 Then
                TextHpDay.BackColor = FormPrg.Root.ColorValid
            Else
                TextHpDay.BackColor = FormPrg.Root.ColorInvalid
                bAllValid = False
            End If
        Else
            TextHpDay.BackColor = FormPrg.Root.ColorInvalid
            bAllValid = False
        End If

        '   '-Days/year
        If isPosNumber(TextDayspYear.Text) Then
            If CDbl(TextDayspYear.Text) <= 365 Then
                TextDayspYear.BackColor = FormPrg.Root.ColorValid
            Else
                TextDayspYear.BackColor = FormPrg.Root.ColorInvalid
                bAllValid = False
            End If
        Else
            TextDayspYear.BackColor = FormPrg.Root.ColorInvalid
            bAllValid = False
        End If

        '   '-Days/week
        If isPosNumber(TextDayspWeek.Text) Then
            If CDbl(TextDayspWeek.Text) <= 7 Then
                TextDayspWeek.BackColor = FormPrg.Root.ColorValid
            Else
                TextDayspWeek.BackColor = FormPrg.Root.ColorInvalid
                bAllValid = False
            End If
        Else
            TextDayspWeek.BackColor = FormPrg.Root.ColorInvalid
            bAllValid = False
        End If

        '   '-Weeks/year
        If isPosNumber(TextWeekspYear.Text) Then
            ' 365 / 7 = 52.142..., which the days/year handler rounds to 52.14, so a 7-day,
            ' 365-day year still passes this limit.
            If CDbl(TextWeekspYear.Text) <= 52.15 Then
                TextWeekspYear.BackColor = FormPrg.Root.ColorValid
            Else
                TextWeekspYear.BackColor = FormPrg.Root.ColorInvalid
                bAllValid = False
            End If
        Else
            TextWeekspYear.BackColor = FormPrg.Root.ColorInvalid
            bAllValid = False
        End If

        '   '-Operating hours (Hp/year)
        If isPosNumber(TextHpYear.Text) Then
            ' 8760 = 24 × 365, the product of the hours/day and days/year limits.
            If CDbl(TextHpYear.Text) <= 8760 Then
                TextHpYear.BackColor = FormPrg.Root.ColorValid
                ' The Insert button follows only this field and the tree selection; the other four
                ' fields affect only their colours and the return value. With no tree nodes the
                ' button keeps its current state.
                If FormPrg.projTree.Nodes.Count > 0 Then
                    If FormPrg.projTree.SelectedNode.Level = 2 Then
                        BtnInsertOperatingHours.Enabled = True
                    Else
                        BtnInsertOperatingHours.Enabled = False
                    End If
                End If
            Else
                TextHpYear.BackColor = FormPrg.Root.ColorInvalid
                BtnInsertOperatingHours.Enabled = False
                bAllValid = False
            End If
        Else
            TextHpYear.BackColor = FormPrg.Root.ColorInvalid
            BtnInsertOperatingHours.Enabled = False
            bAllValid = False
        End If

        Return bAllValid
    End Function
#End Region

#Region "Functions - Validate positive number"
    ''' <summary>
    ''' Empty or non-numeric text makes CDbl throw, which returns False here; zero and negative
    ''' numbers also return False. Parsing follows the current culture.
    ''' </summary>
    Public Function isPosNumber(ByVal inStr As String) As Boolean
        Dim ret As Double
        Try
            ret = CDbl(inStr)
            If ret > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Event Handlers - Operating hours calc"
    'Two fields must be filled in to allow calculation.
    'The third parameter is then automatically calculated.
    '   Checks for valid data are also made and the text fields
    '   will change color to indicate valid and invalid values.

    Private Sub TextHpDay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextHpDay.TextChanged

        'This event is triggered by KeyUp event too. Make sure it is only when the
        '   textbox has the focus that calculations are made, otherwise textboxes will
        '   be filled in with wrong values.
        If Me.TextHpDay.Focused Then
            'Operating hours is missing---------------------------------------------------
            If isPosNumber(TextHpDay.Text) Then
                ' Only days/year is used here. Clearing or breaking hours/day empties hours/year,
                ' and that write does not cascade because hours/year lacks focus.
                If isPosNumber(TextDayspYear.Text) Then
                    TextHpYear.Text = CStr(CDbl(TextHpDay.Text) * CDbl(TextDayspYear.Text))
                End If
            Else
                TextHpYear.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Focused check, unlike the others. It also runs when the days/week or
    ''' weeks/year handlers write days/year, which carries their change on to hours/year and, unless
    ''' weeks/year has focus, to weeks/year. With days/week 5 and weeks/year 50, days/year becomes 250, and hours/year
    ''' becomes hours/day × 250.
    ''' </summary>
    Private Sub TextDayspYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDayspYear.TextChanged
        If isPosNumber(TextDayspYear.Text) Then

            'Recalculate Operating hours (Hp/year) when days/year is changed
            '   - Operating hours = hours/day * days/year
            If isPosNumber(TextHpDay.Text) Then
                'If hours/day is filled in, calculate hours/year
                TextHpYear.Text = CStr(CDbl(TextHpDay.Text) * CDbl(TextDayspYear.Text))
            End If

            If isPosNumber(TextDayspWeek.Text) And Not TextWeekspYear.Focused Then
                'If days/week is filled in, calculate weeks/year
                '   - Weeks/year = days/year  / days/week
                TextWeekspYear.Text = CStr(Math.Round(CDbl(TextDayspYear.Text) / CDbl(TextDayspWeek.Text), 2))
            End If

            ' Runs only when days/week is not usable. If the step above filled weeks/year,
            ' days/week is already valid and this is skipped.
            If isPosNumber(TextWeekspYear.Text) And Not (isPosNumber(TextDayspWeek.Text)) Then
                'If only weeks/year is filled in, calculate days/week! 
                '   - Days/week = days/year / weeks/year
                TextDayspWeek.Text = CStr(Math.Round(CDbl(TextDayspYear.Text) / CDbl(TextWeekspYear.Text), 2))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writing days/year here triggers the days/year handler, which then updates hours/year and
    ''' weeks/year.
    ''' </summary>
    Private Sub TextDayspWeek_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDayspWeek.TextChanged
        'This event is triggered by KeyUp event too. Make sure it is only when the
        '   textbox has the focus that calculations are made, otherwise textboxes will
        '   be filled in with wrong values.
        If TextDayspWeek.Focused And isPosNumber(TextDayspWeek.Text) Then
            'Recalculate days/year when days/week is changed
            '   - Days/year = days/week * weeks/year    
            If isPosNumber(TextWeekspYear.Text) Then
                'If weeks/year is filled in, calculate days/year
                TextDayspYear.Text = CStr(CDbl(TextDayspWeek.Text) * CDbl(TextWeekspYear.Text))
            End If
        End If
    End Sub

    Private Sub TextWeekspYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextWeekspYear.TextChanged
        'This event is triggered by KeyUp event too. Make sure it is only when the
        '   textbox has the focus that calculations are made, otherwise textboxes will
        '   be filled in with wrong values.

        If TextWeekspYear.Focused And isPosNumber(TextWeekspYear.Text) Then
            'Recalculate days/year when weeks/year is changed
            '   - Days/year = days/week * weeks/year    
            If isPosNumber(TextWeekspYear.Text) And isPosNumber(TextDayspWeek.Text) Then
                TextDayspYear.Text = CStr(CDbl(TextDayspWeek.Text) * CDbl(TextWeekspYear.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writing hours/day here fires TextHpDay_TextChanged. That handler does nothing unless
    ''' hours/day has focus, so hours/year is not recomputed and overwritten while the user types in
    ''' it.
    ''' </summary>
    Private Sub TextHpYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextHpYear.TextChanged
        'This event is triggered by KeyUp event too. Make sure it is only when the
        '   textbox has the focus that calculations are made, otherwise textboxes will
        '   be filled in with wrong values.
        If TextHpYear.Focused And isPosNumber(TextHpYear.Text) Then

            'Recalculate operating hours/day when operating hours/year is changed
            '   - Operating hours/day = operating hours/year  / days/year
            If isPosNumber(TextDayspYear.Text) Then
                'If days/year is filled in, calculate hours/day
                TextHpDay.Text = CStr(Math.Round(CDbl(TextHpYear.Text) / CDbl(TextDayspYear.Text), 2))
            Else
                'Use weeks/year and days/week to calculate hours/day
                If isPosNumber(TextWeekspYear.Text) And isPosNumber(TextDayspWeek.Text) Then
                    ' Fallback when days/year is missing: 2500 / 50 weeks / 5 days = 10 hours/day.
                    TextHpDay.Text = CStr(Math.Round(CDbl(TextHpYear.Text) / CDbl(TextWeekspYear.Text) / CDbl(TextDayspWeek.Text), 2))
                End If
            End If
        End If
    End Sub

#End Region

#Region "Event Handlers - General"
    'Form functions


    Private Sub FormOperatingHoursCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Form translation
        Me.Text = FormPrg.Root.ProgramTitleShort & " - " & FormPrg.Root.Translate("Operating hours calculator")
        FormPrg.setLangVal(LabHpDay, False)
        FormPrg.setLangVal(LabDayspYear, False)
        FormPrg.setLangVal(LabDayspWeek, False)
        FormPrg.setLangVal(LabWeekspYear, False)
        FormPrg.setLangVal(LabHpYear, False)
        FormPrg.setLangVal(LabOperatingHours, False)
        FormPrg.setLangVal(BtnInsertOperatingHours, False)
        FormPrg.setLangVal(BtnCancel, False)

        'Fill four fields: days/year, days/week, week/year, hour/year

        '       Set default values
        '   - Hp/year might exist in operating hours combobox or not
        Dim inStrHpYear As String
        Dim dayspweek As String
        Dim hpday As String
        ' Empty combo text falls back to 2500. Below 3000 gives 5 days/week and 10 h/day, below
        ' 4500 gives 7 and 12, and 4500 or more keeps 7 and 24. Non-numeric text leaves all fields
        ' empty and marked invalid.
        inStrHpYear = FormPrg.ComboOperatingHours.Text
        dayspweek = "7"
        hpday = "24"

        'Default value is "2500" but this is changed if the combo box contains another value
        If inStrHpYear = "" Then
            inStrHpYear = "2500"
        End If
        'If value in combo box is OK...
        If isPosNumber(inStrHpYear) Then
            'Go through a number of extreme (pre-stored) values
            If CDbl(inStrHpYear) < 4500 Then
                dayspweek = "7"
                hpday = "12"
            End If
            If CDbl(inStrHpYear) < 3000 Then
                dayspweek = "5"
                hpday = "10"
            End If

            'Calculate the three other fields
            TextDayspYear.Text = CStr(Math.Round(CDbl(inStrHpYear) / CDbl(hpday)))
            TextWeekspYear.Text = CStr(Math.Round((CDbl(inStrHpYear) / CDbl(hpday)) / CDbl(dayspweek)))

            'Fill fields
            TextDayspWeek.Text = dayspweek
            TextHpDay.Text = hpday
            TextHpYear.Text = inStrHpYear

        End If
        ' Hours/day gets focus first, so its TextChanged handler acts on the user's first edit
        ' there.
        TextHpDay.Select()

        ' Validated fires only when focus leaves a field, so colours and the Insert button state
        ' are set once here for the loaded values.
        ValidateForm()
    End Sub

    ''' <summary>
    ''' Checks run on leaving a field, not on each keystroke, so a half-typed value is not coloured
    ''' invalid.
    ''' </summary>
    Private Sub TextHpDay_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextHpDay.Validated
        ValidateForm()
    End Sub

    Private Sub TextDayspYear_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDayspYear.Validated
        ValidateForm()
    End Sub

    Private Sub TextDayspWeek_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDayspWeek.Validated
        ValidateForm()
    End Sub

    Private Sub TextWeekspYear_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextWeekspYear.Validated
        ValidateForm()
    End Sub

    Private Sub TextHpYear_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextHpYear.Validated
        ValidateForm()
    End Sub


    ''' <summary>
    ''' The button starts disabled and is enabled only by ValidateForm, when hours/year is valid and
    ''' a level-2 tree node is selected. The text is copied as shown in the field.
    ''' </summary>
    Private Sub BtnInsertOperatingHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInsertOperatingHours.Click
        'Insert operating hours into combo operating hours
        FormPrg.ComboOperatingHours.Text = TextHpYear.Text

        'Show operating hours combobox 
        FormPrg.TabContLuminaire.SelectedTab = FormPrg.TabUsage

        'Close form
        Me.Close()
    End Sub

    'KeyDown events - Move between fields with arrow keys
    Private Sub TextHpDay_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextHpDay.KeyDown
        ' Each handler passes the field itself, then its neighbours before and after: Insert
        ' button, hours/day, days/year, days/week, weeks/year, hours/year, Insert button.
        FormPrg.MoveSelection(TextHpDay, BtnInsertOperatingHours, TextDayspYear, e)
    End Sub

    Private Sub TextDayspYear_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextDayspYear.KeyDown
        FormPrg.MoveSelection(TextDayspYear, TextHpDay, TextDayspWeek, e)
    End Sub

    Private Sub TextDayspWeek_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextDayspWeek.KeyDown
        FormPrg.MoveSelection(TextDayspWeek, TextDayspYear, TextWeekspYear, e)
    End Sub

    Private Sub TextWeekspYear_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextWeekspYear.KeyDown
        FormPrg.MoveSelection(TextWeekspYear, TextDayspWeek, TextHpYear, e)
    End Sub

    Private Sub TextHpYear_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextHpYear.KeyDown
        FormPrg.MoveSelection(TextHpYear, TextWeekspYear, BtnInsertOperatingHours, e)
    End Sub
#End Region
End Class
