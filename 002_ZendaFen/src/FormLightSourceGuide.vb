''' <summary>
''' Reads a tab-separated lamp table from lamps.txt in the program folder into Lamp records, then
''' lets the user narrow it down through cascading list boxes: type (by ZVEI or ILCOS code, per
''' radio button), then number of lamps, then wattage, then ballast. Each stage filters the previous
''' stage's subset with getLampList and fills the next box with distinct values from getListItems; a
''' box left with one value is auto-selected, which fires the next stage. LampList, NoOfLampsList,
''' WattageList and SelectedLamp carry the state between stages, so each stage depends on the one
''' before it. Insert copies the chosen lamp into the Luminaire tagged on the selected project tree
''' node and into the main form's fields.
''' </summary>
Public Class FormLightSourceGuide
    ''' <summary>
    ''' Every parsed row of the lamp file; rebuilt by LoadLampArr and the source for the type stage.
    ''' </summary>
    Public LampList As New ArrayList
    ''' <summary>
    ''' Rows of LampList whose type code matches the selected type; the source for the lamp-count
    ''' stage.
    ''' </summary>
    Public NoOfLampsList As New ArrayList
    ''' <summary>
    ''' Rows of NoOfLampsList whose count matches the selected count; the source for the wattage
    ''' stage.
    ''' </summary>
    Public WattageList As New ArrayList
    ''' <summary>
    ''' The single row picked by the wattage stage; read by the ballast stage and by Insert.
    ''' </summary>
    Public SelectedLamp As New Lamp
    ''' <summary>
    ''' All fields stay as text from the file; an empty string means the column was absent, and the
    ''' ballast stage relies on that.
    ''' </summary>
    Public Class Lamp
        Public ZVEI As String = ""
        Public ILCOS As String = ""
        Public NoOfLamps As String = ""
        Public Wattage As String = ""
        Public SystemEffectConventional As String = ""
        Public LifeTimeConventional As String = ""
        Public SystemEffectHF As String = ""
        Public LifeTimeHF As String = ""
    End Class

    ''' <summary>
    ''' Returns True after filling LampList, or False after a message when the file is missing; the
    ''' Load handler closes the form on False.
    ''' </summary>
    Public Function LoadLampArr()
        If System.IO.File.Exists(FormPrg.prgPath & "\lamps.txt") = False Then
            MessageBox.Show(FormPrg.Root.Translate("File does not exist.") & vbNewLine & FormPrg.prgPath & "\lamps.txt" & vbNewLine & FormPrg.Root.Translate("Please contact Brisavik for more information. (www.brisavik.com)"), FormPrg.Root.ProgramTitleShort)
            Return False
        End If

        Dim File As New System.IO.StreamReader(FormPrg.prgPath & "\lamps.txt")
        Dim FileStr As String = File.ReadToEnd
        ' Passing the string vbNewLine where a Char is expected converts it to its first
        ' character, so lines split at the carriage return only and every line after the first
        ' still begins with the line feed.
        Dim FileArr() As String = FileStr.Split(vbNewLine)
        Dim TempStr1() As String
        Dim ConvLamp As Lamp
        File.Close()

        ' Strips that leading line feed; index 0 is skipped because the first line has none and is
        ' never parsed as a lamp.
        For i As Integer = 1 To FileArr.Length - 1
            FileArr(i) = FileArr(i).Remove(0, 1)
        Next

        ' Cleared so that a repeated load does not append duplicate rows.
        LampList.Clear()

        For i As Integer = 1 To FileArr.Length - 1
            TempStr1 = FileArr(i).Split(vbTab)
            ConvLamp = New Lamp

            ' A line without tabs, such as the empty piece left by a trailing newline, ends
            ' parsing; any lines after it are ignored.
            If TempStr1.Length = 1 Then
                Exit For
            End If

            ' Columns 0 to 3 are required; columns 4 to 7 are optional. For example, the row
            ' "I1<tab>Z1<tab>2<tab>36<tab>80" sets SystemEffectConventional to "80" and leaves the
            ' HF fields empty, so only the Conventional ballast is offered later.
            ConvLamp.ZVEI = TempStr1(0)
            ConvLamp.ILCOS = TempStr1(1)
            ConvLamp.NoOfLamps = TempStr1(2)
            ConvLamp.Wattage = TempStr1(3)
            If TempStr1.Length >= 5 Then ConvLamp.SystemEffectConventional = TempStr1(4)
            If TempStr1.Length >= 6 Then ConvLamp.LifeTimeConventional = TempStr1(5)
            If TempStr1.Length >= 7 Then ConvLamp.SystemEffectHF = TempStr1(6)
            If TempStr1.Length >= 8 Then ConvLamp.LifeTimeHF = TempStr1(7)

            LampList.Add(ConvLamp)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Linear filter that keeps the same Lamp objects in file order when the field named by Prop
    ''' equals Val; an unknown Prop gives an empty list. Fields are reached late-bound because
    ''' ArrayList items are Object.
    ''' </summary>
    Public Function getLampList(ByVal Val As String, ByVal Prop As String, ByVal LampList As ArrayList) As ArrayList
        Dim RetList As New ArrayList

        For i As Integer = 0 To LampList.Count - 1
            Select Case Prop
                Case "ZVEI"
                    If LampList(i).ZVEI = Val Then RetList.Add(LampList(i))
                Case "ILCOS"
                    If LampList(i).ILCOS = Val Then RetList.Add(LampList(i))
                Case "NoOfLamps"
                    If LampList(i).NoOfLamps = Val Then RetList.Add(LampList(i))
                Case "Wattage"
                    If LampList(i).Wattage = Val Then RetList.Add(LampList(i))
                Case "SystemEffectConventional"
                    If LampList(i).SystemEffectConventional = Val Then RetList.Add(LampList(i))
                Case "LifeTimeConventional"
                    If LampList(i).LifeTimeConventional = Val Then RetList.Add(LampList(i))
                Case "SystemEffectHF"
                    If LampList(i).SystemEffectHF = Val Then RetList.Add(LampList(i))
                Case "LifeTimeHF"
                    If LampList(i).LifeTimeHF = Val Then RetList.Add(LampList(i))
            End Select
        Next
        Return RetList
    End Function

    ''' <summary>
    ''' Collects the distinct values of one field in first-seen order, using an unshown ListBox only
    ''' as a container; for wattages "36", "18", "36" it returns "36", "18". Callers AddRange the
    ''' result into a visible box.
    ''' </summary>
    Public Function getListItems(ByVal List As ArrayList, ByVal Prop As String) As Windows.Forms.ListBox.ObjectCollection
        Dim RetList As New ListBox
        Dim ILamp As Lamp
        For i As Integer = 0 To List.Count - 1
            ILamp = List(i)
            Select Case Prop
                Case "ZVEI"
                    If ExsistsItem(ILamp.ZVEI, RetList.Items) = False Then RetList.Items.Add(ILamp.ZVEI)
                Case "ILCOS"
                    If ExsistsItem(ILamp.ILCOS, RetList.Items) = False Then RetList.Items.Add(ILamp.ILCOS)
                Case "NoOfLamps"
                    If ExsistsItem(ILamp.NoOfLamps, RetList.Items) = False Then RetList.Items.Add(ILamp.NoOfLamps)
                Case "Wattage"
                    If ExsistsItem(ILamp.Wattage, RetList.Items) = False Then RetList.Items.Add(ILamp.Wattage)
                Case "SystemEffectConventional"
                    If ExsistsItem(ILamp.SystemEffectConventional, RetList.Items) = False Then RetList.Items.Add(ILamp.SystemEffectConventional)
                Case "LifeTimeConventional"
                    If ExsistsItem(ILamp.LifeTimeConventional, RetList.Items) = False Then RetList.Items.Add(ILamp.LifeTimeConventional)
                Case "SystemEffectHF"
                    If ExsistsItem(ILamp.SystemEffectHF, RetList.Items) = False Then RetList.Items.Add(ILamp.SystemEffectHF)
                Case "LifeTimeHF"
                    If ExsistsItem(ILamp.LifeTimeHF, RetList.Items) = False Then RetList.Items.Add(ILamp.LifeTimeHF)
            End Select
        Next
        Return RetList.Items
    End Function

    ''' <summary>
    ''' Linear scan returning True on the first equal item; used by getListItems to drop duplicates.
    ''' </summary>
    Public Function ExsistsItem(ByVal ItemText As String, ByVal List As ListBox.ObjectCollection) As Boolean
        Dim Ret As Boolean = False
        For i As Integer = 0 To List.Count - 1
            If List(i) = ItemText Then
                Ret = True
                Exit For
            End If
        Next
        Return Ret
    End Function

    ''' <summary>
    ''' Fills the selected-lamp summary; called with a blank Lamp to reset it. Insert is enabled
    ''' only when count and wattage are both present and the project tree's selected node is at
    ''' level 2, which is the node whose Tag Insert reads.
    ''' </summary>
    Public Function setLamp(ByVal SelLamp As Lamp)
        LabSlZvei.Text = "ZVEI: " & SelLamp.ZVEI
        LabSlIlcos.Text = "ILCOS: " & SelLamp.ILCOS
        If SelLamp.NoOfLamps <> "" And SelLamp.Wattage <> "" Then
            LabSlNoLampWattage.Text = SelLamp.NoOfLamps & " x " & SelLamp.Wattage & " " & FormPrg.TextUnitWattage.Text
            If FormPrg.projTree.Nodes.Count > 0 Then
                If FormPrg.projTree.SelectedNode.Level = 2 Then
                    BtnInsert.Enabled = True
                End If
            End If
        Else
            LabSlNoLampWattage.Text = ""
            BtnInsert.Enabled = False
        End If
        ' Compares against the same translated captions used to fill the ballast box; with no
        ' selection the Case Else shows bare captions.
        Select Case ListBoxBallast.SelectedItem
            Case FormPrg.Root.Translate("Conventional")
                LabSlBallast.Text = FormPrg.Root.Translate("Ballast") & ": " & FormPrg.Root.Translate("Conventional")
                LabSlSystemEffect.Text = FormPrg.Root.Translate("Total load (light source incl. ballast)/lum.") & ": " & SelLamp.SystemEffectConventional & " " & FormPrg.TextUnitWattage.Text
                LabSlLightSourceTime.Text = FormPrg.Root.Translate("Light source life time") & ": " & SelLamp.LifeTimeConventional & " " & FormPrg.Root.Translate("hours")
            Case FormPrg.Root.Translate("HF")
                LabSlBallast.Text = FormPrg.Root.Translate("Ballast") & ": " & FormPrg.Root.Translate("HF")
                LabSlSystemEffect.Text = FormPrg.Root.Translate("Total load (light source incl. ballast)/lum.") & ": " & SelLamp.SystemEffectHF & " " & FormPrg.TextUnitWattage.Text
                LabSlLightSourceTime.Text = FormPrg.Root.Translate("Light source life time") & ": " & SelLamp.LifeTimeHF & " " & FormPrg.Root.Translate("hours")
            Case Else
                LabSlBallast.Text = FormPrg.Root.Translate("Ballast") & ":"
                LabSlSystemEffect.Text = FormPrg.Root.Translate("Total load (light source incl. ballast)/lum.") & ":"
                LabSlLightSourceTime.Text = FormPrg.Root.Translate("Light source life time") & ":"
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Runs on every close path (Cancel, Insert, failed load), storing the active code system for
    ''' the next opening and re-enabling the main form.
    ''' </summary>
    Private Sub FormLampGuide_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If RadioBtnZvei.Checked = True Then
            FormPrg.Root.LampType = "ZVEI"
        Else
            FormPrg.Root.LampType = "ILCOS"
        End If
        FormPrg.Enabled = True
    End Sub

    Private Sub FormLampGuide_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = FormPrg.Root.ProgramTitleShort & " - " & FormPrg.Root.Translate("Light source guide")
        FormPrg.setLangVal(LabType, False)
        FormPrg.setLangVal(LabNoOfLamps, False)
        FormPrg.setLangVal(LabWattage, False)
        FormPrg.setLangVal(LabBallast, False)
        FormPrg.setLangVal(GroupBoxSelectedLamp, False)
        FormPrg.setLangVal(LabSlType, False)
        FormPrg.setLangVal(BtnCancel, False)
        FormPrg.setLangVal(BtnInsert, False)

        ' If loading fails, Close is requested but the rest of Load still runs. Both buttons are
        ' unchecked first so that checking one is always a change and raises its handler, which
        ' fills the type box.
        If LoadLampArr() = False Then Me.Close()
        RadioBtnZvei.Checked = False
        RadioBtnILCOS.Checked = False
        If FormPrg.Root.LampType = "ZVEI" Then
            RadioBtnZvei.Checked = True
        Else
            RadioBtnILCOS.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Each stage clears every later box and blanks the summary before refilling, so nothing from
    ''' an earlier path remains.
    ''' </summary>
    Private Sub ListBoxType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxType.SelectedIndexChanged
        If ListBoxType.SelectedItems.Count > 0 Then
            ListBoxWattage.Items.Clear()
            ListBoxNoOfLamps.Items.Clear()
            ListBoxBallast.Items.Clear()
            setLamp(New Lamp)
            If RadioBtnILCOS.Checked = True Then
                NoOfLampsList = getLampList(ListBoxType.SelectedItem, "ILCOS", LampList)
            Else
                NoOfLampsList = getLampList(ListBoxType.SelectedItem, "ZVEI", LampList)
            End If

            ListBoxNoOfLamps.Items.AddRange(getListItems(NoOfLampsList, "NoOfLamps"))
            ' Auto-selecting raises the next stage's handler at once, so a unique path cascades
            ' down to the ballast.
            If ListBoxNoOfLamps.Items.Count = 1 Then
                ListBoxNoOfLamps.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ListBoxNoOfLamps_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxNoOfLamps.SelectedIndexChanged
        If ListBoxNoOfLamps.SelectedItems.Count > 0 Then
            ListBoxWattage.Items.Clear()
            ListBoxBallast.Items.Clear()
            setLamp(New Lamp)
            ' Filters NoOfLampsList rather than LampList so the type choice still holds.
            WattageList = getLampList(ListBoxNoOfLamps.SelectedItem, "NoOfLamps", NoOfLampsList)
            ListBoxWattage.Items.AddRange(getListItems(WattageList, "Wattage"))
            If ListBoxWattage.Items.Count = 1 Then
                ListBoxWattage.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ListBoxWattage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxWattage.SelectedIndexChanged
        If ListBoxWattage.SelectedItems.Count > 0 Then
            ' The wattage values come from WattageList itself, so at least one row matches; more
            ' than one means duplicate rows in the file, which are reported and then resolved by
            ' taking the first.
            Dim tempList As ArrayList = getLampList(ListBoxWattage.SelectedItem, "Wattage", WattageList)
            If tempList.Count > 1 Then
                MessageBox.Show(FormPrg.Root.Translate("Wrong no. of light source types. No.") & ": " & tempList.Count.ToString & " " & FormPrg.Root.Translate("Error code") & ": 0011" & vbNewLine & FormPrg.Root.Translate("Please contact Brisavik for more information. (www.brisavik.com)"), FormPrg.Root.ProgramTitleShort, MessageBoxButtons.OK)
            End If
            SelectedLamp = tempList(0)
            ListBoxBallast.Items.Clear()
            ' The summary stays blank until a ballast is chosen, which also keeps Insert disabled.
            setLamp(New Lamp)

            ' A ballast is offered only when its system effect is present; if both are empty, the
            ' box stays empty and the lamp can never be inserted.
            If SelectedLamp.SystemEffectConventional <> "" Then ListBoxBallast.Items.Add(FormPrg.Root.Translate("Conventional"))
            If SelectedLamp.SystemEffectHF <> "" Then ListBoxBallast.Items.Add(FormPrg.Root.Translate("HF"))
            If ListBoxBallast.Items.Count = 1 Then
                ListBoxBallast.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ListBoxBallast_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxBallast.SelectedIndexChanged
        If ListBoxBallast.SelectedItems.Count > 0 Then
            setLamp(SelectedLamp)
        End If
    End Sub

    ''' <summary>
    ''' Runs whether this button became checked or unchecked, rebuilding the type box from the full
    ''' list each time.
    ''' </summary>
    Private Sub RadioBtnZvei_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioBtnZvei.CheckedChanged
        ListBoxType.Items.Clear()
        ListBoxWattage.Items.Clear()
        ListBoxNoOfLamps.Items.Clear()
        ListBoxBallast.Items.Clear()
        setLamp(New Lamp)
        ListBoxType.Items.AddRange(getListItems(LampList, "ZVEI"))
    End Sub

    ''' <summary>
    ''' Same rebuild as the ZVEI handler, listing ILCOS codes instead.
    ''' </summary>
    Private Sub RadioBtnILCOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioBtnILCOS.CheckedChanged
        ListBoxType.Items.Clear()
        ListBoxWattage.Items.Clear()
        ListBoxNoOfLamps.Items.Clear()
        ListBoxBallast.Items.Clear()
        setLamp(New Lamp)
        ListBoxType.Items.AddRange(getListItems(LampList, "ILCOS"))
    End Sub

    Private Sub BtnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInsert.Click
        ' The String variables are set to "0" and keep that value only if the selected ballast
        ' matches neither caption.
        Dim TempTotalLoad As String = 0
        Dim TempLifeTime As String = 0
        Dim Write As Boolean = False

        'Get values
        Select Case ListBoxBallast.SelectedItem
            Case FormPrg.Root.Translate("Conventional")
                TempTotalLoad = SelectedLamp.SystemEffectConventional
                TempLifeTime = SelectedLamp.LifeTimeConventional
            Case FormPrg.Root.Translate("HF")
                TempTotalLoad = SelectedLamp.SystemEffectHF
                TempLifeTime = SelectedLamp.LifeTimeHF
        End Select

        ' Writes without asking only when all four main-form fields are empty; otherwise the user
        ' must confirm the overwrite.
        If FormPrg.TextLightSourceName.Text = "" And FormPrg.TextTotalLoad.Text = "" And FormPrg.TextLampLifeTime.Text = "" And FormPrg.TextNoLightSourcesPerLum.Text = "" Then
            Write = True
        Else
            If MessageBox.Show(FormPrg.Root.Translate("Are you sure you want to overwrite the old light source values?"), FormPrg.Root.ProgramTitleShort, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Write = True
            End If
        End If

        If Write = True Then

            Dim SelLum As LCCclass.Luminaire
            ' The level-2 check in setLamp is what makes the Tag of this node a Luminaire.
            SelLum = CType(FormPrg.projTree.SelectedNode.Tag, LCCclass.Luminaire)
            ' For ILCOS "I1", ZVEI "Z1", 2 lamps of 36 this gives "I1 (Z1) 2x36W".
            SelLum.LightSourceName.Text = SelectedLamp.ILCOS & " (" & SelectedLamp.ZVEI & ") " & SelectedLamp.NoOfLamps & "x" & SelectedLamp.Wattage & "W"
            ' Each value goes into the Luminaire first and is then mirrored into the matching
            ' main-form field so both show the same text.
            FormPrg.TextLightSourceName.Text = SelLum.LightSourceName.Text

            SelLum.NumberOfLightSources.Text = SelectedLamp.NoOfLamps
            FormPrg.TextNoLightSourcesPerLum.Text = SelLum.NumberOfLightSources.Text

            SelLum.TotalLoad.Text = TempTotalLoad
            FormPrg.TextTotalLoad.Text = SelLum.TotalLoad.Text

            SelLum.LightSourceLifeTime.Text = TempLifeTime
            FormPrg.TextLampLifeTime.Text = SelLum.LightSourceLifeTime.Text

            ' Closing runs the FormClosing handler, re-enabling the main form before its tab is
            ' switched.
            Me.Close()
            FormPrg.TabContLuminaire.SelectedTab = FormPrg.TabLightSource
        End If
    End Sub

    ''' <summary>
    ''' Leaves the luminaire untouched; the closing handler still saves the code system choice.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
