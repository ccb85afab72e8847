Public Class Installation

    <Fact>
    Sub InstalleDossiersFichiersGenerauxEtRaccourcisEtRefuseCeQuiSortDuDossier()
        ' The empty subfolder puts Exemple.exe at the application folder's root, and the third
        ' entry climbs two folders out of it, which must be refused and logged.
        Using P As New Programme(Programme.Paquet({"|Exemple.exe", "Docs|Lisez.txt", "..\..\autre|Fuite.txt"}, "PaqDesinst.exe"))
            P.Touche("^Langage$")
            P.Clic("^Installer$")
            P.Touche("^PaqInst$")
            Assert.True(P.Fin())
            Assert.Equal("|Exemple.exe", IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple/Exemple.exe")))
            Assert.Equal("Docs|Lisez.txt", IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple/Docs/Lisez.txt")))
            ' General files go to the VallaDex folder, one level above the application's own.
            Assert.Equal("PaqDesinst.exe", IO.File.ReadAllText(P.Chemin("C:/VallaDex/PaqDesinst.exe")))
            Assert.Empty(IO.Directory.GetFiles(P.Dossier, "Fuite.txt", IO.SearchOption.AllDirectories))
            Dim Log As String = IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple.dpq"))
            Assert.Contains("Problème de création Fichier C:\VallaDex\Exemple\..\..\autre\Fuite.txt", Log)
            ' The captured output must show Notepad.exe given the log, resolved through
            ' stubs/programs, which is put first on PATH.
            Assert.Contains("Notepad.exe C:\VallaDex\Exemple.dpq", P.Sortie.ToString)
            Assert.Contains("TargetPath=C:\VallaDex\Exemple\Exemple.exe", IO.File.ReadAllText(P.Chemin("SpecialFolders/Desktop/Exemple.lnk")))
            Assert.Contains("TargetPath=C:\VallaDex\\PaqDesinst.exe" & vbLf & "Arguments=Exemple", IO.File.ReadAllText(P.Chemin("SpecialFolders/Desktop/Exemple - Désinstaller.lnk")))
        End Using
        ' Aide.txt is written last as a 1-byte-prefixed name (9 bytes), a 4-byte length and 8
        ' bytes of content, so dropping 12 bytes keeps its name but cuts its length and content;
        ' the log must then carry a ***** line.
        Dim Tronque As Byte() = Programme.Paquet({"|Exemple.exe"}, "PaqDesinst.exe", "Aide.txt")
        Using P As New Programme(Tronque.Take(Tronque.Length - 12).ToArray)
            P.Touche("^Langage$")
            P.Clic("^Installer$")
            P.Touche("^PaqInst$")
            Assert.True(P.Fin())
            Assert.Contains("***** ", IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple.dpq")))
            Assert.Contains("Notepad.exe C:\VallaDex\Exemple.dpq", P.Sortie.ToString)
        End Using
    End Sub

    <Fact>
    Sub ModifierInstalleDansLeDossierChoisiOuRedemandeQuandRienNePeutYEtreCree()
        Using P As New Programme()
            P.Touche("^Langage$")
            P.Clic("^Modifier$")
            ' The click inside the folder dialog must select HOME, since the install is then
            ' expected under maison.
            P.Clic("^Browse For Folder$", 100, 86)
            P.Clic("^OK$")
            P.Clic("^Installer$")
            P.Touche("^PaqInst$")
            Assert.True(P.Fin())
            Assert.True(IO.File.Exists(P.Chemin("maison/VallaDex/Exemple/Exemple.exe")))
            Assert.Contains("Dossier   " & P.Chemin("maison") & "\VallaDex\Exemple" & vbCrLf, IO.File.ReadAllText(P.Chemin("maison/VallaDex/Exemple.dpq")))
        End Using
        ' Under /proc nothing can be created, so after OK a PaqInst message comes, and Cancel must
        ' lead back to the install window rather than end.
        Using P As New Programme(Maison:="/proc")
            P.Touche("^Langage$")
            P.Clic("^Modifier$")
            P.Clic("^Browse For Folder$", 100, 86)
            P.Clic("^OK$")
            P.Touche("^PaqInst$")
            P.Clic("^Cancel$")
            P.Fenetre("^Installation Exemple$")
        End Using
    End Sub

    <Theory>
    <InlineData("^Menu des programmes$", "Programs/VallaDex/Exemple/")>
    <InlineData("^Tous les utilisateurs$", "AllUsersDesktop/")>
    <InlineData("^Aucun$", Nothing)>
    Sub LesRaccourcisVontOuLesOptionsLeDisent(OptionChoisie As String, Rep As String)
        Using P As New Programme()
            P.Touche("^Langage$")
            P.Clic(OptionChoisie)
            P.Clic("^Installer$")
            P.Touche("^PaqInst$")
            Assert.True(P.Fin())
            Dim Raccourcis As String() = IO.Directory.GetFiles(P.Chemin("SpecialFolders"), "*.lnk", IO.SearchOption.AllDirectories)
            ' Ordinal order puts the uninstall shortcut first: after Exemple a space (0x20) sorts
            ' before a dot (0x2E).
            Array.Sort(Raccourcis, StringComparer.Ordinal)
            If Rep Is Nothing Then
                Assert.Empty(Raccourcis)
            Else
                Assert.Equal({P.Chemin("SpecialFolders/" & Rep & "Exemple - Désinstaller.lnk"), P.Chemin("SpecialFolders/" & Rep & "Exemple.lnk")}, Raccourcis)
            End If
        End Using
    End Sub

    <Fact>
    Sub DossierExistantNonNInstalleRienEtLaisseLeProgrammeOuvert()
        Using P As New Programme()
            P.Touche("^Langage$")
            ' The application folder exists before Installer is clicked, so the program asks
            ' first, and No must leave it open with nothing written.
            IO.Directory.CreateDirectory(P.Chemin("C:/VallaDex/Exemple"))
            P.Clic("^Installer$")
            P.Clic("^No$")
            ' The pause gives an unwanted install time to write files before the check below.
            Threading.Thread.Sleep(1000)
            P.Fenetre("^Installation Exemple$")
            Assert.Empty(IO.Directory.GetFiles(P.Chemin("C:"), "*", IO.SearchOption.AllDirectories))
        End Using
    End Sub

End Class
