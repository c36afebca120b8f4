Partial Public Class frmItemWHALL
    ''' <summary>The rows of the tab as they were shown, to log what a save changes.</summary>
    Private O_TB As New DataTable

    ''' <summary>A copy of the rows of tab key of frm as they are now.</summary>
    Private Function OPEN_FORMLOG_TB(ByVal frm As Form, ByVal key As String, ByVal dt As DataTable) As DataTable
        Return dt.Copy
    End Function
    ''' <summary>s with only letters, digits and _ left, usable as a column name.</summary>
    Private Function CleanInput(ByVal s As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(s, "[^\w]", "")
    End Function
    ''' <summary>The master product of a size/colour variant: its name up to the first "-" or "_".</summary>
    Private Sub find_monther_pro(ByVal name As String, ByRef parent As String)
        Dim i As Integer = name.IndexOfAny({"-"c, "_"c})
        parent = If(i > 0, name.Substring(0, i), name).Trim
    End Sub

    ''' <summary>Saves a tab: "WH" the site prices and links (TBA011WH), "CUS" the ticked customer-type prices (sub_cus);
    ''' the item log gets the rows changed against oldTB.</summary>
    Private Sub update_form(ByVal kind As String, ByVal bolQuiet As Boolean, ByVal oldTB As DataTable)
        Dim dt As DataTable = If(kind = "WH", mydt2, mydt3), n As Integer = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            If i >= oldTB.Rows.Count OrElse Not dt.Rows(i).ItemArray.SequenceEqual(oldTB.Rows(i).ItemArray) Then n += 1
        Next
        If kind = "CUS" Then
            sub_cus(TxtA01.Text.Trim)
        Else
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                For Each r As DataRow In mydt2.Rows
                    If SqlExecP(AdoConn1, "update TBA011WH set C01=?,C05=? where A01=? and A02=?", CDBL_X(r("C01")), r("C05") & "", r("A01") & "", r("A02") & "") = 0 Then
                        SqlExecP(AdoConn1, "insert into TBA011WH (A01,A02,C01,C05) values (?,?,?,?)", r("A01") & "", r("A02") & "", CDBL_X(r("C01")), r("C05") & "")
                    End If
                Next
                If n > 0 Then funLog("H", TxtA01.Text.Trim, 0, 0, "E|" & TxtC01.Text.Trim & fw(" 據點售價") & n, "", "", "", "", Nothing, "")
                AdoConn1.objCmd.Transaction.Commit()
                If Not bolQuiet Then MsgBox_fw(fw("存檔完成"), MsgBoxStyle.OkOnly, "")
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                ShowMsg(Me, ex, Err, "", False)
            End Try
        End If
        O_TB = OPEN_FORMLOG_TB(Me, TabControl4.SelectedIndex.ToString, dt)
    End Sub

    ''' <summary>數量折扣: the tiers (TBA165) of the promotions (TBA160) that take this item (TBA164).</summary>
    Private Sub ShowGrid2()
        Dim s As String = "select a.A01 as G2D1,h.C01 as G2D2,a.C01 as G2數量,a.C03 as G2折扣依據,a.C02 as G2折扣類型,a.C04 as G2金額折數,a.C05 as G2贈品一代號,b.C01 as G2贈品一,a.C06 as G2數量1," &
            "a.C07 as G2贈品二代號,c.C01 as G2贈品二,a.C08 as G2數量2,a.C09 as G2贈品三代號,d.C01 as G2贈品三,a.C10 as G2數量3" &
            " from ((((TBA165 a left join TBA011 b on a.C05=b.A01) left join TBA011 c on a.C07=c.A01) left join TBA011 d on a.C09=d.A01) left join TBA160 h on a.A01=h.A01)" &
            " where a.A01 in (select A01 from TBA164 where C01='A' and C02=?) order by a.A01,a.C01"
        mydt5 = SqlTableP(AdoConn1, s, TxtA01.Text.Trim)
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.DataSource = mydt5
    End Sub
    ''' <summary>相關提貨券: the voucher plans (TBA153/TBA151) that give this item.</summary>
    Private Sub ShowGridT()
        DataGridViewT.AutoGenerateColumns = False
        DataGridViewT.DataSource = SqlTableP(AdoConn1, "select a.A01,h.C01 as Cardname,a.A03,c.C01 as A03Name,a.A02,b.C01 as A02Name,c.C02 as C01Amt,a.C01,a.C02,a.C03,rtrim(a.C04) as C04,d.C01 as C04Name" &
            " from ((((TBA153 a left join TBA015 b on a.A02=b.A01) left join TBA015 c on a.A03=c.A01) left join TBA011 d on a.C04=d.A01) left join TBA151 h on a.A01=h.A01) where a.C04=? order by a.A01",
            TxtA01.Text.Trim)
    End Sub
    ''' <summary>已流通提貨券: the customers' vouchers (TBB147) for this item, used up (ComboTrack) and expired (ComboTrack1) or not.</summary>
    Private Sub ShowGridT1()
        Dim w As String = ""
        Select Case ComboTrack.SelectedValue & ""
            Case "Y" : w &= " and a.C03<=0"
            Case "N" : w &= " and a.C03>0"
        End Select
        Select Case ComboTrack1.SelectedValue & ""
            Case "Y" : w &= " and a.C02<>'' and a.C02<?"
            Case "N" : w &= " and (a.C02='' or a.C02>=?)"
        End Select
        Dim v As New List(Of Object) From {TxtA01.Text.Trim}
        If w.Contains("?") Then v.Add(Cdays())
        DataGridViewT1.DataSource = SqlTableP(AdoConn1, "select a.A01 as 顧客代號,e.C01 as 顧客名稱,a.A02 as 方案,b.C02 as 名稱,a.C02 as 有效日期,a.C03 as 剩餘數量" &
            " from (TBB147 a left join TBA151 b on a.A02=b.A01) left join TBA037 e on a.A01=e.A01 where a.A03=?" & w & " order by a.A01", v.ToArray)
        fw_gridhand(DataGridViewT1)
    End Sub
    ''' <summary>組合商品: the bundles (TBA011GRIT) that hold this item, and the lines of the first one.</summary>
    Private Sub ShowgridC()
        mydt6 = SqlTableP(AdoConn1, "select distinct " & Ft_ImageCol() & " as G1Image,A01 from TBA011GRIT where C01=?", TxtA01.Text.Trim)
        DataGridViewC.AutoGenerateColumns = False
        DataGridViewC.DataSource = mydt6
        mydt7 = SqlTableP(AdoConn1, "select '" & fw("商品") & "' as 類型," & Ft_ImageCol() & " as G1Image,a.C01,b.C01 as C01Name,a.C02 from TBA011GRIT a inner join TBA011 b on a.C01=b.A01 where a.A01=?",
                          If(mydt6.Rows.Count > 0, mydt6.Rows(0)("A01") & "", ""))
        DataGridViewC1.DataSource = mydt7
    End Sub
    ''' <summary>售後追蹤: the follow-ups (TBB115Item) of the sales of this item between TxtDay1_7 and TxtDay2_7, followed up or not (ComboTrack7).</summary>
    Private Sub ShowGrid7()
        Dim w As String = ""
        Select Case ComboTrack7.SelectedValue & ""
            Case "Y" : w = " and a.C06='Y'"
            Case "N" : w = " and a.C06<>'Y'"
        End Select
        mydt_追蹤 = SqlTableP(AdoConn1, "select '' as G7Image,a.A01 as G7A01,a.C01,a.C12,a.C02,e.C01 as C02N,a.C05,a.C06,a.C07,a.C11,'1' as SC,a.A02 from TBB115Item a left join TBA037 e on a.C02=e.A01" &
            " where a.A01 in (select A01 from TBB011 where C01=?) and a.C01 between ? and ?" & w & " order by a.C05,a.A01", TxtA01.Text.Trim, TxtDay1_7.Text.Trim, TxtDay2_7.Text.Trim)
        DataGridView7.AutoGenerateColumns = False
        DataGridView7.DataSource = mydt_追蹤
    End Sub

    Private Sub ComboC703_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC703.SelectionChangeCommitted
        Panel1_4.Visible = ComboC703.SelectedValue & "" = "A"
    End Sub
    Private Sub ComboC777_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC777.SelectionChangeCommitted
        Panel1_5.Visible = ComboC777.SelectedValue & "" = "A"
    End Sub
End Class
