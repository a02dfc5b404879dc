' Prints the grid Matrix through a C1FlexGrid print preview and exports the grid fgG to PDF
' through FlexPdfCreator, building header and footer text from flag and text cells in row 1 of
' fgVW. Table_Zoom shrinks or restores Matrix's font and column widths, with the current factor
' kept in Fak_zoom so a later call can undo it. The remaining handlers share the fields tb, tk,
' tc, wertalt, comboindexalt and checkindexalt: a GotFocus handler stores a control's value, and
' the matching Leave or LostFocus handler compares against it, setting datenänderung and calling
' Ausblenden on a change.
Imports C1.C1Excel
Imports System.Math
Imports System.Convert
Imports Leibrenten.clsDataGridViewPrinter
Partial Public Class Prämie_LV
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Passed to monatsletzter in Monatsende_Überprüfen and read right after, so it holds the
	''' result for the date last checked.
	''' </summary>
	Dim monatsende As Boolean

	Private Sub drucken_Berechnungsherleitung()
		Try
			Dim pdoc As Printing.PrintDocument
			Dim pform As Form
			docname = toolname & Programmname & "     " & Dateiname
			Fußzeile = ""
			' In row 1 of fgVW, columns 13 to 19 act as switches: a non-empty cell adds a line,
			' though the text added can come from another column (column 13 adds column 11,
			' columns 15 and 17 add column 2).
			If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
				Fußzeile = Fußzeile + Chr(10) + docname
			End If
			If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
				Fußzeile = Fußzeile + Chr(10) + fgVW.Item(2, 1)
			End If
			If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
				Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
			End If
			If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
				Fußzeile = Fußzeile + Chr(10) + fgVW.Item(16, 1)
			End If
			' Sections are separated by tabs, and PrintGrid fills {0} and {1} with the page number
			' and page count.
			Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

			Extra_Headline = ""
			' Only when column 22 is exactly "1" is the user asked for an extra headline;
			' otherwise Extra_Headline stays empty.
			If fgVW.Item(22, 1) = "1" Then
				ÜbSchrift.ShowDialog()

				If ÜbSchrift.Plus_Headline.Text <> "" Then
					Extra_Headline = ÜbSchrift.Plus_Headline.Text
				End If

			End If

			Kopfzeile = ""

			If Trim(Extra_Headline) <> "" Then
				Kopfzeile = Extra_Headline
			End If

			If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
				Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(2, 1)
			End If

			If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
				Kopfzeile = Kopfzeile + Chr(10) + docname
			End If

			If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
				Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(18, 1)
			End If
			If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
				Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(19, 1)
			End If

			Kopfzeile = Kopfzeile + Chr(10)

			pdoc = Matrix.PrintParameters.PrintDocument
			pform = Matrix.PrintParameters.PrintPreviewDialog

			pform.Text = toolname
			pform.StartPosition = FormStartPosition.Manual
			pform.WindowState = System.Windows.Forms.FormWindowState.Maximized
			' Moves the selection to cell 0,0 so no highlighted data cells show in the printout.
			Matrix.Select(0, 0, 0, 0)

			Matrix.PrintParameters.HeaderFont = New Font("Tahoma", 10)

			With pdoc.DefaultPageSettings

				' PrintDocument margins are in hundredths of an inch, so 50 is half an inch and
				' 180 is 1.8 inches.
				.Margins.Left = 50
				.Margins.Bottom = 180

				.Landscape = True

			End With

			Matrix.PrintGrid(docname, _
					C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

		Catch ex As System.Exception
			MsgBox("Fehler: " & ex.Message)
		End Try

	End Sub
	Private Sub Table_Zoom()


		Try
			' Fak_zoom 1 means full size. A checked check1 shrinks font and widths by 0.6; any
			' other factor is undone with 1/Fak_zoom. Example: width 100 becomes 60, and the
			' restore gives 60 × (1/0.6) = 100.
			If Fak_zoom = 1 Then
				If check1.Checked = True Then
					Matrix.Font = New Font("Arial", 5.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
					' Starts at 1, so column 0 keeps its width.
					For i = 1 To Matrix.Cols.Count - 1
						Matrix.Cols(i).Width = 0.6 * Matrix.Cols(i).Width
					Next
					Fak_zoom = 0.6

				Else
					Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
					For i = 1 To Matrix.Cols.Count - 1
						' Multiplying by 1 leaves widths as they are; only the font is reset.
						Matrix.Cols(i).Width = 1 * Matrix.Cols(i).Width
					Next
					Fak_zoom = 1
				End If

			Else
				Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
				For i = 1 To Matrix.Cols.Count - 1
					Matrix.Cols(i).Width = (1 / Fak_zoom) * Matrix.Cols(i).Width
				Next
				Fak_zoom = 1
			End If

		Catch ex As System.Exception
			TTs.Text = "Fehler: " & ex.Message
		End Try
	End Sub


	Private Sub p_ButtonClick(sender As Object, e As System.EventArgs) Handles p.ButtonClick
		drucken_Kurzergebnis()
	End Sub

	Private Sub KurzergebnisToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
		drucken_Kurzergebnis()
	End Sub

	Private Sub BerechnungstableauToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click

		' Shrinks first only if the table is still full size, then prints, then restores. If
		' check1 is unchecked, both Table_Zoom calls leave Matrix at factor 1.
		If Fak_zoom = 1 Then Table_Zoom()
		drucken_Berechnungsherleitung()
		Table_Zoom()
	End Sub

	Private Sub Druckformatierung()
		Try

			docname = toolname
			' Builds a simpler footer (file name, footer text, date) with the tool name as
			' document name.
			Fußzeile = Dateiname + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d")

		Catch ex As System.Exception
			MsgBox("Fehler: " & ex.Message)
		End Try
	End Sub

	Private Sub pdf_Kurzergebnis()
		Dim Zeile As Integer
		Dim zahlerz As Integer = 1
		Dim Spalte As Integer
		Dim DokOri As FlexPdfCreator
		Dim zmax As Integer
		Dim zähl As Integer

		Try

			docname = toolname & "     " & Dateiname
			TTs.BackColor = System.Drawing.Color.Empty

			fgG.Select(0, 0, 0, 0)
			Me.Cursor = Cursors.WaitCursor
			Fußzeile = ""
			If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
				Fußzeile = docname
			End If
			If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
				' Uses Chr(13) line breaks, unlike Chr(10) in the print preview footer.
				Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
			End If
			If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
				Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
			End If
			If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
				Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
			End If
			Fußzeile = Fußzeile + Chr(13) + Fußtext

			Extra_Headline = ""
			If fgVW.Item(22, 1) = "1" Then
				ÜbSchrift.ShowDialog()

				If ÜbSchrift.Plus_Headline.Text <> "" Then
					Extra_Headline = ÜbSchrift.Plus_Headline.Text
				End If

			End If

			Kopfzeile = ""

			If Trim(Extra_Headline) <> "" Then
				Kopfzeile = Extra_Headline
			End If

			If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
				Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(2, 1)
			End If
			If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
				Kopfzeile = Kopfzeile + Chr(13) + docname
			End If
			If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
				Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
			End If
			If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
				Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)
			End If

			' Rows are marked "*" in UserData each time the count of visible rows hits a multiple
			' of 40. zahlerz starts at 1, so the 39th visible row is marked first, then the 79th.
			' Rows with height 0 don't count, but a hidden row right after a marked row is marked
			' too.
			zmax = 40
			zähl = fgG.Cols.Count
			For Zeile = fgG.Rows.Fixed To (fgG.Rows.Count - 1)

				If fgG.Rows(Zeile).Height > 0 Then
					zahlerz = zahlerz + 1
				End If
				fgG.Rows(Zeile).UserData = IIf(zahlerz Mod zmax = 0, "*", Nothing)
			Next Zeile

			For Spalte = fgG.Cols.Fixed To (fgG.Cols.Count - 1)

				' Spalte never reaches zähl (Cols.Count), so only column 0, if it isn't fixed, can
				' get "*". Every other column gets Nothing.
				fgG.Cols(Spalte).UserData = IIf(Spalte Mod zähl = 0, "*", Nothing)
			Next Spalte


			' Built after the UserData marks are set, so fgG carries them when the creator
			' receives it.
			DokOri = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)

			DokOri.Save(0)
			Me.Cursor = Cursors.Default
		Catch ex As System.Exception
			Me.Cursor = Cursors.Default
			MsgBox("Fehler: " & ex.Message)
		End Try
	End Sub

	Private Sub KurzergebnisToolStripMenuItem2_Click(sender As Object, e As System.EventArgs)
		grunddaten()
		' grunddaten runs first, before pdf_Kurzergebnis reads fgVW and fgG.
		pdf_Kurzergebnis()
	End Sub
	Private Sub Datum1_TextChanged(sender As Object, e As System.EventArgs) Handles Datum1.LostFocus
		Monatsende_Überprüfen()
	End Sub

	Private Sub Monatsende_Überprüfen()
		' When the date is a month's last day, check8 appears. Otherwise check8 is hidden and also
		' unchecked, so a hidden option can't stay active.
		monatsletzter(Datum1.Value, monatsende)

		If monatsende = True Then
			check8.Visible = True


		Else
			check8.Visible = False
			check8.Checked = False

		End If

	End Sub
	Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
		Try


			' Cancel leaves the form open, No closes it without saving, and Yes calls speichern
			' but doesn't close the form.
			If datenänderung = True Then
				Dim vResult As Object
				vResult = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & _
												 "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & _
												 "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
				If vResult = MsgBoxResult.Cancel Then
					Exit Sub
				ElseIf vResult = MsgBoxResult.No Then
					Me.Close()
				ElseIf vResult = MsgBoxResult.Yes Then
					speichern()

				End If

			Else
				Me.Close()
			End If
		Catch ex As System.Exception
			TTs.Text = "Fehler: " + ex.Message

		End Try

	End Sub

	Private Sub TextBox_Leave_Zahl(sender As Object, e As System.EventArgs) Handles MinJahre.Leave, A_Kosten.Leave, A_Kostenb.Leave, B_Kosten.Leave, B_Kostenb.Leave, D1_Kosten.Leave, D1_Kostenb.Leave, _
			Anpassung.Leave, Anpassungb.Leave, Anpassung2.Leave, Anpassung2b.Leave, Zins.Leave, zinsb.Leave, ALb.Leave
		Try


			tb = sender

			' Assigning 0 turns an empty box into "0", so CDbl below always has text to convert.
			If tb.Text = "" Then
				tb.Text = 0
			End If

			' Compares as numbers, so text that converts to the stored value doesn't count as an
			' edit. Text CDbl can't convert throws, goes to TTs, and leaves datenänderung
			' unchanged.
			If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
				datenänderung = True
				Ausblenden()
			End If
		Catch ex As System.Exception
			TTs.Text = "Fehler: " + ex.Message
		End Try
	End Sub

	''' <summary>
	''' Runs alongside TextBox_Leave_Zahl for the same boxes with the same wertalt, so one edit can
	''' call Ausblenden twice.
	''' </summary>
	Private Sub TextBox_lostfocus_Zahl(sender As Object, e As System.EventArgs) Handles MinJahre.LostFocus, A_Kosten.LostFocus, A_Kostenb.LostFocus, B_Kosten.LostFocus, B_Kostenb.LostFocus, D1_Kosten.LostFocus, D1_Kostenb.LostFocus, _
			Anpassung.LostFocus, Anpassungb.LostFocus, Anpassung2.LostFocus, Anpassung2b.LostFocus, Zins.LostFocus, zinsb.LostFocus, ALb.LostFocus
		Try


			tb = sender

			If tb.Text = "" Then
				tb.Text = 0
			End If

			If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
				datenänderung = True
				Ausblenden()
			End If
		Catch ex As System.Exception
			TTs.Text = "Fehler: " + ex.Message
		End Try
	End Sub
	Private Sub TextBox_gotfocus(sender As Object, e As System.EventArgs) Handles MinJahre.GotFocus, A_Kosten.GotFocus, A_Kostenb.GotFocus, B_Kosten.GotFocus, B_Kostenb.GotFocus, D1_Kosten.GotFocus, D1_Kostenb.GotFocus, _
			Anpassung.GotFocus, Anpassungb.GotFocus, Anpassung2.GotFocus, Anpassung2b.GotFocus, Zins.GotFocus, zinsb.GotFocus, ALb.GotFocus, Namen.GotFocus, Namen2.GotFocus
		' Stores the value at focus time for the Leave and LostFocus handlers to compare. The next
		' GotFocus overwrites this shared field.
		tb = sender
		wertalt = tb.Text
	End Sub

	Private Sub TextBox_Leave_Text(sender As Object, e As System.EventArgs) Handles Namen.Leave, Namen2.Leave
		Try


			tb = sender


			' Plain string comparison: any change in the text, even whitespace, counts as an edit.
			If wertalt <> tb.Text Then
				datenänderung = True
				Ausblenden()
			End If
		Catch ex As System.Exception
			TTs.Text = "Fehler: " + ex.Message
		End Try
	End Sub
	Private Sub TextBox_lostfocus_Text(sender As Object, e As System.EventArgs) Handles Namen.LostFocus, Namen2.LostFocus
		Try

			tb = sender


			If wertalt <> tb.Text Then
				datenänderung = True
				Ausblenden()
			End If
		Catch ex As System.Exception
			TTs.Text = "Fehler: " + ex.Message
		End Try
	End Sub

	Private Sub TextBox_Leave_Datum(sender As Object, e As System.EventArgs) Handles Gebdatum1.Leave, Gebdatum2.Leave
		Try


			tb = sender


			If wertalt <> tb.Text Then
				datenänderung = True
				Ausblenden()
			End If

		Catch ex As System.Exception
			TTs.Text = "Fehler: " + ex.Message
		End Try
	End Sub
	Private Sub TextBox_lostfocus_Datum(sender As Object, e As System.EventArgs) Handles Gebdatum1.LostFocus, Gebdatum2.LostFocus, Datum1.LostFocus
		Try


			tb = sender
			If wertalt <> tb.Text Then
				datenänderung = True
				Ausblenden()
			End If
		Catch ex As System.Exception
			TTs.Text = "Fehler: " + ex.Message
		End Try
	End Sub
	Private Sub combo_gotfocus(sender As Object, e As System.EventArgs) Handles Combo7.GotFocus, Combo7b.GotFocus, combo1.GotFocus, combo3.GotFocus, combo3b.GotFocus, combo5.GotFocus, combo5b.GotFocus, combo6.GotFocus, combo6b.GotFocus, combo6neu.GotFocus, combo6bneu.GotFocus
		tk = sender
		' Snapshot of the selected index; combo_leave flags a change only if the index differs,
		' not the text.
		comboindexalt = tk.SelectedIndex

	End Sub
	Private Sub combo_leave(sender As Object, e As System.EventArgs) Handles Combo7.Leave, Combo7b.Leave, combo1.Leave, combo3.Leave, combo3b.Leave, combo5.Leave, combo5b.Leave, combo6.Leave, combo6b.Leave, combo6neu.Leave, combo6bneu.Leave
		Try


			tk = sender

			If tk.SelectedIndex <> comboindexalt Then
				datenänderung = True
				Ausblenden()
			End If
		Catch ex As System.Exception
			TTs.Text = "Fehler: " + ex.Message
		End Try
	End Sub
	Private Sub checkbox_gotfocus(sender As Object, e As System.EventArgs) Handles check1.GotFocus, check1b.GotFocus
		tc = sender
		checkindexalt = tc.Checked

	End Sub
	''' <summary>
	''' Has no Try block, unlike the other Leave handlers.
	''' </summary>
	Private Sub checkbox_leave(sender As Object, e As System.EventArgs) Handles check1.Leave, check1b.Leave

		tc = sender


		If tc.Checked <> checkindexalt Then
			datenänderung = True
			Ausblenden()
		End If

	End Sub


	Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
		Try
			Me.Cursor = Cursors.WaitCursor
			Dim st As New Sterbetafel_Anlegen
			' merk keeps the combo5 index from before the dialog opens.
			merk = combo5.SelectedIndex
			st.laden(fixcombo, combo5.SelectedIndex, Gebdatum1.Value)
			' Modal: combo5_aufbauen runs only after the dialog is closed and disposed, so combo5
			' is rebuilt after any changes made there.
			st.ShowDialog()
			st.Dispose()

			combo5_aufbauen()
			Me.Cursor = Cursors.Default
		Catch ex As System.Exception
			Me.Cursor = Cursors.Default
			MsgBox("Fehler: " & ex.Message)
		End Try


	End Sub


End Class
