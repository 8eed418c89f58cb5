Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FenPrincipal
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
	Public WithEvents ToolTip As System.Windows.Forms.ToolTip
	Public WithEvents BtnQuitter As System.Windows.Forms.Button
	Public WithEvents Annee As System.Windows.Forms.TextBox
	Public WithEvents LstMois As System.Windows.Forms.ComboBox
	Public WithEvents LstJours As System.Windows.Forms.ComboBox
	Public WithEvents C0 As System.Windows.Forms.ColumnHeader
	Public WithEvents C1 As System.Windows.Forms.ColumnHeader
	Public WithEvents C2 As System.Windows.Forms.ColumnHeader
	Public WithEvents C3 As System.Windows.Forms.ColumnHeader
	Public WithEvents C4 As System.Windows.Forms.ColumnHeader
	Public WithEvents C5 As System.Windows.Forms.ColumnHeader
	Public WithEvents C6 As System.Windows.Forms.ColumnHeader
	Public WithEvents LstAnni As System.Windows.Forms.ListView
	Public WithEvents NomRech As System.Windows.Forms.TextBox
	Public WithEvents BtnMod As System.Windows.Forms.Button
	Public WithEvents BtnSup As System.Windows.Forms.Button
	Public WithEvents BtnVersion As System.Windows.Forms.Button
	Public WithEvents IconeApp As System.Windows.Forms.PictureBox
	Public WithEvents BtnAjt As System.Windows.Forms.Button
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Il peut être modifié à l'aide du Concepteur Windows Form.
	'Ne le modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FenPrincipal))
		Me.Annee = New System.Windows.Forms.TextBox
		Me.NomRech = New System.Windows.Forms.TextBox
		Me.LstMois = New System.Windows.Forms.ComboBox
		Me.LstJours = New System.Windows.Forms.ComboBox
		Me.LstAnni = New System.Windows.Forms.ListView
		Me.C0 = New System.Windows.Forms.ColumnHeader
		Me.C1 = New System.Windows.Forms.ColumnHeader
		Me.C2 = New System.Windows.Forms.ColumnHeader
		Me.C3 = New System.Windows.Forms.ColumnHeader
		Me.C4 = New System.Windows.Forms.ColumnHeader
		Me.C5 = New System.Windows.Forms.ColumnHeader
		Me.C6 = New System.Windows.Forms.ColumnHeader
		Me.BtnMod = New System.Windows.Forms.Button
		Me.BtnSup = New System.Windows.Forms.Button
		Me.BtnVersion = New System.Windows.Forms.Button
		Me.BtnQuitter = New System.Windows.Forms.Button
		Me.IconeApp = New System.Windows.Forms.PictureBox
		Me.BtnAjt = New System.Windows.Forms.Button
		Me.ToolTip = New System.Windows.Forms.ToolTip(components)
		CType(Me.IconeApp, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Annee
		'
		Me.Annee.AcceptsReturn = True
		Me.Annee.BackColor = System.Drawing.SystemColors.Window
		Me.Annee.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Annee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Annee.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Annee.Location = New System.Drawing.Point(574, 144)
		Me.Annee.Margin = New System.Windows.Forms.Padding(4)
		Me.Annee.MaxLength = 0
		Me.Annee.Name = "Annee"
		Me.Annee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Annee.Size = New System.Drawing.Size(53, 24)
		Me.Annee.TabIndex = 8
		Me.Annee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'NomRech
		'
		Me.NomRech.AcceptsReturn = True
		Me.NomRech.BackColor = System.Drawing.SystemColors.Window
		Me.NomRech.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.NomRech.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NomRech.ForeColor = System.Drawing.SystemColors.WindowText
		Me.NomRech.Location = New System.Drawing.Point(403, 108)
		Me.NomRech.Margin = New System.Windows.Forms.Padding(4)
		Me.NomRech.MaxLength = 0
		Me.NomRech.Name = "NomRech"
		Me.NomRech.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NomRech.Size = New System.Drawing.Size(224, 24)
		Me.NomRech.TabIndex = 5
		Me.NomRech.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'LstMois
		'
		Me.LstMois.BackColor = System.Drawing.SystemColors.Window
		Me.LstMois.Cursor = System.Windows.Forms.Cursors.Default
		Me.LstMois.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.LstMois.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstMois.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LstMois.Location = New System.Drawing.Point(467, 144)
		Me.LstMois.Margin = New System.Windows.Forms.Padding(4)
		Me.LstMois.Name = "LstMois"
		Me.LstMois.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LstMois.Size = New System.Drawing.Size(97, 26)
		Me.LstMois.TabIndex = 7
		'
		'LstJours
		'
		Me.LstJours.BackColor = System.Drawing.SystemColors.Window
		Me.LstJours.Cursor = System.Windows.Forms.Cursors.Default
		Me.LstJours.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.LstJours.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstJours.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LstJours.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
		Me.LstJours.Location = New System.Drawing.Point(403, 144)
		Me.LstJours.Margin = New System.Windows.Forms.Padding(4)
		Me.LstJours.Name = "LstJours"
		Me.LstJours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LstJours.Size = New System.Drawing.Size(53, 26)
		Me.LstJours.TabIndex = 6
		'
		'LstAnni
		'
		Me.LstAnni.BackColor = System.Drawing.SystemColors.Window
		Me.LstAnni.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.C0, Me.C1, Me.C2, Me.C3, Me.C4, Me.C5, Me.C6})
		Me.LstAnni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstAnni.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LstAnni.FullRowSelect = True
		Me.LstAnni.GridLines = True
		Me.LstAnni.Location = New System.Drawing.Point(13, 13)
		Me.LstAnni.Margin = New System.Windows.Forms.Padding(4)
		Me.LstAnni.Name = "LstAnni"
		Me.LstAnni.Size = New System.Drawing.Size(374, 207)
		Me.LstAnni.TabIndex = 0
		Me.ToolTip.SetToolTip(Me.LstAnni, "Liste des anniversaires. Cliquer sur l'entête de colonne pour trier la liste")
		Me.LstAnni.UseCompatibleStateImageBehavior = False
		Me.LstAnni.View = System.Windows.Forms.View.Details
		'
		'C0
		'
		Me.C0.Text = "Date abrégée"
		Me.C0.Width = 0
		'
		'C1
		'
		Me.C1.Text = "date"
		Me.C1.Width = 90
		'
		'C2
		'
		Me.C2.Text = "Date Tri"
		Me.C2.Width = 0
		'
		'C3
		'
		Me.C3.Text = "année"
		Me.C3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.C3.Width = 50
		'
		'C4
		'
		Me.C4.Text = "nom"
		Me.C4.Width = 105
		'
		'C5
		'
		Me.C5.Text = "age"
		Me.C5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.C5.Width = 33
		'
		'C6
		'
		Me.C6.Text = "Age tri"
		Me.C6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.C6.Width = 0
		'
		'BtnMod
		'
		Me.BtnMod.BackColor = System.Drawing.SystemColors.Control
		Me.BtnMod.Cursor = System.Windows.Forms.Cursors.Default
		Me.BtnMod.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnMod.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BtnMod.Location = New System.Drawing.Point(403, 60)
		Me.BtnMod.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnMod.Name = "BtnMod"
		Me.BtnMod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BtnMod.Size = New System.Drawing.Size(100, 37)
		Me.BtnMod.TabIndex = 3
		Me.BtnMod.Text = "mod"
		Me.BtnMod.UseVisualStyleBackColor = False
		'
		'BtnSup
		'
		Me.BtnSup.BackColor = System.Drawing.SystemColors.Control
		Me.BtnSup.Cursor = System.Windows.Forms.Cursors.Default
		Me.BtnSup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnSup.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BtnSup.Location = New System.Drawing.Point(528, 15)
		Me.BtnSup.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnSup.Name = "BtnSup"
		Me.BtnSup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BtnSup.Size = New System.Drawing.Size(100, 37)
		Me.BtnSup.TabIndex = 2
		Me.BtnSup.Text = "supp"
		Me.BtnSup.UseVisualStyleBackColor = False
		'
		'BtnVersion
		'
		Me.BtnVersion.BackColor = System.Drawing.SystemColors.Control
		Me.BtnVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.BtnVersion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BtnVersion.Image = CType(resources.GetObject("BtnVersion.Image"), System.Drawing.Image)
		Me.BtnVersion.Location = New System.Drawing.Point(528, 59)
		Me.BtnVersion.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnVersion.Name = "BtnVersion"
		Me.BtnVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BtnVersion.Size = New System.Drawing.Size(100, 37)
		Me.BtnVersion.TabIndex = 4
		Me.BtnVersion.UseVisualStyleBackColor = False
		'
		'BtnQuitter
		'
		Me.BtnQuitter.BackColor = System.Drawing.SystemColors.Control
		Me.BtnQuitter.Cursor = System.Windows.Forms.Cursors.Default
		Me.BtnQuitter.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.BtnQuitter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BtnQuitter.Image = CType(resources.GetObject("BtnQuitter.Image"), System.Drawing.Image)
		Me.BtnQuitter.Location = New System.Drawing.Point(528, 183)
		Me.BtnQuitter.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnQuitter.Name = "BtnQuitter"
		Me.BtnQuitter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BtnQuitter.Size = New System.Drawing.Size(100, 37)
		Me.BtnQuitter.TabIndex = 9
		Me.BtnQuitter.UseVisualStyleBackColor = False
		'
		'IconeApp
		'
		Me.IconeApp.Image = CType(resources.GetObject("IconeApp.Image"), System.Drawing.Image)
		Me.IconeApp.Location = New System.Drawing.Point(432, 181)
		Me.IconeApp.Margin = New System.Windows.Forms.Padding(4)
		Me.IconeApp.Name = "IconeApp"
		Me.IconeApp.Size = New System.Drawing.Size(56, 43)
		Me.IconeApp.TabIndex = 10
		Me.IconeApp.TabStop = False
		'
		'BtnAjt
		'
		Me.BtnAjt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnAjt.Location = New System.Drawing.Point(403, 15)
		Me.BtnAjt.Margin = New System.Windows.Forms.Padding(4)
		Me.BtnAjt.Name = "BtnAjt"
		Me.BtnAjt.Size = New System.Drawing.Size(100, 37)
		Me.BtnAjt.TabIndex = 1
		Me.BtnAjt.Text = "ajt"
		Me.BtnAjt.UseVisualStyleBackColor = True
		'
		'ToolTip
		'
		Me.ToolTip.IsBalloon = True
		Me.ToolTip.Tag = """"""
		'
		'FenPrincipal
		'
		Me.AcceptButton = Me.BtnQuitter
		Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.BtnQuitter
		Me.ClientSize = New System.Drawing.Size(645, 235)
		Me.Controls.Add(Me.BtnAjt)
		Me.Controls.Add(Me.IconeApp)
		Me.Controls.Add(Me.BtnQuitter)
		Me.Controls.Add(Me.Annee)
		Me.Controls.Add(Me.LstMois)
		Me.Controls.Add(Me.LstJours)
		Me.Controls.Add(Me.LstAnni)
		Me.Controls.Add(Me.NomRech)
		Me.Controls.Add(Me.BtnMod)
		Me.Controls.Add(Me.BtnSup)
		Me.Controls.Add(Me.BtnVersion)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FenPrincipal"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "VersionDem"
		Me.Text = "Mémo des anniversaires"
		CType(Me.IconeApp, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
