<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FenFrameWork
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents BtnQuitter As System.Windows.Forms.Button
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FenFrameWork))
		Me.BtnQuitter = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.LinkFrameWork = New System.Windows.Forms.LinkLabel()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.WebBrowser = New System.Windows.Forms.WebBrowser()
		Me.BtnContinuer = New System.Windows.Forms.Button()
		Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1.SuspendLayout
		Me.SuspendLayout
		'
		'BtnQuitter
		'
		Me.BtnQuitter.BackColor = System.Drawing.SystemColors.Control
		Me.BtnQuitter.Cursor = System.Windows.Forms.Cursors.Default
		Me.BtnQuitter.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.BtnQuitter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BtnQuitter.Location = New System.Drawing.Point(19, 388)
		Me.BtnQuitter.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnQuitter.Name = "BtnQuitter"
		Me.BtnQuitter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BtnQuitter.Size = New System.Drawing.Size(160, 37)
		Me.BtnQuitter.TabIndex = 1
		Me.BtnQuitter.Text = "&Quitter / Quit"
		Me.BtnQuitter.UseVisualStyleBackColor = false
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.LinkFrameWork)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(19, 10)
		Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(592, 366)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = false
		'
		'LinkFrameWork
		'
		Me.LinkFrameWork.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.LinkFrameWork.Location = New System.Drawing.Point(9, 311)
		Me.LinkFrameWork.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LinkFrameWork.Name = "LinkFrameWork"
		Me.LinkFrameWork.Size = New System.Drawing.Size(575, 49)
		Me.LinkFrameWork.TabIndex = 0
		Me.LinkFrameWork.TabStop = true
		Me.LinkFrameWork.Tag = ""
		Me.LinkFrameWork.Text = "Télécharger le Framework 4.5" & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Download the Framework 4.5"
		Me.LinkFrameWork.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
		Me.Label1.Location = New System.Drawing.Point(15, 16)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(564, 279)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = resources.GetString("Label1.Text")
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'WebBrowser
		'
		Me.WebBrowser.Location = New System.Drawing.Point(277, 384)
		Me.WebBrowser.Margin = New System.Windows.Forms.Padding(4)
		Me.WebBrowser.MinimumSize = New System.Drawing.Size(27, 25)
		Me.WebBrowser.Name = "WebBrowser"
		Me.WebBrowser.Size = New System.Drawing.Size(73, 37)
		Me.WebBrowser.TabIndex = 3
		Me.WebBrowser.Visible = false
		'
		'BtnContinuer
		'
		Me.BtnContinuer.BackColor = System.Drawing.SystemColors.Control
		Me.BtnContinuer.Cursor = System.Windows.Forms.Cursors.Default
		Me.BtnContinuer.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.BtnContinuer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BtnContinuer.Location = New System.Drawing.Point(451, 388)
		Me.BtnContinuer.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnContinuer.Name = "BtnContinuer"
		Me.BtnContinuer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BtnContinuer.Size = New System.Drawing.Size(160, 37)
		Me.BtnContinuer.TabIndex = 2
		Me.BtnContinuer.Text = "&Continuer / Continue"
		Me.BtnContinuer.UseVisualStyleBackColor = false
		'
		'FenFrameWork
		'
		Me.AcceptButton = Me.BtnQuitter
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.BtnQuitter
		Me.ClientSize = New System.Drawing.Size(631, 439)
		Me.ControlBox = false
		Me.Controls.Add(Me.BtnContinuer)
		Me.Controls.Add(Me.WebBrowser)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.BtnQuitter)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(156, 109)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "FenFrameWork"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Mise à niveau du Framework Microsoft - Upgrade of the Microsoft Framework"
		Me.Frame1.ResumeLayout(false)
		Me.ResumeLayout(false)

End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkFrameWork As System.Windows.Forms.LinkLabel
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public WithEvents BtnContinuer As System.Windows.Forms.Button
End Class
