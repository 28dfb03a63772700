Imports ZendaFen.LCCclass
Imports System.Net
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography


''' <summary>
''' Keeps one configured set of base locations and derives every local path and public URL from
''' them. It compares local and published versions of the program, the database and the shared
''' language file, downloads content through a fixed proxy, decompresses the database, keeps product
''' images in step with the database, and checks the server with a random key.
''' </summary>
Public Class Updater


#Region "Properties"


    ''' <summary>
    ''' Only the Bellelio value selects its own database folder and URL; every other enum value
    ''' falls through to the Brisavik folder in LocalDBPath and PublicDBUrl.
    ''' </summary>
    Private programCompany As LCCclass.ProgramCompanies

    ' Data set when initializing
    Private ProgramPath As String = ""
    ''' <summary>
    ''' Root of local storage: the database folder, the updater executable and the shared language
    ''' file all sit below this directory and are joined with "\".
    ''' </summary>
    Private SharedDir As String = ""
    ''' <summary>
    ''' Base address with no trailing slash; every public property appends a path starting with "/",
    ''' so a trailing slash here would double it.
    ''' </summary>
    Private PublicUrl As String = ""


    ''' <summary>
    ''' When left empty, PublicProgramVersionFileUrl falls back to "update.txt" in the
    ''' program_update folder.
    ''' </summary>
    Private UpdaterInfoFileName As String
    ''' <summary>
    ''' Holds unique lowercase image file names. UpdateDBImageList fills it. UpdateDBImages,
    ''' RemoveUnusedDBImages and ImageFileUpdateCountEstimation read it, so the list must be built
    ''' before they run.
    ''' </summary>
    Private DBImages As New ArrayList



    ''' <summary>
    ''' Stores the locations and flags and works out the decimal separators that
    ''' ConvertStringToDouble needs; nothing is downloaded or read here.
    ''' </summary>
    Public Sub New(ByVal getProgramCompany As LCCclass.ProgramCompanies, _
                   ByVal SetProgramPath As String, _
                   ByVal SetSharedDir As String, _
                   ByVal SetPublicUrl As String, _
                   ByVal SetDoMaximumUpdate As Boolean, _
                   ByVal SetUpdatesMustBeConfirmed As Boolean, _
                   Optional ByVal SetUpdaterInfoFileName As String = "")

        programCompany = getProgramCompany

        ProgramPath = SetProgramPath
        SharedDir = SetSharedDir
        PublicUrl = SetPublicUrl
        DoMaximumUpdate = SetDoMaximumUpdate
        UpdatesMustBeConfirmed = SetUpdatesMustBeConfirmed
        ' Program updates are marked for install at once unless they must be confirmed first; a
        ' confirmation step is expected to set this flag later.
        InstallProgramUpdates = Not SetUpdatesMustBeConfirmed
        UpdaterInfoFileName = SetUpdaterInfoFileName

        'Convert string to double can use both ','- and '.'-comma
        CorrectComma = 0.1
        ' Assigning 0.1 to a String formats it with the current culture, for example "0,1" under a
        ' comma-decimal culture, so character 1 is that culture's decimal separator.
        CorrectComma = CorrectComma.Chars(1)

        IncorrectComma = ","
        ' Whichever of "," and "." is not the culture's separator becomes the one
        ' ConvertStringToDouble replaces.
        If CorrectComma = "," Then IncorrectComma = "."
    End Sub


    ' Public location of the program version text file.
    Public ReadOnly Property PublicProgramVersionFileUrl() As String
        Get
            If UpdaterInfoFileName = "" Then
                Return PublicUrl & "/program_update/update.txt"
            Else
                Return PublicUrl & "/program_update/" & UpdaterInfoFileName
            End If
        End Get
    End Property


    Public ReadOnly Property LocalDBPath() As String
        Get
            ' Example: SharedDir "C:\Shared" with the Bellelio value gives
            ' "C:\Shared\db\Bellelio"; the database file, the image folder and the lock path are
            ' all built from this result.
            Select Case programCompany
                Case ProgramCompanies.Bellelio
                    Return SharedDir & "\db\Bellelio"
                Case Else
                    Return SharedDir & "\db\Brisavik"
            End Select
        End Get
    End Property

    Public ReadOnly Property PublicDBUrl() As String
        Get
            Select Case programCompany
                Case ProgramCompanies.Bellelio
                    Return PublicUrl & "/databases/Bellelio"
                Case Else
                    Return PublicUrl & "/databases/Brisavik"
            End Select
        End Get
    End Property

    ' Local file location of database file
    Public ReadOnly Property LocalDBFilePath() As String
        Get
            Return LocalDBPath & "\db.txt"
        End Get
    End Property


    ' Public location of databse file.
    Public ReadOnly Property PublicDBCompressedFileUrl() As String
        Get
            Return PublicDBUrl & "/db.comp"
        End Get
    End Property


    ' Public location of database version text file
    Public ReadOnly Property PublicDBVersionUrl() As String
        Get
            Return PublicDBUrl & "/Version.txt"
        End Get
    End Property


    ' Local directory location of database image files.
    Public ReadOnly Property LocalImageFilesDir() As String
        Get
            Return LocalDBPath & "\images"
        End Get
    End Property

    ' Public location of product image files
    Public ReadOnly Property PublicImageFileUrl() As String
        Get
            Return PublicDBUrl & "/images"
        End Get
    End Property


    ' Public location of the update program
    Public ReadOnly Property PublicUpdaterURL() As String
        Get
            Return PublicUrl & "/program_update/updater/LCC_upd.exe"
        End Get
    End Property


    ' Local directory location of the updater program
    Public ReadOnly Property LocalUpdaterPath() As String
        Get
            Return SharedDir & "\LCC_upd.exe"
        End Get
    End Property


    ' Public directory location of shared language file
    Public ReadOnly Property PublicLanguageURL() As String
        Get
            Return PublicUrl & "/language.txt"
        End Get
    End Property


    ' Local directory location of shared language file
    Public ReadOnly Property LocalSharedLanguagePath() As String
        Get
            Return SharedDir & "\language.txt"
        End Get
    End Property

    ''' <summary>
    ''' These three flags are public fields, so callers may change them after construction; the
    ''' constructor only sets their starting values.
    ''' </summary>
    Public DoMaximumUpdate As Boolean = True
    Public UpdatesMustBeConfirmed As Boolean = False
    Public InstallProgramUpdates As Boolean = False
    Private InnerLockedFilePath As String = ""
    ''' <summary>
    ''' Holds the path of the file this class is writing at the moment, or "" when no write is
    ''' running. Each write sets it just before starting and clears it afterwards, so another thread
    ''' can see which file is busy. The setter locks on the instance.
    ''' </summary>
    Public Property LockedFilePath() As String
        Get
            Return InnerLockedFilePath
        End Get
        Set(ByVal value As String)
            SyncLock Me
                InnerLockedFilePath = value
            End SyncLock
        End Set
    End Property

    Public Enum UpdateStatusOptions As SByte
        NotChecked
        UpdateAvaliable
    End Enum
    ''' <summary>
    ''' Starts as NotChecked; the class never sets it itself, so callers must record the result of a
    ''' check here.
    ''' </summary>
    Public UpdateStatus As UpdateStatusOptions = UpdateStatusOptions.NotChecked

#End Region


#Region "Brisavik Synchronizer Application"


    ' Method returns TRUE if program version is up to date.
    Default Public ReadOnly Property ProgramIsUpToDate(ByVal CurrentProgramVersion As String) As Boolean
        Get
            ' Each access downloads the version file again. Download returns a one-byte array on
            ' failure, so a length above 1 marks real content.
            Dim VersonFileStream As New MemoryStream(Download(PublicProgramVersionFileUrl))
            Dim versionSR As StreamReader
            Dim linestr As String


            If VersonFileStream.Length > 1 Then
                versionSR = New StreamReader(VersonFileStream)
                Do While versionSR.EndOfStream = False
                    linestr = versionSR.ReadLine
                    ' The match ignores case, and the first 8 characters ("version:") are cut off
                    ' before the rest is parsed as a version number.
                    If linestr.ToLower.StartsWith("version:") Then
                        ' Local versions is updated but need to update program version storage
                        Dim NewVersion As New VersionNumber(linestr.Remove(0, 8))
                        Dim CurrentVersion As New VersionNumber(CurrentProgramVersion)
                        versionSR.Close()

                        ' The program counts as out of date only when the published version
                        ' compares greater; an equal or older published version counts as up to
                        ' date.
                        If NewVersion.IsGratherThen(CurrentVersion) Then
                            Return False
                        Else
                            Return True
                        End If
                    End If
                Loop
                versionSR.Close()
                ' A downloaded file with no version line makes the program count as out of date.
                Return False
            Else
                ' A failed or empty download counts as up to date, so no update is offered while
                ' the server cannot be reached.
                Return True
            End If
        End Get
    End Property


#End Region

#Region "Database Synchronizer Application"


    ' Local version of the database file
    Public ReadOnly Property InstalledDBVersion() As Double
        Get
            Dim VersionSR As StreamReader
            Dim linestr As String

            ' Unlike InstalledDBVersionAsString, the line must start with "Version:" in exactly
            ' that case to be recognised.
            If File.Exists(LocalDBFilePath) Then
                VersionSR = New StreamReader(LocalDBFilePath)

                Do While VersionSR.EndOfStream = False
                    linestr = VersionSR.ReadLine
                    If linestr.StartsWith("Version:") Then
                        VersionSR.Close()
                        ' A missing file, a missing version line or unparsable text all give 0, so
                        ' any positive published version counts as newer.
                        Return ConvertStringToDouble(linestr.Remove(0, 8))
                    End If
                Loop
                VersionSR.Close()
                Return 0
            Else
                Return 0
            End If
        End Get
    End Property


    ' Local version of the database file in string format
    Public ReadOnly Property InstalledDBVersionAsString() As String
        Get
            Dim VersionSR As StreamReader
            Dim linestr As String

            If File.Exists(LocalDBFilePath) Then
                VersionSR = New StreamReader(LocalDBFilePath)

                Do While VersionSR.EndOfStream = False
                    linestr = VersionSR.ReadLine
                    If linestr.ToLower.StartsWith("version:") Then
                        VersionSR.Close()
                        linestr = linestr.Remove(0, 8)
                        ' Tabs are removed for display; "-" below marks a missing file or a
                        ' missing version line.
                        Return linestr.Replace(ControlChars.Tab, "")
                    End If
                Loop
                VersionSR.Close()
                Return "-"
            Else
                Return "-"
            End If
        End Get
    End Property


    ' Database file version number in string format
    Public ReadOnly Property DBVersionAsString() As String
        Get
            ' On a failed download the stream holds a single zero byte. That reads as one line
            ' with no version prefix, so the result falls through to "0.0".
            Dim VersonFileStream As New MemoryStream(Download(PublicDBVersionUrl))
            Dim versionSR As New StreamReader(VersonFileStream)
            Dim linestr As String

            Do While versionSR.EndOfStream = False
                linestr = versionSR.ReadLine
                If linestr.ToLower.StartsWith("version:") Then
                    versionSR.Close()
                    Return linestr.Remove(0, 8).Replace(ControlChars.Tab, "")
                End If
            Loop
            versionSR.Close()
            Return "0.0"
        End Get
    End Property


    ' Return true if the local version of the database file is up to date
    Public ReadOnly Property DBIsUpToDate() As Boolean
        Get
            ' The published text and the local text both go through ConvertStringToDouble.
            ' Example: "1.10" against an installed 1.1 gives equal values, so the database counts
            ' as up to date; only a strictly higher published number triggers an update.
            Dim PublicVersion As Double = ConvertStringToDouble(DBVersionAsString)

            If PublicVersion > InstalledDBVersion Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property


    ' Download a new database file, and update, creating if necessary,
    ' the database folder as needed. Return true if successful
    Public Function UpdateDBPublic() As Boolean
        ' The compressed database must be more than one byte to tell it apart from a failed
        ' download. The folder is created if missing, and the decompressed bytes then replace
        ' db.txt in full. Any failure returns False, and a failed write clears LockedFilePath.
        Dim DownloadBuffer() As Byte = Download(PublicDBCompressedFileUrl)
        If DownloadBuffer.Length > 1 Then
            Dim DataBaseBuffer() As Byte = Decompress(DownloadBuffer)
            If DataBaseBuffer.Length > 0 Then
                If Directory.Exists(Path.GetDirectoryName(LocalDBFilePath)) = False Then
                    Try
                        Directory.CreateDirectory(Path.GetDirectoryName(LocalDBFilePath))
                    Catch e As Exception
                        Return False
                    End Try
                End If

                ' LockedFilePath is set for the duration of the write and cleared on both the
                ' success path and the failure path.
                LockedFilePath = LocalDBFilePath
                Try
                    File.WriteAllBytes(LocalDBFilePath, DataBaseBuffer)
                Catch e As Exception
                    LockedFilePath = ""
                    Return False
                End Try
                LockedFilePath = ""

                Return True
            End If
        End If
        Return False
    End Function

    ' Replace the local database file
    ' CompressedFilePath is the path to the compressed database file
    Public Function UpdateDBLocal(ByVal CompressedFilePath As String) As Boolean
        ' Reads a compressed file from disk and writes its decompressed content over db.txt. An
        ' empty file returns False; read or write errors are not caught here and reach the caller.
        Dim DataBaseBuffer() As Byte = File.ReadAllBytes(CompressedFilePath)

        If DataBaseBuffer.Length > 0 Then
            LockedFilePath = LocalDBFilePath
            File.WriteAllBytes(LocalDBFilePath, Decompress(DataBaseBuffer))
            LockedFilePath = ""

            Return True
        End If
        Return False
    End Function

    ' Return a list of all product image file names, from the local
    ' database file.
    Public Function UpdateDBImageList() As ArrayList
        ' The list is cleared first, so a failed or partial parse never mixes old and new names.
        DBImages.Clear()

        LockedFilePath = LocalDBFilePath
        Dim DBText As StreamReader = New StreamReader(LocalDBFilePath)
        Dim AllRows() As String = DBText.ReadToEnd.Split(ControlChars.CrLf)
        DBText.Close()
        LockedFilePath = ""

        ' Every row but the first loses its first character, so each of those rows must carry one
        ' leading character left over from the line split, such as the line feed of a CR LF pair.
        For ii As Integer = 1 To AllRows.Length - 1
            AllRows(ii) = AllRows(ii).Remove(0, 1)
        Next

        Dim IsTableHeaderRow As Boolean = False
        Dim DBImageColum As Integer = -1
        Dim RowCells() As String
        Dim ImageName As String
        ' Lines starting with "/" and the "Version:" line are skipped. The first line left is
        ' taken as the header, and every later line is a data row.
        For ii As Integer = 0 To AllRows.Length - 1
            ' Check to see if the row is start of a new langage.
            If AllRows(ii).StartsWith("/") Then Continue For
            If AllRows(ii).StartsWith("Version:") Then Continue For

            ' Read the row.
            RowCells = AllRows(ii).Split(ControlChars.Tab)

            ' Get the row type
            If IsTableHeaderRow = False Then
                IsTableHeaderRow = True


                ' Find where the image name is listed.
                For jj As Integer = 0 To RowCells.Length - 1
                    ' The header cell must equal "Image name" exactly. Example: the header
                    ' "Id<tab>Name<tab>Image name" sets the column to 2.
                    If RowCells(jj) = "Image name" Then
                        DBImageColum = jj
                        Exit For
                    End If
                Next

                ' If column is not found, return an empty table.
                If DBImageColum < 0 Then Return DBImages
            Else

                ' Rows too short to reach the image column are skipped. Names are lowercased and
                ' duplicates dropped. Example: the row "7<tab>Chair<tab>Chair.JPG" adds
                ' "chair.jpg".
                If RowCells.Length > DBImageColum Then
                    ImageName = RowCells(DBImageColum).ToLower
                    If Not DBImages.Contains(ImageName) Then
                        DBImages.Add(ImageName)
                    End If
                End If
            End If

        Next

        Return DBImages
    End Function

    ' Update product image files, must be done before
    ' the database files is updated
    Public Function UpdateDBImages(ByVal WorkerToReportTo As System.ComponentModel.BackgroundWorker) As Boolean
        ' Relies on DBImages from UpdateDBImageList. Each listed image is downloaded when it is
        ' missing locally or its published length differs from the local file's length. Returns
        ' False only if the folder cannot be created or the worker asks to cancel.
        If Directory.Exists(LocalImageFilesDir) = False Then
            Try
                Directory.CreateDirectory(LocalImageFilesDir)
            Catch e As Exception
                Return False
            End Try
        End If

        ' The estimate counts one step per listed image plus two for each file expected to change.
        ' Example: 300 listed images and 280 local files give 300 + 20 * 2 = 340.
        Dim TotalCount As Integer = DBImages.Count + ImageFileUpdateCountEstimation(Directory.GetFiles(LocalImageFilesDir).Length) * 2
        Dim CompletedCount As Integer = 0
        Dim ReportCompletedCount As Integer = 0
        ' The "/" division gives a Double, which rounds on conversion to Integer. Example: 340 /
        ' 1000 = 0.34 becomes 0, which is then raised to 1, so progress is reported about every
        ' second step.
        Dim UpdatePrecentStep As Integer = TotalCount / 1000
        If UpdatePrecentStep < 1 Then UpdatePrecentStep = 1

        Dim LocalFilePath As String
        Dim PublicUrlpath As String
        For Each ImageName As String In DBImages

            If WorkerToReportTo.CancellationPending Then Return False

            LocalFilePath = LocalImageFilesDir & "\" & ImageName
            ' Names come from the database text, so a name such as "..\..\x.jpg" that resolves
            ' outside the image folder is skipped rather than written.
            If Not IsInsideDirectory(LocalFilePath, LocalImageFilesDir) Then Continue For
            PublicUrlpath = PublicImageFileUrl & "/" & ImageName

            ' Files already on disk are compared by byte length only, so a changed image with the
            ' same length is not fetched again.
            If File.Exists(LocalFilePath) Then
                ' Download new file
                Dim CompareLenght As Integer = File.ReadAllBytes(LocalFilePath).Length

                ' Download the content.
                Dim DownloadBuffer(0) As Byte
                If DownloadIfNew(PublicUrlpath, CompareLenght, DownloadBuffer) Then
                    ' Write the content to a new file.
                    LockedFilePath = LocalFilePath
                    File.WriteAllBytes(LocalFilePath, DownloadBuffer)
                    LockedFilePath = ""
                    CompletedCount += 2
                    ReportCompletedCount += 2
                End If

            Else
                Dim DownloadBuffer() As Byte = Download(PublicUrlpath)

                If DownloadBuffer.Length > 1 Then
                    LockedFilePath = LocalFilePath
                    File.WriteAllBytes(LocalFilePath, DownloadBuffer)
                    LockedFilePath = ""
                    CompletedCount += 2
                    ReportCompletedCount += 2
                End If
            End If

            ' Each image adds one step and each written file adds two more, which matches the
            ' weights used in TotalCount.
            CompletedCount += 1
            ReportCompletedCount += 1

            If ReportCompletedCount > UpdatePrecentStep Then
                ReportCompletedCount = 0
                WorkerToReportTo.ReportProgress(CompletedCount / TotalCount * 100)
            End If

        Next

        Return True
    End Function


    ' Returns true if FilePath resolves to a location inside BaseDir.
    Private Function IsInsideDirectory(ByVal FilePath As String, ByVal BaseDir As String) As Boolean
        Try
            ' A separator is appended to the base so that a sibling folder such as "images2" does
            ' not pass the prefix test. Example: base "C:\S\db\X\images" and file
            ' "C:\S\db\X\images\a.jpg" gives True, while "C:\S\db\a.jpg" gives False. Any path
            ' error gives False.
            Dim FullBase As String = Path.GetFullPath(BaseDir).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim FullPath As String = Path.GetFullPath(FilePath)
            Return FullPath.StartsWith(FullBase, StringComparison.OrdinalIgnoreCase)
        Catch e As Exception
            Return False
        End Try
    End Function

    Public Function RemoveUnusedDBImages(ByVal WorkerToReportTo As System.ComponentModel.BackgroundWorker) As Boolean
        ' The image folder must already exist, since GetFiles throws otherwise; UpdateDBImages
        ' creates it.
        Dim LocalImageFiles As String() = Directory.GetFiles(LocalImageFilesDir)
        Dim TotalCount As Integer = DBImages.Count + ImageFileUpdateCountEstimation(LocalImageFiles.Length) * 2
        Dim CompletedCount As Integer = 0
        Dim ReportCompletedCount As Integer = 0
        Dim UpdatePrecentStep As Integer = TotalCount / 1000
        If UpdatePrecentStep < 1 Then UpdatePrecentStep = 1

        Dim ImageName As String

        For Each LocalFilePath As String In LocalImageFiles
            If WorkerToReportTo.CancellationPending Then Return False

            ImageName = Path.GetFileName(LocalFilePath).ToLower
            ' Only .jpg and .jpeg files are removed, and only when their lowercase name is not in
            ' DBImages. If the list is empty, every such file is deleted.
            If ImageName.EndsWith(".jpg") Or ImageName.EndsWith(".jpeg") Then
                If Not DBImages.Contains(ImageName) Then
                    File.Delete(LocalFilePath)

                    CompletedCount += 2
                    ReportCompletedCount += 2
                End If
            End If

            CompletedCount += 1
            ReportCompletedCount += 1

            If ReportCompletedCount > UpdatePrecentStep Then
                ReportCompletedCount = 0
                WorkerToReportTo.ReportProgress(CompletedCount / TotalCount * 100)
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Returns the absolute difference between the real file count and the number of listed images.
    ''' Example: 280 files against 300 images gives 20, and 320 files gives 20 as well.
    ''' </summary>
    Public ReadOnly Property ImageFileUpdateCountEstimation(ByVal RealCount As Integer) As Integer
        Get
            If RealCount > DBImages.Count Then
                Return RealCount - DBImages.Count
            Else
                Return DBImages.Count - RealCount
            End If
        End Get
    End Property


#End Region

#Region "Language File Updates"


    Public ReadOnly Property LanguageIsUpToDate() As Boolean
        Get
            ' The local value is the higher of the shared file and the copy in the program folder.
            ' The public value is 0 when the download fails, so an unreachable server counts as up
            ' to date.
            Dim LocalVersion As Double = LocalLanguageVersion
            Dim PublicVersion As Double = PublicLanguageVersion

            If PublicVersion > LocalVersion Then
                Return False
            Else
                Return True
            End If

        End Get
    End Property


    ' Downloads the shared language file version.
    ' Returns language verion as double
    Private ReadOnly Property PublicLanguageVersion() As Double
        Get
            Dim DownloadBuffer(0) As Byte
            Try
                ' The response is read as a stream with no length check; any network or parse
                ' exception gives 0.
                Dim WebRequest As WebRequest = WebRequest.Create(PublicLanguageURL)
                Dim WebProxy As New WebProxy("www.vendor.example", True)
                WebRequest.Proxy = WebProxy
                Dim WebResponse As WebResponse = WebRequest.GetResponse
                Dim VersonFileStream As New StreamReader(WebResponse.GetResponseStream)

                Dim VersionBuffer As Double = GetLanguageVersion(VersonFileStream)

                'Clean the connection
                WebResponse.Close()
                WebRequest.Abort()

                Return VersionBuffer
            Catch e As Exception
                Return 0
            End Try
        End Get
    End Property


    ''' <summary>
    ''' Starts at 0 and takes the shared copy's version, then raises it if the program folder holds
    ''' a newer copy. Example: shared 1.2 and program folder 1.5 give 1.5.
    ''' </summary>
    Private ReadOnly Property LocalLanguageVersion() As Double
        Get
            Dim LanguageVersion As Double = 0
            Dim VersionSR As StreamReader
            Dim VersionSR2 As StreamReader
            Dim NewVersionNumber As Double

            If File.Exists(LocalSharedLanguagePath) Then
                ' Find the language version number
                VersionSR = New StreamReader(LocalSharedLanguagePath)
                LanguageVersion = GetLanguageVersion(VersionSR)
                VersionSR.Close()
            End If

            ' Update the diffault directory
            If File.Exists(ProgramPath & "\language.txt") Then
                VersionSR2 = New StreamReader(ProgramPath & "\language.txt")
                NewVersionNumber = GetLanguageVersion(VersionSR2)

                If NewVersionNumber > LanguageVersion Then
                    LanguageVersion = NewVersionNumber
                End If
                VersionSR2.Close()
            End If

            Return LanguageVersion
        End Get
    End Property

    ''' <summary>
    ''' Reads at most eleven lines. A version is accepted only when the marker header line
    ''' "/Brisavik LCC language file" also appears within those lines; otherwise the result is 0.
    ''' </summary>
    Private ReadOnly Property GetLanguageVersion(ByVal FromSR As StreamReader) As Double
        Get
            Dim tempstr As String
            Dim checkstr As String
            Dim checkNumber As Integer = 0
            Dim Version As Double = 0
            Dim IsLanguageFile As Boolean = False

            Do Until FromSR.EndOfStream
                tempstr = FromSR.ReadLine
                checkNumber += 1

                ' Read the version number
                If tempstr.StartsWith("/Language version: ") Then
                    ' The prefix "/Language version: " is 19 characters long. Commas become dots
                    ' and tabs are trimmed, so "1,5" and "1.5" both parse as 1.5 under the
                    ' invariant culture.
                    checkstr = tempstr.Remove(0, 19)
                    checkstr = checkstr.Replace(",", ".")
                    checkstr = checkstr.Trim(ControlChars.Tab)
                    ' Reading stops once a version is parsed and the marker has already been seen.
                    ' If the marker comes after the version line, the loop goes on until the line
                    ' limit and still keeps the parsed value.
                    If Double.TryParse(checkstr, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Version) Then
                        If IsLanguageFile Then Exit Do
                    Else
                        ' An unparsable version line ends the scan at once with 0, whatever
                        ' follows.
                        Return 0
                    End If
                End If

                If tempstr.StartsWith("/Brisavik LCC language file") Then
                    IsLanguageFile = True
                End If

                ' checkNumber is incremented before this test, so the loop exits after the
                ' eleventh line.
                If checkNumber > 10 Then
                    Exit Do
                End If
            Loop

            If IsLanguageFile Then
                Return Version
            Else
                Return 0
            End If
        End Get
    End Property

#End Region

#Region "Downloading"

    ''' <summary>
    ''' Swaps the other separator for the culture's own, then parses with the current culture.
    ''' Example: under a comma culture "1.25" becomes "1,25" and gives 1.25. Text that still fails
    ''' to parse gives 0.
    ''' </summary>
    Private ReadOnly Property ConvertStringToDouble(ByVal Str As String) As Double
        Get
            ' Replace all commas with the correct comma.
            Str = Str.Replace(IncorrectComma, CorrectComma)

            ' Try to convert the text to a double
            Dim dbl As Double
            If Double.TryParse(Str, dbl) Then
                Return dbl
            End If

            Return 0
        End Get
    End Property
    Private CorrectComma As String
    Private IncorrectComma As String

    ' Download the content of a file.
    Public Function Download(ByVal Url As String) As Byte()

        ' The buffer is sized from the response's ContentLength and filled one byte at a time. Any
        ' exception gives a one-element array, which callers reject with a Length > 1 test, so a
        ' real one-byte body looks the same as a failure.
        Dim DownloadBuffer(0) As Byte
        Dim WebResponse As WebResponse = Nothing
        Try
            Dim WebRequest As WebRequest = WebRequest.Create(Url)
            Dim WebProxy As New WebProxy("updates.example", True)
            WebRequest.Proxy = WebProxy
            WebResponse = WebRequest.GetResponse
            ReDim DownloadBuffer(WebResponse.ContentLength - 1)

            For ii As Integer = 0 To DownloadBuffer.Length - 1
                DownloadBuffer(ii) = WebResponse.GetResponseStream.ReadByte
            Next


            'Clean the connectionn
            WebResponse.Close()
            WebRequest.Abort()
            Return DownloadBuffer
        Catch e As Exception
            If WebResponse IsNot Nothing Then WebResponse.Close()
            Return New Byte(0) {}
        End Try

    End Function

    ''' <summary>
    ''' Works like Download above, but returns the one-element failure array when the worker
    ''' requests cancellation.
    ''' </summary>
    Public Function Download(ByVal Url As String, ByVal WorkerToReportTo As System.ComponentModel.BackgroundWorker) As Byte()

        Dim DownloadBuffer(0) As Byte
        Dim WebResponse As WebResponse = Nothing
        Try
            Dim WebRequest As WebRequest = WebRequest.Create(Url)
            Dim WebProxy As New WebProxy("updates.example", True)
            WebRequest.Proxy = WebProxy
            WebResponse = WebRequest.GetResponse
            ReDim DownloadBuffer(WebResponse.ContentLength - 1)
            Dim ReportCounter As Integer = 0

            For ii As Integer = 0 To DownloadBuffer.Length - 1
                DownloadBuffer(ii) = WebResponse.GetResponseStream.ReadByte
                ReportCounter += 1

                ' Cancellation is checked and progress reported once every 1025 bytes. Example:
                ' for a 10,000-byte body the first report comes at index 1025, which gives 10.25,
                ' sent as 10 percent.
                If ReportCounter > 1024 Then
                    If WorkerToReportTo.CancellationPending = True Then
                        WebResponse.Close()
                        WebRequest.Abort()
                        Return New Byte(0) {}
                    Else
                        ReportCounter = 0
                        WorkerToReportTo.ReportProgress(ii / DownloadBuffer.Length * 100)
                    End If
                End If
            Next

            'Clean the connectionn
            WebResponse.Close()
            WebRequest.Abort()
            Return DownloadBuffer
        Catch e As Exception
            If WebResponse IsNot Nothing Then WebResponse.Close()
            Return New Byte(0) {}
        End Try

    End Function


    ' Download if the content is different of a file.
    ' Returns true if the content is differet.
    Private Function DownloadIfNew(ByVal Url As String, ByVal CompareWithLength As Integer, ByRef DownloadBuffer() As Byte) As Boolean
        ' DownloadBuffer is replaced only when the function returns True. A failed request, a
        ' length equal to CompareWithLength, or a read error all return False and leave the
        ' caller's buffer unchanged.
        Dim WebRequest As WebRequest = WebRequest.Create(Url)
        Dim WebResponse As WebResponse

        Try
            Dim WebProxy As New WebProxy("updates.example", True)
            WebRequest.Proxy = WebProxy
            WebResponse = WebRequest.GetResponse
        Catch e As Exception
            WebRequest.Abort()
            Return False
        End Try

        ' Check to see if the content length is the same.
        If CompareWithLength = WebResponse.ContentLength Then
            ' Equal lengths are taken to mean unchanged content, so no body is read.
            WebResponse.Close()
            WebRequest.Abort()
            Return False
        End If

        Try
            ReDim DownloadBuffer(WebResponse.ContentLength - 1)

            For ii As Integer = 0 To DownloadBuffer.Length - 1
                DownloadBuffer(ii) = WebResponse.GetResponseStream.ReadByte
            Next
        Catch e As Exception
            WebResponse.Close()
            WebRequest.Abort()
            Return False
        End Try

        WebResponse.Close()
        WebRequest.Abort()
        Return True
    End Function


    Private Function DownloadIfNewFileAdvancedOld(ByVal Url As String, _
                                               ByVal CompareBuffer() As Byte, _
                                               ByRef DownloadBuffer() As Byte, _
                                               ByVal MaxCheckLength As Integer) As Boolean
        Dim WebRequest As WebRequest = WebRequest.Create(Url)
        Dim WebResponse As WebResponse

        Try
            Dim WebProxy As New WebProxy("updates.example", True)
            WebRequest.Proxy = WebProxy
            WebResponse = WebRequest.GetResponse
        Catch e As Exception
            WebRequest.Abort()
            Return False
        End Try

        Dim ContentIsDifferent As Boolean = False


        ' Check to see if the content length is the same.
        If WebResponse.ContentLength = CompareBuffer.Length Then
            ContentIsDifferent = True
        End If

        ' Download the content.
        ReDim DownloadBuffer(WebResponse.ContentLength - 1)

        For ii As Integer = 0 To DownloadBuffer.Length - 1

            DownloadBuffer(ii) = WebResponse.GetResponseStream.ReadByte

            If ContentIsDifferent = False Then
                If DownloadBuffer(ii) <> CompareBuffer(ii) Then
                    ContentIsDifferent = True
                End If
                If ii > MaxCheckLength Then
                    Return False
                End If
            End If

        Next

        WebResponse.Close()
        WebRequest.Abort()
        Return True

    End Function

#End Region

#Region "Compression"

    ''' <summary>
    ''' The expected decompressed size is read from a four-byte value near the end of the input, and
    ''' the output buffer is sized from it. The GZip stream is then read until that many bytes
    ''' arrive or a read returns 0. If fewer bytes arrive, the tail of the buffer stays zero.
    ''' </summary>
    Private Function Decompress(ByVal Buffer() As Byte) As Byte()
        ' Read the file into the memory stream
        Dim CompressedStream As New MemoryStream(Buffer)

        ' Declare a byte array with a size of zero.
        Dim ByteBuffer(0) As Byte

        ' Declare an integer, which will hold the size of the original file.
        Dim OriginalFileSize As Integer

        ' Declare a second byte array which is used to add the decompressed
        ' file content to it.
        Dim BufferHoldingSizeInformation(3) As Byte

        ' Get the size of the original file which is needed for the decompression
        CompressedStream.Position = CompressedStream.Length - 5
        CompressedStream.Read(BufferHoldingSizeInformation, 0, 4)
        ' BitConverter reads the four bytes in the machine's byte order.
        OriginalFileSize = BitConverter.ToInt32(BufferHoldingSizeInformation, 0)

        ' Move the position in the memory stream
        CompressedStream.Position = 0

        ' Resize the byte array
        ReDim ByteBuffer(OriginalFileSize - 1)

        ' Create an instance of the GZipStream
        Dim DecompressinStream As New GZipStream(CompressedStream, CompressionMode.Decompress)

        ' Fill the ByteBuffer with the decompressed file
        Dim TotalRead As Integer = 0
        Dim ReadCount As Integer
        Do
            ' Read may return fewer bytes than asked for, so the loop keeps going from TotalRead
            ' until the buffer is full or the stream is exhausted.
            ReadCount = DecompressinStream.Read(ByteBuffer, TotalRead, OriginalFileSize - TotalRead)
            TotalRead += ReadCount
        Loop While ReadCount > 0 AndAlso TotalRead < OriginalFileSize

        ' Return the decompressed file
        Return ByteBuffer
    End Function

#End Region

#Region "Keys for validation program"

    ''' <summary>
    ''' A single shared generator; SecureRnd locks on it before each use.
    ''' </summary>
    Private Shared ReadOnly KeyRandom As RandomNumberGenerator = RandomNumberGenerator.Create()

    ''' <summary>
    ''' Sends a fresh random key to the server and compares the returned text with EncryptKey of the
    ''' same key. Only an exact string match gives True. Network errors in GetServerKey are not
    ''' caught and reach the caller.
    ''' </summary>
    Public Function IsValidServer() As Boolean
        Dim Key As String
        Dim ReturnKey As String
        Dim EncryptedKey As String

        Key = CreateKey()
        ReturnKey = GetServerKey(Key)
        EncryptedKey = EncryptKey(Key)

        If ReturnKey = EncryptedKey Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Returns a random value in the range [0, 1).
    Private Shared Function SecureRnd() As Single
        Dim RandomBytes(3) As Byte
        SyncLock KeyRandom
            KeyRandom.GetBytes(RandomBytes)
        End SyncLock
        ' Four random bytes read as an unsigned 32-bit value and divided by 2^32, which scales
        ' them into the unit interval.
        Return CSng(BitConverter.ToUInt32(RandomBytes, 0) / 4294967296.0)
    End Function

    ''' <summary>
    ''' Builds Length characters from random character codes. The default gives 8 characters; a
    ''' Length of 0 or less gives "".
    ''' </summary>
    Public Function CreateKey(Optional ByVal Length As Integer = 8) As String
        Dim Result As String = ""
        For ii As Integer = 0 To Length - 1
            ' The Single result is rounded on conversion to Byte, so codes run from 48 to 122.
            ' Example: a random value of 0.5 gives 48 + 37 = 85, which is "U".
            Dim tempasc As Byte = 48 + 74 * SecureRnd()
            ' The codes 58 to 64 and 91 to 96 are remapped to 65 to 77, so every character is an
            ' ASCII digit or letter. Example: a random value of 0.15 gives 59.1, which rounds to
            ' 59 and becomes 66 ("B").
            If tempasc = 58 Then tempasc = 65
            If tempasc = 59 Then tempasc = 66
            If tempasc = 60 Then tempasc = 67
            If tempasc = 61 Then tempasc = 68
            If tempasc = 62 Then tempasc = 69
            If tempasc = 63 Then tempasc = 70
            If tempasc = 64 Then tempasc = 71
            If tempasc = 91 Then tempasc = 72
            If tempasc = 92 Then tempasc = 73
            If tempasc = 93 Then tempasc = 74
            If tempasc = 94 Then tempasc = 75
            If tempasc = 95 Then tempasc = 76
            If tempasc = 96 Then tempasc = 77
            Result &= Chr(tempasc)
        Next
        Return Result
    End Function

    ''' <summary>
    ''' The key is appended to the query string as it stands. The body length comes from
    ''' ContentLength, and the bytes are decoded with the system default encoding.
    ''' </summary>
    Public Function GetServerKey(ByVal Key As String) As String
        Dim WebRequest As WebRequest = WebRequest.Create("http://updates.example/server_validation.asp?" & Key)
        Dim WebProxy As New WebProxy("updates.example", True)
        WebRequest.Proxy = WebProxy
        Dim WebResponse As WebResponse = WebRequest.GetResponse

        Dim KeyBuffer(WebResponse.ContentLength - 1) As Byte

        For ii As Integer = 0 To KeyBuffer.Length - 1
            KeyBuffer(ii) = WebResponse.GetResponseStream.ReadByte
        Next

        WebResponse.Close()
        WebRequest.Abort()
        Return System.Text.Encoding.Default.GetString(KeyBuffer)
    End Function

    ''' <summary>
    ''' Each output character depends on the key character at the same position, the character at
    ''' the mirrored position, the position number, and the code of the previous output character,
    ''' so all earlier characters affect later ones.
    ''' </summary>
    Public Function EncryptKey(ByVal Key As String) As String
        ' Placeholder multipliers
        Dim KeyMultiples() As Integer = {1, 1, 1, 1, 1, 1, 1, 1}
        Dim ReversKey As String = StrReverse(Key)
        Dim TempKey As String = ""
        Dim ii As Integer = 0
        Dim DividersMultiplier = 7

        For mm As Integer = 1 To Key.Length
            Dim A As String = Mid(Key, mm, 1)
            Dim B As String = Mid(ReversKey, mm, 1)
            ' Worked example for the key "A0". At position 1: 65 * 1 / 7 + 1 + 48 / 2 = 34.29,
            ' which truncates to 34. The loop below lifts it to 56, so the first output character
            ' is "8".
            Dim NewVal As Double = ((Asc(A) * KeyMultiples(ii) / DividersMultiplier + mm) + (Asc(B) / 2))

            NewVal = Int(NewVal)
            ' Values above 122 are brought down by the current multiplier, and values below 48 are
            ' raised in steps of 11. Continuing the example: 34 becomes 45 and then 56.
            Do Until NewVal <= 122
                NewVal -= KeyMultiples(ii)
            Loop
            Do Until NewVal >= 48
                NewVal += 11
            Loop

            ' Results that land between the digit, uppercase and lowercase ranges are remapped
            ' into those ranges, so the output holds only digits and letters.
            If NewVal = 58 Then NewVal = 74
            If NewVal = 59 Then NewVal = 73
            If NewVal = 60 Then NewVal = 75
            If NewVal = 61 Then NewVal = 76
            If NewVal = 62 Then NewVal = 70
            If NewVal = 63 Then NewVal = 78
            If NewVal = 64 Then NewVal = 71
            If NewVal = 91 Then NewVal = 55
            If NewVal = 92 Then NewVal = 50
            If NewVal = 93 Then NewVal = 71
            If NewVal = 94 Then NewVal = 57
            If NewVal = 95 Then NewVal = 70
            If NewVal = 96 Then NewVal = 51

            TempKey &= Chr(NewVal)
            ' The divisor for the next position is the code just produced. In the example,
            ' position 2 gives 48 / 56 + 2 + 65 / 2 = 35.36, which truncates to 35 and is raised
            ' to 57, so "A0" encrypts to "89".
            DividersMultiplier = NewVal
            ii += 1
            ' The multiplier index cycles through the eight entries of KeyMultiples, so keys
            ' longer than eight characters reuse them.
            If ii > 7 Then ii = 0
        Next

        Return TempKey
    End Function

#End Region

End Class
