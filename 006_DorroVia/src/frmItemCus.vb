''' <summary>
''' 顧客合併: the customer TxtItem is merged into TxtItem1, picked in frmItemCus2 (the likely duplicates, by name and phone).
''' The documents and records that name a customer (sales, returns, layaways, prepayments, other income, tickets, points
''' and rebates) move to TxtItem1, the ticket uses of one card, service and sale are added together, the accumulated spend
''' (C35), points (C48) and stored value (the card TBB144 of C01) are added to TxtItem1's, and TxtItem's TBA037 row goes.
''' </summary>
Public Class frmItemCus
    Dim lReturn As Boolean = False
    ''' <summary>The tables and columns of the documents and records that name a customer (TBA037.A01), besides the tickets (TBB147.A01).</summary>
    Friend Shared ReadOnly CustomerCodeColumns As String()() = {New String() {"TBB009", "C04"}, New String() {"TBB009R", "C04"}, New String() {"TBB009L", "C04"}, New String() {"TBB187", "C02"},
        New String() {"TBB171", "C02"}, New String() {"TBB152", "C03"}, New String() {"TBB153", "C06"}, New String() {"TBB191", "C03"}, New String() {"TBB150", "C03"}}
    Private Sub frmItemCus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Private Sub frmItemCus_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ButtonFind_Click(ButtonFind, EventArgs.Empty)
    End Sub

    Private Sub ButtonFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click
        Dim f As New frmItemCus2
        f.Owner = Me
        Try
            f.ShowDialog()
        Catch ex As ObjectDisposedException
            ' frmItemCus2 closes itself in its Load when it can't list (its box has said why); Mono's ShowDialog then throws.
        End Try
    End Sub

    ''' <summary>Merges TxtItem into TxtItem1 in one transaction (iFlag unused); msg gets the reason when it fails.</summary>
    Public Sub bin_data(ByVal iFlag As Integer, ByRef msg As String)
        Dim cFrom As String = TxtItem.Text.Trim, cTo As String = TxtItem1.Text.Trim, DB As EZTSlogic.ClassDB = AdoConn1
        msg = ""
        If cFrom = "" OrElse cTo = "" OrElse cFrom = cTo Then msg = fw("請選擇兩位不同的顧客") : Exit Sub
        Try
            Dim cust As DataTable = SqlP_Table(DB, "select A01,C01,C35,C48 from TBA037 where A01=? or A01=?", cFrom, cTo)
            Dim src As DataRow = cust.Select("A01='" & cFrom.Replace("'", "''") & "'").FirstOrDefault, dst As DataRow = cust.Select("A01='" & cTo.Replace("'", "''") & "'").FirstOrDefault
            If src Is Nothing OrElse dst Is Nothing Then msg = fw("查無顧客資料") : Exit Sub
            DB.objCmd.Transaction = DB.Cn.BeginTransaction
            Try
                For Each t As String() In CustomerCodeColumns
                    SqlP_Exec(DB, "update " & t(0) & " set " & t(1) & "=? where " & t(1) & "=?", cTo, cFrom)
                Next
                For Each r As DataRow In SqlP_Table(DB, "select A02,A03,A04,C03 from TBB147 where A01=?", cFrom).Rows
                    Dim keys() As Object = {Trim(r("A02") & ""), Trim(r("A03") & ""), Trim(r("A04") & "")}
                    If SqlP_Exec(DB, "update TBB147 set C03=C03+? where A01=? and A02=? and A03=? and A04=?", CDBL_X(r("C03")), cTo, keys(0), keys(1), keys(2)) > 0 Then
                        SqlP_Exec(DB, "delete from TBB147 where A01=? and A02=? and A03=? and A04=?", cFrom, keys(0), keys(1), keys(2))
                    Else
                        SqlP_Exec(DB, "update TBB147 set A01=? where A01=? and A02=? and A03=? and A04=?", cTo, cFrom, keys(0), keys(1), keys(2))
                    End If
                Next
                Dim cardFrom As String = Trim(src("C01") & ""), cardTo As String = Trim(dst("C01") & "")
                If cardFrom <> "" AndAlso cardTo = "" Then
                    SqlP_Exec(DB, "update TBA037 set C01=? where A01=?", cardFrom, cTo)
                ElseIf cardFrom <> "" AndAlso cardFrom <> cardTo Then
                    SqlP_Exec(DB, "update TBB144 set C02=C02+? where A01=? and A02='A'", CDBL_X(SqlP_Get(DB, "select C02 from TBB144 where A01=? and A02='A'", cardFrom)), cardTo)
                    SqlP_Exec(DB, "delete from TBB144 where A01=?", cardFrom)
                End If
                SqlP_Exec(DB, "update TBA037 set C35=?,C48=? where A01=?", CDBL_X(src("C35")) + CDBL_X(dst("C35")), CDBL_X(src("C48")) + CDBL_X(dst("C48")), cTo)
                SqlP_Exec(DB, "delete from TBA037 where A01=?", cFrom)
                DB.objCmd.Transaction.Commit()
                lReturn = True
            Catch ex As Exception
                DB.objCmd.Transaction.Rollback()
                msg = ex.Message
            End Try
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim msg As String = ""
        bin_data(0, msg)
        If msg <> "" Then MsgBox_fw(msg) : Return
        MsgBox_fw(fw("合併完成"))
        TxtItem.Text = "" : TL.Text = "" : TxtItem1.Text = "" : TL1.Text = ""
    End Sub
End Class
