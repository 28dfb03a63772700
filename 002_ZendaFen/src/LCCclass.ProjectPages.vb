' Loads a project's settings from its XML node and answers questions about the solutions and
' report pages in the project's tree. OpenXML copies each known child element into the matching
' project field and rebuilds solutions as new child tree nodes under Node. Unknown elements are
' collected in a flag and message shared with the caller. The other members walk that same tree:
' the Tag of each child of Node is read as a Solution, and the Tag of each child of a solution's
' Node is read as a Luminaire. Pages sit in Pages dictionaries at project, solution and luminaire
' level.
Option Strict Off
Option Explicit On
Imports ZendaFen.LCCclass.PageHead
Imports System.Drawing.Imaging

Partial Public Class LCCclass

    Partial Public Class Project


#Region " Properties Set By User "


        ''' <summary>
        ''' Reads one child element at a time and picks the field by element name. AllValuesLoaded
        ''' is only ever set to False here, so the caller must pass it in as True; the result is
        ''' that same flag. Message gains one line, each starting with a newline, for every element
        ''' or page that could not be placed, so a file with two unknown elements returns False and
        ''' a two-line message.
        ''' </summary>
        Public Function OpenXML(ByVal ProjectNode As Xml.XmlNode, ByRef AllValuesLoaded As Boolean, ByRef Message As String) As Boolean

            For i As Integer = 0 To ProjectNode.ChildNodes.Count - 1

                ' The element name selects the field below, so renaming an element in the file
                ' format needs a matching Case here.
                Dim FileName As String = ProjectNode.ChildNodes(i).Name

                Select Case FileName

                    ' The version element is accepted but ignored, which keeps it from being
                    ' reported as unknown by Case Else.
                    Case "FileVersion"
                        '*** Do nothing ***

                    Case "ProjectName"
                        ProjectName = ProjectNode.ChildNodes(i).InnerText

                    Case "CreationDate"
                        CreationDate.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "AnnualInterest"
                        AnnualInterest.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "Inflation"
                        Inflation.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "CalculationPeriod"
                        CalculationPeriod.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "EnergyCost"
                        EnergyCost.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "EnergyPriceInflationEnabled"
                        ' The raw text is passed to Root's default member, and its result is
                        ' stored in the flag.
                        EnergyPriceInflationEnabled = Root(ProjectNode.ChildNodes(i).InnerText)

                    Case "EnergyPriceInflation"
                        EnergyPriceInflation = ProjectNode.ChildNodes(i).InnerText

                    Case "Co2Factor"
                        Co2Factor.Text = ProjectNode.ChildNodes(i).InnerText


                    Case "CoolingEnergyEnabled"
                        ' Only the exact text "True" enables cooling; "true", "1" or an empty
                        ' element all leave it False.
                        CoolingEnergyEnabled = (ProjectNode.ChildNodes(i).InnerText = "True")

                    Case "CoolingCoolingSystemUsageFactor"
                        CoolingCoolingSystemUsageFactor.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "CoolingEfficiency"
                        CoolingEfficiency.Text = ProjectNode.ChildNodes(i).InnerText


                    Case "WattagePerAreaEnabled"
                        WattagePerAreaEnabled = Root(ProjectNode.ChildNodes(i).InnerText)

                    Case "RoomArea"
                        RoomArea.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "WattagePerVolumeEnabled"
                        WattagePerVolumeEnabled = Root(ProjectNode.ChildNodes(i).InnerText)

                    Case "WattagePerVolumeHeightEnabled"
                        WattagePerVolumeHeightEnabled = Root(ProjectNode.ChildNodes(i).InnerText)

                    Case "WattagePerVolumeHeight"
                        WattagePerVolumeHeight.Text = ProjectNode.ChildNodes(i).InnerText


                    Case "OurReferenceName"
                        OurReferenceName.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "OurReferenceTelephone"
                        OurReferenceTelephone.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "OurReferenceFax"
                        OurReferenceFax.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "OurReferenceEmail"
                        OurReferenceEmail.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "OurReferenceCompany1"
                        OurReferenceCompany1.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "OurReferenceCompany2"
                        OurReferenceCompany2.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "OurReferenceAddress1"
                        OurReferenceAddress1.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "OurReferenceAddress2"
                        OurReferenceAddress2.Text = ProjectNode.ChildNodes(i).InnerText


                    Case "OurLogo"
                        Dim strBase64image As String = ProjectNode.ChildNodes(i).InnerText
                        ' Decodes the Base64 text into raw logo bytes; text that is not valid
                        ' Base64 makes Convert.FromBase64String throw, which ends the whole load.
                        OurLogoBuffer = Convert.FromBase64String(strBase64image)


                    Case "YourReferenceName"
                        YourReferenceName.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "YourReferenceTelephone"
                        YourReferenceTelephone.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "YourReferenceFax"
                        YourReferenceFax.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "YourReferenceEmail"
                        YourReferenceEmail.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "YourReferenceCompany1"
                        YourReferenceCompany1.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "YourReferenceCompany2"
                        YourReferenceCompany2.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "YourReferenceAddress1"
                        YourReferenceAddress1.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "YourReferenceAddress2"
                        YourReferenceAddress2.Text = ProjectNode.ChildNodes(i).InnerText


                    Case "YourLogo"
                        Dim strBase64image As String = ProjectNode.ChildNodes(i).InnerText
                        YourLogoBuffer = Convert.FromBase64String(strBase64image)

                    Case "Notes"
                        Notes.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "UnitWattage"
                        UnitWattage.Text = ProjectNode.ChildNodes(i).InnerText

                    Case "UnitCurrency"
                        UnitCurrency.Text = ProjectNode.ChildNodes(i).InnerText


                    Case "pages"
                        ' Each page element needs Name and PageNumber children. The Name text is
                        ' passed to this Project's default member to get the key into Pages, and
                        ' only the number of a page that already exists is updated.
                        Dim Pgs As Xml.XmlNode = ProjectNode.ChildNodes(i)
                        For Each page As Xml.XmlNode In Pgs.ChildNodes
                            If Pages.ContainsKey(Me(page("Name").InnerText)) Then
                                Dim pg As PageHead = Pages(Me(page("Name").InnerText))
                                pg.PageNumber = CInt(page("PageNumber").InnerText)
                            Else
                                ' A page name with no matching entry does not stop the load; it is
                                ' reported under the translated word "page".
                                AllValuesLoaded = False
                                Message &= ControlChars.NewLine & Root.Translate("page") & ": " & page("Name").InnerText
                            End If
                        Next

                    Case "solutions"
                        For Each node As Xml.XmlNode In ProjectNode.ChildNodes(i).ChildNodes
                            ' Each solution element gets a fresh empty tree node under this
                            ' project's Node, and the Solution then loads itself from the element.
                            ' It shares the same flag and message, so problems in nested solutions
                            ' are reported to the same caller.
                            Dim s As New Solution(Root, Me.Node.Nodes.Add(""))
                            s.LoadXML(node, AllValuesLoaded, Message)

                        Next

                    Case Else
                        ' Any element name not handled above marks the load as incomplete, and its
                        ' name is appended so the caller can list it.
                        AllValuesLoaded = False
                        Message &= ControlChars.NewLine & FileName

                End Select

            Next

            ' For this ProgramCompany value, cooling and wattage-per-area features are switched
            ' off after loading. The user is told once when either was on in the file.
            If Root.ProgramCompany = ProgramCompanies.GartetorNO Then
                If CoolingEnergyEnabled = True Or WattagePerAreaEnabled = True Then

                    ' The message is translated first and only then is "<" turned into a line
                    ' break, so the translated text must keep the "<" marker.
                    MessageBox.Show(Root.Translate("The file you are about to open is created in another edition of the program.<To get access to all functions you can download Brisavik Life Cycle Cost calculator from www.brisavik.com.").Replace("<", ControlChars.NewLine), Root.ProgramTitleShort, MessageBoxButtons.OK)
                    CoolingEnergyEnabled = False
                    WattagePerAreaEnabled = False

                End If

            End If

            Return AllValuesLoaded

        End Function

#End Region

        ''' <summary>
        ''' Only the first solution marked Existing is examined. The result is True if that solution
        ''' is valid and False otherwise, even when a later Existing solution is valid. With no
        ''' Existing solution the result is False.
        ''' </summary>
        Public ReadOnly Property HasExisting() As Boolean
            Get
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim s As Solution = Node.Nodes(i).Tag
                    If s.Existing = True Then
                        If s.IsValid Then
                            Return True
                        Else
                            Return False
                        End If
                    End If
                Next

                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns the Tag of the first child node whose Solution is marked Existing, or Nothing
        ''' when none is.
        ''' </summary>
        Public ReadOnly Property ExsistingSolution() As Solution
            Get
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim s As Solution = Node.Nodes(i).Tag
                    If s.Existing Then
                        Return Node.Nodes(i).Tag
                    End If
                Next

                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Collects every valid solution in tree order, whether or not it is included.
        ''' </summary>
        Public ReadOnly Property GetValidSolutions() As ArrayList
            Get

                Dim List As New ArrayList
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim s As Solution = Node.Nodes(i).Tag
                    If s.IsValid Then List.Add(s)

                Next

                Return List

            End Get
        End Property

        Public ReadOnly Property GetValidIncludedSolutions() As ArrayList
            Get

                ' A solution is listed only when it is both valid and included. VB's And evaluates
                ' both properties for every node.
                Dim List As New ArrayList
                For Each Nd As TreeNode In Node.Nodes
                    Dim s As Solution = Nd.Tag
                    If s.IsValid And s.Included Then List.Add(s)

                Next

                Return List

            End Get
        End Property

        ''' <summary>
        ''' True as soon as any included solution is not valid. Solutions that are not included are
        ''' ignored even when invalid, and an empty tree gives False.
        ''' </summary>
        Public ReadOnly Property ContainsInvalidVisibleSolutions() As Boolean
            Get
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim s As Solution = Node.Nodes(i).Tag
                    If s.Included = True Then
                        If s.IsValid = False Then
                            Return True
                        End If
                    End If

                Next

                Return False
            End Get
        End Property

        ''' <summary>
        ''' Flattens every page in the project: first the project's own pages, then for each
        ''' solution its pages followed by the pages of each of its luminaires. With ShouldBeVisible
        ''' True, only pages whose Visible is set are kept; otherwise hidden pages are returned too.
        ''' </summary>
        Public ReadOnly Property GetPages(Optional ByVal ShouldBeVisible As Boolean = False) As ArrayList
            Get

                Dim List As New ArrayList

                '---------------------- Get all proj pages ------------------------------
                For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In Pages
                    If ShouldBeVisible Then
                        If pg.Value.Visible Then List.Add(pg.Value)
                    Else
                        List.Add(pg.Value)
                    End If
                Next

                '---------------------- Get all soluton and luminaire pages ------------------------------
                For i As Integer = 0 To Node.Nodes.Count - 1

                    Dim sol As Solution = Node.Nodes(i).Tag

                    '---------------------- get all solution pages ------------------------------
                    For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In sol.Pages

                        If ShouldBeVisible Then
                            If pg.Value.Visible Then List.Add(pg.Value)

                        Else
                            List.Add(pg.Value)

                        End If
                    Next

                    '---------------------- loop through all luminaires ------------------------------
                    For j As Integer = 0 To sol.Node.Nodes.Count - 1

                        Dim p As Luminaire = sol.Node.Nodes(j).Tag

                        '---------------------- get all luminaire pages ------------------------------
                        For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In p.Pages

                            If ShouldBeVisible Then
                                If pg.Value.Visible Then List.Add(pg.Value)

                            Else
                                List.Add(pg.Value)

                            End If
                        Next

                        '------------------------------------------------------------
                    Next

                Next

                Return List

            End Get
        End Property

        ''' <summary>
        ''' Builds detached tree nodes for navigation. The project pages form a flat list, each
        ''' included and valid solution becomes a parent node, and each luminaire sits below its
        ''' solution with its own page nodes.
        ''' </summary>
        Public ReadOnly Property GetPagesTreeNodes() As ArrayList
            Get
                Dim List As New ArrayList

                '---------------------- Get all proj pages ------------------------------
                For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In Pages

                    ' When the pay-off page may be shown, every project page is listed; otherwise
                    ' the pay-off page is left out, and so is the wattage comparison page for this
                    ' ProgramCompany value.
                    If Root.PayOffPageVisible Then
                        List.Add(pg.Value.CreateTreeNode)

                    Else
                        If Root.ProgramCompany = ProgramCompanies.GartetorNO Then
                            If pg.Value.Type = PageHead.PageType.PageWattagePerAreaAndVolumeComparison Then
                                'skip this page
                                Continue For
                            End If
                        End If
                        If pg.Value.Type <> PageHead.PageType.PagePayOffCalculation Then
                            List.Add(pg.Value.CreateTreeNode)
                        End If

                    End If

                Next

                '---------------------- Get all soluton and luminaire pages ------------------------------
                For i As Integer = 0 To Node.Nodes.Count - 1


                    Dim SolTn As TreeNode
                    Dim sol As Solution = Node.Nodes(i).Tag

                    ' Solutions that are excluded or invalid get no node at all, so their pages
                    ' and luminaires are absent from the tree.
                    If sol.Included And sol.IsValid Then
                        SolTn = New TreeNode(sol.GetName)

                        Dim LastNode As Boolean = False
                        ' When a solution has exactly one luminaire, that luminaire's node is
                        ' expanded as well, so its pages show without a click.
                        If sol.Node.Nodes.Count = 1 Then LastNode = True

                        ' Image index 3 marks a solution node and 4 marks a luminaire node, in the
                        ' image list of whatever TreeView receives these nodes.
                        SolTn.ImageIndex = 3
                        SolTn.SelectedImageIndex = 3

                        SolTn.Expand()

                        List.Add(SolTn)

                        '---------------------- get all solution pages ------------------------------
                        For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In sol.Pages
                            SolTn.Nodes.Add(pg.Value.CreateTreeNode)
                        Next

                        '---------------------- loop through all luminaires ------------------------------
                        For j As Integer = 0 To sol.Node.Nodes.Count - 1

                            Dim Lum As Luminaire = sol.Node.Nodes(j).Tag
                            Dim LumTn As TreeNode = SolTn.Nodes.Add(Lum.GetName)

                            LumTn.ImageIndex = 4
                            LumTn.SelectedImageIndex = 4

                            If LastNode Then LumTn.Expand()

                            '---------------------- get all luminaire pages ------------------------------
                            For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In Lum.Pages
                                LumTn.Nodes.Add(pg.Value.CreateTreeNode)
                            Next

                            '------------------------------------------------------------------------------
                        Next


                    End If

                Next

                Return List

            End Get
        End Property

        ''' <summary>
        ''' Pages are fetched with the opposite filter. Setting True walks all pages, since
        ''' GetPages(False) returns hidden ones too. Setting False walks only pages that are already
        ''' visible, which is all it needs to hide everything.
        ''' </summary>
        Public Function SetVisibleStateForAllPages(ByVal SetToState As Boolean) As Boolean

            For Each page As PageHead In GetPages(Not SetToState)

                ' When showing all pages, the pay-off page is shown only if Root allows it;
                ' otherwise it is forced hidden.
                If page.Type = PageHead.PageType.PagePayOffCalculation And SetToState = True Then
                    If Root.PayOffPageVisible = True Then
                        page.Visible = SetToState
                    Else
                        page.Visible = False
                    End If
                Else
                    page.Visible = SetToState
                End If

            Next

            Exit Function
        End Function

        ''' <summary>
        ''' Sets Visible by page type at every level. Each type found in PageStates applies to every
        ''' page of that type, so one entry changes the same page on every solution or luminaire.
        ''' Page types missing from PageStates keep their current state.
        ''' </summary>
        Public Function SetVisibleStateForPages(ByVal PageStates As Dictionary(Of PageHead.PageType, Boolean)) As Boolean

            Dim objList As ArrayList = Root.Project.VisiblePages

            Dim AllPages As ArrayList = GetPagesTreeNodes

            '---------------------- Get all proj pages ------------------------------
            For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In Pages

                If PageStates.ContainsKey(pg.Key) Then pg.Value.Visible = PageStates(pg.Key)

            Next

            '---------------------- Get all soluton and luminaire pages ------------------------------
            For i As Integer = 0 To Node.Nodes.Count - 1

                Dim sol As Solution = Node.Nodes(i).Tag

                '---------------------- get all solution pages ------------------------------
                For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In sol.Pages
                    If PageStates.ContainsKey(pg.Key) Then pg.Value.Visible = PageStates(pg.Key)
                Next

                '---------------------- loop through all luminaires ------------------------------
                For j As Integer = 0 To sol.Node.Nodes.Count - 1

                    Dim Lum As Luminaire = sol.Node.Nodes(j).Tag

                    '---------------------- get all luminaire pages ------------------------------
                    For Each pg As KeyValuePair(Of PageHead.PageType, PageHead) In Lum.Pages
                        If PageStates.ContainsKey(pg.Key) Then pg.Value.Visible = PageStates(pg.Key)
                    Next

                Next

            Next


            Exit Function
        End Function

        ''' <summary>
        ''' Adds one new node per page in VisiblePages to the end of the given TreeView, without
        ''' clearing the nodes already there.
        ''' </summary>
        Public Function GetVisiblePageNodes(ByVal TreeView As TreeView, Optional ByVal SetImageIndexTo As Integer = -1) As Boolean

            Dim ShouldChangeImageIndex As Boolean = True
            ' A value of -1 means no override, so each node keeps the image indices set by
            ' CreateTreeNode.
            If SetImageIndexTo = -1 Then ShouldChangeImageIndex = False

            For Each td As PageHead In VisiblePages
                Dim tn As TreeNode = td.CreateTreeNode

                If ShouldChangeImageIndex Then
                    tn.ImageIndex = SetImageIndexTo
                    tn.SelectedImageIndex = SetImageIndexTo
                End If

                TreeView.Nodes.Add(tn)
            Next

            Exit Function
        End Function

    End Class

End Class
