' Keeps a list of names with an anniversary day, month and optional birth year, stored in a text
' file of lines "dd/MM;year;name". Initialisations reads that file and builds each row from those
' three values. Each row adds hidden columns: the next occurrence as "yyyyMMdd" and the age as a
' zero-padded string, so that rows sort correctly as text. The add, modify and column-click
' handlers share ColTri and re-assign the sorter after each change. Quitting or the version button
' writes the three stored columns back.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class FenPrincipal

	''' <summary>
	''' Field separator within each line of the .dat file.
	''' </summary>
	Const Sep As String = ";"

	''' <summary>
	''' Column that the comparer sorts on. It is set to 2 when the file is loaded, so rows are
	''' ordered by next occurrence.
	''' </summary>
	Private ColTri As Integer

	Private Sub Annee_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Annee.Leave

		' Non-numeric text becomes 0 through Val, and a year after the current one is also set to
		' 0. The next test then shows either case as an empty field.
		Annee.Text = Val(Annee.Text)

		If Val(Annee.Text) > Year(Today) Then
			Annee.Text = 0
		End If
		If Annee.Text = 0 Then
			Annee.Text = ""
		End If

	End Sub

	Private Sub BtnAjt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnAjt.Click

		Dim Anni As System.Windows.Forms.ListViewItem

		If NomRech.Text = "" Or LstJours.Text = "" Or LstMois.Text = "" Then Exit Sub

		Select Case ExisteNom(NomRech.Text)
			Case Is >= 0
				MsgBox(TxtMsg("Existe"))
				NomRech.Focus()
			Case Else

				' Items.Add("") creates subitem 0, and the inserts below push it to the end. .Text
				' therefore reads the inserted short date, which DateComplete needs.
				Anni = LstAnni.Items.Add("")
				With Anni

					' The month number comes from the list position (index 2 gives "03"), not from
					' the month name.
					.SubItems.Insert(0, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, LstJours.Text & "/" & Format(LstMois.SelectedIndex + 1, "00")))
					.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, LstJours.Text & " " & LstMois.Text))
					.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, DateComplete(.Text)))

					.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Annee.Text))
					.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, NomRech.Text))

					.SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CalculAge(.SubItems(2).Text, Annee.Text)))
					' Padding to three digits makes a text sort follow numeric order: "009" comes
					' before "030". An empty year gives Val("") = 0, so "000".
					.SubItems.Insert(6, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Format(Val(CalculAge(.SubItems(2).Text, Annee.Text)), "000")))

				End With

				' Assigning a new comparer re-sorts the list, so the new row takes its place under
				' the current column and order.
				LstAnni.ListViewItemSorter = New ListViewItemComparer(ColTri, LstAnni.Sorting)

		End Select

	End Sub

	''' <summary>
	''' Converts "dd/MM" into the next occurrence as "yyyyMMdd". For "07/03" the key is "0307". If
	''' that is below today's "MMdd" (string comparison), the day has passed and next year is used.
	''' Otherwise, including today, the current year is used.
	''' </summary>
	Function DateComplete(ByRef DateAbregee As String) As String

		Dim ARetourner As String
		ARetourner = Mid(DateAbregee, 4, 2) & Mid(DateAbregee, 1, 2)

		If ARetourner < Format(Today, "MMdd") Then
			' Str puts a leading space before positive numbers, so Trim is needed before the year
			' is joined to the key.
			ARetourner = Trim(Str(Year(Today) + 1)) & ARetourner
		Else
			ARetourner = Trim(Str(Year(Today))) & ARetourner
		End If

		Return ARetourner

	End Function

	''' <summary>
	''' Returns the index of the last row whose name matches, ignoring case. It returns -1 when no
	''' row matches.
	''' </summary>
	Function ExisteNom(ByRef Nom As String) As Integer

		Dim I As Integer

		ExisteNom = -1
		For I = 0 To LstAnni.Items.Count - 1
			If UCase(LstAnni.Items(I).SubItems(4).Text) = UCase(Nom) Then
				ExisteNom = I
			End If
		Next

	End Function

	Private Sub BtnMod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnMod.Click

		Dim Position As Integer

		If NomRech.Text = "" Or LstJours.Text = "" Or LstMois.Text = "" Then Exit Sub
		If LstAnni.FocusedItem Is Nothing Then Exit Sub

		Position = ExisteNom(NomRech.Text)
		' A matching name is accepted only when it belongs to the row being edited, so a row can
		' keep its own name.
		If Position <> LstAnni.FocusedItem.Index And Position >= 0 Then
			MsgBox(TxtMsg("Existe"))
			NomRech.Focus()
		Else

			With LstAnni.FocusedItem

				.SubItems.Insert(0, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, LstJours.Text & "/" & Format(LstMois.SelectedIndex + 1, "00")))
				.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, LstJours.Text & " " & LstMois.Text))
				.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, DateComplete(.Text)))

				.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Annee.Text))
				.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, NomRech.Text))

				.SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CalculAge(.SubItems(2).Text, .SubItems(3).Text)))
				.SubItems.Insert(6, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Format(Val(CalculAge(.SubItems(2).Text, Annee.Text)), "000")))

			End With

			LstAnni.ListViewItemSorter = New ListViewItemComparer(ColTri, LstAnni.Sorting)

		End If

	End Sub

	Private Sub BtnSup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnSup.Click

		If LstAnni.FocusedItem Is Nothing Then Exit Sub
		' The removal is saved to disk only when the list is next written, at quit or by the
		' version button.
		LstAnni.Items.RemoveAt(LstAnni.FocusedItem.Index)
	End Sub

	Private Sub BtnVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnVersion.Click

		Dim TxtDat As String = ""
		Dim I As Integer

		FenVersion.ShowDialog()

		' The list is written first, as at quit, so that Initialisations() reloads it with its changes.
		For I = 0 To LstAnni.Items.Count - 1
			' Only the short date, the year and the name are stored; the other columns are rebuilt
			' from them on load.
			TxtDat = TxtDat & LstAnni.Items(I).SubItems(0).Text & Sep & LstAnni.Items(I).SubItems(3).Text & Sep & LstAnni.Items(I).SubItems(4).Text & vbCrLf
		Next
		My.Computer.FileSystem.WriteAllText(LitInit("DossDat") & My.Application.Info.AssemblyName & ".dat", TxtDat, False)

		Call Initialisations()
	End Sub

	''' <summary>
	''' Handles both the button and FormClosed. End stops the application after the list and
	''' settings are saved.
	''' </summary>
	Private Sub BtnQuitter_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles BtnQuitter.Click, MyBase.FormClosed

		Dim TxtDat As String = ""
		Dim I As Integer
		For I = 0 To LstAnni.Items.Count - 1
			TxtDat = TxtDat & LstAnni.Items(I).SubItems(0).Text & Sep & LstAnni.Items(I).SubItems(3).Text & Sep & LstAnni.Items(I).SubItems(4).Text & vbCrLf
		Next

		My.Computer.FileSystem.WriteAllText(LitInit("DossDat") & My.Application.Info.AssemblyName & ".dat", TxtDat, False)

		SauvegardeParametresIni()

		End

	End Sub

	Private Sub FenPrincipal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		InitialisationsDebutApplication()
		Initialisations()

		' With the setting "VersionDem", the version dialog opens at each start.
		If LitInit("Démarrage") = "VersionDem" Then FenVersion.ShowDialog()

	End Sub

	Private Sub Initialisations()

		InitialisationsDebutApplication()
		InitialisationsLibellesApplication()


		Dim I As Integer
		Dim Tab() As String
		Dim TabMois() As String
		Dim LstEle As System.Windows.Forms.ListViewItem
		Dim Lignes() As String

		' Element 0 of the split is skipped and elements 1 to 12 are used. This lets a file month
		' number such as "03" index TabMois directly.
		TabMois = Split(TxtMsg("Mois"), ",")
		LstMois.Items.Clear()

		For I = 1 To 12
			LstMois.Items.Add(TabMois(I))
		Next I

		Text = TxtMsg("Titre") & " - " & Today.ToLongDateString


		Try
			Lignes = Split(My.Computer.FileSystem.ReadAllText(LitInit("DossDat") & My.Application.Info.AssemblyName & ".dat", System.Text.Encoding.UTF8), vbCrLf)
		Catch
			' A missing or unreadable data file stops the application after the message.
			MsgBox(TxtMsg("ErrDat"))
			End

		End Try

		' Sorting is off during the fill, so each Add does not re-sort.
		LstAnni.Sorting = SortOrder.None
		LstAnni.Items.Clear()
		' Every written line ends with vbCrLf, so Split leaves a trailing empty element, and the
		' loop stops before it.
		For I = 0 To Lignes.Length - 2

			' A name may hold the separator, so the third piece keeps the rest of the line.
			Tab = Split(Lignes(I), Sep, 3)

			LstEle = LstAnni.Items.Add("")
			With LstEle

				.SubItems.Insert(0, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Tab(0))) 'Date abrégée
				' Day characters plus the month name, so "07/03" shows as "07" followed by the
				' third entry of TabMois.
				.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, VB.Mid(.Text, 1, 2) & " " & TabMois(CInt(VB.Mid(.Text, 4, 2))))) 'date
				.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, DateComplete(.Text))) ' Date tri
				.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Tab(1))) 'année
				.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Tab(2))) 'nom
				' The age is taken from the year of the next occurrence, giving the age reached on
				' that day.
				.SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CalculAge(.SubItems(2).Text, Tab(1)))) 'Age
				.SubItems.Insert(6, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Format(Val(.SubItems(5).Text), "000"))) ' Age Tri

			End With
		Next I

		ColTri = 2
		LstAnni.Sorting = SortOrder.Ascending
		LstAnni.ListViewItemSorter = New ListViewItemComparer(ColTri, LstAnni.Sorting)

		LstAnni.Columns(1).Text = TxtMsg("Date")
		LstAnni.Columns(3).Text = TxtMsg("Annee")
		LstAnni.Columns(4).Text = TxtMsg("Nom")
		LstAnni.Columns(5).Text = TxtMsg("Age")

		BtnAjt.Text = TxtMsg("Ajouter")
		BtnMod.Text = TxtMsg("Modifier")
		BtnSup.Text = TxtMsg("Supprimer")
		ToolTip.SetToolTip(BtnAjt, TxtMsg("IB_Ajouter"))
		ToolTip.SetToolTip(BtnMod, TxtMsg("IB_Modifier"))
		ToolTip.SetToolTip(BtnSup, TxtMsg("IB_Supprimer"))
		ToolTip.SetToolTip(NomRech, TxtMsg("IB_Nom"))
		ToolTip.SetToolTip(LstJours, TxtMsg("IB_Jour"))
		ToolTip.SetToolTip(LstMois, TxtMsg("IB_Mois"))
		ToolTip.SetToolTip(Annee, TxtMsg("IB_Année"))

	End Sub

	Private Function CalculAge(ByRef DateAnni As String, ByRef Annee As String) As String

		If Annee = "" Then
			Return ""
		Else
			' For a next occurrence in year N and a birth year of N−30, this returns 30. Under
			' Option Strict Off the number is returned as text.
			Return Val(VB.Mid(DateAnni, 1, 4)) - Val(Annee)
		End If

	End Function

	Private Sub LstAnni_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles LstAnni.ColumnClick
		'Gestion du tri sur les colonnes
		With LstAnni

			Select Case .Sorting
				Case SortOrder.Ascending
					.Sorting = SortOrder.Descending
				Case SortOrder.Descending
					.Sorting = SortOrder.Ascending
				Case SortOrder.None
					' A list that was not sorted starts in ascending order.
					.Sorting = SortOrder.Ascending
			End Select
			' Columns 1 and 5 display text that does not sort correctly. Their sortable
			' counterparts, 2 and 6, are used instead.
			Select Case eventArgs.Column
				Case 1
					ColTri = 2
				Case 5
					ColTri = 6
				Case Else
					ColTri = eventArgs.Column
			End Select


			.ListViewItemSorter = New ListViewItemComparer(ColTri, .Sorting)

		End With

	End Sub

	Private Sub LstAnni_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstAnni.Click

		LstJours.Text = VB.Mid(LstAnni.FocusedItem.SubItems(0).Text, 1, 2)
		' Skips the day and its space in "dd Month", so only the month name is selected in
		' LstMois.
		LstMois.Text = VB.Mid(LstAnni.FocusedItem.SubItems(1).Text, 4)
		NomRech.Text = LstAnni.FocusedItem.SubItems(4).Text
		Annee.Text = LstAnni.FocusedItem.SubItems(3).Text

	End Sub
End Class
