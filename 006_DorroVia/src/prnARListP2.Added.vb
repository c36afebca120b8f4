Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form

    ''' <summary>The query of the receivables listing into sb. Per customer (rbC04): the sales (TBB009, 090: receivable C37, received C38)
    ''' and the returns to refund (TBB009R, 09R: re1 owed C37, re2 refunded C38, re3 left); per supplier (rbC02) the purchase returns
    ''' it owes back (TBB016, 016: C11, received C12). Period, store, code and keyword as chosen; datei 0 takes the usual terms (PuC746).</summary>
    Private Sub get_TSQL(ByRef rErr As String, ByVal sb As System.Text.StringBuilder, Optional ByVal bolAll As Boolean = True)
        rErr = ""
        Dim part = Function(kind As String, tb As String, who As String, names As String, amt As String, got As String, bolRefund As Boolean, wh As String, ps As String, phones As String)
                       Dim v() As String = {amt, got, amt & "-" & got}
                       Dim s As String = "select " & SqlInsert(kind) & " as classType," & SqlInsert(kind) & " as ARType,a.A01 as classNumber,a.C01,a.A01 as C02," & who & " as C04,b.C02 as C04N," &
                           If(bolRefund, "0", v(0)) & " as C37," & If(bolRefund, "0", v(1)) & " as C38," & If(bolRefund, "0", v(2)) & " as Balance," &
                           If(bolRefund, v(0), "0") & " as re1," & If(bolRefund, v(1), "0") & " as re2," & If(bolRefund, v(2), "0") & " as re3," &
                           phones & ",a." & ps & " as ps,0 as datei from " & tb & " a left join " & names & " b on " & who & "=b.A01" &
                           " where a.C01 between " & SqlInsert(TxtDay1.Text) & " and " & SqlInsert(TxtDay2.Text)
                       If ComboWarehouse.SelectedValue & "" <> "" Then s &= " and a." & wh & "=" & SqlInsert(ComboWarehouse.SelectedValue & "")
                       Dim code As String = If(rbC02.Checked, txtC02.Text, txtC04.Text).Trim
                       If code <> "" Then s &= " and " & who & "=" & SqlInsert(code)
                       If txtKW.Text.Trim <> "" Then s &= " and " & Ft_Like_OR3("a.A01", "b.C02", "a." & ps, txtKW.Text)
                       Return s
                   End Function
        Dim cus As String = "b.C07 as cellphone,b.C08 as cellphone1,b.C09 as cellphone2"
        sb.Clear()
        If rbC02.Checked Then
            sb.AppendLine(part(my_進貨退回, "TBB016", "a.C02", "TBA006", "a.C11", "a.C12", False, "C13", "C08", "b.C05 as cellphone,b.C06 as cellphone1,b.C07 as cellphone2"))
        Else
            sb.AppendLine(part(my_銷售, "TBB009", "a.C04", "TBA037", "a.C37", "a.C38", False, "C43", "C24", cus))
            sb.AppendLine("union all " & part(my_銷退, "TBB009R", "a.C04", "TBA037", "a.C37", "a.C38", True, "C43", "C03", cus))
        End If
    End Sub
End Class
