''' <summary>
''' Checks how PaqInst.exe starts. Each test launches it through Programme, answers its windows by
''' title pattern and then looks at the files it left. A missing .ini, .lng or package, or an .ini
''' value of the wrong type, must end with a message and nothing installed. The default path must
''' install even from a package that cannot be written.
''' </summary>
Public Class Demarrage

    <Fact>
    Sub DemarreSurLePaquetPuisInstalleAvecLesOptionsParDefaut()
        Using P As New Programme(LectureSeule:=True)
            P.Touche("^Langage$")
            P.Fenetre("^Installation Exemple$")
            P.Fenetre("^Exemple d'application$")
            P.Fenetre("Framework : 4\.8\.04084$")
            P.Clic("^Installer$")
            ' Return answers the PaqInst message that closes the install, and Fin then waits up to
            ' 30 seconds for the process to exit.
            P.Touche("^PaqInst$")
            Assert.True(P.Fin())
            Assert.Equal("Exemple" & vbCrLf, IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple/Exemple.exe")))
            Assert.True(IO.File.Exists(P.Chemin("C:/VallaDex/Exemple/Docs/Lisezmoi.txt")))
            Assert.Contains("TargetPath=C:\VallaDex\Exemple\Exemple.exe", IO.File.ReadAllText(P.Chemin("SpecialFolders/Desktop/Exemple.lnk")))
            Assert.DoesNotContain("Problème", IO.File.ReadAllText(P.Chemin("C:/VallaDex/Exemple.dpq")))
            Assert.True(IO.File.Exists(P.Chemin("SpecialFolders/Desktop/Exemple - Désinstaller.lnk")))
        End Using
    End Sub

    <Theory>
    <InlineData("PaqInst.ini", "^Application - Erreur - Error$")>
    <InlineData("PaqInst.lng", "^Application - Erreur - Error$")>
    <InlineData("Exemple.paq", "^PaqInst$")>
    Sub SansFichierUnMessagePuisLaFin(Fichier As String, Message As String)
        Using P As New Programme(Sans:=Fichier)
            ' Only a missing package is preceded by the Langage window; a missing .ini or .lng
            ' gives its error before it.
            If Fichier = "Exemple.paq" Then P.Touche("^Langage$")
            P.Touche(Message)
            Assert.True(P.Fin())
            Assert.False(IO.Directory.Exists(P.Chemin("C:/VallaDex")))
        End Using
    End Sub

    <Fact>
    Sub SansFrameworkLAvisPuisContinuerOuQuitter()
        Using P As New Programme(Registre:=False)
            P.Clic("Continuer / Continue$")
            P.Touche("^Langage$")
            P.Fenetre("^Installation Exemple$")
        End Using
        ' The first run was still open at End Using, so Dispose killed it; this second run takes
        ' the other answer on the same notice.
        Using P As New Programme(Registre:=False)
            P.Clic("Quitter / Quit$")
            Assert.True(P.Fin())
            Assert.False(IO.Directory.Exists(P.Chemin("C:")))
        End Using
    End Sub

    <Fact>
    Sub UneErreurInattendueDonneLeMessagePuisLeFichierDErreur()
        ' An .ini line holds key, value, default and -, so Langage gets the value x, which must
        ' end in an InvalidCastException written to PaqInst_Erreur.txt.
        Using P As New Programme(Ini:="Langage" & vbTab & "x" & vbTab & "1" & vbTab & "-")
            P.Touche("^PaqInst - Erreur$")
            Assert.True(P.Fin())
            Assert.Contains("InvalidCastException", IO.File.ReadAllText(P.Chemin("PaqInst_Erreur.txt")))
        End Using
    End Sub

End Class
