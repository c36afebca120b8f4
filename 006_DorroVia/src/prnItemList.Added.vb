Partial Public Class prnItemList
    Inherits System.Windows.Forms.Form
    ''' <summary>The user's rights on the stock movement report (1033) and the turnover analysis (1066).</summary>
    Private Sub sub_功能權限()
        Dim a, e, d As Boolean
        EZ_POWER("1033", a, e, d, le_1033_Exe, , , , , False)
        EZ_POWER("1066", a, e, d, le_1066_Exe, , , , , False)
    End Sub

    ''' <summary>False with the reason when no warehouse is chosen or the item is not a known item.</summary>
    Private Function pri_ck_商品權限(ByRef resText As String) As Boolean
        resText = ""
        If ComboWarehouse.SelectedValue Is Nothing Then resText = fw("請選擇據點") : Return False
        If SqlValueP(AdoConn1, "select A01 from TBA011 where A01=?", TxtItem.Text.Trim) = "" Then resText = fw("無此商品【") & TxtItem.Text.Trim & "】" : Return False
        Return True
    End Function


    ''' <summary>The item's name (TL), prices and barcode from TBA011: sale price C09, staff price C06, last purchase price C05,
    ''' and its average cost C34 to users who may see costs (PuUC06); remarks C38/C39.</summary>
    Private Sub setItemCost(ByVal strItem As String)
        Dim tb As DataTable = SqlP_Table(AdoConn1, "select C01,C04,C05,C06,C09,C30,C34,C38,C39 from TBA011 where A01=?", strItem.Trim)
        If tb.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = tb.Rows(0)
        TL.Text = r("C01") & ""
        LabelC09.Text = fw("售價 : ") & FormatRound(r("C09") & "", False, False)
        LabelC06.Text = fw("員工價 : ") & FormatRound(r("C06") & "", False, False)
        LabelC04.Text = fw("進價 : ") & FormatRound(r("C05") & "", False, False)
        LabelCOST.Text = If(PuUC06 = "Y", fw("平均成本 : ") & FormatRound(r("C34") & "", False, False), "")
        TxtC30.Text = Trim(r("C30") & "")
        Labelps1.Text = Trim(r("C38") & "") : Labelps2.Text = Trim(r("C39") & "")
    End Sub

    ''' <summary>The purchase price of the item at each supplier (TBA006Item) put into Excel.</summary>
    Private Sub subPrn廠商進價()
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select a.A01 as 廠商代碼,b.C02 as 廠商名稱,a.C01 as 進價 from TBA006Item a left join TBA006 b on a.A01=b.A01 where a.A02=? order by a.A01", TxtItem.Text.Trim)
        If dt.Rows.Count = 0 Then MsgBox_fw(fw("無廠商進價資料")) : Exit Sub
        pub_DtToExcel(dt, fw("《 廠商進價 》") & " " & TxtItem.Text.Trim & " " & TL.Text)
    End Sub
End Class
