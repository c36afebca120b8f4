Partial Public Class frmQuotationFlag2
    ''' <summary>Drops the line breaks a split line may still carry (Access keeps a lone vbLf), so it is stored as one line.</summary>
    Private Sub fun_access_vbLf(ByRef s As String)
        s = s.Replace(vbCr, "").Replace(vbLf, "")
    End Sub
End Class
