' Validates and recalculates the quotation line grid. CellValidating rejects non-numeric text in
' the unit price, amount, discount and quantity columns, and a non-positive quantity when the
' ColC09 cell is blank. CellValueChanged then recomputes the bound row in mydt2: the amount comes
' from price × quantity × discount / 100, or the discount comes back from the amount. It then
' calls offtoTBop and SamMoney to refresh dependent values. Every handler returns at once while
' myDataFlag is 0, so loading data does not trigger validation or recalculation.
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If myDataFlag = 0 Then Return
        ' Blank input is accepted here; CellValueChanged later turns a non-numeric value into a
        ' default.
        If e.FormattedValue.ToString.Length = 0 Then Return
        Dim errorMsg As String

        Select Case e.ColumnIndex
            Case ColC02
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    errorMsg = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    ' Each rejection follows the same steps: flag the row's ErrorText, set
                    ' e.Cancel to keep focus in the cell, revert the edit, then show the message.
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                    Return
                End If
            Case ColC03
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    errorMsg = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                    Return
                End If
            Case ColC07
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    errorMsg = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                    Return
                End If
            Case ColC22
                If IsNumeric_X(e.FormattedValue.ToString) = False Then
                    errorMsg = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                    Return
                End If
                ' The zero-or-negative quantity check applies only when the ColC09 cell is blank.
                ' The string-to-0 comparison relies on VB implicit numeric conversion, which is
                ' safe because IsNumeric_X has already passed.
                If DataGridView1.Rows(e.RowIndex).Cells.Item(ColC09).Value.ToString.Trim = "" _
                    AndAlso e.FormattedValue.ToString <= 0 Then
                    errorMsg = fw("錯誤!!數量不得小於等於0")
                    DataGridView1.Rows(e.RowIndex).ErrorText = errorMsg
                    e.Cancel = True
                    DataGridView1.CancelEdit()
                    MsgBox_fw(errorMsg, MsgBoxStyle.OkOnly, "")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Works on mydt2 by row index, so its rows must line up with the grid's rows.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If myDataFlag = 0 Then Return
        With DataGridView1
            Select Case e.ColumnIndex
                Case ColC02, ColC03, ColC07, ColC22
                    Select Case e.ColumnIndex
                        Case ColC02
                            If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC02)) = False Then mydt2.Rows(e.RowIndex).Item(ColC02) = 0
                            ' A price of 0 sets the discount to 0; any other price resets it to
                            ' 100, meaning full price.
                            If mydt2.Rows(e.RowIndex).Item(ColC02) = 0 Then
                                mydt2.Rows(e.RowIndex).Item(ColC07) = 0
                            Else
                                mydt2.Rows(e.RowIndex).Item(ColC07) = 100
                            End If

                            ' Example: price 50, quantity 3, discount 100 gives 150, rounded to
                            ' intRound decimals.
                            mydt2.Rows(e.RowIndex).Item(ColC03) = RoundS(CDbl(mydt2.Rows(e.RowIndex).Item(ColC02)) * CDbl(mydt2.Rows(e.RowIndex).Item(ColC22)) * (CDbl(mydt2.Rows(e.RowIndex).Item(ColC07)) / 100), intRound)

                            offtoTBop("A", CType(DataGridView1.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex, False, False, "")
                        Case ColC03
                            If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC03)) = False Then mydt2.Rows(e.RowIndex).Item(ColC03) = 0
                            ' Derives the discount percentage from the amount. Example: amount
                            ' 135, price 50, quantity 3 gives 135/150 = 0.9, rounded to 2 places,
                            ' × 100 = 90. The discount falls to 0 when the price is not positive.
                            If CDbl(mydt2.Rows(e.RowIndex).Item(ColC02)) > 0 Then
                                mydt2.Rows(e.RowIndex).Item(ColC07) = RoundS(mydt2.Rows(e.RowIndex).Item(ColC03) / (mydt2.Rows(e.RowIndex).Item(ColC02) * mydt2.Rows(e.RowIndex).Item(ColC22)), 2) * 100
                            Else
                                mydt2.Rows(e.RowIndex).Item(ColC07) = 0
                            End If
                            offtoTBop("A", CType(DataGridView1.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex, False, False, "")
                        Case ColC07
                            ' A non-numeric discount defaults to 100, so the amount is the
                            ' undiscounted price × quantity.
                            If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC07)) = False Then mydt2.Rows(e.RowIndex).Item(ColC07) = 100

                            mydt2.Rows(e.RowIndex).Item(ColC03) = Math.Round((mydt2.Rows(e.RowIndex).Item(ColC02) * mydt2.Rows(e.RowIndex).Item(ColC22)) * (mydt2.Rows(e.RowIndex).Item(ColC07) / 100), intRound)
                            offtoTBop("A", CType(DataGridView1.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex, False, False, "")
                        Case ColC22
                            If IsNumeric(mydt2.Rows(e.RowIndex).Item(ColC22)) = False Then mydt2.Rows(e.RowIndex).Item(ColC22) = 0

                            mydt2.Rows(e.RowIndex).Item(ColC03) = Math.Round((mydt2.Rows(e.RowIndex).Item(ColC02) * mydt2.Rows(e.RowIndex).Item(ColC22)) * (mydt2.Rows(e.RowIndex).Item(ColC07) / 100), intRound)

                            ' Unlike the other three columns, this call passes False as the fourth
                            ' argument, and it is followed by comp_start on both grids.
                            offtoTBop("A", CType(DataGridView1.DataSource, DataTable), ComboC63.SelectedValue, False, e.RowIndex, False, False, "")

                            comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, "", ComboC63.SelectedValue, True, True, False, 1D)
                    End Select

                    ' Runs after any of the four columns changes, once the per-column
                    ' recalculation and offtoTBop have updated the row.
                    SamMoney(True, True, True)
            End Select
        End With
    End Sub

    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress
        If myDataFlag = 0 Then Return
        ' Guards against an empty grid or no current row before CurrentCell is read below.
        If DataGridView1.RowCount <= 0 Then Exit Sub
        If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub

        Select Case e.KeyChar
            Case Chr(8)
                Select Case DataGridView1.CurrentCell.ColumnIndex
                    Case ColC01, ColC01Name
                End Select
        End Select
    End Sub

End Class
