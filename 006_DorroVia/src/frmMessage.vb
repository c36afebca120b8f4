''' <summary>The note of a document, edited and saved to the table its caller's screen loads it from, with that table's last-change time and user.</summary>
Public Class frmMessage
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>True with the note saved and returned in a2; a1 is the document, a3 its kind: 2 the goods receipt, 6 the sale, 4 the order
    ''' or quotation of the owner's screen.</summary>
    Public Function gHelp(ByVal a1 As String, ByRef a2 As String, ByVal a3 As String) As Boolean
        Dim t() As String = NoteColumns(a3, Owner)
        Return EditNotes(a1, a2, t(0), {t(1)}, t(2), t(3))
    End Function

    ''' <summary>Table, note column, last-change time and user columns of a gHelp caller's document: kind 2 the goods receipt (TBB014), 6 the
    ''' sale (TBB009), 4 the document of the owner's screen (the quotation or order TBB009L, or the table the owner's type names;
    ''' the other expense TBB167 keeps its last change in C14/C16).</summary>
    Friend Shared Function NoteColumns(ByVal kind As String, ByVal owner As Form) As String()
        If kind = "2" Then Return {"TBB014", "C09", "C27", "C29"}
        If kind = "6" Then Return {"TBB009", "C03", "C57", "C59"}
        If TypeOf owner Is frmPayment Then Return {"TBB167", "C03", "C14", "C16"}
        Dim tables As New Dictionary(Of Type, String) From {{GetType(frmQuotationEn), "TBB009Q"}, {GetType(frmLease), "TBB184"}, {GetType(frmRepair), "TBB179"}, {GetType(frmCustOrderDelete), "TBB009L_D"}}
        Return {If(owner IsNot Nothing AndAlso tables.ContainsKey(owner.GetType), tables(owner.GetType), "TBB009L"), "C03", "C82", "C84"}
    End Function

    ''' <summary>The 備註 link of the stock documents, as the receipts' note link: the note in box, changed in this screen, saved at once to
    ''' column col of document no in table (and of site when given), the list's current row (rs) following.</summary>
    Friend Shared Sub EditDocumentNote(ByVal owner As Form, ByVal box As TextBox, ByVal rs As BindingSource, ByVal table As String, ByVal col As String, ByVal no As String, Optional ByVal site As String = Nothing)
        Dim note As String = box.Text
        Dim f As New frmMessage With {.Owner = owner}
        If f.EditNotes(no, note, "", {col}, "", "") Then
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
