' Computes cost and energy totals for a lighting solution by summing figures from the luminaires
' attached to it as child tree nodes. It also defines the luminaire record that holds those
' inputs, copies them and writes them to XML. Each Solution property walks Node.Nodes, casts each
' child's Tag to Luminaire and adds up one per-luminaire figure, so every child node's Tag must
' already hold a Luminaire. The period-based present-worth properties share a NaN sentinel that
' means "use the project's calculation period". Profit, PresentBreakEven and DepreciationTime
' compare this solution against Project.ExsistingSolution.
Imports System.Xml
Imports System.Text

Partial Public Class LCCclass

	Partial Public Class Solution

        'Gui component

        Public ReadOnly Property BallastReplacementCostPerYear() As Double
            Get
                ' Only luminaires with BallastChangesEnabled contribute; with none enabled, or no
                ' child nodes, the result is 0.
                Dim BallastReplacementCost As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    If LuminaireClass.BallastChangesEnabled = True Then
                        ' Me.BallastReplacementCost is the solution's own member, not the local
                        ' accumulator of the same name. Each enabled luminaire adds it divided by
                        ' (lifetime * 10 / operating hours). For example, 50000 lifetime hours and
                        ' 4000 operating hours give 500000 / 4000 = 125, so a cost of 250 adds 2
                        ' per year. Zero operating hours make the divisor infinite and the term 0,
                        ' while a zero lifetime with nonzero hours makes the term infinite.
                        BallastReplacementCost += Me.BallastReplacementCost / (LuminaireClass.BallastLifeTimeWith10Reduction.ValueAsDouble * 10 / LuminaireClass.OperatingHours.ValueAsDouble)
                    End If
                Next
                Return BallastReplacementCost
            End Get
        End Property
    

        ''' <summary>
        ''' Cost of one maintenance round for the whole solution: for each luminaire, its
        ''' per-luminaire maintenance cost times its luminaire count, summed over all luminaires.
        ''' </summary>
        Public ReadOnly Property MaintenanceCostPerMaintenance() As Double
            Get
                Dim MaintenanceCost As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    MaintenanceCost += LuminaireClass.MaintenanceCost.ValueAsDouble * LuminaireClass.NumberOfLuminairesAsValue.ValueAsDouble
                Next
                Return MaintenanceCost
            End Get
        End Property

        Public ReadOnly Property MaintenanceCostPerYear() As Double
            Get
                ' Scales each luminaire's round cost by how many rounds fit in a year. For
                ' example, a cost of 20 and 10 luminaires, with maintenance every 8000 hours and
                ' 4000 operating hours per year, gives 200 / (8000 / 4000) = 100 per year.
                Dim MaintenanceCost As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    'sum all, multibly with MaintenanceCost and divide with the operating hours before maintenance
                    MaintenanceCost += LuminaireClass.MaintenanceCost.ValueAsDouble * LuminaireClass.NumberOfLuminairesAsValue.ValueAsDouble / (LuminaireClass.OperatingHoursBeforeMaintenance.ValueAsDouble / LuminaireClass.OperatingHours.ValueAsDouble)
                Next
                Return MaintenanceCost
            End Get
        End Property

        'Private by all Get Public By EnergyDetailsPage PresentWorth
        Public ReadOnly Property TotalInvestmentCost() As Double
            Get
                ' The investment total does not depend on a period, so TotalPresentCost adds it
                ' unchanged whatever Period it is given.
                Dim InvestmentCost As Double = 0

                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    InvestmentCost += LuminaireClass.TotalInvestmentCost
                Next
                Return InvestmentCost
            End Get
        End Property

        'Private by all Get Public By EnergyDetailsPage PresentWorth
        Public ReadOnly Property TotalPresentParasiticEnergyCost() As Double
            Get
                ' The local Project is read from the parent tree node and hides the Project member
                ' inside this property, so the solution node must sit directly under a node whose
                ' Tag is a Project.
                Dim Project As Project = DirectCast(Node.Parent.Tag, Project)
                Dim TotalEnergyCost As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    ' Parasitic consumption is divided by 1000 before it is priced with the
                    ' project energy cost, the same scaling YearlyUsageCost applies.
                    ' TimeFactorEnergyCost then converts the yearly cost into a present-worth
                    ' figure.
                    TotalEnergyCost += (LuminaireClass.ParasiticEnergyConsumptionPerYear / 1000) * Project.EnergyCost.ValueAsDouble * Project.TimeFactorEnergyCost
                Next
                Return TotalEnergyCost
            End Get
        End Property

        'Private by all except public TotalPresentCost, Ger Public By EnergyDetailsPage PresentWorth
        Public ReadOnly Property TotalPresentLightSourceCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                Dim TotalLightSourceCost As Double = 0
                ' Optional Double parameters need a constant default, so NaN marks "not supplied"
                ' and is replaced by the project's calculation period. The same period is then
                ' passed to every luminaire.
                If Double.IsNaN(Period) Then Period = Project.CalculationPeriod.ValueAsDouble
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    TotalLightSourceCost += LuminaireClass.TotalPresentLightSourceCost(Period)
                Next
                Return TotalLightSourceCost
            End Get
        End Property


        'Private by all except public TotalPresentCost, Get Public By EnergyDetailsPage PresentWorth
        Public ReadOnly Property TotalPresentBallastCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                Dim TotalBallastCost As Double = 0
                ' Same NaN-to-calculation-period substitution as the light source total, so
                ' callers can omit Period or pass a shorter horizon for charts and break-even
                ' searches.
                If Double.IsNaN(Period) Then Period = Project.CalculationPeriod.ValueAsDouble
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    TotalBallastCost += LuminaireClass.TotalPresentBallastCost(Period)
                Next
                Return TotalBallastCost
            End Get
        End Property

        'Private by all except public TotalPresentCost, Get Public By EnergyDetailsPage PresentWorth
        Public ReadOnly Property TotalPresentMaintenanceCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                Dim TotalMaintenanceCost As Double = 0
                ' Same NaN sentinel handling. The per-luminaire present maintenance cost carries
                ' the time value, while MaintenanceCostPerYear above is an undiscounted yearly
                ' figure.
                If Double.IsNaN(Period) Then Period = Project.CalculationPeriod.ValueAsDouble
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    TotalMaintenanceCost += LuminaireClass.TotalPresentMaintenanceCost(Period)
                Next
                Return TotalMaintenanceCost
            End Get
        End Property

        ''' <summary>
        ''' Both flags are passed unchanged to every luminaire, so callers can exclude parasitic or
        ''' cooling energy from the summed yearly consumption.
        ''' </summary>
        Public ReadOnly Property EnergyConsumptionPerYear(Optional ByVal AddParasiticPower As Boolean = True, Optional ByVal AddCoolingEnergy As Boolean = True) As Double
            Get
                Dim EnergyConsumption As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    EnergyConsumption += LuminaireClass.EnergyConsumptionPerYear(AddParasiticPower, AddCoolingEnergy)
                Next
                Return EnergyConsumption
            End Get
        End Property

        'Both sub class and class
        Public ReadOnly Property CoolingEnergyConsumptionPerYear() As Double
            Get
                ' Sum of the luminaires' yearly cooling energy. EnergyConsumptionPerYear already
                ' includes it when its AddCoolingEnergy flag is True.
                Dim CoolingEnergyConsumption As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    CoolingEnergyConsumption += LuminaireClass.CoolingEnergyConsumptionPerYear
                Next
                Return CoolingEnergyConsumption
            End Get
        End Property

        Public ReadOnly Property ParasiticEnergyConsumptionPerYear() As Double
            Get
                ' Sum of the luminaires' yearly parasitic energy, kept separate so pages can show
                ' it apart from the main load.
                Dim ParasiticEnergyConsumption As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    ParasiticEnergyConsumption += LuminaireClass.ParasiticEnergyConsumptionPerYear
                Next
                Return ParasiticEnergyConsumption
            End Get
        End Property

        'Private by all Get Public By EnergyDetailsPage PresentWorth
        Public ReadOnly Property TotalPresentCoolingEnergyCost() As Double
            Get
                ' Present-worth cooling cost summed from each luminaire's
                ' PresentCoolingEnergyCost; it takes no period argument.
                Dim TotalCoolingEnergyCost As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    TotalCoolingEnergyCost += LuminaireClass.PresentCoolingEnergyCost
                Next
                Return TotalCoolingEnergyCost
            End Get
        End Property

        'Enery cost + parasitic energy cost
        'Get Private only from TotalEnergyCost Public from EnergyDetailsPage PresentWorth
        Public ReadOnly Property TotalPresentEnergyCost(ByVal Period As Double) As Double
            Get
                ' This overload takes a required Double, so a call with a Double argument, as in
                ' TotalPresentCost, binds here and not to the Boolean-flag overload below.
                Dim TotalEnergyCost As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    TotalEnergyCost += LuminaireClass.TotalPresentEnergyCost(Period)
                Next
                Return TotalEnergyCost
            End Get
        End Property

        'Private by all, Ger Public by Enery cost + parasitic by EnergyDetailsPage PresentWorth
        'It Adds the cooling energy cost even if it is not included in energy consumtion <EnergyConsumptionPerYear>
        Public ReadOnly Property TotalPresentEnergyCost(Optional ByVal AddParasiticPower As Boolean = True, Optional ByVal AddCoolingEnergy As Boolean = True) As Double
            Get
                ' Called with no arguments, this overload is chosen and both parasitic power and
                ' cooling energy are included for every luminaire.
                Dim TotalEnergyCost As Double = 0
                For i As Integer = 0 To Node.Nodes.Count - 1
                    Dim LuminaireClass As Luminaire = DirectCast(Node.Nodes(i).Tag, Luminaire)
                    TotalEnergyCost += LuminaireClass.TotalPresentEnergyCost(AddParasiticPower, AddCoolingEnergy)
                Next
                Return TotalEnergyCost
            End Get
        End Property

        '!!! Remember to add and subtract the usage cost from the paste function.
        Public ReadOnly Property YearlyUsageCost() As Double
            Get
                ' The yearly energy use is divided by 1000 before it is priced, matching the
                ' parasitic cost scaling. Light source changes, ballast replacement and
                ' maintenance are then added as undiscounted per-year amounts.
                Return EnergyConsumptionPerYear * Project.EnergyCost.ValueAsDouble / 1000 + LightSourceChangeCostPerYear + BallastReplacementCostPerYear + MaintenanceCostPerYear
            End Get
        End Property

        'The TotalPresentLightSourceCost has been replaced with this property which also adds TotalInvestmentCost
        Public ReadOnly Property TotalPresentCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                ' The resolved period is passed to every period-dependent part, so all components
                ' are summed over the same horizon.
                If Double.IsNaN(Period) Then Period = Project.CalculationPeriod.ValueAsDouble
                Return (TotalInvestmentCost + TotalPresentEnergyCost(Period) + TotalPresentLightSourceCost(Period) + TotalPresentBallastCost(Period) + TotalPresentMaintenanceCost(Period))
            End Get
        End Property

        Public ReadOnly Property Profit(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                If Double.IsNaN(Period) Then Period = Project.CalculationPeriod.ValueAsDouble
                ' Without an existing solution there is nothing to compare against, so NaN is
                ' returned. A positive result means the existing solution costs more over the
                ' period than this one.
                If Project.HasExisting = True Then
                    Return Project.ExsistingSolution.TotalPresentCost(Period) - TotalPresentCost(Period)
                Else
                    Return Double.NaN
                End If
            End Get
        End Property

        'Used to show - on the PresentWorthChartDiagram
        Public ReadOnly Property PresentBreakEven() As Double
            Get
                ' NaN is returned when the project has no existing solution and also when this
                ' solution is itself the existing one, since it cannot break even against itself.
                If Project.HasExisting Then
                    If Existing Then Return Double.NaN

                    Dim ExistingSolutionCost As Double
                    Dim NewSolutionCost As Double
                    ' Year is the step width and CurrentYear is the last point where the new
                    ' solution was not yet cheaper. The search steps forward by 2 until the new
                    ' solution is cheaper, then halves the step to narrow the crossing.
                    Dim Year As Double = 2
                    Dim CurrentYear As Double = 0
                    ' Trace with the new solution cheaper from about 3.3 onward: at 2 it is not,
                    ' so CurrentYear becomes 2; at 4 it is, so the step becomes 1; at 3 it is not,
                    ' so CurrentYear becomes 3; at 4 the step becomes 0.5; at 3.5 the step becomes
                    ' 0.25; at 3.25 CurrentYear becomes 3.25; and so on until the step is no more
                    ' than 0.001.
                    Do

                        'Stop if break even is on the 2. period, it is unessasary to find the exact break even year.
                        If CurrentYear > Project.CalculationPeriod.ValueAsDouble Then Return Double.NaN

                        NewSolutionCost = Me.TotalPresentCost(CurrentYear + Year)
                        ExistingSolutionCost = Project.ExsistingSolution.TotalPresentCost(CurrentYear + Year)
                        ' The step is only halved, never reset, after the first cheaper point, so
                        ' the search settles on a single crossing. The loop always ends, because
                        ' each pass either halves Year or advances CurrentYear toward the period
                        ' limit.
                        If NewSolutionCost < ExistingSolutionCost Then
                            Year = Year / 2
                        Else
                            CurrentYear += Year
                        End If
                    Loop While Year > 0.001
                    ' The answer lies within the final step width above the last point where the
                    ' new solution was not cheaper.
                    Return CurrentYear + Year
                Else
                    Return Double.NaN
                End If
            End Get
        End Property

        ''' <summary>
        ''' The result has Samples + 1 entries, indexes 0 through Samples, because a VB array
        ''' declaration gives the upper bound. Each luminaire's array must be at least that long.
        ''' With no luminaires the result is all zeros. The flags choose which cost parts every
        ''' luminaire includes.
        ''' </summary>
        Public ReadOnly Property CostGrowthArray(ByVal Samples As Integer, Optional ByVal AddInvestmentCost As Boolean = True, Optional ByVal AddEnergyCost As Boolean = True, Optional ByVal AddLightSourceCost As Boolean = True, Optional ByVal AddBallastCost As Boolean = True, Optional ByVal AddMaintenanceCost As Boolean = True) As Double()
            Get
                'Get the total growth array.
                Dim TotalCostGrowth(Samples) As Double

                For Each LumNode As TreeNode In Node.Nodes
                    Dim Lum As Luminaire = DirectCast(LumNode.Tag, Luminaire)
                    Dim LumCostGrowth As Double() = Lum.CostGrowthArray(Samples, AddInvestmentCost, AddEnergyCost, AddLightSourceCost, AddBallastCost, AddMaintenanceCost)

                    ' Element-wise sum: entry i of the total is the sum of entry i over all
                    ' luminaires.
                    For i As Integer = 0 To TotalCostGrowth.Length - 1
                        TotalCostGrowth(i) += LumCostGrowth(i)
                    Next
                Next

                Return TotalCostGrowth
            End Get
        End Property


        'Used to show - on the PresentWorthChartDiagram
        Public ReadOnly Property DepreciationTime() As Double
            Get
                ' With 100 samples both curves have 101 points, and point i is read as i / 100 of
                ' the calculation period.
                Dim Samples As Integer = 100
                Dim LumNew As Double() = Me.CostGrowthArray(Samples)
                Dim LumOld As Double() = Project.ExsistingSolution.CostGrowthArray(Samples)
                ' The scan starts at 1 so that the previous point can be compared as well.
                For i As Integer = 1 To LumNew.Length - 1
                    If LumNew(i) < LumOld(i) Then
                        ' A crossing needs the new cost strictly below the old at i and strictly
                        ' above it at i - 1; equality at i - 1 does not count. The midpoint
                        ' between the two samples is returned. For example, with a 20-year period
                        ' and a crossing at i = 37, the result is 36.5 / 100 * 20 = 7.3.
                        If LumNew(i - 1) > LumOld(i - 1) Then Return (i - 0.5) / Samples * Project.CalculationPeriod.ValueAsDouble
                    End If
                Next
                ' NegativeInfinity, not NaN, signals that no crossing was found within the period.
                Return Double.NegativeInfinity
            End Get
        End Property

        ''' <summary>
        ''' Looks only at the values of the page dictionary and uses Object.Equals, so the page type
        ''' key plays no part in the match.
        ''' </summary>
        Public ReadOnly Property ContainsPage(ByVal CheckPage As PageHead) As Boolean
            Get
                For Each Item As KeyValuePair(Of PageHead.PageType, PageHead) In Me.Pages
                    If Object.Equals(Item.Value, CheckPage) Then Return True
                Next
                Return False
            End Get
        End Property

    End Class


    Partial Public Class Luminaire

        'Root component
        Private Root As Root
        'Gui component
        Public Node As TreeNode
        ''' <summary>
        ''' Taken from the grandparent tree node in the constructor and used to build every Value
        ''' and PageHead of this luminaire.
        ''' </summary>
        Private Project As Project

        ''' <summary>
        ''' The Inner fields are reached through properties of the same name without the prefix.
        ''' Paste and SaveXML go through those properties, not the fields.
        ''' </summary>
        Private InnerManufacturer As Value
        Private InnerName As Value
        Private InnerArticleNumber As Value

        ''' <summary>
        ''' Boolean flags start False, so parasitic power and ballast changes are excluded until
        ''' they are turned on. BallastReplacementCostPerYear reads the ballast flag.
        ''' </summary>
        Private InnerLightSourceIncluded As Boolean = False
        ''' <summary>
        ''' Price and MaterialLaberCost are each given a "0" default for only one kind of solution;
        ''' see the constructor.
        ''' </summary>
        Public Price As Value
        Public MaterialLaberCost As Value
        Private InnerNumberOfLuminaires As Value
        Private InnerMountingHeight As Value

        'Value from catalog.
        Public LightSourceName As Value
        ''' <summary>
        ''' Like every cost input here, this is a Value whose Text holds the entered string and
        ''' whose ValueAsDouble is read by the cost formulas.
        ''' </summary>
        Public NumberOfLightSources As Value
        Public TotalLoad As Value
        'Calculated value form the PresentEnergyCost equations (Present light source cost)
        Public LightSourceLifeTime As Value
        Public LightSourcePrice As Value
        Public LightSourceReplacementCost As Value

        ''' <summary>
        ''' Paste copies this flag and SaveXML writes it, so any new flag needs the same handling in
        ''' both.
        ''' </summary>
        Private InnerParasiticPowerEnabled As Boolean = False
        Public ParasiticPower As Value
        Public TimeConnectedToPower As Value

        ''' <summary>
        ''' Solution.BallastReplacementCostPerYear counts this luminaire's ballast cost only when
        ''' the matching property is True.
        ''' </summary>
        Private InnerBallastChangesEnabled As Boolean = False
        Public BallastCost As Value
        Public BallastLifeTimeWith10Reduction As Value  'in hours
        Public BallastReplacementCost As Value

        'Ballast curves made to store ballast curves.
        Public BallastLifeCurve As New Dictionary(Of Double, Double)

        Public ControlEquipmentCost As Value
        'OtherCosts
        Public OtherCosts As Value
        'Value from catalog.
        Public OperatingHours As Value
        Private InnerUsageFactor As Value
        Public MaintenanceCost As Value
        'Value from catalog.
        Public OperatingHoursBeforeMaintenance As Value

        ''' <summary>
        ''' Keyed by page type, so each type can appear once; Dictionary.Add in the constructor
        ''' throws if a type is added twice.
        ''' </summary>
        Public Pages As New Dictionary(Of PageHead.PageType, PageHead)

        ''' <summary>
        ''' The node must already sit in the tree as Project node, then Solution node, then this
        ''' luminaire node, because the constructor casts both the parent's and the grandparent's
        ''' Tag.
        ''' </summary>
        Public Sub New(ByVal SetRoot As Root, ByVal LuminaireNode As TreeNode)
            Root = SetRoot
            Node = LuminaireNode
            ' Tag is set first so that Solution properties can cast this node's Tag back to
            ' Luminaire as soon as the node is in the tree.
            Node.Tag = Me
            Project = DirectCast(Node.Parent.Parent.Tag, Project)
            Dim Solution As Solution = DirectCast(Node.Parent.Tag, Solution)

            'Create all values and set default values
            InnerManufacturer = New Value(Root, Project, Node, False, False, False, 0, True)
            ' All inputs are created before any Text is assigned, because the defaults below and
            ' the MountingHeight and UsageFactor properties write into these objects.
            InnerName = New Value(Root, Project, Node, False, False, False, 0, True)
            InnerArticleNumber = New Value(Root, Project, Node, False, False, False, 0, True)
            InnerMountingHeight = New Value(Root, Project, Node, True, False, True, 0, True)
            Price = New Value(Root, Project, Node, True, False, True, 0, True)
            MaterialLaberCost = New Value(Root, Project, Node, True, False, True, 0, True)
            InnerNumberOfLuminaires = New Value(Root, Project, Node, True, True, True, 0, False)
            LightSourceName = New Value(Root, Project, Node, False, False, False, 0, True)
            NumberOfLightSources = New Value(Root, Project, Node, True, True, True, 0, False)
            TotalLoad = New Value(Root, Project, Node, True, False, True, 0, True)
            LightSourceLifeTime = New Value(Root, Project, Node, True, False, True, 0, False)
            LightSourcePrice = New Value(Root, Project, Node, True, False, True, 0, True)
            LightSourceReplacementCost = New Value(Root, Project, Node, True, False, True, 0, True)
            ParasiticPower = New Value(Root, Project, Node, True, False, True, 0, True)
            TimeConnectedToPower = New Value(Root, Project, Node, True, False, True, 0, False)
            BallastCost = New Value(Root, Project, Node, True, False, True, 0, True)
            BallastLifeTimeWith10Reduction = New Value(Root, Project, Node, True, False, True, 0, False)
            BallastReplacementCost = New Value(Root, Project, Node, True, False, True, 0, True)
            ' Seven points of the ballast curve, with keys rising from 0.2 to 1.8 and values
            ' falling from 0.97 to 0. Keys must stay unique, or Add throws.
            BallastLifeCurve.Add(0.2, 0.97)
            BallastLifeCurve.Add(0.8, 0.93)
            BallastLifeCurve.Add(1, 0.9)
            BallastLifeCurve.Add(1.2, 0.82)
            BallastLifeCurve.Add(1.4, 0.65)
            BallastLifeCurve.Add(1.6, 0.35)
            BallastLifeCurve.Add(1.8, 0)
            ControlEquipmentCost = New Value(Root, Project, Node, True, False, True, 0, True)
            OtherCosts = New Value(Root, Project, Node, True, False, True, 0, True)
            OperatingHours = New Value(Root, Project, Node, True, False, True, 0, False)
            InnerUsageFactor = New Value(Root, Project, Node, True, False, True, 0, True)
            MaintenanceCost = New Value(Root, Project, Node, True, False, True, 0, True)
            OperatingHoursBeforeMaintenance = New Value(Root, Project, Node, True, False, True, 0, False)


            ' The manufacturer is seeded from the node's current text, so a node created with a
            ' label starts with that label as its manufacturer.
            InnerManufacturer.Text = Node.Text
            MountingHeight = ""
            ParasiticPower.Text = "0.5"
            TimeConnectedToPower.Text = "8760"
            ' This default of 50000 is the figure BallastReplacementCostPerYear multiplies by 10.
            BallastLifeTimeWith10Reduction.Text = "50000"
            ControlEquipmentCost.Text = "0"
            OtherCosts.Text = "0"
            UsageFactor = "100"
            ' An existing solution gets a zero price and a new one gets zero material and labour
            ' cost, so only the other field needs input.
            If Solution.Existing Then
                Price.Text = "0"
            Else
                MaterialLaberCost.Text = "0"
            End If

            'Set treenode element to be a Luminaire
            Node.ImageIndex = 3
            ' Both image indexes are set alike, so the icon does not change when the node is
            ' selected.
            Node.SelectedImageIndex = 3
            Node.NodeFont = Root.ProjtreeFontNotExisting
            'Create and add the default pages to the luminaire.
            Me.Pages.Add(PageHead.PageType.PageLuminaireCostDetails, New PageHead(Project, PageHead.PageType.PageLuminaireCostDetails, Me, False))
            ' Each luminaire starts with three pages; SaveXML writes whatever pages this
            ' dictionary holds when it runs.
            Me.Pages.Add(PageHead.PageType.PageLuminaireCostGrowth, New PageHead(Project, PageHead.PageType.PageLuminaireCostGrowth, Me, False))
            Me.Pages.Add(PageHead.PageType.PageLuminaireBallastLossDiagram, New PageHead(Project, PageHead.PageType.PageLuminaireBallastLossDiagram, Me, False))
        End Sub

        ''' <summary>
        ''' Parts are joined only when present: manufacturer "A", name "B" and article "123" give "A
        ''' - B 123", and an empty name gives "A 123".
        ''' </summary>
        Public ReadOnly Property FullName()
            Get
                Dim Temp As String = Manufacturer
                If Name <> "" Then
                    Temp &= " - " & Name
                End If
                If ArticleNumber <> "" Then
                    Temp &= " " & ArticleNumber
                End If
                Return Temp
            End Get
        End Property

        ''' <summary>
        ''' Gives "Manufacturer Name" with a single space, or just the name when the manufacturer is
        ''' empty.
        ''' </summary>
        Public ReadOnly Property GetName()
            Get
                If Manufacturer = "" Then
                    Return Name
                Else
                    Return Manufacturer & " " & Name
                End If
            End Get
        End Property

        ''' <summary>
        ''' Copies every input by text or through its property, so the copy re-parses the same
        ''' strings. Pages, the ballast curve, the tree node and Project are not copied, and the
        ''' function always returns True.
        ''' </summary>
        Public Function Paste(ByVal SourceLum As Luminaire) As Boolean
            Me.Manufacturer = SourceLum.Manufacturer
            Me.Name = SourceLum.Name
            Me.ArticleNumber = SourceLum.ArticleNumber
            Me.LightSourceIncluded = SourceLum.LightSourceIncluded
            Me.Price.Text = SourceLum.Price.Text
            Me.MaterialLaberCost.Text = SourceLum.MaterialLaberCost.Text
            Me.NumberOfLuminairesAsString = SourceLum.NumberOfLuminairesAsString
            Me.MountingHeight = SourceLum.MountingHeight
            Me.LightSourceName.Text = SourceLum.LightSourceName.Text
            Me.NumberOfLightSources.Text = SourceLum.NumberOfLightSources.Text
            Me.TotalLoad.Text = SourceLum.TotalLoad.Text
            Me.LightSourceLifeTime.Text = SourceLum.LightSourceLifeTime.Text
            Me.LightSourcePrice.Text = SourceLum.LightSourcePrice.Text
            Me.LightSourceReplacementCost.Text = SourceLum.LightSourceReplacementCost.Text
            Me.ParasiticPowerEnabled = SourceLum.ParasiticPowerEnabled
            Me.ParasiticPower.Text = SourceLum.ParasiticPower.Text
            Me.TimeConnectedToPower.Text = SourceLum.TimeConnectedToPower.Text
            Me.BallastChangesEnabled = SourceLum.BallastChangesEnabled
            Me.BallastCost.Text = SourceLum.BallastCost.Text
            Me.BallastLifeTimeWith10Reduction.Text = SourceLum.BallastLifeTimeWith10Reduction.Text
            Me.BallastReplacementCost.Text = SourceLum.BallastReplacementCost.Text
            Me.ControlEquipmentCost.Text = SourceLum.ControlEquipmentCost.Text
            Me.OtherCosts.Text = SourceLum.OtherCosts.Text
            Me.OperatingHours.Text = SourceLum.OperatingHours.Text
            Me.UsageFactor = SourceLum.UsageFactor
            Me.MaintenanceCost.Text = SourceLum.MaintenanceCost.Text
            Me.OperatingHoursBeforeMaintenance.Text = SourceLum.OperatingHoursBeforeMaintenance.Text
            Return True
        End Function

        ''' <summary>
        ''' Writes one luminaire element with a child per input, followed by a pages list. Element
        ''' names match the property names, so a reader depends on these exact names.
        ''' </summary>
        Public Function SaveXML(ByVal XML As XmlWriter) As Boolean
            XML.WriteStartElement("luminaire")
            XML.WriteElementString("Manufacturer", Manufacturer)
            XML.WriteElementString("Name", Name)
            XML.WriteElementString("ArticleNumber", ArticleNumber)
            XML.WriteElementString("LightSourceIncluded", LightSourceIncluded.ToString)
            XML.WriteElementString("Price", Price.Text)
            XML.WriteElementString("MaterialLaberCost", MaterialLaberCost.Text)
            XML.WriteElementString("NumberOfLuminaires", NumberOfLuminairesAsString)
            XML.WriteElementString("MountingHeight", MountingHeight)
            XML.WriteElementString("LightSourceName", LightSourceName.Text)
            XML.WriteElementString("NumberOfLightSources", NumberOfLightSources.Text)
            XML.WriteElementString("TotalLoad", TotalLoad.Text)
            XML.WriteElementString("LightSourceLifeTime", LightSourceLifeTime.Text)
            XML.WriteElementString("LightSourcePrice", LightSourcePrice.Text)
            XML.WriteElementString("LightSourceReplacementCost", LightSourceReplacementCost.Text)
            XML.WriteElementString("ParasiticPowerEnabled", ParasiticPowerEnabled.ToString)
            XML.WriteElementString("ParasiticPower", ParasiticPower.Text)
            XML.WriteElementString("TimeConnectedToPower", TimeConnectedToPower.Text)
            XML.WriteElementString("BallastChangesEnabled", BallastChangesEnabled.ToString)
            ' Ballast lifetime is written before ballast cost, unlike the order in Paste; readers
            ' must look up elements by name, not by position.
            XML.WriteElementString("BallastLifeTimeWith10Reduction", BallastLifeTimeWith10Reduction.Text)
            XML.WriteElementString("BallastCost", BallastCost.Text)
            XML.WriteElementString("BallastReplacementCost", BallastReplacementCost.Text)
            XML.WriteElementString("ControlEquipmentCost", ControlEquipmentCost.Text)
            XML.WriteElementString("OtherCosts", OtherCosts.Text)
            XML.WriteElementString("OperatingHours", OperatingHours.Text)
            XML.WriteElementString("UsageFactor", UsageFactor)
            XML.WriteElementString("MaintenanceCost", MaintenanceCost.Text)
            XML.WriteElementString("OperatingHoursBeforeMaintenance", OperatingHoursBeforeMaintenance.Text)

            'Pages
            XML.WriteStartElement("pages")
            ' Only each page's Name and PageNumber are stored; the page type key is not written.
            For Each Page As KeyValuePair(Of PageHead.PageType, PageHead) In Me.Pages
                XML.WriteStartElement("page")
                XML.WriteElementString("Name", Page.Value.Name)
                XML.WriteElementString("PageNumber", Page.Value.PageNumber)
                XML.WriteEndElement()
            Next
            XML.WriteEndElement()

            XML.WriteEndElement()
        End Function

        ''' <summary>
        ''' Writes a complete luminaire file: a comment, a root element with program info and a file
        ''' version, then this luminaire's element.
        ''' </summary>
        Public Function SaveLuminaireFile(ByVal FilePath As String) As Boolean
            'Try to save the file if it fails the folowing code will fail and return an error
            Try
                ' Opening and closing a writer first checks that the path can be created and
                ' written, so a failure shows a translated message and returns False before any
                ' content is written. Creating the writer replaces any existing file at that path.
                Dim XMLtest As New XmlTextWriter(FilePath, Encoding.UTF8)
                XMLtest.Close()
            Catch ex As Exception
                ' The error is shown in a dialog instead of being thrown, so callers learn of it
                ' only through the False return.
                ErrorMessage.ShowDialog(Root.Translate("Could not save file. Try to save in another location."), "", True)
                Return False
            End Try
            'Save file.
            Dim XML As New XmlTextWriter(FilePath, Encoding.UTF8)
            ' The second writer is not inside Try, so an exception raised while writing goes up to
            ' the caller.
            XML.WriteComment("Brisavik Life Cycle Cost calculator XML Luminaire File")
            XML.WriteString(vbCrLf)
            XML.WriteStartElement("root")
            ' Program info and FileVersion come before the luminaire element, so a reader can
            ' check the file version before it parses the luminaire.
            Root.SaveXMLProgramInfo(XML)
            XML.WriteElementString("FileVersion", Root.FileVersionLuminaireFile)
            ' SaveXML writes its own luminaire start and end tags, so the next WriteEndElement
            ' closes root.
            SaveXML(XML)
            XML.WriteEndElement()
            ' Close flushes the content to disk; without it the file would stay incomplete.
            XML.Close()
            Return True
        End Function

    End Class


End Class
