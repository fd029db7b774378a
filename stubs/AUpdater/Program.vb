' Stand-in for the maker's updater programs AUpdater.exe and AUpdaterIM.exe, which the tree does not
' hold: it does no updating, it only records the arguments it was started with, one line per start,
' in <its own name>.args.txt beside itself.
Imports System.IO

Module Program
    Sub Main(ByVal args As String())
        Dim strExe As String = System.Reflection.Assembly.GetEntryAssembly().Location
        File.AppendAllText(Path.ChangeExtension(strExe, ".args.txt"), String.Join(" ", args) & Environment.NewLine)
    End Sub
End Module
