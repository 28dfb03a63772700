' Aggregates lighting-cost data over a TreeNode tree in which a Project node has Solution nodes as
' children and each Solution node has Luminaire nodes as children, with every node's Tag holding
' its object. Project members walk that tree to search for pages, hide the pages of excluded
' solutions, count luminaire types and check light-source inclusion. A Solution binds itself to
' its node when constructed and mirrors its name, existing flag and inclusion into the node's
' text, font and image. It marks the owning project unsaved on each edit, reads and writes its own
' XML element, and sums per-luminaire figures into solution-wide costs and wattages.
Imports System.Xml

Partial Public Class LCCclass


    Partial Public Class Project

        '<------------------------==================-------------------------->
        '<------------------------------Values------------------------------>
        '<------------------------==================-------------------------->
        Public ReadOnly Property UnitEnergyConsumption() As String
            Get
                ' Builds the energy unit by appending "h" to the wattage unit text, so "W" becomes
                ' "Wh".
                Return UnitWattage.Text & "h"
            End Get
        End Property
        Public ReadOnly Property UnitEnergyPrice() As String
            Get
                ' Combines currency and energy units, so a currency text of "EUR" and a wattage
                ' text of "W" give "EUR/kWh".
                Return UnitCurrency.Text & "/k" & UnitWattage.Text & "h"
            End Get
        End Property

        Public ReadOnly Property ContinsPageInWholeProject(ByVal CheckPage As PageHead) As Boolean
            Get
                ' Searches in three stages and returns at the first match: the project's own
                ' pages, then each solution's pages, then the pages of each luminaire under that
                ' solution.
                If ContainsPage(CheckPage) Then Return True

                Dim Solutionnode As TreeNode
                Dim Solution As Solution
                Dim Luminairenode As TreeNode
                Dim Lum As Luminaire
                For Each Solutionnode In Node.Nodes
                    Solution = CType(Solutionnode.Tag, Solution)
                    If Solution.ContainsPage(CheckPage) Then Return True
                    For Each Luminairenode In Solution.Node.Nodes
                        Lum = CType(Luminairenode.Tag, Luminaire)
                        If Lum.ContainsPage(CheckPage) Then Return True
                    Next
                Next

                Return False
            End Get
        End Property

        ''' <summary>
        ''' Only the project's own Pages dictionary is checked here; ContinsPageInWholeProject
        ''' extends the search down the tree.
        ''' </summary>
        Public ReadOnly Property ContainsPage(ByVal CheckPage As PageHead) As Boolean
            Get
                For Each page As KeyValuePair(Of PageHead.PageType, PageHead) In Pages
                    ' Compares with Equals on the stored PageHead, so the result depends on how
                    ' PageHead defines equality.
                    If Equals(page.Value, CheckPage) Then Return True
                Next

                Return False
            End Get
        End Property

        ''' <summary>
        ''' Every page of an excluded solution, and of every luminaire under it, is set invisible.
        ''' Included solutions are left untouched, so pages hidden earlier are not made visible
        ''' again here.
        ''' </summary>
        Public Function HidePagesFromHiddenSolutions() As Boolean
            Dim Solutionnode As TreeNode
            Dim Solution As Solution
            Dim Luminairenode As TreeNode
            Dim Lum As Luminaire
            For Each Solutionnode In Node.Nodes
                Solution = CType(Solutionnode.Tag, Solution)

                ' Included is the flag whose setter also switches the node image between 1 and 2.
                If Not Solution.Included Then
                    For Each page As KeyValuePair(Of PageHead.PageType, PageHead) In Solution.Pages
                        If page.Value.Visible Then
                            page.Value.Visible = False
                        End If
                    Next

                    For Each Luminairenode In Solutionnode.Nodes
                        Lum = CType(Luminairenode.Tag, Luminaire)
                        For Each page As KeyValuePair(Of PageHead.PageType, PageHead) In Lum.Pages
                            If page.Value.Visible Then
                                page.Value.Visible = False
                            End If
                        Next
                    Next
                End If
            Next

        End Function

        ''' <summary>
        ''' Counts luminaire-type child nodes per solution and keeps the largest count among valid
        ''' solutions. Solutions with no luminaires are never valid, and the result is 0 when no
        ''' solution is valid.
        ''' </summary>
        Public ReadOnly Property MaximumNumberOfLuminaireTypesInValidSolutions() As Integer
            Get
                Dim HighestCount As Integer = 0

                Dim tnSolution As TreeNode
                Dim cSolution As Solution
                For Each tnSolution In Node.Nodes
                    cSolution = CType(tnSolution.Tag, Solution)

                    ' Invalid solutions are skipped, so a large invalid solution cannot raise the
                    ' maximum.
                    If cSolution.IsValid = False Then Continue For

                    If tnSolution.Nodes.Count > HighestCount Then HighestCount = tnSolution.Nodes.Count
                Next

                Return HighestCount
            End Get
        End Property

        ''' <summary>
        ''' Returns True or False when every luminaire in every solution agrees on
        ''' LightSourceIncluded, and UseDefault as soon as two differ. With no luminaires at all,
        ''' the initial value True is returned.
        ''' </summary>
        Public ReadOnly Property LightSourceIncludedForAllLuminaires() As TriState
            Get
                Dim tnSolution As TreeNode
                Dim cLuminaire As Luminaire
                Dim tnLuminaire As TreeNode

                Dim FirstLuminaire As Boolean = True
                Dim LightSourceIncluded As Boolean = True

                '------------- "loopar igenom alla TreeNodes" ------------
                For Each tnSolution In Node.Nodes
                    For Each tnLuminaire In tnSolution.Nodes
                        cLuminaire = CType(tnLuminaire.Tag, Luminaire)

                        If FirstLuminaire = True Then 'Den första som funnits
                            ' The first luminaire found sets the reference value that all later
                            ' luminaires are compared against.
                            LightSourceIncluded = cLuminaire.LightSourceIncluded
                            FirstLuminaire = False
                        Else 'En som redan funnits
                            ' Example: if the first luminaire includes its light source and a
                            ' later one does not, the loop stops here with UseDefault.
                            If LightSourceIncluded <> cLuminaire.LightSourceIncluded Then Return TriState.UseDefault
                        End If
                    Next
                Next

                If LightSourceIncluded Then Return TriState.True
                Return TriState.False
            End Get
        End Property


    End Class

    Partial Public Class Solution 'In Project.cls
        ''' <summary>
        ''' Root supplies the tree fonts, the StringToBoolean conversion and Translate to the
        ''' members below.
        ''' </summary>
        Private Root As Root
        ''' <summary>
        ''' The tree node that represents this solution; its child nodes carry the Luminaire objects
        ''' that every aggregate below iterates.
        ''' </summary>
        Public Node As TreeNode
        Private Project As Project 'Reference till roten för att inte leta efter vilket projekt lösningen hör till
        '<------------------------==================-------------------------->
        '<----------------------------Style Attributes----------------------->
        '<------------------------==================-------------------------->
        Private InnerName As String = ""
        Private InnerExisting As Boolean = False
        ''' <summary>
        ''' Defaults to True, matching image index 1, which the constructor sets directly without
        ''' going through the Included setter.
        ''' </summary>
        Private InnerIncluded As Boolean = True
        Private InnerNotes As String = ""

        '<------------------------==================-------------------------->
        '<----------------------------Identification Attributes-------------->
        '<------------------------==================-------------------------->
        Public SolutionID As String = ""


        ''' <summary>
        ''' Holds at most one page per page type; LoadXML only restores page numbers for types
        ''' already present in this dictionary.
        ''' </summary>
        Public Pages As New Dictionary(Of PageHead.PageType, PageHead)

        ''' <summary>
        ''' Requires SolutionNode to be already attached under a project node, because the owning
        ''' Project is read from the parent's Tag.
        ''' </summary>
        Public Sub New(ByVal SetRoot As Root, ByVal SolutionNode As TreeNode)
            Root = SetRoot
            Node = SolutionNode
            ' Storing Me in the Tag is what lets the Project properties and other code cast
            ' solution nodes back to Solution.
            Node.Tag = Me
            Project = CType(Node.Parent.Tag, Project)
            InnerName = Node.Text
            Node.ImageIndex = 1
            Node.SelectedImageIndex = 1
            ' InnerExisting is always False at this point, so a new node always gets the
            ' not-existing font; the Existing setter changes it later.
            If InnerExisting Then
                Node.NodeFont = Root.ProjtreeFontExisting
            Else
                Node.NodeFont = Root.ProjtreeFontNotExisting
            End If

            ' Every solution starts with a summary page and a cost-growth page; loading from XML
            ' then fills in their page numbers.
            Pages.Add(PageHead.PageType.PageSolutionSummary, New PageHead(Project, PageHead.PageType.PageSolutionSummary, Me, False))
            Pages.Add(PageHead.PageType.PageSolutionCostGrowth, New PageHead(Project, PageHead.PageType.PageSolutionCostGrowth, Me, False))


        End Sub

        Public ReadOnly Property GetName()
            Get
                Return InnerName
            End Get
        End Property

        ''' <summary>
        ''' Copies name, inclusion and notes through the property setters, so the node text updates
        ''' and the project is marked unsaved. Existing is not copied, which keeps the
        ''' only-one-existing rule of the Existing setter intact.
        ''' </summary>
        Public Function Paste(ByVal SourceSolution As Solution)
            Name = SourceSolution.Name

            Included = SourceSolution.Included
            Notes = SourceSolution.Notes

            For i As Integer = 0 To SourceSolution.Node.Nodes.Count - 1
                ' Each source luminaire gets a new child node appended after any luminaires this
                ' solution already has, and the new Luminaire then copies the source's data.
                Dim NewLuminaireNode As TreeNode = Node.Nodes.Add(SourceSolution.Node.Nodes(i).Text)
                Dim NewLuminaire As New Luminaire(Root, NewLuminaireNode)
                NewLuminaire.Paste(CType(SourceSolution.Node.Nodes(i).Tag, Luminaire))
            Next
            Return True
        End Function

        ''' <summary>
        ''' Writes the solution as a "solution" element with Name, Existing, Included and Notes
        ''' first, then a "pages" block, then a "luminaires" block. LoadXML reads these back by
        ''' element name.
        ''' </summary>
        Public Function SaveXML(ByVal XML As System.Xml.XmlWriter) As Boolean
            XML.WriteStartElement("solution")

            XML.WriteElementString("Name", Name)
            XML.WriteElementString("Existing", Existing.ToString)
            XML.WriteElementString("Included", Included.ToString)
            XML.WriteElementString("Notes", Notes)

            '-----<ProjectPages>-----

            XML.WriteStartElement("pages")

            ' Only each page's name and page number are stored; LoadXML maps the name back to a
            ' page type through Project.PageNameToPageType.
            For Each page As KeyValuePair(Of PageHead.PageType, PageHead) In Pages
                XML.WriteStartElement("page")
                XML.WriteElementString("Name", page.Value.Name)
                XML.WriteElementString("PageNumber", CStr(page.Value.PageNumber))
                XML.WriteEndElement() 'Sidan
            Next

            XML.WriteEndElement() 'Sidor

            '-----</ProjectPages>-----

            '-----<luminaireTypeData>-----
            'Lumrefs
            XML.WriteStartElement("luminaires")

            'Lamporna bör väl sparas per projekt men lagras i lösningen i programmet…
            Dim LuminaireNode As TreeNode
            Dim Luminaire As Luminaire
            For Each LuminaireNode In Node.Nodes
                Luminaire = CType(LuminaireNode.Tag, Luminaire)
                ' Each luminaire writes its own element inside "luminaires", in tree order.
                Luminaire.SaveXML(XML)
            Next LuminaireNode
            XML.WriteEndElement() '</luminaires>
            '-----</luminaireTypeData>-----

            XML.WriteEndElement() '</solution>
        End Function

        ''' <summary>
        ''' Dispatches on each child element's name. AllValuesLoaded is only ever set to False here,
        ''' so the caller must set it to True beforehand. Message collects a line for each unknown
        ''' element or unmatched page.
        ''' </summary>
        Public Function LoadXML(ByVal XMLSolution As System.Xml.XmlNode, ByRef AllValuesLoaded As Boolean, ByRef Message As String) As Boolean

            For SolutionElementNr As Integer = 0 To XMLSolution.ChildNodes.Count - 1
                Select Case XMLSolution.ChildNodes(SolutionElementNr).Name
                    Case "Name" : Name = XMLSolution.ChildNodes(SolutionElementNr).InnerText
                    ' Goes through the Existing setter, so loading a True value clears the
                    ' existing flag on the other solutions of the same project.
                    Case "Existing" : Existing = Root.StringToBoolean(XMLSolution.ChildNodes(SolutionElementNr).InnerText)
                    Case "Included" : Included = Root.StringToBoolean(XMLSolution.ChildNodes(SolutionElementNr).InnerText)
                    Case "Notes" : Notes = XMLSolution.ChildNodes(SolutionElementNr).InnerText

                    Case "pages"

                        Dim XMLPages As XmlNode = XMLSolution.ChildNodes(SolutionElementNr)

                        For Each XMLPage As XmlNode In XMLPages.ChildNodes
                            ' A page is restored only when its type already exists in Pages.
                            ' Otherwise it is reported using the translated word "page" followed
                            ' by the saved name.
                            If Pages.ContainsKey(Project.PageNameToPageType(XMLPage.Item("Name").InnerText)) Then
                                Dim Page As PageHead = Pages.Item(Project.PageNameToPageType(XMLPage.Item("Name").InnerText))
                                Page.PageNumber = CInt(XMLPage.Item("PageNumber").InnerText)
                            Else
                                AllValuesLoaded = False
                                Message &= ControlChars.NewLine & Root.Translate("page") & ": " & XMLPage.Item("Name").InnerText
                            End If
                        Next

                    Case "luminaires"

                        For Each XMLLuminaire As XmlNode In XMLSolution.ChildNodes.Item(SolutionElementNr).ChildNodes
                            ' Each saved luminaire gets a fresh child node with empty text, which
                            ' the luminaire's own LoadXML is then expected to fill.
                            Dim NewLuminaireNode As TreeNode = Node.Nodes.Add("")
                            Dim NewLuminaire As New Luminaire(Root, NewLuminaireNode)
                            NewLuminaire.LoadXML(XMLLuminaire, AllValuesLoaded, Message)
                        Next

                    Case Else : AllValuesLoaded = False
                        ' Unknown elements are reported as parent name and child name joined by
                        ' "/", for example "solution/Colour".
                        Message &= ControlChars.NewLine & XMLSolution.Name & "/" & XMLSolution.ChildNodes(SolutionElementNr).Name
                End Select
            Next SolutionElementNr

            Return AllValuesLoaded

        End Function

        ''' <summary>
        ''' Renaming also updates the tree node's text and marks the project unsaved.
        ''' </summary>
        Public Property Name() As String
            Get
                Return InnerName
            End Get
            Set(ByVal Value As String)
                InnerName = Value
                Node.Text = InnerName
                Project.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' Setting True first sets Existing False on every solution of the project, including this
        ''' one, and then sets this one True. At most one solution per project is therefore marked
        ''' existing, and it is drawn with the existing font.
        ''' </summary>
        Public Property Existing() As Boolean
            Get
                Return InnerExisting
            End Get
            Set(ByVal Value As Boolean)
                If Value Then
                    For i As Integer = 0 To Project.Node.Nodes.Count - 1
                        Dim tempsolution As Solution = CType(Project.Node.Nodes.Item(i).Tag, Solution)
                        tempsolution.Existing = False
                    Next
                End If
                InnerExisting = Value
                If Value Then
                    Node.NodeFont = Root.ProjtreeFontExisting
                Else
                    Node.NodeFont = Root.ProjtreeFontNotExisting
                End If
                Project.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' Image index 1 marks an included solution and 2 an excluded one;
        ''' HidePagesFromHiddenSolutions acts on the excluded ones.
        ''' </summary>
        Public Property Included() As Boolean
            Get
                Return InnerIncluded
            End Get
            Set(ByVal Value As Boolean)
                InnerIncluded = Value
                If Value Then
                    Node.ImageIndex = 1
                    Node.SelectedImageIndex = 1
                Else
                    Node.ImageIndex = 2
                    Node.SelectedImageIndex = 2
                End If

                Project.Saved = False
            End Set
        End Property

        Public Property Notes() As String
            Get
                Return InnerNotes
            End Get
            Set(ByVal Value As String)
                InnerNotes = Value
                Project.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' A solution is valid only if it has at least one luminaire and every luminaire reports
        ''' IsValid.
        ''' </summary>
        Public ReadOnly Property IsValid()
            Get

                If Node.Nodes.Count = 0 Then Return False
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    Dim TempLuminaire As Luminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    If Not TempLuminaire.IsValid Then Return False
                Next
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Sums the light sources per luminaire times the luminaire count for each type; for
        ''' example, 2 sources across 10 luminaires gives 20. The running total is held as an
        ''' Integer.
        ''' </summary>
        Public ReadOnly Property NumberOfLightSources() As Integer
            Get
                Dim Compiled_Number As Integer = 0
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    Compiled_Number += tempLuminaire.NumberOfLightSources.ValueAsDouble * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                Next
                Return Compiled_Number
            End Get
        End Property

        ''' <summary>
        ''' Sums unit price times luminaire count; for example, a price of 500 across 4 luminaires
        ''' gives 2000.
        ''' </summary>
        Public ReadOnly Property LuminaireCost() As Double
            Get
                Dim ComplidedCost As Double = 0
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    ComplidedCost += tempLuminaire.Price.ValueAsDouble * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                Next
                Return ComplidedCost
            End Get
        End Property

        ''' <summary>
        ''' Adds OtherCosts and ControlEquipmentCost once per luminaire type, without multiplying by
        ''' the number of luminaires.
        ''' </summary>
        Public ReadOnly Property InstallationCost() As Double
            Get
                Dim ComplidedCost As Double = 0
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    ComplidedCost += tempLuminaire.OtherCosts.ValueAsDouble + tempLuminaire.ControlEquipmentCost.ValueAsDouble
                Next
                Return ComplidedCost
            End Get
        End Property

        ''' <summary>
        ''' Multiplies the per-luminaire material and labour cost by the number of luminaires of
        ''' each type.
        ''' </summary>
        Public ReadOnly Property MaterialAndLabourCost() As Double
            Get
                Dim ComplidedCost As Double = 0
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    ComplidedCost += tempLuminaire.MaterialLaberCost.ValueAsDouble * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                Next
                Return ComplidedCost
            End Get
        End Property

        Public ReadOnly Property LightSourceCost() As Double
            Get
                Dim ComplidedCost As Double = 0
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    ' Uses each luminaire's own TotalLightSourceCost as it stands, with no count
                    ' factor applied here.
                    ComplidedCost = ComplidedCost + tempLuminaire.TotalLightSourceCost
                Next
                Return ComplidedCost
            End Get
        End Property

        ''' <summary>
        ''' Sums the total load times the count; for example, 36 W across 10 luminaires gives 360 W.
        ''' </summary>
        Public ReadOnly Property InstalledWattage() As Double
            Get
                Dim ComplidedWattage As Double = 0.0F
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    ComplidedWattage += tempLuminaire.TotalLoad.ValueAsDouble * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                Next
                Return ComplidedWattage
            End Get
        End Property

        Public ReadOnly Property ParasiticWattage() As Double
            Get
                Dim CompiledWattage As Double = 0.0F
                Dim tempLuminaire As Luminaire
                For i As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(i).Tag, Luminaire)
                    ' Parasitic power counts only for luminaires where it is enabled; the others
                    ' add nothing.
                    If tempLuminaire.ParasiticPowerEnabled Then
                        CompiledWattage += tempLuminaire.ParasiticPower.ValueAsDouble * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                    End If
                Next
                Return CompiledWattage
            End Get
        End Property

        Public ReadOnly Property UsageWattage() As Double
            Get
                Dim CompiledWattage As Double = 0.0F
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    ' UsageFactor is treated as a percentage; for example, 40 W × 75 / 100 × 10
                    ' luminaires gives 300 W.
                    CompiledWattage += (tempLuminaire.TotalLoad.ValueAsDouble * tempLuminaire.UsageFactorAsValue.ValueAsDouble / 100) * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                Next
                Return CompiledWattage
            End Get
        End Property

        Public ReadOnly Property Volume() As Double
            Get
                ' When the project's fixed height is enabled, volume is room area times that
                ' height, and the luminaires are ignored.
                If Project.WattagePerVolumeHeightEnabled Then
                    Return Project.RoomArea.ValueAsDouble * Project.WattagePerVolumeHeight.ValueAsDouble
                Else
                    Dim CompiledHeight As Double = 0
                    ' The total count is read once before the loop and used as the divisor for a
                    ' count-weighted mean mounting height.
                    Dim NumberOfLuminaires As Integer = Me.NumberOfLuminaires
                    For Each LuminaireNode As TreeNode In Node.Nodes
                        Dim Luminaire As Luminaire = CType(LuminaireNode.Tag, Luminaire)
                        ' Luminaires without a positive height add nothing to the mean but still
                        ' count in the divisor. Example: 6 luminaires at 3 m and 4 at 5 m give
                        ' 3×6/10 + 5×4/10 = 3.8 m, and a 50 m² room then gives 190.
                        If Luminaire.MountingHeightAsValue.ValueAsDouble > 0 Then
                            CompiledHeight += Luminaire.MountingHeightAsValue.ValueAsDouble * Luminaire.NumberOfLuminairesAsValue.ValueAsDouble / NumberOfLuminaires
                        End If
                    Next
                    Return Project.RoomArea.ValueAsDouble * CompiledHeight
                End If
            End Get
        End Property

        Public ReadOnly Property NumberOfLuminaires() As Integer
            Get
                Dim CompiledNumber As Integer = 0
                Dim tempLuminaire As Luminaire
                For Each luminaireNode As TreeNode In Node.Nodes
                    tempLuminaire = CType(luminaireNode.Tag, Luminaire)
                    ' Luminaire counts are held as doubles and summed into an Integer result.
                    CompiledNumber += tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                Next
                Return CompiledNumber
            End Get
        End Property

        Public ReadOnly Property LightSourceChangeCost() As Double
            Get
                Dim ComplidedCost As Double = 0.0F
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    ' Each change costs the light-source price plus the replacement cost, for
                    ' every source in every luminaire; for example, (20 + 10) × 2 sources × 10
                    ' luminaires gives 600.
                    ComplidedCost += (tempLuminaire.LightSourcePrice.ValueAsDouble + tempLuminaire.LightSourceReplacementCost.ValueAsDouble) * tempLuminaire.NumberOfLightSources.ValueAsDouble * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                Next
                Return ComplidedCost
            End Get
        End Property

        Public ReadOnly Property LightSourceChangeCostPerYear() As Double
            Get
                Dim ComplidedCost As Double = 0.0F
                Dim tempLuminaire As Luminaire
                For tempnr As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(tempnr).Tag, Luminaire)
                    ' Divides the same change cost by the light-source lifetime over the operating
                    ' hours. For example, 12000 h / 4000 h = 3, so a change cost of 600 becomes
                    ' 200.
                    ComplidedCost += ((tempLuminaire.LightSourcePrice.ValueAsDouble + tempLuminaire.LightSourceReplacementCost.ValueAsDouble) * tempLuminaire.NumberOfLightSources.ValueAsDouble * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble) / (tempLuminaire.LightSourceLifeTime.ValueAsDouble / tempLuminaire.OperatingHours.ValueAsDouble)
                Next
                Return ComplidedCost
            End Get
        End Property

        Public ReadOnly Property BallastReplacementCost() As Double
            Get
                Dim ComplidedCost As Double = 0.0F
                Dim tempLuminaire As Luminaire
                For i As Integer = 0 To Node.Nodes.Count - 1
                    tempLuminaire = CType(Node.Nodes(i).Tag, Luminaire)
                    ' Only luminaires with ballast changes enabled contribute; each adds ballast
                    ' cost plus replacement cost times the luminaire count, with no light-source
                    ' factor.
                    If tempLuminaire.BallastChangesEnabled Then
                        ComplidedCost += (tempLuminaire.BallastCost.ValueAsDouble + tempLuminaire.BallastReplacementCost.ValueAsDouble) * tempLuminaire.NumberOfLuminairesAsValue.ValueAsDouble
                    End If
                Next
                Return ComplidedCost
            End Get
        End Property

    End Class
End Class
