' Stand-in for one member of Visual Basic's run-time, Microsoft.VisualBasic.FileSystem.Dir, seen to fail here:
' under Mono's run-time, Dir(folder, FileAttribute.Directory) gives "" for a folder that exists and holds nothing,
' where Windows gives "."; the update step then calls MkDir on a folder that is already there, and the program ends.
' It hands on to the run-time's Dir and gives "." in that one case. It has no Namespace statement, so it sits in the
' root namespace ralterix and the form's Dir calls bind to it before the imported Microsoft.VisualBasic one.
Module FileSystemDir

    Public Function Dir(ByVal PathName As String, Optional ByVal Attributes As FileAttribute = FileAttribute.Normal) As String
        Dim trouve As String = Microsoft.VisualBasic.FileSystem.Dir(PathName, Attributes)
        If trouve = "" AndAlso (Attributes And FileAttribute.Directory) <> 0 AndAlso System.IO.Directory.Exists(PathName) Then Return "."
        Return trouve
    End Function

End Module
