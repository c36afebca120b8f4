''' <summary>
''' Shows a modal dialog that lists prepaid-payment records with a remaining balance and lets the
''' user tick rows and post them as vendor returns, paid either in cash or by transfer. Callers open
''' it through gHelp or gHelpshow. Both show the form modally, dispose it afterwards, and return a
''' flag that Button1_Click sets while it posts ticked rows. gHelpshow first stores a warehouse id,
''' which the Load handler uses to preselect ComboC27 and query straight away. ShowGrid rebuilds the
''' query from the filter controls into the shared mydt table, keyed on A01. CellClick toggles each
''' row's SValue mark, and Button1_Click reads those marks inside one database transaction.
''' </summary>
Public Class frmAdvancePayCash

    ''' <summary>
    ''' Rows shown in DataGridView1. An SValue of "V" marks a ticked row, and the A01 primary key
    ''' set in ShowGrid lets CellClick find a row from the id in grid column 1.
    ''' </summary>
    Dim mydt As New DataTable
    ''' <summary>
    ''' myleOK is returned by gHelp and muupOK by gHelpshow. Button1_Click sets both to True for
    ''' each ticked row it posts.
    ''' </summary>
    Dim myleOK As Boolean = False
    Dim muupOK As Boolean = False
    ''' <summary>
    ''' Stays blank unless gHelpshow supplies a warehouse; the Load handler only acts on a nonblank
    ''' value.
    ''' </summary>
    Dim myWhID As String = ""

    Public Function gHelp(ByVal cHname As String) As Boolean

        Try
            ' Starts False, so closing the dialog without posting returns False.
            myleOK = False
            Me.ShowDialog()

        Catch ex As Exception

        Finally
            ' Disposed in Finally even if showing fails, so each call needs a new instance of the
            ' form.
            Me.Dispose()

        End Try

        Return myleOK

    End Function

    Public Function gHelpshow(ByVal byWhID As String) As Boolean

        Try
            ' Stored before ShowDialog because the Load handler, which runs during ShowDialog,
            ' reads it.
            myWhID = byWhID
            muupOK = False
            Me.ShowDialog()

        Catch ex As Exception

        Finally
            Me.Dispose()

        End Try

        Return muupOK

    End Function

    Private Sub frmbillreceivableCash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = MBastIn.AppFromIcon()

        SetFontSize(Me)

        ' The form name is prefixed in brackets only when Fun_Days.titletype is set.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("廠商歸還")

        '設定據點
        Dim Str1 As String = ""
        Dim cNo, cText As String
        Dim myary1 As String() = Nothing
        Dim myary2 As String() = Nothing

        ' Fills the warehouse list, then selects the user's default warehouse from
        ' Fun_Days.PuWarehouse.
        ComboLists(ComboC27, fun_ComboWarehouseTSQL(), "ADD")
        ComboC27.SelectedValue = Fun_Days.PuWarehouse

        ' When PuC109 is "B" the warehouse picker and its label are hidden. For any other value
        ' the picker is enabled according to PuWarehouseNoLock.
        If Fun_Days.PuC109 = "B" Then
            '公司合併 不顯示據點
            ComboC27.Visible = False
            LabC27.Visible = False
        End If

        If Fun_Days.PuC109 <> "B" Then
            ComboC27.Enabled = Fun_Days.PuWarehouseNoLock
        End If

        '設定顏色
        ComboC27.BackColor = UnLockColor

        ComboType.BackColor = UnLockColor


        ' Finds the TBA166 row whose C06 matches the selected warehouse; its A01 becomes the
        ' default bank selected below.
        Str1 = String.Format(" select A01 from TBA166 where C06={0}", SqlInsert(ComboC27.SelectedValue))
        cText = AdoConn1.GetData(AdoConn1, Str1)

        '設定銀行
        Str1 = "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''"
        ComboLists(ComboBank, Str1, "選擇銀行")
        ComboBank.SelectedValue = cText
        ' The bank picker stays hidden until ComboType_SelectionChangeCommitted sees type "B".
        ComboBank.Visible = False
        Label5.Visible = False

        ' Parallel value and text arrays: "A" is cash and "B" is transfer, with cash as the
        ' default.
        ReDim myary1(1)
        ReDim myary2(1)

        myary1(0) = "A"
        myary2(0) = "現金"
        myary1(1) = "B"
        myary2(1) = "匯款"
        ComboListsNotDB(ComboType, myary1, myary2)
        ComboType.SelectedValue = "A"


        TxtC01.BackColor = SelectColor
        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor

        ' The default search range runs from three months before today to one month after.
        ' Invariant culture keeps the "/" separators whatever the machine's locale.
        TxtC01L.Text = Now.AddMonths(-3).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        TxtC01R.Text = Now.AddMonths(1).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)

        TxtC01.Text = Now.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)

        txtKW.BackColor = UnLockColor
        '設定輸入法
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "")

        DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' A warehouse passed through gHelpshow replaces the default selection, and the grid is
        ' filled without waiting for the search button.
        If myWhID.Trim <> "" Then
            ComboC27.SelectedValue = myWhID
            ShowGrid()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try

            ' Raises an error only when both dates are blank. If just one is blank, ShowGrid drops
            ' the date filter entirely.
            If TxtC01L.Text.Trim = "" And TxtC01R.Text.Trim = "" Then
                Err.Description = "需輸入付款日期區間"
                Err.Raise(1)
            End If


            If Fun_App10.Trim(ComboType.SelectedValue) = "" Then
                Err.Description = "據點需選擇資料"
                Err.Raise(1)
            End If

            ShowGrid()

        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try

    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text)
    End Sub

    Private Sub TxtC02L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text)
        ' Copies the chosen start date into the end date, giving a one-day range until the end is
        ' changed.
        TxtC01R.Text = TxtC01L.Text
    End Sub

    Private Sub TxtC02R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Ignores clicks on an empty grid and on the header row (RowIndex -1).
        If DataGridView1.Rows.Count > 0 AndAlso mydt.Rows.Count > 0 Then
            Dim cID As String = ""

            If e.RowIndex >= 0 Then

                cID = DataGridView1.Rows(e.RowIndex).Cells(1).Value
                ' Column 1 holds A01. Find uses the primary key, and IndexOf turns the found row
                ' into a position for myRS.
                myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(cID))

                Select Case e.ColumnIndex
                    Case 0
                        ' Only clicks in column 0 toggle. The query fills SValue with a single
                        ' space, which is not "V", so the first click ticks the row and colours it
                        ' with GridSelectColor.
                        If mydt.Rows(myRS.Position)("SValue") = "V" Then
                            mydt.Rows(myRS.Position)("SValue") = ""
                            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridUnSelectColor
                            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridUnSelectColor
                        Else
                            mydt.Rows(myRS.Position)("SValue") = "V"
                            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.ForeColor = GridSelectColor
                            DataGridView1.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = GridSelectColor
                        End If

                End Select

            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If mydt.Rows.Count > 0 Then
            Dim sb As New Text.StringBuilder

            Dim pcstr As String = ""
            Dim cSqlNo, cA01 As String

            cSqlNo = ""
            cA01 = ""

            Try

                ' The transaction begins before validation, so every Err.Raise below lands in the
                ' Catch and is rolled back.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

                pcstr = ChackFun.ChackDay(TxtC01.Text, "廠商退款日", True)
                If pcstr.Trim <> "" Then
                    Err.Description = pcstr
                    Err.Raise(1)
                End If

                ' A transfer ("B") needs a receiving bank; cash does not.
                If ComboType.SelectedValue & "" = "B" AndAlso Fun_App10.Trim(ComboBank.SelectedValue) = "" Then
                    Err.Description = "廠商歸還使用匯款" & vbCrLf2 & "請選擇收款銀行。"
                    Err.Raise(1)
                End If

                If mydt.Rows.Count <= 0 Then
                    Err.Description = "請先查詢!!" & vbCrLf2 & "預付貨款單資料"
                    Err.Raise(1)
                End If

                ' The filter is used only to count ticked rows. It is cleared again on both paths
                ' so the grid and the loop see every row.
                mydt.DefaultView.RowFilter = " SValue='V'"

                If mydt.DefaultView.Count <= 0 Then
                    mydt.DefaultView.RowFilter = ""
                    Err.Description = "請選擇!!" & vbCrLf2 & "廠商退款預付貨款單資料"
                    Err.Raise(1)
                End If

                mydt.DefaultView.RowFilter = ""


                ' Each ticked row is posted with the chosen type, return date and bank. On failure
                ' cSqlNo carries the message, which aborts the loop and rolls back every row
                ' posted so far.
                For Each mydr As DataRow In mydt.Rows
                    If Fun_App10.Trim(mydr("SValue").ToString() & "") = "V" Then

                        cA01 = mydr("A01").ToString

                        If Fun_App7.fun_預付款_廠商退回(AdoConn1, cA01, ComboType.SelectedValue, _
                                     TxtC01.Text, ComboBank.SelectedValue, cSqlNo) = False Then
                            Err.Description = cSqlNo
                            Err.Raise(1)
                        End If
                        myleOK = True
                        muupOK = True

                    End If
                Next

                ' Commits only after every ticked row has posted.
                AdoConn1.objCmd.Transaction.Commit()

                MsgBox_fw(fw("選取資料!!廠商歸還完成。"))

                ' Refresh errors are swallowed here so they cannot reach the outer Catch and roll
                ' back a transaction that is already committed.
                Try
                    ShowGrid()
                Catch ex As Exception
                End Try

            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                ShowMsg(Me, ex, Err)
            End Try


        End If

    End Sub

    Private Sub ShowGrid()

        Dim sb As New Text.StringBuilder

        sb.Clear()

        ' SValue starts as a single space for CellClick to toggle. amoney is C06 minus C09, and
        ' C05 shows as cash for "A", transfer for "B", and notes for anything else.
        sb.AppendLine("Select ' ' as SValue ,a.A01,a.C01,a.C02,b.C01 as bC02,")
        sb.AppendLine(Ft_IIF("a.C05='A'", "'現金'", Ft_IIF("a.C05='B'", "'匯款'", "'票據'")) & " as C05,")
        sb.AppendLine("a.C06-a.C09 as amoney")
        sb.AppendLine("from (TBB183 a")
        sb.AppendLine("left join TBA006 b On a.C02= b.A01)")
        ' Only rows with a positive remaining amount and a blank C31 are listed.
        sb.AppendLine("where a.C06-a.C09>0 and a.C31=''")

        If Fun_App10.Trim(ComboC27.SelectedValue) <> "" Then
            sb.AppendLine(String.Format("and a.C03={0}", SqlInsert(ComboC27.SelectedValue)))
        End If

        If TxtC01L.Text.Trim <> "" And TxtC01R.Text.Trim <> "" Then
            sb.AppendLine(String.Format("and a.C01 between {0} and {1}", SqlInsert(TxtC01L.Text), SqlInsert(TxtC01R.Text)))
        End If

        '關鍵字
        If txtKW.Text.Trim <> "" Then
            ' The keyword clauses open with "And(", and the last one adds ")". The parentheses
            ' keep the OR terms from escaping the warehouse and date conditions.
            sb.AppendLine(Ft_Like("And(", "a.A01", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "a.C29", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "b.A01", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "b.C01", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "b.C02", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "b.C03", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "b.C04", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "b.C05", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "b.C06", txtKW.Text))
            sb.AppendLine(Ft_Like("or", "b.C07", txtKW.Text) & ")")
        End If

        sb.AppendLine(" order by a.A01")

        ' Cleared before Fill so a repeat search replaces the rows instead of appending to them.
        mydt.Clear()

        AdoConn1.objCmd.CommandText = sb.ToString

        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)

        ' The key is set after Fill because CellClick's Rows.Find depends on it.
        mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}

        myRS.DataSource = mydt
        myRS.ResetBindings(False)

        DataGridView1.DataSource = myRS.DataSource

        With DataGridView1
            ' Tag is blank only on the first fill, so headers are set once per form.
            If .Tag = "" Then
                .Tag = "1"

                .Columns(0).HeaderText = fw("選取")
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(1).HeaderText = fw("預付貨款單號")
                .Columns(2).HeaderText = fw("付款日期")
                .Columns(3).HeaderText = fw("廠商")
                .Columns(4).HeaderText = fw("廠商名稱")
                .Columns(5).HeaderText = fw("預付類別")
                .Columns(6).HeaderText = fw("剩餘金額")


            End If

            Dim MaxWidth As Integer

            MaxWidth = Int((DataGridView1.Width - 55) / 7)

            .RowHeadersWidth = 25


            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' Column 3 holds the vendor code and is hidden; column 4 shows the name.
            .Columns(3).Visible = False
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Column 6 is the remaining amount, formatted with PubNumericGrid and
                ' right-aligned.
                If i = 6 Then
                    '套主檔設定格式

                    .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next

        End With

    End Sub


    Private Sub txtKW_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        '如果有輸入值則查詢

        If txtKW.Text.Trim <> "" Then

            '按 Enter 時

            If e.KeyChar = Chr(13) Then

                ' Pressing Enter in a nonblank keyword box runs the same checks and query as the
                ' search button.
                Call Button3_Click(Button3, System.EventArgs.Empty)

            End If

        End If
    End Sub

    Private Sub ComboType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboType.SelectionChangeCommitted
        ' The bank picker and its link label are shown only for transfer.
        If ComboType.SelectedValue = "B" Then
            ComboBank.Visible = True
            Label5.Visible = True
        Else
            ComboBank.Visible = False
            Label5.Visible = False
        End If
    End Sub

    Private Sub Label5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Label5.LinkClicked

        Dim frmBank As New frmBank

        frmBank.ShowDialog()
        frmBank.Close()
        frmBank.Dispose()

        Dim Str1 As String = ""
        Dim cNo, cText As String
        ' Keeps the current bank id so the selection survives the list reload after the bank
        ' maintenance dialog.
        cNo = ComboBank.SelectedValue & ""

        Str1 = "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''"
        ComboLists(ComboBank, Str1, "")
        ComboBank.SelectedValue = cNo


    End Sub


End Class
