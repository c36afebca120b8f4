' Shows a per-row count of unshipped orders for a chosen date window and lets the user drill into
' each row. gHelp fills the window choices, restores a stored choice into Combomonth, loads the
' grid through ShowGrid and then either shows the form modally or closes it when nothing is
' listed. ShowGrid turns the selected value into a date range and a warehouse SQL filter, fills a
' DataTable through fun_訂單Flag, and binds it to DataGridView1 by fixed column positions. The link
' label and grid clicks rebuild the same date range and open detail forms. LabelRE reading "1"
' after a dialog returns triggers a grid reload.
Imports DorroVia.Fun_App10
Imports DorroVia.Fun_App

Public Class frmItemList2
    Dim cPrnNum As String
    Dim nMaxLine As Integer = 46
    Dim bolTLCler = True
    Dim prWhID As String
    Dim strClass As String


    Private Sub prnItemList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
    ''' <summary>
    ''' Fixed column positions in the table returned by fun_訂單Flag; hiding, formatting and click
    ''' handling all depend on the columns arriving in this order.
    ''' </summary>
    Dim ColC63 As Short = 0
    Dim Col據點 As Short = 1
    Dim Col訂單未出 As Short = 2
    Dim Col缺貨商品數 As Short = 3
    Dim Col可出貨 As Short = 4
    Dim Col缺貨 As Short = 5
    Dim Col已列印 As Short = 6
    Dim Col訂單狀況 As Short = 7

    ''' <summary>
    ''' Entry point: the caller should use this rather than Show, because it decides whether the
    ''' modal dialog opens at all. It returns True on both paths.
    ''' </summary>
    Public Function gHelp(ByVal strCLS As String) As Boolean
        Text = fw("訂單未出貨(單據筆數)")
        lblMonth.Text = fw("訂單未出篩選")
        ' Parallel arrays: each value at an index pairs with the caption at the same index.
        ' "_7"/"_14" are day windows, "0"-"12" month counts, "99"/"88" special cases and "" all
        ' orders.
        Dim user_value(9) As String
        Dim user_name(9) As String

        user_value(0) = "0"
        user_name(0) = "今日新訂單"

        user_value(1) = "_7"
        user_name(1) = "7 日內未出"
        user_value(2) = "_14"
        user_name(2) = "14 日內未出"

        user_value(3) = "99"
        user_name(3) = "【今日】預計出貨"
        user_value(4) = "88"
        user_name(4) = "【超過】預計出貨"

        user_value(5) = "1"
        user_name(5) = "1 個月內未出"
        user_value(6) = "2"
        user_name(6) = "2 個月內未出"
        user_value(7) = "3"
        user_name(7) = "3 個月內未出"
        user_value(8) = "12"
        user_name(8) = "1 年內未出"

        user_value(9) = ""
        user_name(9) = "全部未出訂單"

        Dim cdItem As String

        ComboListsNotDB(Combomonth, user_value, user_name)

        ' cdItem starts empty, and whatever ini_rw leaves in it is trimmed and matched, so an
        ' empty or unknown result falls to the default.
        cdItem = ""
        ini_rw("DorroVia_frmItemList2", "Combomonth", cdItem, False, True)
        cdItem = Trim(cdItem)
        Select Case cdItem
            ' The literal "space" stands for the empty "all orders" value, since a blank result
            ' cannot be told apart from nothing being stored.
            Case "space"
                Combomonth.SelectedValue = ""
            Case "_7", "_14"
                Combomonth.SelectedValue = cdItem
            Case "0", "1", "2", "3", "12"
                Combomonth.SelectedValue = cdItem
            Case "99", "88"
                Combomonth.SelectedValue = cdItem
            ' Any unrecognised value selects "3".
            Case Else
                Combomonth.SelectedValue = "3"
        End Select

        ' The link is shown only when PuC109 is not "B" and PuWarehouseNoLock is False.
        If PuC109 = "B" Then
            LinkLabWHall.Visible = False
        ElseIf Not PuWarehouseNoLock Then
            LinkLabWHall.Visible = True
        Else
            LinkLabWHall.Visible = False
        End If

        ' With reload True, an empty result switches the combo to "" and reloads once. So reaching
        ' the Else branch means even the full range is empty.
        ShowGrid(True)
        If DataGridView1.Rows.Count() >= 1 Then
            DataGridView1.Visible = True
            ShowDialog()
        Else
            DataGridView1.Visible = False
            ' Shrinks the form by the hidden grid's width before the message appears.
            Width -= DataGridView1.Width
            MsgBox_fw("訂單皆已出貨", MsgBoxStyle.OkOnly, "")
            Close()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens the order detail form across all rows, passing an empty MC63. The date range is built
    ''' the same way as in ShowGrid.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabWHall.LinkClicked
        Dim mcustom As String
        Dim mdate2 As String = cdays()
        Select Case Combomonth.SelectedValue
            Case "_7"
                mcustom = getDayDateAdd_yyyy_MM_dd(-6)
                mdate2 = getDay_yyyy_MM_dd()
            Case "_14"
                mcustom = getDayDateAdd_yyyy_MM_dd(-13)
                mdate2 = getDay_yyyy_MM_dd()
            Case Else
                If Combomonth.SelectedValue <> "" Then
                    ' For month values the start is today minus N months, and month_between then
                    ' adjusts both ends. The value is converted from the combo's string by the
                    ' subtraction.
                    mcustom = FormatDay(DateAdd(DateInterval.Month, -Combomonth.SelectedValue, CDate(cdays)), "yyyy/MM/dd")
                    Call month_between(cdays, CDbl_X(Combomonth.SelectedValue), mcustom, mdate2, True)
                Else
                    mcustom = "2000/01/01"
                End If
        End Select
        Dim MC63 = ""
        Dim myfrm As New frmCustOrderIn2
        myfrm.Owner = Me
        ' "99" covers today only and "88" runs from 2000/01/01 to yesterday. Both pass False as
        ' the fifth argument; every other window passes True.
        Select Case Combomonth.SelectedValue & ""
            Case "99"
                mcustom = cdays()
                mdate2 = cdays()
                myfrm.gHelp(Me.Name, MC63, mcustom, mdate2, False, "", "")
            Case "88"
                mcustom = "2000/01/01"
                mdate2 = FormatDay(DateAdd(DateInterval.Day, -1, CDate(cdays)), "yyyy/MM/dd")
                myfrm.gHelp(Me.Name, MC63, mcustom, mdate2, False, "", "")
            Case Else
                myfrm.gHelp(Me.Name, MC63, mcustom, mdate2, True, "", "")
        End Select
        ' The dialog has returned by now, so it is closed and disposed here.
        myfrm.Close()
        myfrm.Dispose()
        If LabelRE.Text = "1" Then
            ShowGrid()
            LabelRE.Text = "0"
        End If
    End Sub

    Private Sub prnItemList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        Combomonth.BackColor = UnLockColor
        ms_ttf(Me, "微軟正黑體")
        ' ShowDialog in gHelp raises Load, so the grid is queried a second time here with the same
        ' fallback.
        ShowGrid(True)
    End Sub
    ''' <summary>
    ''' reload True allows one fallback to the "all orders" window when the result is empty; the
    ''' nested call passes False, so it cannot recurse again.
    ''' </summary>
    Private Sub ShowGrid(Optional reload As Boolean = False)
        Dim iRow As Short = 0
        Dim myTable As DataTable = New DataTable
        Dim Sql_date, Fm_date As String
        Fm_date = Cdays()
        Dim sqlwh As String
        ' For "99" and "88" this Else branch also runs and treats the code as a month count; its
        ' dates are then replaced in the second Select.
        Select Case Combomonth.SelectedValue
            Case "_7"
                Sql_date = getDayDateAdd_yyyy_MM_dd(-6)
                Fm_date = getDay_yyyy_MM_dd()
            Case "_14"
                Sql_date = getDayDateAdd_yyyy_MM_dd(-13)
                Fm_date = getDay_yyyy_MM_dd()
            Case Else
                If Combomonth.SelectedValue <> "" Then
                    Sql_date = FormatDay(DateAdd(DateInterval.Month, -Combomonth.SelectedValue, CDate(cdays)), "yyyy/MM/dd")
                    Call month_between(cdays, CDbl_X(Combomonth.SelectedValue), Sql_date, Fm_date, True)
                Else
                    Sql_date = "2000/01/01"
                End If
        End Select
        Try
            ' The warehouse filter has three branches: the in-lock SQL, no filter for PuC109 "B"
            ' or no lock, otherwise a condition built from PuWarehouse.
            If PuWarehouseInLock Then
                sqlwh = PuWarehouse_InWhId_sql
            ElseIf PuC109 = "B" Or PuWarehouseNoLock Then
                sqlwh = ""
            Else
                sqlwh = SqlInsert(PuWarehouse, False)
            End If


            myTable.Clear()
            Dim sMsgErr As String
            sMsgErr = ""
            Dim intOut As Integer = 0
            Dim intOutOvered As Integer = 0
            Dim intFM1to12 As Integer = 0, intFM1to4 As Integer = 0
            Dim intDefout As Integer = 0
            Dim mSdate As String = Cdays()
            Dim mEdate As String = Cdays()
            ' The two special windows put their range in the fifth and sixth arguments with empty
            ' third and fourth. The other windows pass the range third and fourth, with today in
            ' the later pair.
            Select Case Combomonth.SelectedValue
                Case "99"
                    Sql_date = cdays()
                    Fm_date = cdays()
                    '-&A01.尚未出件！採購不自動下訂的單
                    If Not fun_訂單Flag(AdoConn1, "A", "", "", Sql_date, Fm_date, sqlwh, myTable, intOut, intFM1to12, intFM1to4, intOutOvered, intDefout, sMsgErr) Then
                        ' A failed fill raises with the returned message, so the Catch below
                        ' reports it and the Finally still runs.
                        Err().Description = sMsgErr : Err().Raise(1)
                    End If

                Case "88"
                    Sql_date = "2000/01/01"
                    Fm_date = FormatDay(DateAdd(DateInterval.Day, -1, CDate(cdays)), "yyyy/MM/dd")
                    If Not fun_訂單Flag(AdoConn1, "A", "", "", Sql_date, Fm_date, sqlwh, myTable, intOut, intFM1to12, intFM1to4, intOutOvered, intDefout, sMsgErr) Then
                        Err().Description = sMsgErr : Err().Raise(1)
                    End If
                Case Else
                    '-&A01.尚未出件！採開啟本窗
                    If Not fun_訂單Flag(AdoConn1, "A", Sql_date, Fm_date, mSdate, mEdate, sqlwh, myTable, intOut, intFM1to12, intFM1to4, intOutOvered, intDefout, sMsgErr) Then
                        Err().Description = sMsgErr : Err().Raise(1)
                    End If
            End Select

            ' Binding replaces any previous table; the column indices below assume fun_訂單Flag
            ' produced at least eight columns.
            DataGridView1.DataSource = myTable
            With DataGridView1

                .RowHeadersWidth = 25
                '3.設定儲存格顯示的欄數
                .Columns.Item(ColC63).Visible = False
                .Columns.Item(Col缺貨商品數).Visible = False

                .Columns.Item(Col可出貨).Visible = False
                .Columns.Item(Col缺貨).Visible = False
                .Columns.Item(Col已列印).Visible = False

                fw_gridhand(DataGridView1)

                ' Sorting is disabled so that row order stays as returned by the query.
                For iRow = 0 To .ColumnCount - 1
                    .Columns(iRow).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(iRow).SortMode = DataGridViewColumnSortMode.NotSortable
                    If iRow = Col缺貨商品數 Then
                        .Columns(iRow).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(iRow).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                Next
            End With

            ' Rows whose first column trims to "Z0000" are tinted, with the same colour when
            ' selected so the tint persists.
            For iRow = 0 To DataGridView1.Rows.Count() - 1
                If Trim(DataGridView1.Rows(iRow).Cells(ColC63).Value.ToString) = "Z0000" Then
                    DataGridView1.Rows(iRow).DefaultCellStyle.BackColor = Color.MistyRose
                    DataGridView1.Rows(iRow).DefaultCellStyle.SelectionBackColor = Color.MistyRose
                End If

            Next

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' The fallback runs even after an error, as long as the table is empty.
            If reload Then
                If myTable.Rows.Count = 0 Then
                    Combomonth.SelectedValue = ""
                    ShowGrid(False)
                End If
            End If
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        ' Uses the current row rather than e.RowIndex, and ignores rows with a blank first cell.
        If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case e.ColumnIndex
            ' Rebuilds the combo's date range, then opens frmCustOrderIn2 for the clicked row.
            Case Col訂單未出

                Dim mdate1 As String
                Dim mdate2 As String = cdays()
                Select Case Combomonth.SelectedValue
                    Case "_7"
                        mdate1 = getDayDateAdd_yyyy_MM_dd(-6)
                        mdate2 = getDay_yyyy_MM_dd()
                    Case "_14"
                        mdate1 = getDayDateAdd_yyyy_MM_dd(-13)
                        mdate2 = getDay_yyyy_MM_dd()
                    Case Else
                        If Combomonth.SelectedValue <> "" Then
                            mdate1 = FormatDay(DateAdd(DateInterval.Month, -Combomonth.SelectedValue, CDate(cdays)), "yyyy/MM/dd")
                            Call month_between(cdays, CDbl_X(Combomonth.SelectedValue), mdate1, mdate2, True)
                        Else
                            mdate1 = "2000/01/01"
                        End If
                End Select

                Dim MC63 As String = ""
                ' A "Z0000" row opens the detail with an empty MC63, which is the same argument
                ' the all-rows link passes.
                If Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColC63).Value & "") = "Z0000" Then
                    MC63 = ""
                Else
                    MC63 = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColC63).Value & ""
                End If
                Dim myfrm As New frmCustOrderIn2
                myfrm.Owner = Me
                Select Case Combomonth.SelectedValue & ""
                    Case "99"
                        mdate1 = cdays()
                        mdate2 = cdays()
                        myfrm.gHelp(Me.Name, MC63, mdate1, mdate2, False, "", "")
                    Case "88"
                        mdate1 = "2000/01/01"
                        mdate2 = FormatDay(DateAdd(DateInterval.Day, -1, CDate(cdays)), "yyyy/MM/dd")
                        myfrm.gHelp(Me.Name, MC63, mdate1, mdate2, False, "", "")
                    Case Else
                        myfrm.gHelp(Me.Name, MC63, mdate1, mdate2, True, "", "")
                End Select
                myfrm.Close()
                myfrm.Dispose()
                ' The grid reloads only when LabelRE reads "1" after the dialog closes; resetting
                ' it to "0" prevents a repeat reload on the next click.
                If LabelRE.Text = "1" Then
                    ShowGrid()
                    LabelRE.Text = "0"
                End If
            ' The names are swapped in this branch: mdate2 holds the start and mdate1 the end, and
            ' both are passed in that order to prnItemOrderMoth with the "A" code.
            Case Col缺貨商品數

                Dim mdate2 As String
                Dim mdate1 As String = cdays()
                If Combomonth.SelectedValue <> "" Then
                    mdate2 = FormatDay(DateAdd(DateInterval.Month, -Combomonth.SelectedValue, CDate(cdays)), "yyyy/MM/dd")
                    Call month_between(cdays, CDbl_X(Combomonth.SelectedValue), mdate2, mdate1, True)
                Else
                    mdate2 = "2000/01/01"
                End If
                Dim MC63 As String = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColC63).Value & ""
                Dim myfrm As New prnItemOrderMoth
                myfrm.Owner = Me
                myfrm.gHelp("A", Me.Name, MC63, mdate2, mdate1, "", "")
                myfrm.Close()
                myfrm.Dispose()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Fires only on a user choice, not on code that sets SelectedValue, and reloads without the
    ''' empty-result fallback.
    ''' </summary>
    Private Sub Combomonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Combomonth.SelectionChangeCommitted
        ShowGrid()
    End Sub

    ''' <summary>
    ''' Opens frmMainprnOrder modally, and the grid is not refreshed afterwards.
    ''' </summary>
    Private Sub LinkLabelOrder_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelOrder.LinkClicked
        Dim myfrm As New frmMainprnOrder
        myfrm.Owner = Me
        myfrm.ShowDialog()
    End Sub
End Class
