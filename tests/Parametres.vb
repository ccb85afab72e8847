''' <summary>
''' Checks the settings kept in PaqInst.ini: language, tooltips, window position and reset. Each
''' line holds key, value, default and -, separated by tabs; Reglage reads column 1, and the reset
''' test compares it with column 2. Window titles follow the language, so the patterns switch from
''' French to English once English is chosen.
''' </summary>
Public Class Parametres

    <Fact>
    Sub LAnglaisReetiquetteLesFenetresEtSEnregistreAvecLesInfoBulles()
        ' Without PaqInst_En_ver.txt a Versions window is shown at start, and it must be gone once
        ' English is chosen.
        Using P As New Programme(Sans:="PaqInst_En_ver.txt")
            P.Fenetre("^Versions$")
            P.Clic("^Langage$", 10, 25)
            Threading.Thread.Sleep(500)
            ' Down moves the choice to the next language, English, which the .ini must then record
            ' as Langage 2.
            Programme.Xdotool("key Down")
            P.Clic("^Language$", 10, 25)
            P.Fenetre("^Help$")
            Assert.Equal("", Programme.Xdotool("search --onlyvisible --name ^Versions$"))
            P.Clic("^Tooltips$")
            P.Touche("^Language$")
            P.Fenetre("^Install$")
            Assert.Equal("2", P.Reglage("Langage"))
            Assert.Equal("False", P.Reglage("InfoBulles"))
        End Using
    End Sub

    <Fact>
    Sub RaZPuisOuiRemetChaqueValeurParDefaut()
        Dim Ini As String = String.Join(vbCrLf, "Langage" & vbTab & "2" & vbTab & "1" & vbTab & "-", "FP_PosX" & vbTab & "300" & vbTab & "200" & vbTab & "-",
                                        "FP_PosY" & vbTab & "300" & vbTab & "150" & vbTab & "-", "InfoBulles" & vbTab & "False" & vbTab & "True" & vbTab & "-")
        Using P As New Programme(Ini:=Ini)
            P.Clic("^Reset$")
            P.Clic("^Yes$")
            P.Fenetre("^Installation Exemple$")
            For Each Ligne As String In IO.File.ReadAllLines(P.Chemin("PaqInst.ini"))
                ' Column 1 is the value and column 2 the default, so after the reset every line
                ' must have them equal.
                Assert.Equal(Ligne.Split(vbTab(0))(2), Ligne.Split(vbTab(0))(1))
            Next
        End Using
    End Sub

    <Fact>
    Sub SOuvreALaPositionDuIniPuisQuitterEnregistreLaNouvelleEtLeLangage()
        ' The shipped .ini holds 200 and 150, the defaults that the reset restores, and the window
        ' must open at the replaced 420 and 260.
        Dim Ini As String = IO.File.ReadAllText(IO.Path.Combine(Programme.Racine, "src/PaqInst.ini")).Replace("FP_PosX" & vbTab & "200", "FP_PosX" & vbTab & "420").Replace("FP_PosY" & vbTab & "150", "FP_PosY" & vbTab & "260")
        Using P As New Programme(Ini:=Ini)
            P.Touche("^Langage$")
            Dim Id As String = P.Fenetre("^Installation Exemple$")
            Assert.Contains("Position: 420,260 ", Programme.Xdotool("getwindowgeometry " & Id))
            ' FP_PosX and FP_PosY saved on quitting must match this new place, not the one read
            ' from the .ini.
            Programme.Xdotool("windowmove " & Id & " 300 200")
            Threading.Thread.Sleep(500)
            ' The click at 440, 5 from that window must end the program without installing, as the
            ' assertions below require.
            P.Clic("^Installer$", 440, 5)
            Assert.True(P.Fin())
            Assert.Equal("300", P.Reglage("FP_PosX"))
            Assert.Equal("200", P.Reglage("FP_PosY"))
            Assert.Equal("1", P.Reglage("Langage"))
            ' Quitting also writes RàZ, expected here as Afficher.
            Assert.Equal("Afficher", P.Reglage("RàZ"))
            Assert.False(IO.Directory.Exists(P.Chemin("C:/VallaDex/Exemple")))
        End Using
    End Sub

End Class
