Partial Public Class prnIncomeStatement
    Inherits System.Windows.Forms.Form

    ''' <summary>Lines per printed page: A 49 (the default), B 37, C 20.</summary>
    Private optLimit As String = "A"
End Class
