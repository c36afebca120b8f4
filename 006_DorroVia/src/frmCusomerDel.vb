''' <summary>
''' Lets the user filter customer records in TBA037, joined to TBA007 for the service staff name,
''' and list them in a grid with a checkbox column, then delete the checked rows in one transaction.
''' Button1 requires at least one filter and calls showgrid, which builds a WHERE clause, shows
''' counts and refills mydt, the grid's data source. CheckBox1 sets the CK flag on every loaded row,
''' and btnDelAll calls sub1. sub1 takes the rows with CK=1, checks and deletes each one through the
''' shared AdoConn1 command, then commits or rolls back and reloads the grid through
''' showgrid(False).
''' </summary>
Public Class frmCusomerDel
    Private lReturn As Boolean
    Private aSelFlagRetu(13) As String
    ''' <summary>
    ''' Shared by the grid, CheckBox1 and sub1; column 0 is the CK flag and column 1 holds A01, the
    ''' key passed to the delete.
    ''' </summary>
    Private mydt As New DataTable
    Private intDataFlag As Integer = 0
    Private intDataCount As Integer = 0
    Dim prcWhere As String = ""
    Dim prcHand As String
    ''' <summary>
    ''' Total customer count as the string returned by Fun_GetData, shown in lblcount.
    ''' </summary>
    Dim prQty As String

    Private Sub frmCusomerQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Prefixes the caption with the form name in brackets when titletype is set.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Dim strSQL As String = ""
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)

        Panel2.Visible = False

        TxtA01L.BackColor = UnLockColor
        TxtA01R.BackColor = UnLockColor     '客戶編號
        TxtC08.BackColor = UnLockColor
        TxtC07.BackColor = UnLockColor      '電話
        TxtC02.BackColor = UnLockColor      '顧客名稱
        TxtC04L.BackColor = UnLockColor     '生日起
        TxtC04R.BackColor = UnLockColor     '生日迄
        TxtC01L.BackColor = UnLockColor
        TxtC01R.BackColor = UnLockColor
        ComboC24.BackColor = UnLockColor    '服務人員
        TxtC17.BackColor = UnLockColor      '自行編號
        TxtC15.BackColor = UnLockColor      '地址
        TxtC20.BackColor = UnLockColor      '備註
        ComboLists(ComboC24, funEmpSql_1("", PuWarehouse, True, strSQL, 0), "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' mydt has not been filled yet at load, so the label shows the table total and a query
        ' count of 0.
        strSQL = "select count(*) from TBA037 "
        prQty = Fun_GetData(AdoConn1, strSQL, False)

        lblcount.Text = fw("顧客總數共 ") & prQty & fw(" 筆；查詢資料共 ") & mydt.Rows.Count & fw(" 筆")

        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtC07,TxtC08,TxtC04L,TxtC04R,TxtC01L", ImeMode.Disable)


   End Sub
    ''' <summary>
    ''' bolQry only decides whether an empty result shows a message; sub1 passes False so the reload
    ''' after deleting stays silent.
    ''' </summary>
    Private Sub showgrid(Optional bolQry As Boolean = True)
        Dim strSQL As String = ""
        ' This local hides the field of the same name, so the WHERE clause built here is not kept
        ' on the form.
        Dim prcWhere As String = ""
        Try
            ' Paired with sub_FormLoadMose(False) in Finally, so it is undone even when the query
            ' throws.
            sub_FormLoadMose(True)

            ' The constant 0 AS CK gives every row an unchecked flag for CheckBox1 and sub1's CK=1
            ' filter; the phone column falls back to C09 when C08 is empty.
            prcHand = " 0 as CK,a.A01,a.C02," & Ft_IIF("a.C08=''", "a.C09", "a.C08") & " as C08,"
            prcHand &= " a.C07,a.C01,a.C04,b.C02 as C24,a.C17"

            prcWhere = " where 1=1 "
            ' Applied only when both bounds are filled; TxtA01L_KeyUp copies the left box to the
            ' right, so typing C001 alone gives between 'C001' and 'C001', an exact match.
            If Trim(TxtA01L.Text) <> "" And Trim(TxtA01R.Text) <> "" Then
                prcWhere = prcWhere & " and a.A01 between " & SqlInsert(TxtA01L.Text, False) & " and " & SqlInsert(TxtA01R.Text, False) & ""
            End If
            If Trim(TxtC08.Text) <> "" Then     '電話
                prcWhere = prcWhere & " and " & Ft_Like_OR2("a.C08", "a.C09", TxtC08.Text)
            End If
            If Trim(TxtC07.Text) <> "" Then     '電話
                prcWhere = prcWhere & Ft_Like("and", "a.C07", TxtC07.Text)
            End If
            If Trim(TxtC02.Text) <> "" Then     '顧客名稱
                prcWhere = prcWhere & Ft_Like("and", "a.C02", TxtC02.Text)
            End If

            ' The card number is matched against C01, C36 and C37 together, and only TxtC01L feeds
            ' the query.
            If Trim(TxtC01L.Text) <> "" Then     'C01 卡號
                prcWhere = prcWhere & " and " & Ft_Like_OR3("a.C01", "a.C36", "a.C37", TxtC01L.Text)
            End If

            If Trim(ComboC24.SelectedValue) <> "" Then
                ' Apostrophes are doubled because the value is placed directly inside a quoted SQL
                ' literal.
                prcWhere = prcWhere & " and a.C24='" & Convert.ToString(ComboC24.SelectedValue).Replace("'", "''") & "'"
            End If
            ' The mask characters are stripped before the emptiness test. right(C04,5) keeps only
            ' the MM/DD part, so 03/01 to 03/31 matches March birthdays in any year.
            If Trim(TxtC04L.Text).Replace("/", "").Replace("_", "") <> "" And Trim(TxtC04R.Text).Replace("/", "").Replace("_", "") <> "" Then
                prcWhere = prcWhere & " and right(a.C04,5) between " & SqlInsert(TxtC04L.Text, False) & " and " & SqlInsert(TxtC04R.Text, False) & ""
            End If
            If (Trim(TxtC17.Text) <> "") Then     '自行編號
                prcWhere = prcWhere & Ft_Like("and", "a.C17", TxtC17.Text)
            End If

            If Trim(TxtC20.Text) <> "" Then     '備註
                ' The three remark columns are ORed inside parentheses so the OR does not escape
                ' the surrounding AND chain; the address filter below does the same with C15 and
                ' C47.
                prcWhere = prcWhere & " and (" & Ft_Like("", "a.C20", TxtC20.Text) & Ft_Like("or", "a.C40", TxtC20.Text) & Ft_Like("or", "a.C41", TxtC20.Text) & ")"
            End If
            If Trim(TxtC15.Text) <> "" Then     '地址
                prcWhere = prcWhere & " and (" & Ft_Like("", "a.C15", TxtC15.Text) & Ft_Like("or", "a.C47", TxtC15.Text) & ")"
            End If


            strSQL = "select count(*) from TBA037 "
            prQty = Fun_GetData(AdoConn1, strSQL, False)

            ' Counts with the same join and WHERE as the data query, so the second number in
            ' lblcount matches the rows loaded into the grid.
            strSQL = " Select Count(*) from TBA037 a left join TBA007 b on a.C24=b.A01 " & prcWhere
            Dim datacnt As String = Fun_GetData(AdoConn1, strSQL, False)

            lblcount.Text = fw("顧客總數共 ") & prQty & fw(" 筆；查詢資料共 ") & datacnt & fw(" 筆")

            intDataFlag = 0
            mydt.Clear()
            strSQL = " select " & prcHand & " from TBA037 a left join TBA007 b on a.C24=b.A01 " & prcWhere

            ' When intDataFlag is non-zero, this drops the first intDataFlag A01 values in A01
            ' order from the result.
            If intDataFlag <> 0 Then
                strSQL = strSQL & " and a.A01 Not in  (select Top " & intDataFlag & " a.A01 from TBA037 a" & prcWhere & " order by a.A01) "
            End If

            mydt.Clear()

            ' Reuses the shared AdoConn1 command and adapter; sub1 changes the same command's
            ' CommandText while deleting.
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            DataGridView1.DataSource = mydt
            DataGridView1.Width = Me.Width - 25
            DataGridView1.Height = Me.Height - DataGridView1.Top - 35

            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            With DataGridView1
                Dim kk As Short = RoundS(((DataGridView1.Width - 25) / .Columns.Count), 0)
                ' Hides A01, but it stays in mydt where sub1 reads it.
                .Columns(1).Visible = False
                .RowHeadersWidth = 25
                ' Headers and fw_gridhand are applied only while the grid's Tag is empty.
                If .Tag = "" Then
                    .Columns(2).HeaderText = "顧客名稱"
                    .Columns(3).HeaderText = "行動電話"
                    .Columns(4).HeaderText = "住宅(電)"
                    .Columns(5).HeaderText = Pub_ValueCard_name & ""
                    .Columns(6).HeaderText = "生日"
                    .Columns(7).HeaderText = "服務員"
                    .Columns(8).HeaderText = "自行編號"
                    fw_gridhand(DataGridView1)
                End If
                For i As Integer = 0 To .Columns.Count - 1
                    Dim kk1 = i + 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    ' kk1 is one-based, so Case 6 formats column index 5, the value-card column,
                    ' as a centred number.
                    Select Case kk1
                        Case 6
                            .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                Next
            End With
            If bolQry Then
                ' datacnt is a string and is converted implicitly for this comparison with 0.
                If datacnt = 0 Then
                    MsgBox_fw(fw("無符合條件資料"), MsgBoxStyle.OkOnly, fw("顧客資料整批刪除"))
                End If
            End If
        Catch ex As Exception
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' With every filter blank the button does nothing, so the whole table cannot be listed
        ' from here; the birthday boxes count as blank once their slashes are removed.
        If TxtA01L.Text.Trim = "" And TxtA01R.Text.Trim = "" And
            TxtC08.Text.Trim = "" And
            TxtC07.Text.Trim = "" And
            TxtC02.Text.Trim = "" And
            TxtC04L.Text.Trim.Replace("/", "") = "" And
            TxtC04R.Text.Trim.Replace("/", "") = "" And
            TxtC01L.Text.Trim = "" And
            TxtC01R.Text.Trim = "" And
            Trim(ComboC24.SelectedValue) = "" And
            TxtC17.Text.Trim = "" And
            TxtC20.Text.Trim = "" And
            TxtC15.Text.Trim = "" Then
            Exit Sub
        End If
        Call showgrid()
    End Sub

    Private Sub TxtA01L_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtA01L.KeyUp
        TxtA01R.Text = TxtA01L.Text
    End Sub

    Private Sub TxtC01L_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC01L.KeyUp
        TxtC01R.Text = TxtC01L.Text
    End Sub

    Private Sub TxtC04L_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        TxtC04R.Text = TxtC04L.Text

    End Sub


    ''' <summary>
    ''' Copies the start date to the end date, then for a complete MM/DD entry moves the end to the
    ''' last day of that month, e.g. 02/10 gives 02/29 so that leap-day birthdays are included.
    ''' Unmatched months or shorter text leave both boxes equal.
    ''' </summary>
    Private Sub TxtC04L_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC04L.TextChanged
        TxtC04R.Text = TxtC04L.Text
        If TxtC04L.Text.Length = 5 Then
            Select Case TxtC04L.Text.Substring(0, 2)
                Case "01"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/31"
                Case "02"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/29"
                Case "03"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/31"
                Case "04"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/30"
                Case "05"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/31"
                Case "06"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/30"
                Case "07"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/31"
                Case "08"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/31"
                Case "09"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/30"
                Case "10"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/31"
                Case "11"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/30"
                Case "12"
                    TxtC04R.Text = TxtC04L.Text.Substring(0, 2) & "/31"
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Writing to mydt updates the bound grid directly; TL1 shows a running count while the rows
    ''' are set.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged


        TL1.Visible = True
        TL1.Refresh()

        For k = 0 To mydt.Rows.Count - 1
            mydt.Rows(k)(0) = CheckBox1.Checked
            TL1.Text = fw("處理中...") & (k + 1).ToString
            TL1.Refresh()
        Next
        TL1.Visible = False
        TL1.Refresh()

    End Sub


    Private Sub btnDelAll_Click(sender As Object, e As EventArgs) Handles btnDelAll.Click


        If DataGridView1.RowCount = 0 Then
            MsgBox_fw(fw("沒有任何資料可刪除"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        If MsgBox_fw(fw("確認是否要全部刪除?"), MsgBoxStyle.OkCancel, "") <> MsgBoxResult.Ok Then Exit Sub


        Call sub1()

        ' Unchecking here raises CheckedChanged, which clears CK on the reloaded rows if the box
        ' had been checked.
        CheckBox1.Checked = False
    End Sub

    Private Sub sub1()
        Dim prTitle As String = ""
        Dim ErrMsg As String
        Dim exedate As New DataTable
        ' ToTable takes a separate copy of the checked rows, so the loop does not depend on mydt,
        ' which is refilled afterwards.
        mydt.DefaultView.RowFilter = "CK=1"
        exedate = mydt.DefaultView.ToTable()
        If exedate.Rows.Count = 0 Then
            '沒有選取任何資料 
            mydt.DefaultView.RowFilter = ""
            MsgBox_fw(fw("沒有選取任何資料。"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ProgressBar1.Maximum = exedate.Rows.Count
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Label14.Text = exedate.Rows.Count
        Label14.Refresh()
        Label11.Text = "0"
        Label11.Refresh()
        Panel2.Visible = True
        Panel2.Refresh()

        ' One transaction covers every row. A failed check or delete raises an error, and the
        ' rollback undoes the rows already deleted.
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            For i As Integer = 0 To exedate.Rows.Count - 1

                ' ChackDataDelete_C returns a non-empty message to block this customer, which
                ' aborts the whole batch.
                ErrMsg = ChackDataDelete_C(exedate.Rows(i)("A01").ToString.Trim, exedate.Rows(i)("C02").ToString.Trim)
                If Trim(ErrMsg) <> "" Then
                    Err.Description = ErrMsg
                    Err.Raise(1)
                End If

                Call BP1(1)

                prTitle = subDel(exedate.Rows(i)("A01").ToString.Trim)
                If prTitle <> "" Then
                    Err.Description = prTitle
                    Err.Raise(1)
                End If
            Next

            ' The log entry is written only when PuC41 is Y; deleting 5 rows, for example, records
            ' D|整批刪除5筆 inside the same transaction.
            If PuC41 = "Y" Then
                Dim prFunCode = "F"
                Dim prPKID = ""
                Dim prQty = 0.0
                Dim prMoney = 0.0

                Dim prRemark = fw("D|整批刪除") & exedate.Rows.Count.ToString & fw("筆")

                Dim prRemark1 = ""
                Dim prRemark2 = ""
                Dim prRemark3 = ""
                Dim prRemark4 = ""
                Dim prSheetOld As DataTable = Nothing
                Call funLog(prFunCode, prPKID, prQty, prMoney, prRemark, prRemark1, prRemark2, prRemark3, prRemark4, prSheetOld, "")

            End If

            ' Runs inside the transaction before Commit, so it is rolled back together with the
            ' deletes if it fails.
            Pub_Free_Sellp(AdoConn1)
            AdoConn1.objCmd.Transaction.Commit()

        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            Call ShowMsg(Me, ex, Err, "", False)
        End Try


        ' Runs after both success and rollback, so the grid is shown unfiltered and then reloaded
        ' from the database.
        mydt.DefaultView.RowFilter = ""

        Panel2.Visible = False
        Panel2.Refresh()
        Call showgrid(False)


    End Sub
    ''' <summary>
    ''' Acts only when step1 is 1. Label11 is parsed back from its text each time, so it relies on
    ''' sub1 setting it to 0 first.
    ''' </summary>
    Private Sub BP1(ByVal step1 As Integer)
        If step1 = 1 Then
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()
            Label11.Text = (Convert.ToInt32(Label11.Text) + 1)
            Label11.Refresh()
            Label12.Text = " / "
            Label12.Refresh()

        End If
    End Sub
    ''' <summary>
    ''' Uses the shared objCmd, so the delete runs in the transaction sub1 attached to it. It
    ''' returns an empty string on success or the error text, which sub1 raises to trigger the
    ''' rollback.
    ''' </summary>
    Private Function subDel(ByVal strA01 As String) As String
        Try
            Dim sSQL As String = " Delete From TBA037 Where A01='" & strA01.ToString.Replace("'", "''") & "'"
            AdoConn1.objCmd.CommandText = sSQL
            AdoConn1.objCmd.ExecuteNonQuery()
            Return ""
        Catch ex As Exception
            Return Err.Description
        End Try
    End Function
End Class
