' Shows a grid of payable amounts per row and lets the user open a detail list for one row's
' not-yet-due or due amounts. gHelp fills the due-state filter combo and loads the grid through
' ShowGrid. It only shows the dialog if rows came back, and changing the filter reloads the grid.
' Clicking an amount cell reads the row's hidden code, name and day count from fixed column
' positions and passes a date range to prnAPLIst.
Imports EZTDLL.Fun_App10

Public Class frmItemList9

    Private cPrnNum As String
    Private nMaxLine As Integer = 46
    Private bolTLCler = True

    Private prWhID As String   '發票 第1張頁面 記錄的倉庫選擇
    Private strClass As String '大盤商進貨 銷退

    ''' <summary>
    ''' Fixed column positions of the table returned by fun_整批付款Flag; both the formatting loop and
    ''' the click handler depend on this order.
    ''' </summary>
    Dim ColC04 As Short = 0
    Dim ColC04N As Short = 1
    Dim ColAmt1 As Short = 2
    Dim ColAmt2 As Short = 3
    Dim ColQty As Short = 4
    '-------------------------------整批付款-----------------------------------------------
    Private Sub prnItemList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Always returns True. When no rows load, the form is closed without being shown and a message
    ''' is given instead.
    ''' </summary>
    Public Function gHelp(ByVal strCLS As String) As Boolean

        Me.Text = fw("整批付款")

        '付款 選項
        Dim SaveVal(2) As String
        Dim SavaTxt(2) As String
        SaveVal(0) = ""
        SavaTxt(0) = "不區分"
        SaveVal(1) = "A"
        SavaTxt(1) = "到期"
        SaveVal(2) = "B"
        SavaTxt(2) = "未到期"
        ' An empty value means no filtering; A and B are passed unchanged to the data function
        ' through ShowGrid.
        Fun_Days.ComboListsNotDB(Combomonth, SaveVal, SavaTxt)
        Combomonth.SelectedValue = "" '顯示全部

        ShowGrid(True)

        If DataGridView1.Rows.Count >= 1 Then
            DataGridView1.Visible = True
            Me.ShowDialog()
        Else
            '無應付帳款
            DataGridView1.Visible = False
            Me.Width = Me.Width - DataGridView1.Width
            Fun_Days.MsgBox_fw("應付帳款 已付款")
            Me.Close()
        End If

        Return True
    End Function

    Private Sub prnItemList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = MBastIn.AppFromIcon

        ' Load runs when ShowDialog shows the form, so the title set in gHelp is the text that
        ' gets the optional form-name prefix.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Text

        Fun_frmAuto.SetFontSize(Me)
        Combomonth.BackColor = Fun_Days.UnLockColor

        Fun_Days.ms_ttf(Me, "微軟正黑體")

    End Sub

    Private Sub ShowGrid(Optional ByVal reload As Boolean = False)
        Dim i As Short = 0
        Dim ds_Happy As New DataTable
        Try
            ds_Happy.Clear()
            Dim Msg As String = ""

            ' On failure the message from the data function is turned into a VB error, so the
            ' Catch block reports it through ShowMsg.
            If Not Fun_App10.fun_整批付款Flag(AdoConn1, ds_Happy,
                    Combomonth.SelectedValue, PuWarehouse_InWhId_sql, Msg) Then
                Err.Description = Msg
                Err.Raise(1)
            End If

            DataGridView1.DataSource = ds_Happy

            With DataGridView1
                .RowHeadersWidth = 25
                ' Column 0 holds the code passed to prnAPLIst; it is hidden but still read on
                ' click.
                .Columns(ColC04).Visible = False

                fw_gridhand(DataGridView1)

                For i = 0 To .ColumnCount - 1
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    Select Case i
                        Case ColAmt1, ColAmt2
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case ColQty
                            .Columns(i).DefaultCellStyle.Format = "##,##0"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                Next

            End With

        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        Finally
            ' This runs even after an error. With reload set and an empty result, the filter is
            ' reset to empty and the grid is loaded once more. That call passes no reload flag, so
            ' it cannot recurse further.
            If reload AndAlso ds_Happy.Rows.Count = 0 Then
                Combomonth.SelectedValue = ""
                ShowGrid()
            End If
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        With DataGridView1
            ' Header clicks give a RowIndex of -1.
            If e.RowIndex < 0 Then Exit Sub
            Select Case e.ColumnIndex

                Case ColAmt1 '應付帳款未到期
                    Dim 起 As String
                    起 = "2099/12/31"
                    Dim wrn As String
                    Dim FDay As String
                    Dim CUSTNO As String
                    ' Column 4 is used as a day count; a blank or non-numeric value counts as 0.
                    wrn = .Rows(DataGridView1.CurrentRow.Index).Cells(ColQty).Value & ""
                    CUSTNO = .Rows(DataGridView1.CurrentRow.Index).Cells(ColC04).Value & ""
                    Dim Cname As String = .Rows(DataGridView1.CurrentRow.Index).Cells(ColC04N).Value & ""
                    If Not IsNumeric(wrn) Then wrn = "0"
                    ' The not-due range runs from the current day minus wrn days up to a
                    ' far-future bound; with wrn 30 it starts 30 days before the current day.
                    FDay = FormatDay(DateAdd(DateInterval.Day, -wrn, CDate(Fun_Days.Cdays)), "yyyy/MM/dd")
                    '1.未到期
                    Dim frmAPList As New prnAPLIst
                    frmAPList.Owner = Me
                    frmAPList.gHelp(CUSTNO, Cname, FDay, 起)
                    ' A new instance is created per click, then closed and disposed after its
                    ' gHelp returns.
                    frmAPList.Close() : frmAPList.Dispose()

                Case ColAmt2 '應付帳款到期(過期)
                    Dim 起 As String
                    起 = "2000/01/01"
                    Dim wrn As String
                    Dim FDay As String = ""
                    Dim CUSTNO As String
                    wrn = .Rows(DataGridView1.CurrentRow.Index).Cells(ColQty).Value & ""
                    CUSTNO = .Rows(DataGridView1.CurrentRow.Index).Cells(ColC04).Value & ""
                    Dim Cname As String = .Rows(DataGridView1.CurrentRow.Index).Cells(ColC04N).Value & ""
                    If Not IsNumeric(wrn) Then wrn = "0"
                    ' The due range runs from a far-past bound up to wrn+1 days before the current
                    ' day, so it ends the day before the not-due range starts. With wrn 30 it ends
                    ' 31 days back. Although wrn is a string, + with 1 converts it to a number
                    ' rather than concatenating.
                    FDay = FormatDay(DateAdd(DateInterval.Day, -(wrn + 1), CDate(Fun_Days.Cdays)), "yyyy/MM/dd")
                    Dim frmAPList As New prnAPLIst
                    frmAPList.Owner = Me
                    frmAPList.gHelp(CUSTNO, Cname, 起, FDay)
                    frmAPList.Close() : frmAPList.Dispose()
            End Select
        End With
    End Sub

    Private Sub Combomonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Combomonth.SelectionChangeCommitted
        ' Called with True before and False in Finally, so the False call happens even if ShowGrid
        ' throws. Exceptions are swallowed here because ShowGrid reports its own.
        Fun_Days.sub_FormLoadMose(True)
        Try
            ShowGrid()
        Catch ex As Exception
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub
End Class
