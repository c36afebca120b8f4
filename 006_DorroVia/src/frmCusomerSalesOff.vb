''' <summary>
''' 折扣管理: the customer discounts (TBA011Pr) of the customer kind picked, over item categories, items, service categories
''' and services, named from TBA013, TBA011, TBA014 and TBA015. 值 and 折扣類型 (A 折數, B 特價) can be edited and saved, ticked
''' rows deleted; 新增 adds one (frmCusomerSalesOffAdd).
''' </summary>
Public Class frmCusomerSalesOff
    Dim mydt As New DataTable
    Private Sub frmCusomerSalesOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Try
            ComboLists(ComboA01, "select A01 as cNo,C01 as cText from TBA011PrTy order by A01")
            ShowGrid()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    ''' <summary>
    ''' Builds four selects, one per scope A to D, joined by union all. Each left-joins TBA011Pr to
    ''' its name table on the code (TBA015 named from C03, the others from C01), so a discount whose
    ''' code has no name row still shows, with a blank name.
    ''' </summary>
    Private Sub ShowGrid()
        Dim sql As String = ""
        For Each s As String() In {New String() {"A", "商品類別", "TBA013", "C01"}, New String() {"B", "商品", "TBA011", "C01"},
                                   New String() {"C", "服務類別", "TBA014", "C01"}, New String() {"D", "服務", "TBA015", "C03"}}
            sql &= If(sql = "", "", " union all ") & "select 0 as CK,a.A01 as 身份代碼,'" & fw(s(1)) & "' as 折扣範圍,RTRIM(a.A02) as 代碼,b." & s(3) & " as 名稱,a.C03 as 折扣類型,a.C01 as 值,a.A03" &
                   " from TBA011Pr a left join " & s(2) & " b on a.A02=b.A01 where a.A01=? and a.A03='" & s(0) & "'"
        Next
        Dim kind As String = Trim(ComboA01.SelectedValue & "")
        ' Each select has its own ?, so the kind is passed four times. "order by 8,4" sorts by the
        ' eighth column, the scope A03, then by the code.
        mydt = SqlP_Table(AdoConn1, sql & " order by 8,4", kind, kind, kind, kind)
        DataGridView1.DataSource = mydt
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.ReadOnly = Not {"CK", "折扣類型", "值"}.Contains(c.Name)
        Next
        DataGridView1.Columns("A03").Visible = False
    End Sub

    Private Sub ComboA01_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA01.SelectionChangeCommitted
        ShowGrid()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim f As New frmCusomerSalesOffAdd
        f.Owner = Me
        f.ShowDialog()
        ShowGrid()
    End Sub

    ''' <summary>存檔 writes each edited row's type and value; 刪除勾選 deletes the ticked rows.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click, cmdDelete.Click
        DataGridView1.EndEdit()
        Try
            ' With cmdDelete, only ticked rows (CK 1) are deleted; with cmdUpdate, only changed
            ' rows are updated. An invalid value stops the loop at that row after the rows before
            ' it were written, and ShowGrid then reloads the grid.
            For Each r As DataRow In mydt.Rows
                Dim keys() As Object = {Trim(r("身份代碼") & ""), Trim(r("代碼") & ""), Trim(r("A03") & "")}
                If sender Is cmdDelete Then
                    If CDBL_X(r("CK")) = 1 Then SqlP_Exec(AdoConn1, "delete from TBA011Pr where A01=? and A02=? and A03=?", keys)
                ElseIf r.RowState = DataRowState.Modified Then
                    Dim msg As String = ChackFun.ChackNumeric(r("值") & "", fw("折數/特價"), 12, True)
                    If msg.Trim <> "" Then MsgBox_fw(keys(1) & " " & msg) : Exit For
                    SqlP_Exec(AdoConn1, "update TBA011Pr set C01=?,C03=? where A01=? and A02=? and A03=?", CDBL_X(r("值")), Trim(r("折扣類型") & ""), keys(0), keys(1), keys(2))
                End If
            Next
            ShowGrid()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub
End Class
