''' <summary>
''' Lets the user quit the whole program, open a download page in the browser, or close only this
''' form and carry on.
''' </summary>
Friend Class FenFrameWork
	''' <summary>
	''' End stops the program at once, unlike Continuer, which closes just this form.
	''' </summary>
	Private Sub BtnQuitter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnQuitter.Click
		End
	End Sub

    Private Sub LinkFrameWork_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkFrameWork.LinkClicked
        System.Diagnostics.Process.Start("https://www.microsoft.com/fr-fr/download/confirmation.aspx?id=30653")
    End Sub
    Private Sub BtnContinuer_Click(sender As Object, e As EventArgs) Handles BtnContinuer.Click
        Me.Close()

    End Sub

End Class
