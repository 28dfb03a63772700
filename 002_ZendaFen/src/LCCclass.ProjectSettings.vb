' Holds the project-level settings of a life-cycle cost calculation and writes them to an XML
' project file. The code checks interest and inflation inputs, computes the time factor for energy
' costs over the calculation period, and stores two logos as JPEG byte buffers. Option flags
' recolour the project tree node by validity and clear the Saved flag whenever they change. Saved
' drives the status-bar file label, and Save sets it back to True only after the whole file has
' been written. Each solution and luminaire is read from the Tag of a tree node under the project
' node.
Imports System
Imports System.IO
Imports System.Collections.Generic
Imports System.Xml
Imports System.Math

Partial Public Class LCCclass


#Region "Program Classes"

    Partial Public Class Project

        <CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Public ReadOnly Property ParasiticPowerEnabledForVisibleSolutions() As Boolean
            Get
                ' Walks every luminaire node under each solution that GetValidIncludedSolutions
                ' returns. It returns True at the first luminaire with parasitic power enabled,
                ' and False when there are no solutions or none has it enabled.
                For Each Solution As LCCclass.Solution In GetValidIncludedSolutions
                    For i As Integer = 0 To Solution.Node.Nodes.Count - 1
                        ' Each child node's Tag is taken to be a Luminaire and is assigned without
                        ' a cast.
                        Dim Luminaire As LCCclass.Luminaire = Solution.Node.Nodes(i).Tag
                        If Luminaire.ParasiticPowerEnabled Then Return True
                    Next
                Next
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Gets the sum of yearly energy-cost weights over Period, with the first year
        ''' undiscounted: 1 + r + r^2 + … where r = (1+e)/(1+i). For example, i=5, e=2, n=2 gives
        ''' (1.05 - 1.02^2/1.05)/0.03 ≈ 1.9714, which equals 1 + 1.02/1.05.
        ''' </summary>
        Public ReadOnly Property TimeFactorEnergyCost(Optional ByVal Period As Double = Double.NaN) As Double
            Get
                Dim AnnualInterest As Double = Me.AnnualInterest.ValueAsDouble
                Dim EnergyPriceInflation As Double = Me.GetEnergyPriceInflation
                ' NaN stands for "no period passed", so the project's own calculation period is
                ' used.
                If Double.IsNaN(Period) Then Period = CalculationPeriod.ValueAsDouble
                ' When interest equals price inflation, every yearly weight is 1, so the sum is
                ' Period. This branch also avoids dividing by zero.
                If AnnualInterest = EnergyPriceInflation Then
                    Return Period
                Else
                    Return ((1 + AnnualInterest / 100 - (1 + EnergyPriceInflation / 100) ^ Period * (1 + AnnualInterest / 100) ^ -(Period - 1)) / (AnnualInterest / 100 - EnergyPriceInflation / 100))
                End If
            End Get
        End Property
        ''' <summary>
        ''' Returns True only when annual interest is valid, inflation is below interest, and (if
        ''' enabled) energy price inflation is below interest. Each failing input has its Valid flag
        ''' cleared, and the result is never set back to True after a failure.
        ''' </summary>
        Public Function ValidateAnnualInterestAndInflationOld() As Boolean
            If AnnualInterest.Valid Then
                ValidateAnnualInterestAndInflationOld = True
                If Inflation.Valid Then
                    If Inflation.ValueAsDouble >= Me.AnnualInterest.ValueAsDouble Then
                        ValidateAnnualInterestAndInflationOld = False
                        AnnualInterest.Valid = False
                        Inflation.Valid = False
                    End If
                End If
                ' Energy price inflation is compared only when its option is enabled and the value
                ' itself is valid.
                If Me.EnergyPriceInflationEnabled And InnerEnergyPriceInflation.Valid Then
                    If InnerEnergyPriceInflation.ValueAsDouble >= Me.AnnualInterest.ValueAsDouble Then
                        ValidateAnnualInterestAndInflationOld = False
                        InnerEnergyPriceInflation.Valid = False
                    End If
                End If
            Else
                ' An invalid interest also makes inflation invalid, because inflation cannot be
                ' compared without it.
                Inflation.Valid = False
                Return False
            End If
        End Function

        ''' <summary>
        ''' A read-only counterpart of the check above that changes no Valid flags and ignores
        ''' energy price inflation.
        ''' </summary>
        <CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Public ReadOnly Property AnnualInterestAndInflationIsValid() As Boolean
            Get
                If Not Me.AnnualInterest.Valid Then Return False
                If Not Me.Inflation.Valid Then Return False
                If Me.Inflation.ValueAsDouble >= Me.AnnualInterest.ValueAsDouble Then Return False
                Return True
            End Get
        End Property


        ''' <summary>
        ''' Each read decodes the stored JPEG bytes into a new Bitmap. A buffer of one byte or less
        ''' counts as no logo and gives a blank 1x1 bitmap.
        ''' </summary>
        Public Property OurLogo() As System.Drawing.Bitmap
            Get
                If Me.OurLogoBuffer.Length > 1 Then
                    ' The stream is left open, since a GDI+ bitmap built from a stream needs that
                    ' stream for its lifetime.
                    Dim stream As New IO.MemoryStream(OurLogoBuffer)
                    Return New System.Drawing.Bitmap(stream)
                End If
                Return New System.Drawing.Bitmap(1, 1)
            End Get
            Set(ByVal Value As System.Drawing.Bitmap)
                ' The image is re-encoded as JPEG, so a lossless source is stored lossily. Any
                ' change marks the project unsaved.
                Dim stream As New IO.MemoryStream
                Value.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
                OurLogoBuffer = stream.ToArray()
                Me.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' Same decoding and blank-logo rule as OurLogo, applied to the second logo buffer.
        ''' </summary>
        Public Property YourLogo() As System.Drawing.Bitmap
            Get
                If Me.YourLogoBuffer.Length > 1 Then
                    Dim stream As New IO.MemoryStream(YourLogoBuffer)
                    Return New System.Drawing.Bitmap(stream)
                End If
                Return New System.Drawing.Bitmap(1, 1)
            End Get
            Set(ByVal Value As System.Drawing.Bitmap)
                Dim stream As New IO.MemoryStream
                Value.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
                YourLogoBuffer = stream.ToArray()
                Me.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' Enabling cooling adds the cooling fields to IsValid, so the node colour is refreshed at
        ''' once.
        ''' </summary>
        Public Property CoolingEnergyEnabled() As Boolean
            Get
                Return InnerCoolingEnergyEnabled
            End Get
            Set(ByVal Value As Boolean)
                InnerCoolingEnergyEnabled = Value
                ' IsValid has no declared type, hence the cast to Boolean before choosing the
                ' colour.
                Node.BackColor = Root.GetValidColor(CType(IsValid, Boolean))
                Me.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' Turns on the room-area check in IsValid, which is why the node is recoloured.
        ''' </summary>
        Public Property WattagePerAreaEnabled() As Boolean
            Get
                Return InnerWattagePerAreaEnabled
            End Get
            Set(ByVal Value As Boolean)
                InnerWattagePerAreaEnabled = Value
                Node.BackColor = Root.GetValidColor(CType(IsValid, Boolean))
                Me.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' Turns on the per-volume branch inside the per-area check of IsValid.
        ''' </summary>
        Public Property WattagePerVolumeEnabled() As Boolean
            Get
                Return InnerWattagePerVolumeEnabled
            End Get
            Set(ByVal Value As Boolean)
                InnerWattagePerVolumeEnabled = Value
                Node.BackColor = Root.GetValidColor(CType(IsValid, Boolean))
                Me.Saved = False
            End Set
        End Property

        ''' <summary>
        ''' The height field is validated only when this flag and both per-area and per-volume are
        ''' on.
        ''' </summary>
        Public Property WattagePerVolumeHeightEnabled() As Boolean
            Get
                Return InnerWattagePerVolumeHeightEnabled
            End Get
            Set(ByVal Value As Boolean)
                InnerWattagePerVolumeHeightEnabled = Value
                Node.BackColor = Root.GetValidColor(CType(IsValid, Boolean))
                Me.Saved = False
            End Set
        End Property
        ''' <summary>
        ''' True only when the per-area, per-volume and height flags are all set.
        ''' </summary>
        <CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811")> _
        Public ReadOnly Property SpecifyHeightUsed() As Boolean
            Get
                Return Me.WattagePerAreaEnabled And WattagePerVolumeEnabled And WattagePerVolumeHeightEnabled
            End Get
        End Property
        ''' <summary>
        ''' True when per-area and per-volume are on but the height flag is off.
        ''' </summary>
        <CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811")> _
        Public ReadOnly Property SpecifyLuminaireMountingHeightUsed() As Boolean
            Get
                Return Me.WattagePerAreaEnabled And WattagePerVolumeEnabled And Not WattagePerVolumeHeightEnabled
            End Get
        End Property
        ''' <summary>
        ''' Besides storing the flag, this updates the status-bar label once the main form is
        ''' loaded. Saved shows the bare file name, an empty tree shows nothing, an unsaved file
        ''' without a path shows a translated notice plus " *", and other unsaved files show the
        ''' file name plus " *".
        ''' </summary>
        Public Property Saved() As Boolean
            Get
                Return Me.InnerSaved
            End Get
            Set(ByVal value As Boolean)
                Me.InnerSaved = value
                If Root.FormPrgLoaded Then
                    If value Then
                        FormPrg.ToolStripStatusLabOpenFile.Text = Path.GetFileName(FilePath)
                    ElseIf FormPrg.projTree.Nodes.Count = 0 Then
                        FormPrg.ToolStripStatusLabOpenFile.Text = ""
                    Else
                        If FilePath = "" Then
                            FormPrg.ToolStripStatusLabOpenFile.Text = Root.Translate("file not saved") & " *"
                        Else
                            FormPrg.ToolStripStatusLabOpenFile.Text = Path.GetFileName(FilePath) & " *"
                        End If
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Reassigns each luminaire's mounting height to its current value so that the property
        ''' setter runs again with the project's current options.
        ''' </summary>
        Public Function UpdateLuminairesMountingHeght() As Boolean
            For Each Solution As TreeNode In Node.Nodes
                ' The Saved state is remembered per solution and restored after its luminaires, so
                ' this refresh alone does not mark the project modified.
                Dim fTemp As Boolean = Saved
                For Each luNode As TreeNode In Solution.Nodes
                    Dim Luminaire As LCCclass.Luminaire = luNode.Tag
                    Luminaire.MountingHeight = Luminaire.MountingHeight
                Next
                Saved = fTemp
            Next
        End Function
        ''' <summary>
        ''' Required fields are always checked. Cooling, energy price inflation and room-size fields
        ''' are checked only when their options are on, and the first invalid field ends the check
        ''' with False.
        ''' </summary>
        Public ReadOnly Property IsValid()
            Get
                If Me.AnnualInterest.Valid = False Then Return False
                If Me.Inflation.Valid = False Then Return False
                If Me.CalculationPeriod.Valid = False Then Return False
                If Me.EnergyCost.Valid = False Then Return False
                If Me.EnergyPriceInflationEnabled Then
                    If Me.EnergyPriceInflationAsValue.Valid = False Then Return False
                End If
                If Me.Co2Factor.Valid = False Then Return False
                If Me.CoolingEnergyEnabled Then
                    If Me.CoolingCoolingSystemUsageFactor.Valid = False Then Return False
                    If Me.CoolingEfficiency.Valid = False Then Return False
                End If
                If Me.WattagePerAreaEnabled Then
                    If Me.RoomArea.Valid = False Then Return False
                    If Me.WattagePerVolumeEnabled Then
                        If Me.WattagePerVolumeHeightEnabled Then
                            If Me.WattagePerVolumeHeight.Valid = False Then Return False
                        End If
                    End If
                End If
                Return True
            End Get
        End Property


        ''' <summary>
        ''' True when every solution node has exactly one child, including the case with no
        ''' solutions at all.
        ''' </summary>
        Public ReadOnly Property AllSolutionsWithOneLuminaire As Boolean
            Get
                For Each Solution As System.Windows.Forms.TreeNode In Node.Nodes
                    If Solution.Nodes.Count <> 1 Then
                        Return False
                    End If
                Next
                Return True
            End Get
        End Property
        ''' <summary>
        ''' Writes the project to FilePath and returns True, or returns False without writing when
        ''' the file cannot be opened.
        ''' </summary>
        <CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Public Function Save()
            Dim xmlw As XmlTextWriter
            ' Opening and closing a writer first tests that the path can be created or
            ' overwritten. A failure shows a translated message and stops before any project
            ' content is written.
            Try
                xmlw = New XmlTextWriter(FilePath, System.Text.Encoding.UTF8)
                xmlw.Close()
            Catch ex As Exception
                ErrorMessage.ShowDialog(Root.Translate("Could not save file. Try to save in another location."), "", True)
                Return False
            End Try

            ' Element order is root, then program info, then project with its fields, pages and
            ' solutions. The closing EndElement calls must stay in reverse order.
            xmlw = New XmlTextWriter(FilePath, System.Text.Encoding.UTF8)
            xmlw.WriteComment("Brisavik Life Cycle Cost calculator XML Project File")
            xmlw.WriteString(vbCrLf)
            xmlw.WriteStartElement("root")

            Root.SaveXMLProgramInfo(xmlw)
            xmlw.WriteStartElement("project")
            xmlw.WriteElementString("FileVersion", Root.FileVersion)
            xmlw.WriteElementString("ProjectName", Me.ProjectName)
            xmlw.WriteElementString("CreationDate", Me.CreationDate.Text)
            xmlw.WriteElementString("AnnualInterest", Me.AnnualInterest.Text)
            xmlw.WriteElementString("Inflation", Me.Inflation.Text)
            xmlw.WriteElementString("CalculationPeriod", Me.CalculationPeriod.Text)
            xmlw.WriteElementString("EnergyCost", Me.EnergyCost.Text)
            xmlw.WriteElementString("EnergyPriceInflationEnabled", Me.EnergyPriceInflationEnabled.ToString())
            xmlw.WriteElementString("EnergyPriceInflation", Me.EnergyPriceInflation)
            xmlw.WriteElementString("Co2Factor", Me.Co2Factor.Text)
            xmlw.WriteElementString("CoolingEnergyEnabled", Me.CoolingEnergyEnabled.ToString())
            xmlw.WriteElementString("CoolingCoolingSystemUsageFactor", Me.CoolingCoolingSystemUsageFactor.Text)
            xmlw.WriteElementString("CoolingEfficiency", Me.CoolingEfficiency.Text)
            xmlw.WriteElementString("WattagePerAreaEnabled", Me.WattagePerAreaEnabled.ToString())
            xmlw.WriteElementString("RoomArea", Me.RoomArea.Text)
            xmlw.WriteElementString("WattagePerVolumeEnabled", Me.WattagePerVolumeEnabled.ToString())
            xmlw.WriteElementString("WattagePerVolumeHeightEnabled", Me.WattagePerVolumeHeightEnabled.ToString())
            xmlw.WriteElementString("WattagePerVolumeHeight", Me.WattagePerVolumeHeight.Text)
            xmlw.WriteElementString("OurReferenceName", Me.OurReferenceName.Text)
            xmlw.WriteElementString("OurReferenceTelephone", Me.OurReferenceTelephone.Text)
            xmlw.WriteElementString("OurReferenceFax", Me.OurReferenceFax.Text)
            xmlw.WriteElementString("OurReferenceEmail", Me.OurReferenceEmail.Text)
            xmlw.WriteElementString("OurReferenceCompany1", Me.OurReferenceCompany1.Text)
            xmlw.WriteElementString("OurReferenceCompany2", Me.OurReferenceCompany2.Text)
            xmlw.WriteElementString("OurReferenceAddress1", Me.OurReferenceAddress1.Text)
            xmlw.WriteElementString("OurReferenceAddress2", Me.OurReferenceAddress2.Text)
            xmlw.WriteStartElement("OurLogo")
            ' Logos are stored as base64 of the JPEG buffer. An empty buffer gives an empty
            ' element.
            xmlw.WriteBase64(OurLogoBuffer, 0, OurLogoBuffer.Length)
            xmlw.WriteEndElement()
            xmlw.WriteElementString("YourReferenceName", Me.YourReferenceName.Text)
            xmlw.WriteElementString("YourReferenceTelephone", Me.YourReferenceTelephone.Text)
            xmlw.WriteElementString("YourReferenceFax", Me.YourReferenceFax.Text)
            xmlw.WriteElementString("YourReferenceEmail", Me.YourReferenceEmail.Text)
            xmlw.WriteElementString("YourReferenceCompany1", Me.YourReferenceCompany1.Text)
            xmlw.WriteElementString("YourReferenceCompany2", Me.YourReferenceCompany2.Text)
            xmlw.WriteElementString("YourReferenceAddress1", Me.YourReferenceAddress1.Text)
            xmlw.WriteElementString("YourReferenceAddress2", Me.YourReferenceAddress2.Text)
            xmlw.WriteStartElement("YourLogo")
            xmlw.WriteBase64(YourLogoBuffer, 0, YourLogoBuffer.Length)
            xmlw.WriteEndElement()
            xmlw.WriteElementString("Notes", Me.Notes.Text)
            xmlw.WriteElementString("UnitWattage", Me.UnitWattage.Text)
            xmlw.WriteElementString("UnitCurrency", Me.UnitCurrency.Text)
            xmlw.WriteStartElement("pages")
            ' Each page entry stores only its name and page number.
            For Each k As KeyValuePair(Of PageHead.PageType, PageHead) In Pages
                xmlw.WriteStartElement("page")
                xmlw.WriteElementString("Name", k.Value.Name)
                xmlw.WriteElementString("PageNumber", CStr(k.Value.PageNumber))
                xmlw.WriteEndElement()
            Next
            xmlw.WriteEndElement()
            xmlw.WriteStartElement("solutions")
            ' Solutions are written in tree order, each by the Solution object held in its node's
            ' Tag.
            For Each Solutions As TreeNode In Node.Nodes
                Dim Solution As LCCclass.Solution = Solutions.Tag
                Solution.SaveXML(xmlw)
            Next
            xmlw.WriteEndElement() 'solutions
            xmlw.WriteEndElement() 'project
            xmlw.WriteEndElement() 'root
            xmlw.Close()
            ' Setting Saved updates the status label to the plain file name. The forced save-as
            ' flag is cleared because the file now has a working path.
            Saved = True
            Root.SaveAsDialogForced = False
            Save = True
        End Function

    End Class

#End Region


End Class
