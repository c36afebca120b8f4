Partial Public Class frmReturnSale
    ''' <summary>True when the totals shown still agree with the lines and the money accounts, as SamMoney sets them: the
    ''' items (C10) and those paid by ticket (C14) with the lines, and the amount due (C13) with the total less cash and stored value.</summary>
    Private Function CKB() As Boolean
        Dim amt As Double = 0, ticket As Double = 0
        For Each r As DataRow In mydt3.Rows
            If r.RowState = DataRowState.Deleted Then Continue For
            amt += CDBL_X(r("C04"))
            If Trim(r("C10") & "") <> "" Then ticket += CDBL_X(r("C04"))
        Next
        Dim due As Double = CDBL_X(TxtC26.Text) + CDBL_X(TxtC15.Text) - CDBL_X(TxtC12.Text) - CDBL_X(TxtC25.Text) - CDBL_X(TxtC14.Text)
        If PuC21 <> "A" Then due += CDBL_X(Txttax2.Text)
        Dim same As Func(Of Double, TextBox, Boolean) = Function(v, t) CDBL_X(FormatRound(v)) = CDBL_X(t.Text)
        Return same(amt, TxtC10) AndAlso same(ticket, TxtC14) AndAlso same(due, TxtC13)
    End Function
End Class
