' Queries customer orders and shows them in three grids, and opens pickers and help forms from the
' form's controls. Button3 clears the shipment-update state and refuses to requery while either
' background worker is busy. Otherwise it calls ShowGrid and then rearranges the print buttons and
' panel according to ComboC45. ShowGrid copies the filter selections into form-level fields and
' reads mydt after ShowGrid1 runs. It then loads ShowGrid2 and ShowGrid3 for the first order, or
' with blank keys when there are no rows.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataGridView
Partial Public Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Bold_index = -1 '因為重新查訂單會重新排列，所以要將Bold_index 改為-1
        Try
            ' The flag is raised while CheckBox1 is unchecked, so any handler fired by that change
            ' can see it; Finally lowers it again even if unchecking throws.
            le出貨更新 = True
            CheckBox1.Checked = False
        Catch ex As Exception
        Finally
            le出貨更新 = False
        End Try


        If BackgroundWorkerBKCk.IsBusy Then
            MsgBox_fw("稍後處理中........................", MsgBoxStyle.OkOnly, "")
        ElseIf BackgroundWorkerEdit.IsBusy Then
            MsgBox_fw("稍後處理中........................", MsgBoxStyle.OkOnly, "")
        Else
            ' Nothing is queried until leLoadOK is set, so early clicks are ignored silently.
            If leLoadOK Then
                Try
                    myle_auto_upgd列印數 = False
                    pub_dt_PDF_印出貨單成功.Clear()
                    ShowGrid(True)
                    Button8.Visible = False
                    Button9.Visible = False
                    Button17.Visible = True
                    ' Value "3" gives the compact layout: the panel is 153 high, Button8 replaces
                    ' Button17, and Button6 moves to Label14. Any other value gives a 500-high
                    ' panel with Button9, and a blank value also shows Button8.
                    If ComboC45.SelectedValue = "3" Then
                        Button12.Enabled = False
                        Button8.Visible = True
                        Button17.Visible = False
                        Button6.Location = Label14.Location

                        Button5.Visible = False
                        Button10.Visible = False
                        panPRN_O.Height = 153
                    Else
                        Button12.Enabled = True
                        Button5.Visible = True
                        Button10.Visible = True

                        Button6.Location = Label15.Location
                        Button9.Visible = True
                        panPRN_O.Height = 500
                        If Trim(ComboC45.SelectedValue) = "" Then
                            Button8.Visible = True
                        End If

                    End If
                Catch ex As Exception
                    ShowMsg(Me, ex, Err, "", False)
                End Try
            End If
        End If
    End Sub


    Private Sub TxtC01L_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        ' The current text is passed to SelectDate and its result replaces the text; the other two
        ' date boxes behave the same way.
        TxtC01L.Text = SelectDate(TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01Q_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01Q.DoubleClick
        TxtC01Q.Text = SelectDate(TxtC01Q.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = SelectDate(TxtC01R.Text, "", False, False, False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub


    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick

        If DataGridView2.RowCount > 0 Then '有資料時執行
            If DataGridView2.CurrentCell.RowIndex >= 0 Then
                Select Case e.ColumnIndex
                    ' With C17 filled, a blank column 12 does nothing, and a filled one opens
                    ' frmItemGropList using the item cells and cells 5 and 6 of the selected
                    ' order. With C17 blank, prnItemList opens for the item in column 1.
                    Case 1
                        If (DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells("C17").Value & "").ToString.Trim <> "" Then
                            If (DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(12).Value & "").ToString.Trim = "" Then
                                Exit Sub
                            Else
                                frmItemGropList.gHelp(DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(1).Value.ToString.Trim & "", DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(2).Value.ToString.Trim & "", DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value.ToString.Trim & "", DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Value.ToString.Trim & "", DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(4).Value.ToString.Trim & "")
                                Exit Sub
                            End If
                        End If

                        Dim frmHelp As New prnItemList
                        frmHelp.Owner = Me
                        frmHelp.gHelp(DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(1).Value.ToString.Trim, "", "0")
                        Exit Sub
                    ' Only rows with a blank C17 open the detail form. It receives columns 15 and
                    ' 1, the order's column 3, both date boxes, the three filter combos and "A".
                    Case 2

                        If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells("C17").Value.ToString.Trim = "" Then
                            Dim childForm As New prnItemOrderDetial
                            childForm.Owner = Me

                            childForm.gHelp(DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(15).Value.ToString.Trim, DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(1).Value.ToString.Trim, DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value.ToString.Trim & "", TxtC01L.Text, TxtC01R.Text, ComboC45.SelectedValue, ComboPrn.SelectedValue, ComboPrn1.SelectedValue, "A")
                        End If

                    Case Else
                End Select
            End If
        End If
    End Sub

    Private Sub ShowGrid(Optional reload_db As Boolean = True)
        CheckBox1.Checked = False

        ' The selections are snapshotted into fields first, so the whole load works from one
        ' consistent set of filters.
        SN1 = ComboBoxSN.SelectedValue
        SN1X = ComboBoxSNX.SelectedValue
        CC45X = ComboC45.SelectedValue
        mylkSortTag = lkSort.Tag
        myComboBoxSNValue = ComboBoxSN.SelectedValue & ""
        CC63XX = ComboC63X.SelectedValue
        CC52X = ComboC52.SelectedValue
        CC44X = ComboPrn.SelectedValue
        CC61X = ComboPrn1.SelectedValue
        combovalue_Ck_物流單號_space = Combock5.SelectedValue & ""

        ' Called with True here and undone with False in Finally, so the reset happens even when a
        ' load step fails.
        sub_FormLoadMose(True)
        DataGridView1.Visible = False
        DataGridView2.Visible = False
        DataGridView3.Visible = False


        Try
            ShowGrid1()

            If mydt.Rows.Count > 1000 Then
                ' Any answer other than Yes empties mydt, so the code below takes the no-rows
                ' branch and loads the detail grids with blank keys.
                If MsgBox_fw(fw("資料超過1000筆，此次查詢" & mydt.Rows.Count & "筆") & vbCrLf2 & fw("建議縮小查詢範圍，避免等待過久") & vbCrLf2 & fw("如要繼續執行，請按【是】") & vbCrLf2 & fw("要【停止】，請按【否】"), MsgBoxStyle.YesNo, "") <> MsgBoxResult.Yes Then
                    mydt.Clear() '-- 清空DataTable所有資料
                End If
            End If

            If mydt.Rows.Count > 0 Then
                strOrderA01 = ""
                ' Each trimmed A01 is followed by "','", so orders X1 and X2 produce "X1','X2','".
                For intX As Integer = 0 To mydt.Rows.Count - 1
                    strOrderA01 += Trim(mydt.Rows(intX)("A01")) & "','"
                Next

                ' Only the first order's A01 and 出貨倉庫 are loaded, with reload_db passed through.
                ShowGrid2(mydt.Rows(0)("A01"), "A", mydt.Rows(0)("出貨倉庫"), reload_db, False)    '帶入第一筆訂單

                If mydt.Rows.Count > 0 Then
                    ShowGrid3(mydt.Rows(0)("A01"), "A", reload_db)
                Else
                    ShowGrid3("", "", reload_db)
                End If

            Else
                ShowGrid2("", "", "", reload_db, False)
                ShowGrid3("", "", reload_db)
            End If

        Catch ex As Exception
            Err.Description = Err.Description
            ' The error is raised again so the caller's handler reports it, as Button3 does
            ' through ShowMsg; Finally still shows the grids again.
            Err.Raise(1)
        Finally

            ' When PuC110 is "A", DataGridView3 stays hidden; for any other value, all three grids
            ' are shown.
            If PuC110 = "A" Then
                DataGridView1.Visible = True
                DataGridView2.Visible = True
                DataGridView3.Visible = False
            Else
                DataGridView1.Visible = True
                DataGridView2.Visible = True
                DataGridView3.Visible = True
            End If
            sub_FormLoadMose(False)
        End Try

    End Sub


End Class
