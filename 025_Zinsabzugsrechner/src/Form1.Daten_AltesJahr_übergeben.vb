' Copies the current screen state of the form into the shared array EG, into a 30-row slot chosen
' by combo2_Alt. The one routine reads the selections of combo1 and Combo3, the text of QE, and 24
' selected rows of the grid fg1. It writes them into that slot of EG, along with two cells in row
' 1 of EG that do not depend on the slot. The slot is fixed by whatever combo2_Alt holds at the
' moment of the call, so the caller decides which slot is overwritten. Any exception is swallowed,
' so a partial copy can remain in EG without any signal to the caller.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs as one Try block with an empty Catch. If any assignment throws, for example because EG
    ''' has too few rows for the computed offset, the assignments already done stay in EG. The
    ''' remaining ones are skipped and nothing is reported.
    ''' </summary>
    Private Sub Daten_AltesJahr_übergeben()
        Try
            ' z and k are shared fields of the form. Both take their values here from combo2_Alt
            ' before any copying starts.
            z = combo2_Alt
            ' Each slot spans 30 rows of EG, so k is the row offset of the slot. Example:
            ' combo2_Alt = 2 gives k = 60, and the routine writes rows 61 to 85. Only rows 1+k to
            ' 25+k are filled, so rows 26+k to 30+k of each slot are left untouched.
            k = combo2_Alt * 30
            ' These two cells use row 1 without the offset, so they are overwritten on every call
            ' whatever slot is chosen. When combo2_Alt is 0, the slot header also sits in row 1.
            ' It uses columns 1, 3 and 4, which do not collide with columns 2 and 5 written here.
            EG(1, 2) = combo2_Aktuell
            EG(1, 5) = Combo2.SelectedIndex

            ' Slot header row: the selected indices of combo1 and Combo3 go to columns 1 and 3. A
            ' SelectedIndex of -1 (nothing selected) is stored as it is.
            EG(1 + k, 1) = combo1.SelectedIndex
            EG(1 + k, 3) = Combo3.SelectedIndex
            ' QE is stored as its raw text, not parsed, so a non-numeric entry is kept without
            ' error.
            EG(1 + k, 4) = QE.Text

            ' From here on, each EG row of the slot takes ten cells of one fg1 row, reading every
            ' second grid column starting at 11. EG column j comes from grid column 11 + 2*(j-1).
            ' Example: j = 1 reads column 11 and j = 10 reads column 29, so the even grid columns
            ' 12 to 28 are skipped.
            EG(2 + k, 1) = fg1(10, 11)
            EG(2 + k, 2) = fg1(10, 13)
            EG(2 + k, 3) = fg1(10, 15)
            EG(2 + k, 4) = fg1(10, 17)
            EG(2 + k, 5) = fg1(10, 19)
            EG(2 + k, 6) = fg1(10, 21)
            EG(2 + k, 7) = fg1(10, 23)
            EG(2 + k, 8) = fg1(10, 25)
            EG(2 + k, 9) = fg1(10, 27)
            EG(2 + k, 10) = fg1(10, 29)

            ' Grid rows 10, 11 and 12 map to consecutive slot rows 2, 3 and 4. From here the grid
            ' rows used jump ahead, so slot row numbers and grid row numbers no longer move
            ' together.
            EG(3 + k, 1) = fg1(11, 11)
            EG(3 + k, 2) = fg1(11, 13)
            EG(3 + k, 3) = fg1(11, 15)
            EG(3 + k, 4) = fg1(11, 17)
            EG(3 + k, 5) = fg1(11, 19)
            EG(3 + k, 6) = fg1(11, 21)
            EG(3 + k, 7) = fg1(11, 23)
            EG(3 + k, 8) = fg1(11, 25)
            EG(3 + k, 9) = fg1(11, 27)
            EG(3 + k, 10) = fg1(11, 29)

            EG(4 + k, 1) = fg1(12, 11)
            EG(4 + k, 2) = fg1(12, 13)
            EG(4 + k, 3) = fg1(12, 15)
            EG(4 + k, 4) = fg1(12, 17)
            EG(4 + k, 5) = fg1(12, 19)
            EG(4 + k, 6) = fg1(12, 21)
            EG(4 + k, 7) = fg1(12, 23)
            EG(4 + k, 8) = fg1(12, 25)
            EG(4 + k, 9) = fg1(12, 27)
            EG(4 + k, 10) = fg1(12, 29)

            ' Grid rows 13 and 14 are not copied, so slot row 5 takes grid row 15. Any change to
            ' the grid layout has to be matched by the grid row numbers written in this list.
            EG(5 + k, 1) = fg1(15, 11)
            EG(5 + k, 2) = fg1(15, 13)
            EG(5 + k, 3) = fg1(15, 15)
            EG(5 + k, 4) = fg1(15, 17)
            EG(5 + k, 5) = fg1(15, 19)
            EG(5 + k, 6) = fg1(15, 21)
            EG(5 + k, 7) = fg1(15, 23)
            EG(5 + k, 8) = fg1(15, 25)
            EG(5 + k, 9) = fg1(15, 27)
            EG(5 + k, 10) = fg1(15, 29)

            EG(6 + k, 1) = fg1(16, 11)
            EG(6 + k, 2) = fg1(16, 13)
            EG(6 + k, 3) = fg1(16, 15)
            EG(6 + k, 4) = fg1(16, 17)
            EG(6 + k, 5) = fg1(16, 19)
            EG(6 + k, 6) = fg1(16, 21)
            EG(6 + k, 7) = fg1(16, 23)
            EG(6 + k, 8) = fg1(16, 25)
            EG(6 + k, 9) = fg1(16, 27)
            EG(6 + k, 10) = fg1(16, 29)

            EG(7 + k, 1) = fg1(17, 11)
            EG(7 + k, 2) = fg1(17, 13)
            EG(7 + k, 3) = fg1(17, 15)
            EG(7 + k, 4) = fg1(17, 17)
            EG(7 + k, 5) = fg1(17, 19)
            EG(7 + k, 6) = fg1(17, 21)
            EG(7 + k, 7) = fg1(17, 23)
            EG(7 + k, 8) = fg1(17, 25)
            EG(7 + k, 9) = fg1(17, 27)
            EG(7 + k, 10) = fg1(17, 29)

            ' Slot rows 8 to 13 take grid rows in pairs separated by gaps: 20/21, 24/25 and 28/29.
            EG(8 + k, 1) = fg1(20, 11)
            EG(8 + k, 2) = fg1(20, 13)
            EG(8 + k, 3) = fg1(20, 15)
            EG(8 + k, 4) = fg1(20, 17)
            EG(8 + k, 5) = fg1(20, 19)
            EG(8 + k, 6) = fg1(20, 21)
            EG(8 + k, 7) = fg1(20, 23)
            EG(8 + k, 8) = fg1(20, 25)
            EG(8 + k, 9) = fg1(20, 27)
            EG(8 + k, 10) = fg1(20, 29)

            EG(9 + k, 1) = fg1(21, 11)
            EG(9 + k, 2) = fg1(21, 13)
            EG(9 + k, 3) = fg1(21, 15)
            EG(9 + k, 4) = fg1(21, 17)
            EG(9 + k, 5) = fg1(21, 19)
            EG(9 + k, 6) = fg1(21, 21)
            EG(9 + k, 7) = fg1(21, 23)
            EG(9 + k, 8) = fg1(21, 25)
            EG(9 + k, 9) = fg1(21, 27)
            EG(9 + k, 10) = fg1(21, 29)

            EG(10 + k, 1) = fg1(24, 11)
            EG(10 + k, 2) = fg1(24, 13)
            EG(10 + k, 3) = fg1(24, 15)
            EG(10 + k, 4) = fg1(24, 17)
            EG(10 + k, 5) = fg1(24, 19)
            EG(10 + k, 6) = fg1(24, 21)
            EG(10 + k, 7) = fg1(24, 23)
            EG(10 + k, 8) = fg1(24, 25)
            EG(10 + k, 9) = fg1(24, 27)
            EG(10 + k, 10) = fg1(24, 29)

            EG(11 + k, 1) = fg1(25, 11)
            EG(11 + k, 2) = fg1(25, 13)
            EG(11 + k, 3) = fg1(25, 15)
            EG(11 + k, 4) = fg1(25, 17)
            EG(11 + k, 5) = fg1(25, 19)
            EG(11 + k, 6) = fg1(25, 21)
            EG(11 + k, 7) = fg1(25, 23)
            EG(11 + k, 8) = fg1(25, 25)
            EG(11 + k, 9) = fg1(25, 27)
            EG(11 + k, 10) = fg1(25, 29)

            EG(12 + k, 1) = fg1(28, 11)
            EG(12 + k, 2) = fg1(28, 13)
            EG(12 + k, 3) = fg1(28, 15)
            EG(12 + k, 4) = fg1(28, 17)
            EG(12 + k, 5) = fg1(28, 19)
            EG(12 + k, 6) = fg1(28, 21)
            EG(12 + k, 7) = fg1(28, 23)
            EG(12 + k, 8) = fg1(28, 25)
            EG(12 + k, 9) = fg1(28, 27)
            EG(12 + k, 10) = fg1(28, 29)

            EG(13 + k, 1) = fg1(29, 11)
            EG(13 + k, 2) = fg1(29, 13)
            EG(13 + k, 3) = fg1(29, 15)
            EG(13 + k, 4) = fg1(29, 17)
            EG(13 + k, 5) = fg1(29, 19)
            EG(13 + k, 6) = fg1(29, 21)
            EG(13 + k, 7) = fg1(29, 23)
            EG(13 + k, 8) = fg1(29, 25)
            EG(13 + k, 9) = fg1(29, 27)
            EG(13 + k, 10) = fg1(29, 29)

            ' Slot rows 14 to 16 take only every second grid row: 34, 36 and 38.
            EG(14 + k, 1) = fg1(34, 11)
            EG(14 + k, 2) = fg1(34, 13)
            EG(14 + k, 3) = fg1(34, 15)
            EG(14 + k, 4) = fg1(34, 17)
            EG(14 + k, 5) = fg1(34, 19)
            EG(14 + k, 6) = fg1(34, 21)
            EG(14 + k, 7) = fg1(34, 23)
            EG(14 + k, 8) = fg1(34, 25)
            EG(14 + k, 9) = fg1(34, 27)
            EG(14 + k, 10) = fg1(34, 29)

            EG(15 + k, 1) = fg1(36, 11)
            EG(15 + k, 2) = fg1(36, 13)
            EG(15 + k, 3) = fg1(36, 15)
            EG(15 + k, 4) = fg1(36, 17)
            EG(15 + k, 5) = fg1(36, 19)
            EG(15 + k, 6) = fg1(36, 21)
            EG(15 + k, 7) = fg1(36, 23)
            EG(15 + k, 8) = fg1(36, 25)
            EG(15 + k, 9) = fg1(36, 27)
            EG(15 + k, 10) = fg1(36, 29)

            EG(16 + k, 1) = fg1(38, 11)
            EG(16 + k, 2) = fg1(38, 13)
            EG(16 + k, 3) = fg1(38, 15)
            EG(16 + k, 4) = fg1(38, 17)
            EG(16 + k, 5) = fg1(38, 19)
            EG(16 + k, 6) = fg1(38, 21)
            EG(16 + k, 7) = fg1(38, 23)
            EG(16 + k, 8) = fg1(38, 25)
            EG(16 + k, 9) = fg1(38, 27)
            EG(16 + k, 10) = fg1(38, 29)

            ' Slot rows 17 to 20 take grid rows 46, 47, 49 and 50, skipping row 48.
            EG(17 + k, 1) = fg1(46, 11)
            EG(17 + k, 2) = fg1(46, 13)
            EG(17 + k, 3) = fg1(46, 15)
            EG(17 + k, 4) = fg1(46, 17)
            EG(17 + k, 5) = fg1(46, 19)
            EG(17 + k, 6) = fg1(46, 21)
            EG(17 + k, 7) = fg1(46, 23)
            EG(17 + k, 8) = fg1(46, 25)
            EG(17 + k, 9) = fg1(46, 27)
            EG(17 + k, 10) = fg1(46, 29)

            EG(18 + k, 1) = fg1(47, 11)
            EG(18 + k, 2) = fg1(47, 13)
            EG(18 + k, 3) = fg1(47, 15)
            EG(18 + k, 4) = fg1(47, 17)
            EG(18 + k, 5) = fg1(47, 19)
            EG(18 + k, 6) = fg1(47, 21)
            EG(18 + k, 7) = fg1(47, 23)
            EG(18 + k, 8) = fg1(47, 25)
            EG(18 + k, 9) = fg1(47, 27)
            EG(18 + k, 10) = fg1(47, 29)

            EG(19 + k, 1) = fg1(49, 11)
            EG(19 + k, 2) = fg1(49, 13)
            EG(19 + k, 3) = fg1(49, 15)
            EG(19 + k, 4) = fg1(49, 17)
            EG(19 + k, 5) = fg1(49, 19)
            EG(19 + k, 6) = fg1(49, 21)
            EG(19 + k, 7) = fg1(49, 23)
            EG(19 + k, 8) = fg1(49, 25)
            EG(19 + k, 9) = fg1(49, 27)
            EG(19 + k, 10) = fg1(49, 29)

            EG(20 + k, 1) = fg1(50, 11)
            EG(20 + k, 2) = fg1(50, 13)
            EG(20 + k, 3) = fg1(50, 15)
            EG(20 + k, 4) = fg1(50, 17)
            EG(20 + k, 5) = fg1(50, 19)
            EG(20 + k, 6) = fg1(50, 21)
            EG(20 + k, 7) = fg1(50, 23)
            EG(20 + k, 8) = fg1(50, 25)
            EG(20 + k, 9) = fg1(50, 27)
            EG(20 + k, 10) = fg1(50, 29)

            ' Slot rows 21 and 22 take grid rows 65 and 66. These are the highest grid rows read,
            ' so the grid needs at least 67 rows (index 66) to avoid an exception that would stop
            ' the copy here.
            EG(21 + k, 1) = fg1(65, 11)
            EG(21 + k, 2) = fg1(65, 13)
            EG(21 + k, 3) = fg1(65, 15)
            EG(21 + k, 4) = fg1(65, 17)
            EG(21 + k, 5) = fg1(65, 19)
            EG(21 + k, 6) = fg1(65, 21)
            EG(21 + k, 7) = fg1(65, 23)
            EG(21 + k, 8) = fg1(65, 25)
            EG(21 + k, 9) = fg1(65, 27)
            EG(21 + k, 10) = fg1(65, 29)

            EG(22 + k, 1) = fg1(66, 11)
            EG(22 + k, 2) = fg1(66, 13)
            EG(22 + k, 3) = fg1(66, 15)
            EG(22 + k, 4) = fg1(66, 17)
            EG(22 + k, 5) = fg1(66, 19)
            EG(22 + k, 6) = fg1(66, 21)
            EG(22 + k, 7) = fg1(66, 23)
            EG(22 + k, 8) = fg1(66, 25)
            EG(22 + k, 9) = fg1(66, 27)
            EG(22 + k, 10) = fg1(66, 29)

            ' Slot rows 23 to 25 go back to grid rows 39, 40 and 41, out of ascending order. Any
            ' code that reads the slot must use this same row mapping, not a sorted one.
            EG(23 + k, 1) = fg1(39, 11)
            EG(23 + k, 2) = fg1(39, 13)
            EG(23 + k, 3) = fg1(39, 15)
            EG(23 + k, 4) = fg1(39, 17)
            EG(23 + k, 5) = fg1(39, 19)
            EG(23 + k, 6) = fg1(39, 21)
            EG(23 + k, 7) = fg1(39, 23)
            EG(23 + k, 8) = fg1(39, 25)
            EG(23 + k, 9) = fg1(39, 27)
            EG(23 + k, 10) = fg1(39, 29)

            EG(24 + k, 1) = fg1(40, 11)
            EG(24 + k, 2) = fg1(40, 13)
            EG(24 + k, 3) = fg1(40, 15)
            EG(24 + k, 4) = fg1(40, 17)
            EG(24 + k, 5) = fg1(40, 19)
            EG(24 + k, 6) = fg1(40, 21)
            EG(24 + k, 7) = fg1(40, 23)
            EG(24 + k, 8) = fg1(40, 25)
            EG(24 + k, 9) = fg1(40, 27)
            EG(24 + k, 10) = fg1(40, 29)

            ' Last row copied; slot row 25 takes grid row 41. Code that reads EG back should
            ' expect nothing beyond row 25 + k of the slot.
            EG(25 + k, 1) = fg1(41, 11)
            EG(25 + k, 2) = fg1(41, 13)
            EG(25 + k, 3) = fg1(41, 15)
            EG(25 + k, 4) = fg1(41, 17)
            EG(25 + k, 5) = fg1(41, 19)
            EG(25 + k, 6) = fg1(41, 21)
            EG(25 + k, 7) = fg1(41, 23)
            EG(25 + k, 8) = fg1(41, 25)
            EG(25 + k, 9) = fg1(41, 27)
            EG(25 + k, 10) = fg1(41, 29)

        Catch
        End Try
    End Sub
End Class
