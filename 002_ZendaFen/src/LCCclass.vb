' Holds the calculator's program-wide state, plus the wrapper that its input fields use for their
' text. Root's constructor sets defaults and then lets LoadSettingsFromFile overwrite them from
' the per-user settings file. It then assigns Language, whose setter reads the tab-separated
' language file into the dictionaries that Translate and TranslateBack look up. SaveSettingsToFile
' writes the same names back, so it and LoadSettingsFromFile must agree on names and on the order
' of joined values. Root also keeps the recent-projects menu in a pipe-separated string, loads
' luminaire XML files into the project tree and formats numbers with the culture's decimal
' separator. Value stores one field's text, checks and reformats numbers using Root.DecimalChar,
' and colours its TreeNode by validity.
Option Strict Off

Imports System.Windows.Forms

Imports System.Xml
Imports System.Math
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Collections.Generic
Imports System.Runtime.InteropServices

Partial Public Class LCCclass

    Partial Class Root
        Public FormPrgLoaded As Boolean
        Public Project As Project
        Public DebugMode As Boolean
        Public BrisavikInternalMode As Boolean
        Public PayOffPageVisible As Boolean
        Public NewPresenceMethod As Boolean
        Public ShowPresenceFactors As Boolean
        Public DatabaseUpdateComplete As Boolean
        Public SaveValues As Boolean
        Public SaveAsDialogForced As Boolean
        Public ProgramPath As String
        Public ProgramVersion As String
        Public ProgramCompany As ProgramCompanies
        Public ShowWelcomeDialog As Boolean
        ''' <summary>
        ''' The culture's decimal separator, set in the constructor before the energy prices are
        ''' formatted; AddDecimal and Value.Text both convert whichever of '.' or ',' is not this
        ''' character into it.
        ''' </summary>
        Public DecimalChar As String

        Public ReadOnly Property ProgramTitle() As String
            Get
                ' Every company other than Gartetor and Bellelio gets the Brisavik title.
                Select Case ProgramCompany
                    Case ProgramCompanies.Gartetor
                        Return "Gartetor Life Cycle Cost calculator"
                    Case ProgramCompanies.Bellelio
                        Return "Whole Life Cost Calculator"
                    Case Else
                        Return "Brisavik Life Cycle Cost calculator"
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Used as the caption of each MessageBox.Show in this class, with the same company mapping
        ''' as ProgramTitle.
        ''' </summary>
        Public ReadOnly Property ProgramTitleShort() As String
            Get
                Select Case ProgramCompany
                    Case ProgramCompanies.Gartetor
                        Return "Gartetor LCC"
                    Case ProgramCompanies.Bellelio
                        Return "Bellelio WLC calculator"
                    Case Else
                        Return "Brisavik LCC"
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Any enum value not listed here gives an empty string.
        ''' </summary>
        Public ReadOnly Property ProgramCompanyStr() As String
            Get
                Select Case ProgramCompany
                    Case ProgramCompanies.Indoor
                        Return "Indoor"
                    Case ProgramCompanies.Gartetor
                        Return "Gartetor"
                    Case ProgramCompanies.Retail
                        Return "Retail"
                    Case ProgramCompanies.Bellelio
                        Return "Bellelio"
                    Case Else
                        Return ""
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Per-user roaming data folder, under which the settings file and the user's luminaire
        ''' folder live; it is declared without a type, so it returns Object.
        ''' </summary>
        Public ReadOnly Property ProgramUserPath()
            Get
                Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Life Cycle Cost calculator"
            End Get
        End Property

        ''' <summary>
        ''' Machine-wide data folder, handed to the Updater in CompanyDBPath.
        ''' </summary>
        Public ReadOnly Property ProgramSharedPath()
            Get
                Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Life Cycle Cost calculator"
            End Get
        End Property

        Public Function LoadLuminaireFile(ByVal FilePath As String, ByVal ParentNode As TreeNode) As Boolean
            Dim xmlDoc As New XmlDocument
            Dim ReadOK As Boolean = False
            Dim ProjectFileRecognized As Boolean = False
            Dim NoErrors As Boolean = True
            Dim ErrorMsg As String = ""
            ' A missing file or one that is not well-formed XML is swallowed here: ReadOK stays
            ' False and the function returns False without any message.
            Try
                xmlDoc.Load(FilePath)
                ReadOK = True
            Catch ex As Exception

            End Try

            If ReadOK Then
                ' Only a top-level element named root is used. Each of its luminaire children
                ' becomes a Luminaire attached to a new child of ParentNode with empty text, and
                ' that node is added before LoadXML has read any data.
                For Each xmlnode As XmlNode In xmlDoc.ChildNodes
                    Select Case xmlnode.Name
                        Case "root"
                            ProjectFileRecognized = True
                            For Each PageNode As XmlNode In xmlnode.ChildNodes

                                Select Case PageNode.Name
                                    Case "luminaire"
                                        Dim NewLuminaireTmp As New Luminaire(Me, ParentNode.Nodes.Add(""))
                                        ' Every luminaire of the file is given the same NoErrors
                                        ' and ErrorMsg variables, and the check below reads them
                                        ' only after the whole file has been processed.
                                        NewLuminaireTmp.LoadXML(PageNode, NoErrors, ErrorMsg)
                                    Case Else
                                        'Not recognized - skip
                                End Select
                            Next
                        Case Else
                            'Not recognized - skip
                    End Select
                Next
            End If

            If Not NoErrors Then
                ' Replace runs on the translated text, so the language file holds this message on
                ' one line, with '<' marking where the line breaks go.
                ErrorMessage.ShowDialog(Translate("Error loading project file."), Translate("The reason of this error might be that the project file is saved in an newer version of Brisavik Life Cycle Cost calculator. You can check for program updates in the Help menu and Search for updates.<The program can load the file, but not all of the information.<The following parts are not recognized:").Replace("<", ControlChars.NewLine) & ControlChars.NewLine & ErrorMsg, True)
            End If

            ' True whenever a root element was found, even if it held no luminaire or some parts
            ' could not be read; load errors are reported only through the dialog above.
            Return ProjectFileRecognized

        End Function

        ''' <summary>
        ''' Writes a program element with name, manufacturer and version children into the caller's
        ''' open writer; the caller owns the writer and any enclosing elements.
        ''' </summary>
        Public Function SaveXMLProgramInfo(ByVal XML As XmlTextWriter) As Boolean
            XML.WriteStartElement("program")
            XML.WriteElementString("name", My.Application.Info.ProductName)
            XML.WriteElementString("manufacturer", My.Application.Info.CompanyName)
            XML.WriteElementString("version", ProgramVersion)
            XML.WriteEndElement()
        End Function

        ''' <summary>
        ''' This is the default property, so a Root instance can be indexed with a string; only the
        ''' exact text True gives True, and any other text, including an empty one, gives False.
        ''' </summary>
        Default Public ReadOnly Property StringToBoolean(ByVal Text As String) As Boolean
            Get
                Return If(Text = "True", True, False)
            End Get
        End Property

        Private InnerLanguage As String

        ''' <summary>
        ''' Every assignment reloads both dictionaries from language.txt, even when the same
        ''' language is set again; the constructor's last step goes through this setter.
        ''' </summary>
        Public Property Language() As String
            Get
                Return InnerLanguage
            End Get
            Set(ByVal value As String)
                'Set and load language file
                InnerLanguage = value
                Dim LangSupportedByLanguageFile As String = LatestLanguageFilePath
                If Not File.Exists(LangSupportedByLanguageFile) Then
                    MessageBox.Show("Language file does not exist." & ControlChars.NewLine & LangSupportedByLanguageFile & ControlChars.NewLine & "Try to reinstall the program.", ProgramTitleShort)
                Else

                    'Load language file
                    Dim FromFile As New StreamReader(LangSupportedByLanguageFile)
                    Dim FileContent() As String = FromFile.ReadToEnd.Split(ControlChars.NewLine)
                    FromFile.Close()

                    'Skip first char (format symbol)
                    For i = 1 To FileContent.Length - 1
                        ' The first line is left whole, and every later non-empty line loses its
                        ' first character, so the header, comment and key tests below see only the
                        ' text after that character.
                        If FileContent(i).Length > 0 Then
                            FileContent(i) = FileContent(i).Remove(0, 1)
                        End If
                    Next

                    ' Column 0 means the requested language was not found; the loading loop then
                    ' adds nothing and the empty-dictionary message is shown.
                    Dim LanguageTypeColumn As Integer = 0
                    Dim LangFoundOnRow As Integer = 0

                    'Find correct language column
                    For i = 0 To FileContent.Length - 1
                        ' Only the first row starting with <LANGUAGE> is treated as the header,
                        ' split by tabs, with language names from column 1 on. For example, a
                        ' header of <LANGUAGE>, English, Svenska with value Svenska selects column
                        ' 2.
                        If FileContent(i).StartsWith("<LANGUAGE>") Then
                            Dim LineContent() As String = FileContent(i).Split(Microsoft.VisualBasic.vbTab)
                            For Col = 1 To LineContent.Length - 1
                                If LineContent(Col) = Value Then
                                    LanguageTypeColumn = Col
                                    LangFoundOnRow = i
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next

                    'Load file into dictionary
                    LanguageDictionary.Clear()
                    LanguageDictionaryBack.Clear()
                    ' Entries are taken only from rows after the header row.
                    For i = LangFoundOnRow + 1 To FileContent.Length - 1
                        If LanguageTypeColumn > 0 And FileContent(i).Length > 0 Then
                            'If not a comment line
                            If FileContent(i)(0) <> "/" Then
                                Dim LineContent() As String = FileContent(i).Split(Microsoft.VisualBasic.vbTab)
                                Dim LineName As String = LineContent(0)
                                Dim LineOutput As String = ""
                                Dim NewTTHelp As Boolean = False

                                ' A row shorter than the selected column falls back to column 1.
                                ' If the chosen text is empty, the check below also uses column 1,
                                ' or the key itself when the row has no column 1, except that the
                                ' [helpfile] key keeps an empty value.
                                If LineContent.Length > LanguageTypeColumn Then
                                    LineOutput = LineContent(LanguageTypeColumn)
                                Else
                                    If LineContent.Length > 1 Then LineOutput = LineContent(1)
                                End If

                                'No translation found, use english
                                If LineName = "" Then
                                    ' A row with an empty key is dropped, which guarantees
                                    ' LineName has a first character for the star test below.
                                    Continue For
                                ElseIf LineOutput = "" And LineName <> "[helpfile]" Then
                                    If LineContent.Length > 1 Then
                                        LineOutput = LineContent(1)
                                    Else
                                        LineOutput = LineName
                                    End If
                                End If

                                'Remove html tags
                                If LineName.Contains("[TTHelp]") Then
                                    Dim ToRemove() As String = LineOutput.Split("<")
                                    LineOutput = ""
                                    For tr = 0 To ToRemove.Length - 1
                                        Dim TempRemove() As String = ToRemove(tr).Split(" ")
                                        Dim textlen As Integer = 0
                                        For [rem] = 0 To TempRemove.Length - 1
                                            If [rem] < TempRemove.Length - 1 Then
                                                LineOutput &= TempRemove([rem]) & " "
                                                textlen += TempRemove([rem]).Length + 1
                                                If textlen > 50 Then
                                                    textlen = 0
                                                    LineOutput &= ControlChars.NewLine
                                                End If
                                            Else
                                                LineOutput &= TempRemove([rem])
                                            End If
                                        Next
                                        If tr <> ToRemove.Length - 1 Then
                                            LineOutput &= ControlChars.NewLine
                                        End If
                                    Next
                                End If


                                'Add do dictionary
                                If LineName(0) = "*" Then
                                    LineName = LineName.Remove(0, 1)
                                    If Not LanguageDictionaryBack.ContainsKey(LineOutput) Then
                                        LanguageDictionaryBack.Add(LineOutput, LineName)
                                    Else
                                        If DebugMode Then
                                            MessageBox.Show("Error in language file. Dictionary-back key does already exist." & ControlChars.NewLine & "Key: " & LineName & ControlChars.NewLine & "Value: " & LineOutput, ProgramTitleShort)
                                        End If
                                    End If
                                End If

                                ' The first row with a given key wins, and later duplicates are
                                ' ignored and reported only in DebugMode.
                                If Not LanguageDictionary.ContainsKey(LineName) Then
                                    LanguageDictionary.Add(LineName, LineOutput)
                                Else
                                    If DebugMode Then
                                        MessageBox.Show("Error in language file. Dictionary key does already exist." & ControlChars.NewLine & "Key: " & LineName & ControlChars.NewLine & "Value: " & LineOutput, ProgramTitleShort)
                                    End If
                                End If

                            End If
                        End If
                    Next

                    If LanguageDictionary.Count < 1 Then
                        MessageBox.Show("Selected language not found. Please change language.", ProgramTitleShort)
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' language.txt beside the executable, read by both the Language setter and
        ''' GetAvaliableLanguages.
        ''' </summary>
        Public ReadOnly Property LatestLanguageFilePath() As String
            Get
                Return ProgramPath & "\language.txt"
            End Get
        End Property

        ''' <summary>
        ''' Scans at most the first eleven lines for the file tag and a /Language version: line. It
        ''' strips that 19-character prefix, turns commas into dots and trims tabs; non-numeric
        ''' version text returns 0 at once. Reading stops early only when the version line comes
        ''' after the tag, because a version found before the tag still needs the tag to be seen.
        ''' </summary>
        Private ReadOnly Property GetLanguageVersion(ByVal FromSR As StreamReader) As Double
            Get
                '/Language version: 2.1

                Dim Version As Double = 0
                Dim LineNo As Integer = 0
                Dim ValidTagFound As Boolean = False

                While Not FromSR.EndOfStream
                    Dim LineFromFile = FromSR.ReadLine
                    LineNo += 1
                    If LineFromFile.StartsWith("/Language version: ") Then
                        Dim VersionStr = LineFromFile.Remove(0, 19) 'Version: 1.0
                        VersionStr = VersionStr.Replace(",", ".")
                        VersionStr = VersionStr.Trim(ControlChars.Tab)
                        If IsNumeric(VersionStr) Then
                            Version = VersionStr
                            If ValidTagFound Then
                                Exit While
                            End If
                        Else
                            Return Nothing
                        End If
                    End If
                    If LineFromFile.StartsWith("/Brisavik LCC language file") Then
                        ValidTagFound = True
                    End If
                    ' LineNo is incremented before this test, so the eleventh line is still
                    ' examined before the loop stops.
                    If LineNo > 10 Then
                        Exit While
                    End If
                End While

                ' A version line without the "/Brisavik LCC language file" tag is not trusted and
                ' yields 0.
                If ValidTagFound Then
                    Return Version
                Else
                    Return Nothing
                End If
            End Get
        End Property

        ''' <summary>
        ''' Collects language names from every &lt;LANGUAGE&gt; row in column order, whereas the
        ''' Language setter stops at the first such row, so a name repeated across header rows
        ''' appears twice here. A missing file shows a message and gives an empty list.
        ''' </summary>
        Public ReadOnly Property GetAvaliableLanguages() As ArrayList
            Get
                Dim LangSupportedByLanguageFile As String = LatestLanguageFilePath
                Dim Languages As New ArrayList

                'Load language file
                If Not File.Exists(LangSupportedByLanguageFile) Then
                    MessageBox.Show("Language file does not exist." & ControlChars.NewLine & LangSupportedByLanguageFile, ProgramTitleShort)
                    Return Languages
                Else

                    'Load language file
                    Dim FromFile As New StreamReader(LangSupportedByLanguageFile)
                    Dim FileContent() As String = FromFile.ReadToEnd.Split(ControlChars.NewLine)
                    FromFile.Close()

                    'Skip first char (format symbol)
                    For i = 1 To FileContent.Length - 1
                        ' Only lines longer than one character lose their first character here.
                        If FileContent(i).Length > 1 Then
                            FileContent(i) = FileContent(i).Remove(0, 1)
                        End If
                    Next

                    'Find avaliable languages
                    For i = 0 To FileContent.Length - 1
                        If FileContent(i).StartsWith("<LANGUAGE>") Then
                            Dim LineContent() As String = FileContent(i).Split(Microsoft.VisualBasic.vbTab)
                            For Col = 1 To LineContent.Length - 1
                                Languages.Add(LineContent(Col))
                            Next

                        End If
                    Next

                    Return Languages
                End If
            End Get
        End Property

        ''' <summary>
        ''' Maps each key to its translated text; it is filled by the Language setter and read by
        ''' Translate. LanguageDictionaryBack maps translated text back to the key for starred rows
        ''' only.
        ''' </summary>
        Public LanguageDictionary As Dictionary(Of String, String)
        Public LanguageDictionaryBack As Dictionary(Of String, String)
        Public FileVersion As String
        Public FileVersionLuminaireFile As String
        Public EnergyPrices As Dictionary(Of String, String)
        Public LogoImageSize As Size
        Public LoadSettingsFromFileSuccessful As Boolean

        ''' <summary>
        ''' Main window position, size and state, saved together in this order under the Window
        ''' setting.
        ''' </summary>
        Public posX, posY, sizeX, sizeY As Integer
        ''' <summary>
        ''' Returns the translation of a key, or the key itself when it is missing, so untranslated
        ''' text still appears; the DebugMode message helps find missing keys.
        ''' </summary>
        Public ReadOnly Property Translate(ByVal Text As String) As String
            Get
                If LanguageDictionary.ContainsKey(Text) Then
                    Return LanguageDictionary.Item(Text)
                Else

                    If DebugMode Then
                        MessageBox.Show("Error reading language file. Error code: 0010 Line: " & Text & ControlChars.NewLine & "Please contact Brisavik for more information. (www.brisavik.example)", ProgramTitleShort)
                    End If

                    Return Text
                End If
            End Get
        End Property

        ''' <summary>
        ''' Late-bound, so any control or menu item whose Tag holds a language key can be passed;
        ''' its Text is set to that key's translation.
        ''' </summary>
        Public Function TranslateObject(ByVal Obj) As Boolean
            Obj.Text = Translate(Obj.tag.ToString)
        End Function

        ''' <summary>
        ''' The reverse of Translate, working only for rows written with a leading * in the language
        ''' file; unknown text is returned unchanged.
        ''' </summary>
        Public ReadOnly Property TranslateBack(ByVal Text As String)
            Get
                If LanguageDictionaryBack.ContainsKey(Text) Then
                    Return LanguageDictionaryBack.Item(Text)
                Else

                    If DebugMode Then
                        MessageBox.Show("Error reading language file. Error code: 0013 Line: " & Text & ControlChars.NewLine & "Program language: " & Language & ControlChars.NewLine & "Please contact Brisavik for more information. (www.brisavik.example)", ProgramTitleShort)
                    End If

                    Return Text
                End If
            End Get
        End Property

        Public prgWindowState As String
        Public ProjectFolder As String
        Public UnitWattage, UnitCurrency As String
        ''' <summary>
        ''' Output window geometry and splitter position, saved together in this order under the
        ''' Output setting.
        ''' </summary>
        Public OutputPosX, OutputPosY, OutputWidth, OutputHeight, OutputSplitterPosition As Integer
        Public OutputWindowState As String
        Public UsageFactorGuideSize As Size
        Public LampType As String
        Public PageMargins As Printing.Margins

        Public OutputZoom As String
        Public PDFPrinter As String
        Public DatabaseViewerSize As Size

        ''' <summary>
        ''' Contact details, saved as one pipe-joined setting in this order and read back by
        ''' position in LoadSettingsFromFile.
        ''' </summary>
        Public OurReferenceName, OurReferenceTelephone, OurReferenceFax, OurReferenceEmail, OurReferenceCompany1, OurReferenceCompany2, OurReferenceAddress1, OurReferenceAddress2 As String
        ''' <summary>
        ''' Logo image bytes, saved as Base64; the constructor starts the buffer as a single zero
        ''' byte.
        ''' </summary>
        Public OurLogoBuffer() As Byte
        ''' <summary>
        ''' Recent project paths joined with |, newest first, kept to at most ten by
        ''' AddRecentProject.
        ''' </summary>
        Public ResentProjFiles As String
        Public UsePopUpHelp As Boolean
        Public AskIfUseAutomaticUpdateCheck As Boolean
        Public NewAutomaticUpdateCheck As Boolean
        Public UpdatesMustBeConfirmed As Boolean
        Public TranslatePageID As Dictionary(Of String, String)
        Public PrinterPaperRect As Rectangle
        Public ColorValid, ColorInvalid, ColorInactive As Color
        Public ProjtreeFontNotExisting As Font
        Public ProjtreeFontExisting As Font

        ''' <summary>
        ''' Defaults are set first, LoadSettingsFromFile then overwrites those it finds, and
        ''' Language is assigned last so the language file is parsed once, for the loaded language.
        ''' DecimalChar must be set before the energy prices because AddDecimal uses it, and
        ''' LanguageDictionary must exist before Language is assigned.
        ''' </summary>
        Public Sub New()
            ProgramPath = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location)
            Dim Version As Version = Reflection.Assembly.GetExecutingAssembly.GetName.Version
            ' A build number of 0 is left out: assembly version 2.3.0.x gives 2.3, while 2.3.4.x
            ' gives 2.3.4.
            ProgramVersion = Version.Major & "." & Version.Minor & If(Version.Build > 0, "." & Version.Build, "")
            FileVersion = "2.0"
            FileVersionLuminaireFile = "1.0"
            DecimalChar = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            LanguageDictionary = New Dictionary(Of String, String)
            LanguageDictionaryBack = New Dictionary(Of String, String)
            EnergyPrices = New Dictionary(Of String, String)
            ' Default energy price per currency, stored as text with the culture's separator: with
            ' DecimalChar ',' the 1 for SEK is stored as 1,0.
            EnergyPrices.Add("EUR", AddDecimal(0.1))
            EnergyPrices.Add("NOK", AddDecimal(0.8))
            EnergyPrices.Add("SEK", AddDecimal(1))
            EnergyPrices.Add("DKK", AddDecimal(0.75))
            EnergyPrices.Add("GBP", AddDecimal(0.12))
            EnergyPrices.Add("USD", AddDecimal(0.12))
            ColorValid = Color.White
            ColorInvalid = Color.FromArgb(255, 200, 200)
            ColorInactive = SystemColors.Control
            ProjtreeFontNotExisting = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
            ProjtreeFontExisting = New Font("Microsoft Sans Serif", 8.25, FontStyle.Italic)
            OurLogoBuffer = {CByte(0)}
            LogoImageSize = New Size(400, 150)
            PageMargins = New Printing.Margins(50, 50, 50, 50)
            ' Default printable area, replaced by UpdatePrinterSettings when a page is printed.
            PrinterPaperRect = New Rectangle(50, 50, 727, 1069)
            sizeX = 1000 : sizeY = 720 : prgWindowState = "Normal"
            OutputWidth = 1000 : OutputHeight = 720 : OutputSplitterPosition = 250 : OutputWindowState = "Normal"
            UsageFactorGuideSize = New Size(640, 480)
            DatabaseViewerSize = New Size(900, 600)
            OutputZoom = "100%"
            UnitWattage = "W"
            UnitCurrency = "EUR"
            LampType = "ILCOS"
            ProjectFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            ResentProjFiles = ""
            PDFPrinter = ""
            NewPresenceMethod = True
            ShowWelcomeDialog = True
            NewAutomaticUpdateCheck = True
            UsePopUpHelp = True
            InnerLanguage = "English"
            ' LoadSettingsFromFile sets InnerLanguage directly rather than Language, so the
            ' language file is not parsed before the saved language is known.
            LoadSettingsFromFileSuccessful = LoadSettingsFromFile()
            ' Who has turned the automatic update check off is asked at start to turn it on again.
            AskIfUseAutomaticUpdateCheck = Not NewAutomaticUpdateCheck
            ' Assigning the property runs its setter, which fills the dictionaries; until this
            ' line Translate finds no keys.
            Language = InnerLanguage
        End Sub

        ''' <summary>The company database folder that the Updater writes to.</summary>
        Public ReadOnly Property CompanyDBPath() As String
            Get
                ' Each read builds a new Updater from the current ProgramCompany and paths and
                ' returns its LocalDBPath, so the result follows any change to ProgramCompany.
                Return New Updater(ProgramCompany, ProgramPath, ProgramSharedPath, "", False, False, "").LocalDBPath
            End Get
        End Property

        Public ReadOnly Property CompanyDBImagePath() As String
            Get
                Return CompanyDBPath & "\images"
            End Get
        End Property

        ''' <summary>The db.txt that ships with the program.</summary>
        Public ReadOnly Property CompanyDBBackupFilePath() As String
            Get
                Return ProgramPath & "\db\db.txt"
            End Get
        End Property

        ''' <summary>The user's "My luminaires" folder of .lccl files.</summary>
        Public ReadOnly Property MyDatabasePath() As String
            Get
                ' ProgramUserPath joins with a backslash, so every backslash is replaced by the
                ' platform separator; where that separator is /, the whole path uses /.
                Return Path.Combine(ProgramUserPath, "My luminaires").Replace("\", Path.DirectorySeparatorChar)
            End Get
        End Property

        ''' <summary>Number text with DecimalChar and always a decimal part: 12 gives "12,0" where DecimalChar is ",".</summary>
        Public Function AddDecimal(ByVal Number As Object) As String
            ' CStr formats the number by the current culture, and the separator that is not
            ' DecimalChar is then replaced by it: with DecimalChar ',' the input 12.5 gives 12,5.
            Dim Text As String = CStr(Number).Replace(If(DecimalChar = ",", ".", ","), DecimalChar)
            ' Empty text, or text that already holds the separator, is returned as is; 12
            ' otherwise becomes 12 followed by DecimalChar and 0.
            If Text = "" Or Text.Contains(DecimalChar) Then Return Text
            Return Text & DecimalChar & "0"
        End Function

        Public Function GetValidColor(ByVal Valid As Boolean) As Color
            Return If(Valid, ColorValid, ColorInvalid)
        End Function

        ''' <summary>
        ''' An unknown currency gives an empty string rather than a price.
        ''' </summary>
        Public Function GetDefaultEnergyPrice(ByVal Currency As String) As String
            If EnergyPrices.ContainsKey(Currency) Then Return EnergyPrices(Currency)
            Return ""
        End Function

        ''' <summary>
        ''' Removes every character that Path.GetInvalidFileNameChars lists, so a name containing a
        ''' slash comes back without it.
        ''' </summary>
        Public Function RemoveInvalidFileChars(ByVal Name As String) As String
            For Each Ch As Char In Path.GetInvalidFileNameChars
                Name = Name.Replace(Ch, "")
            Next
            Return Name
        End Function

        ''' <summary>Hands an address, mail link or folder to the desktop's opener.</summary>
        Public Sub OpenWithDesktop(ByVal Target As String)
            ' Windows' shell opens an address without a scheme in the browser; xdg-open needs one.
            If Target.StartsWith("www.") Then Target = "http://" & Target
            Try
                Process.Start(Target)
            Catch ex As System.ComponentModel.Win32Exception
                ' Mono 6.8 throws here instead of handing the target to xdg-open itself.
                Process.Start("xdg-open", """" & Target & """")
            End Try
        End Sub

        ''' <summary>Keeps the printable area of the page being printed.</summary>
        Public Sub UpdatePrinterSettings(ByVal e As Printing.PrintPageEventArgs)
            PrinterPaperRect = e.MarginBounds
        End Sub

        ''' <summary>The recent projects, newest first, as menu items with the path in Tag.</summary>
        Public ReadOnly Property SetRecentProjects() As ArrayList
            Get
                ' Each read builds a new list of new menu items from ResentProjFiles, skipping
                ' empty entries; each item shows the full path as its text.
                SetRecentProjects = New ArrayList
                For Each FilePath As String In ResentProjFiles.Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim Item As New ToolStripMenuItem(FilePath)
                    Item.Tag = FilePath
                    SetRecentProjects.Add(Item)
                Next
            End Get
        End Property

        ''' <summary>
        ''' Write-only with a parameter, so callers assign the path to AddRecentProject(menu). Any
        ''' earlier entry for the path is removed first, so it moves to the front instead of
        ''' repeating, and only the first ten entries are kept. Example: with b|c, adding c leaves
        ''' b, then gives c|b. TrimEnd drops the trailing | left when the list was empty.
        ''' </summary>
        Public WriteOnly Property AddRecentProject(ByVal Menu As ToolStripMenuItem) As String
            Set(ByVal FilePath As String)
                RemoveRecentProject(Menu, FilePath)
                ResentProjFiles = String.Join("|", (FilePath & "|" & ResentProjFiles).Split("|"c).Take(10)).TrimEnd("|"c)
                FillRecentProjects(Menu)
            End Set
        End Property

        Public Sub RemoveRecentProject(ByVal Menu As ToolStripMenuItem, ByVal FilePath As String)
            ' Drops every entry equal to FilePath and every empty entry, then rebuilds the menu.
            ResentProjFiles = String.Join("|", ResentProjFiles.Split("|"c).Where(Function(P) P <> FilePath And P <> ""))
            FillRecentProjects(Menu)
        End Sub

        Private Sub FillRecentProjects(ByVal Menu As ToolStripMenuItem)
            ' Clearing first makes the menu mirror ResentProjFiles after each change.
            Menu.DropDownItems.Clear()
            For Each Item As ToolStripItem In SetRecentProjects
                Menu.DropDownItems.Add(Item)
            Next
        End Sub

        Private ReadOnly Property SettingsFilePath() As String
            Get
                Return ProgramUserPath & "\settings.txt"
            End Get
        End Property

        ''' <summary>Writes the settings as lines of name, tab and value.</summary>
        Public Sub SaveSettingsToFile()
            ' Each setting becomes one line of name, tab and value. Number groups are comma-joined
            ' and the contact details pipe-joined, in the positions LoadSettingsFromFile reads
            ' back; the Booleans in Flags are written as True or False.
            Dim S As New Dictionary(Of String, String)
            S("Language") = Language
            S("Window") = String.Join(",", posX, posY, sizeX, sizeY, prgWindowState)
            S("Output") = String.Join(",", OutputPosX, OutputPosY, OutputWidth, OutputHeight, OutputSplitterPosition, OutputWindowState)
            S("OutputZoom") = OutputZoom
            S("UsageFactorGuideSize") = UsageFactorGuideSize.Width & "," & UsageFactorGuideSize.Height
            S("DatabaseViewerSize") = DatabaseViewerSize.Width & "," & DatabaseViewerSize.Height
            S("LampType") = LampType
            S("ProjectFolder") = ProjectFolder
            S("UnitWattage") = UnitWattage
            S("UnitCurrency") = UnitCurrency
            S("PageMargins") = String.Join(",", PageMargins.Left, PageMargins.Right, PageMargins.Top, PageMargins.Bottom)
            S("PDFPrinter") = PDFPrinter
            S("OurReference") = String.Join("|", OurReferenceName, OurReferenceTelephone, OurReferenceFax, OurReferenceEmail, OurReferenceCompany1, OurReferenceCompany2, OurReferenceAddress1, OurReferenceAddress2)
            S("OurLogo") = Convert.ToBase64String(OurLogoBuffer)
            S("RecentProjects") = ResentProjFiles
            S("Flags") = String.Join(",", UsePopUpHelp, NewAutomaticUpdateCheck, UpdatesMustBeConfirmed, ShowWelcomeDialog, DatabaseUpdateComplete)
            ' Creates the user folder first so the first save on a machine can write the file.
            Directory.CreateDirectory(ProgramUserPath)
            File.WriteAllLines(SettingsFilePath, S.Select(Function(Setting) Setting.Key & vbTab & Setting.Value))
        End Sub

        ''' <summary>Reads what SaveSettingsToFile wrote. False when the file is missing or incomplete.</summary>
        Public Function LoadSettingsFromFile() As Boolean
            ' Lines are read into a dictionary by name before any field is set, so a later line
            ' with the same name replaces an earlier one.
            If Not File.Exists(SettingsFilePath) Then Return False
            Dim S As New Dictionary(Of String, String)
            For Each Line As String In File.ReadAllLines(SettingsFilePath)
                ' The line is split at the first tab only, so a value may itself contain tabs;
                ' lines without a tab are ignored.
                Dim Parts() As String = Line.Split(New Char() {vbTab}, 2)
                If Parts.Length = 2 Then S(Parts(0)) = Parts(1)
            Next
            ' A missing name, or a value that does not convert, throws and makes the function
            ' return False. Fields assigned before that point keep their loaded values, and the
            ' rest keep the constructor's defaults.
            Try
                InnerLanguage = S("Language")
                Dim W() As String = S("Window").Split(","c)
                ' With Option Strict Off, the comma-separated texts are converted implicitly to
                ' Integer, while W(4) stays as the window state text.
                posX = W(0) : posY = W(1) : sizeX = W(2) : sizeY = W(3) : prgWindowState = W(4)
                Dim O() As String = S("Output").Split(","c)
                OutputPosX = O(0) : OutputPosY = O(1) : OutputWidth = O(2) : OutputHeight = O(3) : OutputSplitterPosition = O(4) : OutputWindowState = O(5)
                OutputZoom = S("OutputZoom")
                Dim G() As String = S("UsageFactorGuideSize").Split(","c)
                UsageFactorGuideSize = New Size(G(0), G(1))
                Dim D() As String = S("DatabaseViewerSize").Split(","c)
                DatabaseViewerSize = New Size(D(0), D(1))
                LampType = S("LampType")
                ProjectFolder = S("ProjectFolder")
                UnitWattage = S("UnitWattage")
                UnitCurrency = S("UnitCurrency")
                Dim M() As String = S("PageMargins").Split(","c)
                PageMargins = New Printing.Margins(M(0), M(1), M(2), M(3))
                PDFPrinter = S("PDFPrinter")
                Dim R() As String = S("OurReference").Split("|"c)
                OurReferenceName = R(0) : OurReferenceTelephone = R(1) : OurReferenceFax = R(2) : OurReferenceEmail = R(3)
                OurReferenceCompany1 = R(4) : OurReferenceCompany2 = R(5) : OurReferenceAddress1 = R(6) : OurReferenceAddress2 = R(7)
                OurLogoBuffer = Convert.FromBase64String(S("OurLogo"))
                ResentProjFiles = S("RecentProjects")
                Dim F() As String = S("Flags").Split(","c)
                ' The flags come back in the order SaveSettingsToFile joined them, and their True
                ' and False texts convert implicitly to Boolean.
                UsePopUpHelp = F(0) : NewAutomaticUpdateCheck = F(1)
                UpdatesMustBeConfirmed = F(2) : ShowWelcomeDialog = F(3) : DatabaseUpdateComplete = F(4)
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

    End Class

    ''' <summary>
    ''' The text of one input field, tied to a TreeNode. Every assignment to Text marks the project
    ''' unsaved and checks the value again; number fields are also normalised, and the node's
    ''' background shows whether the value is valid.
    ''' </summary>
    Public Class Value
        Dim Root As Root
        Dim InnerText As String = ""
        Dim InnerValueAsDouble As Double = 0R

        ''' <summary>
        ''' Root is needed because Text uses its DecimalChar and colours, and Project because Text
        ''' sets Project.Saved; the node passed in replaces the default TreeNode.
        ''' </summary>
        Public Sub New(ByVal SetRoot As Root, ByVal SetProject As Project, ByVal SetNode As TreeNode, Optional ByVal SetIsNumber As Boolean = False, Optional ByVal SetIsInteger As Boolean = False, Optional ByVal SetCheckMinValue As Boolean = False, Optional ByVal SetMinvalue As Double = 0, Optional ByVal SetMinValueAllowed As Boolean = True)
            Me.Root = SetRoot
            IsNumber = SetIsNumber
            IsInteger = SetIsInteger
            CheckMinValue = SetCheckMinValue
            MinValue = SetMinvalue
            MinValueAllowed = SetMinValueAllowed
            Me.Project = SetProject
            Node = SetNode
        End Sub


        ''' <summary>
        ''' Set by the Text setter, and False until the first assignment.
        ''' </summary>
        Public Valid As Boolean = False
        Public Property Text() As String
            Get
                Return InnerText
            End Get
            Set(ByVal value As String)
                ' The raw input is stored first, so input that fails the number check is kept
                ' exactly as typed.
                InnerText = value
                Project.Saved = False
                Valid = True

                ' A field that is not a number stays valid whatever its text.
                If IsNumber Then
                    Valid = Me.IsAValidNumber(InnerText)

                    If Not Valid Then
                        ' Invalid input makes the numeric value NaN, so any arithmetic using it
                        ' also gives NaN.
                        InnerValueAsDouble = Double.NaN
                    Else
                        ' Whichever separator is not Root.DecimalChar is replaced by it;
                        ' IsAValidNumber has already allowed at most one of the two.
                        Dim DecimalCharTmp As String = ","
                        If Root.DecimalChar = DecimalCharTmp Then DecimalCharTmp = "."
                        InnerText = InnerText.Replace(DecimalCharTmp, Root.DecimalChar)

                        ' Grouping spaces are removed before the implicit conversion to Double.
                        Dim TmpInnerText As String = InnerText.Replace(" ", "")
                        InnerValueAsDouble = TmpInnerText
                        If IsInteger Then
                            ' Math.Round rounds halves to even by default, so 2.5 becomes 2. A
                            ' space is then inserted every three digits from the right, turning
                            ' 1234567 into 1 234 567.
                            InnerText = Math.Round(InnerValueAsDouble, 0)
                            For i = InnerText.Length - 3 To 1 Step -3
                                InnerText = InnerText.Insert(i, " ")
                            Next
                        Else
                            ' The Double is turned back into text, DecimalChar and 0 are added
                            ' when no separator appears, and digits before the separator are
                            ' grouped by threes: 12345.5 with DecimalChar '.' becomes 12 345.5.
                            InnerText = InnerValueAsDouble
                            If InnerText.Contains(Root.DecimalChar) Then
                                If InnerText.LastIndexOf(Root.DecimalChar) = InnerText.Length Then
                                    InnerText &= "0"
                                End If
                            Else
                                InnerText &= Root.DecimalChar & "0"
                            End If
                            For i = InnerText.LastIndexOf(Root.DecimalChar) - 3 To 1 Step -3
                                InnerText = InnerText.Insert(i, " ")
                            Next
                        End If

                        ' With MinValueAllowed the minimum itself is valid, while without it the
                        ' value must be larger. With MinValue 0, an input of 0 is valid in the
                        ' first case and invalid in the second.
                        If CheckMinValue Then
                            If MinValueAllowed Then
                                If InnerValueAsDouble < MinValue Then
                                    Valid = False
                                End If
                            Else
                                If InnerValueAsDouble <= MinValue Then
                                    Valid = False
                                End If
                            End If
                        End If
                    End If
                End If

                ' The colour is taken from the late-bound IsValid member of the node's Tag, not
                ' from this instance's Valid field.
                If Node.Tag.IsValid Then
                    Node.BackColor = Root.ColorValid
                Else
                    Node.BackColor = Root.ColorInvalid
                End If

            End Set
        End Property
        ''' <summary>
        ''' Accepts only digits, spaces and at most one '.' or ','. A minus sign or any letter
        ''' rejects the text, as do a lone separator, empty text and a single space; for example, 1
        ''' 234,5 passes and 1,2.3 fails.
        ''' </summary>
        Private ReadOnly Property IsAValidNumber(ByVal Str As String) As Boolean
            Get
                Dim DecimalCharFound As Boolean = False

                If (Str = ",") Or (Str = ".") Then
                    Return False
                End If

                If (Str = "") Or (Str = " ") Then Return False

                For Each Ch As Char In Str
                    Dim ChCode As Integer = Ch.GetHashCode
                    Select Case Ch
                        Case "."c, ","c 'Decimal char
                            If DecimalCharFound Then Return False
                            DecimalCharFound = True
                        Case " "c ' space
                        Case "0"c To "9"c ' 0..9
                        Case Else
                            Return False
                    End Select
                Next
                Return True
            End Get
        End Property
        ''' <summary>
        ''' The last parsed number boxed as Object: 0 before any valid number has been set, NaN
        ''' after invalid input.
        ''' </summary>
        Public ReadOnly Property ValueAsDouble() As Object
            Get
                Return InnerValueAsDouble
            End Get
        End Property
        Public Project As Project
        Public Node As TreeNode = New TreeNode
        Public IsNumber As Boolean = False
        Public IsInteger As Boolean = False
        ''' <summary>
        ''' CheckMinValue, MinValue and MinValueAllowed are read only when IsNumber is set and the
        ''' text has passed the number check.
        ''' </summary>
        Public CheckMinValue As Boolean = False
        Public MinValue As Double = 0R
        Public MinValueAllowed As Boolean = True
    End Class
End Class
