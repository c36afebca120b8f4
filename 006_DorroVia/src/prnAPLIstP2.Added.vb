Partial Public Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    ''' <summary>The query of the payables listing into sb: per supplier (rbC02) the receipts (TBB014, classType 014: owed C16, paid C17,
    ''' supplier number C15, invoice C23) and, with CheckBox1, the purchase returns (TBB016, 016, as negative amounts); per customer
    ''' (rbC04) the sales returns to refund (TBB009R, 09R: C37, refunded C38). Period, store, code, keyword and zero balances as chosen.</summary>
    Private Sub get_TSQL(ByRef rErr As String, ByVal sb As System.Text.StringBuilder)
        rErr = ""
        Dim part = Function(kind As String, tb As String, who As String, owed As String, paid As String, wh As String, ps As String, supNo As String, inv As String, names As String, phone As String)
                       Dim s As String = "select " & SqlInsert(kind) & " as classType,a.A01 as classNumber,a.C01," & who & " as C02,'['+rtrim(" & who & ")+']'+b.C02 as C02N," & owed & " as C16," & paid & " as C17," &
                           owed & "-" & paid & " as Balance,b." & phone & " as cellphone,a." & ps & " as ps," & supNo & " as 廠商單號," & inv & " as 廠商發票 from " & tb & " a left join " & names & " b on " & who & "=b.A01" &
                           " where a.C01 between " & SqlInsert(TxtDay1.Text) & " and " & SqlInsert(TxtDay2.Text)
                       If ComboWarehouse.SelectedValue & "" <> "" Then s &= " and a." & wh & "=" & SqlInsert(ComboWarehouse.SelectedValue & "")
                       Dim code As String = If(rbC04.Checked, txtC04.Text, txtC02.Text).Trim
                       If code <> "" Then s &= " and " & who & "=" & SqlInsert(code)
                       If txtKW.Text.Trim <> "" Then s &= " and " & Ft_Like_OR3("a.A01", "b.C02", "a." & ps, txtKW.Text)
                       If Not cKprn0.Checked Then s &= " and " & owed & "-" & paid & "<>0"
                       Return s
                   End Function
        sb.Clear()
        If rbC04.Checked Then
            sb.AppendLine(part(my_銷售退回, "TBB009R", "a.C04", "a.C37", "a.C38", "C43", "C03", "''", "''", "TBA037", "C07"))
        Else
            sb.AppendLine(part(my_進貨, "TBB014", "a.C02", "a.C16", "a.C17", "C18", "C09", "a.C15", "a.C23", "TBA006", "C05"))
            If CheckBox1.Checked Then sb.AppendLine("union all " & part(my_進貨退回, "TBB016", "a.C02", "-a.C11", "-a.C12", "C13", "C08", "''", "''", "TBA006", "C05"))
        End If
    End Sub
End Class
