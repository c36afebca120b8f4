''' <summary>
''' 新增 物流方式: the carriers (TBA103: A01 code, C01 name, C10 blank in use) and their ways of delivery (TBA104: A02 code,
''' C01 name, C03 fee charged, C02 fee paid to the carrier, C06 Y out of use), as the logistics pick lists them; rows can be
''' added and changed, a ticked row is taken out of use (C06 Y), and 確定 saves them.
''' </summary>
Public Class frmLogistics
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmLogistics_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowRows(SqlTableP(AdoConn1, "select a.A01 as 物流商碼,a.C01 as 物流商,b.A02 as 方式代碼,b.C01 as 物流方式,b.C03 as 收取費用,b.C02 as 支付物流商費用" &
            " from TBA103 a inner join TBA104 b on a.A01=b.A01 where a.C10='' and b.C06<>'Y' order by b.A01,b.A02"))
        DataGridView1.Columns("CK").HeaderText = fw("停用")
        DataGridView1.AllowUserToAddRows = True
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.ReadOnly = False
        Next
    End Sub

    ''' <summary>On 確定 each row is written: its carrier added or renamed, its way of delivery added, changed or (ticked) taken out of use.</summary>
    Private Sub frmLogistics_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not lReturn Then Exit Sub
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            For Each r As DataRow In Rows.Rows
                Dim a01 As String = Trim(r("物流商碼") & ""), a02 As String = Trim(r("方式代碼") & "")
                If a01 = "" OrElse a02 = "" Then Continue For
                If SqlExecP(AdoConn1, "update TBA103 set C01=?,C10='' where A01=?", r("物流商") & "", a01) = 0 Then
                    SqlExecP(AdoConn1, "insert into TBA103 (A01,C01,C10) values (?,?,'')", a01, r("物流商") & "")
                End If
                Dim v As Object() = {r("物流方式") & "", CDBL_X(r("支付物流商費用")), CDBL_X(r("收取費用")), If(r("CK") Is DBNull.Value OrElse Not CBool(r("CK")), "", "Y"), a01, a02}
                If SqlExecP(AdoConn1, "update TBA104 set C01=?,C02=?,C03=?,C06=? where A01=? and A02=?", v) = 0 Then
                    SqlExecP(AdoConn1, "insert into TBA104 (C01,C02,C03,C06,A01,A02) values (?,?,?,?,?,?)", v)
                End If
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
