''' <summary>
''' A form for looking up one customer's TBB147 records and changing a record's C02 and C03 values.
''' The records come back joined with their name columns. The grid and the text boxes both read the
''' shared table mydt through myRS, and grid clicks and the navigation buttons only move
''' myRS.Position before subShowData copies the current row into the boxes. Cquest must fill mydt
''' first, because Load leaves it empty and the other actions exit when myRS has no rows. Editing
''' runs in a fixed order: cmdEdit re-reads the row and sets myDataFlag to 2, then cmdUpdate or
''' cmdCancel returns the form to browsing. cmdUpdate writes a history row and the totals in one
''' transaction, then reloads with the where clause of the shared query text mycnStr.
''' </summary>
Public Class frmCardQtyEdit
    '自動調整寬度

    Dim PrevResizeX As Long = 0
    ''' <summary>
    ''' Baseline form size for the resize logic; PrevResizeX still being 0 is what marks the first
    ''' non-minimized resize.
    ''' </summary>
    Dim PrevResizeY As Long = 0

    ''' <summary>
    ''' Rows shown by both the grid and the text boxes; the primary key set in Load is what every
    ''' Rows.Find call here relies on, and refills call Clear first so the previous query's rows are
    ''' dropped.
    ''' </summary>
    Dim mydt As System.Data.DataTable = New DataTable
    ''' <summary>
    ''' Record state: 0 while browsing and 2 after cmdEdit succeeds; grid clicks are ignored while
    ''' it is nonzero, and cmdUpdate's history and totals work runs only for 2.
    ''' </summary>
    Dim myDataFlag As Short = 0
    ''' <summary>
    ''' Text of the last query used to fill mydt; SetWhereStr and the link reload reuse it, so its
    ''' where clause decides which rows come back after a change.
    ''' </summary>
    Dim mycnStr As String

    ''' <summary>
    ''' Key passed to EZ_POWER at load and to Power_show on F8.
    ''' </summary>
    Public myFromID As String = "1016"

    Private Sub frmCardQtyEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mydtT As New DataTable

        Me.Icon = MBastIn.AppFromIcon
        Fun_frmAuto.SetFontSize(Me)   '自動調整字型大小

        ' Prefixes the form's own name in brackets to the caption only when titletype is set.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text


        If PubleTest Then
            Me.WindowState = FormWindowState.Maximized
        End If

        Try
            Fun_App.EZ_POWER(myFromID, True, True, True, True, Nothing, cmdEdit, Nothing, Nothing, True)

            mycnStr = " select a.A01,e.C02 as A01Name,"
            mycnStr += " a.A02,d.C01 as A02Name,"
            mycnStr += " a.A03,c.C03 as A03Name,a.A04,"
            mycnStr += " a.C03 as C03 ,a.C02 as C02,a.C01 as C01 from ((((TBB147 a "
            mycnStr += " left join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
            mycnStr += " left join TBA015 c on a.A03=c.A01)"
            mycnStr += " left join TBA151 d on a.A02=d.A01)"
            mycnStr += " left join TBA037 e on a.A01=e.A01)"

            ' The where 1=0 condition returns no rows, so Fill only builds mydt's columns; the
            ' form starts empty until Cquest loads a customer.
            mycnStr += " where 1=0"

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            ' The four key columns must be passed to Rows.Find in this order, A01, A02, A03, A04,
            ' wherever the current record is looked up.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01"), _
                                      mydt.Columns("A02"), mydt.Columns("A03"), mydt.Columns("A04")}

            ' Binding mydt here, while it is still empty, lets the grid and the boxes follow later
            ' refills of the same table through ResetBindings.
            myRS.DataSource = mydt
            myRS.ResetBindings(False)


            '設定功能鍵顯示
            'cmdFirst—第一筆 
            'cmdPrevious—上一筆 
            'cmdNext—下一筆 
            'cmdLast—最後一筆 
            'cmdAdd—新增 
            'cmdDelete—刪除 
            cmdAdd.Enabled = False
            cmdDelete.Enabled = False

            '顯示資料狀況
            subShowData()

            ' Starts in browse state with the query button shown and CSelect hidden, because
            ' WithSelect defaults to False.
            Locks()
            SetButtons2(True, True)
            myDataFlag = 0
            If myDataFlag = 0 Then
                Labelmsg3.Visible = True
                Labelmsg3.Refresh()
                ' Labelmsg3 stays up until the first TimerMSG3 tick, which turns the timer off, so
                ' the message shows once per load.
                TimerMSG3.Enabled = True
            End If
            ' Locks has just made the link visible; it is hidden again because mydt is still
            ' empty, and Cquest shows it once a query returns rows.
            Me.TxtC04L1.Visible = False
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err(), "", False)
            ' Any failure during setup is reported and the form closes rather than opening
            ' half-initialised.
            Me.Close()
        Finally
            mydtT.Dispose()
        End Try
        Fun_Days.ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC03", ImeMode.Disable)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    Private Sub frmCardQtyEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' mydt lives as long as the form and is released only here.
        mydt.Dispose()
        MyBase.Dispose()
    End Sub

    Private Sub frmCardQtyEdit_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The first pass only records the baseline and fits the grid, 25 pixels narrower than
            ' the form and ending 50 pixels above its bottom edge. Later passes rescale only when
            ' the width moves by more than 10 pixels from PrevResizeX. For example, with a
            ' baseline of 800 a width of 805 is ignored, while 815 rescales.
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
                DataGridView1.Width = Me.Size.Width - 25
                DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
                Exit Sub
            Else
                If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                    Fun_frmAuto.SubAutoFromX(Me, PrevResizeX)
                    DataGridView1.Width = Me.Size.Width - 25
                    DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
                End If
            End If

        End If
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        Dim KeyCode As String = ""     'Primary Key first col
        Dim KeyCode1 As String = ""    'Primary Key 2th col
        Dim KeyCode2 As String = ""    'Primary Key 3th col
        Dim KeyCode3 As String = ""    'Primary Key 4th col
        ' While a record is being edited, clicks must not move the current record away from the
        ' row being edited.
        If myDataFlag <> 0 Then Exit Sub
        If DataGridView1.RowCount <= 0 Then Exit Sub
        If (e.RowIndex >= 0) Then
            ' Cells 0, 2, 4 and 6 are A01, A02, A03 and A04 in the select list's order; columns 2,
            ' 4 and 6 are hidden in ShowGrid, but their cells can still be read for the key.
            KeyCode = DataGridView1.Rows(e.RowIndex).Cells(0).Value
            KeyCode1 = DataGridView1.Rows(e.RowIndex).Cells(2).Value
            KeyCode2 = DataGridView1.Rows(e.RowIndex).Cells(4).Value
            KeyCode3 = DataGridView1.Rows(e.RowIndex).Cells(6).Value

            ' Finding the row by key rather than using e.RowIndex keeps myRS on the right record
            ' even if the grid's row order differs from mydt's.
            myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {KeyCode, KeyCode1, KeyCode2, KeyCode3}))
            ' False leaves the grid's binding alone, so the row the user clicked stays selected.
            subShowData(False)
        End If
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count <= 0 Then Exit Sub
        ' Movement stays inside the list: on the last row a message is shown instead of moving,
        ' and the empty case exits quietly.
        If myRS.Position < myRS.Count - 1 Then
            myRS.MoveNext()
            subShowData()
            Exit Sub
        Else
            MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count <= 0 Then Exit Sub
        ' On the first row a message is shown instead of moving.
        If myRS.Position > 0 Then
            myRS.MovePrevious()
            subShowData()
            Exit Sub
        Else
            MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count <= 0 Then Exit Sub
        ' cmdFirst shows the same message as cmdPrevious when already on the first row.
        If myRS.Position > 0 Then
            myRS.MoveFirst()
            subShowData()
            Exit Sub
        Else
            MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count <= 0 Then Exit Sub
        ' cmdLast shows the same message as cmdNext when already on the last row.
        If myRS.Position < myRS.Count - 1 Then
            myRS.MoveLast()
            subShowData()
            Exit Sub
        Else
            MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Browse state: the key boxes and C01 to C03 get the locked color, leave the tab order and
    ''' become read-only, although TxtC02 keeps ReadOnly False. Called after load, cancel and a
    ''' successful update.
    ''' </summary>
    Private Sub Locks()
        TxtA01.BackColor = LockColor
        TxtA02.BackColor = LockColor
        TxtA03.BackColor = LockColor
        TxtA04.BackColor = LockColor

        TxtC01.BackColor = LockColor
        TxtC02.BackColor = LockColor
        TxtC03.BackColor = LockColor

        TxtA01.TabStop = False
        TxtA02.TabStop = False
        TxtA03.TabStop = False
        TxtA04.TabStop = False

        TxtC01.TabStop = False
        TxtC02.TabStop = False
        TxtC03.TabStop = False

        TxtA01.ReadOnly = True
        TxtA02.ReadOnly = True
        TxtA03.ReadOnly = True
        TxtA04.ReadOnly = True

        TxtC01.ReadOnly = True
        TxtC02.ReadOnly = False
        TxtC03.ReadOnly = True

        TxtA01.Enabled = True
        ' The link to the detail form is offered only while browsing; UnLocks hides it during an
        ' edit.
        TxtC04L1.Visible = True

    End Sub

    ''' <summary>
    ''' Only TxtC02 is opened for input; TxtC03 stays read-only, so the balance that cmdUpdate
    ''' writes is the value last shown.
    ''' </summary>
    Private Sub UnLocks()

        TxtC02.BackColor = UnLockColor

        TxtC02.TabStop = True
        TxtC02.ReadOnly = False
        TxtC04L1.Visible = False

    End Sub

    Private Sub ShowGrid()
        Dim xgrid As DataGridView
        ' The grid and myRS share one data source, so moving myRS and selecting grid rows refer to
        ' the same mydt rows.
        DataGridView1.DataSource = myRS.DataSource

        ' Header texts and fw_gridhand are applied only while the grid's Tag is empty.
        If DataGridView1.Tag = "" Then
            DataGridView1.Columns(0).HeaderText = "顧客代碼"
            DataGridView1.Columns(1).HeaderText = "名稱"
            DataGridView1.Columns(2).HeaderText = "回數券代碼"
            DataGridView1.Columns(3).HeaderText = "回數券名稱"
            DataGridView1.Columns(4).HeaderText = "抵扣代碼"
            DataGridView1.Columns(5).HeaderText = "抵扣行為"
            DataGridView1.Columns(6).HeaderText = "店號"
            DataGridView1.Columns(7).HeaderText = "餘額"
            DataGridView1.Columns(8).HeaderText = "有效日期"
            DataGridView1.Columns(9).HeaderText = "購買日期"

            xgrid = DataGridView1
            fw_gridhand(xgrid)
            DataGridView1 = xgrid
        End If

        With DataGridView1
            Dim i As Integer
            For i = 0 To .ColumnCount - 1

                Select Case i
                    ' Hides the code columns A02, A03 and A04 and the C01 column, leaving their
                    ' name columns visible.
                    Case 2, 4, 6, 9
                        .Columns(i).Visible = False
                End Select
                '新增欄位:自動寬度
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Sorting is turned off on every column and each column is sized to fit its cells.
                .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            Next
            ' Column 7 is C03, the balance, shown with thousands separators; for example 12345
            ' displays as 12,345.
            .Columns(7).DefaultCellStyle.Format = "##,##0"
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End With
    End Sub

    ''' <summary>
    ''' Copies the current record into the boxes, clearing them when the list is empty, and rebinds
    ''' the grid unless told not to.
    ''' </summary>
    Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)

        If myRS.Count <= 0 Then
            Me.TxtA01.Text = ""
            Me.TxtA02.Text = ""
            Me.TxtA03.Text = ""
            Me.TxtA04.Text = ""
            Me.TxtC02.Text = ""
            Me.TxtC03.Text = ""

            Me.TxtA01L.Text = ""
            Me.LabA02A03.Text = ""
        Else
            Me.TxtA01.Text = myRS.Current.Item("A01").ToString.Trim & ""
            Me.TxtA02.Text = myRS.Current.Item("A02").ToString.Trim & ""
            Me.TxtA03.Text = myRS.Current.Item("A03").ToString.Trim & ""
            Me.TxtA04.Text = myRS.Current.Item("A04").ToString.Trim & ""
            Me.TxtC01.Text = myRS.Current.Item("C01").ToString.Trim & ""
            Me.TxtC02.Text = myRS.Current.Item("C02").ToString.Trim & ""
            Me.TxtC03.Text = CINT_X(myRS.Current.Item("C03").ToString.Trim & "")

            Me.TxtA01L.Text = myRS.Current.Item("A01Name").ToString.Trim & ""
            ' A02Name and A03Name share one label, separated by five spaces.
            Me.LabA02A03.Text = myRS.Current.Item("A02Name").ToString.Trim & Space(5)
            Me.LabA02A03.Text &= myRS.Current.Item("A03Name").ToString.Trim
            ' Keeps the balance as displayed before any edit; cmdUpdate passes it to funLog as the
            ' old value.
            pub_od = TxtC03.Text
        End If

        If OpBoolShowGrid Then
            ShowGrid()
        End If

    End Sub

    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, _
                            Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)

        ' True gives browse state, with navigation enabled and Add, Edit, Delete, Help and Close
        ' shown while Cancel and Update are hidden; False reverses this for editing.
        cmdFirst.Enabled = bVal
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal

        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdDelete.Visible = bVal

        cmdHelp.Visible = bVal


        ' CSelect and Cquest are shown only when their flag is passed and bVal is True, so
        ' SetButtons2(False, True) in edit mode still hides Cquest.
        If WithSelect = True Then
            CSelect.Visible = bVal
        Else
            CSelect.Visible = False
        End If
        If WithQuest = True Then
            Cquest.Visible = bVal
        Else
            Cquest.Visible = False
        End If

        cmdClose.Visible = bVal


    End Sub

    Private Function ChackDataDelete() As String
        '檢查是否能刪除之前動作

        ChackDataDelete = ""
    End Function

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

    End Sub


    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim myStr, mycn, mycnStr2 As String
        Dim mydt1 As System.Data.DataTable = New System.Data.DataTable
        Dim i As Short = -1
        If myRS.Count <= 0 Then Exit Sub   '沒有資料返回


        Try
            ' Index of the current record in mydt, taken before the re-read so the fresh values
            ' can be written back into that same row.
            i = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {TxtA01.Text, TxtA02.Text _
                                 , TxtA03.Text, TxtA04.Text}))

            mycnStr2 = " select a.A01,e.C02 as A01Name,"
            mycnStr2 += " a.A02,d.C01 as A02Name,"
            mycnStr2 += " a.A03,c.C03 as A03Name,"
            mycnStr2 += " a.A04,"
            mycnStr2 += " a.C03 as C03,a.C02 as C02,a.C01 as C01 from ((((TBB147 a "
            mycnStr2 += " left join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
            mycnStr2 += " left join TBA015 c on a.A03=c.A01)"
            mycnStr2 += " left join TBA151 d on a.A02=d.A01)"
            mycnStr2 += " left join TBA037 e on a.A01=e.A01)"

            ' Re-reads only this record by its four key values, doubling any quote in the text
            ' keys, so the edit starts from the database's current values instead of what was
            ' loaded earlier.
            mycnStr2 &= " where a.A01='" & TxtA01.Text.Replace("'", "''") & "' and a.A02='" & TxtA02.Text.Replace("'", "''")
            mycnStr2 &= "' and a.A03=" & SqlInsert(TxtA03.Text, False)
            mycnStr2 &= " and a.A04=" & SqlInsert(TxtA04.Text, False)
            mycnStr2 &= ""

            AdoConn1.objCmd.CommandText = mycnStr2
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            With mydt1
                ' If the record no longer exists, the raised error reaches the Catch, which
                ' reports it and keeps the form in browse state.
                If .Rows.Count <= 0 Then
                    Err.Description = "錯誤!!資料異常!!"
                    Err.Raise(1)
                    Exit Sub
                Else

                    Dim J As Short
                    ' Copies by column position, which works because this query selects the same
                    ' columns in the same order as the one that filled mydt.
                    For J = 0 To .Columns.Count - 1
                        mydt.Rows(i).Item(J) = .Rows(0).Item(J)
                    Next
                End If
            End With
            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            ' From here on, cmdUpdate runs its full write path and grid clicks are ignored.
            myDataFlag = 2

            subShowData(False) 'False 不代入grid故不會改變細項現在所在筆數

            UnLocks()

            SetButtons2(False, True)
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err(), "", False)
            myDataFlag = 0
        Finally
            mydt1.Dispose()
        End Try

    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try

            ' Cancel writes nothing; subShowData reloads the boxes from the unchanged current row,
            ' which throws away anything typed into TxtC02.
            myDataFlag = 0

            SetButtons2(True, True)
            Locks()

            subShowData()
            rs_now(DataGridView1, myRS)
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err(), "", False)
        End Try
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim myStr As String
        Dim UpdateStr As String = ""
        Dim getpub_od As String = ""

        Try
            Select Case myDataFlag
                Case 2
                Case 1
            End Select
            ' All validation messages are joined together, and any text at all aborts the update
            ' before a transaction starts.
            myStr = ChackFun.ChackDay(Me.TxtC02.Text, "有效日期", True) '其他檢查項目
            myStr &= ChackFun.ChackNumeric(TxtC03.Text, "剩餘次數", 9, False)

            If myStr <> "" Then
                Err.Description = myStr
                Err.Raise(1)
            End If

            Dim myID As String

            Try

                ' Every statement up to Commit runs in this one transaction on AdoConn1.objCmd, so
                ' a failure at any step undoes all of them.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                UpdateStr = " Update TBB147 set C07="
                ' The row's C07 is stamped first, inside the transaction, before its balance is
                ' checked.
                UpdateStr &= SqlInsert(Date.Now.ToString("yyyy/MM/dd hh:mm:ss", Globalization.CultureInfo.InvariantCulture), False)
                UpdateStr &= String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False)) '主檔和細檔不同
                UpdateStr &= " and A02= '" & TxtA02.Text.Replace("'", "''") & "'"
                UpdateStr &= " and A03= '" & TxtA03.Text.Replace("'", "''") & "'"
                UpdateStr &= " and A04= '" & TxtA04.Text.Replace("'", "''") & "'"

                AdoConn1.objCmd.CommandText = UpdateStr
                AdoConn1.objCmd.ExecuteNonQuery()

                UpdateStr = " select C03 from TBB147 "
                UpdateStr &= String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False)) '主檔和細檔不同
                UpdateStr &= " and A02= '" & TxtA02.Text.Replace("'", "''") & "'"
                UpdateStr &= " and A03= '" & TxtA03.Text.Replace("'", "''") & "'"
                UpdateStr &= " and A04= '" & TxtA04.Text.Replace("'", "''") & "'"

                ' Concurrency check: the stored C03 must equal the balance shown on screen. For
                ' example, stored 5 and shown 5 passes; stored 4 and shown 5 raises an error and
                ' rolls everything back.
                If CDBL_X(AdoConn1.GetData(AdoConn1, UpdateStr, False)) <> CDBL_X(TxtC03.Text) Then
                    Err.Description = "修改失敗!!" & vbCrLf2 & "剩餘次數 發生與實際次數不符!!" & vbCrLf2 & "請重新再次【查詢】。"
                    Err.Raise(1)
                End If


                Select Case myDataFlag
                    Case 2

                        Dim FieldsNumber As String
                        Dim ValuesNumber As String

                        ' Thirteen values fill these columns in order: new number, A04, Cdays,
                        ' time, A01, A02 and A03 as C03 to C05, old C02, new C02, old C03, new
                        ' C03, user name and an empty C11.
                        FieldsNumber = "A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"

                        ValuesNumber = NumberMY(AdoConn1, "TBB148", "A01", Cdays, False)   '進貨修單號

                        ' The insert runs before TBB147 is updated, so its select still reads the
                        ' old C02 and C03 next to the new values taken from the boxes.
                        UpdateStr = " insert into TBB148 (" & FieldsNumber & ")"
                        UpdateStr &= " Select "
                        UpdateStr &= SqlInsert(ValuesNumber, False) & ","
                        UpdateStr &= " A04,"
                        UpdateStr &= SqlInsert(Cdays, False) & "," '日期
                        UpdateStr &= SqlInsert(Format(TimeOfDay, "HH:mm"), False) & "," '時間
                        UpdateStr &= "" & " A01 as C03,A02 as C04,A03 as C05,"
                        UpdateStr &= " C02 as C06,"
                        UpdateStr &= SqlInsert(TxtC02.Text, False) & "," '有效日期
                        UpdateStr &= " C03 as C08,"
                        UpdateStr &= SqlInsert(TxtC03.Text, True) & "," '剩餘數量
                        UpdateStr &= SqlInsert(strUserName, False) & ","
                        UpdateStr &= " '' "
                        UpdateStr &= " from TBB147 "
                        UpdateStr &= String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False)) '主檔和細檔不同
                        UpdateStr &= " and A02= '" & TxtA02.Text.Replace("'", "''") & "'"
                        UpdateStr &= " and A03='" & TxtA03.Text.Replace("'", "''") & "'"
                        UpdateStr &= " and A04= '" & TxtA04.Text.Replace("'", "''") & "'"
                        AdoConn1.objCmd.CommandText = UpdateStr
                        AdoConn1.objCmd.ExecuteNonQuery()

                        '產生底稿資料(舊的)
                        UpdateStr = " select c.C11 as Code,-(a.C03*b.C01) as CodeM into " & Ft_TableTemp("funACCRemainingSum")

                        ' Inner joins mean a record with no matching TBA153 or TBA015 row adds
                        ' nothing to the scratch table.
                        UpdateStr &= " from ((TBB147 a inner join TBA153 b on a.A02=b.A01 and a.A03=b.A02)"
                        UpdateStr &= " inner join TBA015 c on a.A03=c.A01)"
                        UpdateStr &= String.Format(" Where a.A01={0}", SqlInsert(TxtA01.Text, False))
                        UpdateStr &= " And a.A02= '" & TxtA02.Text.Replace("'", "''") & "'"
                        UpdateStr &= " and a.A03= '" & TxtA03.Text.Replace("'", "''") & "'"
                        UpdateStr &= " and a.A04= '" & TxtA04.Text.Replace("'", "''") & "'"
                        AdoConn1.objCmd.CommandText = UpdateStr
                        AdoConn1.objCmd.ExecuteNonQuery()

                        '更新
                        UpdateStr = " Update TBB147 set C02=" & SqlInsert(TxtC02.Text, False) & ","
                        UpdateStr &= " C03=" & SqlInsert(TxtC03.Text, True)
                        UpdateStr &= String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False))
                        UpdateStr &= " And A02= '" & TxtA02.Text.Replace("'", "''") & "'"
                        UpdateStr &= " and A03= '" & TxtA03.Text.Replace("'", "''") & "'"
                        UpdateStr &= " and A04= '" & TxtA04.Text.Replace("'", "''") & "'"
                        AdoConn1.objCmd.CommandText = UpdateStr
                        AdoConn1.objCmd.ExecuteNonQuery()

                        '新匯總資料更新--年更新
                        UpdateStr = " insert into " & Ft_TableTemp("funACCRemainingSum")
                        UpdateStr &= " select c.C11 as Code,(a.C03*b.C01) as CodeM "
                        UpdateStr &= " from ((TBB147 a inner join TBA153 b on a.A02=b.A01 and a.A03=b.A02)"
                        UpdateStr &= " inner join TBA015 c on a.A03=c.A01)"
                        UpdateStr &= String.Format(" Where a.A01={0}", SqlInsert(TxtA01.Text, False))
                        UpdateStr &= " And a.A02= '" & TxtA02.Text.Replace("'", "''") & "'"
                        UpdateStr &= " and a.A03= '" & TxtA03.Text.Replace("'", "''") & "'"
                        UpdateStr &= " and a.A04= '" & TxtA04.Text.Replace("'", "''") & "'"

                        AdoConn1.objCmd.CommandText = UpdateStr
                        AdoConn1.objCmd.ExecuteNonQuery()

                        '執行

                        funACCRemainingSum(AdoConn1)

                End Select

                ' Logged only when PuC41 is "Y"; the entry carries the label text, the customer
                ' name and the new balance, plus pub_od and the change text from get_EditFlag.
                If PuC41 = "Y" AndAlso myDataFlag <> 1 Then

                    getpub_od = ""
                    get_EditFlag(getpub_od)

                    funLog(pufunLog_回數券餘額修改 _
                        , "" _
                        , 0, 0 _
                        , "E|" & Me.LabA02A03.Text.Trim _
                        & "(" & TxtA01L.Text.Trim & ")" & fw(" 餘額:") & FormatRound(Me.TxtC03.Text, False, False) _
                        , "", pub_od, getpub_od, "", Nothing, "")

                End If
                Pub_Free_Sellp(AdoConn1)


                ' Only after the log and Pub_Free_Sellp have also succeeded is the transaction
                ' committed.
                AdoConn1.objCmd.Transaction.Commit()

            Catch ex As Exception
                ' The rollback comes first, then the error is raised again so the outer Catch
                ' reports it and the reload below is skipped.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            ' reload data from database
            mydt.Clear()

            UpdateStr = " select a.A01,e.C02 as A01Name,"
            UpdateStr &= " a.A02,d.C01 as A02Name,"
            UpdateStr &= " a.A03,c.C03 as A03Name,"
            UpdateStr &= " a.A04,"
            UpdateStr &= " a.C03 as C03,a.C02 as C02,a.C01 as C01 from ((((TBB147 a "
            UpdateStr &= " left join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
            UpdateStr &= " left join TBA015 c on a.A03=c.A01)"
            UpdateStr &= " left join TBA151 d on a.A02=d.A01)"
            ' SetWhereStr reuses the where clause of the last query, normally the customer filter
            ' from Cquest, so the same set of rows comes back showing the new values.
            UpdateStr &= " left join TBA037 e on a.A01=e.A01) " & SetWhereStr()

            ' Storing the rebuilt query keeps mycnStr in step for the next SetWhereStr call and
            ' for the link reload.
            mycnStr = UpdateStr

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            ' Moves back to the record that was just edited, found by its key, in the refilled
            ' table.
            myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {TxtA01.Text _
                                 , TxtA02.Text, TxtA03.Text, TxtA04.Text}))

            subShowData()
            Locks()

            SetButtons2(True, True)
            myDataFlag = 0

            rs_now(DataGridView1, myRS)

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err(), "", False)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

    End Sub


    ''' <summary>
    ''' Returns everything from the position InStr_fw gives for "where" to the end of mycnStr, or an
    ''' empty string when that position is 0. For example, "... from (...) where a.A01='X'" yields
    ''' "where a.A01='X'".
    ''' </summary>
    Private Function SetWhereStr() As String
        Dim xstr As String
        Dim xi As Integer = 0
        xi = InStr_fw(mycnStr, "where")
        If xi > 0 Then
            xstr = Mid(mycnStr, xi)
        Else
            xstr = ""
        End If

        SetWhereStr = xstr
    End Function

    Private Sub CSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSelect.Click
    End Sub


    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub Cquest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim mystr() As String = Nothing
        Dim myds() As Double = Nothing
        Dim myOut5() As String = Nothing
        Dim myOut6() As String = Nothing

        Dim mydt1 As New DataTable

        Dim myPmtFlag As Boolean = False
        Dim myinput1 As String = ""

        Dim myFromFlag As String = ""
        Dim myFromForm As Windows.Forms.Form = Nothing

        ' cusqryhead fills the arrays and flags passed by reference; myPmtFlag comes back True
        ' only when there is something to search for.
        cusqryhead(mystr, myds, myOut5, myOut6, myPmtFlag, myinput1, myFromFlag, myFromForm, Nothing, Nothing, "", False, False, "")


        If myPmtFlag Then
            mydt.Clear()
            mycnStr = " select distinct a.A01,e.C02 as A01Name,"
            mycnStr += " a.A02,d.C01 as A02Name,"
            mycnStr += " a.A03,c.C03 as A03Name,"
            mycnStr += " a.A04,"
            mycnStr += " a.C03 as C03,a.C02 as C02,a.C01 as C01 from ((((TBB147 a "
            mycnStr += " left join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
            mycnStr += " left join TBA015 c on a.A03=c.A01)"
            mycnStr += " left join TBA151 d on a.A02=d.A01)"
            mycnStr += " left join TBA037 e on a.A01=e.A01)"

            ' The search is limited to the one customer code in myOut5(1), with quotes doubled.
            mycnStr += " where a.A01='" & Replace(myOut5(1), "'", "''") & "'"

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            subShowData()

            ' With no rows, the user is offered a help page from pubhttpMain, and the detail link
            ' stays hidden.
            If mydt.Rows.Count = 0 Then
                If MsgBox_fw(Fun_frmAuto.fw("該顧客目前無任何回數券，") & vbCrLf2 _
                & Fun_frmAuto.fw("請銷售回數券該顧客，再進行查詢編輯") & vbCrLf2 _
                & Fun_frmAuto.fw("請問需要觀看如何販售回數券?"), MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    GetWeb(pubhttpMain & "teach/3-02.htm", False)
                End If
            End If

            If mydt.Rows.Count > 0 Then
                Me.TxtC04L1.Visible = True
            Else
                Me.TxtC04L1.Visible = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the change text for the log by comparing the C02 held in the current record, which is
    ''' still the pre-update value, with TxtC02. It returns False only when an exception occurs, and
    ''' leaves the text empty if nothing changed.
    ''' </summary>
    Private Function get_EditFlag(ByRef refeditFlag As String) As Boolean
        refeditFlag = ""
        Try
            If myRS.Count > 0 Then
                If myRS.Current.Item("C02").ToString.Trim & "" <> TxtC02.Text.Trim Then
                    refeditFlag &= String.Format(" 有效日期:{0}(原始:{1})", TxtC02.Text, myRS.Current.Item("C02").ToString.Trim)
                End If
            End If


            get_EditFlag = True
        Catch ex As Exception
            get_EditFlag = False
        End Try
    End Function

    Private Sub frmCardQtyEdit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F8 on the form calls Power_show with this form's key.
        If e.KeyCode = Keys.F8 Then
            Fun_App.Power_show(Me, True, myFromID)
        End If
    End Sub

    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked

        ' The detail form opens only when rows are loaded and a customer code is shown.
        If mydt.Rows.Count = 0 Then Exit Sub
        If TxtA01.Text.Trim = "" Then Exit Sub

        Dim mfrm As frmCardQtyEdit1 = New frmCardQtyEdit1
        mfrm.Owner = Me
        ' The four key values of the current record are passed to frmCardQtyEdit1 through gHelp.
        mfrm.gHelp(Me.TxtA01.Text, Me.TxtA02.Text, Me.TxtA03.Text, TxtA04.Text, "")
        mfrm.Close()
        mfrm.Dispose()

        '重新查詢.....

        Try
            ' After the detail form returns, mydt is refilled with the last query and the position
            ' is restored by key, so the grid shows the database's current state.
            mydt.Clear()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {TxtA01.Text _
                                 , TxtA02.Text, TxtA03.Text, TxtA04.Text}))

            subShowData()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub TimerMSG3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMSG3.Tick
        ' Turning the timer off inside its own tick makes it a one-shot that hides Labelmsg3.
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
        Labelmsg3.Refresh()
    End Sub

End Class
