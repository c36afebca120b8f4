''' <summary>
''' The suppliers of the owner's item (its TxtA01): every supplier (TBA006), those of the item (TBA006Item: A01 supplier,
''' A02 item, C01 purchase price) ticked, with the price editable; 確定 writes the ticked ones as the item's suppliers.
''' </summary>
Public Class frmItemSupplier
    Private cItem As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmItemSupplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Owner IsNot Nothing AndAlso Owner.Controls.Find("TxtA01", True).Length > 0 Then cItem = Owner.Controls.Find("TxtA01", True)(0).Text.Trim
        Text &= " " & cItem
        ShowRows(SqlTableP(AdoConn1, "select a.A01 as 廠商代碼,a.C02 as 廠商名稱," & Ft_IIF_Isnull("b.C01", "0") & " as 進價,b.A02 as Item" &
            " from TBA006 a left join TBA006Item b on a.A01=b.A01 and b.A02=? order by a.A01", cItem))
        For Each r As DataRow In Rows.Rows
            r("CK") = Not IsDBNull(r("Item"))
        Next
        DataGridView1.Columns("Item").Visible = False
        DataGridView1.Columns("進價").ReadOnly = False
    End Sub

    ''' <summary>On 確定 the ticked suppliers become the item's rows of TBA006Item.</summary>
    Private Sub frmItemSupplier_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not lReturn OrElse cItem = "" Then Exit Sub
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            SqlExecP(AdoConn1, "delete from TBA006Item where A02=?", cItem)
            For Each r As DataRow In Rows.Select("CK=True")
                SqlExecP(AdoConn1, "insert into TBA006Item (A01,A02,C01) values (?,?,?)", Trim(r("廠商代碼") & ""), cItem, CDBL_X(r("進價")))
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
