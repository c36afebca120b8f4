Partial Public Class frmQuotationInput

    ''' <summary>Quantity and price take numbers only (half-width), as in frmQuotationEnInput.</summary>
    Private Sub gv_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles gvP.CellValidating, gvS.CellValidating
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Return
        Dim gv As DataGridView = sender
        Dim qty As Integer = IIf(gv Is gvP, dtp_商品數量, dts_服務數量), price As Integer = IIf(gv Is gvP, dtp_商品單價, dts_服務單價)
        If (e.ColumnIndex <> qty AndAlso e.ColumnIndex <> price) OrElse Fun_App.IsNumeric_X(e.FormattedValue.ToString) Then Return
        Dim MyStr As String = fw(IIf(e.ColumnIndex = qty, "錯誤!!數量，請輸入數值，勿輸入全形字體。", "錯誤!!單價，請輸入數值，勿輸入全形字體。"))
        gv.Rows(e.RowIndex).ErrorText = MyStr
        e.Cancel = True
        gv.CancelEdit()
        MsgBox_fw(MyStr, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>A blank quantity or price becomes 0 and the totals are counted again (as gvS_CellValueChanged).</summary>
    Private Sub gvP_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gvP.CellValueChanged
        If myDataFlag = 0 OrElse (e.ColumnIndex <> dtp_商品數量 AndAlso e.ColumnIndex <> dtp_商品單價) Then Exit Sub
        If Not IsNumeric(dtP.Rows(e.RowIndex)(dtp_商品數量)) Then dtP.Rows(e.RowIndex)(dtp_商品數量) = 0
        If Not IsNumeric(dtP.Rows(e.RowIndex)(dtp_商品單價)) Then dtP.Rows(e.RowIndex)(dtp_商品單價) = 0
        sub_計算()
    End Sub

    ''' <summary>Double-clicking the product code or name chooses another item for the line (as frmCustOrderInput).</summary>
    Private Sub gvP_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvP.CellDoubleClick
        If e.RowIndex < 0 OrElse (e.ColumnIndex <> dtp_商品名稱 AndAlso e.ColumnIndex <> dtp_商品代碼) Then Exit Sub
        Dim aRet() As String = Nothing, aSel() As String = Nothing, lRet As Boolean, tb As DataTable = Nothing
        Fun_App.itemqryhead(aRet, aSel, lRet, tb, Me, gvP.Rows(e.RowIndex).Cells(dtp_商品代碼).Value & "")
        If Not lRet OrElse aRet(1) & "" = "" Then Exit Sub
        gvP.Rows(e.RowIndex).Cells(dtp_商品代碼).Value = aRet(1)
        gvP.Rows(e.RowIndex).Cells(dtp_商品名稱).Value = aRet(2)
    End Sub

    ''' <summary>Double-clicking the service code or name chooses another service (TBA015) for the line.</summary>
    Private Sub gvS_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvS.CellDoubleClick
        If e.RowIndex < 0 OrElse (e.ColumnIndex <> dts_服務名稱 AndAlso e.ColumnIndex <> dts_服務代碼) Then Exit Sub
        Dim strHelp() As String = Nothing
        If New sHelpSEL().gHelp("TBA015_RES", "", strHelp, "", "", "", "") Then
            gvS.Rows(e.RowIndex).Cells(dts_服務代碼).Value = strHelp(0)
            gvS.Rows(e.RowIndex).Cells(dts_服務名稱).Value = strHelp(1)
        End If
    End Sub

    ''' <summary>A value the bound column can't hold stays in the cell for the checks above instead of throwing.</summary>
    Private Sub gv_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gvP.DataError, gvS.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>查看: the customer's record, as the quotation screen (frmQuotation) opens it.</summary>
    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

End Class
