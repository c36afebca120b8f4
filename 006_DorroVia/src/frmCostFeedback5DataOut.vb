''' <summary>
''' 匯出 of 多元折扣 (frmCostFeedback5): the promotions of the screen's kind (TBA160.C14: "" by quantity when PuC957 is B, else F by
''' amount, as frmCostFeedback5 chooses it), in force or all with 含失效, one line a promotion item (TBA164), as an Excel sheet.
''' </summary>
Public Class frmCostFeedback5DataOut
    Private Sub frmCostFeedback5DataOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            Dim dt As DataTable = SqlP_Table(AdoConn1, "select a.A01 as 代碼,a.C01 as 名稱,a.C02 as 起日,a.C03 as 迄日,a.C11 as 失效,b.C01 as 類別代號,b.C02 as 項目代號,b.C03 as 組數 " &
                                             "from TBA160 a left join TBA164 b on a.A01=b.A01 where a.C14=? and (?='Y' or a.C11 is null or a.C11<>'Y') order by a.A01,b.C01,b.C02",
                                             If(PuC957 = "B", "", "F"), If(CheckC11.Checked, "Y", "N"))
            If dt.Rows.Count = 0 Then MsgBox_fw(fw("查無資料"), MsgBoxStyle.OkOnly, "") : Return
            pub_DtToExcel(dt, fw("《 多元折扣 》"))
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub
End Class
