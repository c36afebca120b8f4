Partial Public Class frmCusomer
    ''' <summary>Shows the current customer (every TxtXnn/ComboXnn of column Xnn), and the list when bolGrid.</summary>
    Public Sub subShowData(Optional ByVal bolGrid As Boolean = True)
        pub_ShowRecord(Me, If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        If bolGrid Then ShowGrid()
    End Sub

    ''' <summary>bVal: browsing (moving and the add/edit/delete buttons); else editing (save/cancel only).</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal : cmdPrevious.Enabled = bVal : cmdNext.Enabled = bVal : cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal : cmdEdit.Visible = bVal : cmdDelete.Visible = bVal
        cmdCancel.Visible = Not bVal : cmdUpdate.Visible = Not bVal
        CSelect.Visible = WithSelect AndAlso bVal
        Cquest.Visible = bVal AndAlso WithQuest : cmdHelp.Visible = bVal : cmdClose.Visible = bVal
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        pub_ShowRecord(Me, Nothing)
        myDataFlag = 1
        UnLocks()
        SetButtons2(False)
        TxtC02.Focus()
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If myRS.Count <= 0 Then Exit Sub
        myDataFlag = 2
        UnLocks()
        SetButtons2(False)
        TxtC02.Focus()
    End Sub

    ''' <summary>The WHERE part of the customer query the screen was opened or searched with.</summary>
    Private Function SetWhereStr() As String
        Dim i As Integer = InStr_fw(mycnStr.ToLower(), " order")
        If i > 0 Then mycnStr = Strings.Left(mycnStr, i)
        i = InStr_fw(mycnStr.ToLower(), "where")
        Return If(i > 0, Mid(mycnStr, i), "")
    End Function

    ''' <summary>The changes to the name, phones and card numbers, for the log.</summary>
    Private Function get_EditFlag(ByRef refeditFlag As String) As Boolean
        refeditFlag = ""
        If myRS.Count = 0 Then Return True
        For Each t As TextBox In {TxtC02, TxtC08, TxtC09, TxtC01, TxtC36, TxtC37}
            Dim old As String = Trim(myRS.Current.Item(t.Name.Substring(3)) & "")
            If old <> t.Text.Trim Then refeditFlag &= String.Format(" {0}:{1}(原始:{2})", t.Name.Substring(3), t.Text.Trim, old)
        Next
        Return True
    End Function

    ''' <summary>Counts of the customer's sales (TBB009) and returns (TBB009R), the average days between two purchases and the days since the last one.</summary>
    Private Sub fun_ConsumptionAnalysis(ByRef DB As EZTSlogic.ClassDB, ByVal byCust As String, ByRef rSales As String, ByRef rReturns As String, ByRef rAvgDays As String, ByRef rLastDays As String, ByRef rFirst As String)
        Dim dt As DataTable = SqlP_Table(DB, "select count(*),min(C01),max(C01) from TBB009 where C04=?", byCust)
        rSales = CINT_X(dt.Rows(0)(0)).ToString
        rFirst = dt.Rows(0)(1) & ""
        rReturns = CINT_X(SqlP_Get(DB, "select count(*) from TBB009R where C04=?", byCust)).ToString
        rAvgDays = "0" : rLastDays = "0"
        If rFirst = "" Then Exit Sub
        Dim d1 As Date = Sql2Date(rFirst), d2 As Date = Sql2Date(dt.Rows(0)(2))
        If CInt(rSales) > 1 Then rAvgDays = Math.Round((d2 - d1).TotalDays / (CInt(rSales) - 1)).ToString
        rLastDays = (Date.Today - d2).TotalDays.ToString
    End Sub

    ''' <summary>消費習慣: the items (TBB011) and services (TBB010, 類別 "CODE") the customer bought in the period, the most often bought first.</summary>
    Private Sub ShowGrid3()
        Dim sql As String = "select b.C01 as 代號,c.C01 as 名稱,count(*) as 次數,sum(b.{0}) as 數量,sum(b.{1}) as 金額,max(a.C01) as 最近消費,'{2}' as 類別" &
            " from (TBB009 a inner join {3} b on a.A01=b.A01 and a.A02=b.A02) left join {4} c on b.C01=c.A01 where a.C04=? and a.C01 between ? and ? group by b.C01,c.C01"
        DataGridView3.DataSource = SqlP_Table(AdoConn1, String.Format(sql, "C02", "C04", "ITEM", "TBB011", "TBA011") & " union all " & String.Format(sql, "C22", "C03", "CODE", "TBB010", "TBA015") & " order by 3 desc",
            TxtA01.Text.Trim, TxtDay1.Text.Trim, TxtDay2.Text.Trim, TxtA01.Text.Trim, TxtDay1.Text.Trim, TxtDay2.Text.Trim)
        DataGridView3.Columns(6).Visible = False
        fw_gridhand(DataGridView3)
    End Sub

    ''' <summary>回數券餘額: the customer's prepaid tickets (TBB147) that still have uses left.</summary>
    Private Sub ShowGrid5()
        DataGridView5.DataSource = SqlP_Table(AdoConn1, "select a.A02 as 方案,b.C02 as 名稱,a.A03,a.C02 as 有效日期,a.C03 as 剩餘數量 from TBB147 a left join TBA151 b on a.A02=b.A01" &
            " where a.A01=? and a.C03<>0 order by a.C02", TxtA01.Text.Trim)
        DataGridView5.Columns("A03").HeaderText = "服務代號"
        fw_gridhand(DataGridView5)
    End Sub

    ''' <summary>商品銷/退明細: the item lines of the customer's sales (TBB011) and returns (TBB011R, quantity and amount negative) in the period, newest first.</summary>
    Private Sub ShowGrid6()
        Dim sql As String = "select a.A01 as 單號,a.C01 as 日期,b.C01 as 商品代號,c.C01 as 商品名稱,b.C03 as 單價,b.C02{0} as 數量,b.C04{0} as 金額" &
            " from ({1} a inner join {2} b on a.A01=b.A01 and a.A02=b.A02) left join TBA011 c on b.C01=c.A01 where a.C04=? and a.C01 between ? and ?"
        DataGridView6.DataSource = SqlP_Table(AdoConn1, String.Format(sql, "", "TBB009", "TBB011") & " union all " & String.Format(sql, "*-1", "TBB009R", "TBB011R") & " order by 2 desc,1",
            TxtA01.Text.Trim, TxtDay1.Text.Trim, TxtDay2.Text.Trim, TxtA01.Text.Trim, TxtDay1.Text.Trim, TxtDay2.Text.Trim)
        fw_gridhand(DataGridView6)
    End Sub

    ''' <summary>售後追蹤: the customer's follow-ups of sold items (SC 1, TBB115Item) and services (SC 2, TBB115Service).</summary>
    Private Sub ShowGrid7()
        Dim sql As String = "select '' as G7Image,A01 as G7A01,C01,C12,C02,'' as C02N,C05,C06,C07,C11,'{0}' as SC,A02 from {1} where C10=?"
        DataGridView7.AutoGenerateColumns = False
        DataGridView7.DataSource = SqlP_Table(AdoConn1, String.Format(sql, "1", "TBB115Item") & " union all " & String.Format(sql, "2", "TBB115Service") & " order by 7,2", TxtA01.Text.Trim, TxtA01.Text.Trim)
    End Sub

    ''' <summary>Asks the e-invoice provider (光貿) whether phone carrier code byCode exists, with the keys of store byWH (the shared ones when PuC109 is "B").</summary>
    Private Function fun_ckCode_EInv(ByVal byWH As String, ByVal byCode As String, ByVal byTxID As String, ByRef rErr As String) As Boolean
        Dim cCode As String = PuC393, cID As String = PuC394
        If PuC109 <> "B" Then
            Dim k As DataTable = SqlP_Table(AdoConn1, "select C393,C394 from TBA001WHM where A01=?", byWH)
            If k.Rows.Count > 0 Then cCode = Trim(k.Rows(0)(0) & "") : cID = Trim(k.Rows(0)(1) & "")
        End If
        Return New EZInvoice.amegoClass().fun_jsonbarcode(pub電子發票_Url_光貿, cCode, cID, byCode, rErr)
    End Function
End Class
