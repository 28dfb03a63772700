' Builds a tree of report page types that can be chosen for output, mirroring the project's own
' tree held by Root. The constructor first fills the ID-to-label table, then calls AddPageType for
' each page, which relies on that table, so the order matters. Project-level pages sit at the top,
' per-solution pages sit under one Solutions node, and per-child pages sit under each solution's
' Luminaires node.
Imports LJVcls

Public Class Output
    Public Root As LCCclass.Root
    Public AvaliablePages As New TreeNode
    ''' <summary>
    ''' Lookups of an ID that was never added throw KeyNotFoundException, and adding the same ID
    ''' twice throws too.
    ''' </summary>
    Private TranslateID As New Dictionary(Of String, String)
    Public Sub New(ByVal SetRoot As LCCclass.Root)

        Root = SetRoot

        TranslateID.Add("PageTitle", "Title")
        TranslateID.Add("PageProjectNotes", "Project notes")
        TranslateID.Add("PageLuminaireSolutionCostComparison", "Luminaire solution cost comparison")
        TranslateID.Add("PagePayOffCalculation", "Pay-Off calculation")
        TranslateID.Add("PageCO2EmmisionDiagram", "CO2 emmision diagram")

        TranslateID.Add("PageSolutions", "Solutions")
        TranslateID.Add("PageSolutionSummary", "Solutions summary")
        TranslateID.Add("PageSolutionNotes", "Solution notes")
        TranslateID.Add("PageLuminaires", "Luminaires")

        TranslateID.Add("PageLuminaireSolutionCosts", "Luminaire solution costs")
        TranslateID.Add("PagePresentValueCalculation", "Present value calculation")

        AddPageType(AvaliablePages, "PageTitle", Root.Project)
        AddPageType(AvaliablePages, "PageProjectNotes", Root.Project)
        AddPageType(AvaliablePages, "PageLuminaireSolutionCostComparison", Root.Project)
        AddPageType(AvaliablePages, "PagePayOffCalculation", Root.Project)
        AddPageType(AvaliablePages, "PageCO2EmmisionDiagram", Root.Project)


        ' Every solution's pages go under this single node, so two solutions give it six children
        ' with repeated names.
        Dim SolutionPageTypeNode As TreeNode = AddPageType(AvaliablePages, "PageSolutions", Root.Project)

        For i As Integer = 0 To Root.Project.Node.Nodes.Count - 1

            AddPageType(SolutionPageTypeNode, "PageSolutionSummary", Root.Project.Node.Nodes(i).Tag)
            AddPageType(SolutionPageTypeNode, "PageSolutionNotes", Root.Project.Node.Nodes(i).Tag)
            Dim LuminairesNode As TreeNode = AddPageType(SolutionPageTypeNode, "PageLuminaires", Root.Project.Node.Nodes(i).Tag)

            ' Each child of a solution adds two pages under that solution's own Luminaires node,
            ' so three children give six nodes there.
            For p As Integer = 0 To Root.Project.Node.Nodes(i).Nodes.Count - 1
                AddPageType(LuminairesNode, "PageLuminaireSolutionCosts", Root.Project.Node.Nodes(i).Nodes(p).Tag)
                AddPageType(LuminairesNode, "PagePresentValueCalculation", Root.Project.Node.Nodes(i).Nodes(p).Tag)
            Next

        Next


        End Sub

    Private Function AddPageType(ByVal ParrentNode As TreeNode, ByVal PageTypeID As String, ByVal AssignObject As Object) As TreeNode

        ' The visible text is translated, while Name keeps the raw ID so the page type can be
        ' identified regardless of language.
        Dim TypeNode As New TreeNode(Root.Translate(TranslateID(PageTypeID)))
        TypeNode.Name = PageTypeID
        ParrentNode.Nodes.Add(TypeNode)

        Return TypeNode

    End Function

End Class
