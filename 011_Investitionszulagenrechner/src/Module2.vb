''' <summary>
''' The globals of this program that the linked Module1 does not hold.
''' </summary>
Module Module2

    ''' <summary>The .IZR file of the current calculation ("" for a new one); shown in the title and the footers.</summary>
    Public dateiname As String = ""
    ''' <summary>A heading that, when set, names the export files instead of "Investitionsabzugsbetrag".</summary>
    Public Extra_Headline As String = ""

End Module
