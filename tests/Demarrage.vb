Public Class Demarrage

    <Fact>
    Sub DemarreSurLePaquetPuisInstalleAvecLesOptionsParDefaut()
        Using P As New Programme()
            P.Touche("^Langage$")
            P.Fenetre("^Installation Exemple$")
            P.Fenetre("^Exemple d'application$")
            P.Fenetre("Framework : 4\.8\.04084$")
            P.Clic("^Installer$")
            P.Touche("^PaqInst$")
            Assert.True(P.Fin())
            Assert.Equal("Exemple" & vbCrLf, IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple/Exemple.exe")))
            Assert.True(IO.File.Exists(P.Chemin("C:/VallaDex/Exemple/Docs/Lisezmoi.txt")))
            Assert.Contains("TargetPath=C:\VallaDex\Exemple\Exemple.exe", IO.File.ReadAllText(P.Chemin("SpecialFolders/Desktop/Exemple.lnk")))
            Assert.EndsWith("*** Terminé", IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple.dpq")))
        End Using
    End Sub

    <Theory>
    <InlineData("PaqInst.ini", "^Application - Erreur - Error$")>
    <InlineData("PaqInst.lng", "^Application - Erreur - Error$")>
    <InlineData("Exemple.paq", "^PaqInst$")>
    Sub SansFichierUnMessagePuisLaFin(Fichier As String, Message As String)
        Using P As New Programme(Sans:=Fichier)
            If Fichier = "Exemple.paq" Then P.Touche("^Langage$")
            P.Touche(Message)
            Assert.True(P.Fin())
            Assert.False(IO.Directory.Exists(P.Chemin("C:/VallaDex")))
        End Using
    End Sub

End Class
