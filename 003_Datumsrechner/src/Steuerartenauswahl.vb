''' <summary>
''' Copies the tax-type selections from the check boxes and combo boxes into rows 1 to 8 of the grid
''' fGS. It then saves that grid as comma-separated text to dateiVerwaltung and closes the form. In
''' each row, column 1 holds the checked state and column 2 a combo index.
''' </summary>
Public Class Steuerartenauswahl

    Sub Steuertermine()

        'Umsatzsteuervoranmeldungszeitraum + Dauerfristverlängerung
        If Check1.Checked Then

            fGS(1, 1) = True

            fGS(1, 2) = Combo1.SelectedIndex

            ' Column 3 is True only when both Check1 and CheckVA are checked. Rows 2 and 8 always
            ' get False here.
            fGS(1, 3) = CheckVA.Checked

        Else
            fGS(1, 1) = False

            ' The combo index is stored even when the type is unchecked, so the last choice is
            ' kept in the saved file.
            fGS(1, 2) = Combo1.SelectedIndex

            fGS(1, 3) = False

        End If

        'Lohnsteuervoranmeldungszeitraum
        If Check2.Checked Then

            fGS(2, 1) = True

            fGS(2, 2) = Combo2.SelectedIndex

            fGS(2, 3) = False

        Else
            fGS(2, 1) = False

            fGS(2, 2) = Combo2.SelectedIndex

            fGS(2, 3) = False

        End If

        'Gewerbesteuervorauszahlungen
        If check3.Checked Then

            ' Rows 3 to 7 get only column 1, so their other cells keep whatever values they
            ' already had.
            fGS(3, 1) = True

        Else
            fGS(3, 1) = False

        End If

        'Körperschaftsteuervorauszahlungen
        If check4.Checked Then

            fGS(4, 1) = True

        Else
            fGS(4, 1) = False

        End If
        'Einkommensteuervorauszahlungen
        If check5.Checked Then

            fGS(5, 1) = True

        Else
            fGS(5, 1) = False

        End If
        'Grundsteuervorauszahlungen
        If check6.Checked Then

            fGS(6, 1) = True

        Else
            fGS(6, 1) = False

        End If
        'Sozialversicherungsbeiträge
        If check7.Checked Then

            fGS(7, 1) = True

        Else
            fGS(7, 1) = False

        End If
        'Zusammenfassende Meldung
        If Check8.Checked Then

            fGS(8, 1) = True

            fGS(8, 2) = combo3.SelectedIndex

            fGS(8, 3) = False

        Else
            fGS(8, 1) = False

            fGS(8, 2) = combo3.SelectedIndex

            fGS(8, 3) = False

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' This must run before SaveGrid so the file reflects the current check boxes.
        Steuertermine()

        fGS.SaveGrid(dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)

        Me.Close()

    End Sub

End Class
