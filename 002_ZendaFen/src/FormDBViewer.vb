' Shows a searchable list of luminaires read from a tab-separated database file and inserts the
' chosen ones into the project tree. When the form is shown, LoadDB parses the file into Luminaire
' objects, each owning the ListViewItem it is displayed as, and all of them are queued in
' LuminaireItemsToAdd, which TimerFormUpdate moves into the list view. Each filter change restarts
' TimerSearch. Its tick rebuilds myRegEx from PatternString and starts BWorker, which matches
' every SearchString on a worker thread and queues the hits in the same shared list under Monitor
' locks. Selecting rows merges the selected luminaires' fields into the selection panel, and
' inserting calls CreateLCCLuminaire for each selected row.
Imports System.ComponentModel
Public Class FormDBViewer

    ''' <summary>
    ''' Set from FormPrg.Root in the Load handler. FormatString and the other methods read the
    ''' decimal sign, units, paths and translations from it, so they need Load to have run first.
    ''' </summary>
    Private Root As LCCclass.Root
    ''' <summary>
    ''' Built case-insensitively from PatternString. It is rebuilt on the UI thread before each
    ''' BWorker run and only read by BWorker_DoWork on the worker thread.
    ''' </summary>
    Private myRegEx As System.Text.RegularExpressions.Regex

    'Preferences
    ReadOnly Property PatternString() As String
        Get
            ' Builds one regex segment per list column, each opened by "\;", to match the
            ' SearchString layout ";Name;ArticleNumber;Count;Wattage;MountingType;". The pattern
            ' has six "\;" and SearchString has six ";", so each typed value must line up with its
            ' own field. Without a "*" the text matches as a field prefix. With a "*", the text
            ' after the last "*" must end the field. Example: name "ABC", other boxes empty, all
            ' types: "\;ABC.*\;.*\;.*\;.*\;.*\;". Name "A*B" gives "\;A.*B\;...". Typed text is
            ' escaped, so "*" is the only wildcard. Reading this property also updates
            ' LabSearchPattern.
            Dim Str As String = "\;"
            ' Regex.Escape turns a typed "*" into "\*". The Replace turns it back into a bare "*"
            ' so the final Replace can widen it to ".*".
            Str &= Regex.Escape(TextLuminaireName.Text).Replace("\*", "*")
            If Not TextLuminaireName.Text.Contains("*") Then Str &= "*"
            Str &= "\;" & Regex.Escape(TextArticleNumber.Text).Replace("\*", "*")
            If Not TextArticleNumber.Text.Contains("*") Then Str &= "*"
            Str &= "\;" & Regex.Escape(TextNumberOfLightSources.Text).Replace("\*", "*")
            If Not TextNumberOfLightSources.Text.Contains("*") Then Str &= "*"
            Str &= "\;" & Regex.Escape(TextLightSourceWattage.Text).Replace("\*", "*")
            If Not TextLightSourceWattage.Text.Contains("*") Then Str &= "*"
            Dim CmbBoxTxt As String = ComboBoxMountingType.Text
            ' The show-all entry becomes "*", so the mounting-type segment is ".*" and matches any
            ' value, an empty one included.
            If CmbBoxTxt = MountingTypesShowAllTranslation Then CmbBoxTxt = "*"
            Str &= "\;" & Regex.Escape(CmbBoxTxt).Replace("\*", "*")
            If Not CmbBoxTxt.Contains("*") Then Str &= "*"

            Str &= "\;"
            ' This runs last, so typed stars and appended stars both become ".*". Escaped text
            ' contains no other bare "*", so only wildcards are widened.
            Str = Str.Replace("*", ".*")
            ' The label is visible only in debug mode (see Load), but its text is set on every
            ' read.
            LabSearchPattern.Text = "Search pattern: " & Str
            Return Str
        End Get
    End Property


    ''' <summary>
    ''' Localised "(All types)" entry, set in Load. PatternString and BtnClearAll compare the combo
    ''' box against this exact text, so it must equal the item added there.
    ''' </summary>
    Private MountingTypesShowAllTranslation As String = ""

    ''' <summary>
    ''' All luminaires in database
    ''' </summary>
    Dim Luminaires As New ArrayList

    ''' <summary>
    ''' Items to add to luminaire view in form
    ''' </summary>
    Dim LuminaireItemsToAdd As New ArrayList

    ''' <summary>
    ''' Installed as the list view's sorter in Load. ColumnClick changes its column and order.
    ''' </summary>
    Dim lvwColumnSorter As ListViewColumnSorter = New ListViewColumnSorter

    ''' <summary>
    ''' Image file name shown last. LoadSelectedLuminairesToForm skips reloading when the merged
    ''' selection names the same file, and resets this to "" whenever the placeholder image is
    ''' shown.
    ''' </summary>
    Dim LastImageName As String = ""
    ''' <summary>
    ''' Set to False in Load and to True at the end of LoadDB. The search tick and the update timer
    ''' leave the list alone until it is True.
    ''' </summary>
    Dim DBLoaded As Boolean = False
    ''' <summary>
    ''' Sets the program's decimal sign and optionally adds spaces as thousand separators
    ''' </summary>
    ''' <param name="InStr">i.e. 000,00, with comma or point as decimal sign</param>
    ''' <returns>The number with the program's decimal sign, followed by the unit</returns>
    ''' <remarks>FormatString(InStr, Unit, true)</remarks>
    Public Function FormatString(ByVal InStr As String, _
                                 ByVal Unit As String, ByVal SetSpaces As Boolean) As String
        'REMOVE SPACES
        InStr = InStr.Replace(" ", "")

        'SET DECIMAL SIGN
        Dim DecimalSign As String = ","
        ' Whichever of "," and "." is not the program's decimal sign is replaced by it. With ","
        ' as the decimal sign, both "12.5" and "12,5" become "12,5".
        If Root.DecimalChar = DecimalSign Then DecimalSign = "."
        InStr = InStr.Replace(DecimalSign, Root.DecimalChar)

        'ADD SPACES
        If SetSpaces Then
            Dim i As Integer
            ' The first space goes three characters left of the decimal sign, or left of the end
            ' if there is none. Further spaces follow every three characters while the index stays
            ' above zero.
            If InStr.Contains(Root.DecimalChar) Then
                ' Example: "1234567,5" has its decimal sign at index 7, so i is 4 and then 1,
                ' which gives "1 234 567,5". For "123", i is 0, so no space is added.
                i = InStr.IndexOf(Root.DecimalChar) - 3
            Else
                i = InStr.Length - 3
            End If
            Do While i > 0
                ' Inserting at i only shifts text to the right of i, so i - 3 still points at the
                ' next group boundary in the unshifted digits.
                InStr = InStr.Insert(i, " ")
                i -= 3
            Loop
        End If

        ' The unit is added only to non-empty text, so an empty merged value stays empty. A mixed
        ' value "-" still gets one, for example "- hours".
        If InStr <> "" And Unit <> "" Then InStr &= " " & Unit

        Return InStr

    End Function

    ''' <summary>
    ''' Loads database and translates mounting types to the current language
    ''' </summary>
    Public Function LoadDB(ByVal FilePath As String) As Boolean
        ' If the updater has locked this exact path, the method sleeps one second on the calling
        ' thread and calls itself again. It repeats until the lock names another path.
        If FormPrg.Updater.LockedFilePath = FilePath Then
            'File is being updated
            Threading.Thread.Sleep(1000) 'Wait for critical section is done
            Return LoadDB(FilePath)
        End If

        ' Placeholder until the first line that is neither skipped nor a version line is split
        ' into column names.
        Dim Headings(0) As String

        ' Cleared so that a repeated load does not duplicate entries.
        Luminaires.Clear()

        Dim fileReader As System.IO.StreamReader
        fileReader = New System.IO.StreamReader(FilePath)
        Dim stringReader As String = fileReader.ReadToEnd()

        Dim NewLineSeparator(0) As Char
        NewLineSeparator(0) = vbCr 'Assumes Windows CRLF line endings

        ' Splitting on CR alone leaves each line's LF at the start of the next line.
        Dim FileLines() As String = stringReader.Split(NewLineSeparator)
        fileReader.Close()

        ' The first line has no preceding CR, so stripping starts at index 1. One leading
        ' character is removed from each later non-empty line.
        For i As Integer = 1 To FileLines.Length - 1
            If FileLines(i).Length > 0 Then FileLines(i) = FileLines(i).Remove(0, 1)
        Next

        Dim PassedHeadings As Boolean = False
        For Each Line As String In FileLines
            ' Skipped lines are never taken as headings, so comments and blank lines may come
            ' before the heading row.
            If Line.StartsWith("/") Or Line = "" Then
                'Comment in db.txt file
            ElseIf Line.StartsWith("Version:") Then
                ' The text after "Version:", with tabs removed, is appended to the window title in
                ' brackets.
                Me.Text = Me.Text & " (" & Root.Translate("Version") & " " & Line.Remove(0, 8).Replace(vbTab, "") & ")"
            Else
                Dim Exclude As Boolean = False
                Dim CompleteLoad As Boolean = False

                ' The first remaining line is the heading row. Every later line is a luminaire
                ' whose tab-separated fields are matched to these headings by position.
                If PassedHeadings Then
                    Dim NewLum As New Luminaire(Line, Headings, Exclude, CompleteLoad, Root.ProgramCompany)
                    ' Rows without a name or article number (CompleteLoad False) and rows marked
                    ' hidden are dropped.
                    If CompleteLoad And Not Exclude Then Luminaires.Add(NewLum)
                Else
                    Headings = Line.Split(CChar(vbTab))
                    PassedHeadings = True
                End If
            End If
        Next

        ' Set even when no row was added, so later searches run over an empty list.
        DBLoaded = True

    End Function

    ''' <summary>
    ''' One database row. Its ListViewItem holds the five visible columns as text and points back to
    ''' this object through Tag, so a selected row can be mapped to its luminaire. The other fields
    ''' are plain members.
    ''' </summary>
    Public Class Luminaire

        ''' <summary>
        ''' Given four extra subitems in the constructor, so SubItems(1) to (4) exist before any
        ''' property writes to them.
        ''' </summary>
        Public Item As ListViewItem
        Public Property Name() As String
            Get
                Return Item.Text
            End Get
            Set(ByVal Value As String)
                Item.Text = Value
            End Set
        End Property

        Public Property ArticleNumber() As String
            Get
                Return Item.SubItems(1).Text
            End Get
            Set(ByVal Value As String)
                Item.SubItems(1).Text = Value
            End Set
        End Property
        ''' <summary>
        ''' Kept as text. LoadTabedString stores "-1" when the file value is not numeric.
        ''' </summary>
        Public Property NumberOfLightSources() As String
            Get
                Return Item.SubItems(2).Text
            End Get
            Set(ByVal Value As String)
                Item.SubItems(2).Text = Value
            End Set
        End Property
        Public Property LightSourceWattage() As String
            Get
                Return Item.SubItems(3).Text
            End Get
            Set(ByVal Value As String)
                Item.SubItems(3).Text = Value
            End Set
        End Property
        Public Property MountingType() As String
            Get
                Return Item.SubItems(4).Text
            End Get
            Set(ByVal Value As String)
                Item.SubItems(4).Text = Value
            End Set
        End Property

        Public IsSearchHit As Boolean = True
        Public LightSourceIncluded As Boolean = False
        Public LightSourceType As String
        ''' <summary>
        ''' Translated Yes/No for the selection panel. It reads Root through the FormDBViewer
        ''' default instance, so that form must be loaded.
        ''' </summary>
        Public ReadOnly Property LightSourceIncludedText() As String
            Get
                If LightSourceIncluded Then
                    Return FormDBViewer.Root.Translate("Yes")
                Else
                    Return FormDBViewer.Root.Translate("No")
                End If
            End Get
        End Property
        Public TotalLoad As String
        Public LightSourceLifeTime As String
        Public ParasiticPowerEnabled As Boolean = False
        ''' <summary>
        ''' When enabled, this returns the wattage grouped with spaces and followed by the unit.
        ''' Otherwise it returns the translated "No".
        ''' </summary>
        Public ReadOnly Property ParasiticPowerText() As String
            Get
                If ParasiticPowerEnabled Then
                    Return FormDBViewer.FormatString(ParasiticPower, FormDBViewer.Root.UnitWattage, True)
                Else
                    Return FormDBViewer.Root.Translate("No")
                End If
            End Get
        End Property
        Public ParasiticPower As String
        Public BallastChangesEnabled As Boolean = False
        Public ReadOnly Property BallastChangesEnabledText() As String
            Get
                If BallastChangesEnabled Then
                    Return FormDBViewer.Root.Translate("Yes")
                Else
                    Return FormDBViewer.Root.Translate("No")
                End If
            End Get
        End Property
        Public BallastLifeTime As String
        Public ImageName As String

        ''' <summary>
        ''' The item is built before parsing so that LoadTabedString can write through the column
        ''' properties. CompleteLoad and Exclude pass the parse result back to LoadDB.
        ''' </summary>
        Public Sub New(ByVal TabedSeparatedString As String, ByVal Headings() As String, _
                ByRef Exclude As Boolean, ByRef CompleteLoad As Boolean, ByVal ProgramCompany As LCCclass.ProgramCompanies)
            Item = New ListViewItem
            Item.Tag = Me
            Item.SubItems.Add("")
            Item.SubItems.Add("")
            Item.SubItems.Add("")
            Item.SubItems.Add("")
            CompleteLoad = LoadTabedString(TabedSeparatedString, Headings, Exclude, ProgramCompany)
        End Sub

    
        ''' <summary>
        ''' Walks the fields by index and acts on the heading at the same index. Fields past the
        ''' last heading and fields under unknown headings are ignored. Returns True at once for a
        ''' row hidden by "Hide". Otherwise it returns True only when Name and ArticleNumber are
        ''' both non-empty.
        ''' </summary>
        Public Function LoadTabedString(ByVal TabedSeparatedString As String, _
                                        ByVal Headings() As String, _
                                        ByRef Exclude As Boolean, _
                                        ByVal ProgramCompany As LCCclass.ProgramCompanies) As Boolean
            Dim NameString() As String = TabedSeparatedString.Split(CChar(vbTab))

            For i As Integer = 0 To NameString.Length - 1
                If i >= Headings.Length Then
                    Exit For 'Finished or tabs inserted in last column!
                Else
                    ' Each Case string must equal the heading text in the file exactly, spelling
                    ' included, or that column is ignored.
                    Select Case Headings(i)
                        Case "Hide"
                            ' Any non-empty text hides the row. The early return leaves later
                            ' columns unread, and LoadDB drops the row because Exclude is True.
                            Exclude = NameString(i) <> ""
                            If Exclude Then
                                Return True
                            End If
                        Case "Name" : Name = NameString(i)
                        Case "Article number" : ArticleNumber = NameString(i)
                        Case "Light Source Included" : LightSourceIncluded = NameString(i) <> ""
                        Case "Number of light sources"
                            If IsNumeric(NameString(i)) Then
                                NumberOfLightSources = NameString(i)
                            Else
                                ' Non-numeric counts are stored as "-1", so the column still shows
                                ' a value.
                                NumberOfLightSources = -1
                            End If
                        Case "Light source wattage" : LightSourceWattage = NameString(i)
                        Case "Light source type" : LightSourceType = NameString(i)
                        Case "Image name" : ImageName = NameString(i)
                        Case "Mounting type"
                            ' Translated before storing, so display, SearchString and the
                            ' mounting-type filter all use the current language. Each new
                            ' translated value is added to the combo box once.
                            MountingType = FormPrg.Root.Translate(NameString(i))
                            If Not FormDBViewer.ComboBoxMountingType.Items.Contains(MountingType) Then
                                FormDBViewer.ComboBoxMountingType.Items.Add(MountingType)
                            End If
                        Case "Total load" : TotalLoad = NameString(i)
                        Case "Light source life time" : LightSourceLifeTime = NameString(i)
                        Case "Parasitic power enbaled"
                            ParasiticPowerEnabled = NameString(i) <> ""
                        Case "Parasitic power" : ParasiticPower = NameString(i)
                        Case "Ballast changes enabled"
                            BallastChangesEnabled = NameString(i) <> ""
                        Case "Ballast life time with max 10% reduction" : BallastLifeTime = NameString(i)

                        Case "Hide Professional"
                            ' Hiding depends on the program edition. "Hide Professional" counts
                            ' only for Indoor and "Hide Retail" only for Retail, and in each case
                            ' only when the field is filled.
                            If ProgramCompany = LCCclass.ProgramCompanies.Indoor Then
                                If NameString(i) <> "" Then Exclude = True
                            End If
                        Case "Hide Retail"
                            If ProgramCompany = LCCclass.ProgramCompanies.Retail Then
                                If NameString(i) <> "" Then Exclude = True
                            End If
                        ' The Case value is the current language, so a filled column headed with
                        ' that language hides the row. Select Case takes the first matching Case,
                        ' so a heading already matched above never reaches this one.
                        Case FormPrg.Root.Language
                            If NameString(i) <> "" Then Exclude = True
                    End Select
                End If
            Next
            ' Checked after all columns, so a row without either field is reported incomplete even
            ' if its other columns loaded.
            If Name = "" Or ArticleNumber = "" Then Return False
            Return True
        End Function
        ReadOnly Property SearchString() As String
            Get
                ' Fields are joined in the order PatternString expects, each followed by ";". For
                ' example, name "ABC", article "12", count "2", wattage "36" and type "Wall" give
                ' ";ABC;12;2;36;Wall;".
                Return ";" & Name & ";" & ArticleNumber & ";" & NumberOfLightSources & ";" & LightSourceWattage & ";" & MountingType & ";"
            End Get
        End Property

        ''' <summary>
        ''' Adds a new empty child node to the project tree's selected node, so a node must be
        ''' selected, and builds the project luminaire on it. The manufacturer depends on the
        ''' program edition.
        ''' </summary>
        Public Function CreateLCCLuminaire() As LCCclass.Luminaire
            Dim NewLum As New LCCclass.Luminaire(FormPrg.Root, FormPrg.projTree.SelectedNode.Nodes.Add(""))
            Select Case FormPrg.Root.ProgramCompany
                Case LCCclass.ProgramCompanies.Retail : NewLum.Manufacturer = "Brisavik Retail"
                Case LCCclass.ProgramCompanies.Bellelio : NewLum.Manufacturer = "Bellelio"
                Case Else
                    NewLum.Manufacturer = "Brisavik"
            End Select

            NewLum.Name = Name
            NewLum.ArticleNumber = ArticleNumber
            NewLum.LightSourceIncluded = LightSourceIncluded
            ' The name is built as type, count, "x", wattage and unit. Type "T5", count "2",
            ' wattage "28" and unit "W" give "T5 2x28W".
            NewLum.LightSourceName.Text = LightSourceType & " " & NumberOfLightSources & "x" & LightSourceWattage & FormPrg.Root.UnitWattage
            NewLum.NumberOfLightSources.Text = NumberOfLightSources
            NewLum.TotalLoad.Text = TotalLoad
            NewLum.LightSourceLifeTime.Text = LightSourceLifeTime
            NewLum.ParasiticPowerEnabled = ParasiticPowerEnabled
            NewLum.ParasiticPower.Text = ParasiticPower
            NewLum.BallastChangesEnabled = BallastChangesEnabled
            NewLum.BallastLifeTimeWith10Reduction.Text = BallastLifeTime

            Return NewLum
        End Function

        ''' <summary>
        ''' Folds this luminaire into the running selection values, one per panel label, by passing
        ''' each ByRef argument through MergeSelectionString. The caller starts every value as "".
        ''' </summary>
        Public Function SelectTexts(ByRef SelName As String, ByRef SelArticleNumber As String, ByRef SelMountingType As String, _
                                     ByRef SelLightSourceIncluded As String, _
                                                           ByRef SelLightSourceType As String, ByRef SelLightSourceLifeTime As String, _
                                                           ByRef SelBallastChanges As String, ByRef SelBallastLifeTime As String, _
                                                           ByRef SelNumberOfLightSources As String, ByRef SelLightSourceWattage As String, _
                                                           ByRef SelTotalLoad As String, ByRef SelParasiticPower As String, ByRef SelImageName As String) As Boolean

            SelName = MergeSelectionString(SelName, Name)
            SelArticleNumber = MergeSelectionString(SelArticleNumber, ArticleNumber)
            SelMountingType = MergeSelectionString(SelMountingType, MountingType)
            SelLightSourceIncluded = MergeSelectionString(SelLightSourceIncluded, Me.LightSourceIncludedText)
            SelLightSourceType = MergeSelectionString(SelLightSourceType, LightSourceType)
            SelLightSourceLifeTime = MergeSelectionString(SelLightSourceLifeTime, LightSourceLifeTime)
            SelBallastChanges = MergeSelectionString(SelBallastChanges, Me.BallastChangesEnabledText)
            SelBallastLifeTime = MergeSelectionString(SelBallastLifeTime, BallastLifeTime)
            SelNumberOfLightSources = MergeSelectionString(SelNumberOfLightSources, NumberOfLightSources)
            SelLightSourceWattage = MergeSelectionString(SelLightSourceWattage, LightSourceWattage)
            SelTotalLoad = MergeSelectionString(SelTotalLoad, TotalLoad)
            SelParasiticPower = MergeSelectionString(SelParasiticPower, Me.ParasiticPowerText)
            SelImageName = MergeSelectionString(SelImageName, ImageName)

        End Function

        ''' <summary>
        ''' An empty string means nothing has been merged yet, and "-" means the values differ; once
        ''' a value is "-" it stays "-". Example: "" then "36" gives "36", "36" keeps "36", then
        ''' "58" gives "-". A later empty value also gives "-", but an empty value before any
        ''' non-empty one leaves no trace.
        ''' </summary>
        Private Function MergeSelectionString(ByVal SelX As String, ByVal X As String) As String
            If SelX <> "-" Then
                If SelX <> X Then
                    If SelX = "" Then
                        SelX = X
                    Else
                        SelX = "-"
                    End If
                End If
            End If

            Return SelX
        End Function

    End Class

    ''' <summary>
    ''' Called from Load and on each selection change. It enables the panel only when rows are
    ''' selected, shows the count, merges the selected rows' fields and updates the picture.
    ''' </summary>
    Function LoadSelectedLuminairesToForm() As Boolean
        If ListViewLuminaires.SelectedItems.Count > 0 Then GroupBoxSelection.Enabled = True Else GroupBoxSelection.Enabled = False
        GroupBoxSelection.Text = Root.translate("Selection") & " (" & ListViewLuminaires.SelectedItems.Count & ")"
        If ListViewLuminaires.SelectedItems.Count > 1 Then
            BtnInsertLuminaire.Text = Root.Translate("Insert luminaires")
        Else
            BtnInsertLuminaire.Text = Root.Translate("Insert luminaire")
        End If

        Dim SelName As String = ""
        Dim SelArticleNumber As String = ""
        Dim SelMountingType As String = ""
        Dim SelLightSourceIncluded As String = ""
        Dim SelLightSourceType As String = ""
        Dim SelLightSourceLifeTime As String = ""
        Dim SelBallastChanges As String = ""
        Dim SelBallastLifeTime As String = ""
        Dim SelNumberOfLightSources As String = ""
        Dim SelLightSourceWattage As String = ""
        Dim SelTotalLoad As String = ""
        Dim SelParasiticPower As String = ""
        Dim SelImageName As String = ""

        Dim ItemCollection As ListView.SelectedListViewItemCollection = ListViewLuminaires.SelectedItems
        For Each Item As ListViewItem In ItemCollection
            Dim X As Luminaire = CType(Item.Tag, Luminaire)
            X.SelectTexts(SelName, SelArticleNumber, SelMountingType, SelLightSourceIncluded, SelLightSourceType, SelLightSourceLifeTime, SelBallastChanges, SelBallastLifeTime, SelNumberOfLightSources, SelLightSourceWattage, SelTotalLoad, SelParasiticPower, SelImageName) 'Odd, no _ needed

        Next

        LabNameValue.Text = SelName
        LabArticleNumberValue.Text = SelArticleNumber
        LabMountingTypeValue.Text = SelMountingType
        LabLightSourceIncludedValue.Text = SelLightSourceIncluded
        LabLightSourceTypeValue.Text = SelLightSourceType
        ' Hour and wattage values go through FormatString for digit grouping and the unit. Empty
        ' values stay empty.
        LabLightSourceLifeTimeValue.Text = FormatString(SelLightSourceLifeTime, Root.Translate("hours"), True)
        LabBallastChangesValue.Text = SelBallastChanges
        LabBallastLifeTimeValue.Text = FormatString(SelBallastLifeTime, Root.Translate("hours"), True)
        LabNumberOfLightSourcesValue.Text = SelNumberOfLightSources
        LabLightSourceWattageValue.Text = FormatString(SelLightSourceWattage, Root.UnitWattage, True)
        LabTotalLoadValue.Text = FormatString(SelTotalLoad, Root.UnitWattage, True)
        LabParasiticPowerValue.Text = SelParasiticPower
        If SelImageName <> "" Or SelImageName <> "-" Then
            ' The image reloads only when the merged file name changes, so moving between rows
            ' that share an image does not reload it.
            If SelImageName <> LastImageName Then
                If System.IO.File.Exists(Root.CompanyDBImagePath & "\" & SelImageName) Then
                    ' A file the updater has locked is not loaded and LastImageName stays
                    ' unchanged, so the next selection change tries again.
                    If FormPrg.Updater.LockedFilePath <> Root.CompanyDBImagePath & "\" & SelImageName Then
                        ' LoadAsync reads the file without blocking the UI thread.
                        PictureBoxLuminaire.LoadAsync(Root.CompanyDBImagePath & "\" & SelImageName)
                        LastImageName = SelImageName
                    End If
                Else
                    ' A missing file shows the built-in placeholder and clears LastImageName, so
                    ' the next existing image loads.
                    PictureBoxLuminaire.Image = My.Resources.NoLuminaireFound
                    LastImageName = ""
                End If
            End If
        Else
            PictureBoxLuminaire.Image = My.Resources.NoLuminaireFound
            LastImageName = ""
        End If

    End Function


    ''' <summary>
    ''' The window size is stored in Root, and Load reads it back on the next opening.
    ''' </summary>
    Private Sub FormDBViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ListViewLuminaires.Items.Clear()
        LastImageName = ""
        Root.DatabaseViewerSize = Me.Size
    End Sub

    Private Sub FormDBViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set first, because the rest of Load reads Root.
        Root = FormPrg.Root
        ' An initial regex is built so that myRegEx is set before any search. Each search tick
        ' replaces it.
        myRegEx = New System.Text.RegularExpressions.Regex(PatternString, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Me.Size = Root.DatabaseViewerSize
        ' Stays False until LoadDB finishes in the Shown handler, so the timers do not fill the
        ' list earlier.
        DBLoaded = False

        Me.Text = Root.ProgramTitleShort & " - " & Root.translate("Luminaire database")
        FormPrg.setLangVal(GroupBoxSearch, False)
        FormPrg.setLangVal(LabLuminaireName, False)
        FormPrg.setLangVal(LabArticleNumber, False)
        FormPrg.setLangVal(LabNumberOfLightSources, False)
        FormPrg.setLangVal(LabLightSourceWattage, False)
        FormPrg.setLangVal(LabMountingType, False)
        FormPrg.setLangVal(BtnClearAll, False)

        'Main view header
        FormPrg.setLangVal(ColumnHeaderLuminaireName, False)
        FormPrg.setLangVal(ColumnHeaderArticleNumber, False)
        FormPrg.setLangVal(ColumnHeaderNumberOfLightSources, False)
        FormPrg.setLangVal(ColumnHeaderLightSourceWattage, False)
        FormPrg.setLangVal(ColumnHeaderMountingType, False)
        'Selection view
        FormPrg.setLangVal(LabSelLuminaireName, False)
        FormPrg.setLangVal(LabSelArticleNumber, False)
        FormPrg.setLangVal(LabSelMountingType, False)
        FormPrg.setLangVal(LabLightSourceIncluded, False)
        FormPrg.setLangVal(LabSelLightSourceType, False)
        FormPrg.setLangVal(LabSelLightSourceLifeTime, False)
        FormPrg.setLangVal(LabSelBallastChanges, False)
        FormPrg.setLangVal(LabSelBallastLifeTime, False)
        FormPrg.setLangVal(LabSelNumberOfLightSources, False)
        FormPrg.setLangVal(LabSelLightSourceWattage, False)
        FormPrg.setLangVal(LabSelTotalLoad, False)
        FormPrg.setLangVal(LabSelParasiticPower, False)

        FormPrg.setLangVal(BtnCancel, False)

        ' Rebuilt with the all-types entry first. LoadTabedString appends each translated mounting
        ' type found in the file after it.
        ComboBoxMountingType.Items.Clear()
        MountingTypesShowAllTranslation = "(" & Root.translate("All types") & ")"
        ComboBoxMountingType.Items.Add(MountingTypesShowAllTranslation)
        ' Changing the selection from none to index 0 raises SelectedIndexChanged and starts
        ' TimerSearch. Its tick searches only once DBLoaded is True.
        ComboBoxMountingType.SelectedIndex = 0

        ListViewLuminaires.Items.Clear()
        TextLuminaireName.Text = ""
        TextArticleNumber.Text = ""
        TextNumberOfLightSources.Text = ""
        TextLightSourceWattage.Text = ""
        ListViewLuminaires.ListViewItemSorter = lvwColumnSorter

        LabSearchPattern.Visible = Root.DebugMode
        LastImageName = ""
        PictureBoxLuminaire.Image = My.Resources.NoLuminaireFound

        ' With nothing selected, the panel starts disabled and shows a count of 0.
        LoadSelectedLuminairesToForm()

    End Sub


    ''' <summary>
    ''' Runs on a worker thread. It matches each luminaire's SearchString against myRegEx and queues
    ''' the matching items. It touches no controls, leaving the list view to the UI thread.
    ''' </summary>
    Private Sub BWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWorker.DoWork
        ' The queue is emptied first, so items left over from the initial load or an earlier
        ' search are not mixed into this result.
        Threading.Monitor.Enter(LuminaireItemsToAdd)
        LuminaireItemsToAdd.Clear()
        Threading.Monitor.Exit(LuminaireItemsToAdd)

        For Each Item As Luminaire In Luminaires
            ' Cancellation is checked for each luminaire, so a new filter change stops the old
            ' search quickly.
            If BWorker.CancellationPending Then
                e.Cancel = True
                Exit For
            End If
            If myRegEx.IsMatch(Item.SearchString) Then
                Threading.Monitor.Enter(LuminaireItemsToAdd)
                LuminaireItemsToAdd.Add(Item.Item)
                Threading.Monitor.Exit(LuminaireItemsToAdd)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether cancelled or not. It stops the update timer
    ''' and adds whatever is still queued.
    ''' </summary>
    Private Sub BWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWorker.RunWorkerCompleted

        TimerFormUpdate.Stop()
        If LuminaireItemsToAdd.Count > 0 Then
            Dim Items(LuminaireItemsToAdd.Count - 1) As ListViewItem
            LuminaireItemsToAdd.CopyTo(Items)
            LuminaireItemsToAdd.Clear()
            ' One AddRange updates the list view once rather than once per item.
            ListViewLuminaires.Items.AddRange(Items)
        End If

    End Sub

    ''' <summary>
    ''' Moves queued hits into the list view while BWorker runs, so results appear before the search
    ''' ends. Nothing is added until DBLoaded is True.
    ''' </summary>
    Private Sub TimerFormUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFormUpdate.Tick

        If LuminaireItemsToAdd.Count > 0 And DBLoaded Then
            Threading.Monitor.Enter(LuminaireItemsToAdd)
            ' The copy and the clear both happen inside the lock, so no item the worker adds
            ' between them is lost.
            Dim Items(LuminaireItemsToAdd.Count - 1) As ListViewItem
            LuminaireItemsToAdd.CopyTo(Items)
            LuminaireItemsToAdd.Clear()
            Threading.Monitor.Exit(LuminaireItemsToAdd)
            ListViewLuminaires.Items.AddRange(Items)
        End If

    End Sub

    Private Sub TimerSearch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSearch.Tick
        TimerSearch.Stop()
        ' A running search is cancelled first; the timer tries again once it has stopped.
        If BWorker.IsBusy Then
            BWorker.CancelAsync()
            TimerSearch.Start()
            Exit Sub
        End If
        ' Cleared before every search, so the new hits replace the earlier ones instead of being
        ' added to them.
        ListViewLuminaires.Items.Clear()

        If DBLoaded Then
            ' PatternString reads the text boxes, so it is built here on the UI thread. The worker
            ' only uses the finished regex.
            myRegEx = New System.Text.RegularExpressions.Regex(PatternString, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            BWorker.RunWorkerAsync()
            ' Shows hits while the worker runs. RunWorkerCompleted stops it.
            TimerFormUpdate.Start()
        End If

    End Sub

    Private Sub BtnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearAll.Click
        ' Each box whose text changes raises TextChanged, which restarts TimerSearch. Because the
        ' timer restarts each time, the clearing leads to a single search.
        TextLuminaireName.Text = ""
        TextArticleNumber.Text = ""
        TextNumberOfLightSources.Text = ""
        TextLightSourceWattage.Text = ""
        If ComboBoxMountingType.Items.Contains(MountingTypesShowAllTranslation) Then ComboBoxMountingType.SelectedItem = MountingTypesShowAllTranslation
    End Sub

    ''' <summary>
    ''' Stopping and restarting the timer delays the search until input pauses for one timer
    ''' interval. The selection is cleared because the list is about to be rebuilt.
    ''' </summary>
    Private Sub TextLuminaireName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLuminaireName.TextChanged
        TimerSearch.Stop()
        ListViewLuminaires.SelectedItems.Clear()
        TimerSearch.Start()
    End Sub
    Private Sub TextArticleNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextArticleNumber.TextChanged
        TimerSearch.Stop()
        ListViewLuminaires.SelectedItems.Clear()
        TimerSearch.Start()
    End Sub
    Private Sub TextNumberOfLightSources_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextNumberOfLightSources.TextChanged
        TimerSearch.Stop()
        ListViewLuminaires.SelectedItems.Clear()
        TimerSearch.Start()
    End Sub
    Private Sub TextLightSourceWattage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLightSourceWattage.TextChanged
        TimerSearch.Stop()
        ListViewLuminaires.SelectedItems.Clear()
        TimerSearch.Start()
    End Sub
    ''' <summary>
    ''' Same restart as the text boxes. Choosing the all-types entry turns the mounting-type segment
    ''' into a wildcard.
    ''' </summary>
    Private Sub ComboBoxMountingType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMountingType.SelectedIndexChanged
        TimerSearch.Stop()
        ListViewLuminaires.SelectedItems.Clear()
        TimerSearch.Start()
    End Sub

    ''' <summary>
    ''' Raised once for each item whose selection changes, so a change of several rows refreshes the
    ''' panel several times.
    ''' </summary>
    Private Sub ListViewLuminaires_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListViewLuminaires.ItemSelectionChanged
        LoadSelectedLuminairesToForm()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each selected row becomes a new child node of the project tree's selected node via
    ''' CreateLCCLuminaire. The node is then expanded and its last child, the last one added, is
    ''' selected before the form closes. With nothing selected, only the existing last child is
    ''' selected.
    ''' </summary>
    Function AddSelectionToPorject() As Boolean
        Dim ItemCollection As ListView.SelectedListViewItemCollection = ListViewLuminaires.SelectedItems

        For Each Item As ListViewItem In ItemCollection
            Dim X As Luminaire = CType(Item.Tag, Luminaire)
            X.CreateLCCLuminaire()

        Next

        FormPrg.projTree.SelectedNode.Expand()
        FormPrg.projTree.SelectedNode = FormPrg.projTree.SelectedNode.LastNode
        Me.Close()

    End Function

    Private Sub BtnInsertLuminaire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInsertLuminaire.Click
        ' Inserting more than five rows needs confirmation. "XXX" in the translated text is
        ' replaced by the selected count.
        If ListViewLuminaires.SelectedItems.Count > 5 Then
            If MessageBox.Show(Root.Translate("You have selected XXX luminarie(s). Are you sure you would like to continue?").Replace("XXX", ListViewLuminaires.SelectedItems.Count), Root.ProgramTitleShort, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                AddSelectionToPorject()
            End If
        Else
            AddSelectionToPorject()
        End If

    End Sub

    Private Sub ListViewLuminaires_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewLuminaires.MouseDoubleClick
        ' The clicked row is part of the selection, so double-click inserts the whole current
        ' selection.
        AddSelectionToPorject()
    End Sub

    Private Sub ListViewLuminaires_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewLuminaires.ColumnClick
        ' Determine if clicked column is already the column that is being sorted.
        If (e.Column = lvwColumnSorter.SortColumn) Then
            ' Reverse the current sort direction for this column.
            If (lvwColumnSorter.Order = SortOrder.Ascending) Then
                lvwColumnSorter.Order = SortOrder.Descending
            Else
                lvwColumnSorter.Order = SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        ListViewLuminaires.Sort()
    End Sub

    Private Sub FormDBViewer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The hint is drawn straight onto the list view and shown with DoEvents. The load that
        ' follows runs on the UI thread after the form is visible.
        ListViewLuminaires.CreateGraphics().DrawString(Root.Translate("Loading database..."), ListViewLuminaires.Font, Brushes.Black, 0, ListViewLuminaires.Font.Size * 2.5)
        Application.DoEvents()
        ' Without db.txt, the list shows an error text and a dialog opens. Luminaires stays empty
        ' and DBLoaded stays False, so nothing is queued or added.
        If IO.File.Exists(Root.CompanyDBPath & "\db.txt") Then
            LoadDB(Root.CompanyDBPath & "\db.txt")
        Else
            ListViewLuminaires.Refresh()
            ListViewLuminaires.CreateGraphics().DrawString(Root.Translate("The database is not correctly installed."), ListViewLuminaires.Font, Brushes.Black, 0, ListViewLuminaires.Font.Size * 2.5)

            ErrorMessage.ShowDialog(Root.Translate("The database is not correctly installed."), "", True)
        End If

        ' All loaded luminaires are queued at once, and TimerFormUpdate adds them on its next
        ' tick, so the full list appears without running a search.
        Threading.Monitor.Enter(LuminaireItemsToAdd)
        LuminaireItemsToAdd.Clear()
        For Each Item As Luminaire In Luminaires
            LuminaireItemsToAdd.Add(Item.Item)
        Next
        Threading.Monitor.Exit(LuminaireItemsToAdd)

        TimerFormUpdate.Start()

    End Sub
End Class
