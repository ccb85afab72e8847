''' <summary>
''' Loads, queries and saves the application's settings and its translated messages, both read at
''' startup from files named after the assembly. Each file is split into an array of CRLF lines
''' whose fields are tab-separated. InitialisationsDebutApplication must run first, because every
''' other routine reads ParamInit or ListeMessages. The .ini array is edited in memory through
''' EcritInit and only reaches disk when SauveIni runs. Message lookups pick their column using
''' NumLangage.
''' </summary>
Module Communs

    ''' <summary>
    ''' Column index into the .lng rows. Column 0 holds the key, so languages are numbered from 1.
    ''' </summary>
    Public NumLangage As Integer        ' Langage en cours

    ''' <summary>
    ''' Each .ini line holds tab fields in this order: key, current value, default value, then a
    ''' fourth field that is carried through unchanged.
    ''' </summary>
    Dim ParamInit() As String           ' Paramètres du fichier ini contenu dans un tableau
    Dim ListeMessages() As String       ' Messages de l'application venant du fichier .lng


    '======================================================================================================================
    ' Initialisations au démarrage de l'application
    '======================================================================================================================
    Sub InitialisationsDebutApplication()

        Dim Nom As String                       ' Nom de l'exécutable

        ' Both files are opened by bare name, so they are looked up in the current working
        ' directory.
        Nom = My.Application.Info.AssemblyName

        Try
            ParamInit = Split(My.Computer.FileSystem.ReadAllText(Nom & ".ini", System.Text.Encoding.UTF8), vbCrLf)
        Catch
            ' End stops the whole application here, since nothing else can run without these
            ' arrays.
            MsgBox("Fichier " & Nom & ".ini non trouvé !!!" & vbCrLf & vbCrLf & "File " & Nom & ".ini not found !!!", MsgBoxStyle.Critical, "Application - Erreur - Error")
            End
        End Try

        ' Needs the ini to hold an integer for Langage. If the key is missing, the "Err." sentinel
        ' makes CInt throw.
        NumLangage = CInt(LitInit("Langage"))

        Try
            ListeMessages = Split(My.Computer.FileSystem.ReadAllText(Nom & ".lng", System.Text.Encoding.UTF8), vbCrLf)
        Catch
            MsgBox("Fichier " & Nom & ".lng non trouvé !!!" & vbCrLf & vbCrLf & "File " & Nom & ".lng not found !!!", MsgBoxStyle.Critical, "Application - Erreur - Error")
            End
        End Try

    End Sub


    '======================================================================================================================
    ' Met à jour les informations sur les contrôles du formulaire principal
    '======================================================================================================================
    Sub InitialisationsLibellesApplication()

        With FenPrincipal

            ' Position fenetre
            .Left = CInt(LitInit("FP_PosX"))
            .Top = CInt(LitInit("FP_PosY"))

            ' Infos-bulles
            If LitInit("InfoBulles") = "Cacher" Then
                .ToolTip.Active = False
            Else
                .ToolTip.Active = CBool(LitInit("InfoBulles"))
            End If

            ' Bouttons - ToolTip
            .ToolTip.SetToolTip(.BtnQuitter, TxtMsg("IB_Quitter"))
            .ToolTip.SetToolTip(.BtnVersion, TxtMsg("IB_Version"))

        End With

    End Sub


    '======================================================================================================================
    ' Sauvegardes des paramètres dans le fichier .ini
    '======================================================================================================================
    Sub SauvegardeParametresIni()

        ' These calls only update the in-memory array. SauveIni below writes it to disk.
        EcritInit("Langage", NumLangage.ToString)

        ' Positions des fenetres
        EcritInit("FP_PosX", FenPrincipal.Left.ToString)
        EcritInit("FP_PosY", FenPrincipal.Top.ToString)

        SauveIni()

    End Sub


    '======================================================================================================================
    ' Ecriture du fichier .ini
    '======================================================================================================================
    Private Sub SauveIni()

        Dim s As String

        ' Rejoining with CRLF reproduces the line layout that Split produced, including a trailing
        ' empty line. WriteAllText with False overwrites the file.
        s = ParamInit(0)

        For i As Integer = 1 To ParamInit.Length - 1
            s &= vbCrLf & ParamInit(i)
        Next

        My.Computer.FileSystem.WriteAllText(My.Application.Info.AssemblyName & ".ini", s, False)

    End Sub


    '======================================================================================================================
    ' Lit les paramètres d'initialisation dans le tableau
    '======================================================================================================================
    Public Function LitInit(Ch As String) As String

        Dim Champs() As String

        ' Returned when no line's first field equals the key. The first matching line wins.
        LitInit = "Err."

        For i As Integer = 0 To ParamInit.Length - 1
            Champs = Split(ParamInit(i), vbTab)
            If Champs(0) = Ch Then
                LitInit = Champs(1)
                Exit Function
            End If
        Next

    End Function


    '======================================================================================================================
    ' Ecrit les paramètres d'initialisations dans le tableau
    '======================================================================================================================
    Public Sub EcritInit(Ch As String, Valeur As String)

        Dim Champs() As String

        For i As Integer = 0 To ParamInit.Length - 1
            Champs = Split(ParamInit(i), vbTab)
            If Champs(0) = Ch Then
                ' The line must already have at least four fields, and fields 2 and 3 are kept as
                ' they were. An unknown key changes nothing, with no error.
                ParamInit(i) = Champs(0) & vbTab & Valeur & vbTab & Champs(2) & vbTab & Champs(3)
                Exit Sub
            End If
        Next

    End Sub

    '======================================================================================================================
    ' Ecriture des valeurs par défaut des paramètres d'initialisations dans le tableau
    '======================================================================================================================
    Public Sub ParametresValeursDefaut()

        Dim Champs() As String

        For i As Integer = 0 To ParamInit.Length - 1
            Champs = Split(ParamInit(i), vbTab)
            ' Copies each line's default (field 2) into its value (field 1) and then saves. Every
            ' line, including any empty one, must have four fields for this to work.
            ParamInit(i) = Champs(0) & vbTab & Champs(2) & vbTab & Champs(2) & vbTab & Champs(3)
        Next

        SauveIni()

    End Sub

    '======================================================================================================================
    ' Lecture des messages en fonction de la langue
    '======================================================================================================================
    Public Function TxtMsg(Ch As String) As String

        Dim Champs() As String

        TxtMsg = "Err."

        ' Starts at 1 to skip the language header line.
        For I As Integer = 1 To ListeMessages.Length - 1
            Champs = Split(ListeMessages(I), vbTab)
            If Champs(0) = Ch Then
                ' For example, with header "k\tA\tB" and NumLangage = 2, the row
                ' "IB_Quitter\tq1\tq2" returns "q2".
                TxtMsg = Champs(NumLangage)
                Exit Function
            End If
        Next

    End Function

    '======================================================================================================================
    ' Repère le numéro dans le fichier du langage à partir de la chaine de langage
    '======================================================================================================================
    Public Sub ReperageNumLangage(Lng As String)

        Dim Champs() As String

        Champs = Split(ListeMessages(0), vbTab)
        For i As Integer = 1 To Champs.Length - 1
            ' The loop does not exit on a match, so the last matching column wins. With no match,
            ' NumLangage keeps its previous value.
            If Champs(i) = Lng Then NumLangage = i
        Next

    End Sub

    '======================================================================================================================
    ' Renvois le nom du langage à partir de son numéro
    '======================================================================================================================
    Public Function RenvoieNomLangage(Num As Integer) As String

        Dim Champs() As String

        Champs = Split(ListeMessages(0), vbTab)

        ' Uses the same column numbering as NumLangage, so Num = 0 returns the header's first
        ' field rather than a language name.
        RenvoieNomLangage = Champs(Num)

    End Function

    '======================================================================================================================
    ' Lecture et affichage de la liste des langages disponibles
    '======================================================================================================================
    Public Sub LectureListeLangages(Liste As ComboBox)

        Dim Champs() As String

        Champs = Split(ListeMessages(0), vbTab)

        Liste.Items.Clear()
        ' Items are added in column order, so combo index k corresponds to NumLangage k + 1.
        For i As Integer = 1 To Champs.Length - 1
            Liste.Items.Add(Champs(i))
        Next

    End Sub

End Module
