Partial Public Class frmCusomerDel
    ''' <summary>"" when customer byA01 may be deleted, else why not: it still has sales (TBB009.C04).</summary>
    Private Function ChackDataDelete_C(ByVal byA01 As String, ByVal byName As String) As String
        If SqlP_Get(AdoConn1, "select top 1 A01 from TBB009 where C04=?", byA01) = "" Then Return ""
        Return fw("顧客已有銷售資料，不可刪除:") & byA01 & " " & byName
    End Function
End Class
