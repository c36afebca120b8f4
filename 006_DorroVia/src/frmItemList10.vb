''' <summary>預計到貨: the open purchase-order lines (frmItemRecPur.OpenPurLines), the goods still to come, of every warehouse or of warehouse cFlag.</summary>
Public Class frmItemList10
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Function gHelp(ByVal cFlag As String) As Boolean
        Try
            ShowRows(frmItemRecPur.OpenPurLines("(?='' or h.C09=?)", cFlag & "", cFlag & ""))
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
            Return False
        End Try
        DataGridView1.Columns("CK").Visible = False
        ShowDialog()
        Return lReturn
    End Function
End Class
