' Fills one row of the grid fg_K for an Abgang entry by deriving every column from the row
' directly above it and from the current row's column 4. Several running columns (7, 9, 11, 23,
' 27, 29, 32, 34, 38) restart whenever the date in column 1 falls in a different calendar year
' than the previous row, and otherwise carry or add to the previous row's value. Later columns
' read columns filled earlier in the same call, so the order of assignments matters.
Option Strict Off
Option Explicit On
Partial Module Rechenmodule1
    ''' <summary>
    ''' Requires zeile to be at least 1 and row zeile-1 to be already computed, because nearly every
    ''' value is read from it.
    ''' </summary>
    Private Sub Abgang(ByVal zeile As Integer)
        Try

            fg_K.Item(zeile, 5) = fg_K.Item(zeile - 1, 12) 'Basiswert = RestBuchwert des Vorjahres
            fg_K.Item(zeile, 6) = 0 ' Keine Erweiterung/Zugänge 
            ' Column 1 of both rows must convert with CDate; otherwise the exception is caught
            ' below.
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                ' Neues Jahr !!!!!!!!
                ' Summe AK
                fg_K.Item(zeile, 7) = fg_K.Item(zeile, 6) 'Basiswert = Erweiterung, da kumulierte AK
            Else
                ' Weiteres Jahr
                ' Summe AK
                fg_K.Item(zeile, 7) = fg_K.Item(zeile - 1, 7) + fg_K.Item(zeile, 6) 'Vorjahr + Erweiterung
            End If
            ' The annual depreciation in column 4 of this row drives columns 8, 9, 12, 33, 34, 35
            ' and 39.
            fg_K.Item(zeile, 8) = fg_K.Item(zeile, 4) 'jährliche Abschreibung
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                ' Neues Jahr !!!!!!!!
                ' Summe AfA kum.
                fg_K.Item(zeile, 9) = fg_K.Item(zeile, 8) 'Basiswert = jährliche Abschreibung
            Else
                ' Weiteres Jahr
                ' Summe AfA kum.
                fg_K.Item(zeile, 9) = fg_K.Item(zeile - 1, 9) + fg_K.Item(zeile, 8) 'Vorjahr + jährliche Abschreibung
            End If
            fg_K.Item(zeile, 10) = 0
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                fg_K.Item(zeile, 11) = 0
            Else
                fg_K.Item(zeile, 11) = fg_K.Item(zeile - 1, 11) 'Basiswert = AfA kumuliert des Vorjahres
            End If
            ' Example: previous column 12 = 1000 and column 4 = 200 give column 8 = 200 and column
            ' 12 = 800.
            fg_K.Item(zeile, 12) = fg_K.Item(zeile - 1, 12) - fg_K.Item(zeile, 8) 'RestBuchwert = RestBuchwert Vorjahr - aktueller Afa-Wert
            ' Column 13 takes the previous row's column 35, and column 35 below subtracts column 8
            ' from it, so this balance steps down row by row.
            fg_K.Item(zeile, 13) = fg_K.Item(zeile - 1, 35)
            fg_K.Item(zeile, 14) = fg_K.Item(zeile - 1, 16)
            fg_K.Item(zeile, 15) = 0
            fg_K.Item(zeile, 16) = fg_K.Item(zeile - 1, 16)
            ' When the row above is labelled "Bilanzstichtag", its column 29 is removed from the
            ' carried column 30 value.
            If fg_K.Item(zeile - 1, 3) = "Bilanzstichtag" Then 'Sonderbehandlung Bilanzstichtag 31.12.xx
                fg_K.Item(zeile, 17) = fg_K.Item(zeile - 1, 30) - fg_K.Item(zeile - 1, 29)
            Else
                fg_K.Item(zeile, 17) = fg_K.Item(zeile - 1, 30)
            End If
            fg_K.Item(zeile, 18) = 0
            fg_K.Item(zeile, 19) = 0
            fg_K.Item(zeile, 20) = 0
            fg_K.Item(zeile, 21) = 0
            fg_K.Item(zeile, 22) = 0
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                fg_K.Item(zeile, 23) = 0
            Else
                fg_K.Item(zeile, 23) = fg_K.Item(zeile - 1, 23)
            End If
            fg_K.Item(zeile, 24) = fg_K.Item(zeile - 1, 24)
            fg_K.Item(zeile, 25) = fg_K.Item(zeile - 1, 25)
            fg_K.Item(zeile, 26) = 0
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                fg_K.Item(zeile, 27) = 0
            Else
                fg_K.Item(zeile, 27) = fg_K.Item(zeile - 1, 27)
            End If
            ' Columns 23, 27, 29 and 32 share one rule: they are zero on a year change and copied
            ' unchanged from the row above otherwise.
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                fg_K.Item(zeile, 29) = 0
            Else
                fg_K.Item(zeile, 29) = fg_K.Item(zeile - 1, 29)
            End If
            ' Depends on column 17 set above and on column 26, which this routine always sets to
            ' 0, so column 30 equals column 17 here.
            fg_K.Item(zeile, 30) = fg_K.Item(zeile, 17) + fg_K.Item(zeile, 26)
            fg_K.Item(zeile, 31) = 0
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                fg_K.Item(zeile, 32) = 0
            Else
                fg_K.Item(zeile, 32) = fg_K.Item(zeile - 1, 32)
            End If
            fg_K.Item(zeile, 33) = fg_K.Item(zeile, 8)
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                fg_K.Item(zeile, 34) = fg_K.Item(zeile, 8)
            Else
                fg_K.Item(zeile, 34) = fg_K.Item(zeile - 1, 34) + fg_K.Item(zeile, 8)
            End If
            fg_K.Item(zeile, 35) = fg_K.Item(zeile, 13) - fg_K.Item(zeile, 8)
            fg_K.Item(zeile, 36) = fg_K.Item(zeile - 1, 36)
            ' On a year change, column 38 records the previous row's column 35 as the starting
            ' value for the new year.
            If Year(CDate(fg_K.Item(zeile, 1))) <> Year(CDate(fg_K.Item(zeile - 1, 1))) Then 'Neues jahr?
                fg_K.Item(zeile, 38) = fg_K.Item(zeile - 1, 35)
            Else
                fg_K.Item(zeile, 38) = fg_K.Item(zeile - 1, 38)
            End If
            ' Unlike column 34, column 39 is never reset at a year change; it keeps decreasing by
            ' column 8.
            fg_K.Item(zeile, 39) = fg_K.Item(zeile - 1, 39) - fg_K.Item(zeile, 8)
        Catch ex As Exception
            ' Columns assigned before the error keep their new values; the rest keep whatever they
            ' held before.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Module
