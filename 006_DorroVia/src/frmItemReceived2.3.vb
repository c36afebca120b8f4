' When no entered line is yet linked to a purchase order, looks up the vendor's open
' purchase-order lines for the entered items and, if the user agrees, rebuilds mydt2 by splitting
' each item's received quantity across those lines in order. It also hides or shows the
' cost-sharing checkbox based on two amount boxes, unlinks every line from its purchase order, and
' totals the second grid's amounts into TxtC12. mydt2 is shared by the allocation routine and the
' clear button, and TxtC12, written by SamMoney2, feeds vis_c30.
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports EzTooL.MBast
Imports System.Text
Imports System.Math
Imports System.Linq
Imports System.ComponentModel
Imports EZTSlogic
Imports Ionic.Zip

Partial Public Class frmItemReceived2
    Inherits System.Windows.Forms.Form

    Public Sub up_mydt2_purQty()
        Dim dt1 As New Data.DataTable
        Dim dt2 As New Data.DataTable
        Dim str As New StringBuilder
        Dim sErr As String = ""

        Dim query2 = From row In mydt2
                    Where (Fun_App10.Trim(row("C08") & "") <> "")
                    Select row
        Dim C01s As String = ""

        ' Auto-fill is offered only when every row's C08 is blank, so once any line carries a C08
        ' value the table is left alone.
        If query2.Count = 0 Then
            Dim qq_c01 = mydt2.AsEnumerable.GroupBy(Function(x) x("C01") & "")

            If qq_c01.Count > 0 Then
                For Each r In qq_c01
                    ' Builds one quoted entry per distinct C01 for the IN clause, doubling
                    ' embedded single quotes; the trailing comma is stripped next.
                    C01s = C01s & "'" & r.Key.ToString.Trim.Replace("'", "''") & "',"
                Next
                If C01s <> "" Then C01s = C01s.Substring(0, C01s.Length - 1)

                '搜尋採購單貨品未進貨的採購數量－已進貨數量
                str.Clear()
                str.AppendLine("select a.A01,a.A02,b.A03,b.C01,b.C03 as 採購數,b.C03-b.C06 as 可進貨餘額")
                str.AppendLine("from TBB022 a inner join TBB023 b on a.A01=b.A01")
                ' Only lines with ordered C03 minus received C06 above zero, on headers whose C06
                ' is not 'Y' and whose C02 matches TxtC02, are returned, sorted by item and then
                ' header C01, which sets the order each item's lines are consumed.
                str.AppendLine("where(b.C03-b.C06>0) and a.C06<>'Y' ")
                str.AppendLine(String.Format("and a.C02={0}", SqlInsert(TxtC02.Text.Trim, False)))
                str.AppendLine(String.Format("and b.C01 in ({0})", C01s))
                str.AppendLine("order by b.C01,a.C01")
                dt1 = AdoConn1.GetDataTable(AdoConn1, str.ToString, sErr)
                If sErr <> "" Then
                    Err.Description = sErr
                    Err.Raise(1)
                End If
                If dt1.Rows.Count > 0 Then
                    If MsgBox("尚有【廠商:" & Me.LKC02.Text & "】的採購單未進貨" & vbCrLf2 & "是否自動代入該廠商的採購單。", vbOKCancel, "自動帶入") = vbOK Then
                        Dim C01_old As String = ""
                        Dim idx As Integer = 0
                        ' Copy followed by Clear keeps mydt2's columns but no rows, so dt2 starts
                        ' as an empty table of the same shape.
                        dt2 = mydt2.Copy
                        dt2.Clear()

                        Dim source_c04 As Integer = 0   '進貨數
                        Dim source_preC04 As Integer = 0  '上一筆總已進貨
                        Dim ck_HasBreak As Boolean = True    '是否要更新進貨數回到原資料表  '上筆有完成實際回寫再用保留上筆已進貨數 true表示會執行保留上筆已進貨數量,這個執行時機的邏輯判斷在內迴圈執行時, Dim source_preC04 As Integer = 0可能會在真正更新回資料表後改變內迴圈中所加總的Sum(可進貨餘額)
                        Dim sumSource_preC04 As Integer = 0
                        ' Sorting by C01 keeps each item's rows adjacent, which the reset below
                        ' relies on to restart the counters once per item.
                        For Each row In mydt2.AsEnumerable.OrderBy(Function(x) x("C01")).CopyToDataTable.Rows
                            If C01_old <> Trim(row("C01") & "") Then
                                source_preC04 = 0
                                idx = 0
                                sumSource_preC04 = 0
                                ck_HasBreak = True  '是否要更新進貨數回到原資料表
                                source_c04 = 0
                            End If

                            ' source_c04 is the quantity still to place; idx counts this item's
                            ' purchase lines already fully used, and Skip(idx) hides them from the
                            ' item's later rows.
                            source_c04 = source_c04 + row("C04")
                            C01_old = Trim(row("C01") & "")

                            '以上為以C01明細為分類ROW，包括該C01明細有輸入數量的總數量。

                            If (From row2 In dt1 _
                                        Where (Trim(row2("C01") & "") = C01_old) _
                                    ).Skip(idx).Count > 0 Then

                                '開始判斷
                                Dim dt3 = (From row3 In dt1 _
                                        Where Trim(row3("C01") & "") = C01_old _
                                        ).Skip(idx).CopyToDataTable

                                ' Total remaining balance of the item's unused lines, computed
                                ' once per item and reduced as quantity is placed; reaching zero
                                ' triggers the overflow line below.
                                If sumSource_preC04 = 0 Then
                                    sumSource_preC04 = (From row31 In dt3 _
                                                        Select Convert.ToInt32(row31("可進貨餘額"))).Sum
                                End If

                                ' Example with balances 5 and 10 and 8 entered: y=0 adds 5, 8>=5
                                ' so 5 goes to the first line, leaving 3 and idx=1; y=1 adds 10,
                                ' 3<10 so 3 goes to the second line, 7 stays in source_preC04 and
                                ' ck_HasBreak turns False, so the item's next row continues from
                                ' that 7 without re-adding the balance.
                                For y = 0 To dt3.Rows.Count - 1
                                    If ck_HasBreak = True Then '因為後續不再記錄preC04總數,所以此時加入這一筆剛開始的可用進貨數
                                        source_preC04 = source_preC04 + Convert.ToInt32((From row31 In dt3 _
                                                        Select Convert.ToInt32(row31("可進貨餘額"))).ToList.ElementAtOrDefault(y))
                                    End If

                                    If source_c04 >= source_preC04 Then
                                        set_DtData(True, dt2, row, dt3.Rows(y)("採購數"), source_preC04, dt3.Rows(y)("A01"), dt3.Rows(y)("A03"))
                                        source_c04 = source_c04 - source_preC04
                                        sumSource_preC04 = sumSource_preC04 - source_preC04
                                        source_preC04 = 0

                                        ck_HasBreak = True
                                        idx = idx + 1
                                    Else
                                        '當進貨數<上一筆可進貨數
                                        set_DtData(True, dt2, row, dt3.Rows(y)("採購數"), source_c04, dt3.Rows(y)("A01"), dt3.Rows(y)("A03"))
                                        source_preC04 = source_preC04 - source_c04
                                        sumSource_preC04 = sumSource_preC04 - source_c04
                                        source_c04 = source_c04 - source_c04

                                        ck_HasBreak = False

                                    End If
                                    '當到最後一筆,但數量仍有剩,則仍然再增加新的一筆
                                    If sumSource_preC04 = 0 And source_c04 > 0 Then
                                        set_DtData(False, dt2, row, dt3.Rows(y)("採購數"), source_c04, "", "")
                                        source_c04 = 0
                                    End If

                                    If source_c04 = 0 Then
                                        Exit For
                                    End If

                                Next

                            Else
                                ' With no open purchase line left for the item, the row is kept
                                ' unlinked, using its own C03 as the ordered quantity.
                                set_DtData(False, dt2, row, row("C03"), source_c04, "", "")
                            End If
                        Next

                        ' Clear empties the old table object before the variable points at the new
                        ' copy, so anything still holding the old reference sees no rows.
                        mydt2.Clear()
                        mydt2 = dt2.Copy
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub LinkLabelC30_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelC30.LinkClicked
        MsgBox(fw("若您想將進貨的其他支出，" & strNewLine2 & "如折扣或是運費等其他費用" & strNewLine2 & "分攤到每個商品的平均成本，" & strNewLine2 & "降低毛利，可將此處打勾"))
    End Sub

    Private Sub vis_c30()
        ' The option is shown only when TxtC12 or txtC14 converts to a non-zero amount.
        If (CDBL_X(TxtC12.Text) = 0 And CDBL_X(txtC14.Text) = 0) Then
            CheckBoxC30.Visible = False
            LinkLabelC30.Visible = False
        Else
            CheckBoxC30.Visible = True
            LinkLabelC30.Visible = True
        End If
    End Sub

    Private Sub txtC14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtC14.TextChanged
        vis_c30()
    End Sub

    Private Sub cmdPurClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPurClear.Click
        Dim i As Integer
        If mydt2.Rows.Count = 0 Then Return
        Try
            Dim r1 As Boolean = False
            ' Blanking C08 and C09 and zeroing C10 unlinks each line, which lets up_mydt2_purQty
            ' offer auto-fill again.
            For i = 0 To mydt2.Rows.Count - 1
                mydt2.Rows(i)("C08") = ""
                mydt2.Rows(i)("C09") = ""
                mydt2.Rows(i)("C10") = 0
                r1 = True
            Next
            If (r1 = True) Then
                DataGridView1.DataSource = mydt2
                DataGridView1.Refresh()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SamMoney2(ByRef prosum2 As Double)
        prosum2 = 0
        Dim i As Integer
        ' Only rows whose seventh cell is numeric and whose third cell is not empty count; the
        ' total is returned through prosum2 and also shown in TxtC12.
        For i = 0 To DataGridView2.RowCount - 1
            If IsNumeric(DataGridView2.Rows(i).Cells(6).Value) And DataGridView2.Rows(i).Cells(2).Value <> "" Then
                prosum2 = prosum2 + DataGridView2.Rows(i).Cells(6).Value
            End If
        Next
        TxtC12.Text = FormatRound(prosum2.ToString, False, False)
    End Sub

    Private Sub frmItemReceived2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then
            Power_show(Me, True, myFromID)
        End If

    End Sub
End Class
