Partial Public Class prnPOSset1
    ''' <summary>The name of a stored key code, e.g. 112 gives F1.</summary>
    Private Function key_word(ByVal code As Integer) As String
        Return CType(code, Keys).ToString
    End Function
End Class
