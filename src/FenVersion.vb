Option Strict Off
Option Explicit On

''' <summary>
''' Shows the program's title and version, and whether this window opens at start (the
''' Démarrage setting is then VersionDem).
''' </summary>
Friend Class FenVersion

	Private Sub FenVersion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Text = TxtMsg("Version")
		LblTitre.Text = TxtMsg("Titre")
		LblVersion.Text = TxtMsg("Version") & " " & My.Application.Info.Version.ToString
		ChkDemarrage.Text = TxtMsg("VersionDem")
		BtnFermer.Text = TxtMsg("Fermer")
		ChkDemarrage.Checked = (LitInit("Démarrage") = "VersionDem")

	End Sub

	Private Sub ChkDemarrage_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkDemarrage.CheckedChanged

		EcritInit("Démarrage", IIf(ChkDemarrage.Checked, "VersionDem", ""))

	End Sub
End Class
