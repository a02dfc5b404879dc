' geba as in 004's Module1 ("nur dummy"): True shows the Impressum form instead of Impressum.chm.
Module Module_geba
    Public geba As Boolean = True
End Module
