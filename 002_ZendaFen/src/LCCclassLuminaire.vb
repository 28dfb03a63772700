Partial Public Class LCCclass

    ''' <summary>Represents a luminaire</summary>
    Partial Public Class Luminaire

        ' This should be linked back to the project, because we sometimes need to access it's root object.

        ''' <summary>The total investment cost</summary>
        ''' <remarks>TotalInvestmentCost = NumberOfLuminaires * (Price + LightSourcePrice * NumberOfLightSources + MaterialLaberCost) + ControlEquipmentCost + OtherCosts</remarks>
        Public ReadOnly Property TotalInvestmentCost() As Double
            Get
                ' Control equipment and other costs are added once, not per luminaire. When
                ' LightSourceIncluded is set, the light source price is left out. Example: price
                ' 100, labour 20, 2 sources at 5 and 10 luminaires, control 50, other 30 gives
                ' (100 + 2 * 5 + 20) * 10 + 50 + 30 = 1380.
                If LightSourceIncluded Then Return (Price.ValueAsDouble + MaterialLaberCost.ValueAsDouble) * NumberOfLuminairesAsValue.ValueAsDouble + ControlEquipmentCost.ValueAsDouble + OtherCosts.ValueAsDouble
                Return (Price.ValueAsDouble + LightSourcePrice.ValueAsDouble * NumberOfLightSources.ValueAsDouble + MaterialLaberCost.ValueAsDouble) * NumberOfLuminairesAsValue.ValueAsDouble + ControlEquipmentCost.ValueAsDouble + OtherCosts.ValueAsDouble
            End Get
        End Property
        ''' <summary>Present energy cost coefficient. [monetary value in a period to energy price and timefactor]</summary>
        Public ReadOnly Property TotalPresentEnergyCost(ByVal Period As Double) As Double
            Get
                ' TotalPresentEnergyCost = (energy consumption each year * times the energy cost) * timefactor for 1-10 years.
                Return (EnergyConsumptionPerYear / 1000) * Project.EnergyCost.ValueAsDouble * Project.TimeFactorEnergyCost(Period)
            End Get
        End Property
        ''' <summary>Present energy cost coefficient. [monetary value in a period to energy price and timefactor]</summary>
        ''' <remarks>TotalPresentEnergyCost = EnergyConsumptionPerYear * EnergyCost * TimeFactor</remarks>
        Public ReadOnly Property TotalPresentEnergyCost(Optional ByVal AddParasiticPower As Boolean = True, Optional ByVal AddCoolingEnergy As Boolean = True) As Double
            Get
                ' TotalPresentEnergyCost = (energy consumption each year * times the energy cost) * timefactor for 1-10 years.
                Return (EnergyConsumptionPerYear(AddParasiticPower, AddCoolingEnergy) / 1000) * Project.EnergyCost.ValueAsDouble * Project.TimeFactorEnergyCost(Project.CalculationPeriod.ValueAsDouble)
            End Get
        End Property
        ''' <summary>The energy consumption every year (except the first)</summary>
        ''' <remarks>EnergyConsumption = TotalLoad * InnerUsageFactor * OperatingHours * NumberOfLuminaires [+ ParasiticEnergy] [+ CoolingEnergy]</remarks>
        Public ReadOnly Property EnergyConsumptionPerYear(Optional ByVal AddParasiticPower As Boolean = True, Optional ByVal AddCoolingEnergy As Boolean = True) As Double
            Get
                ' InnerUsageFactor is a percentage. With load in W and hours per year the result
                ' is in Wh: 58 W * 80 / 100 * 4000 h * 10 luminaires = 1,856,000 Wh.
                Dim Returner As Double = TotalLoad.ValueAsDouble * InnerUsageFactor.ValueAsDouble / 100 * OperatingHours.ValueAsDouble * NumberOfLuminairesAsValue.ValueAsDouble
                If AddParasiticPower Then Returner += ParasiticEnergyConsumptionPerYear
                If AddCoolingEnergy Then Returner += CoolingEnergyConsumptionPerYear
                Return Returner
            End Get
        End Property
        ''' <summary>The cooling energy consumption every year (except the first)</summary>
        ''' <remarks>CoolingEnergyConsumption = EnergyConsumption * CoolingConsumptionFactor</remarks>
        Public ReadOnly Property CoolingEnergyConsumptionPerYear() As Double
            Get
                ' False is passed for cooling because EnergyConsumptionPerYear calls back into
                ' this property when cooling is added, so True here would recurse without end.
                ' Parasitic energy is part of the base. Example: 1,856,000 Wh with usage factor 50
                ' and efficiency 2.5 gives 1,856,000 * 50 / 100 / 2.5 = 371,200 Wh. An efficiency
                ' of zero yields infinity or NaN, not an exception, since this is Double division.
                If Project.CoolingEnergyEnabled Then Return EnergyConsumptionPerYear(True, False) * Project.CoolingCoolingSystemUsageFactor.ValueAsDouble / 100 / Project.CoolingEfficiency.ValueAsDouble
                Return 0 ' no cooling energy
            End Get
        End Property
        ''' <summary>The present cooling energy cost, including timefactor</summary>
        ''' <remarks>PresentCoolingEnergyCost = (CoolingEnergyConsumption / 1000) * EnergyCost * TimeFactor</remarks>
        Public ReadOnly Property PresentCoolingEnergyCost() As Double
            Get
                ' Cooling is already part of TotalPresentEnergyCost with its default arguments, so
                ' adding both counts it twice.
                Return (CoolingEnergyConsumptionPerYear / 1000) * Project.EnergyCost.ValueAsDouble * Project.TimeFactorEnergyCost(Project.CalculationPeriod.ValueAsDouble)
            End Get
        End Property
        ''' <summary>The parasitic energy consumption every year (except the first)</summary>
        ''' <remarks>ParasiticEnergyConsumption = ParasiticPower * (TimeConnectedToPower - OperatingHours) * NumberOfLuminaires</remarks>
        Public ReadOnly Property ParasiticEnergyConsumptionPerYear() As Double
            Get
                ' Standby hours are connected time minus operating hours. Example: 0.5 W * (8760 -
                ' 4000) h * 10 luminaires = 23,800 Wh.
                If ParasiticPowerEnabled Then Return ParasiticPower.ValueAsDouble * (TimeConnectedToPower.ValueAsDouble - OperatingHours.ValueAsDouble) * NumberOfLuminairesAsValue.ValueAsDouble
                Return 0
            End Get
        End Property
        ''' <summary>Total present light source cost</summary>
        ''' <param name="Period">The stop time</param>
        ''' <returns>The present light source cost - NumberOfLightSources * LightSourceCost * CalculationPeriod</returns>
        ''' <remarks>TotalLightSourceCost = LightSourcePrice * NumberOfLightSources * NumberOfLuminaires * present factor, given Period, else CalculationPeriod</remarks>
        Public ReadOnly Property TotalPresentLightSourceCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                ' Each change costs the price plus the replacement cost per source. NaN passes
                ' through and selects the project calculation period.
                Return (LightSourcePrice.ValueAsDouble + LightSourceReplacementCost.ValueAsDouble) * NumberOfLightSources.ValueAsDouble * NumberOfLuminairesAsValue.ValueAsDouble * PresentLigtSourceFactor(Period)
            End Get
        End Property
        ''' <summary>The total cost for all light sources in all luminaires</summary>
        Public ReadOnly Property LightSourceReplacementCostPerChange() As Double
            Get
                ' This is the same product as TotalPresentLightSourceCost without the present
                ' factor, i.e. the nominal cost of one full change.
                Return (LightSourcePrice.ValueAsDouble + LightSourceReplacementCost.ValueAsDouble) * NumberOfLightSources.ValueAsDouble * NumberOfLuminairesAsValue.ValueAsDouble
            End Get
        End Property
        ''' <summary>Present factor for the cycle of light source replacements</summary>
        ''' <param name="CalculationPeriod">The stop time</param>
        Public ReadOnly Property PresentLigtSourceFactor(Optional ByVal CalculationPeriod As Double = Double.NaN) As Double
            Get
                ' This is the interval in years between replacements: hours of life over hours run
                ' per year.
                Dim _ReplaceTime As Double = LightSourceLifeTime.ValueAsDouble / OperatingHours.ValueAsDouble
                Dim _Times As Integer
                ' NaN stands for "not given", since an Optional parameter needs a constant
                ' default. It must be tested with IsNaN because NaN never compares equal.
                If Double.IsNaN(CalculationPeriod) Then CalculationPeriod = Project.CalculationPeriod.ValueAsDouble
                ' When the period is an exact multiple of the interval, the change that would fall
                ' at the very end is not counted. Example: a lifetime of 12000 h at 4000 h/y gives
                ' 3 years, so a 15 year period counts 4 changes and a 16 year period counts 5.
                If CalculationPeriod Mod _ReplaceTime = 0 Then
                    _Times = CInt(Math.Floor(CalculationPeriod / _ReplaceTime - 1))
                Else
                    _Times = CInt(Math.Floor(CalculationPeriod / _ReplaceTime))
                End If
                Return PresentFactor(_ReplaceTime, _Times)
            End Get
        End Property
        ''' <summary>Total present maintenance cost, including present factor</summary>
        ''' <param name="Period">The stop time</param>
        ''' <returns>Present maintenance cost</returns>
        ''' <remarks>TotalMaintenanceCost = MaintenanceCost * NumberOfLuminaires * presentfactor given Period, else CalculationPeriod</remarks>
        Public ReadOnly Property TotalPresentMaintenanceCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                Return MaintenanceCost.ValueAsDouble * NumberOfLuminairesAsValue.ValueAsDouble * PresentMaintenanceFactor(Period)
            End Get
        End Property
        ''' <summary>Present factor for the cycle of maintenance of the lamp</summary>
        ''' <param name="CalculationPeriod">The time to calculate to</param>
        ''' <returns>The present factor for the cycle of maintenance of the lamp</returns>
        Public ReadOnly Property PresentMaintenanceFactor(Optional ByVal CalculationPeriod As Double = Double.NaN) As Double
            Get
                ' The same rule applies as for the light source factor: the interval is in years,
                ' and when the period is an exact multiple the change at the end is dropped.
                Dim _ReplaceTime As Double = OperatingHoursBeforeMaintenance.ValueAsDouble / OperatingHours.ValueAsDouble
                Dim _Times As Integer
                If Double.IsNaN(CalculationPeriod) Then CalculationPeriod = Project.CalculationPeriod.ValueAsDouble
                If CalculationPeriod Mod _ReplaceTime = 0 Then
                    _Times = CInt(Math.Floor(CalculationPeriod / _ReplaceTime - 1))
                Else
                    _Times = CInt(Math.Floor(CalculationPeriod / _ReplaceTime))
                End If
                Return PresentFactor(_ReplaceTime, _Times)
            End Get
        End Property
        ''' <summary>Total present life cycle cost</summary>
        Public ReadOnly Property TotalPresentCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                ' Investment cost is added as it stands, and only the other terms depend on
                ' Period. The energy term uses the default flags, so parasitic and cooling energy
                ' are included.
                Return TotalInvestmentCost + TotalPresentEnergyCost(Period) + TotalPresentLightSourceCost(Period) + _
                    TotalPresentBallastCost(Period) + TotalPresentMaintenanceCost(Period)
            End Get
        End Property
        ''' <summary>Return the present cost grawth array of all contained factors</summary>
        Public ReadOnly Property CostGrowthArray(ByVal Samples As Integer, Optional ByVal AddInvestmentCost As Boolean = True, Optional ByVal AddEnergyCost As Boolean = True, Optional ByVal AddLightSourceCost As Boolean = True, Optional ByVal AddBallastCost As Boolean = True, Optional ByVal AddMaintenanceCost As Boolean = True) As Double()
            Get
                ' An upper bound of Samples gives Samples + 1 entries, with index 0 at time zero.
                ' The step divides the period by the number of steps, Samples, so Samples = 100
                ' over 20 years gives steps of 20 / 100 years.
                Dim Returner() As Double = New Double(Samples) {}
                ' Calculate the time points
                Dim TimePerStep As Double = Project.CalculationPeriod.ValueAsDouble / (Returner.Length - 1)
                Dim NextTime As Double
                ' Initialize variables
                Dim InflationFactor As Double = Project.Inflation.ValueAsDouble / 100 + 1
                ' The percent becomes a growth factor, e.g. 3 becomes 1.03. Energy follows its own
                ' inflation rate, while the other costs follow Project.Inflation.
                Dim EnergyInflationFactor As Double = Project.GetEnergyPriceInflation / 100 + 1
                Returner(0) = 0
                Dim OneTimeInvestmentCost As Double = 0
                Dim EnergyCost As Double = 0
                Dim LightSourceCost As Double = 0
                Dim LightSourceTimeFactor As Integer = 0
                Dim ChangeAfterTime As Double = LightSourceLifeTime.ValueAsDouble / OperatingHours.ValueAsDouble
                Dim BallastCostAtOneTime As Double = 0
                Dim BallastCostDistribution() As Double = New Double(Samples) {}
                Dim MaintenanceCostAtOneTime As Double = 0
                Dim MaintenanceTimeFactor As Integer = 0
                Dim MaintenanceAfterTime As Double = OperatingHoursBeforeMaintenance.ValueAsDouble / OperatingHours.ValueAsDouble
                ' See what paramteres we are suposed to process
                If AddInvestmentCost Then
                    OneTimeInvestmentCost = TotalInvestmentCost
                    Returner(0) = OneTimeInvestmentCost
                End If
                If AddEnergyCost Then
                    ' The omitted first argument takes its default True, so parasitic and cooling
                    ' energy are both included. Dividing by 1000 turns Wh into kWh. This yearly
                    ' cost is scaled by the step length in years inside the loop.
                    EnergyCost = EnergyConsumptionPerYear(, True) * Project.EnergyCost.ValueAsDouble / 1000
                End If
                If AddLightSourceCost Then
                    LightSourceCost = LightSourceReplacementCostPerChange
                End If
                If AddBallastCost Then
                    If BallastChangesEnabled Then
                        BallastCostAtOneTime = (BallastCost.ValueAsDouble + BallastReplacementCost.ValueAsDouble) * NumberOfLuminairesAsValue.ValueAsDouble
                        ' The distribution stays all zeros unless the cost is positive, so the
                        ' per-step ballast term then adds nothing. The returned array is indexed
                        ' up to Samples and must hold at least Samples + 1 entries.
                        If BallastCostAtOneTime > 0 Then BallastCostDistribution = BallastChangeFactorArray(Samples, 1, 0, False)
                    Else
                        BallastCostAtOneTime = 0
                    End If
                End If
                If AddMaintenanceCost Then
                    MaintenanceCostAtOneTime = MaintenanceCost.ValueAsDouble * NumberOfLuminairesAsValue.ValueAsDouble
                End If
                ' Processing loop
                For i As Integer = 1 To Returner.Length - 1
                    Dim CurrentCost As Double = 0
                    ' Apply the inflation when a new year starts
                    If Math.Floor(NextTime) <> Math.Floor(NextTime + TimePerStep) Then
                        EnergyCost = EnergyCost * EnergyInflationFactor
                        LightSourceCost = LightSourceCost * InflationFactor
                        BallastCostAtOneTime = BallastCostAtOneTime * InflationFactor
                        MaintenanceCostAtOneTime = MaintenanceCostAtOneTime * InflationFactor
                    End If
                    ' Add energy cost
                    CurrentCost += EnergyCost * TimePerStep
                    ' Add light source cost
                    If NextTime > ChangeAfterTime * (LightSourceTimeFactor + 1) Then
                        LightSourceTimeFactor = LightSourceTimeFactor + 1
                        CurrentCost += LightSourceCost
                    End If
                    ' Add ballast cost
                    CurrentCost += BallastCostDistribution(i) * BallastCostAtOneTime
                    ' Add maintenance cost
                    If NextTime > MaintenanceAfterTime * (MaintenanceTimeFactor + 1) Then
                        MaintenanceTimeFactor += 1
                        CurrentCost += MaintenanceCostAtOneTime
                    End If
                    ' NextTime is advanced only after the checks, so every check in the loop uses
                    ' the start of the step.
                    NextTime = NextTime + TimePerStep
                    ' Add present cost to the returned array
                    Returner(i) = Returner(i - 1) + CurrentCost
                Next
                Return Returner
            End Get
        End Property

        ''' <summary>Tells if any page contiains the current page head</summary>
        ''' <param name="CheckPage">The page head to search for</param>
        ''' <returns>True if any page equals the checkpage, else False</returns>
        Public ReadOnly Property ContainsPage(ByVal CheckPage As PageHead) As Boolean
            Get
                ' This searches values, not keys, with Object.Equals, which accepts Nothing on
                ' either side.
                For Each _pair As KeyValuePair(Of PageHead.PageType, PageHead) In Pages
                    If Object.Equals(_pair.Value, CheckPage) Then Return True
                Next
                Return False
            End Get
        End Property
    End Class

    ''' <summary>Repesents a page head</summary>
    Public Class PageHead

        Private Root As Root
        ' This should be linked back to the project, because we sometimes need to access it's root object.
        Private Project As Project

        ''' <summary>
        ''' Order matters here. Root is read from Project, and Name derives from Type, so both must
        ''' be set before use. Setting Visible always marks the project unsaved, so creating any
        ''' page does too, even a hidden one.
        ''' </summary>
        Public Sub New(ByVal SetProject As Project, ByVal SetType As PageType, ByVal SetContent As Object, Optional ByVal SetVisible As Boolean = True)
            ' Initiate values
            Project = SetProject
            Root = Project.Root
            Type = SetType
            ' Init the page in the project
            If Not Project.PageTypes.ContainsKey(Name) Then Project.PageTypes.Add(Name, Type)
            Content = SetContent
            Visible = SetVisible
            ' End of Sub
        End Sub

        Public Enum PageType As Byte
            PageError = 0
            PageTitle = 1
            PageLuminaireSolutionCostComparison = 2
            PageLuminaireCostDetails = 3
            PageLifeCycleCostDiagrams = 4
            PageWattagePerAreaAndVolumeComparison = 5
            PagePayOffCalculation = 6
            PageSolutionSummary = 7
            PageSolutionCostGrowth = 8
            PageLuminaireCostGrowth = 9
            PageCostGrowthComparison = 10
            PageCO2EmmitionDiagrams = 11
            PageLuminaireBallastLossDiagram = 12
            PageProjectDetails = 13
            PageNotesSolutionsTypeA = 14
        End Enum

        Public Type As PageType
        Public InvalidMessage As String
        Public Content As Object

        ''' <summary>Indicates wether it's visible or not</summary>
        Public Property Visible() As Boolean
            Get
                ' Visibility is not stored on the page. It is membership in Project.VisiblePages.
                Return Project.VisiblePages.Contains(Me)
            End Get
            Set(ByVal Value As Boolean)
                ' First of all handle adding the page
                If Value Then
                    ' Add the page to the visible pages list, even if no ordering is set
                    If Project.VisiblePages.Contains(Me) = False Then Project.VisiblePages.Add(Me)
                Else
                    ' Remove this page from the list of visible pages, even if no ordering is set
                    Project.VisiblePages.Remove(Me)
                End If
                ' Flag the project as unsaved
                Project.Saved = False
            End Set
        End Property

        ''' <summary>Gets or sets order of the page according to the structure tree</summary>
        Public Property PageNumber() As Integer
            Get
                For i As Integer = 0 To Project.VisiblePages.Count - 1
                    If Project.VisiblePages(i).Equals(Me) Then
                        Return i + 1
                    End If
                Next
                ' Nothing in an Integer property is 0, so 0 means the page is not visible. Page
                ' numbers are 1-based.
                Return Nothing
            End Get
            Set(ByVal Value As Integer)
                ' On the off chance that you switch places with the last page / vice versa
                Dim _VisiblePages As ArrayList = Project.VisiblePages
                ' Remove this page from the list of visible pages
                Project.VisiblePages.Remove(Me)
                ' Add the page again to the visible pages list according to the set page number
                If Value = 0 Or Value > Project.VisiblePages.Count Then
                    ' Count is taken after removal. A value of 0 leaves the page hidden, and
                    ' anything beyond the end appends it. Example: with 5 visible pages including
                    ' this one, 5 or 9 makes it last, while 2 inserts it at index 1.
                    If Value > 0 Then Project.VisiblePages.Add(Me)
                Else
                    ' A negative value reaches Insert and throws, because ArrayList rejects
                    ' negative indexes.
                    Project.VisiblePages.Insert(Value - 1, Me)
                End If
                ' Project unsaved
                Project.Saved = False
                ' End of Sub
            End Set
        End Property

        ''' <summary>Tells wether the page is within reasonable limits</summary>
        Public ReadOnly Property IsValid() As Boolean
            Get
                ' InvalidMessage is written only on failure, so a True result leaves any earlier
                ' message in place. Reading this property can therefore change state.
                Dim _IncludedWidth As Integer
                Select Case Type
                    Case PageType.PageLuminaireSolutionCostComparison
                        _IncludedWidth = Root.PrinterPaperRect.Width
                        ' The slash is floating division. Width 827 over 5 solutions is 165.4,
                        ' which is below 170 and invalid here, yet passes the 140 limit of the
                        ' diagram page. With no solutions the quotient is infinity and the page
                        ' passes.
                        If _IncludedWidth / Project.GetValidIncludedSolutions.Count < 170 Then
                            InvalidMessage = Root.Translate("There are too many solutions to output on this size of the page. Please hide some solutions or select another page size from the Page setup.")
                            Return False
                        End If
                    Case PageType.PagePayOffCalculation
                        If Project.HasExisting = False Then
                            InvalidMessage = Root.Translate("To make a Pay-Off calculation you must set one luminaire solution to be an existing solution.")
                            Return False
                        End If
                    Case PageType.PageLifeCycleCostDiagrams
                        _IncludedWidth = Root.PrinterPaperRect.Width
                        If _IncludedWidth / Project.GetValidIncludedSolutions.Count < 140 Then
                            InvalidMessage = Root.Translate("There are too many solutions to output on this size of the page. Please hide some solutions or select another page size from the Page setup.")
                            Return False
                        End If
                    Case PageType.PageWattagePerAreaAndVolumeComparison
                        If Project.WattagePerAreaEnabled = False Then
                            InvalidMessage = Root.Translate("You must enable Wattage per area in your project.")
                            Return False
                        End If
                    Case PageType.PageCO2EmmitionDiagrams
                        _IncludedWidth = Root.PrinterPaperRect.Width
                        If _IncludedWidth / Project.GetValidIncludedSolutions.Count < 170 Then
                            InvalidMessage = Root.Translate("There are too many solutions to output on this size of the page. Please hide some solutions or select another page size from the Page setup.")
                            Return False
                        End If
                    Case PageType.PageLuminaireBallastLossDiagram
                        ' Content must be a Luminaire for this type, or DirectCast throws
                        ' InvalidCastException. The same holds for the cost details, cost growth
                        ' and ballast loss cases of Text.
                        If DirectCast(Content, Luminaire).BallastChangesEnabled = False Then
                            InvalidMessage = Root.Translate("Ballast replacements are not enabled for this luminaire type.")
                            Return False
                        End If
                End Select
                Return True
            End Get
        End Property

        Public ReadOnly Property Text() As String
            Get
                Select Case Type
                    Case PageType.PageTitle : Return Project.Root.Translate("Title") & " - " & Project.ProjectName
                    Case PageType.PageLuminaireSolutionCostComparison : Return Project.Root.Translate("Luminaire solution cost comparison")
                    Case PageType.PageWattagePerAreaAndVolumeComparison : Return Project.Root.Translate("Wattage per area and volume")
                    Case PageType.PageLuminaireCostDetails : Return Project.Root.Translate("Luminaire cost details") & " - " & DirectCast(Content, Luminaire).GetAnyName
                    Case PageType.PageLifeCycleCostDiagrams : Return Project.Root.Translate("Life cycle cost diagrams")
                    Case PageType.PageCO2EmmitionDiagrams : Return Project.Root.Translate("CO2 emission diagram")
                    Case PageType.PagePayOffCalculation : Return Project.Root.Translate("Pay-Off calculation")
                    Case PageType.PageSolutionSummary : Return Project.Root.Translate("Luminaire solution summary") & " - " & DirectCast(Content, Solution).Name
                    Case PageType.PageSolutionCostGrowth : Return Root.Translate("Solution cost growth") & " - " & DirectCast(Content, Solution).Name
                    Case PageType.PageLuminaireCostGrowth : Return Root.Translate("Luminaire cost growth") & " - " & DirectCast(Content, Luminaire).GetAnyName
                    Case PageType.PageCostGrowthComparison : Return Root.Translate("Cost growth comparison")
                    Case PageType.PageLuminaireBallastLossDiagram : Return Root.Translate("Ballast loss diagram") & " - " & DirectCast(Content, Luminaire).GetAnyName
                End Select
                Return "Unnamed"
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                ' Unlike Text, these strings are not translated. The constructor uses them as keys
                ' in Project.PageTypes, so each must stay distinct. PageError falls through to
                ' "Unnamed".
                Select Case Type
                    Case PageType.PageTitle : Return "PageTitle"
                    Case PageType.PageLuminaireSolutionCostComparison : Return "PageLuminaireSolutionCostComparison"
                    Case PageType.PageWattagePerAreaAndVolumeComparison : Return "PageWattagePerAreaAndVolumeComparison"
                    Case PageType.PageLuminaireCostDetails : Return "PageLuminaireCostDetails"
                    Case PageType.PageLifeCycleCostDiagrams : Return "PageLifeCycleCostDiagrams"
                    Case PageType.PageCO2EmmitionDiagrams : Return "PageCO2EmmitionDiagrams"
                    Case PageType.PagePayOffCalculation : Return "PagePayOffCalculation"
                    Case PageType.PageSolutionSummary : Return "PageSolutionSummary"
                    Case PageType.PageSolutionCostGrowth : Return "PageSolutionCostGrowth"
                    Case PageType.PageLuminaireCostGrowth : Return "PageLuminaireCostGrowth"
                    Case PageType.PageCostGrowthComparison : Return "PageCostGrowthComparison"
                    Case PageType.PageLuminaireBallastLossDiagram : Return "PageLuminaireBallastLossDiagram"
                End Select
                Return "Unnamed"
            End Get
        End Property

        ''' <summary>Creates a tree node from the page head</summary>
        Public ReadOnly Property CreateTreeNode() As TreeNode
            Get
                Dim _Node As New Windows.Forms.TreeNode(Text)
                _Node.Name = "Page"
                _Node.Tag = Me
                If Visible Then
                    ' Image 1 marks a visible page and image 2 a hidden one. The IsValid check
                    ' below may set InvalidMessage.
                    _Node.ImageIndex = 1
                    _Node.SelectedImageIndex = 1
                Else
                    _Node.ImageIndex = 2
                    _Node.SelectedImageIndex = 2
                End If
                If IsValid Then
                    _Node.BackColor = Project.Root.ColorValid
                Else
                    _Node.BackColor = Project.Root.ColorInvalid
                End If
                Return _Node
            End Get
        End Property

    End Class
    ''' <summary>List of companies</summary>
    Public Enum ProgramCompanies As Byte
        Indoor = 0
        Retail = 1
        GartetorNO = 2
        Bellelio = 3
        Brisavik = Indoor
        Gartetor = GartetorNO
        Thorn = 4
        Fentalia = 5
        Instalation = 6
    End Enum

End Class
