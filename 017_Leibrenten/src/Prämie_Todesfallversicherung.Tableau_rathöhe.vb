' Prints two calculation grids as landscape print previews, whose header and footer text is
' assembled from flag and text cells in the settings grid fgVW, and adds menu handlers that start
' these printouts. It also switches form-level key preview off while a note box has focus. The
' module holds Rechnen2, which searches for a periodic payment so that accumulated payments plus
' capital reach a target end value, and returns the result rounded to cents.
Option Explicit On

Imports System.Math
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports Leibrenten.Module1

Partial Public Class Prämie_Todesfallversicherung
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Appended to the document name that appears in print headers and footers.
	''' </summary>
	Private Dateiname As String

#Region "_______________Menu_Berechnung___Tableau_____________________"

	''' <summary>
	''' Prints MatrixC. The footer is built first, then the header, and both are handed to
	''' PrintGrid, which opens the preview.
	''' </summary>
	Private Sub Tableau_Prämie()
		Dim preview As Form, PrintDoc As PrintDocument
		Try
			docname = toolname & Programmname & "     " & Dateiname
			Fußzeile = ""
			' Each footer part is included only when its flag cell in fgVW is non-empty. The flag
			' in row 13 appends row 11 on the same line as row 2.
			If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile += vbLf & docname
			If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW(2, 1)
			If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
			If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW(16, 1)
			' The "{0} / {1}" placeholders are filled in by PrintGrid with the page number and the
			' page count.
			Fußzeile += vbLf & Fußtext & vbLf & Format(DateTime.Now, "d") & vbTab & vbTab & "Seite {0} / {1}"
			Extra_Headline = ""
			' The dialog for an extra headline is shown only when row 22 holds "1". Otherwise the
			' header starts without it.
			If fgVW(22, 1) = "1" Then
				ÜbSchrift.ShowDialog()
				If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
			End If
			Kopfzeile = ""
			If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
			If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
			If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile += vbLf & docname
			If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
			If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
			Kopfzeile += vbLf

			With MatrixC
				PrintDoc = .PrintParameters.PrintDocument
				preview = .PrintParameters.PrintPreviewDialog
				preview.Text = toolname
				With preview
					.StartPosition = FormStartPosition.Manual
					.WindowState = FormWindowState.Maximized
				End With
				' Resets the selection to a single cell before printing.
				.Select(0, 0, 0, 0)
				.PrintParameters.HeaderFont = New Font("Tahoma", 10)
				With PrintDoc.DefaultPageSettings
					.Margins.Left = 50
					.Margins.Bottom = 180
					.Landscape = True
				End With
				.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
			End With

		Catch ex As Exception
			MsgBox("Fehler: " & ex.Message)
		End Try
	End Sub

#End Region


	'Wenn Menüpunkt Kurzerg. angeklickt
	Private Sub KurzergebnisToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
		drucken_Kurzergebnis()
	End Sub

	Private Sub BerechnungstaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstaToolStripMenuItem.Click
		' Table_Zoom is called before printing only when Fak_zoom is 1, and it is always called
		' after printing.
		If Fak_zoom = 1 Then Call Table_Zoom()
		drucken_Berechnungsherleitung()
		Call Table_Zoom()
	End Sub

#Region "_______________Menu_Berechnung___Tableaus_____________________"

	Private Sub BerechnungstableauPrämieToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem3.Click
		Tableau_Prämie()
	End Sub

	Private Sub BerechnungstableauPrämieToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem2.Click
		Tableau_Prämie()
	End Sub

	''' <summary>
	''' Does the same as Tableau_Prämie, but prints MatrixB.
	''' </summary>
	Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim preview As Form, PrintDoc As PrintDocument
		Try
			docname = toolname & Programmname & "     " & Dateiname
			Fußzeile = ""
			If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile += vbLf & docname
			If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW(2, 1)
			If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
			If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW(16, 1)
			Fußzeile += vbLf & Fußtext & vbLf & Format(DateTime.Now, "d") & vbTab & vbTab & "Seite {0} / {1}"
			Extra_Headline = ""
			If fgVW(22, 1) = "1" Then
				ÜbSchrift.ShowDialog()
				If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
			End If
			Kopfzeile = ""
			If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
			If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
			If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile += vbLf & docname
			If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
			If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
			Kopfzeile += vbLf

			With MatrixB
				PrintDoc = .PrintParameters.PrintDocument
				preview = .PrintParameters.PrintPreviewDialog
				preview.Text = toolname
				With preview
					.StartPosition = FormStartPosition.Manual
					.WindowState = FormWindowState.Maximized
				End With
				.Select(0, 0, 0, 0)
				.PrintParameters.HeaderFont = New Font("Tahoma", 10)
				With PrintDoc.DefaultPageSettings
					.Margins.Left = 50
					.Margins.Bottom = 180
					.Landscape = True
				End With
				.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
			End With
		Catch ex As Exception
			MsgBox("Fehler: " & ex.Message)
		End Try
	End Sub

#End Region

	''' <summary>
	''' Form-level key preview is off while a note box is focused, so keystrokes go to the text box.
	''' It is switched back on when the box loses focus.
	''' </summary>
	Private Sub Notiz_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus
		Me.KeyPreview = False
	End Sub

	Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus
		Me.KeyPreview = True
	End Sub

End Class

Module rathöhe

	''' <summary>
	''' T1 is in whole years and t2 in days of a 360-day year, Zins is a percentage and n is the
	''' number of payments per year. auswa 1 or 2 selects which payment timing applies. On any error
	''' or a zero payment count, the routine exits without setting rate.
	''' </summary>
	Public Sub Rechnen2(ByVal T1 As Integer, ByVal t2 As Integer, ByVal Zins As Double, ByVal n As Integer, ByVal Kap As Double, ByVal auswa As Integer, ByVal VEndwert As Double, ByRef rate As Double)
		On Error GoTo L0
		Dim g2 As Double, g3 As Double, Restp As Double, i As Short, Rest As Double, Bx As Double, Ax As Double, Ax2 As Double
		Dim endwert As Double, Summe1 As Double
		Dim Differenz As Double
		Zins = Zins / 100
		Dim Global_Aufschub As Double = Fix(t2 / 360)
		' Whole years are moved out of the day count. For example, t2 = 400 adds 1 to T1 and
		' leaves t2 = 40.
		T1 = T1 + Global_Aufschub : t2 = t2 - (Global_Aufschub * 360)

		Dim v As Double
		v = VEndwert / (1 + Zins) ^ T1

		Dim u As Double, g As Double
		u = ((1 + Zins) ^ T1) * Zins
		g = ((1 + Zins) ^ T1) - 1
		' Prevents division by zero when T1 or Zins is 0.
		If g = 0 Then g = 0.0001

		Dim Rentenendwert As Double

		Rentenendwert = v * (u / g)

		Dim r As Double, lr As Double

		' The starting guess is the annuity payment that matches the discounted target, divided
		' across n payments.
		r = Rentenendwert / n


		Dim Umrechnungsfaktor As Double

		Do
			Summe1 = 0
			If auswa = 1 Then
				For i = 1 To n
					' The factor reduces to 1 + Zins·i/n. For n = 12 and auswa 1, the factors sum
					' to 12 + 6.5·Zins, while auswa 2 sums i from 0 to 11, which gives 12 +
					' 5.5·Zins.
					Umrechnungsfaktor = 1 + Zins * (360 - ((n - i) / n * 360)) / 360
					Summe1 = Summe1 + r * Umrechnungsfaktor
				Next
			ElseIf auswa = 2 Then
				For i = 0 To n - 1
					Umrechnungsfaktor = 1 + Zins * (360 - ((n - i) / n * 360)) / 360
					Summe1 = Summe1 + r * Umrechnungsfaktor
				Next
			End If

			u = ((1 + Zins) ^ T1) - 1
			g = ((1 + Zins) ^ T1) * Zins

			' With no compounding, the annuity factor falls back to the number of years.
			If g = 0 Then lr = T1 Else lr = u / g

			Restp = Summe1 * lr + Kap

			endwert = ((Restp) * ((1 + Zins) ^ (T1)))

			If t2 <> 0 Then
				If auswa = 1 Then

					' Counts the payments that fall in the remaining days. For n = 12 and t2 = 45,
					' Ax = 1.5, so auswa 1 rounds up to 2 and auswa 2 rounds down to 1.
					Ax = t2 / (360 / n)
					If Fix(Ax) = Ax Then
						Bx = Fix(Ax)
					Else
						Bx = Fix(Ax) + 1
					End If

				ElseIf auswa = 2 Then
					Bx = Fix(t2 / (360 / n))
				End If
				Ax2 = 0
				If auswa = 1 Then
					For i = 1 To Bx
						Ax2 = Ax2 + r
						Ax2 = Ax2 + r * Zins * (t2 - ((i - 1) * (360 / n))) / 360
					Next
				ElseIf auswa = 2 Then
					For i = 1 To Bx
						Ax2 = Ax2 + r
						Ax2 = Ax2 + r * Zins * (t2 - (i * (360 / n))) / 360
					Next
				End If
				' Carries the year-end value through the remaining days at simple interest, then
				' adds the payments made in those days with their own interest.
				endwert = (endwert * (1 + ((Zins * t2) / 360))) + Ax2
			End If

			Rest = VEndwert - endwert

			' The first step spreads the shortfall over all payments, T1·n + Bx. Every later pass
			' halves the step, so the change in r shrinks until it falls below 0.0001.
			If g2 <> 1 Then
				If (((T1) * n) + Bx) = 0 Then Exit Sub
				g3 = Rest / ((((T1) * n) + Bx))
				g2 = 1
			Else
				g3 = g3 / 2
			End If
			Restp = r
			If Rest < 0 Then
				r = r + g3
			Else
				r = r - g3
			End If
			Differenz = Abs(Restp - r)
		Loop Until Differenz < 0.0001
		' Rounds to cents half-up. For example, 12.346 becomes 1235.1, which truncates to 1235 and
		' gives 12.35.
		rate = Int(r * 100 + 0.5) / 100
		Exit Sub
L0:
	End Sub



End Module
