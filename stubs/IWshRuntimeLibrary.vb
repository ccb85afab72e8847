' Stand-in for Windows Script Host's IWshRuntimeLibrary (COM), compiled in where the OS is not Windows.
' Each special folder is a real folder under the folder that WSH_SPECIALFOLDERS names (created when
' missing); a shortcut is a text file holding its target, arguments and working folder.
Namespace Global.IWshRuntimeLibrary

    Public Class IWshCollection
        Public Function Item(Index As Object) As Object
            Dim Racine As String = Environment.GetEnvironmentVariable("WSH_SPECIALFOLDERS")
            If Racine = "" Then Racine = "SpecialFolders"
            Return IO.Directory.CreateDirectory(IO.Path.Combine(Racine, CStr(Index))).FullName
        End Function
    End Class

    Public Class WshShellClass
        Public ReadOnly Property SpecialFolders As New IWshCollection

        Public Function CreateShortcut(PathLink As String) As WshShortcut
            Return New WshShortcut With {.FullName = PathLink}
        End Function
    End Class

    Public Class WshShortcut
        Public Property FullName As String
        Public Property TargetPath As String
        Public Property Arguments As String
        Public Property WindowStyle As Integer
        Public Property Description As String
        Public Property WorkingDirectory As String
        Public Property IconLocation As String

        Public Sub Save()
            IO.File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "Arguments=" & Arguments, "WorkingDirectory=" & WorkingDirectory})
        End Sub
    End Class

End Namespace
