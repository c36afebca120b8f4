''' <summary>The note (C09) of a goods receipt (TBB014), edited and saved with the time (C27) and user (C29) that the receipt's last-change line shows.</summary>
Public Class frmMessage
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>True with the note saved and returned in a2; a1 is the receipt, a3 the kind of document (2 the receipt).</summary>
    Public Function gHelp(ByVal a1 As String, ByRef a2 As String, ByVal a3 As String) As Boolean
        Return EditNotes(a1, a2, "TBB014", {"C09"}, "C27", "C29")
    End Function

    ''' <summary>The 備註 link of the stock documents, as the receipts' note link: the note in box, changed in this screen, saved at once to
    ''' column col of document no in table (and of site when given), the list's current row (rs) following.</summary>
    Friend Shared Sub EditDocumentNote(ByVal owner As Form, ByVal box As TextBox, ByVal rs As BindingSource, ByVal table As String, ByVal col As String, ByVal no As String, Optional ByVal site As String = Nothing)
        Dim note As String = box.Text
        Dim f As New frmMessage With {.Owner = owner}
        If f.gHelp(no, note, table) Then
            If site Is Nothing Then
                SqlExecP(AdoConn1, "update " & table & " set " & col & "=? where A01=?", note, no.Trim)
            Else
                SqlExecP(AdoConn1, "update " & table & " set " & col & "=? where A01=? and A02=?", note, no.Trim, site)
            End If
            box.Text = note
            If rs.Current IsNot Nothing Then CType(rs.Current, DataRowView)(col) = note
        End If
        f.Dispose()
    End Sub
End Class
