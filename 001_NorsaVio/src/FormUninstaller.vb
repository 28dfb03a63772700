' Runs as a two-page uninstaller wizard that deletes extra data the main install leaves behind:
' the shared database folder, and per-user settings files and "My luminaires" folders. Setting
' Page to UninstallingFiles starts the BackgroundWorker with the three check box states.
' Worker_DoWork gathers the file paths into FilesToRemove, deletes them and then prunes empty
' folders, sending each step as a ReportMessage to the UI thread. When it completes, a timer
' closes the form. AutomaticClose decides whether closing asks the user to confirm first.
Imports System.Reflection
Imports System.ComponentModel

Public Class FormUninstaller
    ''' <summary>
    ''' Gathered and consumed only by the worker. Nothing clears it, so each run adds to the paths
    ''' already present.
    ''' </summary>
    Dim FilesToRemove As New ArrayList
    ''' <summary>
    ''' Load sets this to False so that a user close asks for confirmation. Only the timer tick sets
    ''' it back to True, so the final close happens without the prompt.
    ''' </summary>
    Dim AutomaticClose As Boolean = True
    Dim InternalMode As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' DoWork is attached here rather than with Handles. ProgressChanged and RunWorkerCompleted
        ' use Handles.
        AddHandler Worker.DoWork, AddressOf Worker_DoWork
    End Sub

#Region "Public properties"

    Enum Pages As Byte
        SelectFiles
        UninstallingFiles
    End Enum

    ''' <summary>
    ''' Carries one line of text from the worker thread to the UI through ProgressChanged's
    ''' UserState. Info lines go to LabInfo, and Message lines go to the LabMessage warning label.
    ''' </summary>
    Class ReportMessage
        Enum MessageTypes As SByte
            Info
            Message
        End Enum

        Sub New(ByVal Message As String, ByVal Type As MessageTypes)
            Me.Message = Message
            Me.Type = Type
        End Sub

        Public Message As String
        Public Type As MessageTypes
    End Class

    Private InnerPage As Pages
    ''' <summary>
    ''' The setter does more than store the value: it swaps the visible controls and the bold step
    ''' label. Assigning UninstallingFiles also launches the worker, so that assignment must happen
    ''' only once per run.
    ''' </summary>
    Public Property Page() As Pages
        Get
            Page = InnerPage
        End Get
        Set(ByVal value As Pages)
            InnerPage = value

            Dim RegFont As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Dim BoldFont As New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            Select Case value
                Case Pages.SelectFiles
                    LabHeading.Text = "Select addisional files to remove"
                    LabSelectFiles.Font = BoldFont
                    LabUninstallingFiles.Font = RegFont

                    LabInfo.Visible = False
                    ProgressBarMain.Visible = False
                    LabMessage.Visible = False

                    CheckBoxRemoveMyDBs.Visible = True
                    CheckBoxRemoveSettings.Visible = True
                    CheckBoxRemoveDB.Visible = True
                    LinkLabelSendQuestion.Visible = True
                    BtnNext.Enabled = True

                Case Pages.UninstallingFiles
                    LabHeading.Text = "Uninstalling files"
                    LabSelectFiles.Font = RegFont
                    LabUninstallingFiles.Font = BoldFont

                    LabInfo.Visible = True
                    LabMessage.Visible = False
                    LabInfo.Text = ""
                    LabMessage.Text = ""

                    ProgressBarMain.Visible = True

                    CheckBoxRemoveMyDBs.Visible = False
                    CheckBoxRemoveSettings.Visible = False
                    CheckBoxRemoveDB.Visible = False
                    LinkLabelSendQuestion.Visible = False
                    BtnNext.Enabled = False

                    ' The check boxes are read here on the UI thread and passed as an array. The
                    ' worker reads them by index: 0 is the database, 1 is settings and 2 is My
                    ' luminaires.
                    Worker.RunWorkerAsync(New Boolean() {CheckBoxRemoveDB.Checked, CheckBoxRemoveSettings.Checked, CheckBoxRemoveMyDBs.Checked})
            End Select
        End Set
    End Property

    Public ReadOnly Property ProgramVersion() As String
        Get
            Dim Major As String = My.Application.Info.Version.Major
            Dim Minor As String = My.Application.Info.Version.Minor
            Dim Build As String = My.Application.Info.Version.Build
            Dim MinorRevision As String = My.Application.Info.Version.MinorRevision

            ProgramVersion = Major & "." & Minor
            If Build <> "0" Or MinorRevision <> "0" Then ProgramVersion += "." & Build
            If MinorRevision <> "0" Then ProgramVersion += "." & MinorRevision
        End Get
    End Property

    Public ReadOnly Property ProgramPath() As String
        Get
            ProgramPath = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location)
        End Get
    End Property

    Public ReadOnly Property DBPath() As String
        Get
            DBPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Life Cycle Cost calculator\db"
        End Get
    End Property

    ''' <summary>
    ''' Finds this program's settings folder for every user profile, not just the current one. It
    ''' does this by replacing one segment of the current ApplicationData path with each sibling
    ''' folder.
    ''' </summary>
    Public ReadOnly Property SettingsPaths(Optional ByVal WithoutCharedPath As Boolean = False) As ArrayList
        Get
            SettingsPaths = New ArrayList
            Dim Dirs() As String
            Dim CurDir As String
            Dim Suffix As String
            Dim StandartPath() As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).Split("\"c, "/"c)
            Dim i As Integer

            CurDir = ""
            Suffix = ""
            ' For "X:\Top\U\Data" there are 4 parts. Parts 0–1 build CurDir "X:\Top", part 3
            ' becomes the suffix "\Data", and part 2 (index Length-2) is dropped. The loop below
            ' then tries each X:\Top\<dir>\Data\<program folder> path.
            For i = 0 To StandartPath.Length - 1
                If i < StandartPath.Length - 2 Then
                    If i = 0 Then
                        CurDir += StandartPath(i)
                    Else
                        CurDir += "\" & StandartPath(i)
                    End If
                End If
                If i > StandartPath.Length - 2 Then
                    Suffix += "\" & StandartPath(i)
                End If
            Next
            Suffix += "\Life Cycle Cost calculator"

            Dirs = System.IO.Directory.GetDirectories(CurDir & "\")
            For Each SoreDir As String In Dirs
                If System.IO.Directory.Exists(SoreDir & Suffix) Then SettingsPaths.Add(SoreDir & Suffix)
            Next
            ' Drops the machine-wide CommonApplicationData program folder if it appeared. The
            ' match is an exact string comparison.
            If WithoutCharedPath Then
                If SettingsPaths.Contains(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Life Cycle Cost calculator") Then
                    SettingsPaths.Remove(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Life Cycle Cost calculator")
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns full file paths, recursing depth-first with a folder's own files before those of its
    ''' subfolders. It throws if InDir does not exist, so the caller checks Exists first.
    ''' </summary>
    Public ReadOnly Property GetFilesIn(ByVal InDir As String) As ArrayList
        Get
            GetFilesIn = New ArrayList
            For Each File As String In IO.Directory.GetFiles(InDir)
                GetFilesIn.Add(File)
            Next
            For Each Dir As String In IO.Directory.GetDirectories(InDir)
                GetFilesIn.AddRange(GetFilesIn(Dir))
            Next
        End Get
    End Property

#End Region

#Region "From code"

    Private Sub FormUninstaller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AutomaticClose = False
        ' "/internal" must match an argument exactly. In that mode all three boxes are ticked and
        ' removal starts at once, skipping the selection page.
        If My.Application.CommandLineArgs.Contains("/internal") Then InternalMode = True
        Me.Text = "LCC uninstaller " & ProgramVersion
        If InternalMode Then
            CheckBoxRemoveMyDBs.Checked = True
            CheckBoxRemoveSettings.Checked = True
            CheckBoxRemoveDB.Checked = True
            Page = Pages.UninstallingFiles
        Else
            Page = Pages.SelectFiles
        End If
    End Sub

    Private Sub FormUninstaller_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not AutomaticClose Then
            If MessageBox.Show("Are you sure you would like to cancel the uninstallation of additional files?", "LCC uninstallation", _
                     MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        ' Next only does something on the selection page. The setter disables the button as soon
        ' as removal starts.
        Select Case Page
            Case Pages.SelectFiles
                Page = Pages.UninstallingFiles
        End Select
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub LinkLabelSendQuestion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelSendQuestion.LinkClicked
        Try
            ' This opens the support mail address through the system's default mail handler.
            System.Diagnostics.Process.Start("mailto:questions@calculator-support.example")
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono 6.8 throws here instead of handing the address to xdg-open itself.
            System.Diagnostics.Process.Start("xdg-open", "mailto:questions@calculator-support.example")
        End Try
    End Sub

#End Region

#Region "Working with files and directories"

    ''' <summary>
    ''' Any exception becomes False, so the worker can report the file and carry on. File.Delete
    ''' does not throw for a missing file, so that case returns True.
    ''' </summary>
    Public Function RemoveFile(ByVal FilePath As String) As Boolean
        Try
            IO.File.Delete(FilePath)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Children are pruned first, so a folder whose subfolders were all empty can then be deleted
    ''' itself. The return reflects only this folder's own Delete. The results of the child calls
    ''' are not combined into it.
    ''' </summary>
    Public Function RemoveEmptyDirectory(ByVal Dir As String) As Boolean
        For Each SubDir As String In IO.Directory.GetDirectories(Dir)
            RemoveEmptyDirectory(SubDir)
        Next
        If IO.Directory.GetFiles(Dir).Length = 0 And IO.Directory.GetDirectories(Dir).Length = 0 Then
            Try
                IO.Directory.Delete(Dir)
            Catch ex As Exception
                Return False
            End Try
        End If
        Return True
    End Function

#End Region

#Region "For works thread"

    ''' <summary>
    ''' Only files that exist are queued. The return tells whether the path was added.
    ''' </summary>
    Public Function AddSpecialFileToRemove(ByVal FilePath As String) As Boolean
        If IO.File.Exists(FilePath) Then
            FilesToRemove.Add(FilePath)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' e.Argument holds the check boxes, read on the UI thread: database, settings, My luminaires.
        Dim Remove() As Boolean = e.Argument
        Dim Dirs As New ArrayList
        If Remove(0) Then Dirs.Add(DBPath)
        ' Settings folders are not themselves added to Dirs. Only settings.txt and the My
        ' luminaires subfolder are removed from them.
        For Each SettingsPath As String In SettingsPaths(True)
            If Remove(1) Then AddSpecialFileToRemove(SettingsPath & "\settings.txt")
            If Remove(2) Then Dirs.Add(SettingsPath & "\My luminaires")
        Next
        For Each Dir As String In Dirs
            If IO.Directory.Exists(Dir) Then FilesToRemove.AddRange(GetFilesIn(Dir))
        Next
        For i As Integer = 0 To FilesToRemove.Count - 1
            ' Percent uses integer division. With 3 files this gives 33, 66 and 100. With no files
            ' the loop never runs and no progress is reported.
            Worker.ReportProgress((i + 1) * 100 \ FilesToRemove.Count, New ReportMessage("Removing " & FilesToRemove(i), ReportMessage.MessageTypes.Info))
            If Not RemoveFile(FilesToRemove(i)) Then Worker.ReportProgress((i + 1) * 100 \ FilesToRemove.Count, New ReportMessage("Could not remove " & FilesToRemove(i), ReportMessage.MessageTypes.Message))
        Next
        ' Folders are pruned only after all deletions, so that folders emptied by the file loop
        ' can go too. Folders that still hold undeletable files are kept.
        For Each Dir As String In Dirs
            If IO.Directory.Exists(Dir) Then RemoveEmptyDirectory(Dir)
        Next
    End Sub

    Private Sub Worker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Worker.ProgressChanged
        If Not e.UserState Is Nothing Then
            Dim State As ReportMessage = e.UserState
            Select Case State.Type
                Case ReportMessage.MessageTypes.Info
                    LabInfo.Text = State.Message
                Case ReportMessage.MessageTypes.Message
                    ' Each failure overwrites the label, so only the latest failed path stays
                    ' visible.
                    LabMessage.Text = State.Message
                    LabMessage.Visible = True
            End Select
        End If
        ProgressBarMain.Value = e.ProgressPercentage
        ' The bar stays hidden until the first nonzero percentage arrives.
        ProgressBarMain.Visible = (e.ProgressPercentage > 0)
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        ' This text is set whenever the worker finishes, including when some files failed. Any
        ' failure stays visible in LabMessage.
        LabInfo.Text = "Additional files uninstalled successfully"
        BtnCancel.Enabled = False
        ' Cancel is disabled so the user cannot trigger the confirmation prompt before the timer
        ' closes the form.
        TimerToClose.Start()
    End Sub

#End Region

    Private Sub TimerToClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerToClose.Tick
        ' This must be set before Close so that FormClosing skips the confirmation prompt.
        AutomaticClose = True
        Me.Close()
    End Sub
End Class
