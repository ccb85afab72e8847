Public Class Installation

    <Fact>
    Sub InstalleDossiersFichiersGenerauxEtRaccourcisEtRefuseCeQuiSortDuDossier()
        Using P As New Programme(Programme.Paquet({"|Exemple.exe", "Docs|Lisez.txt", "..\..\autre|Fuite.txt"}, "PaqDesinst.exe"))
            P.Touche("^Langage$")
            P.Clic("^Installer$")
            P.Touche("^PaqInst$")
            Assert.True(P.Fin())
            Assert.Equal("|Exemple.exe", IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple/Exemple.exe")))
            Assert.Equal("Docs|Lisez.txt", IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple/Docs/Lisez.txt")))
            Assert.Equal("PaqDesinst.exe", IO.File.ReadAllText(P.Chemin("C:/VallaDex/PaqDesinst.exe")))
            Assert.Empty(IO.Directory.GetFiles(P.Dossier, "Fuite.txt", IO.SearchOption.AllDirectories))
            Dim Log As String = IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple.dpq"))
            Assert.Contains("Problème de création Fichier C:\VallaDex\Exemple\..\..\autre\Fuite.txt", Log)
            Assert.Contains("Notepad.exe C:\VallaDex\Exemple.dpq", P.Sortie.ToString)
            Assert.Contains("TargetPath=C:\VallaDex\Exemple\Exemple.exe", IO.File.ReadAllText(P.Chemin("SpecialFolders/Desktop/Exemple.lnk")))
            Assert.Contains("TargetPath=C:\VallaDex\\PaqDesinst.exe" & vbLf & "Arguments=Exemple", IO.File.ReadAllText(P.Chemin("SpecialFolders/Desktop/Exemple - Désinstaller.lnk")))
        End Using
    End Sub

End Class
