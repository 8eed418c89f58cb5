Imports System.IO

''' <summary>
''' Quitting ends the process, so these jobs run in the built program, started under the same
''' display from a copy of it with its own settings and data files, and driven with xdotool.
''' </summary>
Public Class ProcessusTests

	Private Shared Function Xdo(ByVal Args As String) As String
		Dim Commande As Process = Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
		Dim Sortie As String = Commande.StandardOutput.ReadToEnd()
		Commande.WaitForExit()
		Return Sortie.Trim()
	End Function

	' Waits for a visible window whose name matches and that is not in Avant (this process's
	' forms), and returns its id.
	Private Shared Function Fenetre(ByVal Nom As String, ByVal Avant As String()) As String
		For Essai As Integer = 1 To 60
			Dim Id As String = Xdo("search --onlyvisible --name """ & Nom & """").Split(CChar(vbLf)).Except(Avant).FirstOrDefault()
			If Id <> "" Then Return Id
			Threading.Thread.Sleep(500)
		Next
		Return ""
	End Function

	Private Shared Function Lance(ByVal Ini As String, ByVal Dat As String, ByRef Dossier As String) As Process
		Dossier = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
		Directory.CreateDirectory(Dossier)
		For Each Fichier As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
			File.Copy(Fichier, Path.Combine(Dossier, Path.GetFileName(Fichier)))
		Next
		File.WriteAllText(Path.Combine(Dossier, "AnniMemo.ini"), Ini)
		File.SetLastWriteTime(Path.Combine(Dossier, "AnniMemo.ini"), New Date(2000, 1, 1))
		File.WriteAllText(Path.Combine(Dossier, "AnniMemo.dat"), Dat, Text.Encoding.UTF8)
		Return Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Dossier, "AnniMemo.exe") & """") With {.UseShellExecute = False})
	End Function

	<Fact>
	Public Sub Quitter_EcritLaListeEtLesParametres()
		Dim Dossier As String = ""
		Dim Hier As String = Today.AddDays(-1).ToString("dd/MM")
		Dim Demain As String = Today.AddDays(1).ToString("dd/MM")
		Dim Avant As String() = Xdo("search --name .").Split(CChar(vbLf))
		Dim Programme As Process = Lance("DossDat=" & vbLf & "Démarrage=" & vbLf, Hier & ";1990;Hugo" & vbCrLf & Demain & ";;Zoé" & vbCrLf, Dossier)

		Try
			' xdotool matches no accented name here.
			Dim Id As String = Fenetre("anniversaires - ", Avant)
			Assert.NotEqual("", Id)
			' A click in the name field gives the window the keyboard; Escape presses Quitter.
			Xdo("mousemove --window " & Id & " 400 95 click 1 sleep 0.5 key Escape")
			Assert.True(Programme.WaitForExit(30000))
		Finally
			If Not Programme.HasExited Then Programme.Kill()
		End Try

		Assert.Equal(Demain & ";;Zoé" & vbCrLf & Hier & ";1990;Hugo" & vbCrLf, File.ReadAllText(Path.Combine(Dossier, "AnniMemo.dat")))
		Dim Ini As String = Path.Combine(Dossier, "AnniMemo.ini")
		Assert.True(File.GetLastWriteTime(Ini) > Today.AddDays(-1))
		Assert.Equal({"DossDat=", "Démarrage="}, File.ReadAllLines(Ini))
	End Sub

	<Fact>
	Public Sub FichierIllisible_AfficheErrDatEtTermine()
		Dim Dossier As String = ""
		Dim Avant As String() = Xdo("search --name .").Split(CChar(vbLf))
		Dim Programme As Process = Lance("DossDat=/absent/" & vbLf & "Démarrage=" & vbLf, "", Dossier)

		Try
			Dim Id As String = Fenetre("^AnniMemo$", Avant)
			Assert.NotEqual("", Id)
			Assert.False(Programme.HasExited)
			Xdo("mousemove --window " & Id & " 5 5 click 1 sleep 0.5 key Return")
			Assert.True(Programme.WaitForExit(30000))
		Finally
			If Not Programme.HasExited Then Programme.Kill()
		End Try
	End Sub

End Class
