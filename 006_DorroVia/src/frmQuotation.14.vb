' Adds to frmQuotation the handler that keeps one line of DataGridView2 consistent when its
' ItemColC02, ItemColC03, ItemColC04 or ItemColC06 cell is edited. ItemColC04 is held equal to
' ItemColC03 × ItemColC02 × ItemColC06 / 100, so editing any one of these recomputes ItemColC04 or
' ItemColC06. Each branch then passes the row to offtoTBop and runs fun_折扣活動, which may add free
' lines to both mydt3 and mydt2. Every branch finishes with SamMoney(True) and
' fun_datagirdview_EnterNext, in that order.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class frmQuotation
    Inherits Form


    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        ' While myDataFlag is 0, every edit is ignored and no recalculation, discount check or
        ' total refresh runs.
        If myDataFlag = 0 Then Exit Sub
        ' leDaBiCo_dg2 stays False for the whole handler; the Finally block sets it back to True
        ' only when leDBBiCo_dg2_Scroll is True.
        leDaBiCo_dg2 = False

        Try


            ' Edits to any column other than these four fall through the Select and change
            ' nothing.
            Select Case e.ColumnIndex
                Case ItemColC02                                     '數據 欄
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    ' A non-numeric entry is replaced with 0, so the CDbl conversions below see a
                    ' number.
                    If IsNumeric(dr.Item(ItemColC02)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC02) = 0
                    ' For example, ItemColC03 = 200, ItemColC02 = 3 and ItemColC06 = 90 give 200 ×
                    ' 3 × 0.9 = 540, rounded to intRound_金額 places.
                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)


                    Dim b As Boolean
                    ' This branch runs only for ItemColC02, so b is always False here, while the
                    ' other branches pass True to offtoTBop.
                    If e.ColumnIndex = ItemColC02 Then
                        b = False
                    Else
                        b = True
                    End If

                    fun_saleItem_服務用料備註(mydt2, mydt3)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, b, e.RowIndex)

                    Dim InmainItem As String = ""
                    Dim B_opItem As Boolean = False

                    ' The result of comp_start is not acted on, and InmainItem and B_opItem are
                    ' not read afterwards in this handler.
                    If comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, InmainItem, ComboC63.SelectedValue, True, True, B_opItem) = False Then
                    End If
                    Dim dtfree3 As New DataTable
                    Dim dt_msg3 As String = ""
                    ' Copying and then clearing gives dtfree3 the columns of mydt3 but no rows,
                    ' ready for fun_折扣活動 to fill with free items.
                    dtfree3 = mydt3.Copy
                    dtfree3.Clear()
                    ' On False, dt_msg3 holds the text that is shown. On True, any rows in dtfree3
                    ' are appended to mydt3 and DataGridView2 and also to mydt2 and DataGridView1.
                    If fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, dt_msg3) = False Then
                        MsgBox_fw(dt_msg3)
                    Else
                        If dtfree3.Rows.Count > 0 Then
                            SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                            SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                        End If
                    End If

                    ' SamMoney(True) runs after any free lines are added, so the totals include
                    ' them.
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                ' When this branch runs, ItemColC06 is reset from ItemColC03 before ItemColC04 is
                ' recomputed.
                Case ItemColC03
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC03)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0

                    ' A zero ItemColC03 forces ItemColC06 to 0, and any other value resets it to
                    ' 100, which discards an earlier percentage; ItemColC03 = 150 and ItemColC02 =
                    ' 2 give ItemColC04 = 300.
                    If mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 100
                    End If

                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)
                    ' Unlike the ItemColC02 branch, this branch checks for discount activities
                    ' only when PuC957 is "A".
                    If PuC957 = "A" Then
                        Dim dtfree3 As New DataTable
                        Dim dt_msg3 As String = ""
                        dtfree3 = mydt3.Copy
                        dtfree3.Clear()
                        If fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, dt_msg3) = False Then
                            MsgBox_fw(dt_msg3)
                        Else
                            If dtfree3.Rows.Count > 0 Then
                                SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                                SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                            End If
                        End If
                    End If
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC04
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC04)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0

                    ' Both divisors are checked for zero first; if either is zero, ItemColC06
                    ' becomes 0 and no division is done.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) <> 0 Then
                        If mydt3.Rows(e.RowIndex).Item(ItemColC02) <> 0 Then
                            ' The ratio is rounded to 2 decimals before scaling, so ItemColC06
                            ' comes out in whole percents. For example, 540 / 3 / 200 = 0.9 gives
                            ' 90, and 500 / 3 / 200 ≈ 0.833 gives 83.
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC04)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)), 2) * 100
                        Else
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                        End If
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        Dim dtfree3 As New DataTable
                        Dim dt_msg3 As String = ""
                        dtfree3 = mydt3.Copy
                        dtfree3.Clear()
                        If fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, dt_msg3) = False Then
                            MsgBox_fw(dt_msg3)
                        Else
                            If dtfree3.Rows.Count > 0 Then
                                SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                                SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                            End If
                        End If
                    End If


                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC06
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC06)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0

                    ' A zero percentage sets ItemColC04 straight to 0; any other value recomputes
                    ' ItemColC04 from ItemColC03, ItemColC02 and the new percentage.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) <> 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDBL_X(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * (mydt3.Rows(e.RowIndex).Item(ItemColC06) / 100) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)), intRound_金額)
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        Dim dtfree3 As New DataTable
                        Dim dt_msg3 As String = ""
                        dtfree3 = mydt3.Copy
                        dtfree3.Clear()
                        If fun_折扣活動(AdoConn1, mydt3, dtfree3, TxtC53.Text, ComboC63.SelectedValue, TxtC04.Text, dt_msg3) = False Then
                            MsgBox_fw(dt_msg3)
                        Else
                            If dtfree3.Rows.Count > 0 Then
                                SaleItemAddfree(dtfree3, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me.Name, "", 1, "", ComboC63.SelectedValue)
                                SaleCodeAdd2free(dtfree3, mydt2, ComboC05, DataGridView1, "", 1)
                            End If
                        End If

                    End If

                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
            End Select
        Catch ex As Exception

        Finally
            ' This runs whether the Select finished or an exception was caught and dropped, so the
            ' flag is restored either way.
            If leDBBiCo_dg2_Scroll = True Then leDaBiCo_dg2 = True
        End Try

    End Sub

End Class
