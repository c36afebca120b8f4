' Event handlers for the quotation import screen. The Excel layout panel is opened by lkStyle2 and
' closed by Button1. Any committed change in the column combos saves the layout to C732 and
' PuC732, which subShowdata reads back. Other handlers store the warehouse merge rule, explain the
' two merge rules, reload the layout after the options dialog, let grid lines pick a new product
' or service, and open the customer record.
Partial Public Class frmQuotationEnInput

    ''' <summary>Closing the Excel layout panel saves the layout, as frmQuotationInput does.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        panExcel.Visible = False
        ' The save handler is called directly, so the layout is stored on close even if no combo
        ' fired its own event.
        Combo1_SelectionChangeCommitted(Combo1, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Saves the Excel column layout as C732 (ComboC732, then Combo1 to Combo26, comma-separated, as
    ''' subShowdata reads it); the order date (Combo1) must have a column.
    ''' </summary>
    Private Sub Combo1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Combo1.SelectionChangeCommitted, Combo2.SelectionChangeCommitted, Combo3.SelectionChangeCommitted,
            Combo4.SelectionChangeCommitted, Combo5.SelectionChangeCommitted, Combo6.SelectionChangeCommitted, Combo7.SelectionChangeCommitted, Combo8.SelectionChangeCommitted,
            Combo9.SelectionChangeCommitted, Combo10.SelectionChangeCommitted, Combo11.SelectionChangeCommitted, Combo12.SelectionChangeCommitted, Combo13.SelectionChangeCommitted,
            Combo14.SelectionChangeCommitted, Combo15.SelectionChangeCommitted, Combo16.SelectionChangeCommitted, Combo17.SelectionChangeCommitted, Combo18.SelectionChangeCommitted,
            Combo19.SelectionChangeCommitted, Combo20.SelectionChangeCommitted, Combo21.SelectionChangeCommitted, Combo22.SelectionChangeCommitted, Combo23.SelectionChangeCommitted,
            Combo24.SelectionChangeCommitted, Combo25.SelectionChangeCommitted, Combo26.SelectionChangeCommitted, ComboC732.SelectionChangeCommitted
        ' Without a column for the order date, the combo is reset to column A and nothing is saved
        ' on this call.
        If Combo1.SelectedValue = "" Then
            MsgBox_fw("訂單日期一定要輸入", MsgBoxStyle.OkOnly, "")
            Combo1.SelectedValue = "A"
            Return
        End If
        ' & "" keeps an unset selection as an empty field. This way the string always has 27
        ' fields, the layout subShowdata expects.
        Dim v As New List(Of String) From {ComboC732.SelectedValue & ""}
        For Each c As ComboBox In {Combo1, Combo2, Combo3, Combo4, Combo5, Combo6, Combo7, Combo8, Combo9, Combo10, Combo11, Combo12, Combo13,
                                   Combo14, Combo15, Combo16, Combo17, Combo18, Combo19, Combo20, Combo21, Combo22, Combo23, Combo24, Combo25, Combo26}
            v.Add(c.SelectedValue & "")
        Next
        Dim C732 As String = String.Join(",", v)
        ' The database is written only when the layout changed, and PuC732 is updated so later
        ' reads see the new value.
        If C732 <> PuC732 Then
            UpTBA001("C732", C732, False)
            PuC732 = C732
        End If
    End Sub

    ''' <summary>Keeps the chosen merge rule (C122) of this warehouse.</summary>
    Private Sub ComboC122_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC122.SelectionChangeCommitted
        Dim C122 As String = Trim(ComboC122.SelectedValue & "")
        ' A blank selection or an unchanged rule writes nothing.
        If C122 <> "" And PuC122 <> C122 Then
            ' The rule is stored per warehouse, keyed by PuWarehouse.
            SqlExecP(AdoConn1, "Update TBA001WH Set C122=? where A01=?", C122, PuWarehouse)
            PuC122 = C122
        End If
    End Sub

    Private Sub LinkLabOption_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabOption.LinkClicked
        Dim frm = New frmCustOrderSet() With {.Owner = Me}
        ' The column layout is reloaded into the combos only when the dialog returns True.
        If frm.gHelp("TBB009L", Name, "") Then subShowdata()
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Explains the two merge rules: either the same orderer's orders always merge into one, or
        ' they merge only when the order date also matches.
        MsgBox_fw("【合併成一訂單】" & strNewLine2 &
                  "只要系統判斷是相同訂購人，不管何時訂購，一律合併成一張訂單；適用於減少貨運成本 (一般適用)。" & strNewLine2 & strNewLine2 &
                  "【視為不同訂單】" & strNewLine2 &
                  "系統須判斷 訂購人 、 訂購日期 皆相同，才會合併成一張訂單；不同訂購日期的訂單，會被拆成另一張訂單。", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub lkStyle2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lkStyle2.LinkClicked
        ' Only shows the panel; saving happens when Button1 hides it.
        panExcel.Visible = True
    End Sub

    ''' <summary>Double-clicking the product code or name chooses another item for the line (as frmCustOrderInput).</summary>
    Private Sub gvP_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvP.CellDoubleClick
        ' Header clicks (row -1) and columns other than product code and name are ignored.
        If e.RowIndex < 0 OrElse (e.ColumnIndex <> dtp_商品名稱 AndAlso e.ColumnIndex <> dtp_商品代碼) Then Exit Sub
        Dim aRet() As String = Nothing, aSel() As String = Nothing, lRet As Boolean, tb As DataTable = Nothing
        Fun_App.itemqryhead(aRet, aSel, lRet, tb, Me, gvP.Rows(e.RowIndex).Cells(dtp_商品代碼).Value & "")
        ' A cancelled lookup or an empty code leaves both cells as they were; aRet(1) is the code
        ' and aRet(2) the name.
        If Not lRet OrElse aRet(1) & "" = "" Then Exit Sub
        gvP.Rows(e.RowIndex).Cells(dtp_商品代碼).Value = aRet(1)
        gvP.Rows(e.RowIndex).Cells(dtp_商品名稱).Value = aRet(2)
    End Sub

    ''' <summary>Double-clicking the service code or name chooses another service (TBA015) for the line.</summary>
    Private Sub gvS_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvS.CellDoubleClick
        If e.RowIndex < 0 OrElse (e.ColumnIndex <> dts_服務名稱 AndAlso e.ColumnIndex <> dts_服務代碼) Then Exit Sub
        Dim strHelp() As String = Nothing
        ' The code and name are written only when a choice is made, as strHelp(0) and strHelp(1).
        If New sHelpSEL().gHelp("TBA015_RES", "", strHelp, "", "", "", "") Then
            gvS.Rows(e.RowIndex).Cells(dts_服務代碼).Value = strHelp(0)
            gvS.Rows(e.RowIndex).Cells(dts_服務名稱).Value = strHelp(1)
        End If
    End Sub

    ''' <summary>A value the bound column can't hold stays in the cell for the checks above instead of throwing.</summary>
    Private Sub gv_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gvP.DataError, gvS.DataError
        ' Without this, the grid would raise its default error for a value that does not fit the
        ' bound column.
        e.ThrowException = False
    End Sub

    ''' <summary>查看: the customer's record, as the quotation screen (frmQuotationEn) opens it.</summary>
    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked
        ' A blank customer code does nothing; otherwise the trimmed code is passed.
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

End Class
