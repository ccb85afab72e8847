Partial Public Class FenPrincipal

#Region "Déclarations des variables et constantes"
    Const ExtIni = ".ini"
    Const ExtPaq = ".paq"
    Const ExtDpq = ".dpq"
    Const RepPG = "\VallaDex\"

    Private RepBur As String
    Private RepPrg As String
    Private RepRac As String
    Private RepApp As String
    Private RepExe As String
    Private NomApp As String
    Private LogDesinst As String
    Public NomFichPaq As String

    Private Erreur As Boolean = False

#End Region

#Region "Opérations à la lecture ou fermeture du formulaire"

    ''' <summary>
    ''' The steps run in a fixed order: the labels are loaded before any text is shown, and
    ''' ChargePaq must run before MajRep so that RepRac, read from the package, can be preselected
    ''' in the shortcut folder list. At this point RepApp is still empty, so TestRepertoireInstall
    ''' only checks the install root, not the application folder.
    ''' </summary>
    Private Sub FenPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Initialisations
        Dim IndCom As Integer               'Indice de scan des fichiers
        ' If the registry value is missing, GetValue returns Nothing, CStr keeps Nothing, and in
        ' Visual Basic Nothing compares equal to "", so the framework dialog is shown.
        Dim VersionFramework As String = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\NET Framework Setup\NDP\v4\full\", "Version", Nothing))
        If VersionFramework = "" Then FenFrameWork.ShowDialog() 'Vérification de la présence du Framework
        LblSysteme.Text = My.Computer.Info.OSFullName & " - Framework : " & VersionFramework
        InitialisationsDebutApplication()
        InitialisationsLibellesApplication()
        FenVersion.ShowDialog()
        MajLibelles()
        ' RepPG starts with a backslash, so the root "C:" becomes "C:\" followed by the RepPG
        ' folder.
        RechRepertoire.SelectedPath = "C:"
        RepInst.Text = RechRepertoire.SelectedPath & RepPG
        If Not TestRepertoireInstall() Then ChangeDossierInstall()

        'Sélection du fichier paq contenant les informations
        With My.Computer.FileSystem
            ' The loop scans the working folder from the last entry back to the first and stops at
            ' the first .paq it meets. If none matches, the counter ends one below the lower
            ' bound. For example, with three files and no package, it tries 2, 1 and 0 and then
            ' leaves IndCom at -1.
            For IndCom = .GetFiles(".").Count - 1 To 0 Step -1
                If System.IO.Path.GetExtension(.GetFiles(".")(IndCom)) = ExtPaq Then Exit For
            Next
            ' Without a package there is nothing to install, so the process stops at once through
            ' End.
            If IndCom = -1 Then
                MsgBox(TxtMsg("FichNon"), MsgBoxStyle.Critical)
                End
            Else
                NomFichPaq = System.IO.Path.GetFileName(.GetFiles(".")(IndCom))
            End If
        End With

        OptUser.Text = TxtMsg("Utilisateur") & " " & Environment.UserName
        'Recherche des chemins surs vers les dossiers
        ChargePaq()
        MajRep()                    'Rafraichir les repertoires de raccourcis
    End Sub

    ''' <summary>
    ''' When the folder is missing, this tests whether the user may write to the chosen root by
    ''' creating the folder and then deleting it with its contents, so no trace remains. A folder
    ''' that already exists is accepted without any write test.
    ''' </summary>
    Private Function TestRepertoireInstall() As Boolean
        'verification choix repertoire installation
        Dim RepPgAppli As String = RechRepertoire.SelectedPath & RepPG
        With My.Computer.FileSystem
            If Not .DirectoryExists(RepPgAppli.Replace("\"c, IO.Path.DirectorySeparatorChar)) Then
                Try
                    .CreateDirectory(RepPgAppli)
                Catch
                    TestRepertoireInstall = False
                    Exit Function
                End Try
                .DeleteDirectory(RepPgAppli, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            TestRepertoireInstall = True
        End With
    End Function
#End Region

#Region "Opérations sur la fenêtre"

    ''' <summary>
    ''' Called again after FenVersion closes, so that every caption and tooltip is rebuilt through
    ''' TxtMsg.
    ''' </summary>
    Private Sub MajLibelles()
        'Initialisations
        InitialisationsLibellesApplication()

        FrmDossier.Text = TxtMsg("IB_Dossier")
        FrmRaccourcis.Text = TxtMsg("RaccApp")

        BtnInstall.Text = TxtMsg("Inst")
        ToolTip.SetToolTip(BtnInstall, TxtMsg("IB_Inst"))

        BtnRepertoire.Text = TxtMsg("Modifier")
        ToolTip.SetToolTip(BtnRepertoire, TxtMsg("IB_Modifier"))
        ToolTip.SetToolTip(RepInst, TxtMsg("IB_Dossier"))

        OptUser.Text = TxtMsg("Utilisateur")
        ToolTip.SetToolTip(OptUser, TxtMsg("IB_User"))
        OptTous.Text = TxtMsg("Tous")
        ToolTip.SetToolTip(OptTous, TxtMsg("IB_Tous"))
        OptAucun.Text = TxtMsg("Aucun")
        ToolTip.SetToolTip(OptAucun, TxtMsg("IB_Aucun"))

        OptBureau.Text = TxtMsg("Bureau")
        ToolTip.SetToolTip(OptBureau, TxtMsg("IB_Bureau"))
        OptProgram.Text = TxtMsg("Programmes")
        ToolTip.SetToolTip(OptProgram, TxtMsg("IB_Programmes"))
        ToolTip.SetToolTip(LstProgrammes, TxtMsg("IB_RepProg"))
    End Sub

    ''' <summary>
    ''' Sets RepBur and RepPrg for the current or all-users profile through the WSH special folders,
    ''' then fills LstProgrammes with the existing menu subfolders. It must run before any install,
    ''' because the shortcut steps read RepBur and RepPrg.
    ''' </summary>
    Private Sub MajRep()
        'Sélection des dossiers raccourcis
        With New IWshRuntimeLibrary.WshShellClass

            Dim SpecFolders As IWshRuntimeLibrary.IWshCollection = .SpecialFolders
            Dim indice As Integer

            If OptTous.Checked Then
                RepBur = SpecFolders.Item("AllUsersDesktop").ToString
                RepPrg = SpecFolders.Item("AllUsersPrograms").ToString
            Else
                RepBur = SpecFolders.Item("Desktop").ToString
                RepPrg = SpecFolders.Item("Programs").ToString
            End If
            SpecFolders = Nothing

            'Rechercher les raccourcis existants
            LstProgrammes.Items.Clear()
            With My.Computer.FileSystem
                For indice = 0 To .GetDirectories(RepPrg).Count - 1
                    ' Mid removes the parent path and its separator. For example, with RepPrg
                    ' "C:\X\Programs" (13 characters), Mid starts at 15, so "C:\X\Programs\Tools"
                    ' becomes "Tools".
                    LstProgrammes.Items.Add(Mid(.GetDirectories(RepPrg)(indice), Len(RepPrg) + 2))
                Next
            End With
        End With

        If RepRac <> Nothing Then
            LstProgrammes.Text = RepRac
            ' If the text did not take the value, RepRac is not yet listed, so it is added as an
            ' item and selected.
            If LstProgrammes.Text = "" Then
                LstProgrammes.Items.Add(RepRac)
                LstProgrammes.Text = RepRac
            End If
        End If
        ' The empty entry lets the user choose no subfolder; CreationRaccourcisMenu then places
        ' the menu folder directly under RepPrg.
        LstProgrammes.Items.Add("")
    End Sub

    Private Sub BtnQuitter_Click(sender As Object, e As EventArgs) Handles BtnQuitter.Click
        ' Settings are saved before End, because End ends the process without running any further
        ' form code.
        SauvegardeParametresIni()
        End
    End Sub

    Private Sub BtnVersion_Click(sender As Object, e As EventArgs) Handles BtnVersion.Click
        FenVersion.ShowDialog()
        MajLibelles()
        ChargePaq()
    End Sub

    ''' <summary>
    ''' Reads the package header as five length-prefixed strings in a fixed order: name, title,
    ''' version, application folder and default shortcut folder. BtnInstall_Click skips the same
    ''' fields in the same order, so both readers must change together if the header changes.
    ''' </summary>
    Private Sub ChargePaq()
        'Lecture des paramètres d'installation
        With New System.IO.BinaryReader(System.IO.File.Open(NomFichPaq, IO.FileMode.Open, IO.FileAccess.Read))
            NomApp = .ReadString
            Text = TxtMsg("Install") & " " & NomApp
            TitreAppli.Text = .ReadString
            VersionAppli.Text = .ReadString
            RepApp = .ReadString
            RepRac = .ReadString
            .Close()
        End With
        ' The install path is rebuilt from the current root, so it changes whenever the package or
        ' the chosen root changes.
        RepInst.Text = RechRepertoire.SelectedPath & RepPG & RepApp
    End Sub
#End Region

#Region "Opérations sur le dossier d'installation"
    Private Sub BtnRepertoire_Click(sender As Object, e As EventArgs) Handles BtnRepertoire.Click
        ChangeDossierInstall()
    End Sub

    Private Sub ChangeDossierInstall()
        'Modification du dossier d'installation
        RechRepertoire.Description = TxtMsg("ChoixRep")
        ' On Cancel, RepInst keeps its previous value. On an unwritable choice the dialog opens
        ' again by recursion, until the user picks a writable root or cancels.
        If (RechRepertoire.ShowDialog() <> DialogResult.Cancel) Then
            RepInst.Text = RechRepertoire.SelectedPath & RepPG & RepApp
            If Not TestRepertoireInstall() Then
                MsgBox(TxtMsg("ErrRepInst"))
                ChangeDossierInstall()
            End If
        End If

    End Sub

    Private Sub OptUser_CheckedChanged(sender As Object, e As EventArgs) Handles OptUser.CheckedChanged
        MajRep()
    End Sub

    Private Sub OptTous_CheckedChanged(sender As Object, e As EventArgs) Handles OptTous.CheckedChanged
        MajRep()
    End Sub

#End Region

#Region "Opération principale d'installation"
    ''' <summary>
    ''' Reads the whole package and writes its folders and files, then creates the chosen shortcuts,
    ''' writes the log beside the package files and ends the process. Errors do not stop the run;
    ''' each one is logged and sets Erreur, which chooses the final message.
    ''' </summary>
    Private Sub BtnInstall_Click(sender As Object, e As EventArgs) Handles BtnInstall.Click
        Dim indice As Integer
        Dim Tampon As String
        Dim Tabfich() As Byte
        Dim Taille As Integer
        Dim nbrRep As Integer           'Nombre de sous repertoires puis de fichiers à créer
        Dim nomfich As String

        'Avertissement si le dossier d'installation existe déjà
        If My.Computer.FileSystem.DirectoryExists(RepInst.Text.Replace("\"c, IO.Path.DirectorySeparatorChar)) Then
            If MsgBox(TxtMsg("Existe") & vbCrLf & vbCrLf & RepInst.Text & vbCrLf & vbCrLf & TxtMsg("Continuer"), MsgBoxStyle.Critical + MsgBoxStyle.YesNo, TitreAppli.Text) = MsgBoxResult.No Then Exit Sub
        End If

        'initialisation du log d'installation
        Cursor = Cursors.WaitCursor
        ' LogDesinst gathers one line per created item, each with a label padded by RempliEspaces,
        ' and is written out at the end as the .dpq file.
        LogDesinst = "*** " & TxtMsg("Install") & " " & NomApp & " - " & TxtMsg("Version") & " " & VersionAppli.Text & vbCrLf & vbCrLf

        'Lecture du fichier paq sauvegardé et création des repertoires et fichiers
        Try
            With New IO.BinaryReader(System.IO.File.Open(NomFichPaq, IO.FileMode.Open, IO.FileAccess.Read))
                'lecture des données général
                NomApp = .ReadString
                .ReadString()
                .ReadString()
                .ReadString()
                .ReadString()
                ' Layout after the header: an Int32 entry count, then for each entry a subfolder,
                ' a file name, an Int32 size and that many bytes. This is followed by a second
                ' Int32 count, and for each file a name, a size and its bytes.
                nbrRep = .ReadInt32
                'creation du repertoire de sauvegarde et du repertoire d'installation
                CreationRepertoire(RechRepertoire.SelectedPath & RepPG, RempliEspaces(TxtMsg("Dossier")))
                CreationRepertoire(RepInst.Text, RempliEspaces(TxtMsg("Dossier")))
                'creation des sous repertoires
                For indice = 1 To nbrRep
                    Tampon = .ReadString
                    nomfich = .ReadString
                    ' An empty subfolder means the file goes directly into the install folder.
                    If Tampon <> "" Then
                        Tampon = RepInst.Text & "\" & Tampon
                        ' Subfolder names come from the package, so each one is checked so that it
                        ' cannot lead outside RepInst, for example through "..".
                        If DansDossier(RepInst.Text, Tampon) Then
                            CreationRepertoire(Tampon, RempliEspaces(TxtMsg("Dossier")))
                        Else
                            LogDesinst &= TxtMsg("PbCréation") & " " & RempliEspaces(TxtMsg("Dossier")) & Tampon & vbCrLf
                            Erreur = True
                        End If
                    Else
                        Tampon = RepInst.Text
                    End If
                    ' The folder of the first entry becomes RepExe, where the shortcuts expect
                    ' NomApp.exe to be.
                    If indice = 1 Then RepExe = Tampon
                    Taille = .ReadInt32
                    Tabfich = .ReadBytes(Taille)
                    CreationFichierDans(RepInst.Text, Tampon & "\" & nomfich, Tabfich)
                Next
                'creation des fichiers du repertoire general
                nbrRep = .ReadInt32
                For indice = 1 To nbrRep
                    nomfich = .ReadString
                    Taille = .ReadInt32
                    Tabfich = .ReadBytes(Taille)
                    ' Files of the second section may only land inside the root folder, not inside
                    ' the application folder.
                    CreationFichierDans(RechRepertoire.SelectedPath & RepPG, RechRepertoire.SelectedPath & RepPG & nomfich, Tabfich)
                Next
                .Close()            'On ferme le fichier
            End With
        Catch ex As Exception
            LogDesinst &= "***** " & ex.Message & vbCrLf
            Erreur = True
        End Try

        'Création des raccourcis si options choisies
        If Not OptAucun.Checked Then
            If OptBureau.Checked Then
                CreationRaccourcis(RepBur, RepExe, NomApp)
            End If
            If OptProgram.Checked Then
                CreationRaccourcisMenu(LstProgrammes.Text, RepPrg)
            End If
        End If

        'Finalisation du log dans le répertoire principal
        LogDesinst &= RempliEspaces(TxtMsg("Fichier")) & RechRepertoire.SelectedPath & RepPG & NomApp & ExtDpq & vbCrLf & vbCrLf
        LogDesinst = LogDesinst & "*** " & TxtMsg("Terminé")
        ' The last argument False overwrites any earlier log that has the same name.
        My.Computer.FileSystem.WriteAllText(RechRepertoire.SelectedPath & RepPG & NomApp & ExtDpq, LogDesinst, False)
        'Fin de l'installation par rapport à la présende d'erreur on affiche un consultation du log ou on laisse le log
        Cursor = Cursors.Default
        If Erreur Then
            MsgBox(TxtMsg("Install") & " " & NomApp & " - " & TxtMsg("Version") & " " & VersionAppli.Text & TxtMsg("Problème") & vbCrLf & vbCrLf & TxtMsg("Look") & " " & RechRepertoire.SelectedPath & RepPG & NomApp & ExtDpq, MsgBoxStyle.Critical)
            ' On error, the log is opened in Notepad so the user can see which items failed.
            Shell("Notepad.exe """ & RechRepertoire.SelectedPath & RepPG & NomApp & ExtDpq & """", AppWinStyle.NormalFocus)
        Else
            MsgBox(TxtMsg("Install") & " " & NomApp & " - " & TxtMsg("Version") & " " & VersionAppli.Text & TxtMsg("Fin") & vbCrLf & vbCrLf & TxtMsg("Desinstall"), MsgBoxStyle.Exclamation)
        End If

        'Fin du programme
        SauvegardeParametresIni()
        End
    End Sub

    ''' <summary>
    ''' Creates the folder and logs it. A failure is logged with the exception text and sets Erreur
    ''' instead of being raised.
    ''' </summary>
    Private Sub CreationRepertoire(Rep As String, Texte As String)
        'création du répertoire
        Try
            My.Computer.FileSystem.CreateDirectory(Rep)
            LogDesinst &= Texte & Rep & vbCrLf
        Catch ex As Exception
            LogDesinst &= TxtMsg("PbCréation") & " " & Texte & Rep & vbCrLf
            LogDesinst &= "***** " & ex.Message & vbCrLf
            Erreur = True
        End Try
    End Sub

    ''' <summary>
    ''' Both paths are resolved by GetFullPath, which removes ".." and ".", and each is given one
    ''' trailing backslash so that a sibling with a longer name is not accepted. For example, the
    ''' base "C:\P\App" gives "C:\P\App\" and the path "C:\P\AppX\f" gives "C:\P\AppX\f\", which
    ''' does not start with the base, so the result is False. Any path that GetFullPath rejects also
    ''' returns False.
    ''' </summary>
    Private Function DansDossier(Base As String, Chemin As String) As Boolean
        'Vérifie que le chemin reste à l'intérieur du dossier de base
        Try
            Dim Racine As String = IO.Path.GetFullPath(Base).Replace("/"c, "\"c).TrimEnd("\"c) & "\"
            Dim Complet As String = IO.Path.GetFullPath(Chemin).Replace("/"c, "\"c).TrimEnd("\"c) & "\"
            Return Complet.StartsWith(Racine, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A path refused by DansDossier is logged as a failed file and nothing is written.
    ''' </summary>
    Private Sub CreationFichierDans(Base As String, Fich As String, TabFich() As Byte)
        'création fichier à l'intérieur du dossier de base
        If DansDossier(Base, Fich) Then
            CreationFichier(Fich, TabFich)
        Else
            LogDesinst &= TxtMsg("PbCréation") & " " & TxtMsg("Fichier") & " " & Fich & vbCrLf
            Erreur = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the bytes, replacing any existing file, and logs either success or the exception
    ''' text.
    ''' </summary>
    Private Sub CreationFichier(Fich As String, TabFich() As Byte)
        'création fichier hors racine depuis un paq
        Try
            My.Computer.FileSystem.WriteAllBytes(Fich, TabFich, False)
            LogDesinst &= RempliEspaces(TxtMsg("Fichier")) & Fich & vbCrLf
        Catch ex As Exception
            LogDesinst &= TxtMsg("PbCréation") & " " & TxtMsg("Fichier") & " " & Fich & vbCrLf
            LogDesinst &= "***** " & ex.Message & vbCrLf
            Erreur = True
        End Try
    End Sub

    ''' <summary>
    ''' Creates two shortcuts in RepCreRac, one for RepAppExe\NomAppExe.exe and one for the
    ''' uninstaller, which receives NomAppExe as its argument. Each one is tried and logged on its
    ''' own, so a failure of the first does not prevent the second.
    ''' </summary>
    Private Sub CreationRaccourcis(RepCreRac As String, RepAppExe As String, NomAppExe As String)
        'Creation des raccourcis Desinstallation et application
        Dim MonRaccourcis As IWshRuntimeLibrary.WshShortcut
        Dim Chemin As String = RepAppExe & "\" & NomAppExe & ".exe"

        With New IWshRuntimeLibrary.WshShellClass
            'CRéation du raccourci de l'application
            Try
                MonRaccourcis = .CreateShortcut(RepCreRac & "\" & NomAppExe & ".lnk")
                With MonRaccourcis
                    .TargetPath = Chemin
                    ' The window style 1 opens the target in a normal window, and ", 0" takes the
                    ' first icon of the executable.
                    .WindowStyle = 1
                    ' GetVersionInfo raises an exception if the executable is missing; since that
                    ' happens before Save, no shortcut is written and the error is logged.
                    .Description = FileVersionInfo.GetVersionInfo(Chemin).FileDescription
                    .WorkingDirectory = RepAppExe
                    .IconLocation = Chemin & ", 0"
                    .Save()
                End With
                LogDesinst &= RempliEspaces(TxtMsg("Raccourci")) & RepCreRac & "\" & NomAppExe & ".lnk" & vbCrLf
            Catch ex As Exception
                LogDesinst &= TxtMsg("PbCréation") & " " & TxtMsg("Raccourci") & " " & RepCreRac & "\" & NomAppExe & ".lnk" & vbCrLf
                LogDesinst &= "***** " & ex.Message & vbCrLf
                Erreur = True
            End Try

            'Création du raccourcis de désinstallation
            Chemin = RechRepertoire.SelectedPath & "\VallaDex\\PaqDesinst.exe"
            Try
                Dim MonRacDesinst As IWshRuntimeLibrary.WshShortcut
                MonRacDesinst = .CreateShortcut(RepCreRac & "\" & NomAppExe & TxtMsg("Désinstaller") & ".lnk")
                With MonRacDesinst
                    .TargetPath = Chemin
                    .Arguments = NomAppExe
                    .WindowStyle = 1
                    .Description = FileVersionInfo.GetVersionInfo(Chemin).FileDescription
                    .WorkingDirectory = RechRepertoire.SelectedPath & RepPG
                    .IconLocation = Chemin & ", 0"
                    .Save()
                End With
                LogDesinst &= RempliEspaces(TxtMsg("Raccourci")) & RepCreRac & "\" & NomAppExe & TxtMsg("Désinstaller") & ".lnk" & vbCrLf
            Catch ex As Exception
                LogDesinst &= TxtMsg("PbCréation") & " " & TxtMsg("Raccourci") & " " & RepCreRac & "\" & NomAppExe & TxtMsg("Désinstaller") & ".lnk" & vbCrLf
                LogDesinst &= "***** " & ex.Message & vbCrLf
                Erreur = True
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Builds the menu folder from RepDep, an optional subfolder and RepApp. For example, RepDep
    ''' "...\Programs", subfolder "Tools" and RepApp "MyApp" give "...\Programs\Tools\MyApp", with
    ''' both folders created and logged. It then creates the same two shortcuts as on the desktop.
    ''' </summary>
    Private Sub CreationRaccourcisMenu(SousRepRacc As String, RepDep As String)
        'création id répertoire du menu
        Dim RepCreRac As String
        If SousRepRacc = "" Then
            RepCreRac = RepDep & "\" & RepApp
        Else
            RepCreRac = RepDep & "\" & SousRepRacc               'Répertoire création du raccourci
            CreationRepertoire(RepCreRac, TxtMsg("Dossier") & "   ")
            RepCreRac &= "\" & RepApp
        End If
        CreationRepertoire(RepCreRac, TxtMsg("Menu"))

        'Création des raccourcis
        CreationRaccourcis(RepCreRac, RepExe, NomApp)
    End Sub

    Private Sub OptAucun_CheckedChanged(sender As Object, e As EventArgs) Handles OptAucun.CheckedChanged
        ' When no shortcut is wanted, the whole Frm container is disabled, so none of its choices
        ' can be changed.
        Frm.Enabled = Not OptAucun.Checked
    End Sub

    ''' <summary>
    ''' Pads a label to 10 characters so that the paths line up in the log; for example, a label of
    ''' 7 characters gets 3 spaces. A label longer than 10 characters gives StrDup a negative count,
    ''' which raises ArgumentException.
    ''' </summary>
    Private Function RempliEspaces(Txt As String) As String
        'Création des espaces pour avoir des indentations correspondant au champs de paramètres par type
        Return Txt & StrDup(10 - Len(Txt), " ")
    End Function


#End Region

End Class
