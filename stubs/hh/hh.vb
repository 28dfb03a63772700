' Stand-in for hh.exe, the Windows help viewer, which this machine lacks. It shows no help: it
' says which help file it was asked to open, and fails when that file does not exist.
Module hh
    Function Main(ByVal Args() As String) As Integer
        Dim HelpFile As String = String.Join(" ", Args).Trim(""""c)
        Console.WriteLine("hh: " & HelpFile)
        Return If(IO.File.Exists(HelpFile), 0, 1)
    End Function
End Module
