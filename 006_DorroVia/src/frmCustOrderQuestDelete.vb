''' <summary>The search of deleted orders: frmCustOrderQuest's dialog under its own name, which fun_FromTSQL runs on the _D copies of the order tables.</summary>
Public Class frmCustOrderQuestDelete
    Inherits frmCustOrderQuest

    Public Sub New()
        MyBase.New()
        Name = "frmCustOrderQuestDelete"
        Text = "已刪除訂單查詢"
    End Sub
End Class
