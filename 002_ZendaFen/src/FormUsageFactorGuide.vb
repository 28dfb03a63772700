''' <summary>
''' A three-step picker that reads tab-separated rows from usage.txt in the program folder and
''' narrows them by building (column 0), room (column 1) and control system (column 2) as the user
''' clicks through three list boxes. Each choice filters the previous subset, so data flows UsageDB,
''' then RoomDB, then ControlDB, then SelectedItem. The lists show translated text, and
''' TranslateBack turns the chosen text back into raw file text before filtering. setSelected
''' displays the chosen row's usage factor (column 3) with an image, and the use button copies that
''' factor into the main form.
''' </summary>
Public Class FormUsageFactorGuide

#Region "Variables"

    Dim Root As LCCclass.Root = FormPrg.Root

    ''' <summary>
    ''' UsageDB holds every accepted row as a String array of at least four fields; RoomDB and
    ''' ControlDB are subsets produced by filterDB, and SelectedItem holds the rows matching all
    ''' three choices.
    ''' </summary>
    Dim UsageDB As New ArrayList
    Dim RoomDB As New ArrayList
    Dim ControlDB As New ArrayList
    Dim SelectedItem As New ArrayList

#End Region

#Region "Functions"

    Function loadDB()
        If Not IO.File.Exists(FormPrg.prgPath & "\usage.txt") Then
            MessageBox.Show(FormPrg.Root.Translate("File does not exist.") & vbNewLine & FormPrg.prgPath & "\usage.txt", FormPrg.Root.ProgramTitleShort)
            Return False
        End If

        Dim InFileStream As IO.StreamReader
        ' The file is read whole and split on vbNewLine converted to a Char, which is its carriage
        ' return only, so every line after the first still begins with the line feed.
        InFileStream = New IO.StreamReader(FormPrg.prgPath & "\usage.txt")
        Dim data As String = InFileStream.ReadToEnd()
        Dim StrArr() As String = data.Split(vbNewLine)
        InFileStream.Close()

        ' Row 0 has no leading line feed, so only rows from index 1 lose their first character.
        For i As Integer = 1 To StrArr.Length - 1
            ' Del. tecken 10 
            StrArr(i) = StrArr(i).Remove(0, 1)
        Next

        ' Välj ut från varje rad
        For i As Integer = 0 To StrArr.Length - 1
            ' Lines beginning with "/" are skipped as comments, and rows with fewer than four tab
            ' fields are dropped so that index 3 is always present later.
            If Not StrArr(i).StartsWith("/") Then
                Dim TabSepLine() As String = StrArr(i).Split(vbTab)

                If TabSepLine.Length >= 4 Then
                    UsageDB.Add(TabSepLine)
                End If
            End If
        Next

        ' Rows are appended without clearing UsageDB, so this is called once per form load.
        Return True
    End Function


    ' Lägg in i listboxen från arraylisten 
    Function dbToListBox(ByVal db As ArrayList, ByVal Index As Integer, ByVal listBoxObj As ListBox.ObjectCollection) As Boolean
        ' The translated value of column Index is added once per distinct value, in file order;
        ' for example, three rows for "Office" give one list entry.
        listBoxObj.Clear()
        For i As Integer = 0 To db.Count - 1
            Dim Arr() As String = db(i)

            If Not listBoxObj.Contains(FormPrg.Root.Translate(Arr(Index))) Then
                listBoxObj.Add(FormPrg.Root.Translate(Arr(Index)))
            End If
        Next
        Return True
    End Function


    ''' <summary>
    ''' Rows are kept only on an exact match of column Index, and the same array objects are added
    ''' to the new list; no match gives an empty list.
    ''' </summary>
    Function filterDB(ByVal db As ArrayList, ByVal Filter As String, ByVal Index As Integer) As ArrayList
        Dim dbout As New ArrayList
        For i As Integer = 0 To db.Count - 1
            Dim Arr() As String = db(i)
            If Arr(Index) = Filter Then
                dbout.Add(db(i))
            End If
        Next

        Return dbout
    End Function

    Function setSelected(ByVal InArr() As String)
        ' An empty fourth field means nothing is selected, which resets the labels and disables
        ' the button.
        If InArr(3) = "" Then
            LabSelectedRoom.Text = FormPrg.Root.Translate("Room") & ":"
            LabSelectedControl.Text = FormPrg.Root.Translate("Control system") & ":"

            LabUsageFactorValue.Text = ""

            BtnUseFactor.Enabled = False
            PictureBoxControlSystem.Image = ImageListUsageImages.Images("usage_none.png")
        Else
            LabSelectedRoom.Text = FormPrg.Root.Translate("Room") & ": " & FormPrg.Root.Translate(InArr(1))
            LabSelectedControl.Text = FormPrg.Root.Translate("Control system") & ": " & FormPrg.Root.Translate(InArr(2))

            LabUsageFactorValue.Text = InArr(3) & "%"

            ' The factor can be applied only when the project tree is not empty and its selected
            ' node is at level 2.
            If FormPrg.projTree.Nodes.Count > 0 Then
                If FormPrg.projTree.SelectedNode.Level = 2 Then
                    BtnUseFactor.Enabled = True
                End If
            End If

            ' Regulating system
            Select Case InArr(2)
                Case "Manual"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("manual.png")

                Case "Daylight/constant and absence control (manual on, auto off)"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("daylight_absence.png")

                Case "Daylight/constant and absence control (manual on, dimmed)"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("daylight_absence.png")

                Case "Daylight/constant and presence control (auto on, auto off)"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("daylight_presence.png")

                Case "Daylight/constant and presence control (auto on, dimmed)"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("daylight_presence.png")

                Case "Daylight/constant and manual control (manual on, manual off)"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("daylight_manual.png")

                Case "Central switch/timer"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("central_switch_timer.png")

                Case "Absence control"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("absence.png")

                Case "Presence control"
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("presence.png")

                Case Else
                    PictureBoxControlSystem.Image = ImageListUsageImages.Images("usage_none.png")

            End Select

        End If
        Return True
    End Function
#End Region

#Region "Events"

    Private Sub FormUsageFactorGuide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Size = Root.UsageFactorGuideSize
        Me.Text = FormPrg.Root.ProgramTitleShort & " - " & FormPrg.Root.Translate("Usage factor guide")

        FormPrg.setLangVal(LabBuildning, False)
        FormPrg.setLangVal(LabRoom, False)
        FormPrg.setLangVal(LabControlSystem, False)
        FormPrg.setLangVal(BtnUseFactor, False)
        FormPrg.setLangVal(ButtonCancel, False)
        FormPrg.setLangVal(GroupBoxSelectedRoom, False)
        LabUsageFactor.Text = FormPrg.Root.Translate("Usage factor") & ":"

        ' The result is ignored, so a missing file leaves all three lists empty after the message.
        loadDB()

        dbToListBox(UsageDB, 0, ListBoxBuilding.Items)
        ListBoxBuilding.ClearSelected()

        ListBoxRoom.Items.Clear()
        ListBoxControl.Items.Clear()

        ' "   " split on spaces gives four empty strings, which is the reset array that
        ' setSelected expects.
        setSelected("   ".Split(" "))

    End Sub

    Private Sub ListBoxBuilding_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxBuilding.SelectedIndexChanged
        ListBoxControl.Items.Clear()
        setSelected("   ".Split(" "))

        ' A cleared selection compares equal to "" and skips filtering.
        If ListBoxBuilding.SelectedItem <> "" Then
            RoomDB = filterDB(UsageDB, FormPrg.Root.TranslateBack(ListBoxBuilding.SelectedItem), 0)
            dbToListBox(RoomDB, 1, ListBoxRoom.Items)

            ' A single room is selected automatically, which raises the room handler and continues
            ' the cascade.
            If ListBoxRoom.Items.Count = 1 Then
                ListBoxRoom.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ListBoxRoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxRoom.SelectedIndexChanged
        setSelected("   ".Split(" "))

        If ListBoxRoom.SelectedItem <> "" Then
            ControlDB = filterDB(RoomDB, FormPrg.Root.TranslateBack(ListBoxRoom.SelectedItem), 1)
            dbToListBox(ControlDB, 2, ListBoxControl.Items)

            ' A single control system is selected automatically, which fills in the usage factor.
            If ListBoxControl.Items.Count = 1 Then
                ListBoxControl.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ListBoxControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxControl.SelectedIndexChanged
        If ListBoxControl.SelectedItems.Count > 0 Then
            SelectedItem = filterDB(ControlDB, FormPrg.Root.TranslateBack(ListBoxControl.SelectedItem), 2)

            If SelectedItem.Count > 0 Then
                setSelected(SelectedItem(0))
            End If
        End If
    End Sub

    Private Sub BtnUseFactor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUseFactor.Click
        ' The raw column 3 value is copied without the "%" that the label shows.
        FormPrg.TextUsageFactor.Text = SelectedItem(0)(3)
        Me.Close()
        FormPrg.TabContLuminaire.SelectedTab = FormPrg.TabUsage
    End Sub

    Private Sub FormUsageFactorGuide_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        ' Storing the size in Root lets the next opening of the form restore it in the Load
        ' handler.
        Root.UsageFactorGuideSize = Me.Size
    End Sub

#End Region

End Class
