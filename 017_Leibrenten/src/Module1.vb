''' <summary>
''' The names of Module1 that only the annuity forms read; the rest of Module1 is linked from
''' 020_Richtsatztafeln.
''' </summary>
Partial Module Module1
    Public geba As Boolean = True
    ''' <summary>Number of built-in mortality tables at the top of every combo5 list.</summary>
    Public AnzahlFix_Tafeln As Integer = 16
    ''' <summary>The built-in table names, filled by each form's Load from its combo5.</summary>
    Public fixcombo As New ComboBox
    ''' <summary>The user mortality tables, one column per table (men rows 1..115, women 201..315), in the data folder.</summary>
    Public ReadOnly Property StTafel_path As String
        Get
            Return appdatapath & "\Sterbetafeln"
        End Get
    End Property
    ''' <summary>Effective-rate method read by the linked Module3 (015_Leasing) of the Rente forms.</summary>
    Public effzart
End Module
