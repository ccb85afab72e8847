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
    Private ReadOnly LectureSeule As Boolean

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
    ''' <param name="Ini">the text of PaqInst.ini, when not the shipped one, in UTF-8 without BOM as many editors save it</param>
    ''' <param name="Maison">HOME, the folder that the folder dialog offers as Personal</param>
    ''' <param name="LectureSeule">True: the package can only be read, even by root (chattr +i)</param>
    Public Sub New(Optional Paquet As Byte() = Nothing, Optional Sans As String = "", Optional Registre As Boolean = True,
                   Optional Ini As String = Nothing, Optional Maison As String = "maison", Optional LectureSeule As Boolean = False)
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(Racine, "src/bin/Release/net48"), Dossier)
        IO.File.WriteAllBytes(Chemin("Exemple.paq"), If(Paquet, IO.File.ReadAllBytes(IO.Path.Combine(Racine, "stubs/Exemple.paq"))))
        If Sans <> "" Then IO.File.Delete(Chemin(Sans))
        Me.LectureSeule = LectureSeule
        If LectureSeule Then Chattr("+i")
        If Ini IsNot Nothing Then IO.File.WriteAllText(Chemin("PaqInst.ini"), Ini, New Text.UTF8Encoding(False))
        If Registre Then My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(Racine, "stubs/registry"), Chemin("registry"))
        IO.Directory.CreateDirectory(Chemin("maison"))
        Dim Info As New ProcessStartInfo("mono", "PaqInst.exe") With {.WorkingDirectory = Dossier, .UseShellExecute = False, .RedirectStandardOutput = True}
        Info.EnvironmentVariables("HOME") = Chemin(Maison)
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        Info.EnvironmentVariables("MONO_REGISTRY_PATH") = Chemin("registry")
        Info.EnvironmentVariables("WSH_SPECIALFOLDERS") = Chemin("SpecialFolders")
        Info.EnvironmentVariables("PATH") = IO.Path.Combine(Racine, "stubs/programs") & ":" & Environment.GetEnvironmentVariable("PATH")
        Proc = Process.Start(Info)
        AddHandler Proc.OutputDataReceived, Sub(s, e) Sortie.AppendLine(e.Data)
        Proc.BeginOutputReadLine()
    End Sub

    ''' <summary>A package as the packaging program writes it for the application Exemple: each entry
    ''' "subfolder|file name", the first being Exemple.exe, then the general files; each file holds its entry.</summary>
    Public Shared Function Paquet(Entrees As String(), ParamArray Generaux As String()) As Byte()
        Dim M As New IO.MemoryStream
        Using W As New IO.BinaryWriter(M)
            For Each S As String In {"Exemple", "Exemple d'application", "1.0.0", "Exemple", "VallaDex"}
                W.Write(S)
            Next
            W.Write(Entrees.Length)
            For Each E As String In Entrees
                W.Write(E.Split("|"c)(0))
                W.Write(E.Split("|"c)(1))
                W.Write(E.Length)
                W.Write(Text.Encoding.ASCII.GetBytes(E))
            Next
            W.Write(Generaux.Length)
            For Each G As String In Generaux
                W.Write(G)
                W.Write(G.Length)
                W.Write(Text.Encoding.ASCII.GetBytes(G))
            Next
        End Using
        Return M.ToArray
    End Function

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

    ''' <summary>Clicks at X, Y from the top left of the window Nom.</summary>
    Public Sub Clic(Nom As String, Optional X As Integer = 5, Optional Y As Integer = 5)
        Xdotool("mousemove --window " & Fenetre(Nom) & " " & X & " " & Y & " click 1")
    End Sub

    ''' <summary>Waits for the window Nom, then presses Touche (Return closes FenVersion and answers a message
    ''' box) with the pointer on it, where a key goes with no window manager, until that window goes.</summary>
    Public Sub Touche(Nom As String, Optional Touche As String = "Return")
        Dim Id As String = Fenetre(Nom)
        For i As Integer = 1 To 100
            If i Mod 10 = 1 Then Xdotool("mousemove --window " & Id & " 5 5 key " & Touche)
            Threading.Thread.Sleep(200)
            If Not Xdotool("search --onlyvisible --name """ & Nom & """").Contains(Id) Then Exit Sub
        Next
    End Sub

    Public Function Fin() As Boolean
        Return Proc.WaitForExit(30000)
    End Function

    ''' <summary>The value of a setting in the working folder's PaqInst.ini.</summary>
    Public Function Reglage(Cle As String) As String
        Return IO.File.ReadAllLines(Chemin("PaqInst.ini")).First(Function(L) L.StartsWith(Cle & vbTab)).Split(vbTab(0))(1)
    End Function

    Public Shared Function Xdotool(Args As String) As String
        Using P As Process = Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim S As String = P.StandardOutput.ReadToEnd
            P.WaitForExit()
            Return S
        End Using
    End Function

    Private Sub Chattr(Mode As String)
        Process.Start(New ProcessStartInfo("chattr", Mode & " Exemple.paq") With {.WorkingDirectory = Dossier, .UseShellExecute = False}).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Proc.HasExited Then Proc.Kill()
        If LectureSeule Then Chattr("-i")
        IO.Directory.Delete(Dossier, True)
    End Sub

End Class
