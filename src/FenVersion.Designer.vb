Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FenVersion
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer 'Exigé par le Concepteur Windows Form
	Public WithEvents LblTitre As System.Windows.Forms.Label
	Public WithEvents LblVersion As System.Windows.Forms.Label
	Public WithEvents ChkDemarrage As System.Windows.Forms.CheckBox
	Public WithEvents BtnFermer As System.Windows.Forms.Button
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Il peut être modifié à l'aide du Concepteur Windows Form.
	'Ne le modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.LblTitre = New System.Windows.Forms.Label
		Me.LblVersion = New System.Windows.Forms.Label
		Me.ChkDemarrage = New System.Windows.Forms.CheckBox
		Me.BtnFermer = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'LblTitre
		'
		Me.LblTitre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblTitre.Location = New System.Drawing.Point(13, 13)
		Me.LblTitre.Name = "LblTitre"
		Me.LblTitre.Size = New System.Drawing.Size(374, 30)
		Me.LblTitre.TabIndex = 0
		Me.LblTitre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LblVersion
		'
		Me.LblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblVersion.Location = New System.Drawing.Point(13, 50)
		Me.LblVersion.Name = "LblVersion"
		Me.LblVersion.Size = New System.Drawing.Size(374, 24)
		Me.LblVersion.TabIndex = 1
		Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ChkDemarrage
		'
		Me.ChkDemarrage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkDemarrage.Location = New System.Drawing.Point(13, 88)
		Me.ChkDemarrage.Name = "ChkDemarrage"
		Me.ChkDemarrage.Size = New System.Drawing.Size(374, 24)
		Me.ChkDemarrage.TabIndex = 2
		'
		'BtnFermer
		'
		Me.BtnFermer.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.BtnFermer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnFermer.Location = New System.Drawing.Point(150, 124)
		Me.BtnFermer.Name = "BtnFermer"
		Me.BtnFermer.Size = New System.Drawing.Size(100, 37)
		Me.BtnFermer.TabIndex = 3
		Me.BtnFermer.UseVisualStyleBackColor = True
		'
		'FenVersion
		'
		Me.AcceptButton = Me.BtnFermer
		Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.CancelButton = Me.BtnFermer
		Me.ClientSize = New System.Drawing.Size(400, 175)
		Me.Controls.Add(Me.LblTitre)
		Me.Controls.Add(Me.LblVersion)
		Me.Controls.Add(Me.ChkDemarrage)
		Me.Controls.Add(Me.BtnFermer)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FenVersion"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)

	End Sub
End Class
