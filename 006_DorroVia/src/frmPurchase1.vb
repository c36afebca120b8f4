''' <summary>
''' 請購單 (the general-affairs purchase request): the requests (TBB165: A01 number, C01 date, C02 supplier, C03 說明, C04
''' warehouse, C08 requester) of the last months at the warehouse, as fun_FormSQL_formLoad lists them, each with its lines
''' (TBB166: A02 line, C01 品名, C02 規格, C03 數量, C04 單價, C05 金額, under those titles as frmPurchasePrn1 prints them); a request is added,
''' changed and deleted here.
''' </summary>
Public Class frmPurchase1
    Private mydt1 As New DataTable, mydt2 As New DataTable, pos As Integer = -1

    Private Sub frmPurchase1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("請購單")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            ComboLists(ComboC04, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC04.SelectedValue = PuWarehouse
            pri_List("")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    ''' <summary>Loads the requests and shows the one numbered no (else the last).</summary>
    Private Sub pri_List(ByVal no As String)
        mydt1 = New DataTable
        AdoConn1.objCmd.Parameters.Clear()
        AdoConn1.objCmd.CommandText = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt1)
        pos = mydt1.Rows.Count - 1
        For i As Integer = 0 To mydt1.Rows.Count - 1
            If Trim(mydt1.Rows(i)("A01") & "") = no Then pos = i
        Next
        pri_Show()
    End Sub

    ''' <summary>The request at pos in the boxes, its lines in the grid (a blank one when there is none).</summary>
    Private Sub pri_Show()
        Dim r As DataRow = If(pos >= 0 AndAlso pos < mydt1.Rows.Count, mydt1.Rows(pos), Nothing)
        For Each t As TextBox In {TxtA01, TxtC01, TxtC02, TxtC03, TxtC08}
            t.Text = If(r Is Nothing, "", Trim(r(t.Name.Substring(3)) & ""))
        Next
        If r IsNot Nothing Then ComboC04.SelectedValue = Trim(r("C04") & "")
        If r Is Nothing Then TxtC01.Text = CDays()
        mydt2 = SqlTableP(AdoConn1, "select C01,C02,C03,C04,C05 from TBB166 where A01=? order by A02", TxtA01.Text)
        For Each c As DataColumn In mydt2.Columns : c.ReadOnly = False : Next
        DataGridView1.DataSource = mydt2
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.HeaderText = fw({"品名", "規格", "數量", "單價", "金額"}(c.Index))
        Next
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        pos = -1 : pri_Show()
        TxtC08.Text = PubLoginID
        TxtC01.Focus()
    End Sub

    ''' <summary>The line's 小計 follows its price and quantity.</summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If e.RowIndex < 0 OrElse e.RowIndex >= mydt2.Rows.Count Then Exit Sub
        Dim r As DataRow = mydt2.Rows(e.RowIndex)
        r("C05") = RoundS(CDBL_X(r("C03")) * CDBL_X(r("C04")), intRound)
    End Sub

    ''' <summary>存檔: a new request gets the next number of its date; the header and all its lines are written in one transaction.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DataGridView1.EndEdit()
        If Not IsDate(TxtC01.Text) Then MsgBox_fw("日期錯誤", MsgBoxStyle.OkOnly, "") : Exit Sub
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            If TxtA01.Text.Trim = "" Then
                TxtA01.Text = NumberMY(AdoConn1, "TBB165", "A01", TxtC01.Text)
                SqlExecP(AdoConn1, "insert into TBB165 (A01,C01,C02,C03,C04,C05,C08,C10,C16,C17) values (?,?,?,?,?,'A',?,'',?,?)",
                         TxtA01.Text, TxtC01.Text, TxtC02.Text.Trim, TxtC03.Text, ComboC04.SelectedValue & "", TxtC08.Text.Trim, dayHms(), dayHms())
            Else
                SqlExecP(AdoConn1, "update TBB165 set C01=?,C02=?,C03=?,C04=?,C08=?,C17=? where A01=?",
                         TxtC01.Text, TxtC02.Text.Trim, TxtC03.Text, ComboC04.SelectedValue & "", TxtC08.Text.Trim, dayHms(), TxtA01.Text)
                SqlExecP(AdoConn1, "delete from TBB166 where A01=?", TxtA01.Text)
            End If
            Dim seq As Integer = 0
            For Each r As DataRow In mydt2.Rows
                If r.RowState = DataRowState.Deleted OrElse (Trim(r("C01") & "") = "" AndAlso Trim(r("C02") & "") = "") Then Continue For
                seq += 1
                SqlExecP(AdoConn1, "insert into TBB166 (A01,A02,C01,C02,C03,C04,C05) values (?,?,?,?,?,?,?)", TxtA01.Text, seq, Trim(r("C01") & ""), Trim(r("C02") & ""),
                         CDBL_X(r("C03")), CDBL_X(r("C04")), RoundS(CDBL_X(r("C03")) * CDBL_X(r("C04")), intRound))
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            If TxtA01.Text <> "" AndAlso mydt1.Select("A01=" & SqlInsert(TxtA01.Text, False)).Length = 0 Then TxtA01.Text = ""
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End Try
        pri_List(TxtA01.Text)
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If TxtA01.Text.Trim = "" OrElse MsgBox_fw("確定要刪除?", MsgBoxStyle.YesNo, "") <> vbYes Then Exit Sub
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            SqlExecP(AdoConn1, "delete from TBB166 where A01=?", TxtA01.Text)
            SqlExecP(AdoConn1, "delete from TBB165 where A01=?", TxtA01.Text)
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End Try
        pri_List("")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click, cmdNext.Click
        pos = Math.Max(0, Math.Min(mydt1.Rows.Count - 1, pos + If(sender Is cmdNext, 1, -1)))
        pri_Show()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
