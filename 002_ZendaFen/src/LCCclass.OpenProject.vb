' Loads saved projects into the program and defines the project state they fill in. Open reads a
' file, picks the XML reader or the older line-based reader from the file's opening text, and each
' reader builds a new Project on a fresh TreeNode and assigns it to Root.Project, so a load
' replaces the current project. OpenProject reports the outcome through its shared fields
' SuccessfulOpen, AllValuesLoaded and Message, which Open and its callers read after a load.
' MyDatabaseItem turns a folder tree of luminaire files into a nested menu and loads the chosen
' file into the selected tree node. Project holds the calculation inputs, reference details and
' report pages, and its constructor fills in the defaults.
Partial Public Class LCCclass

    Partial Public Class Root

        Partial Public Class OpenProject
            ''' <summary>
            ''' Shared program object, used here for translation, dialogs, the Saved flag and
            ''' swapping in the newly loaded project.
            ''' </summary>
            Private Root As Root
            ''' <summary>
            ''' Both readers set this True when they succeed, and Open sets it False for rejected
            ''' files; a path that does not exist leaves it unchanged.
            ''' </summary>
            Public SuccessfulOpen As Boolean
            ''' <summary>
            ''' Reset to True at the start of each XML load; Project.OpenXML or GetElementText can
            ''' clear it when parts of the file were not recognized.
            ''' </summary>
            Public AllValuesLoaded As Boolean
            ''' <summary>
            ''' Text appended to the error dialog after the list heading of unrecognized parts; Open
            ''' clears it before each load.
            ''' </summary>
            Public Message As String

            Public Sub New(ByVal SetRoot As Root)
                Root = SetRoot
            End Sub

            ''' <summary>
            ''' Loads a project file. Determines the file format and calls the appropriate functions.
            ''' </summary>
            ''' <param name="FilePath">The path to the project file.</param>
            ''' <returns>If the file was opened it returns True, otherwise False.</returns>
            Public Function Open(ByVal FilePath As String) As Boolean
                Dim FileContent As String
                Dim reader As IO.StreamReader

                ' Cleared so text left from an earlier load does not show up in this load's error
                ' dialog.
                Message = ""

                ' A missing path returns False without a dialog, so the caller must report it if
                ' needed.
                If IO.File.Exists(FilePath) Then
                    ' The whole file is read only to test its first characters; each reader opens
                    ' the file again from FilePath itself.
                    reader = New IO.StreamReader(FilePath)
                    FileContent = reader.ReadToEnd
                    reader.Close()
                    ' The format is picked by an exact, case-sensitive prefix: XML header comment
                    ' first, then the older text header, and anything else is rejected.
                    If FileContent.StartsWith("<!--Brisavik Life Cycle Cost calculator XML Project File-->") Then
                        OpenProjectXML(FilePath)
                        ' After an XML load, a partial load shows the error with Message appended
                        ' and sets Root.SaveAsDialogForced without marking the project saved; a
                        ' full load marks it saved.
                        If AllValuesLoaded = False Then
                            ' In the translated text, "<" marks line breaks and is swapped for
                            ' newlines after translation, so the translation key stays on one
                            ' line.
                            My.Forms.ErrorMessage.ShowDialog(Root.Translate("Error loading project file."), Root.Translate("The reason of this error might be that the project file is saved in an newer version of Brisavik Life Cycle Cost calculator. You can check for program updates in the Help menu and Search for updates.<The program can load the file, but not all of the information.<The following parts are not recognized:").Replace("<", vbNewLine) & vbNewLine & Message, True)
                            Root.SaveAsDialogForced = True
                        Else
                            ' Saved is set after loading because setters used while loading, such
                            ' as ProjectName, set Saved to False.
                            Root.Project.Saved = True
                        End If
                    ElseIf FileContent.StartsWith("Brisavik Life Cycle Cost Calculator project file") Then
                        ' The older reader shows its own dialog on a version mismatch, so this
                        ' branch only reports failure.
                        If OpenProject11(FilePath) = False Then
                            SuccessfulOpen = False
                            Return False
                        End If
                        Root.Project.Saved = True
                    Else
                        My.Forms.ErrorMessage.ShowDialog(Root.Translate("File format not recognized."), "", True)
                        SuccessfulOpen = False
                        Return False
                    End If

                    ' Reached for both recognized formats; the XML branch returns True even when
                    ' only part of the file loaded.
                    Return True
                Else
                    Return False
                End If
            End Function

            ''' <summary>
            ''' Loads a project file.
            ''' </summary>
            ''' <param name="FilePath">The path to the project file.</param>
            ''' <returns>If the file was opened it returns True, otherwise False.</returns>
            ''' <remarks>This is the file format used since version 1.10 of the program.</remarks>
            Private Function OpenProjectXML(ByVal FilePath As String) As Boolean
                Dim ProjectFile As New Xml.XmlDocument()
                ' With no resolver, the document does not fetch external DTDs or entities while
                ' loading.
                ProjectFile.XmlResolver = Nothing
                ProjectFile.Load(FilePath)
                ' Both flags start True; only the missing-element checks below or Project.OpenXML
                ' lower them.
                SuccessfulOpen = True
                AllValuesLoaded = True
                ' The expected shape is a "root" element holding a "project" element; if either is
                ' missing, Root.Project stays unchanged and False is returned.
                If NodeExists(ProjectFile, "root") Then
                    Dim ProjectRoot As Xml.XmlElement = ProjectFile("root")
                    If NodeExists(ProjectRoot, "project") Then
                        Dim NewProject As New Project(Root, New TreeNode)
                        NewProject.FilePath = FilePath
                        ' Root.Project is replaced before OpenXML fills it in, so after a partial
                        ' load the new project is still the active one.
                        Root.Project = NewProject
                        ' Open reads AllValuesLoaded and Message after this call to decide whether
                        ' to show the partial-load error.
                        NewProject.OpenXML(ProjectRoot("project"), AllValuesLoaded, Message)
                    Else
                        SuccessfulOpen = False
                    End If
                Else
                    SuccessfulOpen = False
                End If
                Return SuccessfulOpen
            End Function

            ''' <summary>
            ''' Test if a XML Node exists
            ''' </summary>
            ''' <param name="XML">The parent.</param>
            ''' <param name="NodeName">Name of the child node.</param>
            ''' <returns>True if it exists, otherwise False.</returns>
            Private Function NodeExists(ByVal XML As Xml.XmlNode, ByVal NodeName As String) As Boolean
                ' The XmlNode indexer gives Nothing when no child element has that name; reading
                ' InnerText then throws, and the catch turns that into False.
                Try
                    Dim xx As String = XML(NodeName).InnerText
                Catch ex As Exception
                    Return False
                End Try
                Return True
            End Function

            ''' <summary>
            ''' Used to get the value of a XML child node in the XML tree.
            ''' </summary>
            ''' <param name="XMLElement">The XML node element</param>
            ''' <param name="Path">The child note path. Use the / to seperate child nodes.</param>
            ''' <returns>The Inner.Text of the requested element.</returns>
            Private Function GetElementText(ByVal XMLElement As Xml.XmlElement, ByVal Path As String, Optional ByVal MessageOnError As String = "") As String
                ' Walks down one child per segment; for example, Path "project/name" moves to the
                ' child "project", then its child "name", and returns that element's InnerText.
                Dim NameArr() As String = Path.Split(CChar("/"))
                Dim CurrNodeName As String
                For I As Integer = 0 To NameArr.Length - 1
                    Try
                        CurrNodeName = XMLElement(NameArr(I)).Name
                        XMLElement = XMLElement(NameArr(I))
                    Catch ex As Exception
                        ' A missing segment returns "", and it only clears AllValuesLoaded when
                        ' the caller passed MessageOnError; the message text itself is not stored.
                        If MessageOnError <> "" Then
                            AllValuesLoaded = False
                        End If
                        Return ""
                    End Try
                Next
                Return XMLElement.InnerText
            End Function

            ''' <summary>
            ''' This function is used to open the project on file format 1.10.
            ''' </summary>
            ''' <param name="FilePath">The path to the project file.</param>
            ''' <returns>If the file was opened it returns True, otherwise False.</returns>
            ''' <remarks>Use this function to open files in file format 1.10.</remarks>
            Private Function OpenProject11(ByVal FilePath As String) As Boolean

                Dim reader As New IO.StreamReader(FilePath)
                Dim RaedFile As String

                RaedFile = reader.ReadToEnd
                reader.Close()

                Dim Tmpstring() As String = RaedFile.Split(CChar(vbNewLine))
                Dim NewNode As New TreeNode
                Dim NewProject As New Project(Root, NewNode)
                NewProject.FilePath = FilePath
                ' For example, a line feed followed by "File version: 1.08" becomes "File version:
                ' 1.08", which passes the check below.
                Tmpstring(1) = Tmpstring(1).Remove(0, 1)
                ' Only the exact text "File version: 1.08" is accepted. Root.Project is replaced
                ' by the new project only after this check.
                If Tmpstring(1) <> "File version: 1.08" Then
                    My.Forms.ErrorMessage.ShowDialog(Root.Translate("Wrong file version. Could not open file."), "", True)
                    Return False
                End If
                ' From here on Root.Project is the new project, and the records below fill it in
                ' place.
                Root.Project = NewProject

                Dim StringArr() As String 'String array used to save values until assigned to a variable.

                ' Each record is a tag followed by ">"-separated fields, and tags not listed fall
                ' through the Select Case unread. A "lumArr" record must come after "Solutions",
                ' because luminaires attach only to solution nodes that already exist.
                For i As Integer = 2 To Tmpstring.Length - 1
                    Tmpstring(i) = Tmpstring(i).Remove(0, 1)
                    StringArr = Tmpstring(i).Split(CChar(">"))
                    Select Case StringArr(0)
                        Case "Project"
                            ''---Project-----
                            NewProject.ProjectName = StringArr(1)
                            NewProject.CreationDate.Text = StringArr(2)
                            NewProject.AnnualInterest.Text = StringArr(3)
                            NewProject.Inflation.Text = StringArr(4)
                            NewProject.CalculationPeriod.Text = StringArr(5)
                            NewProject.EnergyCost.Text = StringArr(6)
                            NewProject.Co2Factor.Text = StringArr(7)
                            NewProject.OurReferenceName.Text = StringArr(8)
                            NewProject.OurReferenceTelephone.Text = StringArr(9)
                            NewProject.OurReferenceFax.Text = StringArr(10)
                            NewProject.OurReferenceEmail.Text = StringArr(11)
                            NewProject.OurReferenceCompany1.Text = StringArr(12)
                            NewProject.OurReferenceCompany2.Text = StringArr(13)
                            NewProject.OurReferenceAddress1.Text = StringArr(14)
                            NewProject.OurReferenceAddress2.Text = StringArr(15)
                            NewProject.Notes.Text = StringArr(16).Replace("^", vbNewLine)
                            NewProject.UnitWattage.Text = StringArr(17)
                            NewProject.UnitCurrency.Text = StringArr(18)
                        Case "Solutions"
                            '---Save all luminaire solutions
                            Dim SolutionStringArr() As String 'String array used to save values until assigned to a variable.
                            ' The loop stops at Length - 2, so the last ">" field of the record is
                            ' never read as a solution. For example,
                            ' "3<Hall<Existing-True|Included-False|Old^fittings" gives ID "3",
                            ' name "Hall", Notes "Old" and "fittings" on two lines, Existing True
                            ' and Included False.
                            For j As Integer = 1 To StringArr.Length - 2
                                SolutionStringArr = StringArr(j).Split(CChar("<"))
                                Dim NewSolution As New Solution(Root, NewNode.Nodes.Add(""))
                                NewSolution.Name = SolutionStringArr(1)
                                NewSolution.SolutionID = SolutionStringArr(0)
                                NewSolution.Notes = SolutionStringArr(2).Split(CChar("|"))(2).Replace("^", vbNewLine)
                                ' The flags change only when that exact text is present; otherwise
                                ' the Solution keeps its constructor defaults.
                                If SolutionStringArr(2).Contains("Existing-True") Then NewSolution.Existing = True
                                If SolutionStringArr(2).Contains("Included-False") Then NewSolution.Included = False
                            Next
                        Case "lumArr"
                            '---Save all luminaires---
                            Dim LumStringArr() As String 'String array used to save values until assigned to a variable.
                            ' Each luminaire field is matched by its ID in position 1 against the
                            ' solutions in tree order and added under the first match; a luminaire
                            ' whose ID matches no solution is dropped. This relies on each child
                            ' node's Tag holding its Solution.
                            For j As Integer = 1 To StringArr.Length - 1
                                For k As Integer = 0 To NewNode.Nodes.Count - 1
                                    Dim CurrentSolution As Solution = CType(NewNode.Nodes(k).Tag, Solution)
                                    LumStringArr = StringArr(j).Split(CChar("<"))
                                    If LumStringArr(1) = CurrentSolution.SolutionID Then
                                        ' The luminaire gets a new child node under the matching
                                        ' solution's node, so the tree order follows the file
                                        ' order.
                                        Dim NewLuminaire As New Luminaire(Root, NewNode.Nodes(k).Nodes.Add(""))
                                        NewLuminaire.Manufacturer = LumStringArr(2)
                                        NewLuminaire.Name = LumStringArr(3)
                                        NewLuminaire.ArticleNumber = LumStringArr(4)
                                        NewLuminaire.Price.Text = LumStringArr(5)
                                        NewLuminaire.ControlEquipmentCost.Text = LumStringArr(6)
                                        NewLuminaire.MaterialLaberCost.Text = LumStringArr(7)
                                        NewLuminaire.NumberOfLuminairesAsString = LumStringArr(8)
                                        NewLuminaire.NumberOfLightSources.Text = LumStringArr(9)
                                        NewLuminaire.TotalLoad.Text = LumStringArr(10)
                                        NewLuminaire.LightSourceLifeTime.Text = LumStringArr(11)
                                        NewLuminaire.LightSourcePrice.Text = LumStringArr(12)
                                        NewLuminaire.LightSourceReplacementCost.Text = LumStringArr(13)
                                        NewLuminaire.OperatingHours.Text = LumStringArr(14)
                                        NewLuminaire.UsageFactor = LumStringArr(15)
                                        NewLuminaire.MaintenanceCost.Text = LumStringArr(16)
                                        NewLuminaire.OperatingHoursBeforeMaintenance.Text = LumStringArr(17)
                                        NewLuminaire.OtherCosts.Text = LumStringArr(18)
                                        Exit For
                                    End If
                                Next
                            Next
                        Case "HTMLSize"
                            'Disabled. Obsolete item
                        Case "OutputParts"
                            'Save output selection
                            Dim TmpstringArr() As String = StringArr(1).Split(CChar("<"))
                            Dim VisiblePagesList As New Dictionary(Of PageHead.PageType, Boolean)
                            Dim PageTypesList As New Dictionary(Of String, PageHead.PageType)
                            PageTypesList.Add("Project information", PageHead.PageType.PageTitle)
                            PageTypesList.Add("Luminaire solution notes", PageHead.PageType.PageNotesSolutionsTypeA)
                            PageTypesList.Add("Project details", PageHead.PageType.PageProjectDetails)
                            PageTypesList.Add("Luminaire solution costs", PageHead.PageType.PageLuminaireSolutionCostComparison)
                            PageTypesList.Add("Cost diagram", PageHead.PageType.PageLifeCycleCostDiagrams)
                            PageTypesList.Add("Pay-Off calculation", PageHead.PageType.PagePayOffCalculation)
                            PageTypesList.Add("CO2 emission diagram", PageHead.PageType.PageCO2EmmitionDiagrams)
                            For j As Integer = 0 To TmpstringArr.Length - 1
                                Dim tmpstring2() As String = TmpstringArr(j).Split(CChar("|"))
                                ' Names not in the map are skipped, and any state other than
                                ' exactly "True" counts as False; a name listed twice makes
                                ' Dictionary.Add throw.
                                If PageTypesList.ContainsKey(tmpstring2(0)) Then
                                    Dim State As Boolean = (tmpstring2(1) = "True")
                                    If tmpstring2(0) = "Pay-Off calculation" Then
                                        If Root.PayOffPageVisible = False Then State = False
                                    End If
                                    VisiblePagesList.Add(PageTypesList(tmpstring2(0)), State)
                                End If
                            Next
                            '---Set output selection---
                            NewProject.SetVisibleStateForPages(VisiblePagesList)
                    End Select
                Next

                ' Reached only after every record line has been processed.
                SuccessfulOpen = True
                Return True
            End Function
        End Class

        ''' <summary>
        ''' One instance per folder. Each owns its ToolStripMenuItem and handles clicks in that
        ''' item's drop-down through WithEvents, so each nested folder handles its own clicks.
        ''' </summary>
        Public Class MyDatabaseItem
            Private Root As Root
            Public WithEvents Item As ToolStripMenuItem

            ''' <summary>
            ''' Subfolders are built recursively before files are listed, so folders come first in
            ''' each drop-down. The menu text is the last segment of the folder path.
            ''' </summary>
            Public Sub New(ByVal FolderPath As String, ByVal SetRoot As Root)

                '-----Set menu item values and add new items to the parent item-----'
                Item = New ToolStripMenuItem
                Root = SetRoot
                Item.Text = IO.Path.GetFileName(FolderPath)
                Item.Name = "Folder"
                ' A folder that does not exist yields an empty item without an error.
                If IO.Directory.Exists(FolderPath) Then
                    '-----Add subfolders-----
                    For Each dir As String In IO.Directory.GetDirectories(FolderPath)
                        Dim NewItem As New MyDatabaseItem(dir, Root)
                        Item.DropDownItems.Add(NewItem.Item)
                    Next
                    '-----Add luminaire files-----
                    For Each file As String In IO.Directory.GetFiles(FolderPath)
                        ' The extension is compared in lower case, so ".LCCL" also matches; Tag
                        ' keeps the full path for the click handler.
                        If file.ToLower.EndsWith(".lccl") Then
                            Dim FileMenuItem As ToolStripMenuItem = CType(Item.DropDownItems.Add(IO.Path.GetFileNameWithoutExtension(file)), ToolStripMenuItem)
                            FileMenuItem.Name = "Luminaire"
                            FileMenuItem.Tag = file
                            Item.DropDownItems.Add(FileMenuItem)
                        End If
                    Next
                End If
                '-----Add luminaires and the edit database item to the dropdown list-----
                If FolderPath = Root.MyDatabasePath Then
                    If Item.DropDownItems.Count = 0 Then
                        Dim EmptyFileMenuItem As ToolStripMenuItem = CType(Item.DropDownItems.Add(Root.Translate("No luminaires are added to My luminaires")), ToolStripMenuItem)
                        EmptyFileMenuItem.Enabled = False
                    End If
                    Item.DropDownItems.Add(New ToolStripSeparator)
                    Dim EditCustomDB As ToolStripItem = Item.DropDownItems.Add(Root.Translate("Edit My luminaires..."))
                    EditCustomDB.Name = "EditDatabase"
                End If
            End Sub

            Private Sub FolderItemDropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles Item.DropDownItemClicked
                ' Dispatches on the Name set in the constructor; "Folder" items and the unnamed
                ' disabled placeholder match no case, so clicking them does nothing here.
                Select Case e.ClickedItem.Name
                    Case "EditDatabase"
                        Root.OpenWithDesktop(Root.MyDatabasePath)
                    Case "Luminaire"
                        Dim AnyError As Boolean = False

                        ' A missing Tag, or a file deleted after the menu was built, goes to the
                        ' error path below.
                        If Not Object.Equals(e.ClickedItem.Tag, Nothing) Then
                            Dim PathToLuminaire As String = CStr(e.ClickedItem.Tag)
                            If IO.File.Exists(PathToLuminaire) Then
                                ' Loads into the tree's current selection, then selects that
                                ' node's last child so the newly appended node becomes the
                                ' selection.
                                Root.LoadLuminaireFile(CStr(e.ClickedItem.Tag), FormPrg.projTree.SelectedNode)
                                FormPrg.projTree.SelectedNode = FormPrg.projTree.SelectedNode.LastNode
                            Else
                                AnyError = True
                            End If
                        Else
                            AnyError = True
                        End If

                        If AnyError Then
                            My.Forms.ErrorMessage.ShowDialog(Root.Translate("Could not load the selected luminaire."), "", True)
                            ' When loading fails, the clicked item is removed from this folder's
                            ' drop-down so it cannot be chosen again.
                            Item.DropDownItems.Remove(e.ClickedItem)
                        End If

                End Select
            End Sub
        End Class
    End Class

    Partial Public Class Project

        Public Root As Root
        Public Node As TreeNode
        Public FilePath As String = ""
        ''' <summary>
        ''' Starts False; the ProjectName and EnergyPriceInflationEnabled setters set Saved to False
        ''' on every change.
        ''' </summary>
        Private InnerSaved As Boolean = False

        ''' <summary>
        ''' Starts as the node's text in the constructor; the ProjectName setter keeps the node text
        ''' in step.
        ''' </summary>
        Private InnerProjectName As String


        Public CreationDate As Value
        Public AnnualInterest As Value
        Public Inflation As Value
        Public CalculationPeriod As Value
        Public EnergyCost As Value
        Private InnerEnergyPriceInflationEnabled As Boolean = False
        Private InnerEnergyPriceInflation As Value
        Public Co2Factor As Value
        Private InnerCoolingEnergyEnabled As Boolean
        Public CoolingCoolingSystemUsageFactor As Value
        Public CoolingEfficiency As Value
        Private InnerWattagePerAreaEnabled As Boolean = False
        Public RoomArea As Value
        Private InnerWattagePerVolumeEnabled As Boolean = False
        Private InnerWattagePerVolumeHeightEnabled As Boolean = True
        Public WattagePerVolumeHeight As Value
        Public OurReferenceName As Value
        Public OurReferenceTelephone As Value
        Public OurReferenceFax As Value
        Public OurReferenceEmail As Value
        Public OurReferenceCompany1 As Value ' Company name
        Public OurReferenceCompany2 As Value ' Division or department
        Public OurReferenceAddress1 As Value ' Address part 1 - street
        Public OurReferenceAddress2 As Value ' Address part 2 - post number and/or city
        ''' <summary>
        ''' Starts as a one-byte array rather than Nothing; the constructor replaces it with
        ''' Root.OurLogoBuffer, while YourLogoBuffer keeps the one-byte default.
        ''' </summary>
        Public OurLogoBuffer() As Byte = {CByte(0)}
        Public YourReferenceName As Value
        Public YourReferenceTelephone As Value
        Public YourReferenceFax As Value
        Public YourReferenceEmail As Value
        Public YourReferenceCompany1 As Value
        Public YourReferenceCompany2 As Value
        Public YourReferenceAddress1 As Value
        Public YourReferenceAddress2 As Value
        Public YourLogoBuffer() As Byte = {CByte(0)}
        Public Notes As Value
        Public UnitWattage As Value
        Public UnitCurrency As Value

        'Pages. Simplified way of handling the pages
        Public Pages As New Dictionary(Of PageHead.PageType, PageHead)

        '''<summary>Contains a list of the pages that are visible.</summary>
        Public VisiblePages As New ArrayList

        'Page types
        ''' <summary>
        ''' Maps page names to page types.
        ''' </summary>
        Public PageTypes As New Dictionary(Of String, PageHead.PageType)

        ''' <summary>
        ''' As the default property, it lets code write project("name"). For example,
        ''' "PageLuminaireSolutionCostComparasion" gives PageLuminaireSolutionCostComparison, while
        ''' "PageTitle" gives PageError because PageTypes has only the two keys added in the
        ''' constructor.
        ''' </summary>
        Default Public ReadOnly Property PageNameToPageType(ByVal Name As String) As PageHead.PageType
            Get
                If PageTypes.ContainsKey(Name) Then
                    Return PageTypes(Name)
                Else
                    Return PageHead.PageType.PageError
                End If
            End Get
        End Property

        Public Sub New(ByVal SetRoot As Root, ByVal ProjectNode As TreeNode)
            Node = ProjectNode
            ' Setting Tag lets code that holds the tree node get back to this project, as the
            ' readers do with solution nodes.
            ProjectNode.Tag = Me
            Root = SetRoot
            ' All Value objects are created before any Text is set, each sharing Root, this
            ' project and this node.
            CreationDate = New Value(Root, Me, Node, False, False, False, 0, True)
            AnnualInterest = New Value(Root, Me, Node, True, False, True, 0, False)
            Inflation = New Value(Root, Me, Node, True, False, True, 0, False)
            CalculationPeriod = New Value(Root, Me, Node, True, False, True, 0, False)
            EnergyCost = New Value(Root, Me, Node, True, False, True, 0, True)
            InnerEnergyPriceInflation = New Value(Root, Me, Node, True, False, True, 0, False)
            Co2Factor = New Value(Root, Me, Node, True, False, True, 0, True)
            CoolingCoolingSystemUsageFactor = New Value(Root, Me, Node, True, False, True, 0, False)
            CoolingEfficiency = New Value(Root, Me, Node, True, False, True, 0, False)
            RoomArea = New Value(Root, Me, Node, True, False, True, 0, False)
            WattagePerVolumeHeight = New Value(Root, Me, Node, True, False, True, 0, False)

            OurReferenceName = New Value(Root, Me, Node, False, False, False, 0, True)
            OurReferenceTelephone = New Value(Root, Me, Node, False, False, False, 0, True)
            OurReferenceFax = New Value(Root, Me, Node, False, False, False, 0, True)
            OurReferenceEmail = New Value(Root, Me, Node, False, False, False, 0, True)
            OurReferenceCompany1 = New Value(Root, Me, Node, False, False, False, 0, True)
            OurReferenceCompany2 = New Value(Root, Me, Node, False, False, False, 0, True)
            OurReferenceAddress1 = New Value(Root, Me, Node, False, False, False, 0, True)
            OurReferenceAddress2 = New Value(Root, Me, Node, False, False, False, 0, True)

            YourReferenceName = New Value(Root, Me, Node, False, False, False, 0, True)
            YourReferenceTelephone = New Value(Root, Me, Node, False, False, False, 0, True)
            YourReferenceFax = New Value(Root, Me, Node, False, False, False, 0, True)
            YourReferenceEmail = New Value(Root, Me, Node, False, False, False, 0, True)
            YourReferenceCompany1 = New Value(Root, Me, Node, False, False, False, 0, True)
            YourReferenceCompany2 = New Value(Root, Me, Node, False, False, False, 0, True)
            YourReferenceAddress1 = New Value(Root, Me, Node, False, False, False, 0, True)
            YourReferenceAddress2 = New Value(Root, Me, Node, False, False, False, 0, True)

            Notes = New Value(Root, Me, Node, False, False, False, 0, True)
            UnitWattage = New Value(Root, Me, Node, False, False, False, 0, True)
            UnitCurrency = New Value(Root, Me, Node, False, False, False, 0, True)

            ' UnitCurrency is set before EnergyCost because the default energy price is looked up
            ' for that currency.
            InnerProjectName = ProjectNode.Text
            CreationDate.Text = CStr(Date.Today)
            AnnualInterest.Text = "3"
            Inflation.Text = "1"
            ' Double.ToString uses the current culture, so the decimal separator matches the
            ' user's settings.
            Co2Factor.Text = 0.415.ToString
            UnitCurrency.Text = Root.UnitCurrency
            EnergyCost.Text = CStr(Root.GetDefaultEnergyPrice(UnitCurrency.Text))
            UnitWattage.Text = Root.UnitWattage
            ' The calculation period defaults to 20 or 10 years depending on Root.ProgramCompany;
            ' any other value leaves it unset.
            Select Case Root.ProgramCompany
                Case LCCclass.ProgramCompanies.Brisavik
                    CalculationPeriod.Text = "20"
                Case LCCclass.ProgramCompanies.Thorn
                    CalculationPeriod.Text = "20"
                Case LCCclass.ProgramCompanies.Fentalia
                    CalculationPeriod.Text = "10"
            End Select
            CoolingCoolingSystemUsageFactor.Text = "50"
            CoolingEfficiency.Text = 2.5.ToString


            OurReferenceName.Text = Root.OurReferenceName
            OurReferenceTelephone.Text = Root.OurReferenceTelephone
            OurReferenceFax.Text = Root.OurReferenceFax
            OurReferenceEmail.Text = Root.OurReferenceEmail
            OurReferenceCompany1.Text = Root.OurReferenceCompany1
            OurReferenceCompany2.Text = Root.OurReferenceCompany2
            OurReferenceAddress1.Text = Root.OurReferenceAddress1
            OurReferenceAddress2.Text = Root.OurReferenceAddress2
            OurLogoBuffer = Root.OurLogoBuffer

            ' This override runs after the base defaults so it wins: interest becomes 4 instead of
            ' 3, and the CO2 factor 0.348 instead of 0.415.
            If Root.Language = "Norsk/Norwegian" Then
                AnnualInterest.Text = "4"
                Co2Factor.Text = 0.348.ToString
            End If

            ProjectNode.NodeFont = Root.ProjtreeFontNotExisting

            PageTypes.Add("PageLuminaireSolutionCostComparasion", PageHead.PageType.PageLuminaireSolutionCostComparison)
            PageTypes.Add("PageWattagePerAreaAndVolumeComparasion", PageHead.PageType.PageWattagePerAreaAndVolumeComparison)

            '---Create and add the pages---
            Pages.Add(PageHead.PageType.PageTitle, New PageHead(Me, PageHead.PageType.PageTitle, Me, True))
            Pages.Add(PageHead.PageType.PageLuminaireSolutionCostComparison, New PageHead(Me, PageHead.PageType.PageLuminaireSolutionCostComparison, Me, True))
            Pages.Add(PageHead.PageType.PageWattagePerAreaAndVolumeComparison, New PageHead(Me, PageHead.PageType.PageWattagePerAreaAndVolumeComparison, Me, False))
            Pages.Add(PageHead.PageType.PageLifeCycleCostDiagrams, New PageHead(Me, PageHead.PageType.PageLifeCycleCostDiagrams, Me, True))
            Pages.Add(PageHead.PageType.PageCostGrowthComparison, New PageHead(Me, PageHead.PageType.PageCostGrowthComparison, Me, False))
            Pages.Add(PageHead.PageType.PagePayOffCalculation, New PageHead(Me, PageHead.PageType.PagePayOffCalculation, Me, False))
            Pages.Add(PageHead.PageType.PageCO2EmmitionDiagrams, New PageHead(Me, PageHead.PageType.PageCO2EmmitionDiagrams, Me, True))
        End Sub


        ''' <summary>
        ''' Declared without a type, so it returns the name as Object; unlike ProjectName, it has no
        ''' setter side effects.
        ''' </summary>
        Public ReadOnly Property GetName()
            Get
                Return InnerProjectName
            End Get
        End Property

        Public Property ProjectName() As String
            Get
                Return InnerProjectName
            End Get
            Set(ByVal Value As String)
                InnerProjectName = Value
                Node.Text = InnerProjectName
                Saved = False 'The project has been changed. It is not saved.
            End Set
        End Property

        ''' <summary>
        ''' Both values must be valid, and inflation must be strictly below interest: interest 3
        ''' with inflation 1 gives True, while interest 3 with inflation 3 gives False.
        ''' </summary>
        Public ReadOnly Property AnnualInterestAndInflationValid() As Boolean
            Get
                If AnnualInterest.Valid = False Then Return False
                If Inflation.Valid = False Then Return False
                If Inflation.ValueAsDouble >= AnnualInterest.ValueAsDouble Then Return False
                Return True
            End Get
        End Property

        Public Property EnergyPriceInflationEnabled() As Boolean
            Get
                Return InnerEnergyPriceInflationEnabled
            End Get
            Set(ByVal Value As Boolean)
                InnerEnergyPriceInflationEnabled = Value
                ' The node is recoloured from IsValid because switching this changes which
                ' inflation value the project uses.
                Node.BackColor = Root.GetValidColor(CBool(IsValid))
                Saved = False 'The project has been changed. It is not saved.
            End Set
        End Property

        Public Property EnergyPriceInflation() As String
            Get
                Return InnerEnergyPriceInflation.Text
            End Get
            Set(ByVal value As String)
                InnerEnergyPriceInflation.Text = value
            End Set
        End Property

        ''' <summary>
        ''' When disabled, the general inflation is used instead; for example, with Inflation 1 and
        ''' an own value of 5, the result is 1.
        ''' </summary>
        Public ReadOnly Property GetEnergyPriceInflation() As Double
            Get
                If EnergyPriceInflationEnabled Then
                    Return CDbl(InnerEnergyPriceInflation.ValueAsDouble)
                Else
                    Return CDbl(Inflation.ValueAsDouble)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Returns the Value object itself, for code that needs more than the text, such as its
        ''' validity.
        ''' </summary>
        Public ReadOnly Property EnergyPriceInflationAsValue() As Value
            Get
                Return InnerEnergyPriceInflation
            End Get
        End Property

        ''' <summary>
        ''' Returns True at the first luminaire with BallastChangesEnabled under any solution from
        ''' GetValidIncludedSolutions, and False when there is none, including when there are no
        ''' solutions. It relies on each child node's Tag holding a Luminaire.
        ''' </summary>
        Public ReadOnly Property BallastChangesEnabledForVisibleSolutions() As Boolean
            Get
                For Each sol As Solution In GetValidIncludedSolutions
                    For i As Integer = 0 To sol.Node.Nodes.Count - 1
                        Dim Lum As Luminaire = CType(sol.Node.Nodes.Item(i).Tag, Luminaire)
                        If Lum.BallastChangesEnabled Then Return True
                    Next
                Next
                Return False
            End Get
        End Property

    End Class

End Class
