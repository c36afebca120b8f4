' Lists rows returned by fun_整批收款Flag for the due-status filter chosen in Combomonth, and lets the
' user drill into a row's amounts through prnARLIst. gHelp fills the combo, loads the grid with a
' fallback to the unfiltered view, and then shows the form modally, or shows a message and closes
' when nothing is returned. Clicking either amount column builds a date range from that row's
' ColQty day count and Cdays, and opens prnARLIst with the range.
Imports EZINVOICE

Public Class frmItemList8
    Dim cPrnNum As String  '報表筆數
    Dim nMaxLine As Integer = 46   '報表行數
    Dim bolTLCler = True  '棍底色
    Dim prWhID, strClass As String

    Private Sub prnItemList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the caption before ShowDialog raises Load, so the name prefix added in Load goes in
    ''' front of this caption. The combo values are "" (no filter), "A" and "B". Returns True
    ''' whether or not the form was shown.
    ''' </summary>
    Public Function gHelp(ByVal strCLS As String) As Boolean
        Me.Text = fw("整批收款")
        Dim AryRole(2), AryRoleName(2) As String
        AryRole(0) = "" : AryRoleName(0) = "不區分"
        AryRole(1) = "A" : AryRoleName(1) = "到期"
        AryRole(2) = "B" : AryRoleName(2) = "未到期"
        ComboListsNotDB(Combomonth, AryRole, AryRoleName)
        Combomonth.SelectedValue = ""
        ' Passing True lets ShowGrid fall back to the empty filter if the first query returns no
        ' rows.
        Call ShowGrid(True)
        If DataGridView1.Rows.Count >= 1 Then
            DataGridView1.Visible = True
            Me.ShowDialog()
        Else
            DataGridView1.Visible = False
            Me.Width = Me.Width - DataGridView1.Width
            MsgBox_fw("應收帳款 已收款", MsgBoxStyle.OkOnly, "")
            Me.Close()
        End If
        Return True
    End Function

    Private Sub prnItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)

        Combomonth.BackColor = UnLockColor
        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Failures from the query call are raised as errors carrying strEXEC, then reported through
    ''' ShowMsg rather than thrown to the caller.
    ''' </summary>
    Private Sub ShowGrid(Optional ByVal reload As Boolean = False)
        Dim Rowc As Int16

        Dim tb1 As New DataTable
        Try
            tb1.Clear()
            Dim strEXEC As String = ""
            If Not fun_整批收款Flag(AdoConn1, tb1, Combomonth.SelectedValue, PuWarehouse_InWhId_sql, strEXEC, "") Then
                Err.Description = strEXEC
                Err.Raise(1)
            End If

            DataGridView1.DataSource = tb1
            With DataGridView1
                .RowHeadersWidth = 25
                .Columns(ColC04).Visible = False
                fw_gridhand(DataGridView1)
                For Rowc = 0 To .ColumnCount - 1
                    .Columns(Rowc).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(Rowc).SortMode = DataGridViewColumnSortMode.NotSortable '取消排序
                    Select Case Rowc
                        Case ColAmt1, ColAmt2
                            .Columns(Rowc).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(Rowc).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case ColQty
                            .Columns(Rowc).DefaultCellStyle.Format = "##,##0"
                            .Columns(Rowc).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                Next
            End With
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Finally also runs after a failed query, when tb1 is still empty. The inner call
            ' omits reload, so at most one retry with the filter cleared takes place.
            If reload AndAlso tb1.Rows.Count = 0 Then
                Combomonth.SelectedValue = ""
                Call ShowGrid()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' These fixed column positions must match the column order of the table from fun_整批收款Flag.
    ''' Column ColC04 is kept in the data but hidden.
    ''' </summary>
    Dim ColC04 As Short = 0, ColC04N As Short = 1, ColAmt1 As Short = 2, ColAmt2 As Short = 3, ColQty As Short = 4

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex >= 0 Then
            ' Cell values are read from CurrentRow instead of e.RowIndex.
            If e.ColumnIndex = ColAmt1 Then
                Dim strDate1, strDate2, Qty, C04, C04N As String

                strDate1 = "2099/12/31"
                Qty = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColQty).Value & ""
                C04 = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColC04).Value & ""
                C04N = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColC04N).Value & ""
                ' A non-numeric day count becomes 0, so strDate2 equals Cdays here and falls one
                ' day before it in the ColAmt2 branch.
                If Not IsNumeric(Qty) Then Qty = "0"

                ' For Qty 30, the range runs from 30 days before Cdays up to the fixed far-future
                ' end date.
                strDate2 = FormatDay(DateAdd(DateInterval.Day, -CDbl(Qty), CDate(Cdays)), "yyyy/MM/dd") ''找到指定日期

                Dim prnClass As New DorroVia.prnARLIst
                prnClass.gHelp(C04, C04N, strDate2, strDate1, False, "1")
                prnClass.Close()
                prnClass.Dispose()
            ElseIf e.ColumnIndex = ColAmt2 Then
                Dim strDate1, strDate2, Qty, C04, C04N As String

                strDate1 = "2000/01/01"
                strDate2 = ""
                Qty = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColQty).Value & ""
                C04 = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColC04).Value & ""
                C04N = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ColC04N).Value & ""
                If Not IsNumeric(Qty) Then Qty = "0"

                ' The extra day keeps this range apart from the ColAmt1 range. For Qty 30, it runs
                ' from the fixed early start to 31 days before Cdays.
                strDate2 = FormatDay(DateAdd(DateInterval.Day, -(CDbl(Qty) + 1), CDate(Cdays)), "yyyy/MM/dd") ''找到指定日期

                Dim prnClass As New DorroVia.prnARLIst
                prnClass.gHelp(C04, C04N, strDate1, strDate2, True, "1")
                prnClass.Close()
                prnClass.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Finally block makes sure sub_FormLoadMose(False) runs after sub_FormLoadMose(True) even
    ''' if ShowGrid throws.
    ''' </summary>
    Private Sub Combomonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combomonth.SelectionChangeCommitted
        Call sub_FormLoadMose(True)
        Try
            Call ShowGrid()
        Catch
        Finally
            Call sub_FormLoadMose(False)
        End Try
    End Sub
End Class
