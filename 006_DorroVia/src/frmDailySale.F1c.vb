Partial Public Class frmDailySale
    ''' <summary>
    ''' True when the totals shown still agree with the lines and the money accounts as SamMoney (pub_SamMoney) sets them:
    ''' items (C10), services (C11), those paid by ticket (C14), the total (C15) and the amount due (C13).
    ''' </summary>
    Private Function CKB() As Boolean
        Dim live = Function(dt As DataTable) dt.AsEnumerable().Where(Function(r) r.RowState <> DataRowState.Deleted)
        Dim v = Function(t As TextBox) CDBL_X(t.Text)
        Dim same = Function(x As Double, t As TextBox) CDBL_X(FormatRound(RoundS(x, intRound), False, False)) = v(t)
        Dim items As Double = live(mydt3).Sum(Function(r) CDBL_X(r("C04")))
        Dim svc As Double = live(mydt2).Sum(Function(r) CDBL_X(r("C03")))
        Dim ded As Double = If(mydt2.Columns.Contains("C17"), live(mydt2).Where(Function(r) Trim(r("C17") & "") <> "").Sum(Function(r) CDBL_X(r("C03"))), 0)
        Dim due As Double = v(TxtC26) + v(TxtC15) + If(PuC21 = "A", 0, v(Txttax2)) - v(TxtC12) - v(TxtC25) - v(TxtC14)
        If v(Txttax1) + v(Txttax2) + v(TxtC26) = 0 Then due = 0
        Return same(items, TxtC10) AndAlso same(svc, TxtC11) AndAlso same(ded, TxtC14) AndAlso
            same(v(TxtC10) + v(TxtC11) + v(TxtC35) + v(TxtC36), TxtC15) AndAlso CDBL_X(FormatRound(due, False, False)) = v(TxtC13)
    End Function
End Class
