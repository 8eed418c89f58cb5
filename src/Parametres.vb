Option Strict Off
Option Explicit On

''' <summary>
''' Settings and labels, each read from a file beside the program that is named after the
''' assembly: settings in .ini, labels in .lng, one "Clé=Valeur" line each, in UTF-8.
''' </summary>
Module Parametres

	Private Init As New Dictionary(Of String, String)
	Private Libelles As New Dictionary(Of String, String)

	Private Function Fichier(ByVal Extension As String) As String

		Return IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & Extension)

	End Function

	Private Sub LitFichier(ByVal Extension As String, ByVal Valeurs As Dictionary(Of String, String))

		Dim Ligne As String
		Dim Pos As Integer

		Valeurs.Clear()
		For Each Ligne In IO.File.ReadAllLines(Fichier(Extension), System.Text.Encoding.UTF8)
			Pos = InStr(Ligne, "=")
			If Pos > 0 Then Valeurs(Left(Ligne, Pos - 1)) = Mid(Ligne, Pos + 1)
		Next

	End Sub

	Sub InitialisationsDebutApplication()

		LitFichier(".ini", Init)

	End Sub

	Sub InitialisationsLibellesApplication()

		LitFichier(".lng", Libelles)

	End Sub

	''' <summary>
	''' Returns a setting, or "" when it is missing. An empty DossDat is the program's own folder.
	''' </summary>
	Function LitInit(ByVal Cle As String) As String

		Dim Valeur As String = ""

		Init.TryGetValue(Cle, Valeur)
		If Cle = "DossDat" And Valeur = "" Then Valeur = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
		Return Valeur

	End Function

	''' <summary>
	''' Changes a setting and saves it at once, so that it survives the next reading of the file.
	''' </summary>
	Sub EcritInit(ByVal Cle As String, ByVal Valeur As String)

		Init(Cle) = Valeur
		SauvegardeParametresIni()

	End Sub

	Function TxtMsg(ByVal Cle As String) As String

		Dim Texte As String = ""

		Libelles.TryGetValue(Cle, Texte)
		Return Texte

	End Function

	Sub SauvegardeParametresIni()

		Dim Lignes As New List(Of String)
		Dim Cle As String

		For Each Cle In Init.Keys
			Lignes.Add(Cle & "=" & Init(Cle))
		Next
		IO.File.WriteAllLines(Fichier(".ini"), Lignes, System.Text.Encoding.UTF8)

	End Sub

End Module
