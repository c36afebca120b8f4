Partial Public Class frmTransferMaster
    Inherits System.Windows.Forms.Form

    Private Function pri_組合商品_批號_有效日_TM(ByVal lots As DataTable, ByVal item As String, ByVal parent As String, ByRef sno As Integer, ByVal qty As Double, ByVal sb As System.Text.StringBuilder, ByRef rErr As String) As Boolean
        Return pub_組合商品_批號("TBB108Temp", "TBB108GS", TxtA01.Text, lots, item, parent, ComboC02.SelectedValue & "", ComboC03.SelectedValue & "", sno, qty, sb, rErr)
    End Function
End Class
