''' <summary>
''' What the program works with, set by its main form.
''' </summary>
Public Module JK_Module1
    Public _Wspolpraca_Z_Optima As Boolean
    Public _Wspolpraca_Z_Subiekt As Boolean
    Public _Sprawdzac_Wersje As Boolean
End Module
