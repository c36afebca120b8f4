''' <summary>
''' 轉採購單: the lines of the open purchase requisitions (TBB022L/TBB023L, kind A, C06 1) with each item's supplier
''' (TBA006Item); the lines picked become purchase orders, one a supplier (fun_AD_PurMinSupp), and their requisitions are
''' marked converted (C06 2). A right click on a line opens its item (frmItem reads pubA01).
''' </summary>
Public Class frmPurchaseToPO
    Public pubA01 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>True with the new purchase orders' numbers in a1 as N'..',N'..'.</summary>
    Public Function gHelp(ByRef a1 As String) As Boolean
        lReturn = False
        ShowRows(SqlTableP(AdoConn1, "select h.A01 as 請購單號,h.C01 as 請購日期,h.C09 as 倉庫,a.A03 as 序,a.C01 as 商品代碼,b.C01 as 商品名稱,a.C03 as 數量,a.C04 as 單價," &
            Ft_IIF_Isnull("(select min(x.A01) from TBA006Item x where x.A02=a.C01)", "''") & " as 廠商 from (TBB023L a inner join TBB022L h on a.A01=h.A01 and a.A02=h.A02)" &
            " left join TBA011 b on a.C01=b.A01 where h.A02='A' and h.C06='1' order by h.A01,a.A03"))
        ShowDialog()
        If Not lReturn Then Return False
        Dim msg As String = "", nos As String = ""
        Dim dt As DataTable = pri_PickedLines(msg)
        If msg = "" Then
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                If Not fun_AD_PurMinSupp(AdoConn1, PubLoginID, CDays(), Trim(Picked()(0)("倉庫") & ""), dt, "【請購轉採購】", nos, msg) Then Throw New Exception(msg)
                For Each no As String In Picked().Select(Function(r) Trim(r("請購單號") & "")).Distinct
                    SqlExecP(AdoConn1, "update TBB022L set C06='2' where A01=? and A02='A'", no)
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                msg = ex.Message
            End Try
        End If
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Return False
        a1 = nos
        Return True
    End Function

    ''' <summary>The lines picked as fun_AD_PurMinSupp takes them (A01 item, C01 quantity, C02 supplier, C03 price); msg names an item without a supplier.</summary>
    Private Function pri_PickedLines(ByRef msg As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("A01", GetType(String)) : dt.Columns.Add("C01", GetType(Double))
        dt.Columns.Add("C02", GetType(String)) : dt.Columns.Add("C03", GetType(Double))
        For Each r As DataRow In Picked()
            If Trim(r("廠商") & "") = "" Then msg = fw("商品:") & r("商品代碼") & vbCrLf2 & fw(" 未輸入進貨廠商，無法轉採購單。") : Exit For
            dt.Rows.Add(Trim(r("商品代碼") & ""), CDBL_X(r("數量")), Trim(r("廠商") & ""), CDBL_X(r("單價")))
        Next
        Return dt
    End Function

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If e.Button <> MouseButtons.Right OrElse e.RowIndex < 0 Then Exit Sub
        pubA01 = Trim(DataGridView1("商品代碼", e.RowIndex).Value & "")
        If pubA01 = "" Then Exit Sub
        Dim f As New frmItem With {.Owner = Me}
        f.ShowDialog()
    End Sub
End Class
