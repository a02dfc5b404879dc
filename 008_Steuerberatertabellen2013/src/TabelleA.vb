' Computes a fee from a base amount using a stepped table. Each call writes 49 threshold/fee pairs
' into rows 1–49, columns 1–2 of the passed grid, which then serves as the lookup table. For bases
' up to 600,000, the result is the fee of the first row whose threshold is at least the base.
' Above that, the calculation starts from 2730 and adds a surcharge for every started 50,000. The
' surcharge drops from 120 to 90 to 70 once the base passes 5,000,000 and then 25,000,000.
Public Partial Module TabelleA

	''' <summary>
	''' Gebühr is only written, never read first, and carries the result back to the caller. The
	''' grid needs at least 50 rows and 3 columns, because indices 1..49 and 1..2 are written.
	''' </summary>
	Public Sub StGebVTabA1(ByVal Bemessungsgrundlage As Double, ByRef Gebühr As Double, TA As C1.Win.C1FlexGrid.C1FlexGrid)
		Dim Punkt As Integer, kDimVon As Integer, kDimBis As Integer, kGebÜberstieg As Integer
		Dim kGebühr As Double
		' Only indices 1..3 are used: column 1 is the band's upper limit, column 2 the slice width
		' and column 3 the surcharge per slice.
		Dim kGebXu(0 To 3, 0 To 3) As Object

		'Tabelle A in stays in "TA" Grid
		TA(1, 1) = 300 : TA(1, 2) = 25
		TA(2, 1) = 600 : TA(2, 2) = 45
		TA(3, 1) = 900 : TA(3, 2) = 65
		TA(4, 1) = 1200 : TA(4, 2) = 85
		TA(5, 1) = 1500 : TA(5, 2) = 105
		TA(6, 1) = 2000 : TA(6, 2) = 133
		TA(7, 1) = 2500 : TA(7, 2) = 161
		TA(8, 1) = 3000 : TA(8, 2) = 189
		TA(9, 1) = 3500 : TA(9, 2) = 217
		TA(10, 1) = 4000 : TA(10, 2) = 245
		TA(11, 1) = 4500 : TA(11, 2) = 273
		TA(12, 1) = 5000 : TA(12, 2) = 301
		TA(13, 1) = 6000 : TA(13, 2) = 338
		TA(14, 1) = 7000 : TA(14, 2) = 375
		TA(15, 1) = 8000 : TA(15, 2) = 412
		TA(16, 1) = 9000 : TA(16, 2) = 449
		TA(17, 1) = 10000 : TA(17, 2) = 486
		TA(18, 1) = 13000 : TA(18, 2) = 526
		TA(19, 1) = 16000 : TA(19, 2) = 566
		TA(20, 1) = 19000 : TA(20, 2) = 606
		TA(21, 1) = 22000 : TA(21, 2) = 646
		TA(22, 1) = 25000 : TA(22, 2) = 686
		TA(23, 1) = 30000 : TA(23, 2) = 758
		TA(24, 1) = 35000 : TA(24, 2) = 830
		TA(25, 1) = 40000 : TA(25, 2) = 902
		TA(26, 1) = 45000 : TA(26, 2) = 974
		TA(27, 1) = 50000 : TA(27, 2) = 1046
		TA(28, 1) = 65000 : TA(28, 2) = 1123
		TA(29, 1) = 80000 : TA(29, 2) = 1200
		TA(30, 1) = 95000 : TA(30, 2) = 1277
		TA(31, 1) = 110000 : TA(31, 2) = 1354
		TA(32, 1) = 125000 : TA(32, 2) = 1431
		TA(33, 1) = 140000 : TA(33, 2) = 1508
		TA(34, 1) = 155000 : TA(34, 2) = 1585
		TA(35, 1) = 170000 : TA(35, 2) = 1662
		TA(36, 1) = 185000 : TA(36, 2) = 1739
		TA(37, 1) = 200000 : TA(37, 2) = 1816
		TA(38, 1) = 230000 : TA(38, 2) = 1934
		TA(39, 1) = 260000 : TA(39, 2) = 2052
		TA(40, 1) = 290000 : TA(40, 2) = 2170
		TA(41, 1) = 320000 : TA(41, 2) = 2293
		TA(42, 1) = 350000 : TA(42, 2) = 2347
		TA(43, 1) = 380000 : TA(43, 2) = 2399
		TA(44, 1) = 410000 : TA(44, 2) = 2450
		TA(45, 1) = 440000 : TA(45, 2) = 2499
		TA(46, 1) = 470000 : TA(46, 2) = 2547
		TA(47, 1) = 500000 : TA(47, 2) = 2594
		TA(48, 1) = 550000 : TA(48, 2) = 2663
		TA(49, 1) = 600000 : TA(49, 2) = 2730

		'Tabelle A out stays in "kGebXu" array.
		kGebXu(1, 1) = 5000000 : kGebXu(1, 2) = 50000 : kGebXu(1, 3) = 120
		kGebXu(2, 1) = 25000000 : kGebXu(2, 2) = 50000 : kGebXu(2, 3) = 90
		kGebXu(3, 1) = 999999999999.0 : kGebXu(3, 2) = 50000 : kGebXu(3, 3) = 70

		' Example: a base of 1,000 first matches row 4 (1200), giving 85; a base of 0 or below
		' matches row 1, giving 25.
		For Punkt = 1 To 49
			If TA(Punkt, 1) >= Bemessungsgrundlage Then
				Gebühr = TA(Punkt, 2)
				Exit Sub
			End If
		Next Punkt
		If TA(34, 1) = Bemessungsgrundlage Then
			Gebühr = TA(49, 2) : Exit Sub
		End If

		' Wenn die Bemessungsgrundlage noch nicht gefunden wurde, dann ist der größte Wert dieser Tabelle (600 000, 2730) in Gebühr gespeichert.
		Gebühr = TA(49, 2)
		' Dimension und Berechnevariblen der Tabelle kGebXu sind keine festen Grenzen, sondern Startwerte!
		Dim kBemesGrDim As Object 'DIM IN sind Startdimensionen...!!
		Dim kVariable1 As Object 'DIM IN sind Berechnevariblen...!!!
		Dim kVariable2 As Object 'Begründen wenn wenn TABA bei Berechnung grenzen erreicht.

		' Überstieg von 600 000 € um 50 000 €intervall, falls werte einholt.
		kGebÜberstieg = 0
		' Für EinnahmenAusgabenkDimvon
		If Bemessungsgrundlage <= kGebXu(1, 1) Then
			kBemesGrDim = Bemessungsgrundlage - TA(49, 1) : kGebÜberstieg = 1
		Else
			kBemesGrDim = kGebXu(1, 1) - TA(49, 1)
		End If
		kVariable1 = kBemesGrDim / kGebXu(1, 2)
		' Any started slice counts as a full one.
		If kVariable1 <> Fix(kVariable1) Then kVariable1 = Fix(kVariable1) + 1
		kVariable2 = kVariable1 * kGebXu(1, 3)
		Gebühr = Gebühr + kVariable2
		If kGebÜberstieg = 1 Then Exit Sub

		' Für EinnahmenAusgabenkDimBis
		If Bemessungsgrundlage <= kGebXu(2, 1) Then
			kBemesGrDim = Bemessungsgrundlage - kGebXu(1, 1) : kGebÜberstieg = 1
		Else
			kBemesGrDim = kGebXu(2, 1) - kGebXu(1, 1)
		End If
		kVariable1 = kBemesGrDim / kGebXu(2, 2)
		If kVariable1 <> Fix(kVariable1) Then kVariable1 = Fix(kVariable1) + 1
		kVariable2 = kVariable1 * kGebXu(2, 3)
		Gebühr = Gebühr + kVariable2
		If kGebÜberstieg = 1 Then Exit Sub

		' Example: 25,020,000 gives 2730 + 10,560 + 400 × 90 + 1 × 70 = 49,360.
		kBemesGrDim = Bemessungsgrundlage - kGebXu(2, 1)
		kVariable1 = kBemesGrDim / kGebXu(3, 2)
		If kVariable1 <> Fix(kVariable1) Then kVariable1 = Fix(kVariable1) + 1
		kVariable2 = kVariable1 * kGebXu(3, 3)
		Gebühr = Gebühr + kVariable2
	End Sub

End Module
