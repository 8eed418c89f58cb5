Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of the main form, run in this process: each test writes the settings and data files
''' beside the program, then shows FenPrincipal, whose Load reads them. No test closes it: that ends
''' the process.
''' </summary>
Public Class FenPrincipalTests
	Implements IDisposable

	''' <summary>
	''' Set by Ouvre and only hidden by Dispose, so each test gets a new form that reads the files
	''' written just before it.
	''' </summary>
	Private Fen As FenPrincipal
	''' <summary>
	''' Texts of the message boxes closed by Minuteur_Tick, in the order they opened; a test that
	''' expects no refusal sees this list unchanged.
	''' </summary>
	Private Messages As New List(Of String)
	''' <summary>
	''' Started in Ouvre before Show, so a message box opened while the form loads is also closed,
	''' since the box's own loop keeps the timer ticking.
	''' </summary>
	Private WithEvents Minuteur As New Timer With {.Interval = 200}

	Private Shared ReadOnly Hier As Date = Today.AddDays(-1)
	Private Shared ReadOnly Demain As Date = Today.AddDays(1)

	Private Sub Ouvre(ByVal Dat As String, Optional ByVal Demarrage As String = "")
		Dim Dossier As String = AppDomain.CurrentDomain.BaseDirectory
		' The empty DossDat makes LitInit return the program's own folder, which is where the .dat
		' file is written next.
		File.WriteAllText(Path.Combine(Dossier, "AnniMemo.ini"), "DossDat=" & vbLf & "Démarrage=" & Demarrage & vbLf)
		' UTF8Encoding(False) writes the data file with no byte order mark.
		File.WriteAllText(Path.Combine(Dossier, "AnniMemo.dat"), Dat, New Text.UTF8Encoding(False))
		Minuteur.Start()
		Fen = New FenPrincipal
		Fen.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		Minuteur.Stop()
		If Fen IsNot Nothing Then Fen.Hide()
	End Sub

	' Closes the message boxes that the form opens (Mono's MessageBoxForm), and keeps their texts.
	Private Sub Minuteur_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Minuteur.Tick
		' ToList copies the open forms first, because closing a box changes Application.OpenForms
		' during the loop.
		For Each Boite As Form In Application.OpenForms.Cast(Of Form).ToList()
			If Boite.GetType.Name = "MessageBoxForm" Then
				' The box's text is only in a non-public field, so it is read by reflection.
				Messages.Add(Boite.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Boite))
				Boite.Close()
			End If
		Next
	End Sub

	Private Shared Function Jour(ByVal D As Date) As String
		Return D.ToString("dd/MM")
	End Function

	''' <summary>
	''' The index is D.Month, so March takes element 3 of the comma-separated Mois label and element
	''' 0 is never used here.
	''' </summary>
	Private Shared Function EnMots(ByVal D As Date) As String
		Return D.ToString("dd") & " " & Split(TxtMsg("Mois"), ",")(D.Month)
	End Function

	' The year of the next anniversary of D's day: this year from today on, else next year.
	Private Shared Function AnneeProchaine(ByVal D As Date) As Integer
		' Fixed-width "MMdd" strings compare in calendar order; for example, with today at 0315, a
		' day of 0314 gives next year, while 0315 and 0316 give this year.
		Return If(D.ToString("MMdd") < Today.ToString("MMdd"), Today.Year + 1, Today.Year)
	End Function

	''' <summary>
	''' Returns one subitem column of every row, in the order the list shows them.
	''' </summary>
	Private Function Colonne(ByVal Col As Integer) As String()
		Return Fen.LstAnni.Items.Cast(Of ListViewItem).Select(Function(L) L.SubItems(Col).Text).ToArray()
	End Function

	''' <summary>
	''' Calls the control's protected On… method by reflection, which raises the event as a user
	''' action would.
	''' </summary>
	Private Sub Declenche(ByVal Controle As Control, ByVal Methode As String, ByVal Args As EventArgs)
		Controle.GetType.GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Controle, {Args})
	End Sub

	Private Sub Saisit(ByVal Nom As String, ByVal D As Date, ByVal Annee As String)
		Fen.NomRech.Text = Nom
		Fen.LstJours.Text = D.ToString("dd")
		' Month indexes start at 0, which is janvier as the load test shows.
		Fen.LstMois.SelectedIndex = D.Month - 1
		Fen.Annee.Text = Annee
	End Sub

	<Fact>
	Public Sub Demarrage_ChargeLesLignesDansLOrdreDesProchainsAnniversaires()
		' Hier's next anniversary falls next year, so the expected order is Théo, Anne+Denis,
		' Hugo; "; Léa" after the third field stays part of the name.
		Ouvre(Jour(Hier) & ";1990;Hugo; Léa" & vbCrLf & Jour(Demain) & ";;Anne+Denis" & vbCrLf & Jour(Today) & ";2000;Théo" & vbCrLf)

		Assert.Equal(TxtMsg("Titre") & " - " & Today.ToLongDateString, Fen.Text)
		Assert.Equal("janvier", Fen.LstMois.Items(0))
		Assert.Equal(TxtMsg("Ajouter"), Fen.BtnAjt.Text)
		Assert.Equal(TxtMsg("Nom"), Fen.LstAnni.Columns(4).Text)
		Assert.Equal({"Théo", "Anne+Denis", "Hugo; Léa"}, Colonne(4))
		Assert.Equal({EnMots(Today), EnMots(Demain), EnMots(Hier)}, Colonne(1))
		Assert.Equal({"2000", "", "1990"}, Colonne(3))
		Assert.Equal({CStr(Today.Year - 2000), "", CStr(AnneeProchaine(Hier) - 1990)}, Colonne(5))
	End Sub

	<Fact>
	Public Sub Ajout_PrendSaPlaceEtRefuseUnNomVideOuDejaPris()
		Ouvre(Jour(Hier) & ";1990;Hugo" & vbCrLf & Jour(Today) & ";2000;Théo" & vbCrLf)

		' Zoé's day is tomorrow, so the row goes between Théo (today) and Hugo (next year);
		' subitem 2 holds the sort key, year then MMdd.
		Saisit("Zoé", Demain, "1995")
		Fen.BtnAjt.PerformClick()
		Assert.Equal({"Théo", "Zoé", "Hugo"}, Colonne(4))
		Dim Ligne As ListViewItem = Fen.LstAnni.Items(1)
		Assert.Equal(Jour(Demain), Ligne.SubItems(0).Text)
		Assert.Equal(EnMots(Demain), Ligne.SubItems(1).Text)
		Assert.Equal(AnneeProchaine(Demain) & Demain.ToString("MMdd"), Ligne.SubItems(2).Text)
		Assert.Equal({"1995", CStr(AnneeProchaine(Demain) - 1995)}, {Ligne.SubItems(3).Text, Ligne.SubItems(5).Text})

		' An empty name adds nothing and shows no message, since Messages holds only the later
		' refusal.
		Saisit("", Demain, "")
		Fen.BtnAjt.PerformClick()
		Assert.Equal(3, Fen.LstAnni.Items.Count)

		' The duplicate check ignores case, because "THÉO" is refused against "Théo".
		Saisit("THÉO", Demain, "")
		Fen.BtnAjt.PerformClick()
		Assert.Equal({TxtMsg("Existe")}, Messages)
		Assert.Equal({"Théo", "Zoé", "Hugo"}, Colonne(4))
	End Sub

	<Fact>
	Public Sub Modification_GardeSonNomEtRefuseCeluiDUneAutreLigne()
		Ouvre(Jour(Hier) & ";1990;Hugo" & vbCrLf & Jour(Today) & ";2000;Théo" & vbCrLf)

		' Row 1 is Hugo; keeping its own name while changing day and year is accepted.
		Fen.LstAnni.Items(1).Focused = True
		Saisit("Hugo", Demain, "1980")
		Fen.BtnMod.PerformClick()
		Assert.Equal({Jour(Demain), EnMots(Demain), "1980", "Hugo", CStr(AnneeProchaine(Demain) - 1980)},
		             {0, 1, 3, 4, 5}.Select(Function(C) Fen.LstAnni.Items(1).SubItems(C).Text))

		Fen.LstAnni.Items(1).Focused = True
		Saisit("théo", Demain, "1980")
		Fen.BtnMod.PerformClick()
		Assert.Equal({TxtMsg("Existe")}, Messages)
		Assert.Equal({"Théo", "Hugo"}, Colonne(4))
	End Sub

	<Fact>
	Public Sub ProchainAnniversaire_NeDependPasDeLaCulture()
		Ouvre("")
		Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
		Try
			For Each Nom As String In {"en-US", "fr-FR", "ja-JP"}
				Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(Nom)
				For Each D As Date In {Hier, Today, Demain}
					' DateComplete turns "dd/MM" into the sort key, checked for the same days
					' under three cultures.
					Assert.Equal(AnneeProchaine(D) & D.ToString("MMdd"), Fen.DateComplete(Jour(D)))
				Next
			Next
		Finally
			Threading.Thread.CurrentThread.CurrentCulture = Culture
		End Try
	End Sub

	<Fact>
	Public Sub Suppression_EnleveLaLigneSelectionnee()
		Ouvre(Jour(Hier) & ";1990;Hugo" & vbCrLf & Jour(Demain) & ";;Denis" & vbCrLf & Jour(Today) & ";2000;Théo" & vbCrLf)

		' Row 1 is Denis, between Théo (today) and Hugo (next year).
		Fen.LstAnni.Items(1).Focused = True
		Fen.BtnSup.PerformClick()
		Assert.Equal({"Théo", "Hugo"}, Colonne(4))
	End Sub

	<Fact>
	Public Sub Selection_RemplitLesChampsAvecLaLigne()
		Ouvre(Jour(Today) & ";2000;Théo" & vbCrLf & Jour(Hier) & ";1990;Hugo" & vbCrLf)

		Fen.LstAnni.Items(1).Focused = True
		Declenche(Fen.LstAnni, "OnClick", EventArgs.Empty)
		Assert.Equal({Hier.ToString("dd"), Split(TxtMsg("Mois"), ",")(Hier.Month), "Hugo", "1990"},
		             {Fen.LstJours.Text, Fen.LstMois.Text, Fen.NomRech.Text, Fen.Annee.Text})
	End Sub

	<Fact>
	Public Sub Tri_SurLesClesCacheesDansLesDeuxSens()
		' Ages at the next anniversary are 10 for Hugo and 9 for Théo, and blank for Denis.
		Ouvre(Jour(Hier) & ";" & (AnneeProchaine(Hier) - 10) & ";Hugo" & vbCrLf & Jour(Demain) & ";;Denis" & vbCrLf & Jour(Today) & ";" & (Today.Year - 9) & ";Théo" & vbCrLf)

		' The first click on a column reverses the load order, and the second restores it.
		Declenche(Fen.LstAnni, "OnColumnClick", New ColumnClickEventArgs(1))
		Assert.Equal({"Hugo", "Denis", "Théo"}, Colonne(4))
		Declenche(Fen.LstAnni, "OnColumnClick", New ColumnClickEventArgs(1))
		Assert.Equal({"Théo", "Denis", "Hugo"}, Colonne(4))

		Declenche(Fen.LstAnni, "OnColumnClick", New ColumnClickEventArgs(5))
		Assert.Equal({"10", "9", ""}, Colonne(5))
		Declenche(Fen.LstAnni, "OnColumnClick", New ColumnClickEventArgs(5))
		Assert.Equal({"", "9", "10"}, Colonne(5))

		' A row just added has no columns yet: it sorts on the same side whichever way it is compared.
		Dim Comparateur As New ListViewItemComparer(6, SortOrder.Ascending)
		Assert.Equal(-Comparateur.Compare(New ListViewItem(""), Fen.LstAnni.Items(0)), Comparateur.Compare(Fen.LstAnni.Items(0), New ListViewItem("")))
	End Sub

	<Fact>
	Public Sub Annee_VideLeTexteLeZeroEtLesAnneesFutures()
		Ouvre("")

		' Text, zero and next year are cleared when the field is left, while 1990 is kept.
		For Each Saisie As String In {"abc", "0", CStr(Today.Year + 1), "1990"}
			Fen.Annee.Text = Saisie
			Declenche(Fen.Annee, "OnLeave", EventArgs.Empty)
			Assert.Equal(If(Saisie = "1990", "1990", ""), Fen.Annee.Text)
		Next
	End Sub

	<Fact>
	Public Sub Version_SOuvreAuDemarrageEtDepuisLeBoutonEtSeDecoche()
		Dim Coches As New List(Of Boolean)
		Dim Decoche As Boolean = False
		' A second timer, because Minuteur closes only message boxes; this one records each
		' visible FenVersion's box before pressing Fermer.
		Dim Fermeur As New Timer With {.Interval = 200}
		AddHandler Fermeur.Tick, Sub()
			For Each Version As FenVersion In Application.OpenForms.OfType(Of FenVersion).Where(Function(F) F.Visible).ToList()
				Coches.Add(Version.ChkDemarrage.Checked)
				If Decoche Then Version.ChkDemarrage.Checked = False
				Version.BtnFermer.PerformClick()
			Next
		End Sub
		Fermeur.Start()
		Try
			' Démarrage=VersionDem makes the form show FenVersion at load with its box checked.
			Ouvre(Jour(Today) & ";2000;Théo" & vbCrLf, "VersionDem")
			Assert.Equal({True}, Coches)

			' From now on Fermeur unchecks the box, and EcritInit then saves an empty Démarrage to
			' the .ini at once.
			Decoche = True
			Saisit("Zoé", Demain, "")
			Fen.BtnAjt.PerformClick()
			Fen.BtnVersion.PerformClick()
			Assert.Equal({True, True}, Coches)
			Assert.Equal("", LitInit("Démarrage"))
			Assert.DoesNotContain("VersionDem", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AnniMemo.ini")))
			' The row added before opening the version window is still in the list afterwards.
			Assert.Equal({"Théo", "Zoé"}, Colonne(4))
		Finally
			Fermeur.Stop()
		End Try
	End Sub

End Class
