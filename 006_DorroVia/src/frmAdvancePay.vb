''' <summary>
''' Runs the prepayment slip screen (the title is built from 預付貨款單). Rows of TBB183, each joined to
''' its supplier name from TBA006, are filled into mydt and bound through myRS. subShowData copies
''' the current row into the controls and the grid, and myDataFlag moves the form between browsing
''' (0), adding (1) and editing (2). cmdUpdate saves inside one transaction: it removes the slip's
''' old voucher, TBB012, bank and note entries, writes the row, then rebuilds those entries. mycnStr
''' holds the current list query; Load, Cquest and cmdUpdate set it, and the reload code and
''' ShowGrid reuse it, so it must be built before any grid refresh.
''' </summary>
Public Class frmAdvancePay
    ''' <summary>
    ''' Form size recorded at the first non-minimized resize; 0 means nothing has been recorded yet.
    ''' frmBank_Resize only sets these when PrevResizeX is 0, and it compares later widths against
    ''' that recorded value.
    ''' </summary>
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    ''' <summary>
    ''' Rows of the current list query. Load sets A01 as the primary key, and cmdEdit and Cquest
    ''' depend on that key through Rows.Find. Every reload clears this table and refills it instead
    ''' of creating a new one.
    ''' </summary>
    Dim mydt As New DataTable()
    ''' <summary>
    ''' Edit state: 0 browsing, 1 adding, 2 editing. cmdUpdate chooses between INSERT and UPDATE by
    ''' this value and logs only when it is not 1. DataGridView1_CellClick moves the record only
    ''' while it is 0.
    ''' </summary>
    Dim myDataFlag As Short = 0
    ' 於 Select 點選時,處理是否要按照使用者參數進行 軟體限定
    Private mySuID As String
    ''' <summary>
    ''' Current list query, including its where and order parts. ShowGrid cuts out its
    ''' from/where/order pieces, so both the grid and mydt follow the same filter. Locals with the
    ''' same name in cmdAdd, the ComboC03 handler and LinkLabC09 hide this field.
    ''' </summary>
    Private mycnStr As String
    Public flgxxx As Integer = 0
    ''' <summary>
    ''' Passed as the first argument to EZ_POWER in Load, which then sets which of the add, edit,
    ''' delete and report buttons are available.
    ''' </summary>
    Private myFromID As String = "1104"
    ''' <summary>
    ''' Slip number supplied through gHelp before the form opens. When it is blank, Load lists the
    ''' last month of slips. Otherwise Load lists only the slip whose A01 equals this number.
    ''' </summary>
    Private my單號 As String = ""
    ''' <summary>
    ''' Base select shared by Load and cmdEdit. Cquest writes the same text inline, and ShowGrid
    ''' declares its own local myTSQL with a different column list.
    ''' </summary>
    Private myTSQL As String = " Select a.*,b.C01 as C02Name from (TBB183 a left join TBA006 b on a.C02=b.A01)"
    ''' <summary>
    ''' Stores the slip number, then shows the form modally. The result depends only on whether
    ''' ShowDialog threw an exception, not on the DialogResult, so it is True on any normal close.
    ''' </summary>
    Public Function gHelp(by單號 As String) As Boolean
        Try
            my單號 = by單號

            Me.ShowDialog()
            '-- 加入完成，傳回 True
            gHelp = True
        Catch ex As Exception
            '-- 如果點入 X 關閉，會到這裡，傳回 False
            gHelp = False
        End Try
    End Function


    ''' <summary>
    ''' The order of steps matters. Permissions come first, then the combo lists, then the list
    ''' query, the primary key and the binding. Only after that do the display, the locking and the
    ''' browse-mode buttons follow. Any failure shows the error and closes the form.
    ''' </summary>
    Private Sub frmBillspayable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New DataTable()
        Me.Icon = AppFromIcon()
        '-- 登入畫面標題區
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("預付貨款單")
        Call SetFontSize(Me) '字體大小
        If PubleTest Then Me.WindowState = FormWindowState.Maximized
        Try
            Call EZ_POWER(myFromID, True, True, True, True, cmdAdd, cmdEdit, cmdDelete, CReport, True)
            ' A user who cannot edit also loses the two cash buttons, even though EZ_POWER is not
            ' given them.
            If cmdEdit.Enabled = False Then
                cmdCash.Enabled = False
                cmdCashCancel.Enabled = False
            End If
            '-- 設定據點選項、設定支付方式
            '-- 設定ComboBox資料内容
            Call ComboLists(ComboC03, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, LabC03)
            ' ComboC13 and ComboC15 show the same TBA166 list. cmdAdd and the ComboC03 handler
            ' pick one TBA166 A01 by site and set both combos to it.
            Call ComboLists(ComboC13, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "", Nothing, Nothing, Nothing)
            Call ComboLists(ComboC15, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "", Nothing, Nothing)

            '-- 處理付款方式
            Dim myArrValue(2), myArrText(2) As String
            ' Payment codes A, B and C control which bank and cheque fields sub_show支付方式 shows and
            ' which of them cmdUpdate requires. ShowGrid turns the same codes back into text.
            myArrValue(0) = "A" : myArrText(0) = "現金支付"
            myArrValue(1) = "B" : myArrText(1) = "匯款支付"
            myArrValue(2) = "C" : myArrText(2) = "票據支付"
            Call ComboListsNotDB(ComboC05, myArrValue, myArrText)
            ' A new or empty record starts as cash payment, which hides all bank and cheque
            ' fields.
            ComboC05.SelectedValue = "A"
            '-- 設定ComboBox資料内容【End】
            '-- 處理Combo自動寬度
            Dim myG As Graphics = CreateGraphics()
            ' Widens the two bank combos to fit their longest text, measured with this form's
            ' Graphics.
            Call fun_comboAutoWith(myG, ComboC13)
            Call fun_comboAutoWith(myG, ComboC15)
            '-- 設定據點選項、設定支付方式【End】

            '-- 載入資料群組
            If my單號.Trim = "" Then
                ' Default range runs from one month before now through today. Both dates are
                ' written as yyyy/MM/dd with the invariant culture, so the text does not change
                ' with the user's regional settings.
                mycnStr = myTSQL
                mycnStr += " where a.C01 between '" & (Now.AddMonths(-1)).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & (Now).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "' "
                mycnStr += " order by 1 "
            Else
                mycnStr = myTSQL
                ' A specific slip number replaces the date filter, so the list holds at most one
                ' row.
                mycnStr += String.Format(" where a.A01={0}", SqlInsert(my單號))
                mycnStr += " order by 1 "
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Fill appends rows to mydt. This is the first fill, so mydt starts empty here.
            AdoConn1.objAdapt.Fill(mydt)
            Dim keyArray(0) As DataColumn
            keyArray(0) = mydt.Columns("A01")
            ' Without this key, the Rows.Find calls in cmdEdit and Cquest would throw because the
            ' table has no primary key.
            mydt.PrimaryKey = keyArray
            ' ResetBindings(False) makes controls bound to myRS read the new list. Only the schema
            ' is unchanged, so metadata is not reset.
            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            '-- 處理資料
            DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.[False]
            ' The default argument True also rebuilds the grid through ShowGrid, which reads
            ' mycnStr. That is why mycnStr must already be set at this point.
            Call subShowData()
            Call Locks()
            ' Browse mode: navigation enabled, add/edit/delete shown, update/cancel hidden, and
            ' the query button shown.
            Call SetButtons2(True, True, False, True)
            myDataFlag = 0
            '-- 載入資料群組
        Catch ex As Exception
            ' A load failure leaves the form unusable, so it closes right after the message.
            Call ShowMsg(Me, ex, Err)
            Me.Close()
        Finally
            cn.Dispose()
        End Try
        '控制IME
        Call ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "txtA01,txtC01,txtC06,txtC07,txtC08,txtC17", System.Windows.Forms.ImeMode.Disable)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmBillspayable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        mydt.Dispose()
        MyBase.Dispose()
    End Sub

    Private Sub frmBillspayable_Resize(sender As Object, e As EventArgs)
        Select Case WindowState '視窗縮到最小時，什麼也不做
            Case FormWindowState.Minimized
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern in all four navigation handlers: an empty list exits silently, a boundary shows
    ''' message 1220 or 1221, and otherwise the record moves. subShowData(False) then refreshes the
    ''' fields but not the grid, because the row set has not changed.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count <= 0 Then
            Exit Sub
        ElseIf myRS.Position >= myRS.Count - 1 Then
            ' Already on the last row, for example position 4 of 5 rows (Count-1 = 4).
            Call MsgBox_fw(LanguageText("1220"), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        myRS.MoveNext()
        Call subShowData(False)
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count <= 0 Then
            Exit Sub
        ElseIf myRS.Position <= 0 Then
            ' Message 1221 is the first-row message, also used by cmdFirst.
            Call MsgBox_fw(LanguageText("1221"), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        myRS.MovePrevious()
        Call subShowData(False)
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count <= 0 Then
            Exit Sub
        ElseIf myRS.Position <= 0 Then
            ' cmdFirst treats being on the first row the same as cmdPrevious does and refuses to
            ' move.
            Call MsgBox_fw(LanguageText("1221"), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        myRS.MoveFirst()
        Call subShowData(False)
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count <= 0 Then
            Exit Sub
        ElseIf myRS.Position >= myRS.Count - 1 Then
            ' cmdLast uses the same last-row message 1220 as cmdNext.
            Call MsgBox_fw(LanguageText("1220"), MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        myRS.MoveLast()
        Call subShowData(False)
    End Sub

    '-- 鎖定資料
    Private Sub Locks()
        ' Browse-mode locking. The voucher link is shown here and hidden in UnLocks. TxtA01 is
        ' locked here and UnLocks never unlocks it, so the slip number cannot be typed; cmdUpdate
        ' assigns it through NumberMY.
        Linksummons.Visible = True
        TxtA01.BackColor = LockColor : TxtA01.ReadOnly = True
        TxtC01.BackColor = LockColor : TxtC01.ReadOnly = True
        TxtC02.BackColor = LockColor : TxtC02.ReadOnly = True
        ComboC03.BackColor = LockColor : ComboC03.Enabled = False
        ComboC05.BackColor = LockColor : ComboC05.Enabled = False
        TxtC06.BackColor = LockColor : TxtC06.ReadOnly = True
        TxtC07.BackColor = LockColor : TxtC07.ReadOnly = True
        TxtC08.BackColor = LockColor : TxtC08.ReadOnly = True
        TxtC11.BackColor = LockColor : TxtC11.ReadOnly = True
        ComboC13.BackColor = LockColor : ComboC13.Enabled = False
        ComboC15.BackColor = LockColor : ComboC15.Enabled = False
        TxtC16.BackColor = LockColor : TxtC16.ReadOnly = True
        TxtC17.BackColor = LockColor : TxtC17.ReadOnly = True
        TxtC29.BackColor = LockColor : TxtC29.ReadOnly = True
    End Sub
    '-- 解除資料鎖定
    Private Sub UnLocks()
        ' TxtC01, TxtC02 and TxtC17 get SelectColor instead of UnLockColor. These three have
        ' double-click pickers (two date pickers and the supplier picker).
        Linksummons.Visible = False
        TxtC01.BackColor = SelectColor : TxtC01.ReadOnly = False
        TxtC02.BackColor = SelectColor : TxtC02.ReadOnly = False
        ComboC03.BackColor = UnLockColor : ComboC03.Enabled = True
        ComboC05.BackColor = UnLockColor : ComboC05.Enabled = True
        TxtC06.BackColor = UnLockColor : TxtC06.ReadOnly = False
        TxtC07.BackColor = UnLockColor : TxtC07.ReadOnly = False
        TxtC08.BackColor = UnLockColor : TxtC08.ReadOnly = False
        TxtC11.BackColor = UnLockColor : TxtC11.ReadOnly = False
        ComboC13.BackColor = UnLockColor : ComboC13.Enabled = True
        ComboC15.BackColor = UnLockColor : ComboC15.Enabled = True
        TxtC16.BackColor = UnLockColor : TxtC16.ReadOnly = False
        TxtC17.BackColor = SelectColor : TxtC17.ReadOnly = False
        TxtC29.BackColor = UnLockColor : TxtC29.ReadOnly = False
    End Sub
    '-- 顯示資料【開始】
    Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        ' An empty list clears every field and resets payment type to A. The voucher lookup and
        ' the payment-field visibility below still run with the blank number.
        If myRS.Count <= 0 Then
            TxtA01.Text = ""
            TxtC01.Text = ""
            TxtC02.Text = "" : LKC02.Text = ""
            ComboC03.SelectedValue = ""
            ComboC05.SelectedValue = "A"
            TxtC06.Text = ""
            TxtC07.Text = ""
            TxtC08.Text = ""
            LinkLabC09.Text = ""
            TxtC11.Text = ""
            ComboC13.SelectedValue = ""
            ComboC15.SelectedValue = ""
            TxtC16.Text = ""
            TxtC17.Text = ""
            TxtC29.Text = ""
            LinkLabC30.Tag = ""
            LinkLabC30.Visible = False
        Else
            ' Appending "" turns a DBNull column into an empty string before Trim, so null columns
            ' show as blank.
            TxtA01.Text = Trim(myRS.Current("A01") & "")
            TxtC01.Text = Trim(myRS.Current("C01") & "")
            TxtC02.Text = Trim(myRS.Current("C02") & "")
            ComboC03.SelectedValue = myRS.Current("C03") & ""
            ComboC05.SelectedValue = myRS.Current("C05") & ""
            ' The three amounts go through FormatRound for display. cmdUpdate reads them back from
            ' the text boxes.
            TxtC06.Text = FormatRound(Trim(myRS.Current("C06") & ""))
            TxtC07.Text = FormatRound(Trim(myRS.Current("C07") & ""))
            TxtC08.Text = FormatRound(Trim(myRS.Current("C08") & ""))
            TxtC11.Text = Trim(myRS.Current("C11") & "")
            ComboC13.SelectedValue = myRS.Current("C13") & ""
            ComboC15.SelectedValue = myRS.Current("C15") & ""
            TxtC16.Text = Trim(myRS.Current("C16") & "")
            TxtC17.Text = Trim(myRS.Current("C17") & "")
            TxtC29.Text = Trim(myRS.Current("C29") & "")
            ' The 已抵扣貨款 link appears only when C09 is above 0 and differs from C30. For example,
            ' C09=500 with C30=500 leaves it blank, and C09=500 with C30=0 shows it. Clicking it
            ' lists the TBB184AP records linked to this slip.
            If CDBL_X(myRS.Current("C09")) > 0 Then
                If CDBL_X(myRS.Current("C09")) = CDBL_X(myRS.Current("C30")) Then
                    LinkLabC09.Text = ""
                Else
                    LinkLabC09.Text = "已抵扣貨款"
                End If
            Else
                LinkLabC09.Text = ""
            End If

            '-- 顯示廠商資料
            LKC02.Text = Fun_GetData(AdoConn1, " select C02 From TBA006 Where A01=" & SqlInsert(TxtC02.Text) & "")
            ' C35 is kept in the link's Tag. The link is visible only when the Tag is not blank,
            ' and clicking it opens frmSummons with that value.
            LinkLabC30.Tag = Trim(myRS.Current("C35") & "")
            If Trim(LinkLabC30.Tag) <> "" Then
                LinkLabC30.Visible = True
            Else
                LinkLabC30.Visible = False
            End If


        End If
        ' Runs for both the empty and filled cases so the bank and cheque controls match the
        ' payment type currently selected.
        Call sub_show支付方式()

        '-- 顯示傳票資料
        Call fun_get傳票號碼(AdoConn1, AdoConn1.puACC_InCode_預付貨款單, TxtA01.Text, Linksummons)


        '-- 顯示表格內容
        If OpBoolShowGrid = True Then
            '顯示Grid
            Call ShowGrid()
        End If

    End Sub


    '-- 設定按鈕狀態
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, _
                 Optional ByVal WithSelect As Boolean = False, _
                 Optional ByVal WithReport As Boolean = False)

        '-- 設定狀態列按鈕是否顯示
        cmdFirst.Enabled = bVal
        ' bVal True means browsing, False means add/edit. Navigation and add/edit/delete/cash
        ' follow bVal, while cancel and update follow its opposite. Help, select, input and report
        ' are hidden in every case.
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdDelete.Visible = bVal
        cmdCash.Visible = bVal
        cmdCashCancel.Visible = bVal


        cmdCash.Visible = bVal
        cmdCashCancel.Visible = bVal

        cmdHelp.Visible = False
        If WithSelect Then
            CSelect.Visible = False
        Else
            CSelect.Visible = False
        End If
        cmdInput.Visible = False
        If WithQuest Then
            ' The query button appears only in browse mode, and only when the caller asks for it.
            Cquest.Visible = bVal
        Else
            Cquest.Visible = False
        End If
        If WithReport Then
            CReport.Visible = False
        Else
            CReport.Visible = False
        End If

        ' Close is hidden during add/edit, so the user has to leave through cancel or update.
        cmdClose.Visible = bVal

    End Sub

    '-- 新增
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' This local hides the class field mycnStr, so the list query is not changed when adding.
        Dim mycnStr As String = ""
        Dim mycnY As String = ""
        Try
            ' Cleared on purpose: the new number comes from NumberMY when the slip is saved.
            TxtA01.Text = ""
            ' Payment date starts at Cdays(), and tax and fee start at "0" so the numeric checks
            ' in cmdUpdate pass when they are left alone.
            TxtC01.Text = Cdays()

            '-- 2014-12-15
            TxtC02.Text = ""
            LKC02.Text = ""
            ComboC03.SelectedValue = PuWarehouse   '-- 預設 代號0 據點
            ComboC05.SelectedValue = "A"
            TxtC06.Text = ""
            TxtC07.Text = "0"
            TxtC08.Text = "0"
            LinkLabC09.Text = ""
            TxtC11.Text = ""
            ' Default bank for both combos: the TBA166 A01 whose C06 matches the chosen site. The
            ' ComboC03 handler does the same lookup.
            mycnStr = "Select A01 from TBA166 where C06=" & SqlInsert(ComboC03.SelectedValue) & " "
            mycnY = AdoConn1.GetData(AdoConn1, mycnStr)
            ComboC13.SelectedValue = mycnY
            ComboC15.SelectedValue = mycnY
            TxtC16.Text = ""
            TxtC17.Text = ""
            TxtC29.Text = ""
            '-- 2014-12-15
            LinkLabC30.Tag = ""
            LinkLabC30.Visible = False
            ' The flag must be 1 before saving, because cmdUpdate uses it to choose INSERT and to
            ' clear TxtA01.
            myDataFlag = 1
            Call UnLocks()
            ' The grid is redrawn from the unchanged list query, so it still shows the existing
            ' slips while the new one is being typed.
            Call ShowGrid()
            '-- 設定按鈕狀態
            Call SetButtons2(False, True, False, True)
            Call sub_show支付方式()
            TxtA01.Focus()
        Catch ex As Exception
            ' A failure part-way leaves browse state, but the fields may already be cleared and
            ' unlocked.
            myDataFlag = 0
            Call ShowMsg(Me, ex, Err)
        End Try
    End Sub
    '-- 編輯
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Nothing to edit on an empty list.
        If myRS.Count <= 0 Then
            Exit Sub
        End If
        Dim mycnStr As String
        Dim myADJ As Short = -1
        Dim myEditDT As New DataTable
        Dim i As Short
        Try
            '--記錄錯誤Grid資料
            myADJ = mydt.Rows.IndexOf(mydt.Rows.Find(TxtA01.Text))

            mycnStr = myTSQL
            mycnStr += " where a.A01=" & SqlInsert(TxtA01.Text)

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            ' Re-reads the slip from the database so editing starts from current values rather
            ' than the ones cached when the list was loaded.
            AdoConn1.objAdapt.Fill(myEditDT)
            If myEditDT.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                Err.Raise(1)
            Else
                ' Copies by column position. This works because both mydt and myEditDT come from
                ' myTSQL and so share the same column order.
                For i = 0 To myEditDT.Columns.Count - 1
                    mydt.Rows(myADJ).Item(i) = myEditDT.Rows(0).Item(i)
                Next

            End If

            '-- 更新Grid上所編輯的資料
            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            ' Shows the refreshed values without rebuilding the grid.
            Call subShowData(False)

            '-- 檢查資料是否有被刪除

            Dim myY As String
            myY = ""
            ' Blocks editing once C09 is non-zero (see ChackDataDelete). The refreshed row stays
            ' on screen.
            myY = ChackDataDelete()
            If Trim(myY) <> "" Then
                Err.Description = myY
                Err.Raise(1)
            End If
            '-- 設定資料為編輯中
            myDataFlag = 2

            '-- 可輸入欄位，解除鎖定
            Call UnLocks()

            '-- 設定按鈕狀態
            Call SetButtons2(False, True, False, True)

        Catch Ex As Exception
            ' On error the flag returns to 0, and since UnLocks has not run, the fields stay
            ' locked.
            Call ShowMsg(Me, Ex, Err)
            myDataFlag = 0
        Finally
            myEditDT.Dispose()
        End Try
    End Sub

    '-- 取消
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' The controls are not bound to myRS, so showing the current row again is what throws
            ' away the typed changes.
            myDataFlag = 0
            '-- 設定按鈕狀態
            Call SetButtons2(True, True, False, True)
            '-- 資料鎖定
            Call Locks()
            Call subShowData()

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err)
        End Try
    End Sub


    '-- 更新【開始】
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        ' Runs as one transaction on AdoConn1.objCmd. First it validates. Then it removes the
        ' slip's old voucher, TBB012, bank and note entries and moves its balance by -1. It
        ' inserts or updates TBB183, builds a new voucher and stores its number in C28, and writes
        ' the TBB012 entries. Last it moves the balance by +1, reloads the list and commits. Any
        ' Err.Raise jumps to the Catch, which rolls everything back.
        Dim myY As String = ""
        Dim mySQL As String = ""
        Dim myPayID As String = ""
        Dim myInStr As String
        Dim myMsg As String = ""
        Dim myA02 As String = ""
        Try
            ' The transaction starts before validation, so every failure, including a failed
            ' check, goes through the same rollback.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            ' When adding, the number is cleared. The clean-up calls below and ChackDataDelete
            ' then run with a blank A01, which matches no stored slip.
            If myDataFlag = 1 Then TxtA01.Text = ""
            If myDataFlag = 2 Then
                '-- 編輯中
            End If
            '-- 檢查資料是否有被刪除【開始】
            myY = ChackDataDelete()
            If Trim(myY) <> "" Then
                Err.Description = myY
                Err.Raise(1)
            ElseIf IsNumeric_X(TxtC06.Text) = False Then
                Err.Description = "預付金額,請輸入數字"
                Err.Raise(1)
            ElseIf CDBL_X(TxtC06.Text) = 0 Then
                Err.Description = "預付金額,必須不等於 0。"
                Err.Raise(1)
            End If

            '-- 欄位資料檢查【開始】
            myY = ChackFun.ChackDay(TxtC01.Text, "付款日")
            myY += ChackFun.ChackData(TxtC02.Text, "廠商代號", 14)
            myY += ChackFun.ChackData(Trim(ComboC03.SelectedValue), "據點代號", 10)
            myY += ChackFun.ChackData(TxtC16.Text, "發票號碼", 20, False)
            myY += ChackFun.ChackData(TxtC29.Text, "備註", 1000, False)
            myY += ChackFun.ChackNumeric(TxtC06.Text, "預付金額")
            myY += ChackFun.ChackNumeric(TxtC07.Text, "金額稅額")
            myY += ChackFun.ChackNumeric(TxtC08.Text, "金額手續費")
            ' Required fields depend on payment type. A (cash) needs nothing more, B (transfer)
            ' needs ComboC13, and C (cheque) needs ComboC15, a cheque number and a cash-out date.
            ' Any other value is raised as an error at once.
            Select Case Trim(ComboC05.SelectedValue)
                Case "A" '現金支付
                Case "B" '匯款支付
                    myY += ChackFun.ChackData(ComboC13.SelectedValue, "匯款銀行", 10)
                Case "C" '票據支付
                    myY += ChackFun.ChackData(ComboC15.SelectedValue, "票據銀行", 10)
                    myY += ChackFun.ChackData(TxtC16.Text, "支票號碼", 20)
                    myY += ChackFun.ChackDay(TxtC17.Text, "支票兌現日")
                    '-- 檢查支票號碼是否重複
                    If myY.Trim = "" Then
                        TxtC16.Text = TxtC16.Text.ToUpper
                        TxtC16.Text = ChackFun.upDatafineName(TxtC16.Text, "1")
                        If TxtC16.Text.Trim.Length <= 6 Then
                            Err.Description = "支票號碼至少,6碼以上。"
                            Err.Raise(1)
                        Else
                            myY += ChackFun.ChackDatafineName(TxtC16.Text, "支票號碼", "1")
                        End If
                    End If
                Case Else
                    Err.Description = "預付類別,必須選擇!!"
                    Err.Raise(1)
            End Select
            If myY <> "" Then
                Err.Description = myY
                Err.Raise(1)
            End If

            '-- 檢查廠商代號是否有存在
            mySQL = " Select Count(*) from TBA006 where A01=" & SqlInsert(TxtC02.Text.Trim)
            myA02 = AdoConn1.GetData(AdoConn1, mySQL, False)
            If myA02 = "0" Then
                Err.Description = "廠商代號不存在,請重新輸入!!"
                Err.Raise(1)
            End If
            '-- 欄位資料檢查【結束】

            '-- 刪除原傳票
            If fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_預付貨款單, TxtA01.Text, myMsg) = False Then
                Err.Description = myMsg
                Err.Raise(1)
            End If
            '-- 刪除TBB012
            If fun_DelTBB012(AdoConn1, AdoConn1.Pu_TBB012_預付貨款, TxtA01.Text, "A", myA02) = False Then
                Err.Description = myA02
                Err.Raise(1)
            End If
            '-- 資金異動 刪除
            If fun_銀行往來_Del(AdoConn1, AdoConn1.puACC_InCode_預付貨款單, TxtA01.Text, myMsg) = False Then
                Err.Description = myMsg
                Err.Raise(1)
            End If
            '-- 票據異動 刪除
            If fun_應付票據_Del(AdoConn1, AdoConn1.puACC_InCode_預付貨款單, TxtA01.Text, myMsg) = False Then
                Err.Description = myMsg
                Err.Raise(1)
            End If

            '-- 更新預收貨款單餘額
            Dim myD As Decimal = 0
            If fun_預付貨款餘額異動(AdoConn1, -1, TxtA01.Text, myD, myMsg) = False Then
                Err.Description = myMsg
                Err.Raise(1)
            End If
            '-- 更新預收貨款單餘額【End】

            myInStr = "A01,C01,C02,C03,C04,C05,C06,C07,"
            myInStr += "C08,C09,C10,C11,C12,C13,C14,C15,"
            myInStr += "C16,C17,C18,C19,C20,C21,C22,C23,"
            myInStr += "C24,C25,C26,C27,C28,C29,"
            myInStr += "C30,C31,C32,C33,C34,C35"

            If myDataFlag = 1 Then
                ' The new slip number comes from NumberMY, which works on TBB183.A01 and is given
                ' the payment date.
                myPayID = NumberMY(AdoConn1, "TBB183", "A01", TxtC01.Text)
                mySQL = " insert into TBB183 (" & myInStr & ") values ("
                mySQL += SqlInsert(myPayID) & ","           'A01
                mySQL += SqlInsert(TxtC01.Text) & ","       'C01
                mySQL += SqlInsert(TxtC02.Text) & ","       'C02
                mySQL += SqlInsert(ComboC03.SelectedValue) & ","   'C03
                ' C04 is always the prepayment account code from AdoConn1. C09, C10, C19 and C30
                ' start at 0. C22/C23 both get getDay_19, and C24/C25 both get the login ID. C28
                ' stays blank until the voucher number is written below.
                mySQL += SqlInsert(AdoConn1.puAC_Ce_預付貨款) & "," 'C04
                mySQL += SqlInsert(ComboC05.SelectedValue) & ","  'C05
                mySQL += SqlInsert(TxtC06.Text, True) & ","   'C06
                mySQL += SqlInsert(TxtC07.Text, True) & ","   'C07
                mySQL += SqlInsert(TxtC08.Text, True) & ","       'C08
                mySQL += SqlInsert("0", True) & ","      'C09
                mySQL += SqlInsert("0", True) & ","      'C10
                mySQL += SqlInsert(TxtC11.Text) & ","       'C11
                mySQL += SqlInsert("") & ","      'C12
                mySQL += SqlInsert(ComboC13.SelectedValue) & ","       'C13
                mySQL += SqlInsert("") & ","      'C14
                mySQL += SqlInsert(ComboC15.SelectedValue) & ","       'C15
                mySQL += SqlInsert(TxtC16.Text) & ","       'C16
                mySQL += SqlInsert(TxtC17.Text) & ","       'C17
                mySQL += SqlInsert("") & ","      'C18
                mySQL += SqlInsert("0", True) & ","      'C19
                mySQL += SqlInsert("") & ","      'C20
                mySQL += SqlInsert("") & ","      'C21
                mySQL += SqlInsert(getDay_19()) & ","      'C22
                mySQL += SqlInsert(getDay_19()) & ","      'C23
                mySQL += SqlInsert(PubLoginID) & ","      'C24
                mySQL += SqlInsert(PubLoginID) & ","      'C25
                mySQL += SqlInsert("") & ","      'C26
                mySQL += SqlInsert("") & ","      'C27
                mySQL += SqlInsert("") & ","      'C28
                mySQL += SqlInsert(TxtC29.Text) & ","      'C29
                mySQL += SqlInsert("0", True) & ","      'C30
                mySQL += SqlInsert("") & ","      'C31
                mySQL += SqlInsert("") & ","      'C32
                mySQL += SqlInsert("") & ","      'C33
                mySQL += SqlInsert("") & ","      'C34
                mySQL += SqlInsert("") & ")"      'C35

            End If

            If myDataFlag = 2 Then '編輯中
                ' An edit rewrites only the user fields plus C23 and C25. C04, C09, C10, C22, C24,
                ' C28, C30 and C35 stay as they are; C28 is overwritten a few steps later.
                mySQL = " Update TBB183 set C01=" & SqlInsert(TxtC01.Text)
                mySQL += ",C02=" & SqlInsert(TxtC02.Text)
                mySQL += ",C03=" & SqlInsert(ComboC03.SelectedValue)
                mySQL += ",C05=" & SqlInsert(ComboC05.SelectedValue)
                mySQL += ",C06=" & SqlInsert(TxtC06.Text, True)
                mySQL += ",C07=" & SqlInsert(TxtC07.Text, True)
                mySQL += ",C08=" & SqlInsert(TxtC08.Text, True)
                mySQL += ",C11=" & SqlInsert(TxtC11.Text)
                mySQL += ",C13=" & SqlInsert(ComboC13.SelectedValue)
                mySQL += ",C15=" & SqlInsert(ComboC15.SelectedValue)
                mySQL += ",C16=" & SqlInsert(TxtC16.Text)
                mySQL += ",C17=" & SqlInsert(TxtC17.Text)
                mySQL += ",C23=" & SqlInsert(getDay_19())
                mySQL += ",C25=" & SqlInsert(PubLoginID)
                mySQL += ",C29=" & SqlInsert(TxtC29.Text)
                mySQL += " Where A01=" & SqlInsert(TxtA01.Text)
                myPayID = TxtA01.Text
                '-- 編輯中
            End If

            '-- 執行 Insert Into 或 Update 敘述
            AdoConn1.objCmd.CommandText = mySQL
            AdoConn1.objCmd.ExecuteNonQuery()
            If myDataFlag = 1 Then
                ' The new number goes back into TxtA01 because the balance call, the reload filter
                ' and myRS.Find below all read it from there.
                TxtA01.Text = myPayID
            End If

            '-- 處理傳票相關資料【開始】
            Dim temA01 As String = ""
            '-- 產生傳票
            '新增+編輯
            If fun_傳票_預付貨款_Add(AdoConn1, myPayID, temA01, myMsg) = False Then
                Err.Description = myMsg
                Err.Raise(1)
            End If
            '-- Update 傳票代號
            mySQL = String.Format(" update TBB183 set C28={0}", SqlInsert(temA01))
            mySQL += String.Format(" where A01={0}", SqlInsert(myPayID))
            AdoConn1.objCmd.CommandText = mySQL
            AdoConn1.objCmd.ExecuteNonQuery()

            '-- 會計科目轉其他科目代號
            mySQL = " select A01,C01 from TBA140"
            mySQL += String.Format(" where A01 in({0},{1},{2})", SqlInsert(AdoConn1.puAC_Ce_預付貨款), SqlInsert(AdoConn1.puAC_Ce_進項稅額), SqlInsert(AdoConn1.puAC_Ce_整批付款_匯款手續費))
            Dim myAccDT As New DataTable()
            myAccDT = AdoConn1.GetDataTable(AdoConn1, mySQL, myMsg)
            If myMsg.Trim <> "" Then
                Err.Description = myMsg
                Err.Raise(1)
            End If
            Dim ii As Integer
            For ii = 0 To myAccDT.Rows.Count - 1
                If fun_AccCodeToOtherCode(Trim(myAccDT.Rows(ii)("A01")), Trim(myAccDT.Rows(ii)("C01")), myMsg) = False Then
                    Err.Description = myMsg
                    Err.Raise(1)
                End If
            Next
            '-- 會計科目轉其他科目代號
            Dim myDataA01 As String = ""
            ' sub_OtherMather creates a header and returns its key in myDataA01. The lines that
            ' follow attach to that header.
            sub_OtherMather(AdoConn1, myDataA01, TxtC01.Text, AdoConn1.Pu_TBB012_支出碼, "0", "0", strUserName, AdoConn1.Pu_TBB012_預付貨款, myPayID, ComboC03.SelectedValue & "", "")

            '-- 建立 會計科目
            sub_OtherInData(AdoConn1, myDataA01, AdoConn1.puAC_Ce_預付貨款, "", CDBL_X(TxtC06.Text))
            If CDBL_X(TxtC07.Text) <> 0 Then
                sub_OtherInData(AdoConn1, myDataA01, AdoConn1.puAC_Ce_進項稅額, "", CDBL_X(TxtC07.Text))
            End If
            If CDBL_X(TxtC08.Text) <> 0 Then
                sub_OtherInData(AdoConn1, myDataA01, AdoConn1.puAC_Ce_整批付款_匯款手續費, "", CDBL_X(TxtC08.Text))
            End If
            sub_OtherMatherUpSum(AdoConn1, myDataA01)
            '-- 處理傳票相關資料【結束】

            '-- 更新預收貨款單餘額
            If fun_預付貨款餘額異動(AdoConn1, 1, TxtA01.Text, myD, myMsg) = False Then
                Err.Description = myMsg
                Err.Raise(1)
            End If
            '-- 更新預收貨款單餘額【End】

            '-- 回存資料群組
            mydt.Clear()
            Dim myWhereStr As String
            ' After an add, the list query is rebuilt as the old where-part plus "Or (a.A01=new
            ' number)", so the new slip is listed even when its date is outside the current
            ' filter. SetWhereStr also cuts the order clause off mycnStr. After an edit, the
            ' previous query is reused as it is.
            If myDataFlag <> 2 Then
                myWhereStr = SetWhereStr()
                mycnStr = myTSQL
                mycnStr += " " & myWhereStr
                mycnStr += " Or (a.A01=" & SqlInsert(TxtA01.Text) & ")"
                mycnStr += " order by 1"
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            ' Moves the binding back onto the saved slip, using the number put into TxtA01 above.
            myRS.Position = myRS.Find("A01", TxtA01.Text)
            '-- 回存資料群組
            Call subShowData()
            '-- 資料加鎖
            Call Locks()
            '-- 設定按鈕狀態
            Call SetButtons2(True, True, False, True)


            ' Change logging runs only for edits. myDataFlag still holds 1 or 2 here because it is
            ' reset only just before the commit.
            If PuC41 = "Y" Then
                If myDataFlag <> 1 Then
                    Dim myLogStr As String = ""

                    myLogStr = "E|預付金額" & Me.TxtC06.Text
                    myLogStr = myLogStr & ",金額稅額" & Me.TxtC07.Text
                    myLogStr = myLogStr & ",金額手續費" & Me.TxtC08.Text

                    funLog(pufunLog_預付貨款單, TxtA01.Text, 0, 0, myLogStr, Me.ComboC03.SelectedValue & "", pub_od)
                End If
            End If

            '-- 釋放每一個有使用 Pub_Free_Sellp 之處
            Pub_Free_Sellp(AdoConn1)
            ' Reset right before the commit, so a failure in any earlier step keeps the add/edit
            ' state and the user can correct the fields and save again.
            myDataFlag = 0
            AdoConn1.objCmd.Transaction.Commit()
        Catch Ex As Exception
            ' The dialog title adds the last four characters of the exception's stack trace to the
            ' product caption.
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(fw(Err.Description), MsgBoxStyle.OkOnly, fw("【DorroVia】-訊息") & Microsoft.VisualBasic.Right(Ex.StackTrace.ToString, 4))
        End Try
    End Sub

    '-- 刪除
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim myY As String
        Dim mySQL As String
        Dim myID As String = ""
        Dim myMsg As String = ""
        Dim myPos As Integer

        Try
            ' Nothing to delete on an empty list.
            If myRS.Count <= 0 Then Exit Sub

            '-- 檢查資料是否有被刪除【開始】
            myY = ChackDataDelete()
            If Trim(myY) <> "" Then
                Err.Description = myY
                Err.Raise(1)
            End If
            '-- 檢查資料是否有被刪除【結束】

            Dim myResponse As String = MsgBox_fw(LanguageText("1219") & " " & myRS.Current("A01"), MsgBoxStyle.OkCancel)
            ' Saved so the list can return to about the same place after reloading.
            myPos = myRS.Position

            ' Deletion order: voucher, TBB012, balance -1, bank entries, note entries, and finally
            ' the TBB183 row itself. All of it happens in one transaction.
            If myResponse = vbOK Then
                '進行刪除
                '-- 使用 Try..Catch 處理刪除資料時的錯誤，於 Cn_RollBack 中

                Try
                    '-- 開啟資料庫交易
                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                    '-- 刪除傳票
                    If fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_預付貨款單, myRS.Current("A01"), myMsg) = False Then
                        Err.Description = myMsg
                        Err.Raise(1)
                    End If
                    '-- 刪除TBB012
                    If fun_DelTBB012(AdoConn1, AdoConn1.Pu_TBB012_預付貨款, myRS.Current("A01"), "A", myID) = False Then
                        Err.Description = myID
                        Err.Raise(1)
                    End If
                    '-- 更新預收貨款單餘額
                    Dim myD As Decimal = 0
                    If fun_預付貨款餘額異動(AdoConn1, -1, myRS.Current("A01"), myD, myMsg) = False Then
                        Err.Description = myMsg
                        Err.Raise(1)
                    End If
                    '-- 更新預收貨款單餘額【End】
                    '-- 資金異動 刪除
                    If fun_銀行往來_Del(AdoConn1, AdoConn1.puACC_InCode_預付貨款單, myRS.Current("A01"), myMsg) = False Then
                        Err.Description = myMsg
                        Err.Raise(1)
                    End If
                    '-- 票據異動 刪除
                    If fun_應付票據_Del(AdoConn1, AdoConn1.puACC_InCode_預付貨款單, myRS.Current("A01"), myMsg) = False Then
                        Err.Description = myMsg
                        Err.Raise(1)
                    End If

                    '-- 刪除帳款資料 TBB183
                    mySQL = " Delete from TBB183 Where A01=" & SqlInsert(myRS.Current("A01")) & ""
                    AdoConn1.objCmd.CommandText = mySQL
                    AdoConn1.objCmd.ExecuteNonQuery()

                    ' The log uses the form's fields, which still show the slip that was just
                    ' deleted.
                    If PuC41 = "Y" Then
                        Dim myLogStr As String = ""

                        myLogStr = "D|預付金額" & Me.TxtC06.Text
                        myLogStr = myLogStr & ",金額稅額" & Me.TxtC07.Text
                        myLogStr = myLogStr & ",金額手續費" & Me.TxtC08.Text

                        funLog(pufunLog_預付貨款單, TxtA01.Text, 0, 0, myLogStr, Me.ComboC03.SelectedValue & "")
                    End If

                    '-- 全部完成時，呼叫 CommitTrans
                    '-- 寫入資料庫並結束交易
                    AdoConn1.objCmd.Transaction.Commit()
                Catch ex As Exception
                    '-- 發生任何錯誤時，呼叫 RollbackTrans
                    AdoConn1.objCmd.Transaction.Rollback()
                    ' Re-raising sends control to the outer Catch, which shows the message. The
                    ' reload below is skipped, so the list still holds the deleted row.
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try

                '-- 釋放每一個有使用 Pub_Free_Sellp 之處
                Pub_Free_Sellp(AdoConn1)

                '-- 重新載入資料群組
                '更新資料群組(新增或刪除)後,必須再重新載入資料群組一次
                mydt.Clear()
                '更新資料庫
                AdoConn1.objCmd.CommandText = mycnStr
                ' Reloads with the unchanged list query.
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                myRS.DataSource = mydt
                myRS.ResetBindings(False)

                ' If restoring the old position fails, the list goes to its first row. A failure
                ' of that fallback is ignored.
                Try
                    '更新資料群組(新增或刪除)後
                    '重新定位至原來的位置
                    myRS.Position = myPos
                    '重新顯示資料
                    Call subShowData()
                    ' Position -1 means the list is now empty.
                    If myRS.Position = -1 Then
                        Exit Sub
                    End If
                Catch ex As Exception
                    Try
                        myRS.Position = 0
                        Call subShowData()
                    Catch ex2 As Exception
                    End Try
                End Try
            End If

        Catch ex As Exception
            '-- 出現錯誤時的處理工作
            Call ShowMsg(Me, ex, Err)
        End Try

    End Sub

    '--異動資料查詢
    Private Sub Cquest_Click(sender As Object, e As EventArgs) Handles Cquest.Click
        ' Opens the search dialog with the current site. On success the list query is rebuilt from
        ' mySend and the list is reloaded and shown. Any exception ends the handler with no
        ' message.
        Dim myTitle() As String = Nothing
        Dim myKeyS() As String = Nothing
        Dim mySend() As String = Nothing
        Dim cFormName As String = ""
        Dim cFormDORROVIA As String = ""
        Try
            cFormName = "預付貨款單查詢"
            Dim frmAdvancePayQuest As New frmAdvancePayQuest()
            If frmAdvancePayQuest.gHelp(cFormName, myTitle, myKeyS, mySend, ComboC03.SelectedValue, cFormDORROVIA) = True Then
                mydt.Clear()
                mycnStr = " Select a.*,b.C01 as C02Name from (TBB183 a left join TBA006 b on a.C02=b.A01)"
                mycnStr += " where 1=1 "
                ' The date filter applies only when both bounds are given. mySend(2) filters by
                ' site C03, and mySend(3) filters by payment type C05.
                If Trim(mySend(0)) <> "" And Trim(mySend(1)) <> "" Then
                    mycnStr += " and a.C01 between " & SqlInsert(mySend(0)) & " and " & SqlInsert(mySend(1)) & " "
                End If
                If Trim(mySend(2) & "") <> "" Then mycnStr += " and a.C03=" & SqlInsert(Trim(mySend(2) & ""))
                If Trim(mySend(3) & "") <> "" Then mycnStr += " and a.C05=" & SqlInsert(Trim(mySend(3) & ""))

                If Trim(mySend(4) & "") <> "" Then
                    ' The keyword in mySend(4) is matched with Ft_Like against the slip note, the
                    ' slip number and six supplier columns. The terms are joined by OR inside one
                    ' pair of parentheses, which is then ANDed with the other filters.
                    mycnStr += Ft_Like(" and (", "a.C29", mySend(4))
                    mycnStr += Ft_Like("or", "a.A01", mySend(4))
                    mycnStr += Ft_Like("or", "b.A01", mySend(4))
                    mycnStr += Ft_Like("or", "b.C01", mySend(4))

                    mycnStr += Ft_Like("or", "b.C02", mySend(4))
                    mycnStr += Ft_Like("or", "b.C03", mySend(4))
                    mycnStr += Ft_Like("or", "b.C04", mySend(4))
                    mycnStr += Ft_Like("or", "b.C05", mySend(4))
                    mycnStr += Ft_Like("or", "b.C06", mySend(4))
                    mycnStr += Ft_Like("or", "b.C07", mySend(4))

                    mycnStr += ") "
                End If
                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                myRS.DataSource = mydt
                myRS.ResetBindings(False)
                ' Repositions on the row whose primary key is myKeyS(1). If no row matches,
                ' IndexOf returns -1.
                myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(myKeyS(1))) '重新Position焦點
                '-- 重新顯示資料
                Call subShowData()
            End If
        Catch ex As Exception

        End Try
    End Sub


    '-- 傳回 Where String
    Private Function SetWhereStr() As String
        '資料庫查詢命令字串處理(開始)
        Dim myPos As Integer = 0
        ' Cuts mycnStr itself at " order", then returns the text from "where" on. For example "...
        ' where a.C01 between 'x' and 'y'  order by 1" returns "where a.C01 between 'x' and 'y' ".
        ' With no "where" it returns an empty string.
        Dim myMid As String

        '將 order 去掉
        myPos = InStr_fw(mycnStr.ToLower, " order")
        If myPos > 0 Then
            mycnStr = Microsoft.VisualBasic.Left(mycnStr, myPos)
        End If
        '取出 where 之後的字串
        myPos = InStr_fw(mycnStr.ToLower, "where")
        If myPos > 0 Then
            myMid = Mid(mycnStr, myPos)
        Else
            myMid = ""
        End If
        Return myMid
    End Function


    ''' <summary>
    ''' The date picker opens only while the field is editable.
    ''' </summary>
    Private Sub TxtC01_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly = True Then '--資料設定唯讀則不執行
        Else
            TxtC01.Text = SelectDate(TxtC01.Text)
        End If
    End Sub

    Private Sub TxtC17_DoubleClick(sender As Object, e As EventArgs) Handles TxtC17.DoubleClick
        If TxtC17.ReadOnly = True Then '--資料設定唯讀則不執行
        Else
            ' Same rule for the cheque cash-out date.
            TxtC17.Text = SelectDate(TxtC17.Text)
        End If
    End Sub

    ''' <summary>
    ''' Changing the site in edit mode resets both bank combos to the TBA166 entry for that site,
    ''' the same way cmdAdd does. A blank site leaves them as they are.
    ''' </summary>
    Private Sub ComboC27_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC03.SelectionChangeCommitted
        Dim mycnStr As String = ""
        Dim myY As String = ""
        If ComboC03.SelectedValue <> "" Then
            mycnStr = "Select A01 from TBA166 where C06=" & SqlInsert(ComboC03.SelectedValue) & " "
            myY = AdoConn1.GetData(AdoConn1, mycnStr)
            ComboC13.SelectedValue = myY
            ComboC15.SelectedValue = myY
        End If
    End Sub

    '-- 顯示 Grid
    Private Sub ShowGrid()
        ' Uses the from/where/order pieces of mycnStr with its own column list, so the grid lists
        ' the same slips as mydt. The local myTSQL hides the class field.
        Dim i As Short
        Dim myGridDT As New DataTable
        Dim myTSQL As String = ""
        Dim myStr3 As String = Pub_SetWhereStr_from(mycnStr)
        Dim myStr4 As String = Pub_SetWhereStr_where(mycnStr)
        Dim myStr5 As String = Pub_SetWhereStr_order(mycnStr)

        myTSQL = " Select a.A01,a.C01,a.C02,b.C01 as C02Name"
        ' Any C05 other than A or B is shown as 票據支付.
        myTSQL += "," & Ft_IIF("a.C05='A'", "'現金支付'", Ft_IIF("a.C05='B'", "'匯款支付'", "'票據支付'")) & " as C05N "
        ' C06C09 is the prepaid amount minus C09. For example 1000 - 300 = 700, shown under 剩餘金額.
        myTSQL += ",a.C06,a.C07,a.C08,(a.C06-a.C09) as C06C09"
        myTSQL += " " & myStr3 & myStr4 & myStr5

        AdoConn1.objCmd.CommandText = myTSQL
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(myGridDT)
        DataGridView1.DataSource = myGridDT

        With Me.DataGridView1
            ' Header texts are set by column position (0 to 8), in the same order as the select
            ' list. They are applied whenever the grid's Tag is empty, and the supplier code
            ' column is hidden.
            If .Tag = "" Then
                .Columns(0).HeaderText = "預付貨款單號"
                .Columns(1).HeaderText = "付款日"
                .Columns(2).HeaderText = "廠商代碼"
                .Columns(3).HeaderText = "廠商"
                .Columns(4).HeaderText = "預付類別"
                .Columns(5).HeaderText = "預付金額"
                .Columns(6).HeaderText = "金額稅額"
                .Columns(7).HeaderText = "金額手續費"
                .Columns(8).HeaderText = "剩餘金額"

                Call fw_gridhand(DataGridView1)
                .Columns(2).Visible = False
            End If

            ' Columns 0 to 4 size to their content, and 5 to 8 use the numeric grid format.
            ' Sorting is turned off on every column.
            For i = 0 To .ColumnCount - 1
                Select Case i
                    Case 0, 1, 2, 3, 4
                        .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    Case 5, 6, 7, 8
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                End Select
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

    ''' <summary>
    ''' Minimising is ignored. The first resize records the size. After that, the layout is redone
    ''' only when the width differs from the recorded width by more than 10 pixels. The grid is
    ''' stretched to form width minus 25, for example 1000 gives 975, and its height fills down to
    ''' 50 pixels above the bottom.
    ''' </summary>
    Private Sub frmBank_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
                Me.DataGridView1.Width = Me.Size.Width - 25
                Me.DataGridView1.Height = Me.Size.Height - Me.DataGridView1.Top - 50
            Else
                If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then '增加10個PIXEL變動
                    Call SubAutoFromX(Me, PrevResizeX)
                    Me.DataGridView1.Width = Me.Size.Width - 25
                    Me.DataGridView1.Height = Me.Size.Height - Me.DataGridView1.Top - 50
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Works only while browsing and ignores the header row (RowIndex -1). It reads the slip number
    ''' from column 0 and moves myRS to it without rebuilding the grid.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 Then
            Dim myA01 As String = ""
            If DataGridView1.RowCount > 0 Then
                If e.RowIndex < 0 Then Exit Sub
                myA01 = DataGridView1.Rows(e.RowIndex).Cells(0).Value
                myRS.Position = myRS.Find("A01", myA01)
                Call subShowData(False)
            End If
        End If

    End Sub


    '-- 刪除前檢查
    Private Function ChackDataDelete() As String
        ' Returns a blocking message when the stored slip has a non-zero C09, and "" otherwise. A
        ' slip not found in the database, such as a blank number while adding, passes.
        Dim sTemp As String
        Dim myChkDT As New DataTable()
        Dim myStr As String = ""
        '檢查此資料是否己被刪除或不存在資料庫
        sTemp = " select A01,C06,C09 from TBB183 "
        sTemp += " where A01=" & SqlInsert(TxtA01.Text)
        myChkDT = AdoConn1.GetDataTable(AdoConn1, sTemp, myStr)
        If myChkDT.Rows.Count > 0 Then
            If CDBL_X(myChkDT.Rows(0)("C09")) <> 0 Then
                sTemp = "預收貨款單預付金額，整批付款已開始使用." & vbCrLf2
                sTemp += "無法修改與刪除." & vbCrLf2
                sTemp += "可點選畫面上【已抵扣貨款】" & vbCrLf2
                sTemp += "查看整批付款沖預收貨款使用狀況!!"
                Return sTemp
            End If
        End If

        '釋放資源
        myChkDT.Clear()

        Return ""
    End Function
    '-- 報表
    Private Sub CReport_Click(sender As Object, e As EventArgs) Handles CReport.Click
        ' Opens the report form modally and disposes it afterwards.
        Dim x As New prnBillspayableList
        x.ShowDialog()
        x.Close()
        x.Dispose()
    End Sub

    Private Sub Linksummons_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        ' The Tag comes from fun_get傳票號碼, which subShowData passes this link to. A blank Tag opens
        ' nothing.
        If Linksummons.Tag <> "" Then
            Dim x As New frmSummons
            x.gHelp(Linksummons.Tag, "", "")
            x.Close()
            x.Dispose()
        End If
    End Sub

    Private Sub ComboC05_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC05.SelectionChangeCommitted
        Call sub_show支付方式()
    End Sub

    ''' <summary>
    ''' The supplier picker lists only TBA006 rows with C19='A', shown as code, name and short name.
    ''' A pick fills the code from myKeyS(1) and the label from myKeyS(3). Cancelling clears both.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(sender As Object, e As EventArgs) Handles TxtC02.DoubleClick

        If TxtC02.ReadOnly = True Then '--資料設定唯讀則不執行
        Else
            Dim myTitle() As String = Nothing
            Dim myLen() As Double = Nothing
            Dim myKeyS() As String = Nothing
            Dim mySend() As String = Nothing

            Dim cFormName As String
            Dim cFormSelect As String

            cFormName = LanguageText("1298") '廠商檔
            ReDim myTitle(3)
            ReDim myLen(3)
            ReDim myKeyS(3)
            ReDim mySend(3)

            myTitle(1) = fw("代碼")
            myLen(1) = 1
            myTitle(2) = fw("名稱")
            myLen(2) = 1

            myTitle(3) = fw("簡稱")
            myLen(3) = 1

            cFormSelect = " Select  a.A01,a.C01,a.C02 "
            cFormSelect += " From TBA006 a Where 1=1  and a.C19='A' "
            cFormSelect += " order by a.A01  "

            If frmSupplierQuest.gHelp(cFormName, cFormSelect, myTitle, myLen, myKeyS, mySend, "A") Then
                TxtC02.Text = myKeyS(1)
                LKC02.Text = myKeyS(3)
            Else
                TxtC02.Text = ""
                LKC02.Text = ""
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Hides every bank and cheque control first, then shows only the ones the selected payment
    ''' type uses. Type A therefore shows none of them.
    ''' </summary>
    Private Sub sub_show支付方式()
        LabC13.Visible = False
        LabC15.Visible = False
        LabC16.Visible = False
        LabC17.Visible = False
        ComboC13.Visible = False
        ComboC15.Visible = False
        TxtC16.Visible = False
        TxtC17.Visible = False
        Select Case Me.ComboC05.SelectedValue
            Case "A" '現金支付
            Case "B" '匯款支付
                LabC13.Visible = True
                ComboC13.Visible = True
            Case "C" '票據支付
                LabC15.Visible = True
                LabC16.Visible = True
                LabC17.Visible = True
                ComboC15.Visible = True
                TxtC16.Visible = True
                TxtC17.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Opens the supplier form modally, owned by this form.
    ''' </summary>
    Private Sub LKC02_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        Dim frmSupplier As New frmSupplier
        frmSupplier.Owner = Me
        frmSupplier.ShowDialog()
    End Sub

    ''' <summary>
    ''' Gathers the TBB184AP A01 values whose A02 is this slip into a quoted, comma-separated list,
    ''' for example 'X1','X2'. The list goes to frmAPToReverse, which is opened only when at least
    ''' one is found.
    ''' </summary>
    Private Sub LinkLabC09_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabC09.LinkClicked
        If Me.TxtA01.Text.Trim = "" Then Exit Sub
        Dim mycnStr As String = ""
        Dim MyMsg As String = ""
        Dim i As Integer
        Dim myLinkDT As DataTable
        Dim myA01 As String = ""
        Try
            mycnStr = "select A01 from TBB184AP where A02=" & SqlInsert(Me.TxtA01.Text) & ""
            myLinkDT = AdoConn1.GetDataTable(AdoConn1, mycnStr, MyMsg)
            If MyMsg.Trim <> "" Then
                Err.Description = MyMsg
                Err.Raise(1)
            End If
            For i = 0 To myLinkDT.Rows.Count - 1
                If myA01.Trim = "" Then
                    myA01 += String.Format("{0}", SqlInsert(myLinkDT.Rows(i)("A01")))
                Else
                    myA01 += String.Format(",{0}", SqlInsert(myLinkDT.Rows(i)("A01")))
                End If
            Next
            If myA01.Trim <> "" Then
                Dim frm As New frmAPToReverse
                frm.gHelp_inA01(myA01, False, False)
                frm.Close()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the cash form. When it returns True, the list is reloaded with the current query and
    ''' shown again in browse mode.
    ''' </summary>
    Private Sub cmdCash_Click(sender As Object, e As EventArgs) Handles cmdCash.Click
        Dim myR As Boolean = False
        Dim frm As New frmAdvancePayCash
        myR = frm.gHelp("")
        frm.Close()
        frm.Dispose()
        If myR = True Then
            mydt.Clear()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            Call subShowData()
            '-- 資料加鎖
            Call Locks()
            '-- 設定按鈕狀態
            Call SetButtons2(True, True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Same reload flow as cmdCash, using the cancel form instead.
    ''' </summary>
    Private Sub cmdCashCancel_Click(sender As Object, e As EventArgs) Handles cmdCashCancel.Click
        Dim myR As Boolean = False
        Dim frm As New frmAdvancePayCancel
        myR = frm.gHelp("")
        frm.Close()
        frm.Dispose()
        If myR = True Then
            mydt.Clear()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            Call subShowData()
            '-- 資料加鎖
            Call Locks()
            '-- 設定按鈕狀態
            Call SetButtons2(True, True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Opens frmSummons for the C35 value kept in the Tag. Nothing opens when the Tag is blank.
    ''' </summary>
    Private Sub LinkLabC30_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabC30.LinkClicked
        If Me.LinkLabC30.Tag <> "" Then
            Dim x As New frmSummons
            x.gHelp(LinkLabC30.Tag, "", "")
            x.Close()
            x.Dispose()
        End If
    End Sub
End Class
