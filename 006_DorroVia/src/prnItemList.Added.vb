Partial Public Class prnItemList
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
End Class
