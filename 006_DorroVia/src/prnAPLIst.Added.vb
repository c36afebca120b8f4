Partial Public Class prnAPLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the payables listing modally for one supplier and date range, as prnAPLIstP2.gHelp does.
    ''' </summary>
    Public Function gHelp(ByVal by廠商ID As String, ByVal by廠商名稱 As String, ByVal bysDate As String, ByVal byeDate As String) As Boolean
        my廠商ID = by廠商ID
        my廠商名稱 = by廠商名稱
        mysDate = bysDate
        myeDate = byeDate
        Me.ShowDialog()
        Return True
    End Function


    ''' <summary>The empty working table of the payables summary (prnAPlist_220813_total), one row a supplier or customer.</summary>
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        Exec_Sql(DB, "Drop table " & Ft_TableTemp("prnAPlist_220813_total"), 0, False, "")
        Exec_Sql(DB, "create table " & Ft_TableTemp("prnAPlist_220813_total") & " (廠商編號 varchar(20),廠商名稱 varchar(100),前期未付帳款 float,應付帳款 float,已付帳款 float,未付帳款 float,cellphone varchar(100))", 0, False, "")
    End Sub

    ''' <summary>Fills the payables summary: per supplier the receipts (TBB014: owed C16, paid C17, store C18), or per customer the sales
    ''' returns (TBB009R: owed C37, refunded C38, store C43): unpaid before TxtDay1, owed, paid and unpaid in the period; rMsg on failure.</summary>
    Private Function prnsub3_TSQL(ByRef rMsg As String) As Boolean
        Try
            Dim sup As Boolean = Not rbC04.Checked
            Dim t As String = If(sup, "TBB014 a left join TBA006 b on a.C02=b.A01", "TBB009R a left join TBA037 b on a.C04=b.A01")
            Dim who As String = If(sup, "a.C02", "a.C04"), owed As String = If(sup, "a.C16", "a.C37"), paid As String = If(sup, "a.C17", "a.C38")
            Dim inP As String = "a.C01>=" & SqlInsert(TxtDay1.Text) & " and a.C01<=" & SqlInsert(TxtDay2.Text)
            Dim sql As String = "insert into " & Ft_TableTemp("prnAPlist_220813_total") & " select " & who & ",max(b.C02)," &
                "sum(" & Ft_IIF("a.C01<" & SqlInsert(TxtDay1.Text), owed & "-" & paid, "0") & "),sum(" & Ft_IIF(inP, owed, "0") & "),sum(" & Ft_IIF(inP, paid, "0") & ")," &
                "sum(" & Ft_IIF(inP, owed & "-" & paid, "0") & "),max(b.C05) from " & t & " where a.C01<=" & SqlInsert(TxtDay2.Text)
            Dim c As String = If(sup, txtC02.Text, txtC04.Text).Trim
            If c <> "" Then sql &= " and " & who & "=" & SqlInsert(c)
            If ComboWarehouse.SelectedValue & "" <> "" Then sql &= " and a." & If(sup, "C18", "C43") & "=" & SqlInsert(ComboWarehouse.SelectedValue & "")
            If txtKW.Text.Trim <> "" Then sql &= " and " & Ft_Like_OR2(who, "b.C02", txtKW.Text)
            Return Exec_Sql(AdoConn1, sql & " group by " & who, 0, False, rMsg)
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function
End Class
