' Records the output form's window state and main splitter distance on Root as the form closes.
Option Strict Off
Option Explicit On
Partial Public Class FormOutput
    Inherits System.Windows.Forms.Form

#Region "Events"
    Private Sub FormOutput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stored as the enum member's name text, such as "Maximized", not as its number.
        Root.OutputWindowState = WindowState.ToString
        Root.OutputSplitterPosition = SplitContainerMain.SplitterDistance
    End Sub
#End Region
End Class
