''' <summary>
''' Changing the code of the owner's record (its TxtA01, or the code gHelp is given) to the new code in TxtC01: the record and
''' every table that holds its code are rewritten in one transaction. An account (frmACS) is held in TBA140 and, as frmACS's
''' delete check lists them, in the voucher lines (TBB155.C01), the sale payment ways (TBB009AC.C06), the other income and
''' expense items (TBA012.C11-C18) and the bank settings (TBA166.C04); a customer (frmCusomer) in TBA037 and the tables that
''' frmItemCus merges.
''' </summary>
Public Class frmItemCh
    Dim lReturn As Boolean = False
    Private Sub frmItemCh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        If TxtA01.Text = "" AndAlso Owner IsNot Nothing Then TxtA01.Text = Owner.Controls.Find("TxtA01", True).Select(Function(x) x.Text.Trim).FirstOrDefault & ""
    End Sub

    Public Function gHelp(ByVal c1 As Object, Optional ByVal le1 As Boolean = False, Optional ByVal le2 As Boolean = False, Optional ByVal c2 As String = "", Optional ByVal c3 As String = "") As Boolean
        TxtA01.Text = c1 & ""
        ShowDialog()
        Return lReturn
    End Function

    ''' <summary>The record's table and code column first, then each table and column that holds the code, by the owner's screen.</summary>
    Friend Shared Function CodeColumns(ByVal ownerName As String) As String()()
        Select Case ownerName
            Case "frmACS"
                Return {New String() {"TBA140", "A01"}, New String() {"TBB155", "C01"}, New String() {"TBB009AC", "C06"}, New String() {"TBA166", "C04"}}.Concat(
                    Enumerable.Range(11, 8).Select(Function(i) New String() {"TBA012", "C" & i})).ToArray
            Case "frmCusomer"
                Return {New String() {"TBA037", "A01"}}.Concat(frmItemCus.CustomerCodeColumns).Concat({New String() {"TBB147", "A01"}}).ToArray
        End Select
        Return {}
    End Function

    ''' <summary>Changes code cFrom of the owner's kind to cTo; "" when done, else why not.</summary>
    Public Function ChangeCode(ByVal ownerName As String, ByVal cFrom As String, ByVal cTo As String) As String
        Dim cols()() As String = CodeColumns(ownerName)
        If cols.Length = 0 Then Return fw("此代碼無法修改")
        If cFrom = "" OrElse cTo = "" OrElse cFrom = cTo Then Return fw("請輸入新的代碼")
        Dim DB As EZTSlogic.ClassDB = AdoConn1
        If SqlP_Get(DB, "select A01 from " & cols(0)(0) & " where A01=?", cTo).Trim <> "" Then Return fw("代碼已存在") & ":" & cTo
        DB.objCmd.Transaction = DB.Cn.BeginTransaction
        Try
            For Each t As String() In cols
                SqlP_Exec(DB, "update " & t(0) & " set " & t(1) & "=? where " & t(1) & "=?", cTo, cFrom)
            Next
            DB.objCmd.Transaction.Commit()
        Catch ex As Exception
            DB.objCmd.Transaction.Rollback()
            Return ex.Message
        End Try
        Return ""
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim msg As String
        Try
            msg = ChangeCode(If(Owner Is Nothing, "", Owner.Name), TxtA01.Text.Trim, TxtC01.Text.Trim)
        Catch ex As Exception
            msg = ex.Message
        End Try
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        MsgBox_fw(fw("修改完成"), MsgBoxStyle.OkOnly, "")
        lReturn = True
        Close()
    End Sub
End Class
