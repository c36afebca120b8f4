''' <summary>
''' Lists attendance data for a date range in one grid: punch records from TBB039, leave records
''' from TBB113 and overtime records from TBB189. Button1_Click joins them with a UNION ALL query
''' into the class-level mydt, and each row carries a TBType tag. Load applies the EZ_POWER
''' permissions for myFromID, fills the pickers, sets the range from the first of the month to today
''' and runs the first query. Three panels add a punch (panOut), a leave (panOut2) or an overtime
''' entry (panOut3). Each save, and each delete from grid column 0, calls Button1_Click again so the
''' grid matches the database. pu1 decides how a new punch row is marked; Label15 turns it off for a
''' single save.
''' </summary>
Public Class frmWorkQuest
    '刷卡紀錄查詢-2022/9/9
    Public myFromID As String = "1075"

    ''' <summary>
    ''' Data source of DataGridView1. Button1_Click clears and refills this same object, so the grid
    ''' stays bound to it. DLClick reads the hidden TBType, Orderkey, A01, A02 and A04 columns of
    ''' its rows through the grid.
    ''' </summary>
    Private mydt As New DataTable
    ''' <summary>
    ''' When True, a new TBB039 row gets C01='A' and C02=fw("補卡"); when False, both are empty. Only
    ''' Label15_DoubleClick sets it to False, for one btnOut2_Click call.
    ''' </summary>
    Private pu1 As Boolean = True

    Private Property myRS As Object

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmWorkQuest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mydt As New DataTable
        Try
            ' The pub_ flags tested below hold this form's rights. Without add rights, the punch
            ' and leave links are disabled. Without delete rights, grid column 0 (the delete link
            ' column) is hidden.
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If Not pub_add1 Then
                LinkLabel1.Enabled = False
                LinkLabel2.Enabled = False
            End If
            If Not pub_edit1 Then
            End If
            If Not pub_del1 Then
                DataGridView1.Columns(0).Visible = False
            End If
            If Not pub_qry1 Then
            End If
        Catch ex As Exception
            ' A failed permission check shows the error and closes the form. The Finally block
            ' runs sub_FormLoadMose(False) in both cases.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
            Me.Dispose()
        Finally
            Call sub_FormLoadMose(False)
        End Try

        '在工作列上顯示icon
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        ' When PuC109 is "B", the location picker and its label are hidden.
        If PuC109 = "B" Then
            ComboC43.Visible = False
            LabC43.Visible = False
        End If
        ' UnLockColor marks the pickers the user sets directly. SelectColor marks the boxes that
        ' are filled through a click or double-click helper (date picker or employee lookup).
        ComboC43.BackColor = UnLockColor
        ComboBox1.BackColor = UnLockColor
        ComboBox2.BackColor = UnLockColor
        ComboBox3.BackColor = UnLockColor
        ComboBox4.BackColor = UnLockColor
        TxtC01L.BackColor = SelectColor
        TxtC01R.BackColor = SelectColor
        TextBox2.BackColor = SelectColor
        TxtC08.BackColor = SelectColor
        TextBox3.BackColor = SelectColor
        txtOutD.BackColor = SelectColor
        TextBox1.BackColor = SelectColor
        MaskedTextBox1.BackColor = UnLockColor

        txtOutD3.BackColor = SelectColor
        TextBox4.BackColor = SelectColor

        ' The first location entry has an empty value and the text pub_全據點. Choosing it leaves
        ' SelectedValue empty, so Button1_Click skips the a.A03 filter and punches from every
        ' location are listed.
        Dim myno(0) As String
        Dim mytext(0) As String
        myno(0) = String.Empty
        mytext(0) = pub_全據點
        Combo_Warehouse(ComboC43, fun_ComboWarehouseTSQL(""), _
                        String.Empty, myno, mytext, LabC43, True)

        ' Leave types come from TBA120 (A01 as value, C01 as text). The list is loaded again on
        ' every drop-down, so types edited through LinkLabel3's dialog show up.
        Call ComboLists(ComboBox1, "Select A01 as cNo,C01 as cText from TBA120", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

        ' Record-type filter. Its index chooses which SELECT blocks Button1_Click joins: 0 all
        ' three, 1 leave only, 2 punches only, 3 overtime only. The values "0" to "3" match the
        ' indexes, and the grid's location column depends on them.
        ReDim myno(3) : ReDim mytext(3)
        myno(0) = "0" : mytext(0) = "不區分"
        myno(1) = "1" : mytext(1) = "請假"
        myno(2) = "2" : mytext(2) = "打卡紀錄"
        myno(3) = "3" : mytext(3) = "加班紀錄"
        Call ComboListsNotDB(ComboBox2, myno, mytext)
        ComboBox2.SelectedIndex = 0


        ' Chooses which TBB039 column the note box TxtC03C04 is written to: "A" is C03 (補卡備註), "B"
        ' is C04 (出勤備註). "B" is the default, so the month's attendance note is loaded when an
        ' employee is picked.
        ReDim myno(1) : ReDim mytext(1)
        myno(0) = "A" : mytext(0) = "補卡備註"
        myno(1) = "B" : mytext(1) = "出勤備註"
        ComboListsNotDB(ComboUpType, myno, mytext)
        ComboUpType.SelectedValue = "B"

        TxtC03C04.BackColor = UnLockColor
        ComboUpType.BackColor = UnLockColor


        ' Hour lists for the leave start and end. Index 0 is 整天 with an empty value, and index n+1
        ' holds value n with text n padded to two digits. For example, index 10 has value "9" and
        ' text "09". Both combos share these arrays.
        ReDim myno(24) : ReDim mytext(24)
        myno(0) = "" : mytext(0) = "整天"
        For i As Integer = 0 To 23
            myno(i + 1) = i.ToString() _
                : mytext(i + 1) = i.ToString.PadLeft(2, "0")
        Next
        ComboListsNotDB(ComboBox3, myno, mytext)
        ComboListsNotDB(ComboBox4, myno, mytext)
        ComboBox3.SelectedValue = ""
        ComboBox4.SelectedValue = ""

        ' The invariant format yyyy/MM/dd keeps the date strings in the same shape as the stored
        ' A01 and C01 values, which are compared as strings in the filters.
        TxtC01L.Text = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        TxtC01R.Text = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        TextBox1.Text = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        ' btnOut2_Click later splits this box's text on ":" into hour, minute and second.
        MaskedTextBox1.Text = Now.ToString("HHmmss", System.Globalization.CultureInfo.InvariantCulture)
        ' Characters 8 and 9 of "yyyy/MM/dd" are the day, so "yyyy/MM/17" becomes "yyyy/MM/01".
        ' The query then starts on the first day of the current month.
        TxtC01L.Text = TxtC01L.Text.Remove(8, 2) & "01"
        ms_ttf(Me, "微軟正黑體")
        Button1_Click(Button1, EventArgs.Empty)
    End Sub

    Private Sub TxtC08_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC08.DoubleClick
        If TxtC08.ReadOnly = True Then Exit Sub
        ' The helper returns "key|_|name", or an empty string when nothing is chosen. Here the key
        ' goes into TxtC08, which filters A04 and C05, and the name goes into the label.
        Dim myHelp As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC43, "", "")
        Dim myS() As String

        If myHelp.Trim <> "" Then
            myS = Split(myHelp, "|_|")
            TxtC08.Text = myS(0)
            LabC08.Text = myS(1)
        End If

    End Sub
    Private Sub ComboUpType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboUpType.SelectionChangeCommitted
        Call sub_當月出勤備註()
    End Sub
    ''' <summary>
    ''' Fills the note box for the chosen note type. For "A" it is left empty. For "B" it takes the
    ''' largest C04 among TBB039 rows for the punch employee (txtOutD2) at PuWarehouse in the month
    ''' of TextBox1. The month is the first seven characters, so "yyyy/MM/05" matches every A01
    ''' starting with "yyyy/MM". Errors only show a message box.
    ''' </summary>
    Private Sub sub_當月出勤備註()
        Try
            TxtC03C04.Text = ""
            Select Case ComboUpType.SelectedValue & ""
                Case "A"
                    TxtC03C04.Text = ""
                Case "B"
                    Dim sqlc1 As String = ""
                    sqlc1 = " select max(C04) from TBB039 "
                    sqlc1 &= String.Format(" where left(A01,7)={0}", SqlInsert(Microsoft.VisualBasic.Left(TextBox1.Text, 7), False))
                    sqlc1 &= String.Format(" and A03={0}", SqlInsert(PuWarehouse, False))
                    sqlc1 &= String.Format(" and A04={0}", SqlInsert(txtOutD2.Text, False))
                    TxtC03C04.Text = AdoConn1.GetData(AdoConn1, sqlc1, False)
            End Select
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one SQL text from up to three SELECTs, one per record source. Each SELECT returns the
    ''' same eleven columns in the same order: DL, location name, employee, name, date, time or
    ''' type, note, leave type code, TBType, Orderkey and addhh. UNION ALL needs matching columns,
    ''' and the grid headers and DLClick use these positions and names. "where 1=1" lets every
    ''' optional filter start with "and".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sqlc As New Text.StringBuilder
        sqlc.Clear()
        ' Punch block (TBType '2'). Only this source has a location, so only this block uses the
        ' ComboC43 filter.
        If ComboBox2.SelectedIndex = 0 Or ComboBox2.SelectedIndex = 2 Then
            sqlc.AppendLine("select 'DL'as DL,b.C01,rtrim(a.A04) as A04,c.C02,a.A01,a.A02,a.C02 as AC02,'' as BC02,'2' as TBType,'' as Orderkey,0 as addhh")
            sqlc.AppendLine("from ((TBB039 as a left join TBA106 as b on a.A03=b.A01)")
            sqlc.AppendLine("left join TBA007 as c on a.A04=c.A01)")
            sqlc.AppendLine("where 1=1")
            If Not String.IsNullOrWhiteSpace(TxtC01L.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.A01>={0}", SqlInsert(TxtC01L.Text, False)))
            End If
            If Not String.IsNullOrWhiteSpace(TxtC01R.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.A01<={0}", SqlInsert(TxtC01R.Text, False)))
            End If
            If Not String.IsNullOrWhiteSpace(ComboC43.SelectedValue) Then
                sqlc.AppendLine(String.Format("and a.A03={0}", SqlInsert(ComboC43.SelectedValue, False)))
            End If
            If Not String.IsNullOrWhiteSpace(TxtC08.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.A04={0}", SqlInsert(TxtC08.Text, False)))
            End If
        End If
        If ComboBox2.SelectedIndex = 0 Or ComboBox2.SelectedIndex = 1 Then
            ' "union all" is added only when an earlier block has already written text, so a
            ' single-source query starts directly with its SELECT.
            If sqlc.Length > 0 Then
                sqlc.AppendLine("union all")
            End If
            ' Leave block (TBType '1'). The time column shows the leave type name from TBA120, and
            ' the note column shows the start and end hours as "C03~C04". Orderkey carries
            ' TBB113.A01, which the delete uses.
            sqlc.AppendLine("select 'DL'as DL,'' as C01,rtrim(a.C05) as A04,b.C02,a.C01 as A01")
            sqlc.AppendLine(",e.C01 as A02 ")
            sqlc.AppendLine(",rtrim(a.C03)+'~'+rtrim(a.C04) as AC02")
            sqlc.AppendLine(",a.C02 as BC02,'1' as TBType,a.A01 as Orderkey,0 as addhh")
            sqlc.AppendLine("from ((TBB113 a left join TBA007 b on a.C05=b.A01)")
            sqlc.AppendLine("left join TBA120 e on a.C02=e.A01 )")
            sqlc.AppendLine("where 1=1")
            If Not String.IsNullOrWhiteSpace(TxtC01L.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.C01>={0}", SqlInsert(TxtC01L.Text, False)))
            End If
            If Not String.IsNullOrWhiteSpace(TxtC01R.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.C01<={0}", SqlInsert(TxtC01R.Text, False)))
            End If
            If Not String.IsNullOrWhiteSpace(TxtC08.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.C05={0}", SqlInsert(TxtC08.Text, False)))
            End If
        End If
        If ComboBox2.SelectedIndex = 0 Or ComboBox2.SelectedIndex = 3 Then
            If sqlc.Length > 0 Then
                sqlc.AppendLine("union all")
            End If
            ' Overtime block (TBType '3'). The time column is the fixed text 加班, and the overtime
            ' hours C07 come out as addhh for formatting below. Orderkey carries TBB189.A01.
            sqlc.AppendLine("select 'DL'as DL")
            sqlc.AppendLine(",'' as C01,rtrim(a.C05) as A04,b.C02,a.C01 as A01")
            sqlc.AppendLine(",'加班' as A02")
            sqlc.AppendLine(",'' as AC02")
            sqlc.AppendLine(",'' as BC02")
            sqlc.AppendLine(",'3' as TBType,a.A01 as Orderkey,a.C07 as addhh")
            sqlc.AppendLine("from (TBB189 a left join TBA007 b on a.C05=b.A01)")
            sqlc.AppendLine("where 1=1")
            If Not String.IsNullOrWhiteSpace(TxtC01L.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.C01>={0}", SqlInsert(TxtC01L.Text, False)))
            End If
            If Not String.IsNullOrWhiteSpace(TxtC01R.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.C01<={0}", SqlInsert(TxtC01R.Text, False)))
            End If
            If Not String.IsNullOrWhiteSpace(TxtC08.Text.Trim) Then
                sqlc.AppendLine(String.Format("and a.C05={0}", SqlInsert(TxtC08.Text, False)))
            End If
        End If
        ' Exactly one ORDER BY is added, after the last block, and it is chosen by the same
        ' ComboBox2 index as the blocks.
        If ComboBox2.SelectedIndex = 0 Or ComboBox2.SelectedIndex = 2 Then
            sqlc.AppendLine("order by a.A01,a.A02")
        End If
        If ComboBox2.SelectedIndex = 1 Then
            sqlc.AppendLine("order by a.C01")
        End If
        If ComboBox2.SelectedIndex = 3 Then
            sqlc.AppendLine("order by a.C01")
        End If
        ' Fill adds rows to a table that already has rows, so the table is cleared first to keep
        ' one query's result only.
        mydt.Clear()
        AdoConn1.objCmd.CommandText = sqlc.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)

        ' For overtime rows, the empty note is replaced with the hours rounded by RoundS to one
        ' decimal place, followed by "/小時".
        For Each dr1 As DataRow In (mydt.Select("TBType='3'"))
            Dim ir As Integer = dr1.Table.Rows.IndexOf(dr1)
            If ir >= 0 Then
                Dim str1 As String = RoundS(mydt.Rows(ir).Item("addhh"), 1) '小數後面1位(有小數點)
                mydt.Rows(ir).Item("AC02") = str1 & "/小時"
            End If
        Next

        ' Leave rows saved with both start and end set to 整天 would read "整天~整天". They are shown as
        ' a single "整天".
        For Each dr1 As DataRow In (mydt.Select("AC02='整天~整天'"))
            Dim ir As Integer = dr1.Table.Rows.IndexOf(dr1)
            If ir >= 0 Then
                mydt.Rows(ir).Item("AC02") = "整天"
            End If
        Next

        ' Column indexes follow the SELECT column order. Column 0 is the DL text that DLClick
        ' treats as the delete link, and columns 1 to 6 get the visible headings.
        With DataGridView1
            .RowHeadersWidth = 25
            .DataSource = mydt
            .Columns(0).HeaderText = fw("刪")
            .Columns(1).HeaderText = fw("據點")
            .Columns(2).HeaderText = fw("員工碼")
            .Columns(3).HeaderText = fw("姓名")
            .Columns(4).HeaderText = fw("日期")
            .Columns(5).HeaderText = fw("時間")
            .Columns(6).HeaderText = fw("備註")
            fw_gridhand(DataGridView1)

            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' The location column is shown only when punch rows can be present, because the leave
            ' and overtime blocks return an empty location.
            Select Case ComboBox2.SelectedValue
                Case "0", "2"
                    .Columns(1).Visible = True
                Case Else
                    .Columns(1).Visible = False
            End Select

            ' Sorting is turned off on every column, so rows keep the query's order.
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        End With
    End Sub

    Private Sub TxtC01L_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Opens the punch panel with today's date and the time from Ctime2. The employee box is
    ''' cleared and has to be picked again.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        txtOutD.Text = ""
        TextBox1.Text = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        MaskedTextBox1.Text = Ctime2()
        panOut.Visible = True
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        panOut.Visible = False
    End Sub

    ''' <summary>
    ''' A new date may be in another month, so the month's note is loaded again.
    ''' </summary>
    Private Sub TextBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.DoubleClick
        TextBox1.Text = ShowHelp.SelectDate(TextBox1.Text, "", False, False, False)

        sub_當月出勤備註()
    End Sub
    ''' <summary>
    ''' The box shows the employee name (second part), and txtOutD2 keeps the key (first part). All
    ''' punch SQL uses the key, and the note is reloaded for that employee.
    ''' </summary>
    Private Sub txtOutD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOutD.Click
        If txtOutD.ReadOnly = True Then
            Exit Sub
        End If
        Dim myHelp As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC43, "", "")
        Dim myS() As String

        If myHelp.Trim <> "" Then
            myS = Split(myHelp, "|_|")
            txtOutD.Text = myS(1)
            txtOutD2.Text = myS(0)
            sub_當月出勤備註()
        End If
    End Sub
    ''' <summary>
    ''' Saves a punch for the picked employee at PuWarehouse. Each check sets Err.Description and
    ''' raises, so the Catch shows that text through ShowMsg. The Finally block hides the panel
    ''' whether the save worked or not.
    ''' </summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        Dim d1 As DateTime : d1 = Nothing
        Try
            If txtOutD.Text.Trim = "" Then Err.Description = "未選擇員工" : Err.Raise(1)
            ' The text must split into three parts. With fewer, indexing mytime(2) throws, and the
            ' Catch reports it.
            Dim mytime() As String = MaskedTextBox1.Text.Split(":")
            If Val(mytime(0)) >= 24 Or Val(mytime(1)) >= 60 Or Val(mytime(2)) >= 60 Then Err.Description = "時間格式不正確" : Err.Raise(1)
            If Trim(mytime(0)) = "" Or Trim(mytime(1)) = "" Or Trim(mytime(2)) = "" Then Err.Description = "時間格式不正確" : Err.Raise(1)
            ' Once the date parses, it is rewritten as yyyy/MM/dd so it matches stored A01 values
            ' in the lookup and insert below.
            If TextBox1.Text <> "" And Date.TryParse(TextBox1.Text, d1) Then
                TextBox1.Text = FormatDay(TextBox1.Text, "yyyy/MM/dd")
            Else
                Err.Description = "請設定正確日期格式" : Err.Raise(1)
            End If

            Dim sqlc As String = ""
            ' Checks for a row with the same date, time, location and employee. If one exists, no
            ' row is inserted and only its note may be updated.
            sqlc = "select A01 from TBB039 "
            sqlc &= "where A01='" & TextBox1.Text.Replace("'", "''") & "' and "
            sqlc &= "A02='" & MaskedTextBox1.Text.Replace("'", "''") & "' and "
            sqlc &= "A03='" & (PuWarehouse & "").Replace("'", "''") & "' and "
            sqlc &= "A04='" & (Trim(txtOutD2.Text) & "").Replace("'", "''") & "'"
            If Fun_GetData(AdoConn1, sqlc, False) <> "" Then
                MsgBox_fw("補卡成功", MsgBoxStyle.OkOnly, "")
                Select Case ComboUpType.SelectedValue
                    Case "A"
                    Case "B"
                        If TxtC03C04.Text.Trim <> "" Then
                            ' In mode "B" with a note, C04 of that existing row is first set to
                            ' the SqlInsert of an empty string, then set to the note text.
                            sqlc = " update TBB039 set "
                            sqlc &= String.Format("C04={0}", SqlInsert("", False))
                            sqlc &= " where A01='" & TextBox1.Text.Replace("'", "''") & "' and "
                            sqlc &= " A02='" & MaskedTextBox1.Text.Replace("'", "''") & "' and "
                            sqlc &= " A03='" & (PuWarehouse & "").Replace("'", "''") & "' and "
                            sqlc &= " A04='" & (Trim(txtOutD2.Text) & "").Replace("'", "''") & "'"
                            Call Exec_Sql(AdoConn1, sqlc, 0, True, "")
                            sqlc = " update TBB039 set "
                            sqlc &= String.Format("C04={0}", SqlInsert(TxtC03C04.Text, False))
                            sqlc &= " where A01='" & TextBox1.Text.Replace("'", "''") & "' and "
                            sqlc &= " A02='" & MaskedTextBox1.Text.Replace("'", "''") & "' and "
                            sqlc &= " A03='" & (PuWarehouse & "").Replace("'", "''") & "' and "
                            sqlc &= " A04='" & (Trim(txtOutD2.Text) & "").Replace("'", "''") & "'"
                            Call Exec_Sql(AdoConn1, sqlc, 0, True, "")
                        End If
                End Select
            Else
                Select Case ComboUpType.SelectedValue
                    Case "A"
                    Case "B"
                        If TxtC03C04.Text.Trim <> "" Then
                            sqlc = " update TBB039 set "
                            sqlc &= String.Format("C04={0}", SqlInsert("", False))
                            ' Before a new row is inserted in mode "B", C04 is cleared on every
                            ' row of this employee and location in that month. The attendance note
                            ' then sits only on the new row, where sub_當月出勤備註 reads it back
                            ' through max(C04).
                            sqlc &= " where left(A01,7)='" & Microsoft.VisualBasic.Left(TextBox1.Text, 7).Replace("'", "''") & "' and "
                            sqlc &= " A03='" & (PuWarehouse & "").Replace("'", "''") & "' and "
                            sqlc &= " A04='" & (Trim(txtOutD2.Text) & "").Replace("'", "''") & "'"
                            Call Exec_Sql(AdoConn1, sqlc, 0, True, "")
                        End If
                End Select
                ' Column order is A01 date, A02 time, A03 location, A04 employee, C01 and C02 from
                ' pu1, then C03 and C04. The note goes into C03 in mode "A" or into C04 in mode
                ' "B", and the other column gets the SqlInsert of an empty string.
                sqlc = "insert into TBB039 (A01,A02,A03,A04,C01,C02,C03,C04) "
                sqlc &= "values ('" & TextBox1.Text.Replace("'", "''") & "',"
                sqlc &= "'" & MaskedTextBox1.Text.Replace("'", "''") & "',"
                sqlc &= "'" & (PuWarehouse & "").Replace("'", "''") & "',"
                sqlc &= "'" & (Trim(txtOutD2.Text) & "").Replace("'", "''") & "',"
                If pu1 Then
                    sqlc &= "'A',"
                    sqlc &= String.Format("{0},", SqlInsert(fw("補卡"), False))
                Else
                    sqlc &= "'','',"
                End If
                Select Case ComboUpType.SelectedValue
                    Case "A"
                        sqlc &= String.Format("{0},", SqlInsert(TxtC03C04.Text, False))
                        sqlc &= String.Format("{0})", SqlInsert("", False))
                    Case "B"
                        sqlc &= String.Format("{0},", SqlInsert("", False))
                        sqlc &= String.Format("{0})", SqlInsert(TxtC03C04.Text, False))
                End Select
                Call Exec_Sql(AdoConn1, sqlc, 0, True, "")
                If DataGridView1.Rows.Count <> 0 Then
                    DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.Rows.Count - 1
                End If
                MsgBox_fw("補卡成功", MsgBoxStyle.OkOnly, "")
                TxtC03C04.Text = ""
                ' After the grid is refreshed, the last row is selected. The empty Catch covers an
                ' empty grid, where index RowCount - 1 is -1.
                Button1_Click(Button1, EventArgs.Empty)
                Try
                    DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        Finally
            panOut.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for clicks in column 0. The row's TBType picks the table: '3' deletes from TBB189
    ''' by Orderkey, '1' from TBB113 by Orderkey, and '2' from TBB039 by date, time and employee
    ''' (location is not part of the condition). Any failure leaves silently, with no message and no
    ''' refresh.
    ''' </summary>
    Private Sub DLClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex <> 0 OrElse DataGridView1.RowCount <= 0 Then Exit Sub
        If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 0 '刪除
                Try
                    If MsgBox_fw("確定要刪除?", vbYesNo, "") = vbNo Then Exit Sub
                    Dim sqlc As New Text.StringBuilder
                    Dim inssql As String = ""
                    Select Case Trim(DataGridView1.Rows(e.RowIndex).Cells("TBType").Value)
                        Case "3"
                            Dim Orderkey As String = Trim(DataGridView1.Rows(e.RowIndex).Cells("Orderkey").Value)
                            inssql = " delete from TBB189 "
                            inssql &= String.Format(" where A01={0}", SqlInsert(Orderkey, False))
                            sqlc.Clear()
                            sqlc.AppendLine(inssql)
                            Exec_SqlMSAC(AdoConn1, sqlc, False, Nothing, Nothing)
                        Case "2"
                            inssql = " delete from TBB039 "
                            ' The punch case reads its key values from DataGridView1.CurrentRow,
                            ' not from e.RowIndex like the other two cases.
                            inssql &= String.Format(" where A01={0}", SqlInsert(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("A01").Value.ToString.Trim, False))
                            inssql &= String.Format(" and  A02={0}", SqlInsert(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("A02").Value.ToString.Trim, False))
                            inssql &= String.Format(" and A04={0}", SqlInsert(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("A04").Value.ToString.Trim, False))
                            sqlc.Clear()
                            sqlc.AppendLine(inssql)
                            Exec_SqlMSAC(AdoConn1, sqlc, False, Nothing, Nothing)
                        Case "1"
                            Dim Orderkey As String = Trim(DataGridView1.Rows(e.RowIndex).Cells("Orderkey").Value)
                            inssql = " delete from TBB113 "
                            inssql &= String.Format(" where A01={0}", SqlInsert(Orderkey, False))
                            sqlc.Clear()
                            sqlc.AppendLine(inssql)
                            Exec_SqlMSAC(AdoConn1, sqlc, False, Nothing, Nothing)
                    End Select

                Catch ex As Exception
                    Exit Sub
                End Try
                MsgBox(fw("資料已刪除"))
                Button1_Click(Button1, EventArgs.Empty)
        End Select
    End Sub

    ''' <summary>
    ''' With this handler present, the grid does not show its own error dialog when a cell value
    ''' cannot be displayed.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        panOut2.Visible = True
    End Sub
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        panOut2.Visible = False
    End Sub

#Region "假別"
    ''' <summary>
    ''' Opens frmPhraseAll2 modally with this form as owner and lblAcc set to 12. ComboBox1 reloads
    ''' on its next drop-down.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim obj1 As New frmPhraseAll2
        obj1.Owner = Me
        obj1.lblAcc.Text = 12
        obj1.ShowDialog()
    End Sub
    Private Sub ComboBox1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDown
        Call ComboLists(ComboBox1, "Select A01 as cNo,C01 as cText from TBA120", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub
#End Region

#Region "請假"
    ''' <summary>
    ''' Saves a leave row. The start and end hours are checked against the work hours stored in C734
    ''' and C735 of TBA001's first row, and both must be set. Hours are the first two characters, so
    ''' "08:30" gives "08". Failed checks raise with a message shown through ShowMsg.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim sqlc As String = "", sqlc1 As String = "", myc4 As DateTime = Nothing
        Dim d1 As String = "", d2 As String = "", d0 As String = "", d9 As String = ""
        Dim outmsg As String = String.Empty
        Try
            Dim dt1 As New DataTable
            sqlc = " select C734,C735 from TBA001"
            dt1 = AdoConn1.GetDataTable(AdoConn1, sqlc, outmsg)
            If outmsg.Trim <> "" Then Err.Description = outmsg : Err.Raise(1)


            d1 = Trim(dt1.Rows(0)("C734"))
            d2 = Trim(dt1.Rows(0)("C735"))

            If d1.Trim = "" Or d2.Trim = "" Then
                Err.Description = "請先至【上下班設定】設定上下班時間。" & vbCrLf2 & "再來執行此功能"
                Err.Raise(1)
            End If

            If d2 = "" Then d0 = "09" Else d0 = Microsoft.VisualBasic.Left(d1, 2)
            If d2 = "" Then d9 = "18" Else d9 = Microsoft.VisualBasic.Left(d2, 2)

            ' Skipped when the start is 整天 (empty value). Otherwise the start is compared as a
            ' number, so a start of "07" with a work start of "08" is refused.
            If Trim(ComboBox3.SelectedValue) <> "" Then
                If CDBL_X(ComboBox3.Text) < CDBL_X(d0) Then
                    Err.Description = "請假起始時間不可小於，上班時間。" & vbCrLf2 & "可至【上下班設定】設定上班時間。"
                    Err.Raise(1)
                End If
            End If


            If Trim(ComboBox4.SelectedValue) <> "" Then
                If CDBL_X(ComboBox4.Text) > CDBL_X(d9) Then
                    Err.Description = "請假終止時間不可大於，下班時間。" & vbCrLf2 & "可至【上下班設定】設定下班時間。"
                    Err.Raise(1)
                End If
            End If

            If Trim(ComboBox1.SelectedValue & "") = "" Then Err.Description = "請設定假別" : Err.Raise(1)

            If TextBox2.Text = "" Or Not Date.TryParse(TextBox2.Text, myc4) Then
                Err.Description = "請設定正確日期格式" : Err.Raise(1)
            End If
            If TextBox3.Text = "" Then
                Err.Description = "請選擇員工" : Err.Raise(1)
            End If

            ' NumberMY supplies the new TBB113.A01 key, based on the leave date in TextBox2.
            sqlc1 = NumberMY(AdoConn1, "TBB113", "A01", TextBox2.Text, False)

            sqlc = "insert into TBB113 (A01,C01,C02,C03,C04,C05) "
            sqlc &= "values('" & sqlc1 & "',"
            sqlc &= "'" & Trim(TextBox2.Text).Replace("'", "''") & "',"
            sqlc &= "'" & (Trim(ComboBox1.SelectedValue) & "").Replace("'", "''") & "',"
            ' C03 and C04 store the combo texts, for example "09" or "整天", not their values. The
            ' 整天~整天 display in Button1_Click relies on this.
            sqlc &= "'" & Trim(ComboBox3.Text).Replace("'", "''") & "',"
            sqlc &= "'" & Trim(ComboBox4.Text).Replace("'", "''") & "',"
            ' C05 is the employee key that TextBox3_Click put into Label5, not the name shown in
            ' TextBox3.
            sqlc &= "'" & (Trim(Label5.Text) & "").Replace("'", "''") & "')"
            Call Exec_Sql(AdoConn1, sqlc, 0, True, "")
            MsgBox_fw("請假成功", MsgBoxStyle.OkOnly, "")
            TextBox3.Text = ""
            panOut2.Visible = False
            Try
                Call Button1_Click(Button1, EventArgs.Empty)
                If DataGridView1.RowCount > 0 Then
                    DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub TextBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.DoubleClick
        TextBox2.Text = ShowHelp.SelectDate(TextBox2.Text, "", False, False, False)
    End Sub

    Private Sub TextBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Click
        If TextBox3.ReadOnly = True Then Exit Sub
        Dim myHelp As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC43, "", "")
        Dim myS() As String

        If myHelp.Trim <> "" Then
            myS = Split(myHelp, "|_|")
            ' The name goes into the box, and the key goes into Label5 for the insert.
            TextBox3.Text = myS(1)
            Label5.Text = myS(0)
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        frmHelp.gHelp("N08", "", "")
    End Sub

    ''' <summary>
    ''' When a start hour is chosen, the end list is rebuilt to begin at that hour. For start "09"
    ''' it has 16 entries: 整天, then the texts "09" to "23" with values "0" to "14". An end left at
    ''' 整天 moves to index 1, the start hour itself. Any other end keeps its old index, which now
    ''' means hour start + index - 1; index 12 becomes "20". Choosing 整天 restores both full lists
    ''' and sets the end to 整天.
    ''' </summary>
    Private Sub ComboBox3_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectionChangeCommitted
        Dim myc4 As String = ComboBox3.Text
        Dim mylast As Integer = ComboBox4.SelectedIndex
        If myc4 <> fw("整天") Then
            Dim myno(Convert.ToInt32((24 - Convert.ToDecimal(myc4)))) As String
            Dim mytext(Convert.ToInt32((24 - Convert.ToDecimal(myc4)))) As String
            myno(0) = "" : mytext(0) = "整天"
            For i As Decimal = 0 To (23 - Convert.ToDecimal(myc4))
                myno(i + 1) = i.ToString() : mytext(i + 1) = (Convert.ToDecimal(myc4) + i).ToString.PadLeft(2, "0")
            Next

            Call ComboListsNotDB(ComboBox4, myno, mytext)
            If ComboBox4.SelectedIndex = 0 Then '如果終止時間自動抓到整天的話 自動抓一小時的時間點
                ComboBox4.SelectedIndex = 1
            Else
                ComboBox4.SelectedIndex = mylast
            End If

        Else
            Dim myno(24) As String : Dim mytext(24) As String
            myno(0) = "" : mytext(0) = "整天"
            For i As Integer = 0 To 23
                myno(i + 1) = i.ToString() _
                    : mytext(i + 1) = i.ToString.PadLeft(2, "0")
            Next
            ComboListsNotDB(ComboBox3, myno, mytext)
            ComboListsNotDB(ComboBox4, myno, mytext)
            ComboBox4.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' When an end hour is chosen, the start list is rebuilt as 整天 plus "00" up to that hour. For
    ''' end "17" that is 19 entries with values equal to the hours. In both this list and the full
    ''' list, index n+1 means hour n, so the old start index is kept. Choosing 整天 restores both full
    ''' lists.
    ''' </summary>
    Private Sub ComboBox4_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectionChangeCommitted
        Dim myc4 As String = ComboBox4.Text
        Dim mylast As Integer = ComboBox3.SelectedIndex
        If myc4 <> fw("整天") Then
            Dim myno(Convert.ToInt32((Convert.ToDecimal(myc4) + 1))) As String
            Dim mytext(Convert.ToInt32((Convert.ToDecimal(myc4) + 1))) As String
            myno(0) = "" : mytext(0) = "整天"
            For i As Decimal = 0 To Convert.ToDecimal(myc4)
                myno(i + 1) = i.ToString() : mytext(i + 1) = i.ToString.PadLeft(2, "0")
            Next
            ComboListsNotDB(ComboBox3, myno, mytext)
            ComboBox3.SelectedIndex = mylast
        Else
            Dim myno(24) As String : Dim mytext(24) As String
            myno(0) = "" : mytext(0) = "整天"
            For i As Integer = 0 To 23
                myno(i + 1) = i.ToString() _
                    : mytext(i + 1) = i.ToString.PadLeft(2, "0")
            Next
            ComboListsNotDB(ComboBox3, myno, mytext)
            ComboListsNotDB(ComboBox4, myno, mytext)
            ComboBox4.SelectedIndex = 0
        End If
    End Sub
#End Region

    Private Sub frmWorkQuest_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.F8
                ' F8 opens Power_show for this form's permission id.
                Call Power_show(Me, True, myFromID)
        End Select
    End Sub

#Region "加班"
    ''' <summary>
    ''' Clears the employee, date and hours boxes before showing the overtime panel.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        txtOutD3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        panOut3.Visible = True
    End Sub

    Private Sub txtOutD3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOutD3.Click
        If txtOutD3.ReadOnly = True Then
            Exit Sub
        End If
        Dim myHelp As String = ShowHelp.GetHelp("1", "COL2", "", "", "", "", True, ComboC43, "", "")
        Dim myS() As String

        If myHelp.Trim <> "" Then
            myS = Split(myHelp, "|_|")
            txtOutD3.Text = myS(1)
            LabOutD3.Text = myS(0)
        End If
    End Sub

    ''' <summary>
    ''' Saves an overtime row. The hours must be a number greater than 0 and below 17, so 16.5 is
    ''' accepted and 17 is refused. The value is then rounded by RoundS to one decimal place before
    ''' it is stored in C07.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim sqlc As String = "", sqlc1 As String = ""
        Try
            If txtOutD3.Text.Trim = "" Then Err.Description = "未選擇員工" : Err.Raise(1)
            If TextBox4.Text.Trim = "" Then Err.Description = "請輸入加班日期" : Err.Raise(1)
            If Not IsDate(TextBox4.Text) Then Err.Description = "加班日期格式不正確" : Err.Raise(1)
            If TextBox5.Text.Trim = "" Then Err.Description = "請輸入加班時數" : Err.Raise(1)
            If Not IsNumeric_X(TextBox5.Text) Then Err.Description = "請輸入數值!!不可為全字型" : Err.Raise(1)
            If CDBL_X(TextBox5.Text.Trim) = 0 Then Err.Description = "加班時數不可為0" : Err.Raise(1)
            If CDBL_X(TextBox5.Text.Trim) >= 17 Then Err.Description = "加班時數不可超過17小時" : Err.Raise(1)
            If Not IsNumeric_X(TextBox5.Text.Trim) Then Err.Description = "加班時數需為數字" : Err.Raise(1)

            TextBox5.Text = RoundS(TextBox5.Text.Trim, 1) '小數後面1位(有小數點)

            ' Unlike the leave key, the TBB189.A01 key is generated from today's date, not from
            ' the overtime date.
            sqlc1 = NumberMY(AdoConn1, "TBB189", "A01", Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture), False)

            ' Allows one overtime row per employee per date. A second one is refused, and the user
            ' is told to delete the existing one first.
            sqlc = "select Count(*) from TBB189 "
            sqlc &= " where C01='" & TextBox4.Text.Replace("'", "''") & "'"
            sqlc &= " and C05='" & LabOutD3.Text.Replace("'", "''") & "' "
            If Fun_GetData(AdoConn1, sqlc, False) <> "0" Then
                Err.Description = "已有加班紀錄" & vbCrLf2 & _
                                  "如要變更請先刪除" & vbCrLf2 & _
                                  "在執行新增。"
                Err.Raise(1)
            End If

            ' Values in order: A01 key, C01 date, empty C02 to C04, C05 employee key from
            ' LabOutD3, empty C06, C07 hours, and zeros for C08 to C15.
            sqlc = "insert into TBB189 (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15) "
            sqlc &= "values ('" & sqlc1 & "',"
            sqlc &= "'" & (Trim(TextBox4.Text) & "").Replace("'", "''") & "',"

            sqlc &= "'',"
            sqlc &= "'',"
            sqlc &= "'',"

            sqlc &= "'" & (Trim(LabOutD3.Text) & "").Replace("'", "''") & "',"
            sqlc &= "'',"
            sqlc &= "'" & Trim(TextBox5.Text).Replace("'", "''") & "',"
            sqlc &= "0,"
            sqlc &= "0,"
            sqlc &= "0,"
            sqlc &= "0,"
            sqlc &= "0,"
            sqlc &= "0,"
            sqlc &= "0,"
            sqlc &= "0)"
            Call Exec_Sql(AdoConn1, sqlc, 0, True, "")
            MsgBox_fw("加班成功", MsgBoxStyle.OkOnly, "")
            txtOutD3.Text = ""
            Call Button1_Click(Button1, EventArgs.Empty) '重新讀取資料
            Try
                DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
            Catch ex As Exception
            End Try
            panOut3.Visible = False
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        panOut3.Visible = False
    End Sub

    Private Sub TextBox4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.DoubleClick
        TextBox4.Text = ShowHelp.SelectDate(TextBox4.Text, "", False, False, False)
    End Sub
#End Region

    ''' <summary>
    ''' Saves a punch without the 'A' and 補卡 marks. btnOut2_Click catches its own exceptions, so pu1
    ''' is set back to True after the call.
    ''' </summary>
    Private Sub Label15_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.DoubleClick
        pu1 = False
        btnOut2_Click(btnOut2, EventArgs.Empty)
        pu1 = True
    End Sub
End Class
