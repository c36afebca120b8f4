Partial Public Class frmMainAsToMS
    ''' <summary>The text after the last sep, e.g. the file name of a path; all of it when sep is absent.</summary>
    Private Function char_lastchar_right(ByVal str As String, ByVal sep As String) As String
        Return str.Substring(str.LastIndexOf(sep) + 1)
    End Function
End Class
