''' <summary>
''' Page choices handed to FlexPdfCreator.Save (0 portrait, any other value landscape).
''' </summary>
Public Enum Choice
    Portrait = 0
    Landscape = 1
End Enum

''' <summary>
''' Save target of FlexPdfCreator.Save: a file, written landscape like the grids that pass it.
''' </summary>
Public Enum DestinationType
    File = 1
End Enum
