' Stand-in for the Windows Script Host object library: a shortcut. Save writes it as a text file at its path:
' a "[Shortcut]" line, then "TargetPath=<target>" and "IconLocation=<icon>" lines (UTF-8). Only the members this program calls.
Namespace IWshRuntimeLibrary

    Public Class WshShortcut
        Private ReadOnly FullName As String
        Public Property TargetPath As String = ""
        Public Property IconLocation As String = ""

        Friend Sub New(pathLink As String)
            FullName = pathLink
        End Sub

        Public Sub Save()
            File.WriteAllLines(FullName, {"[Shortcut]", "TargetPath=" & TargetPath, "IconLocation=" & IconLocation})
        End Sub
    End Class

End Namespace
