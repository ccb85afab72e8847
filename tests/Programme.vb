''' <summary>
''' Runs the built PaqInst.exe as its users do: in a fresh working folder holding its .ini, .lng and a package,
''' under Mono with the stand-ins of stubs/, on the display that DISPLAY names; xdotool drives its windows.
''' </summary>
Public Class Programme
    Implements IDisposable

    Public Shared ReadOnly Racine As String = TrouveRacine()
    Public ReadOnly Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "paqinst-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Sortie As New Text.StringBuilder
    Private ReadOnly Proc As Process

    Private Shared Function TrouveRacine() As String
        Dim D As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(D, "stubs"))
            D = IO.Path.GetDirectoryName(D.TrimEnd("/"c))
        Loop
        Return D
    End Function

    ''' <param name="Paquet">the package's bytes; stubs/Exemple.paq when Nothing</param>
    ''' <param name="Sans">a file of the working folder to leave out</param>
    ''' <param name="Registre">False: a registry without the .NET 4 Version</param>
    Public Sub New(Optional Paquet As Byte() = Nothing, Optional Sans As String = "", Optional Registre As Boolean = True)
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(Racine, "src/bin/Release/net48"), Dossier)
        IO.File.WriteAllBytes(Chemin("Exemple.paq"), If(Paquet, IO.File.ReadAllBytes(IO.Path.Combine(Racine, "stubs/Exemple.paq"))))
        If Sans <> "" Then IO.File.Delete(Chemin(Sans))
        If Registre Then My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(Racine, "stubs/registry"), Chemin("registry"))
        Dim Info As New ProcessStartInfo("mono", "PaqInst.exe") With {.WorkingDirectory = Dossier, .UseShellExecute = False, .RedirectStandardOutput = True}
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        Info.EnvironmentVariables("MONO_REGISTRY_PATH") = Chemin("registry")
        Info.EnvironmentVariables("WSH_SPECIALFOLDERS") = Chemin("SpecialFolders")
        Info.EnvironmentVariables("PATH") = IO.Path.Combine(Racine, "stubs/programs") & ":" & Environment.GetEnvironmentVariable("PATH")
        Proc = Process.Start(Info)
        AddHandler Proc.OutputDataReceived, Sub(s, e) Sortie.AppendLine(e.Data)
        Proc.BeginOutputReadLine()
    End Sub

    Public Function Chemin(Relatif As String) As String
        Return IO.Path.Combine(Dossier, Relatif)
    End Function

    ''' <summary>Waits for a shown window whose name matches the regular expression Nom; returns its id.</summary>
    Public Function Fenetre(Nom As String) As String
        For i As Integer = 1 To 150
            Dim Id As String = Xdotool("search --onlyvisible --name """ & Nom & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault
            If Id IsNot Nothing Then Return Id
            If Proc.HasExited Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Throw New TimeoutException("Pas de fenêtre " & Nom & vbLf & Sortie.ToString)
    End Function

    Public Sub Clic(Nom As String)
        Xdotool("mousemove --window " & Fenetre(Nom) & " 5 5 click 1")
    End Sub

    ''' <summary>Waits for the window Nom, presses Touche (Return closes FenVersion and answers a message box),
    ''' then waits for that window to go.</summary>
    Public Sub Touche(Nom As String, Optional Touche As String = "Return")
        Dim Id As String = Fenetre(Nom)
        Threading.Thread.Sleep(500)
        Xdotool("key " & Touche)
        For i As Integer = 1 To 100
            If Not Xdotool("search --onlyvisible --name """ & Nom & """").Contains(Id) Then Exit Sub
            Threading.Thread.Sleep(100)
        Next
    End Sub

    Public Function Fin() As Boolean
        Return Proc.WaitForExit(30000)
    End Function

    Private Shared Function Xdotool(Args As String) As String
        Using P As Process = Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim S As String = P.StandardOutput.ReadToEnd
            P.WaitForExit()
            Return S
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Proc.HasExited Then Proc.Kill()
        IO.Directory.Delete(Dossier, True)
    End Sub

End Class
