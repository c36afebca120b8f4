' Event handlers for a Windows Forms partial class that reset the form's grids and money fields,
' select or clear rows in DGV6, edit and check amounts in DataGridView9, and fill ComboC05 from a
' TBA166 lookup when one of four combo boxes changes. Most handlers end with SamMoney, so totals
' are recomputed after each change to the data tables. Rows of DataGridView9 and DGV6 are read
' through the same index in mydt9 and mydt6. Column 3 of mydt9 holds the amount entered, and
' column 6 holds the limit that amount is checked against.
Imports System.Data.SqlClient

Imports r1 = DorroVia.ModINV

Partial Public Class frmARToReverseAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the form. After clearing mydt4, mydt6 and mydt7 it redraws six grids, runs SamMoney
    ''' and then sub_auto_return, so the auto-return step sees totals from the refreshed data.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Paired with the False call in Finally, so the second call runs even when a redraw
            ' step throws.
            Call sub_FormLoadMose(True)

            TxtC09.Text = ""
            TxtC02.Text = "0"       '交貨預收折讓金額
            TxtC03.Text = "0"      '目前預收餘額

            mydt4.Clear()
            mydt6.Clear()
            mydt7.Clear()

            ShowGrid()
            ShowGrid2()
            ShowGrid8()
            ShowGrid3()
            ShowGrid5()
            ShowGrid9()

            Call SamMoney(False, 0)
            Call sub_auto_return()
        Catch ex As Exception
            ' Exceptions are reported through ShowMsg rather than passed to the caller.
            ShowMsg(Me, ex, Err)
        Finally
            Call sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>
    ''' Button2, Button5 and Button6 follow one pattern. Each keeps one of mydt4, mydt6 or mydt7 and
    ''' clears the other two, along with mydt, mydt3 and mydt9. It redraws the kept table, zeroes
    ''' the money text boxes and returns to the first tab.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TxtC09.Text = ""
        TxtC02.Text = "0"       '交貨預收折讓金額
        TxtC03.Text = "0"      '目前預收餘額
        TxtC04.Text = "0"
        TxtC11.Text = "0"
        mydt.Clear()
        mydt6.Clear()
        mydt7.Clear()
        mydt3.Clear()
        mydt9.Clear()
        ShowGrid4() 'mydt4
        ShowGrid2()
        ShowGrid8()
        ShowGrid5() '額外抵扣金額
        ' Totals are recomputed only after every table is cleared, so they reflect the emptied
        ' data.
        Call SamMoney(False, 0)
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TxtC09.Text = ""
        TxtC02.Text = "0"       '交貨預收折讓金額
        TxtC03.Text = "0"      '目前預收餘額
        TxtC04.Text = "0"
        TxtC11.Text = "0"
        mydt.Clear()
        mydt4.Clear()
        mydt7.Clear()
        mydt3.Clear()
        mydt9.Clear()
        ShowGrid6() 'mydt6
        ShowGrid2()
        ShowGrid8()
        ShowGrid5() '額外抵扣金額
        Call SamMoney(False, 0)
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TxtC09.Text = ""
        TxtC02.Text = "0"       '交貨預收折讓金額
        TxtC03.Text = "0"      '目前預收餘額
        TxtC04.Text = "0"
        TxtC11.Text = "0"
        mydt.Clear()
        mydt6.Clear()
        mydt4.Clear()
        mydt3.Clear()
        mydt9.Clear()
        ShowGrid7() 'mydt7
        ShowGrid2()
        ShowGrid8()
        ShowGrid5() '額外抵扣金額
        Call SamMoney(False, 0)
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Try
            Dim I As Integer = 0
            For I = 0 To mydt6.Rows.Count - 1
                mydt6.Rows(I)("SV") = "V"
                DGV6.Rows(I).DefaultCellStyle.ForeColor = GridSelectColor
                DGV6.Rows(I).DefaultCellStyle.SelectionForeColor = GridSelectColor
            Next
            Call SamMoney(False, 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reverses LinkLabel6: it clears SV on every mydt6 row, restores the unselected colour and
    ''' recomputes totals.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            Dim I As Integer = 0
            For I = 0 To mydt6.Rows.Count - 1
                mydt6.Rows(I)("SV") = ""
                DGV6.Rows(I).DefaultCellStyle.ForeColor = GridUnSelectColor
                DGV6.Rows(I).DefaultCellStyle.SelectionForeColor = GridUnSelectColor
            Next
            Call SamMoney(False, 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' LabC05's caption depends on whether TabPage5 is the selected tab. Refresh repaints the label
    ''' at once.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab.Name = "TabPage5" Then
            LabC05.Text = fw("支票存入銀行")
            LabC05.Refresh()
        Else
            LabC05.Text = fw("收款銀行")
            LabC05.Refresh()
        End If
    End Sub
    '◆帶入【預收出貨單】之【預收收款】
    Private Sub DataGridView9_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellClick
        ' Only a click on the column 0 header (RowIndex below 0) shows the hint; clicks on data
        ' cells do nothing here.
        Select Case e.ColumnIndex
            Case 0
                If e.RowIndex < 0 Then
                    Call MsgBox_fw("【預收貨款】任意列點擊2下，即可找出【預收貨款單】進行折抵。")
                End If
        End Select
    End Sub
    '查詢【預收出貨單】相關【預收貨款單】
    Private Sub DataGridView9_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellDoubleClick
        ' A double-click in column 1 collects every non-blank A01 in mydt9, each passed through
        ' SqlInsert, into one comma-joined string. For A01 values X1, blank and X2 this gives the
        ' two wrapped values with a single comma between them. The string goes to
        ' frmARAdRec.gHelp, and when gHelp returns True, arStr is handed to Sale_預收貨款.
        If e.RowIndex >= 0 Then
            Dim arStr() As String = Nothing
            Dim ffg As String = ""
            Select Case e.ColumnIndex
                Case 1
                    For mi = 0 To mydt9.Rows.Count - 1
                        If Trim(mydt9.Rows(mi)("A01") & "") <> "" Then
                            ffg = ffg & String.Format("{0},", SqlInsert(mydt9.Rows(mi)("A01")))
                        End If
                    Next
                    If ffg.Trim <> "" Then
                        ' Removes the trailing comma. The guard matters because Left throws on a
                        ' negative length, which an empty ffg would produce.
                        ffg = Microsoft.VisualBasic.Left(ffg, ffg.Length - 1)
                    End If
                    Dim o As New frmARAdRec
                    If o.gHelp(arStr, ffg) Then
                        Call Sale_預收貨款(arStr)
                    End If
                    ' The lookup form is closed and disposed whether or not a choice was made.
                    o.Close() : o.Dispose()
            End Select
            grid_chcolor(DataGridView9, "A01")
        End If
    End Sub

    ''' <summary>
    ''' Column 1 gets SelectColor, column 3 keeps whatever selection colour is already set, and
    ''' every other column resets to white.
    ''' </summary>
    Private Sub DataGridView9_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellEnter
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1
                    DataGridView9.DefaultCellStyle.SelectionBackColor = SelectColor
                Case 3
                Case Else
                    DataGridView9.DefaultCellStyle.SelectionBackColor = Color.White
            End Select
        End If
    End Sub

    ''' <summary>
    ''' On leaving any column except 3, both the selection colour and that cell's own background
    ''' return to white.
    ''' </summary>
    Private Sub DataGridView9_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellLeave
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 3
                Case Else
                    DataGridView9.DefaultCellStyle.SelectionBackColor = Color.White
                    DataGridView9.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
            End Select
        End If
    End Sub

    Private Sub DataGridView9_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellValidated
        If e.RowIndex >= 0 Then
            ' Clears the row error once a value passes validation.
            DataGridView9.Rows(e.RowIndex).ErrorText = Nothing
        End If
    End Sub

    Private Sub DataGridView9_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView9.CellValidating
        ' An empty entry skips every check and also skips the recalculation at the end.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub
        '◆錯誤訊息
        Select Case e.ColumnIndex
            Case 3
                ' A column 3 entry is rejected if IsNumeric_X fails or the number exceeds column 6
                ' of the same mydt9 row. For example, with a limit of 500, typing 600 is rejected
                ' and 500 is accepted. When rejected, e.Cancel keeps the cell in edit mode and
                ' CancelEdit restores its previous value before the message appears.
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim str As String
                    str = "錯誤!!金額，請輸入數值，勿輸入全形字體。"
                    DataGridView9.Rows(e.RowIndex).ErrorText = str
                    e.Cancel = True
                    DataGridView9.CancelEdit()
                    Call SamMoney(False, 0)
                    Call MsgBox_fw(str)
                ElseIf Convert.ToDouble(e.FormattedValue.ToString) > Convert.ToDouble(mydt9.Rows(e.RowIndex).Item(6)) Then
                    Dim str As String
                    str = "錯誤!!此次預付貨款折抵，不可超過可折抵餘額!!"
                    DataGridView9.Rows(e.RowIndex).ErrorText = str
                    e.Cancel = True
                    DataGridView9.CancelEdit()
                    Call SamMoney(False, 0)
                    Call MsgBox_fw(str)
                End If
        End Select
        ' Runs for every non-empty entry in any column, so a rejected value leads to SamMoney
        ' being called twice.
        Call SamMoney(False, 0)
        Exit Sub
    End Sub

    Private Sub DataGridView9_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellValueChanged
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 3
                    ' A non-numeric stored amount is forced to 0, so SamMoney never sums a
                    ' non-number from column 3.
                    If Not (IsNumeric(mydt9.Rows(e.RowIndex).Item(3))) Then
                        mydt9.Rows(e.RowIndex).Item(3) = 0
                    End If
                    Call SamMoney(False, 0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Having this handler, even empty, stops DataGridView from showing its default data-error
    ''' dialog.
    ''' </summary>
    Private Sub DataGridView9_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView9.DataError
    End Sub

    Private Sub DataGridView9_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView9.CellContentClick
        If e.RowIndex >= 0 Then
            If DataGridView9.RowCount <= 0 Then Exit Sub
            If DataGridView9.CurrentCell.RowIndex < 0 Then Exit Sub
            ' When only one row remains and its A01 is blank, it is the empty placeholder row, so
            ' there is nothing to delete.
            If mydt9.Rows.Count = 1 And mydt9.Rows(e.RowIndex).Item(1).ToString.Trim = "" Then Exit Sub
            Select Case e.ColumnIndex
                Case 0
                    ' Column 0 acts as a delete button. The prompt shows text 1219 followed by the
                    ' row's A01, and a result of 1 (OK) goes ahead.
                    If MsgBox_fw(MBastIn.LanguageText("1219") & strNewLine & mydt9.Rows(e.RowIndex).Item(1).ToString.Trim, MsgBoxStyle.OkCancel) = 1 Then
                        ' The last row is blanked instead of removed, so the grid always keeps one
                        ' row. Amount columns 3 and 6 get "0" so later numeric reads still work.
                        If mydt9.Rows.Count = 1 Then
                            mydt9.Rows(DataGridView9.CurrentRow.Index)(1) = "" '"A01"
                            mydt9.Rows(DataGridView9.CurrentRow.Index)(2) = "" '"A02"
                            mydt9.Rows(DataGridView9.CurrentRow.Index)(3) = "0" '"I03"
                            mydt9.Rows(DataGridView9.CurrentRow.Index)(4) = "" '"I04"
                            mydt9.Rows(DataGridView9.CurrentRow.Index)(5) = "" '"I09"
                            mydt9.Rows(DataGridView9.CurrentRow.Index)(6) = "0" '"aa006"
                            DataGridView9.ClearSelection()
                            DataGridView9.Item(1, 0).Selected = True
                        Else
                            ' With more than one row the clicked row is removed outright. The
                            ' blanking branch above addresses CurrentRow, not e.RowIndex.
                            mydt9.Rows.RemoveAt(e.RowIndex)
                        End If
                        Call SamMoney(True, 0)
                    End If
            End Select
        End If
    End Sub

    Private Sub DataGridView9_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView9.CurrentCellDirtyStateChanged
    End Sub
    '◆自動帶出【收款銀行】及【戶名】
    Private Sub ComboC43_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC43.SelectionChangeCommitted
        ' Looks up the TBA166 A01 whose C06 equals the selected value and whose C10 is empty, then
        ' sets ComboC05 to the value GetData returns. A blank selection clears ComboC05. ComboC13,
        ' ComboC63 and ComboC04 repeat this with their own values.
        If Trim(ComboC43.SelectedValue) <> "" Then
            Dim kk As String = ""
            Dim kk2 As String
            kk = String.Format(" select A01 from TBA166 where C06={0} and C10='' order by A01", SqlInsert(ComboC43.SelectedValue))
            kk2 = AdoConn1.GetData(AdoConn1, kk)
            ComboC05.SelectedValue = kk2
        Else
            ComboC05.SelectedValue = ""
        End If
    End Sub

    Private Sub ComboC13_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC13.SelectionChangeCommitted
        If Trim(ComboC13.SelectedValue) <> "" Then
            Dim kk As String = ""
            Dim kk2 As String
            kk = String.Format(" select A01 from TBA166 where C06={0} and C10='' order by A01", SqlInsert(ComboC13.SelectedValue))
            kk2 = AdoConn1.GetData(AdoConn1, kk)
            ComboC05.SelectedValue = kk2
        Else
            ComboC05.SelectedValue = ""
        End If
    End Sub

    Private Sub ComboC63_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        If Trim(ComboC63.SelectedValue) <> "" Then
            Dim kk As String = ""
            Dim kk2 As String
            kk = String.Format(" select A01 from TBA166 where C06={0} and C10='' order by A01", SqlInsert(ComboC63.SelectedValue))
            kk2 = AdoConn1.GetData(AdoConn1, kk)
            ComboC05.SelectedValue = kk2
        Else
            ComboC05.SelectedValue = ""
        End If
    End Sub

    Private Sub ComboC04_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC04.SelectionChangeCommitted
        If Trim(ComboC04.SelectedValue) <> "" Then
            Dim kk As String = ""
            Dim kk2 As String
            kk = String.Format(" select A01 from TBA166 where C06={0} and C10='' order by A01", SqlInsert(ComboC04.SelectedValue))
            kk2 = AdoConn1.GetData(AdoConn1, kk)
            ComboC05.SelectedValue = kk2
        Else
            ComboC05.SelectedValue = ""
        End If
    End Sub

End Class
