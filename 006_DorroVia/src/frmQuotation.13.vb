' Colours and validates cells of the quotation line grid DataGridView2 as the user moves through
' it. CellEnter marks a cell as locked or unlocked by its column and by some setting flags, then
' opens editable cells for typing; CellLeave puts the row's default colours back. CellValidating
' rejects non-numeric quantity, amount, unit price and discount entries, and rejects a positive
' unit price on a row whose quantity in mydt3 is negative. CellValidated then clears the row error
' that CellValidating set. Every handler except CellValidated does nothing while myDataFlag is 0.
Imports System.Data.SqlClient

Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form


#Region " My Local Function "
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' The handlers stay idle while myDataFlag is 0, so colouring and editing only happen once
        ' the grid is flagged as holding data.
        If myDataFlag = 0 Then Return

        With DataGridView2
            Select Case e.ColumnIndex
                Case ItemColC01Name, ItemColC05Name, 9, ItemCol有效日   '(第五欄為有效日)
                    '「品名、列印名稱、庫存、有效日」，不可修改。
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.SelectColor

                Case ItemColC02, ItemColC06                              '數量 、折扣
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                    ' BeginEdit(True) enters edit mode with the cell text selected, so typing
                    ' replaces the old value.
                    .BeginEdit(True)

                Case ItemColC04                                          '單價
                    ' When PuC951 is "A", the unit price cell keeps the row colour and is not put
                    ' into edit mode. Any other value unlocks it in the same way as quantity and
                    ' discount.
                    If Fun_Days.PuC951 = "A" Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Color.White
                    Else
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                        .BeginEdit(True)
                    End If

                Case ItemColC03     '金額
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor

                    Dim InvQty As Double = CDBL_X(.Item(e.ColumnIndex, e.RowIndex).Value.ToString()) '此筆要修改金額
                    ' The amount is compared with the ItemColstaffp cell of the same row. When the
                    ' two are equal the cell shows as unlocked; for example, amount 0 and staffp 0
                    ' give UnLockColor.
                    If InvQty = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    Else
                        Dim StockQty As Double = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) '此筆庫存
                        ' This branch is reached only when amount and staffp differ. With staffp 0
                        ' and amount 50, the cell shows SelectColor if PuC52 is "B" or PuC715 is
                        ' "A", and UnLockColor otherwise.
                        If StockQty = 0 Then    '庫存為0
                            '庫存=0時, 如「允許0庫存銷售：否」，金額要鎖住 , 因為數量無法輸入0 '05/16
                            If Fun_Days.PuC52 = "B" Or Fun_Days.PuC715 = "A" Then
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                            Else
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                            End If
                        Else                    '庫存>0時,隨便可以改。
                            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                        End If
                    End If
                    ' Edit mode starts whichever colour was chosen, so here the colour only
                    ' signals the state and does not stop typing.
                    .BeginEdit(True)

                Case Else
                    ' Other columns get no highlight: both colours are set to the row default.
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            End Select
        End With

    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave

        If myDataFlag = 0 Then Return

        With DataGridView2
            ' This removes the highlight that CellEnter applied, whatever the column.
            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor

            Select Case e.ColumnIndex
                '品號改為唯讀
                Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                    .BeginEdit(False)
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        ' Runs after a cell passes validation and clears the ErrorText that CellValidating sets on
        ' a failed entry. It has no myDataFlag check, so it runs even while the grid is idle.
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 Then Return
        ' Empty text is accepted without any check, so clearing a cell never raises an error.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case ItemColC02 '數量
                ' Each failed check follows the same order. It sets the row error text, cancels
                ' validation so focus stays on the cell, reverts the edit with CancelEdit, and
                ' then shows the message.
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC03 '金額
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC04 '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                Else
                    ' The row is read from mydt3 by the grid row index, and its quantity by the
                    ' ItemColC02 index, so grid and table rows and columns must line up. Quantity
                    ' -2 with price 100 is rejected, while a price of -100 or 0 passes.
                    Dim myRow As DataRow = mydt3.Rows(e.RowIndex)   '資料集C1Table
                    If CDBL_X(myRow(ItemColC02)) < 0 And CDBL_X(e.FormattedValue.ToString) > 0 Then '數量是負數時，金額不可正數。
                        Dim msg As String = fw("錯誤!!數量為負數,金額必須為負數。")
                        Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                        e.Cancel = True
                        DataGridView2.CancelEdit()                      'okay         
                        MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                End If
            Case ItemColC06 '折扣
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select

    End Sub

#End Region
End Class
