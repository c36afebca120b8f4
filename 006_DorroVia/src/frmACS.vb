''' <summary>
''' Maintains account codes in table TBA140 (code A01, name C01, category C02, with category text
''' joined from TBA139) through a form where DataTable mydt holds the listed rows, binding source
''' myRS tracks the current row, and the text boxes and grid display that row. Load builds the list
''' query in mycnStr, which may be narrowed by the owner's owner form, fills mydt and shows it in
''' read-only browse mode. Add and Edit set myDataFlag to 1 or 2, unlock fields and swap the button
''' set. Update validates, writes an insert or update, reloads mydt from mycnStr and returns to
''' browse mode with the flag at 0; Cancel returns without writing. Delete runs ChackDataDelete's
''' usage checks before removing the row, and the query dialog replaces mycnStr so every later
''' reload keeps its filter.
''' </summary>
Public Class frmACS
    ''' <summary>
    ''' Zero means no size has been recorded yet; Resize stores the form size on its first run and
    ''' afterwards compares the current width against PrevResizeX.
    ''' </summary>
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    '---顯示的資料陣列
    Dim mydt As New DataTable
    Dim mydt1 As New DataTable
    '----確定目前為新增或修改資料
    '1=新增 2=修改
    Dim myDataFlag As Short = 0
    ''' <summary>
    ''' Set only after a successful add, to the code that was just inserted.
    ''' </summary>
    Dim mySuID As String
    ''' <summary>
    ''' The current list query. Update and Delete reload mydt from it, the query dialog replaces it,
    ''' and an add widens it so the new code stays listed.
    ''' </summary>
    Dim mycnStr As String
    Public flgxxx As Integer = 0
    ''' <summary>
    ''' Passed to EZ_POWER, LanguageTextX and Power_show.
    ''' </summary>
    Dim myFromID As String = "1082"
    ''' <summary>
    ''' Sets the title and fonts, then applies EZ_POWER to the add, edit, delete and query buttons.
    ''' It builds and runs the list query, binds the result, fills the category combo, shows the
    ''' first row and locks the fields. Any exception is shown and the form closes.
    ''' </summary>
    Private Sub frmACS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim s As String = ""
        Dim tmpDt As New DataTable
        Me.Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("會計科目管理")
        SetFontSize(Me)

        If PubleTest = True Then
            WindowState = FormWindowState.Maximized
        End If
        Try
            '--建立資料欄位
            EZ_POWER(myFromID, True, True, True, True, cmdAdd, cmdEdit, cmdDelete, Cquest, True)
            '---讀取明細資料
            mycnStr = "  select a.A01,a.C01,'['+rtrim(b.A01)+']' + b.C01 as C02N,a.C02 from TBA140 a"
            mycnStr &= " left join TBA139 b on a.C02=b.A01"


            Label3.Visible = False
            ' Starting with "where 1=1" lets each owner check append its own " and ..." condition
            ' without tracking whether a where clause already exists.
            mycnStr &= " where 1=1"
            ' The filter depends on the owner of this form's owner. frmPayment or frmPettycash
            ' limits the list to category '6', and frmOtherDS1 limits it to category '4', each
            ' time with a hint shown in Label3. Any other owner, or none, lists every row and
            ' keeps the label hidden.
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Owner IsNot Nothing Then
                    If Me.Owner.Owner.Name = "frmPayment" Or Me.Owner.Owner.Name = "frmPettycash" Then
                        mycnStr = mycnStr & " and b.A01 ='6'"
                        Label3.Text = fw("請按上方【新增】，【科目代碼】請輸入【6開頭】的數字代碼")
                        Label3.Visible = True
                    End If
                    If Me.Owner.Owner.Name = "frmOtherDS1" Then
                        mycnStr = mycnStr & " and b.A01 ='4'"
                        Label3.Text = fw("請按上方【新增】，【科目代碼】請輸入【4開頭】的數字代碼")
                        Label3.Visible = True
                    End If
                End If
            End If
            mycnStr &= " order by a.A01"
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            '--設定primary key
            With mydt
                ' Edit and the query dialog call mydt.Rows.Find, which needs this primary key; a
                ' duplicate A01 in the loaded rows would make this assignment fail.
                .PrimaryKey = New DataColumn() {.Columns("A01")}
            End With

            '--設定資料連結
            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            '---連結科目分類代碼
            s = " Select A01 as cNo,rtrim(A01)+ '.' +C01 as cText"
            s = s & " from TBA139 order by 1"
            ComboLists(ComboC02, s, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            '建立資料顯示欄位
            subShowData()
            Locks()
            ' Puts the buttons into browse mode: navigation enabled, Add/Edit/Delete/Query shown,
            ' Update/Cancel hidden.
            SetButtons2(True, True, False, False)
            myDataFlag = 0

            '---設定中文輸入
            ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            ' Closing on failure avoids leaving a form with no data source bound.
            Me.Close()
        Finally
            tmpDt.Dispose()
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmACS_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        mydt.Dispose()
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Skipped while minimized. The first call records the size and fits the grid 25 px narrower
    ''' than the form, with its bottom 50 px above the form's bottom. Later calls act only when the
    ''' width differs from PrevResizeX by more than 10 px. For example, with 800 recorded, a width
    ''' of 805 does nothing, while 820 runs SubAutoFromX and refits the grid. Height-only changes
    ''' after the first call do not refit the grid.
    ''' </summary>
    Private Sub frmACS_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
            DataGridView1.Width = Me.Size.Width - 25
            DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
        Else
            If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                SubAutoFromX(Me, PrevResizeX)
                DataGridView1.Width = Me.Size.Width - 25
                DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only acts in browse mode. It reads the code from the first grid column of the clicked row
    ''' and moves myRS to it. A row index of -1, a header click, is ignored. Passing False refreshes
    ''' the fields without rebinding the grid.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim s As String = ""
        If myDataFlag = 0 Then
            If DataGridView1.RowCount > 0 Then
                If e.RowIndex >= 0 Then
                    s = DataGridView1.Rows(e.RowIndex).Cells(0).Value
                    myRS.Position = myRS.Find("A01", s)
                    subShowData(False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves one row forward, or shows message 1220 when already on the last row. cmdLast reuses
    ''' the same message, and cmdPrevious and cmdFirst use 1221 at the first row.
    ''' </summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveNext()
                subShowData(False)
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub
    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MovePrevious()
                subShowData(False)
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the same 1221 message as cmdPrevious when the first row is already current.
    ''' </summary>
    Private Sub cmdFirst_Click(sender As Object, e As EventArgs) Handles cmdFirst.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MoveFirst()
                subShowData(False)
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub
    Private Sub cmdLast_Click(sender As Object, e As EventArgs) Handles cmdLast.Click
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveLast()
                subShowData(False)
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Browse state: every field is read-only and disabled, and LinkLabelA01 (which opens code
    ''' changing) is shown in place of LabelA01. UnLocks reverses this.
    ''' </summary>
    Private Sub Locks()
        TxtA01.BackColor = LockColor
        TxtC01.BackColor = LockColor
        ComboC02.BackColor = LockColor

        TxtA01.ReadOnly = True
        TxtC01.ReadOnly = True

        ComboC02.Enabled = False
        TxtA01.Enabled = False
        TxtC01.Enabled = False

        LinkLabelA01.Visible = True
        LabelA01.Visible = False
    End Sub
    ''' <summary>
    ''' Reads myDataFlag, so callers must set the flag first. The code and category unlock only when
    ''' adding (flag 1), because Update's UPDATE statement never changes A01. The name unlocks in
    ''' both modes.
    ''' </summary>
    Private Sub UnLocks()
        If myDataFlag = 1 Then
            '只有新增才能編輯A01
            TxtA01.BackColor = UnLockColor
            TxtA01.ReadOnly = False
            TxtA01.Enabled = True
            ComboC02.BackColor = UnLockColor

            ComboC02.Enabled = True
        End If
        '可以編輯的欄位
        TxtC01.BackColor = UnLockColor
        TxtC01.ReadOnly = False
        TxtC01.Enabled = True

        LinkLabelA01.Visible = False
        LabelA01.Visible = True
    End Sub

    '顯示表格標題
    Private Sub ShowGrid()
        Dim ColWidth As Short
        Dim S_COUNT As Short = 0
        '---將資料顯示於表格中
        DataGridView1.DataSource = mydt
        '---顯示資料標題
        With DataGridView1
            If .Tag = "" Then
                .Columns(0).HeaderText = "科目代碼"
                .Columns(1).HeaderText = "科目名稱"
                .Columns(2).HeaderText = "分類名稱"
                .Columns(3).HeaderText = "分類代號"
                .Columns(3).Visible = False
                fw_gridhand(DataGridView1)
            End If
            .RowHeadersWidth = 25

            '---設定欄寬-------------------------------------------

            ColWidth = RoundS((DataGridView1.Width - 25) / 6, 0)
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).Width = ColWidth * 1.5
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            '---設定欄的排序功能
            For S_COUNT = 0 To .ColumnCount - 1
                .Columns(S_COUNT).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

    End Sub
    '--顯示資料
    Public Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        '---顯示資料
        If myRS.Count <= 0 Then
            TxtA01.Text = ""
            TxtC01.Text = ""
            ComboC02.SelectedIndex = -1
        Else
            TxtA01.Text = Trim(myRS.Current("A01") & "")
            ComboC02.SelectedValue = myRS.Current("C02") & ""
            TxtC01.Text = Trim(myRS.Current("C01") & "")
        End If

        '顯示資料表格
        If OpBoolShowGrid Then ShowGrid()
    End Sub
    '--設定按鈕與動作
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal

        cmdDelete.Visible = bVal

        If WithSelect Then
            CSelect.Visible = bVal
        Else
            CSelect.Visible = False
        End If
        Cquest.Visible = bVal
        cmdHelp.Visible = bVal

        cmdClose.Visible = bVal
    End Sub

    ''' <summary>
    ''' Returns "" when the code in TxtA01 may be deleted, otherwise a message, and the first check
    ''' that hits decides the result. The control-account check and the fixed-code check raise an
    ''' error instead, which reaches cmdDelete's handler through the same path.
    ''' </summary>
    Private Function ChackDataDelete() As String
        Dim s As String
        Dim i As String
        Dim sCKString As String
        '1.檢查是否有統制科目
        '2.檢查 傳票分錄
        '3.檢查銷售收款方式 TBB009AC

        '----檢查是否有統制科目
        '該科目不為統制科目時,先檢查是否有子科目---2007 10 02---
        If TxtA01.Text.Trim.Length = 4 Then
            i = " select A01 from TBA140 where left(A01,4)=" & SqlInsert(TxtA01.Text.Trim, False) & " and len(rtrim(A01))>4"
            i = AdoConn1.GetData(AdoConn1, i, False)
            If i <> "" Then
                Err.Description = "有建立該科目子科目，代碼:" & i & vbCrLf2 & "無法刪除此統制科目"
                Err.Raise(1)
            End If
        End If
        '------檢查是否有傳票分錄---2005 9 21---
        ''2006 02 12---檢查是否有存在260傳票使用科目內
        s = " Select Top 1 A01 From TBB155 Where C01='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,已產生的傳票已使用科目:" & i.Trim & ",無法刪除!!"
            Return sCKString
        End If

        '檢查銷售收款方式 TBB009AC
        s = " Select Top 1 A01 From TBB009AC Where C06='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【銷售收款方式】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If

        '****TBA012 其他收支項目資料***
        s = " Select Top 1 A01 From TBA012 Where C11='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【其他收支項目】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If

        s = " Select Top 1 A01 From TBA012 Where C12='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【其他收支項目】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If

        s = " Select Top 1 A01 From TBA012 Where C13='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【其他收支項目】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If
        s = " Select Top 1 A01 From TBA012 Where C14='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【其他收支項目】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If
        s = " Select Top 1 A01 From TBA012 Where C15='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【其他收支項目】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If
        s = " Select Top 1 A01 From TBA012 Where C16='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【其他收支項目】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If
        s = " Select Top 1 A01 From TBA012 Where C17='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【其他收支項目】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If
        s = " Select Top 1 A01 From TBA012 Where C18='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【其他收支項目】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】修改對應科目"
            Return sCKString
        End If

        '檢查銀行設定 TBA166
        s = " Select Top 1 A01 From TBA166 Where C04='" & TxtA01.Text.Replace("'", "''") & "'"
        '----檢查是否有表頭資料
        i = Fun_GetData(AdoConn1, s, False)
        If i.Trim <> "" Then
            sCKString = "錯誤!!科目代碼,【銀行設定】已使用該科目:" & i.Trim & ",無法刪除!!" & strNewLine2 & "可至【會計系統】【基本設定】【銀行設定】修改對應科目"
            Return sCKString
        End If

        '--禁止刪除此2科目---
        If TxtA01.Text.Trim = AdoConn1.puAC_Ce_累計盈虧 Or TxtA01.Text.Trim = AdoConn1.puAC_Ce_本期損益 Then
            sCKString = "錯誤!!" & AdoConn1.puAC_Ce_本期損益 & "本期損益、" & AdoConn1.puAC_Ce_累計盈虧 & "累積盈虧，是系統月結時，" & strNewLine2 & _
            "將損益表虛科目拋轉成業主權益的2個實體固定科目,無法刪除!!"
            Return sCKString
        End If
        '---檢查科目是否是固定項目  Start  2007 03 27
        '----不為固定項目時才可刪除
        If TxtA01.Text.Trim <> "" Then
            Dim isFlag As Boolean = False
            Select Case TxtA01.Text.Trim.ToUpper
                Case PuC821.Trim.ToUpper
                Case PuC822.Trim.ToUpper
                Case PuC823.Trim.ToUpper
                Case PuC824.Trim.ToUpper
                Case PuC825.Trim.ToUpper
                Case PuC826.Trim.ToUpper
                Case PuC827.Trim.ToUpper
                Case PuC828.Trim.ToUpper
                Case PuC829.Trim.ToUpper
                Case PuC830.Trim.ToUpper
                Case PuC831.Trim.ToUpper
                Case PuC832.Trim.ToUpper
                Case PuC833.Trim.ToUpper
                Case PuC834.Trim.ToUpper
                Case PuC835.Trim.ToUpper
                Case PuC851.Trim.ToUpper
                Case PuC852.Trim.ToUpper
                Case PuC853.Trim.ToUpper
                Case PuC854.Trim.ToUpper
                Case PuC855.Trim.ToUpper
                Case PuC856.Trim.ToUpper
                Case PuC857.Trim.ToUpper
                Case PuC858.Trim.ToUpper
                Case PuC859.Trim.ToUpper
                Case PuC860.Trim.ToUpper
                Case PuC861.Trim.ToUpper
                Case PuC862.Trim.ToUpper
                Case PuC863.Trim.ToUpper
                Case PuC864.Trim.ToUpper
                Case PuC865.Trim.ToUpper
                Case PuC866.Trim.ToUpper
                Case PuC867.Trim.ToUpper
                Case PuC868.Trim.ToUpper
                Case PuC869.Trim.ToUpper
                Case PuC870.Trim.ToUpper
                Case PuC931.Trim.ToUpper
                Case PuC932.Trim.ToUpper
                Case PuC933.Trim.ToUpper
                Case PuC934.Trim.ToUpper
                Case PuC935.Trim.ToUpper
                Case PuC936.Trim.ToUpper
                Case PuC937.Trim.ToUpper
                Case PuC938.Trim.ToUpper
                Case PuC939.Trim.ToUpper
                Case PuC940.Trim.ToUpper
                Case AdoConn1.puAC_Ce_累計盈虧
                Case AdoConn1.puAC_Ce_本期損益
                Case Else
                    isFlag = True
            End Select
            If isFlag = False Then
                Err.Description = "科目代碼,系統設定拋轉已設定.無法刪除"
                Err.Raise(1)
            End If
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Clears the code and name. The flag is set to 1 before UnLocks so that the code and category
    ''' become editable. On error the flag returns to 0.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            TxtA01.Text = ""
            TxtC01.Text = ""
            myDataFlag = 1
            UnLocks()
            ShowGrid()
            SetButtons2(False, False, False, False)
            TxtA01.Focus()
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Re-reads the current code's row from the database and copies it over its row in mydt before
    ''' editing, so the form edits the stored values. The local mydt1 hides the field of the same
    ''' name.
    ''' </summary>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Dim s As String
        Dim i As Short = -1
        If myRS.Count <= 0 Then Exit Sub
        '----將資料 查詢出來 且 不顯示於表格中檢查是否重複---------------------
        Dim mydt1 As New DataTable
        Try
            ' i is the row's index in mydt, found through the A01 primary key. If the code is not
            ' in mydt, i is -1, Rows(i) throws, and the handler resets the flag.
            i = mydt.Rows.IndexOf(mydt.Rows.Find(TxtA01.Text))

            s = "select a.A01,a.C01,'['+rtrim(b.A01)+']' + b.C01 as C02N,a.C02 "
            s &= " from TBA140 a"
            s &= " left join TBA139 b on a.C02=b.A01"
            s = s & " where a.A01 = " & SqlInsert(TxtA01.Text, False) & " order by a.A01 "

            '2007 之後 改用如下方式可 寫入資料庫 mydt
            AdoConn1.objCmd.CommandText = s
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            If mydt1.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                Err.Raise(1)
            Else
                ' Copies columns by position. This works because this query selects the same four
                ' columns, in the same order, as mycnStr.
                For intX As Short = 0 To mydt1.Columns.Count - 1
                    mydt.Rows(i).Item(intX) = mydt1.Rows(0).Item(intX)
                Next
                '----更新資料庫資料---2007 03 27----
                myRS.DataSource = mydt
                myRS.ResetBindings(False)
            End If
            ' The flag is set to 2 before UnLocks, which keeps the code and category locked.
            myDataFlag = 2
            subShowData(False)
            UnLocks()
            SetButtons2(False, False, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            myDataFlag = 0
            Exit Sub
        Finally
            mydt1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns to browse mode without database work. Reshowing the current row discards whatever
    ''' was typed, and passing no argument rebinds the grid.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            myDataFlag = 0
            SetButtons2(True, True, False, False)
            Locks()
            Call subShowData()

            rs_now(DataGridView1, myRS)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub
    ''' <summary>
    ''' Checks run in order: a duplicate code when adding; a missing parent for codes longer than
    ''' four characters; codes shorter than four characters; the ChackData limits of 20 and 50
    ''' characters; and ChackDatafineName. Any failure raises, and the fields stay unlocked for
    ''' correction.
    ''' </summary>
    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        Dim s As String = ""
        Dim i As String = ""
        '先檢查資料的正確性,增加時不檢查序號---------------------
        Dim sCKString As String
        Try
            sCKString = ""
            '新增,O入的不能是同
            If myDataFlag = 1 Then
                s = "select A01 from TBA140 where(A01 = " & SqlInsert(TxtA01.Text, False) & ")"
                If Fun_GetData(AdoConn1, s, False) <> "" Then
                    Err.Description = "錯誤!!科目代碼,資料重複!!"
                    Err.Raise(1)
                End If
            End If

            Select Case myDataFlag
                Case 1
                Case 2
            End Select
            TxtA01.Text = TxtA01.Text
            ' A sub-account needs its first-four-character control account to exist; for example,
            ' "610102" is refused until "6101" exists.
            If TxtA01.Text.Trim.Length > 4 Then
                Dim A01 As String = TxtA01.Text.Trim.Substring(0, 4)
                s = " select A01 from TBA140 where A01=" & SqlInsert(A01, False)
                If AdoConn1.GetData(AdoConn1, s, False) = "" Then
                    Err.Description = "請先建立!!該統制科目" & A01 & vbCrLf2 & "才可建立該子科目" & TxtA01.Text.Trim
                    Err.Raise(1)
                End If
            End If
            If TxtA01.Text.Trim.Length < 4 Then
                Err.Description = "錯誤!!科目代碼必須至少4碼!!"
                Err.Raise(1)
            End If
            sCKString &= ChackData(TxtA01.Text, "科目代碼", 20, True)
            sCKString &= ChackDatafineName(TxtA01.Text, "科目代碼", "1")
            sCKString &= ChackData(TxtC01.Text, "科目名稱", 50, True)
            If sCKString <> "" Then
                Err.Description = sCKString
                Err.Raise(1)
            End If
            ' The category is forced to the code's first character, so "610102" is saved under
            ' category "6". The following check only rejects when the combo does not end up
            ' holding that character.
            ComboC02.SelectedValue = TxtA01.Text.Substring(0, 1)

            If Trim(ComboC02.SelectedValue) <> "" Then
                If Microsoft.VisualBasic.Left(TxtA01.Text.Trim, 1) <> Trim(ComboC02.SelectedValue) Then
                    sCKString = "科目代碼,第一碼編碼,請與分類相同。"
                    Err.Description = sCKString
                    Err.Raise(1)
                End If
            End If
            '-----------------------檢查完資料了??
            '--建立資料----------------------------
            i = "A01,C01,C02,C03,C04,C05" '---結果的欄位        取出欄位
            '--新增資料方式
            If myDataFlag = 1 Then
                s = " insert into TBA140 (" & i & ") values ("
                s = s & SqlInsert(TxtA01.Text, False) & ","
                s = s & SqlInsert(TxtC01.Text, False) & ","
                s = s & SqlInsert(ComboC02.SelectedValue, False) & ","
                s = s & "'B',"
                s = s & "'B',"
                s = s & "'B')"
            End If
            '--修改資料方式
            If myDataFlag = 2 Then
                s = " Update TBA140 set "
                s = s & " C01=" & SqlInsert(TxtC01.Text, False) & ","
                s = s & " C02=" & SqlInsert(ComboC02.SelectedValue, False)
                s = s & " Where A01=" & SqlInsert(TxtA01.Text, False)
            End If

            '--執行存入資料庫
            AdoConn1.objCmd.CommandText = s
            AdoConn1.objCmd.ExecuteNonQuery()

            '---重新寫入mydt 資料表中-----
            mydt.Clear()
            ' After an add, mycnStr is rebuilt from its own from, where and order parts plus "or
            ' a.A01 = new code". This keeps the new row listed even when the current filter would
            ' exclude it, and the widened query remains in use for later reloads.
            If myDataFlag = 1 Then
                Dim sFrom As String = Pub_SetWhereStr_from(mycnStr)
                Dim sWhere As String = Pub_SetWhereStr_where(mycnStr)
                Dim sOrder As String = Pub_SetWhereStr_order(mycnStr)
                mycnStr = "  select a.A01,a.C01,'['+rtrim(b.A01)+']' + b.C01 as C02N,a.C02 "
                mycnStr &= sFrom & sWhere & " or (a.A01=" & SqlInserts(TxtA01.Text, False) & ")"
                mycnStr &= " " & sOrder
            End If
            '2007 之後 改用如下方式可 寫入資料庫 mydt
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            '----更新資料庫資料---2007 03 27----
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            ' Moves to the saved code before subShowData rebinds and shows it.
            myRS.Position = myRS.Find("A01", TxtA01.Text)
            '----更新資料庫資料---2007 03 27----
            subShowData()
            Locks()
            SetButtons2(True, True, False, False)
            '----儲存成功後, 如果是新增資料,  則再-新增資料如果點選】確定]時於該欄位顯示出新增序號-----2007 03 19 -----
            If myDataFlag = 1 Then mySuID = TxtA01.Text
            '2011
            If PuC41 = "Y" Then
                If myDataFlag <> 1 Then
                    Call funLog(Me.Name, "", 0, 0, "E|" + TxtA01.Text.Trim + "(" + TxtC01.Text.Trim + ")", "", "", "", "", Nothing, "")
                End If
            End If

            Pub_Free_Sellp(AdoConn1)
            myDataFlag = 0
            rs_now(DataGridView1, myRS)
        Catch ex As Exception
            ' The title carries the last four characters of the stack trace. The mode and the
            ' unlocked fields are left as they were, so the user can correct the entry and press
            ' Update again.
            MsgBox_fw(fw(Err.Description), MsgBoxStyle.OkOnly, fw("【DorroVia】-訊息") & Microsoft.VisualBasic.Right(ex.StackTrace.ToString, 4))
        End Try
    End Sub
    ''' <summary>
    ''' Deletion is refused when ChackDataDelete returns text. Otherwise the user confirms, and a
    ''' result of 1 (OK) deletes the row and reloads mydt from mycnStr. The old position i is
    ''' remembered so that the row that moves into that index becomes current after the reload.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        '按下時檢查資料是否能被刪除,不同之處是檢查該序號是否commitment not complete
        Dim s As String = ""
        Dim i As Integer
        Try
            If myRS.Count <= 0 Then Exit Sub
            s = ChackDataDelete()
            If Trim(s) <> "" Then
                Err.Description = s
                Err.Raise(1)
            End If

            s = MsgBox_fw(LanguageText("1219", "") & " " & myRS.Current("A01"), MsgBoxStyle.OkCancel, "")
            '執行刪除前先紀錄目前行號----2007 03 27 
            i = myRS.Position

            If s = 1 Then
                s = " Delete From TBA140 Where A01=" & SqlInsert(myRS.Current("A01"), False) & ""
                AdoConn1.objCmd.CommandText = s
                AdoConn1.objCmd.ExecuteNonQuery()
                If PuC41 = "Y" Then
                    '暫不記錄
                End If

                Pub_Free_Sellp(AdoConn1)

                mydt.Clear()
                '2007 之後 改用如下方式可 寫入資料庫 mydt
                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                '----更新資料庫資料---2007 03 27----
                myRS.DataSource = mydt
                myRS.ResetBindings(False)

                '----刪除成功後, 刪除成功後 再執行顯示---------2007 03 27 ----
                Try
                    ' If reselecting index i fails, for example after deleting the last row, the
                    ' inner handler falls back to the first row. Any error there is ignored, as it
                    ' is when no rows remain.
                    myRS.Position = i
                    subShowData(True)
                    '----若-1 則表示資料已刪除完  則不執行以下程式
                    If myRS.Position = -1 Then
                        Exit Sub
                    End If
                    DataGridView1.Rows(i).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(0)
                Catch ex As Exception
                    Try
                        myRS.Position = 0
                        subShowData(True)
                        DataGridView1.Rows(0).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
                    Catch ex2 As Exception
                    End Try
                End Try
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' frmACSQuest.gHelp returns True with a query in s and a code in myResult(1). The query's
    ''' from, where and order parts are reused with the standard column list and stored in mycnStr,
    ''' so later Update and Delete reloads keep this filter. The list then moves to the returned
    ''' code.
    ''' </summary>
    Private Sub Cquest_Click(sender As Object, e As EventArgs) Handles Cquest.Click
        Dim myResult() As String
        Dim s As String = ""
        Dim sTitle As String = ""
        Dim sMeno As String = ""
        '----準備說明訊息
        sTitle = LanguageTextX(myFromID) & LanguageText("1298", "")
        ReDim myResult(3)
        If frmACSQuest.gHelp(sTitle, sMeno, myResult, s) = True Then
            '----獲得輸入值,將所查詢出來的資料------------2007 03 20 ---
            mydt.Clear()
            Dim sFrom As String = Pub_SetWhereStr_from(s)
            Dim sWhere As String = Pub_SetWhereStr_where(s)
            Dim sOrder As String = Pub_SetWhereStr_order(s)
            mycnStr = " Select a.A01,a.C01,'['+rtrim(b.A01)+']' + b.C01 as C02N,a.C02 " & sFrom & sWhere & sOrder
            '2007 之後 改用如下方式可 寫入資料庫 mydt
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            '-------設定primary key-------------------------
            With mydt
                ' Make the ID column the primary key column.
                .PrimaryKey = New DataColumn() {.Columns("A01")}
            End With
            '----更新資料庫資料---2007 03 27----
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            DataGridView1.DataSource = mydt
            '--再讀回來---
            myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(Trim(myResult(1))))
            ' When the list lands on the first row, that row's selection highlight is cleared.
            DataGridView1.CurrentRow.Selected = IIf(myRS.Position = 0, False, True)
            subShowData(True)
        End If
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp("ACC1-2", "", "")
    End Sub

    ''' <summary>
    ''' Opens frmItemCh, owned by this form, to change a code. This is allowed only while cmdDelete
    ''' is enabled; otherwise a message says the delete permission is required.
    ''' </summary>
    Private Sub LinkLabelA01_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelA01.LinkClicked
        If cmdDelete.Enabled = True Then
            Dim f As New frmItemCh
            f.Owner = Me
            f.ShowDialog()
        Else
            MsgBox_fw(fw("權限不足，無法修改科目代碼") & vbCrLf2 & fw("修改科目代碼，必需要擁有科目代碼的【刪除】權限"), MsgBoxStyle.OkOnly, "")
        End If

    End Sub
    ''' <summary>
    ''' F8 shows the permission view for myFromID through Power_show.
    ''' </summary>
    Private Sub frmACS_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.F8 Then
            Power_show(Me, True, myFromID)
        End If
    End Sub
End Class
