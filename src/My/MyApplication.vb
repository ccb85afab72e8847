' Handles any unhandled exception by showing its message, writing a diagnostic text file, and
' ending the application.
Namespace My
Partial Friend Class MyApplication
    
    Private Sub Erreur(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
    
        ' Code sur les erreurs dans ce qui suit

        HideSplashScreen()
        ' The error file is written in the current directory and overwritten each time. It records
        ' the time, OS, user, FenPrincipal.NomFichPaq and the full exception text.
        MsgBox(e.Exception.Message & vbCrLf & vbCrLf & "Fichier d'erreur PaqInst_Erreur.txt créé !", vbCritical Or vbMsgBoxSetForeground, "PaqInst - Erreur")

        ' Création fichier erreur
        My.Computer.FileSystem.WriteAllText("PaqInst_Erreur.txt", Now.ToString & vbCrLf & My.Computer.Info.OSFullName & " - " & Environment.OSVersion.ServicePack & vbCrLf & "Utilisateur " & Environment.UserName & vbCrLf & FenPrincipal.NomFichPaq & vbCrLf & vbCrLf & e.Exception.ToString, False)

        End ' Fin du programme

    End Sub
End Class
End Namespace
