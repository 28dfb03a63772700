' Luminaire members load a luminaire from a project XML element, expose its descriptive fields and
' cost inputs, and derive validity and life-cycle cost figures from them. The descriptive setters
' rebuild the tree node caption through NodeName. The two enable switches recolour the node from
' IsValid and mark the project unsaved. Ballast figures start from BallastSurvivorFactor, which
' interpolates BallastLifeCurve. The change counters and present-value factors step through the
' calculation period and recurse into each replacement generation, and each change is discounted
' with PresentFactor from the project's inflation and interest.
Imports System.Xml
Partial Public Class LCCclass

    Partial Public Class Luminaire


        ''' <summary>
        ''' Reads each child element of XMLLuminaire by name and routes its text into the matching
        ''' property, so validation and caption updates happen in the setters. AllValuesLoaded is
        ''' only set to False here, never to True, so the caller must pass True in; the return value
        ''' is that flag. Each element that cannot be placed appends one line to Message, so Message
        ''' collects every rejected entry of the call.
        ''' </summary>
        Public Function LoadXML(ByVal XMLLuminaire As XmlNode, _
                               ByRef AllValuesLoaded As Boolean, _
                               ByRef Message As String) As Boolean
            Dim i As Integer
            Dim j As XmlNode
            Dim k As XmlNode
            Dim PageHead As PageHead

            For i = 0 To XMLLuminaire.ChildNodes.Count - 1
                Select Case XMLLuminaire.ChildNodes(i).Name
                    Case "Manufacturer" : Me.Manufacturer = XMLLuminaire.ChildNodes(i).InnerText
                    Case "Name" : Me.Name = XMLLuminaire.ChildNodes(i).InnerText
                    Case "ArticleNumber" : Me.ArticleNumber = XMLLuminaire.ChildNodes(i).InnerText
                    ' Only the exact text "True" turns the flag on; "true", "1" or an empty
                    ' element give False.
                    Case "LightSourceIncluded" : Me.LightSourceIncluded = (XMLLuminaire.ChildNodes(i).InnerText = "True")
                    Case "Price" : Me.Price.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "MaterialLaberCost" : Me.MaterialLaberCost.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "NumberOfLuminaires" : Me.NumberOfLuminairesAsString = XMLLuminaire.ChildNodes(i).InnerText
                    Case "MountingHeight" : Me.MountingHeight = XMLLuminaire.ChildNodes(i).InnerText
                    Case "LightSourceName" : Me.LightSourceName.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "NumberOfLightSources" : Me.NumberOfLightSources.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "TotalLoad" : Me.TotalLoad.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "LightSourceLifeTime" : Me.LightSourceLifeTime.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "LightSourcePrice" : Me.LightSourcePrice.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "LightSourceReplacementCost" : Me.LightSourceReplacementCost.Text = XMLLuminaire.ChildNodes(i).InnerText
                    ' Going through the ParasiticPowerEnabled setter recolours the node from
                    ' IsValid using only the fields read so far and marks the project unsaved, so
                    ' the node colour after loading depends on element order.
                    Case "ParasiticPowerEnabled" : If XMLLuminaire.ChildNodes(i).InnerText = "True" Then Me.ParasiticPowerEnabled = True Else Me.ParasiticPowerEnabled = False
                    Case "ParasiticPower" : Me.ParasiticPower.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "TimeConnectedToPower" : Me.TimeConnectedToPower.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "BallastChangesEnabled" : If XMLLuminaire.ChildNodes(i).InnerText = "True" Then Me.BallastChangesEnabled = True Else Me.BallastChangesEnabled = False
                    Case "BallastLifeTimeWith10Reduction" : Me.BallastLifeTimeWith10Reduction.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "BallastCost" : Me.BallastCost.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "BallastReplacementCost" : Me.BallastReplacementCost.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "ControlEquipmentCost" : Me.ControlEquipmentCost.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "OtherCosts" : Me.OtherCosts.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "OperatingHours" : Me.OperatingHours.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "UsageFactor" : Me.UsageFactor = XMLLuminaire.ChildNodes(i).InnerText
                    Case "MaintenanceCost" : Me.MaintenanceCost.Text = XMLLuminaire.ChildNodes(i).InnerText
                    Case "OperatingHoursBeforeMaintenance" : Me.OperatingHoursBeforeMaintenance.Text = XMLLuminaire.ChildNodes(i).InnerText
                    ' Each child of the pages element must hold Name and PageNumber elements; the
                    ' Name text is passed through Project to form the key looked up in Pages.
                    Case "pages"
                        j = XMLLuminaire.ChildNodes(i)
                        For Each k In j.ChildNodes
                            If Me.Pages.ContainsKey(Project(k("Name").InnerText)) Then
                                PageHead = Pages.Item(Project(k("Name").InnerText))
                                ' CInt throws for a non-numeric page number, which ends the whole
                                ' load with an exception.
                                PageHead.PageNumber = CInt(k("PageNumber").InnerText)
                            Else
                                AllValuesLoaded = False
                                ' A page not known to Pages leaves the dictionary untouched and is
                                ' reported with the translated word for page and its name.
                                Message &= vbNewLine & Root.Translate("page") & ": " & k("Name").InnerText
                            End If
                        Next
                    Case Else
                        AllValuesLoaded = False
                        ' Unknown elements are reported as the parent element name, a slash and
                        ' the child element name.
                        Message &= vbNewLine & XMLLuminaire.Name & "/" & XMLLuminaire.ChildNodes(i).Name
                End Select
            Next
            Return AllValuesLoaded
        End Function

        ''' <summary>
        ''' Setting any of manufacturer, name, article number or luminaire count rewrites the tree
        ''' node caption via NodeName, so the tree stays in step with the typed text.
        ''' </summary>
        Public Property Manufacturer() As String
            Get
                Return Me.InnerManufacturer.Text
            End Get
            Set(ByVal value As String)
                Me.InnerManufacturer.Text = value
                Me.Node.Text = Me.NodeName
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.InnerName.Text
            End Get
            Set(ByVal value As String)
                Me.InnerName.Text = value
                Me.Node.Text = Me.NodeName
            End Set
        End Property

        Public Property ArticleNumber() As String
            Get
                Return Me.InnerArticleNumber.Text
            End Get
            Set(ByVal value As String)
                Me.InnerArticleNumber.Text = value
                Me.Node.Text = Me.NodeName
            End Set
        End Property

        Public Property NumberOfLuminairesAsString() As String
            Get
                Return Me.InnerNumberOfLuminaires.Text
            End Get
            Set(ByVal value As String)
                Me.InnerNumberOfLuminaires.Text = value
                Me.Node.Text = Me.NodeName
            End Set
        End Property

        ''' <summary>
        ''' When the project does not use luminaire mounting heights, the value is forced valid
        ''' whatever was typed; this matches IsValid, which checks it only when that option is on.
        ''' </summary>
        Public Property MountingHeight() As String
            Get
                Return Me.InnerMountingHeight.Text
            End Get
            Set(ByVal value As String)
                Me.InnerMountingHeight.Text = value
                If Not Project.SpecifyLuminaireMountingHeightUsed Then Me.InnerMountingHeight.Valid = True
            End Set
        End Property

        Public Property LightSourceIncluded() As Boolean
            Get
                Return Me.InnerLightSourceIncluded
            End Get
            Set(ByVal value As Boolean)
                ' Skipping an unchanged value keeps a no-op assignment from marking the project
                ' unsaved.
                If value = Me.InnerLightSourceIncluded Then Exit Property
                Me.Project.Saved = False
                Me.InnerLightSourceIncluded = value
            End Set
        End Property

        Public ReadOnly Property MountingHeightAsValue() As Value
            Get
                Return Me.InnerMountingHeight
            End Get
        End Property

        Public ReadOnly Property NumberOfLuminairesAsValue() As Value
            Get
                Return Me.InnerNumberOfLuminaires
            End Get
        End Property

        ''' <summary>
        ''' Builds the caption: an optional count prefix, then each non-empty descriptive part
        ''' preceded by a space. For count 4, manufacturer A, name B and no article number it gives
        ''' "4 - A B". Without a valid count it gives " A B" with a leading space, and all parts
        ''' empty give an empty string.
        ''' </summary>
        Public ReadOnly Property NodeName(Optional ByVal WithNumberOfLuminaires As Boolean = True) As Object
            Get
                Dim Result As String

                Result = ""
                If WithNumberOfLuminaires Then
                    If Me.NumberOfLuminairesAsString <> "" And Me.InnerNumberOfLuminaires.Valid Then Result &= Me.InnerNumberOfLuminaires.Text & " -"
                End If
                If Me.Manufacturer <> "" Then Result &= " " & Me.Manufacturer
                If Me.Name <> "" Then Result &= " " & Me.Name
                If Me.ArticleNumber <> "" Then Result &= " " & Me.ArticleNumber
                Return Result
            End Get
        End Property

        ''' <summary>
        ''' Returns the first non-empty of name, manufacturer and article number, in that order;
        ''' when all three are empty the result is the empty article number text.
        ''' </summary>
        Public ReadOnly Property GetAnyName() As String
            Get
                If Me.InnerName.Text <> "" Then
                    Return Me.InnerName.Text
                ElseIf Me.InnerManufacturer.Text <> "" Then
                    Return Me.InnerManufacturer.Text
                End If
                Return Me.InnerArticleNumber.Text
            End Get
        End Property

        ''' <summary>
        ''' Checks each input's validity and stops at the first failure. Mounting height, the
        ''' parasitic power group and the ballast group are checked only when their option is on, so
        ''' bad text in a disabled group does not make the luminaire invalid.
        ''' </summary>
        Public ReadOnly Property IsValid() As Boolean
            Get
                If Not Me.Price.Valid Then Return False
                If Not Me.MaterialLaberCost.Valid Then Return False
                If Not Me.InnerNumberOfLuminaires.Valid Then Return False
                If Project.SpecifyLuminaireMountingHeightUsed Then
                    If Not Me.InnerMountingHeight.Valid Then Return False
                End If
                If Not Me.NumberOfLightSources.Valid Then Return False
                If Not Me.TotalLoad.Valid Then Return False
                If Not Me.LightSourceLifeTime.Valid Then Return False
                If Not Me.LightSourcePrice.Valid Then Return False
                If Not Me.LightSourceReplacementCost.Valid Then Return False
                If Me.ParasiticPowerEnabled Then
                    If Not Me.ParasiticPower.Valid Then Return False
                    If Not Me.TimeConnectedToPower.Valid Then Return False
                    ' Besides being a valid number, the connected time must pass the cross-check
                    ' against operating hours.
                    If Not Me.TimeConnectedToPowerValid Then Return False
                End If
                If Me.BallastChangesEnabled Then
                    If Not Me.BallastLifeTimeWith10Reduction.Valid Then Return False
                    If Not Me.BallastCost.Valid Then Return False
                    If Not Me.BallastReplacementCost.Valid Then Return False
                End If
                If Not Me.ControlEquipmentCost.Valid Then Return False
                If Not Me.OtherCosts.Valid Then Return False
                If Not Me.OperatingHours.Valid Then Return False
                If Not Me.InnerUsageFactor.Valid Then Return False
                If Not Me.MaintenanceCost.Valid Then Return False
                If Not Me.OperatingHoursBeforeMaintenance.Valid Then Return False

                Return True
            End Get
        End Property

        Public Property ParasiticPowerEnabled() As Boolean
            Get
                Return Me.InnerParasiticPowerEnabled
            End Get
            Set(ByVal value As Boolean)
                ' Unlike LightSourceIncluded, this setter marks the project unsaved even when the
                ' value is unchanged. It recolours the node because IsValid depends on the flag.
                Me.InnerParasiticPowerEnabled = value
                If Me.IsValid Then
                    Me.Node.BackColor = Root.ColorValid
                Else
                    Me.Node.BackColor = Root.ColorInvalid
                End If
                Me.Project.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' With valid operating hours and parasitic power on, connected time must be strictly
        ''' greater than operating hours: 8760 against 4000 passes, while 4000 against 4000 fails.
        ''' In every other case a valid connected time is accepted.
        ''' </summary>
        Public ReadOnly Property TimeConnectedToPowerValid() As Boolean
            Get
                If Not Me.TimeConnectedToPower.Valid Then Return False
                If Me.OperatingHours.Valid And Me.ParasiticPowerEnabled Then
                    Return Me.TimeConnectedToPower.ValueAsDouble > Me.OperatingHours.ValueAsDouble
                Else
                    Return True
                End If
            End Get
        End Property

        Public Property BallastChangesEnabled() As Boolean
            Get
                Return Me.InnerBallastChangesEnabled
            End Get
            Set(ByVal value As Boolean)
                ' Same recolouring and unsaved marking as ParasiticPowerEnabled, since the ballast
                ' group's validity also depends on this flag.
                Me.InnerBallastChangesEnabled = value
                If Me.IsValid Then
                    Me.Node.BackColor = Root.ColorValid
                Else
                    Me.Node.BackColor = Root.ColorInvalid
                End If
                Me.Project.Saved = False
            End Set
        End Property

        Public ReadOnly Property Solution() As Solution
            Get
                ' The owning Solution is the Tag of the parent tree node, so the luminaire node
                ' must sit directly under its solution's node.
                Return Me.Node.Parent.Tag
            End Get
        End Property

        Public Property UsageFactor() As String
            Get
                Return InnerUsageFactor.Text
            End Get
            Set(ByVal value As String)
                Me.InnerUsageFactor.Text = value
                ' Values above 100 are clamped after being stored, so 120 becomes 100; smaller
                ' values are kept as typed.
                If Me.InnerUsageFactor.ValueAsDouble > 100 Then
                    Me.InnerUsageFactor.Text = 100
                End If
            End Set
        End Property

        Public ReadOnly Property UsageFactorAsValue() As Value
            Get
                Return Me.InnerUsageFactor
            End Get
        End Property

        ''' <summary>
        ''' Sums the discount for noChanges events spaced changeInterval apart, using the ratio r =
        ''' (1 + inflation) / (1 + interest), with both rates read as percentages. The new method
        ''' computes the geometric series (r^c - r^((n+1)c)) / (1 - r^c), which equals r^c + r^2c +
        ''' ... + r^nc. With 2 % inflation, 5 % interest, c = 3 and n = 1, r is about 0.9714 and the
        ''' result is r^3, about 0.9167.
        ''' </summary>
        Private Function PresentFactor(ByVal changeInterval As Double, ByVal noChanges As Double) As Double
            Dim tempInterest As Double
            Dim tempInflation As Double
            Dim result As Double

            If Root.NewPresenceMethod Then
                'Added because new method
                tempInflation = Me.Project.Inflation.ValueAsDouble / 100
                tempInterest = Me.Project.AnnualInterest.ValueAsDouble / 100

                ' When inflation equals interest, r is 1, so the numerator and denominator are
                ' both 0 and the Double result is NaN.
                result = ((1 + tempInflation) / (1 + tempInterest)) ^ changeInterval _
                    - ((1 + tempInflation) / (1 + tempInterest)) ^ ((noChanges + 1) * changeInterval)
                result = result / (1 - ((1 + tempInflation) / (1 + tempInterest)) ^ changeInterval)

                Return result

            Else
                ' The older method returns 0 directly for no events, and its second term raises
                ' only the interest factor to the power, not the inflation factor.
                If noChanges = 0 Then Return 0

                tempInflation = Me.Project.Inflation.ValueAsDouble / 100
                tempInterest = Me.Project.AnnualInterest.ValueAsDouble / 100

                result = ((1 + tempInflation) / (1 + tempInterest)) ^ changeInterval - (1 + tempInflation) / ((1 + tempInterest) ^ ((noChanges + 1) * changeInterval))
                result = result / (1 - ((1 + tempInflation) / (1 + tempInterest)) ^ changeInterval)

                Return result
            End If
        End Function

        ''' <summary>
        ''' Interpolates the surviving share of ballasts after AfterHours operating hours. Hours are
        ''' first scaled to a fraction of the rated life. That fraction is then located on
        ''' BallastLifeCurve, whose keys are life fractions in ascending order and whose values are
        ''' survivor shares, with an implied start point (0, 1). With a rated life of 50000 h and a
        ''' point (1, 0.9), 25000 h gives fraction 0.5 and share 1 - 0.1 × 0.5 = 0.95.
        ''' </summary>
        Public ReadOnly Property BallastSurvivorFactor(ByVal AfterHours As Double) As Double
            Get
                Dim PrevX As Double
                Dim PrevY As Double
                Dim CurY As Double
                Dim LifeTimeFraction As Double
                Dim Slope As Double
                Dim KeyValue As KeyValuePair(Of Double, Double)

                PrevX = 0
                PrevY = 1
                LifeTimeFraction = AfterHours / Me.BallastLifeTimeWith10Reduction.ValueAsDouble

                For Each KeyValue In Me.BallastLifeCurve
                    If KeyValue.Key > LifeTimeFraction Then
                        Slope = (KeyValue.Value - PrevY) / (KeyValue.Key - PrevX)
                        CurY = PrevY + Slope * (LifeTimeFraction - PrevX)
                        Return CurY
                    End If
                    PrevX = KeyValue.Key
                    PrevY = KeyValue.Value
                Next
                ' A fraction at or beyond the last key never reaches the return inside the loop,
                ' so CurY keeps its default 0 and every ballast counts as failed; an empty curve
                ' also gives 0.
                Return CurY
            End Get
        End Property

        ''' <summary>
        ''' Largest key of the curve, which is a life fraction rather than hours; an empty curve
        ''' gives 0.
        ''' </summary>
        Public ReadOnly Property BallastMaximumLifeTime() As Double
            Get
                Dim KeyValue As KeyValuePair(Of Double, Double)
                Dim MaxLifeTime As Double

                MaxLifeTime = 0
                For Each KeyValue In Me.BallastLifeCurve
                    If MaxLifeTime < KeyValue.Key Then MaxLifeTime = KeyValue.Key
                Next
                Return MaxLifeTime
            End Get
        End Property

        ''' <summary>
        ''' Present value of ballast spend: unit cost plus replacement cost, times luminaire count,
        ''' times the discounted change factor. For 20 plus 10, 100 luminaires and a factor of 0.8
        ''' it gives 2400. The disabled branch returns 0 instead of calling PresentBallastFactor,
        ''' which would give NaN.
        ''' </summary>
        Public ReadOnly Property TotalPresentBallastCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                If Me.BallastChangesEnabled Then
                    Return (Me.BallastCost.ValueAsDouble + Me.BallastReplacementCost.ValueAsDouble) _
                    * Me.NumberOfLuminairesAsValue.ValueAsDouble * Me.PresentBallastFactor(Period)
                Else
                    Return 0
                End If
            End Get
        End Property

        ''' <summary>
        ''' Builds Samples + 1 slots spread over the calculation period from AtTime, each holding
        ''' the share changed in that slot. Each slot's first-generation failures spawn a recursive
        ''' array at half the sample count; its entries are stretched over two slots and halved, so
        ''' later generations are modelled more coarsely. Recursion ends because Samples halves at
        ''' each level until the array has one slot and the loop no longer runs.
        ''' </summary>
        Public ReadOnly Property BallastChangeFactorArray( _
            ByVal Samples As Integer, _
            ByVal Percentage As Double, _
            ByVal AtTime As Double, _
            ByVal AddStartChange As Boolean) As Double()
            Get
                Dim TimeStep As Double
                Dim ChangeTime As Double
                Dim FirstChanges As Double
                Dim SurvivorBefore As Double
                Dim SurvivorAfter As Double

                Dim RestArray() As Double
                Dim RestElement As Integer
                Dim ArrayElement As Integer

                Dim Array(Samples) As Double

                ' No changes are made, all bulbs fails
                If Not Me.BallastChangesEnabled Then Return Array

                ' Dividing by Samples + 1 makes each slot one step wide; a 20 unit period with 9
                ' samples gives a step of 2.
                TimeStep = Me.Project.CalculationPeriod.ValueAsDouble / (Samples + 1)

                ' Slot 0 gets the full share only when the caller counts the starting change;
                ' recursive calls always do.
                If AddStartChange Then Array(0) = Percentage

                ChangeTime = 0
                For ArrayElement = 1 To Array.Length - 1
                    AtTime += TimeStep
                    ChangeTime += TimeStep
                    ' AtTime is a local copy, so advancing it here only bounds this level at the
                    ' end of the calculation period.
                    If AtTime >= Me.Project.CalculationPeriod.ValueAsDouble Then Exit For
                    SurvivorBefore = Me.BallastSurvivorFactor((ChangeTime - TimeStep) * Me.OperatingHours.ValueAsDouble)
                    SurvivorAfter = Me.BallastSurvivorFactor(ChangeTime * Me.OperatingHours.ValueAsDouble)
                    FirstChanges = SurvivorBefore - SurvivorAfter
                    ' The recursive call passes Samples / 2, a Double rounded to Integer with ties
                    ' to even: 5 gives 2, 3 gives 2 and 1 gives 0.
                    If SurvivorBefore <= 0 Then
                        ' Nothing to do, everybody have changed bulb.
                    Else
                        ' Array for next change, change interval is halft the previous.
                        RestArray = Me.BallastChangeFactorArray(Samples / 2, Percentage * FirstChanges, AtTime, True)
                        RestElement = 0
                        While RestElement + ArrayElement < Array.Length
                            ' Recursive entry RestElement / 2, floored, is halved and added to two
                            ' consecutive slots, so each coarse entry keeps its total; entries
                            ' past the end of Array are dropped.
                            Array(RestElement + ArrayElement) += RestArray(Math.Floor(RestElement / 2)) / 2
                            RestElement += 1
                        End While
                    End If
                Next

                Return Array
            End Get
        End Property

        ''' <summary>
        ''' Counts expected ballast changes over the period, using the project period when the
        ''' argument is NaN. It steps one unit at a time and converts time to hours with
        ''' OperatingHours. Each step's failures of the original ballasts go to BallastChangeLoss,
        ''' which adds their replacements' failures, and the sum is scaled by the luminaire count.
        ''' </summary>
        Public ReadOnly Property TotalBallastChanges(Optional ByVal CalculationPeriod As Double = Double.NaN) As Double
            Get
                Dim TimeStep As Double
                Dim TotalTime As Double
                Dim BallastChanges As Double
                Dim SurvivorBefore As Double
                Dim SurvivorAfter As Double
                Dim FirstChanges As Double
                Dim TotalChanges As Double

                TimeStep = 1

                TotalTime = 0
                If Double.IsNaN(CalculationPeriod) Then CalculationPeriod = Me.Project.CalculationPeriod.ValueAsDouble
                BallastChanges = 0
                TotalChanges = 0

                ' A period that is not a whole number overshoots by up to one step: 2.5 runs the
                ' steps ending at 1, 2 and 3. The loop also ends early once the original survivors
                ' reach 0.
                While TotalTime < CalculationPeriod

                    TotalTime += TimeStep

                    SurvivorBefore = Me.BallastSurvivorFactor((TotalTime - TimeStep) * Me.OperatingHours.ValueAsDouble)
                    SurvivorAfter = Me.BallastSurvivorFactor(TotalTime * Me.OperatingHours.ValueAsDouble)
                    FirstChanges = SurvivorBefore - SurvivorAfter
                    TotalChanges += FirstChanges

                    ' End of bulb life
                    If SurvivorAfter <= 0 Then Exit While

                    BallastChanges += Me.BallastChangeLoss(FirstChanges, TotalTime, TimeStep)
                End While

                Return BallastChanges * Me.InnerNumberOfLuminaires.ValueAsDouble
            End Get
        End Property

        ''' <summary>
        ''' Returns Percentage plus the expected changes of the replacement fitted at AtTime, ageing
        ''' it step by step until the period ends or it is worn out, and recursing for each of its
        ''' own failures. Shares under 0.001 return 0, which prunes the recursion as each level
        ''' multiplies the share by a further failure fraction.
        ''' </summary>
        Private ReadOnly Property BallastChangeLoss(ByVal Percentage As Double, ByVal AtTime As Double, ByVal TimeStep As Double) As Double
            Get
                Dim TotalTime As Double
                Dim TotalBallastChanges As Double
                Dim SurvivorBefore As Double
                Dim SurvivorAfter As Double
                Dim FirstChanges As Double

                If Percentage < 0.001 Then Return 0

                TotalBallastChanges = Percentage
                TotalTime = 0

                While AtTime < Me.Project.CalculationPeriod.ValueAsDouble

                    TotalTime += TimeStep
                    AtTime += TimeStep

                    ' TotalTime is the replacement's own age measured from its install, while
                    ' AtTime tracks the position against the calculation period.
                    SurvivorBefore = Me.BallastSurvivorFactor((TotalTime - TimeStep) * Me.OperatingHours.ValueAsDouble)
                    SurvivorAfter = Me.BallastSurvivorFactor(TotalTime * Me.OperatingHours.ValueAsDouble)
                    FirstChanges = SurvivorBefore - SurvivorAfter

                    ' End of bulb life
                    If SurvivorAfter <= 0 Then Exit While

                    TotalBallastChanges += Me.BallastChangeLoss(Percentage * FirstChanges, AtTime, TimeStep)
                End While

                Return TotalBallastChanges
            End Get
        End Property

        ''' <summary>
        ''' Present-value factor of all ballast changes per luminaire over Period, using the project
        ''' period when the argument is NaN; it is NaN when ballast changes are off. Each one-unit
        ''' step takes the share of original ballasts failing in it and passes it to
        ''' PresentBallastFactorForChange, which discounts that change and its successors.
        ''' </summary>
        Public ReadOnly Property PresentBallastFactor(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                Dim LifeTime As Double
                Dim TimeToBallastChange As Double
                Dim TotalTime As Double
                Dim TotalFactor As Double
                Dim SurvivorBefore As Double
                Dim SurvivorAfter As Double
                Dim Percentage As Double

                If Me.BallastChangesEnabled Then

                    TimeToBallastChange = 1
                    TotalTime = 0

                    If Double.IsNaN(Period) Then Period = Me.Project.CalculationPeriod.ValueAsDouble
                    TotalFactor = 0
                    LifeTime = 0
                    While True
                        TotalTime += TimeToBallastChange
                        SurvivorBefore = Me.BallastSurvivorFactor((TotalTime - TimeToBallastChange) * Me.OperatingHours.ValueAsDouble)
                        SurvivorAfter = Me.BallastSurvivorFactor(TotalTime * Me.OperatingHours.ValueAsDouble)
                        Percentage = SurvivorBefore - SurvivorAfter
                        LifeTime += Percentage

                        ' End of bulb life
                        If SurvivorAfter <= 0 Then Exit While
                        ' The step that would cross Period is weighted by the fraction left: for
                        ' Period 10.5 at TotalTime 10, both the weight and the step are 0.5. For a
                        ' whole Period of 10, the pass at TotalTime 10 has nothing left and adds
                        ' nothing.
                        If TotalTime + TimeToBallastChange > Period Then
                            Dim PartialChange As Double
                            PartialChange = (Period - TotalTime) / TimeToBallastChange
                            Dim TimeStep As Double
                            TimeStep = Period - TotalTime
                            If TimeStep > 0 Then
                                TotalFactor += PartialChange * Me.PresentBallastFactorForChange(Percentage, TotalTime, TimeStep, Period)
                            End If
                            Exit While
                        End If
                        TotalFactor += Me.PresentBallastFactorForChange(Percentage, TotalTime, TimeToBallastChange, Period)
                    End While
                    Return TotalFactor
                Else
                    Return Double.NaN
                End If
            End Get
        End Property

        ''' <summary>
        ''' Discounts one change of share Percentage at AtTime with PresentFactor(AtTime, 1), which
        ''' is r^AtTime, then ages that replacement and adds its own failures recursively. Each
        ''' deeper level uses twice the previous time step, so later generations are sampled more
        ''' coarsely and reach the period end in fewer steps. A step crossing Period is shortened to
        ''' what is left.
        ''' </summary>
        Private ReadOnly Property PresentBallastFactorForChange(ByVal Percentage As Double, ByVal AtTime As Double, ByVal TimeStep As Double, ByVal Period As Double) As Double
            Get
                Dim TotalTime As Double
                Dim TotalFactor As Double
                Dim SurvivorBefore As Double
                Dim SurvivorAfter As Double
                Dim Loss As Double

                TotalFactor = Percentage * Me.PresentFactor(AtTime, 1)
                TotalTime = 0
                Loss = 1
                While True
                    TotalTime += TimeStep
                    AtTime += TimeStep
                    SurvivorBefore = Me.BallastSurvivorFactor((TotalTime - TimeStep) * Me.OperatingHours.ValueAsDouble)
                    SurvivorAfter = Me.BallastSurvivorFactor(TotalTime * Me.OperatingHours.ValueAsDouble)
                    Loss = SurvivorBefore - SurvivorAfter
                    ' There is no share threshold as in BallastChangeLoss; recursion stops only
                    ' when the replacement is worn out or the period is reached.
                    If SurvivorAfter <= 0 Then Exit While
                    If AtTime + TimeStep > Period Then
                        Dim PartialTimeStep As Double
                        PartialTimeStep = Period - AtTime
                        If PartialTimeStep > 0 Then TotalFactor += Me.PresentBallastFactorForChange(Percentage * Loss, AtTime, PartialTimeStep, Period)
                        Exit While
                    End If
                    TotalFactor += Me.PresentBallastFactorForChange(Percentage * Loss, AtTime, TimeStep * 2, Period)
                End While
                Return TotalFactor
            End Get
        End Property

        ''' <summary>
        ''' Light-source purchase cost is 0 when the luminaire includes its light sources. Otherwise
        ''' it is price times sources per luminaire times luminaires, e.g. 5 × 2 × 100 = 1000.
        ''' </summary>
        Public ReadOnly Property TotalLightSourceCost() As Double
            Get
                If Me.LightSourceIncluded Then
                    Return 0
                Else
                    Return Me.LightSourcePrice.ValueAsDouble * Me.NumberOfLightSources.ValueAsDouble * Me.NumberOfLuminairesAsValue.ValueAsDouble
                End If
            End Get
        End Property

    End Class

End Class
