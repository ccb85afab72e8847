''' <summary>
''' Shows an "about" window with product details read from the assembly attributes, and lets the
''' user set tooltips, startup display and interface language, and reset parameters. Load keeps Init
''' True until its end, so most change and resize handlers ignore events that setup code raises.
''' AfficheAideVersions chooses the layout: a fixed 305-pixel dialog with no text, or a sizable
''' window at width Largeur showing a help or version file. Resize then keeps the height at 477 and
''' remembers any width over 500 in Largeur. ChkInfoBulles_CheckedChanged does not test Init, so it
''' also runs if Load changes that box.
''' </summary>
Friend Class FenVersion
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' True only while Load runs; the handlers test it to skip work triggered by the form's own
	''' setup.
	''' </summary>
	Dim Init As Boolean = True

	Private Sub BtnOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnOK.Click
		SauvegardeParametresIni()
		Me.Dispose()
	End Sub

	Private Sub FenVersion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		SauvegardeParametresIni()
		BtnRaZ.Visible = LitInit("RàZ") <> "Cacher"
		If LitInit("Démarrage") = "Cacher" Then ChkAideDemarrage.Visible = False
		If LitInit("InfoBulles") = "Cacher" Then ChkInfoBulles.Visible = False
		' The box is checked only when the stored value is exactly "VersionDem"; any other value
		' leaves it unchecked.
		ChkAideDemarrage.Checked = LitInit("Démarrage") = "VersionDem"
		ChkInfoBulles.Checked = FenPrincipal.ToolTip.Active
		ToolTip.Active = FenPrincipal.ToolTip.Active

		'Lecture de la liste de langages
		LectureListeLangages(LstLangages)
		If LstLangages.Items.Count = 1 Then 			  'en présence d'un seul langage, celui-ci ne peut être modifié
			LstLangages.Visible = False
			LblLangage.Visible = False
		Else
			' Any SelectedIndexChanged raised here returns at once because Init is still True.
			LstLangages.Text = RenvoieNomLangage(NumLangage)
		End If

		'Affichage des libellés selon la langue locale
		AfficheLibelles()
		'Chargement de l'icone
		Try : Icone.Image = FenPrincipal.IconeApp.Image : Catch : Icone.Visible = False : End Try
		'Chargement des informations de version
		With My.Application.Info
			LblProduit.Text = .ProductName
			LblVersion.Text = "V " & .Version.Major & "." & .Version.Minor & "." & .Version.Build
			LblTitre.Text = .Title
			LblAuteur.Text = .Copyright
			LblContact.Text = .CompanyName
			LblSite.Text = .Description
			LblTypeDev.Text = .Trademark
		End With
		' Records the designer width before AfficheAideVersions may narrow the form, so text mode
		' has a width to return to.
		Largeur = Me.Width
		AfficheAideVersions()
		Init = False
	End Sub

	Private Sub AfficheLibelles()

		ChkInfoBulles.Text = TxtMsg("V02")
		ChkAideDemarrage.Text = TxtMsg("V03")
		ChkAide.Text = TxtMsg("V04")
		ChkVersion.Text = TxtMsg("V05")
		ToolTip.SetToolTip(ChkAideDemarrage, TxtMsg("V06"))
		ToolTip.SetToolTip(ChkInfoBulles, TxtMsg("V07"))
		ToolTip.SetToolTip(ChkAide, TxtMsg("V08"))
		ToolTip.SetToolTip(ChkVersion, TxtMsg("V09"))
		ToolTip.SetToolTip(BtnOK, TxtMsg("V10"))

		LblLangage.Text = TxtMsg("V11")
		ToolTip.SetToolTip(LstLangages, TxtMsg("V12"))

		BtnRaZ.Text = TxtMsg("V13")
		ToolTip.SetToolTip(BtnRaZ, TxtMsg("V14"))
	End Sub

	Private Sub AfficheAideVersions()
		Dim NomFich As String
		'Vérifie si les fichiers d'Aide et Version sont présents dans le répertoire de l'application
		ChkAide.Visible = My.Computer.FileSystem.FileExists(My.Application.Info.AssemblyName & "_" & Mid(RenvoieNomLangage(NumLangage), 1, 2) & "_hlp.txt")
		ChkVersion.Visible = My.Computer.FileSystem.FileExists(My.Application.Info.AssemblyName & "_" & Mid(RenvoieNomLangage(NumLangage), 1, 2) & "_ver.txt")
		' A box hidden because its file is absent cannot stay checked.
		If Not ChkAide.Visible Then ChkAide.Checked = False
		If Not ChkVersion.Visible Then ChkVersion.Checked = False
		If ChkAide.Checked Or ChkVersion.Checked Then
			' If both boxes were checked, help takes priority.
			If ChkAide.Checked Then
				NomFich = "_hlp.txt"
			Else
				NomFich = "_ver.txt"
			End If
			Try
				TexteFichier.Text = My.Computer.FileSystem.ReadAllText(My.Application.Info.AssemblyName & "_" & Mid(RenvoieNomLangage(NumLangage), 1, 2) & NomFich, System.Text.Encoding.UTF8)
			Catch
				TexteFichier.Text = ""
			End Try
			TexteFichier.Visible = True
			Me.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
			Me.Width = Largeur

		Else
			TexteFichier.Visible = False
			Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
			Me.Width = 305
		End If
		' Centres the form horizontally; with a 1920-pixel screen and width 305, 807.5 rounds to
		' 808.
		Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2
	End Sub

	Private Sub ChkInfoBulles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkInfoBulles.CheckedChanged
		FenPrincipal.ToolTip.Active = ChkInfoBulles.Checked
		' Stores the Boolean as the string "True" or "False".
		EcritInit("InfoBulles", ChkInfoBulles.Checked.ToString)
		ToolTip.Active = ChkInfoBulles.Checked
	End Sub

	Private Sub ChkAideDemarrage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAideDemarrage.CheckedChanged
		If ChkAideDemarrage.Checked Then
			EcritInit("Démarrage", "VersionDem")
		Else
			EcritInit("Démarrage", "NonDem")
		End If
	End Sub

	Private Sub LblSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblSite.LinkClicked
		System.Diagnostics.Process.Start("IExplore.exe", My.Application.Info.Description)
	End Sub

	Private Sub ChkAide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAide.CheckedChanged
		If Not Init Then
			' Keeps the two boxes exclusive; unchecking ChkVersion runs its own handler, so the
			' layout is refreshed twice.
			If ChkAide.Checked Then ChkVersion.Checked = False
			AfficheAideVersions()
		End If
	End Sub

	Private Sub ChkVersion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkVersion.CheckedChanged
		If Not Init Then
			If ChkVersion.Checked Then ChkAide.Checked = False
			AfficheAideVersions()
		End If
	End Sub

	Dim Largeur As Integer
	Private Sub FenVersion_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

		If Init Then Exit Sub
		' The height is reset after every resize, so the user can only change the width.
		Me.Height = 477
		If TexteFichier.Visible Then
			If Me.Width < 500 Then Me.Width = 500
			' The text area gets everything beyond 318 pixels, so a 600-pixel window gives it 282.
			TexteFichier.Width = Me.Width - 318
		Else
			Me.Width = 305
		End If
		' Widths above 500 are remembered so that the next text display reopens at the last wide
		' size.
		If Me.Width > 500 Then Largeur = Me.Width
		Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2
	End Sub

	Private Sub LstLangages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstLangages.SelectedIndexChanged
		If Init Then Exit Sub
		' The language is resolved first, then labels and help file names are rebuilt in that
		' language.
		ReperageNumLangage(LstLangages.Text)
		AfficheLibelles()
		AfficheAideVersions()
	End Sub

	Private Sub BtnRaZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRaZ.Click
		' Nothing is reset unless the user answers Yes.
		If MsgBox(TxtMsg("V15"), MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
			ParametresValeursDefaut()
			AfficheLibelles()
			AfficheAideVersions()
			Me.Close()
		End If
	End Sub

End Class
