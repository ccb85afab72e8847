<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FenPrincipal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FenPrincipal))
        Me.VersionAppli = New System.Windows.Forms.Label()
        Me.TitreAppli = New System.Windows.Forms.Label()
        Me.BtnVersion = New System.Windows.Forms.Button()
        Me.BtnQuitter = New System.Windows.Forms.Button()
        Me.BtnRepertoire = New System.Windows.Forms.Button()
        Me.RepInst = New System.Windows.Forms.TextBox()
        Me.RechRepertoire = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblSysteme = New System.Windows.Forms.Label()
        Me.BtnInstall = New System.Windows.Forms.Button()
        Me.LstProgrammes = New System.Windows.Forms.ComboBox()
        Me.OptTous = New System.Windows.Forms.RadioButton()
        Me.OptUser = New System.Windows.Forms.RadioButton()
        Me.OptBureau = New System.Windows.Forms.RadioButton()
        Me.OptProgram = New System.Windows.Forms.RadioButton()
        Me.OptAucun = New System.Windows.Forms.RadioButton()
        Me.FrmRaccourcis = New System.Windows.Forms.GroupBox()
        Me.Frm = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.FrmDossier = New System.Windows.Forms.GroupBox()
        Me.IconeApp = New System.Windows.Forms.PictureBox()
        Me.FrmRaccourcis.SuspendLayout()
        Me.Frm.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FrmDossier.SuspendLayout()
        CType(Me.IconeApp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VersionAppli
        '
        Me.VersionAppli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionAppli.Location = New System.Drawing.Point(346, 10)
        Me.VersionAppli.Name = "VersionAppli"
        Me.VersionAppli.Size = New System.Drawing.Size(111, 27)
        Me.VersionAppli.TabIndex = 10
        Me.VersionAppli.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TitreAppli
        '
        Me.TitreAppli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitreAppli.Location = New System.Drawing.Point(11, 10)
        Me.TitreAppli.Name = "TitreAppli"
        Me.TitreAppli.Size = New System.Drawing.Size(328, 27)
        Me.TitreAppli.TabIndex = 12
        '
        'BtnVersion
        '
        Me.BtnVersion.Image = CType(resources.GetObject("BtnVersion.Image"), System.Drawing.Image)
        Me.BtnVersion.Location = New System.Drawing.Point(304, 267)
        Me.BtnVersion.Name = "BtnVersion"
        Me.BtnVersion.Size = New System.Drawing.Size(71, 30)
        Me.BtnVersion.TabIndex = 4
        Me.BtnVersion.UseVisualStyleBackColor = True
        '
        'BtnQuitter
        '
        Me.BtnQuitter.Image = CType(resources.GetObject("BtnQuitter.Image"), System.Drawing.Image)
        Me.BtnQuitter.Location = New System.Drawing.Point(386, 267)
        Me.BtnQuitter.Name = "BtnQuitter"
        Me.BtnQuitter.Size = New System.Drawing.Size(71, 30)
        Me.BtnQuitter.TabIndex = 5
        Me.BtnQuitter.UseVisualStyleBackColor = True
        '
        'BtnRepertoire
        '
        Me.BtnRepertoire.Location = New System.Drawing.Point(367, 15)
        Me.BtnRepertoire.Name = "BtnRepertoire"
        Me.BtnRepertoire.Size = New System.Drawing.Size(64, 28)
        Me.BtnRepertoire.TabIndex = 1
        Me.BtnRepertoire.Text = "mod"
        Me.BtnRepertoire.UseVisualStyleBackColor = True
        '
        'RepInst
        '
        Me.RepInst.Enabled = False
        Me.RepInst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepInst.Location = New System.Drawing.Point(10, 20)
        Me.RepInst.Name = "RepInst"
        Me.RepInst.Size = New System.Drawing.Size(351, 20)
        Me.RepInst.TabIndex = 17
        '
        'RechRepertoire
        '
        Me.RechRepertoire.ShowNewFolderButton = False
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.Tag = "Cacher"
        '
        'LblSysteme
        '
        Me.LblSysteme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSysteme.Location = New System.Drawing.Point(14, 309)
        Me.LblSysteme.Name = "LblSysteme"
        Me.LblSysteme.Size = New System.Drawing.Size(443, 18)
        Me.LblSysteme.TabIndex = 18
        Me.LblSysteme.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip.SetToolTip(Me.LblSysteme, "Version du système")
        '
        'BtnInstall
        '
        Me.BtnInstall.Location = New System.Drawing.Point(14, 267)
        Me.BtnInstall.Name = "BtnInstall"
        Me.BtnInstall.Size = New System.Drawing.Size(175, 30)
        Me.BtnInstall.TabIndex = 3
        Me.BtnInstall.Text = "Inst"
        Me.BtnInstall.UseVisualStyleBackColor = True
        '
        'LstProgrammes
        '
        Me.LstProgrammes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.LstProgrammes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.LstProgrammes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LstProgrammes.FormattingEnabled = True
        Me.LstProgrammes.Location = New System.Drawing.Point(235, 45)
        Me.LstProgrammes.Name = "LstProgrammes"
        Me.LstProgrammes.Size = New System.Drawing.Size(168, 21)
        Me.LstProgrammes.Sorted = True
        Me.LstProgrammes.TabIndex = 6
        '
        'OptTous
        '
        Me.OptTous.AutoSize = True
        Me.OptTous.Location = New System.Drawing.Point(160, 14)
        Me.OptTous.Name = "OptTous"
        Me.OptTous.Size = New System.Drawing.Size(45, 17)
        Me.OptTous.TabIndex = 1
        Me.OptTous.TabStop = True
        Me.OptTous.Text = "tous"
        Me.OptTous.UseVisualStyleBackColor = True
        '
        'OptUser
        '
        Me.OptUser.AutoSize = True
        Me.OptUser.Checked = True
        Me.OptUser.Location = New System.Drawing.Point(13, 14)
        Me.OptUser.Name = "OptUser"
        Me.OptUser.Size = New System.Drawing.Size(45, 17)
        Me.OptUser.TabIndex = 0
        Me.OptUser.TabStop = True
        Me.OptUser.Text = "user"
        Me.OptUser.UseVisualStyleBackColor = True
        '
        'OptBureau
        '
        Me.OptBureau.AutoSize = True
        Me.OptBureau.Checked = True
        Me.OptBureau.Location = New System.Drawing.Point(13, 19)
        Me.OptBureau.Name = "OptBureau"
        Me.OptBureau.Size = New System.Drawing.Size(58, 17)
        Me.OptBureau.TabIndex = 7
        Me.OptBureau.TabStop = True
        Me.OptBureau.Text = "bureau"
        Me.OptBureau.UseVisualStyleBackColor = True
        '
        'OptProgram
        '
        Me.OptProgram.AutoSize = True
        Me.OptProgram.Location = New System.Drawing.Point(13, 49)
        Me.OptProgram.Name = "OptProgram"
        Me.OptProgram.Size = New System.Drawing.Size(49, 17)
        Me.OptProgram.TabIndex = 9
        Me.OptProgram.Text = "progr"
        Me.OptProgram.UseVisualStyleBackColor = True
        '
        'OptAucun
        '
        Me.OptAucun.AutoSize = True
        Me.OptAucun.Location = New System.Drawing.Point(337, 14)
        Me.OptAucun.Name = "OptAucun"
        Me.OptAucun.Size = New System.Drawing.Size(55, 17)
        Me.OptAucun.TabIndex = 2
        Me.OptAucun.TabStop = True
        Me.OptAucun.Text = "aucun"
        Me.OptAucun.UseVisualStyleBackColor = True
        '
        'FrmRaccourcis
        '
        Me.FrmRaccourcis.Controls.Add(Me.Frm)
        Me.FrmRaccourcis.Controls.Add(Me.GroupBox2)
        Me.FrmRaccourcis.Location = New System.Drawing.Point(14, 97)
        Me.FrmRaccourcis.Name = "FrmRaccourcis"
        Me.FrmRaccourcis.Size = New System.Drawing.Size(443, 155)
        Me.FrmRaccourcis.TabIndex = 2
        Me.FrmRaccourcis.TabStop = False
        Me.FrmRaccourcis.Text = "racc"
        '
        'Frm
        '
        Me.Frm.Controls.Add(Me.OptProgram)
        Me.Frm.Controls.Add(Me.OptBureau)
        Me.Frm.Controls.Add(Me.LstProgrammes)
        Me.Frm.Location = New System.Drawing.Point(10, 60)
        Me.Frm.Name = "Frm"
        Me.Frm.Size = New System.Drawing.Size(421, 83)
        Me.Frm.TabIndex = 1
        Me.Frm.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.OptAucun)
        Me.GroupBox2.Controls.Add(Me.OptTous)
        Me.GroupBox2.Controls.Add(Me.OptUser)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 17)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(421, 37)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'FrmDossier
        '
        Me.FrmDossier.Controls.Add(Me.BtnRepertoire)
        Me.FrmDossier.Controls.Add(Me.RepInst)
        Me.FrmDossier.Location = New System.Drawing.Point(14, 34)
        Me.FrmDossier.Name = "FrmDossier"
        Me.FrmDossier.Size = New System.Drawing.Size(443, 53)
        Me.FrmDossier.TabIndex = 19
        Me.FrmDossier.TabStop = False
        Me.FrmDossier.Text = "dossier"
        '
        'IconeApp
        '
        Me.IconeApp.Image = CType(resources.GetObject("IconeApp.Image"), System.Drawing.Image)
        Me.IconeApp.Location = New System.Drawing.Point(232, 269)
        Me.IconeApp.Name = "IconeApp"
        Me.IconeApp.Size = New System.Drawing.Size(32, 37)
        Me.IconeApp.TabIndex = 20
        Me.IconeApp.TabStop = False
        '
        'FenPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 343)
        Me.Controls.Add(Me.IconeApp)
        Me.Controls.Add(Me.FrmDossier)
        Me.Controls.Add(Me.FrmRaccourcis)
        Me.Controls.Add(Me.BtnInstall)
        Me.Controls.Add(Me.LblSysteme)
        Me.Controls.Add(Me.BtnVersion)
        Me.Controls.Add(Me.BtnQuitter)
        Me.Controls.Add(Me.VersionAppli)
        Me.Controls.Add(Me.TitreAppli)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FenPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "Cacher"
        Me.Text = "Installation d'application"
        Me.FrmRaccourcis.ResumeLayout(False)
        Me.Frm.ResumeLayout(False)
        Me.Frm.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FrmDossier.ResumeLayout(False)
        Me.FrmDossier.PerformLayout()
        CType(Me.IconeApp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VersionAppli As System.Windows.Forms.Label
    Friend WithEvents TitreAppli As System.Windows.Forms.Label
    Friend WithEvents BtnVersion As System.Windows.Forms.Button
    Friend WithEvents BtnQuitter As System.Windows.Forms.Button
    Friend WithEvents BtnRepertoire As System.Windows.Forms.Button
    Friend WithEvents RepInst As System.Windows.Forms.TextBox
    Friend WithEvents RechRepertoire As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblSysteme As System.Windows.Forms.Label
    Friend WithEvents BtnInstall As System.Windows.Forms.Button
    Friend WithEvents FrmRaccourcis As System.Windows.Forms.GroupBox
    Friend WithEvents OptTous As System.Windows.Forms.RadioButton
    Friend WithEvents OptUser As System.Windows.Forms.RadioButton
    Friend WithEvents LstProgrammes As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Frm As System.Windows.Forms.GroupBox
    Friend WithEvents OptBureau As System.Windows.Forms.RadioButton
    Friend WithEvents OptProgram As System.Windows.Forms.RadioButton
    Friend WithEvents FrmDossier As System.Windows.Forms.GroupBox
    Friend WithEvents IconeApp As System.Windows.Forms.PictureBox
    Friend WithEvents OptAucun As System.Windows.Forms.RadioButton

End Class
