''' <summary>
''' 回饋方案設定: the points given for a spend (TBA135, which sale_消費送點數 reads: C02 the spend, C03 the points, C15 Y void,
''' C16 ''), one scheme a row. 存檔 writes the rows added, changed and deleted; a new scheme gets the next four-digit code
''' (from 1000, as frmCostFeedback2 numbers its schemes) and no weekday, date or customer-kind limit (C06, C08 N, C13 Y).
''' </summary>
Public Class frmCostFeedback3
    Dim mydt As New DataTable
    Private Sub frmCostFeedback3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ShowGrid()
    End Sub

    Private Sub ShowGrid()
        Try
            mydt = SqlP_Table(AdoConn1, "select A01 as 代碼,C01 as 名稱,C02 as 消費滿,C03 as 回饋點數,C15 as 失效 from TBA135 where C16='' order by C02")
            DataGridView1.DataSource = mydt
            DataGridView1.Columns("代碼").ReadOnly = True
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DataGridView1.EndEdit()
        Dim msg As String = ""
        For Each r As DataRow In mydt.Rows
            If r.RowState = DataRowState.Added OrElse r.RowState = DataRowState.Modified Then
                msg &= ChackFun.ChackNumeric(r("消費滿") & "", fw("消費滿"), 12, True) & ChackFun.ChackNumeric(r("回饋點數") & "", fw("回饋點數"), 12, True)
            End If
        Next
        If msg.Trim <> "" Then MsgBox_fw(msg) : Return
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            Dim last As Integer = SqlP_Table(AdoConn1, "select A01 from TBA135").Rows.Cast(Of DataRow).Select(Function(x) Trim(x("A01") & "")) _
                                  .Where(Function(x) x.Length = 4 AndAlso IsNumeric(x)).Select(Function(x) CInt(x)).DefaultIfEmpty(999).Max
            For Each r As DataRow In mydt.Rows
                Select Case r.RowState
                    Case DataRowState.Added
                        last += 1
                        SqlP_Exec(AdoConn1, "insert into TBA135 (A01,C01,C02,C03,C06,C08,C13,C15,C16) values (?,?,?,?,'N','N','Y',?,'')",
                                  CStr(last), r("名稱") & "", CDBL_X(r("消費滿")), CDBL_X(r("回饋點數")), If(Trim(r("失效") & "") = "Y", "Y", "N"))
                    Case DataRowState.Modified
                        SqlP_Exec(AdoConn1, "update TBA135 set C01=?,C02=?,C03=?,C15=? where A01=?",
                                  r("名稱") & "", CDBL_X(r("消費滿")), CDBL_X(r("回饋點數")), If(Trim(r("失效") & "") = "Y", "Y", "N"), Trim(r("代碼") & ""))
                    Case DataRowState.Deleted
                        For Each t As String In {"TBA135CUS", "TBA135ITEM", "TBA135"}
                            SqlP_Exec(AdoConn1, "delete from " & t & " where A01=?", Trim(r("代碼", DataRowVersion.Original) & ""))
                        Next
                End Select
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err)
        End Try
        ShowGrid()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
