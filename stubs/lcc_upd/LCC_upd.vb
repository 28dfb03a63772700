' Stand-in for LCC_upd.exe, the makers' separate updater program, which can't be had here.
' ZendaFen downloads it from the update server (stubs/updateserver serves this build of it) and starts it;
' this one only appends the arguments it was started with, one line a start, to LCC_upd.args.txt beside itself.
Module LCC_upd
    Sub Main()
        ' ZendaFen starts it as "<shared folder>\LCC_upd.exe": "\" is no separator under Mono.
        Dim Exe As String = Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, "/"c)
        IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetDirectoryName(Exe), "LCC_upd.args.txt"), Command() & vbCrLf)
    End Sub
End Module
