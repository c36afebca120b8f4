''' <summary>
''' Public Int16 fields give fixed positions 0 to 19, in declaration order, for a layout of
''' received-item columns, so callers can address a column by field instead of by number.
''' </summary>
Public Class classItemReceived

    Public ColDel As Int16 = 0
    Public ColImage As Int16 = 1
    Public ColC01 As Int16 = 2
    Public ColC01Name As Int16 = 3
    Public ColC02 As Int16 = 4
    Public ColC03 As Int16 = 5
    Public ColC04 As Int16 = 6
    Public ColUnit As Int16 = 7

    Public ColC05 As Int16 = 8
    Public ColC06 As Int16 = 9
    Public ColC07 As Int16 = 10
    Public ColC08 As Int16 = 11
    Public ColC09 As Int16 = 12
    Public ColC10 As Int16 = 13
    Public ColAmt As Int16 = 14
    Public ColQty As Int16 = 15
    Public Colop1 As Int16 = 16
    Public ColFlag As Int16 = 17

    Public ColA03 As Int16 = 18
    Public ColC12 As Int16 = 19
End Class
