' Builds a bank ledger report on a form. The user picks a date range and optional account,
' category and source filters. pri_TSQ_dt then reads the matching TBB159 records plus the sum of
' all earlier ones, and showGrid turns them into rows of the shared mydt table with a running
' balance and a totals row. mydt is bound to DataGridView1, which is restyled, and clicking its
' first column opens the matching transaction form. cmdExcel_Click reuses mydt, running the query
' first only if it is empty, then exports the grid.
Imports System
Imports System.Web
Imports System.Drawing.Printing
Imports System.Text
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Public Class prnAccBankList

    ''' <summary>
    ''' Holds the rows shown in DataGridView1; showGrid clears and refills it, and cmdExcel_Click
    ''' checks its row count to decide whether to query first. Every column is a string, so
    ''' formatted amounts and labels such as 上期餘額 and 合計 can share them.
    ''' </summary>
    Dim mydt As New DataTable

    Private Sub prnAccountschedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        If PubleTest Then Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        mydt.Columns.Add("往來編號", GetType(String))
        mydt.Columns.Add("交易日期", GetType(String))
        mydt.Columns.Add("提出", GetType(String))
        mydt.Columns.Add("存入", GetType(String))
        mydt.Columns.Add("餘額", GetType(String))
        mydt.Columns.Add("往來分類", GetType(String))
        mydt.Columns.Add("來源單別", GetType(String))
        mydt.Columns.Add("來源單號", GetType(String))
        mydt.Columns.Add("備註", GetType(String))
        mydt.Columns.Add("排序", GetType(String))
        mydt.Columns.Add("Color", GetType(String))

        ' The default range runs from the first of the current month to Cdays(); InvariantCulture
        ' keeps the slash separators whatever the regional date settings are.
        TxtDay1.Text = DateTime.Now.ToString("yyyy/MM/01", System.Globalization.CultureInfo.InvariantCulture)
        TxtDay2.Text = Cdays()
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor

        ' Account choices come from TBA166 keyed by A01, which pri_TSQ_dt matches against
        ' TBB159.C05.
        ComboLists(ComboC05, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "不區分", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' Codes and labels are paired by index. The empty code at index 0 means no filter:
        ' pri_TSQ_dt skips the condition for an empty value, and showGrid shows the opening
        ' balance and 餘額 only when both ComboC06 and ComboC12 are empty.
        Dim ary01() As String, ary02() As String
        ReDim ary01(5) : ReDim ary02(5)
        ary01(0) = "" : ary02(0) = "不區分"
        ary01(1) = "A" : ary02(1) = "提出"
        ary01(2) = "B" : ary02(2) = "存入"
        ary01(3) = "C" : ary02(3) = "利息收入"
        ary01(4) = "D" : ary02(4) = "利息支出"
        ary01(5) = "E" : ary02(5) = "手續費"
        ComboListsNotDB(ComboC06, ary01, ary02)
        ComboC06.SelectedValue = ""
        ReDim ary01(5) : ReDim ary02(5)
        ary01(0) = "" : ary02(0) = "不區分"
        ' "X" is a marker that pri_TSQ_dt turns into C12='' to select records with an empty 來源單別;
        ' the other entries use the source codes held by AdoConn1.
        ary01(1) = "X" : ary02(1) = "手動輸入"
        ary01(2) = AdoConn1.puACC_InCode_整批收款 : ary02(2) = "整批收款"
        ary01(3) = AdoConn1.puACC_InCode_整批付款 : ary02(3) = "整批付款"
        ary01(4) = AdoConn1.puACC_InCode_應收票據 : ary02(4) = "應收票據"
        ary01(5) = AdoConn1.puACC_InCode_應付票據 : ary02(5) = "應付票據"
        ComboListsNotDB(ComboC12, ary01, ary02)
        ComboC12.SelectedValue = ""

    End Sub

    Private Sub prnAccountschedule_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub cmdQuest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuest.Click
        ' The grid stays hidden while it is rebound and restyled, and Finally shows it again even
        ' if showGrid throws.
        DataGridView1.Visible = False
        Try
            showGrid()
        Catch ex As Exception

        Finally
            DataGridView1.Visible = True
        End Try
    End Sub

    Private Sub showGrid()
        Dim dt As New DataTable, dt1 As New DataTable
        Dim errMessage As String = ""
        Dim strWhere As New Text.StringBuilder
        Dim i As Integer = 0
        Try
            ' Only the case where both dates are empty is rejected here.
            If TxtDay1.Text.Trim = "" And TxtDay2.Text.Trim = "" Then
                Err.Description = fw("請輸入 往來日期區間") : Err.Raise(1)
            End If
            ' Hiding the buttons stops another query or export from starting while this one runs;
            ' Finally restores them.
            cmdQuest.Visible = False
            cmdExcel.Visible = False
            Button2.Visible = False

            ProgressBar1.Visible = False : ProgressBar1.Value = 0

            Dim strtota As String = ""
            ' Fills dt with the records in range and strtota with the sum of C09*C10 before
            ' TxtDay1. The Boolean result is ignored, so failure is detected only through a
            ' non-empty errMessage.
            Call pri_TSQ_dt(dt, strtota, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage : Err.Raise(1)
            End If
            If dt.Rows.Count = 0 Then
                MsgBox_fw("無相關資料", MsgBoxStyle.OkOnly, "")
                Return
            End If

            ProgressBar1.Maximum = dt.Rows.Count : ProgressBar1.Minimum = 0 : ProgressBar1.Value = 0
            i = 0
            Dim dblTotA As Decimal = 0
            Dim dblTotA_sum As Decimal = 0, dblTotc09_0 As Decimal = 0, dblTotc09_1 As Decimal = 0
            Dim mydr As DataRow

            mydt.Clear()
            ' Each record adds C09*C10 to dblTotA, so 餘額 is a running balance in query order (C01
            ' then C15). dblTotc09_0 and dblTotc09_1 collect the deposit and withdrawal totals for
            ' the final row.
            For Each dr In dt.Rows
                i = i + 1
                ' The opening row is added once, before the first record, and only when no
                ' category or source filter is set, because strtota is filtered by account and
                ' date only.
                If Fun_App10.Trim(ComboC06.SelectedValue) = "" And Fun_App10.Trim(ComboC12.SelectedValue) = "" And i = 1 Then
                    mydr = mydt.NewRow()
                    mydr("往來編號") = ""
                    mydr("交易日期") = "上期餘額"
                    mydr("提出") = ""
                    mydr("存入") = ""
                    mydr("餘額") = FormatRound(CDBL_X(strtota), False, False)
                    mydr("往來分類") = ""
                    mydr("來源單別") = ""
                    mydr("來源單號") = ""
                    mydr("備註") = ""
                    mydr("排序") = i
                    mydr("Color") = ""
                    mydt.Rows.Add(mydr)
                    ' The opening balance seeds the running balance and is counted into the totals
                    ' by sign. For example, strtota 1000 adds 1000 to the deposit total, -300 adds
                    ' 300 to the withdrawal total, and zero falls into the withdrawal branch as 0.
                    dblTotA = CDBL_X(strtota)
                    If CDBL_X(dblTotA) > 0 Then
                        dblTotc09_0 = dblTotA
                    Else
                        dblTotc09_1 = System.Math.Abs(dblTotA)
                    End If
                End If
                ' i is raised a second time here, so the opening row gets 排序 1 and the first
                ' record gets 2; later records get 4, 6 and so on.
                i = i + 1
                mydr = mydt.NewRow()
                mydr("往來編號") = dr("A01") : mydr("交易日期") = dr("C01")
                ' A C09 of 1 or more files C10 under 存入; any other value files it under 提出. The
                ' amount is shown as stored, without C09 applied.
                If CDBL_X(dr("C09")) >= 1 Then

                    mydr("存入") = FormatRound(dr("C10"), False, False)
                    dblTotc09_0 = dblTotc09_0 + CDBL_X(dr("C10"))
                Else
                    mydr("提出") = FormatRound(dr("C10"), False, False)
                    dblTotc09_1 = dblTotc09_1 + CDBL_X(dr("C10"))
                End If
                ' The balance moves by C09 times C10, rounded by FormatRound before adding. For
                ' example, opening 1000, then C09 1 and C10 200 gives 1200, then C09 -1 and C10 50
                ' gives 1150.
                dblTotA = dblTotA + FormatRound(CDBL_X(dr("C09")) * CDBL_X(dr("C10")), False, False)
                mydr("餘額") = FormatRound(dblTotA, False, False)
                ' Codes A to E get the same labels as ComboC06's list, passed through fw; any
                ' other code is shown as stored.
                Select Case dr("C06")
                    Case "A"
                        mydr("往來分類") = fw("提出")
                    Case "B"
                        mydr("往來分類") = fw("存入")
                    Case "C"
                        mydr("往來分類") = fw("利息收入")
                    Case "D"
                        mydr("往來分類") = fw("利息支出")
                    Case "E"
                        mydr("往來分類") = fw("手續費")
                    Case Else
                        mydr("往來分類") = dr("C06")
                End Select
                mydr("來源單別") = dr("C12")
                mydr("來源單號") = dr("C13")
                mydr("備註") = dr("C19")
                mydr("排序") = i
                mydr("Color") = ""
                mydt.Rows.Add(mydr)
            Next

            ' The totals row shows withdrawal and deposit totals and the final balance. Its Color
            ' value of "9" marks it for the highlight loop below, and 排序 keeps the last i.
            mydr = mydt.NewRow()
            mydr("往來編號") = ""
            mydr("交易日期") = "合計"
            mydr("提出") = FormatRound(dblTotc09_1, False, False)
            mydr("存入") = FormatRound(dblTotc09_0, False, False)
            mydr("餘額") = FormatRound(CDBL_X(dblTotA), False, False)
            mydr("往來分類") = ""
            mydr("來源單別") = ""
            mydr("來源單號") = ""
            mydr("備註") = ""
            mydr("排序") = i
            mydr("Color") = "9"
            mydt.Rows.Add(mydr)
            DataGridView1.DataSource = mydt
            With DataGridView1
                .RowHeadersWidth = 25
                ' Trailing spaces widen the amount headers, which the AllCells autosize below
                ' takes into account.
                .Columns("提出").HeaderText = "提出" & Space(6)
                .Columns("存入").HeaderText = "存入" & Space(6)
                .Columns("餘額").HeaderText = "餘額" & Space(6)
                ' With a category or source filter, the running balance starts at zero instead of
                ' the opening balance, so the 餘額 column is hidden.
                If Fun_App10.Trim(ComboC06.SelectedValue) <> "" Or Fun_App10.Trim(ComboC12.SelectedValue) <> "" Then
                    .Columns("餘額").Visible = False
                Else
                    .Columns("餘額").Visible = True
                End If
                .Columns("來源單別").Visible = False
                .Columns("來源單號").Visible = False
                .Columns("排序").Visible = False
                .Columns("Color").Visible = False
                fw_gridhand(DataGridView1)
                For i1 = 0 To .ColumnCount - 1
                    .Columns(i1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .Columns(i1).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

            ' Rows are matched on the hidden Color column, where only the totals row carries "9".
            For i = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).Cells("Color").Value.ToString = "9" Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.MistyRose
                    DataGridView1.Rows(i).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.MistyRose
                End If
            Next


        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            cmdQuest.Visible = True
            cmdExcel.Visible = True
            Button2.Visible = True
            ProgressBar1.Visible = False
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Runs two queries on TBB159 and returns results through ByRef parameters. refstrtota gets the
    ''' sum of C09*C10 before TxtDay1, filtered by account only. sdtRM gets the records from TxtDay1
    ''' to TxtDay2 with every filter applied, ordered by C01 then C15. On error it returns False and
    ''' puts the message in referrMessage.
    ''' </summary>
    Private Function pri_TSQ_dt(ByRef sdtRM As DataTable, ByRef refstrtota As String, ByRef referrMessage As String) As Boolean
        Try
            referrMessage = ""
            refstrtota = ""
            Dim strSQL As String = ""
            strSQL = " select sum(C09*C10) from TBB159 "
            strSQL += " where 1=1"
            If ComboC05.SelectedValue <> "" Then
                strSQL += String.Format(" and C05={0}", SqlInsert(ComboC05.SelectedValue, False))
            End If
            strSQL += String.Format(" and C01 <{0}", SqlInsert(TxtDay1.Text, False))
            ' GetData returns the single sum as text; showGrid converts it with CDBL_X.
            refstrtota = AdoConn1.GetData(AdoConn1, strSQL, False)

            strSQL = " select * from TBB159 "
            strSQL += " where 1=1"
            If ComboC05.SelectedValue <> "" Then
                strSQL += String.Format(" and C05={0}", SqlInsert(ComboC05.SelectedValue, False))
            End If
            strSQL += String.Format(" and C01>={0} and C01<={1}", SqlInsert(TxtDay1.Text, False), SqlInsert(TxtDay2.Text, False))
            '提出/存入
            If ComboC06.SelectedValue <> "" Then
                strSQL += " and C06='" & ComboC06.SelectedValue & "' "
            End If
            If Fun_App10.Trim(ComboC12.SelectedValue) <> "" Then
                If Fun_App10.Trim(ComboC12.SelectedValue) = "X" Then
                    strSQL += " and C12=''"
                Else
                    strSQL += " and C12='" & ComboC12.SelectedValue & "'"
                End If
            End If

            strSQL += " order by C01,C15"
            ' GetDataTable reports failure through referrMessage; raising here sends it to the
            ' Catch, so the caller sees a single error path.
            sdtRM = AdoConn1.GetDataTable(AdoConn1, strSQL, referrMessage)
            If referrMessage.Trim <> "" Then
                Err.Description = referrMessage : Err.Raise(1)
            End If
            Return True
        Catch ex As Exception
            referrMessage = Err.Description
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Runs on every bind of DataGridView1, so the cell swap is redone after each showGrid.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        Call pri_dg_type_btn(DataGridView1)
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    ''' <summary>
    ''' Rows with an empty 往來編號 (the opening and totals rows) get a plain text cell in place of a
    ''' button cell, so only real records show a button. A row that throws is skipped and the loop
    ''' continues.
    ''' </summary>
    Private Sub pri_dg_type_btn(ByRef dg As DataGridView)
        Dim i As Integer
        For i = 0 To dg.Rows.Count - 1
            Dim dgRow As DataGridViewRow = dg.Rows(i)
            Try
                If Fun_App10.Trim(dg.Rows(i).Cells("往來編號").Value.ToString) = "" Then
                    If dg.Columns("往來編號").CellType.Name = "DataGridViewButtonCell" Then
                        dg.Item("往來編號", i) = New DataGridViewTextBoxCell()
                    End If
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Header clicks (row -1) are ignored. Only column 0 reacts, and only for a non-empty
        ' numeric 往來編號, which leaves out the opening and totals rows.
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                If Not Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("往來編號").Value) = "" Then
                    If IsNumeric_X(Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("往來編號").Value)) Then
                        ' A new frmBankTranSaction is created for each click and given the number
                        ' through gHelp; it is closed and disposed as soon as gHelp returns.
                        Dim oFrm As frmBankTranSaction
                        oFrm = New frmBankTranSaction
                        oFrm.gHelp(Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("往來編號").Value))
                        oFrm.Close() : oFrm.Dispose() : oFrm = Nothing
                    End If
                End If
        End Select
    End Sub

    Private Sub TxtACCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Holds the form width recorded on the first resize; later resizes compare against it.
    ''' </summary>
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    Private Sub prnAccountschedule_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' The first non-minimized resize only records the size and fits the grid. Later ones
        ' rescale through SubAutoFromX only when the width differs from the recorded value by more
        ' than 10; for example, going from 1000 to 1008 does nothing.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
            DataGridView1.Width = Me.Size.Width - 30
            DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
        Else
            If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                SubAutoFromX(Me, PrevResizeX)
                DataGridView1.Width = Me.Size.Width - 30
                DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
            End If
        End If

    End Sub


    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        DataGridView1.Visible = False
        ' AA03 and sub_FormLoadMose(True) act as a busy indicator during the export; Finally
        ' reverses both.
        AA03.Visible = True : sub_FormLoadMose(True)
        Try
            ' The export reuses the current mydt and runs the query only when it is empty, so a
            ' filled table reflects the last query rather than the current filter values.
            If mydt.Rows.Count <= 0 Then
                showGrid()
            End If
            If mydt.Rows.Count > 0 Then
                SubGridToExlcel2("", DataGridView1, False, 1, False)
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            DataGridView1.Visible = True
            AA03.Visible = False : sub_FormLoadMose(False)
        End Try

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens the help topic for this report.
        Call frmHelp.gHelp("ACC4-1-1", "", "")
    End Sub
End Class
