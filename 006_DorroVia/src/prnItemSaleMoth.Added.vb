Partial Public Class prnItemSaleMoth
    ''' <summary>The copies to print, as FormatData gives them.</summary>
    Private cPrnNum As String
    ''' <summary>Lines a printed page holds (also column 33 of the sheet and the buttons' height).</summary>
    Private Const nMaxLine As Integer = 32
End Class
