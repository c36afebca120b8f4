' Maintains advance-receipt records in table TBB187, with the customer name joined from TBA037. It
' loads a working set into mydt, which is bound through myRS, shows the current row in the edit
' controls, and lists the same rows in a summary grid. The form switches between a locked browse
' state and an unlocked edit state, and myDataFlag records which one applies: 0 for browse, 1 for
' add, 2 for edit. Saving runs inside one transaction. It validates the input, removes the linked
' voucher, TBB012, bank and notes entries, inserts or updates the row, rebuilds the voucher, and
' re-queries. mycnStr is the shared list query that the grid, every refresh and the query dialog
' all rebuild or reuse. A record whose C09 is nonzero cannot be edited or deleted.
Imports EZTSlogic.Fun_App
Imports EZTSlogic.Fun_App10
Imports EZTSlogic.Fun_Appdef
Imports EZTSlogic.Fun_Days
Imports EZTSlogic.Fun_frmAuto
Imports EZTSlogic.ShowHelp
Imports EZTSlogic.ChackFun
Imports EZTSlogic.fun_ComboTSQL
Imports EZTSlogic.Fun_array
Imports VB = Microsoft.VisualBasic
Imports System.Globalization
Imports EZTSlogic.Fun_Log
Imports EZTSlogic
Public Class frmAdvanceRec
    '預收貨款單
    Private PrevResizeX As Int64 = 0
    Private PrevResizeY As Int64 = 0
    ''' <summary>
    ''' The working set of TBB187 rows behind myRS. Its primary key is A01, which Rows.Find in
    ''' cmdEdit and Cquest depend on. It is cleared and refilled after every save, delete, query and
    ''' cash action.
    ''' </summary>
    Dim mydt As New DataTable
    ''' <summary>
    ''' Mode flag: 0 is browse, 1 is add, 2 is edit. cmdUpdate chooses insert or update from it, and
    ''' grid clicks are ignored while it is nonzero.
    ''' </summary>
    Private myDataFlag As Short = 0
    ''' <summary>
    ''' mycnStr is the current list query. It is reused for every refresh, and ShowGrid derives its
    ''' FROM, WHERE and ORDER parts from it. SetWhereStr shortens it in place.
    ''' </summary>
    Private mySuID, mycnStr As String  '自訂SQL語法所使用變數
    Public flgxxx As Integer = 0
    ''' <summary>
    ''' Passed to EZ_POWER as the key that sets the permission state of the add, edit, delete and
    ''' report buttons.
    ''' </summary>
    Dim myFromID As String = "1109"
    ''' <summary>
    ''' Set by gHelp before the dialog opens. When it is nonblank, Load restricts the list to that
    ''' single record instead of the last month.
    ''' </summary>
    Dim my單號 As String = ""
    ''' <summary>
    ''' Base select that every list query starts from; each caller appends its own where and order
    ''' clauses. The customer name is exposed as C02Name.
    ''' </summary>
    Dim myTSQL As String = " Select a.*,b.C01 as C02Name from (TBB187 a left join TBA037 b on a.C02=b.A01)"
    ''' <summary>
    ''' Stores the requested record number and shows the form modally. It returns True once the
    ''' dialog closes, and False only if showing the dialog throws.
    ''' </summary>
    Public Function gHelp(ByVal by單號 As String) As Boolean
        Try
            my單號 = by單號
            ShowDialog()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Load sets the permissions, fills the combos and runs the initial query. It then shows the
    ''' first row in browse mode. Any failure shows a message and closes the form.
    ''' </summary>
    Private Sub frmBillspayable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tdt As New DataTable
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" + Me.Name + "]", "") & fw("預收貨款單")
        SetFontSize(Me)

        If PubleTest = True Then
            Me.WindowState = FormWindowState.Maximized
        End If

        Try
            '權限設定(要放在 AddHandler 之前，不然會當機!!)
            EZ_POWER(myFromID, True, True, True, True, cmdAdd, cmdEdit, cmdDelete, CReport, True)
            ' The cash and cash-cancel buttons follow the edit permission that EZ_POWER has just
            ' applied to cmdEdit.
            If cmdEdit.Enabled = False Then
                cmdCash.Enabled = False
                cmdCashCancel.Enabled = False
            End If

            ' ComboC13 and ComboC15 are filled from the same TBA166 query. cmdAdd and ComboC03's
            ' change handler later preselect both from TBA166 by location.
            ComboLists(ComboC03, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, LabC03, Nothing, Nothing, Nothing)
            ComboLists(ComboC13, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboLists(ComboC15, "select A01 as cNO,rtrim(C01)+' '+C02 as cText from TBA166 order by A01", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Builds the payment-type list by hand: A is cash, B is remittance, C is cheque. These
            ' codes drive sub_show支付方式, the per-type validation in cmdUpdate and the C05N label in
            ' ShowGrid.
            Dim a(), aa() As String
            ReDim a(2)
            ReDim aa(2)
            a(0) = "A"
            aa(0) = "現金支付"

            a(1) = "B"
            aa(1) = "匯款支付"

            a(2) = "C"
            aa(2) = "票據支付"

            ComboListsNotDB(ComboC05, a, aa)
            ' New or empty screens default to cash.
            ComboC05.SelectedValue = "A"

            Dim g1 As Graphics = Me.CreateGraphics()
            fun_comboAutoWith(g1, ComboC13) : fun_comboAutoWith(g1, ComboC15)
            ' With no requested number, the list covers the last month up to today. The invariant
            ' culture keeps the yyyy/MM/dd slashes regardless of the user's regional settings.
            If my單號.Trim() = "" Then
                mycnStr = myTSQL
                mycnStr += " where a.C01 between '" & Now.AddMonths(-1).ToString("yyyy/MM/dd", CultureInfo.InvariantCulture) & "' and '" & Now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture) & "' "
                mycnStr += " order by 1 "
            Else
                mycnStr = myTSQL
                ' With a requested number, only that A01 is loaded. Order by 1 sorts on the first
                ' selected column in both branches.
                mycnStr += String.Format(" where a.A01={0}", SqlInsert(my單號, False))
                mycnStr += " order by 1 "
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' The primary key must be set after Fill so that Rows.Find can look records up by A01
            ' later.
            mydt.PrimaryKey = {mydt.Columns("A01")}
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            DataGridView1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
            ' The first row is shown with the grid, then the controls are locked and the browse
            ' buttons shown. myDataFlag starts at 0.
            subShowData()
            Locks()
            SetButtons2(True, True, False, True)
            myDataFlag = 0
        Catch ex As Exception
            ' A load failure closes the form rather than leaving it half-initialised.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            tdt.Dispose()
        End Try
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtA01,txtC01,txtC06,txtC07,txtC08,txtC17", ImeMode.Disable)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmBillspayable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        mydt.Dispose()
        MyBase.Dispose()
    End Sub

    Private Sub frmBillspayable_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case Me.WindowState
            Case FormWindowState.Minimized  '視窗最小化
            Case FormWindowState.Maximized  '視窗最大化
            Case FormWindowState.Normal
        End Select
    End Sub

    ''' <summary>
    ''' Moves to the next row. It is silent on an empty set and shows a message when already on the
    ''' last row.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        '下一筆
        If myRS.Count <= 0 Then Exit Sub
        ' The last valid index is Count - 1; for example, with 5 rows the last position is 4.
        If myRS.Position >= myRS.Count - 1 Then
            MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' The grid is not reloaded, because moving within myRS does not change which rows it
        ' lists.
        myRS.MoveNext() : subShowData(False)
    End Sub

    ''' <summary>
    ''' Moves to the previous row, showing a message at position 0.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        '上一筆
        If myRS.Count <= 0 Then Exit Sub
        If myRS.Position <= 0 Then
            MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        myRS.MovePrevious() : subShowData(False)
    End Sub

    ''' <summary>
    ''' Jumps to the first row. Being already there shows the same message as pressing Previous at
    ''' the start.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        '第一筆
        If myRS.Count <= 0 Then Exit Sub
        If myRS.Position <= 0 Then
            MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        myRS.MoveFirst() : subShowData(False)
    End Sub

    ''' <summary>
    ''' Jumps to the last row. Being already there shows the same message as pressing Next at the
    ''' end.
    ''' </summary>
    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        '最後一筆
        If myRS.Count <= 0 Then Exit Sub
        If myRS.Position >= myRS.Count - 1 Then
            MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        myRS.MoveLast() : subShowData(False)
    End Sub

    ''' <summary>
    ''' Browse state: every editable field is greyed and made read-only or disabled. The voucher
    ''' link and the C10/C26 link labels are shown instead of their plain labels, so the reminder
    ''' amount and due date can still be changed from browse mode through those links.
    ''' </summary>
    Private Sub Locks()
        Linksummons.Visible = True
        TxtA01.BackColor = LockColor : TxtC01.BackColor = LockColor

        TxtC02.BackColor = LockColor : ComboC03.BackColor = LockColor
        ComboC05.BackColor = LockColor


        TxtC06.BackColor = LockColor : TxtC07.BackColor = LockColor
        TxtC08.BackColor = LockColor : TxtC11.BackColor = LockColor

        ComboC13.BackColor = LockColor : ComboC15.BackColor = LockColor

        TxtC10.BackColor = LockColor : TxtC16.BackColor = LockColor
        TxtC17.BackColor = LockColor
        TxtC26.BackColor = LockColor

        TxtC29.BackColor = LockColor

        TxtA01.ReadOnly = True : TxtC01.ReadOnly = True

        TxtC02.ReadOnly = True : ComboC03.Enabled = False
        ComboC05.Enabled = False

        TxtC06.ReadOnly = True : TxtC07.ReadOnly = True
        TxtC08.ReadOnly = True : TxtC10.ReadOnly = True
        TxtC11.ReadOnly = True : ComboC13.Enabled = False
        ComboC15.Enabled = False : TxtC16.ReadOnly = True
        TxtC17.ReadOnly = True : TxtC26.ReadOnly = True

        TxtC29.ReadOnly = True
        LinkLabC10.Visible = True : LabC10.Visible = False
        LinkLabC26.Visible = True : LabC26.Visible = False

    End Sub

    ''' <summary>
    ''' Edit state, the inverse of Locks. TxtA01 stays read-only because cmdUpdate assigns the
    ''' number at save. C01, C02, C17 and C26 get SelectColor to mark the fields whose double-click
    ''' opens a picker.
    ''' </summary>
    Private Sub UnLocks()
        Linksummons.Visible = False : TxtC01.BackColor = SelectColor
        TxtC02.BackColor = SelectColor : ComboC03.BackColor = UnLockColor : ComboC05.BackColor = UnLockColor

        TxtC06.BackColor = UnLockColor : TxtC07.BackColor = UnLockColor
        TxtC08.BackColor = UnLockColor : TxtC10.BackColor = UnLockColor : TxtC11.BackColor = UnLockColor

        ComboC13.BackColor = UnLockColor : ComboC15.BackColor = UnLockColor
        TxtC10.BackColor = UnLockColor : TxtC16.BackColor = UnLockColor
        TxtC17.BackColor = SelectColor : TxtC26.BackColor = SelectColor
        TxtC29.BackColor = UnLockColor


        TxtC01.ReadOnly = False : TxtC02.ReadOnly = False : ComboC03.Enabled = True : ComboC05.Enabled = True

        TxtC06.ReadOnly = False : TxtC07.ReadOnly = False : TxtC08.ReadOnly = False : TxtC10.ReadOnly = False
        TxtC11.ReadOnly = False : ComboC13.Enabled = True : ComboC15.Enabled = True
        TxtC16.ReadOnly = False : TxtC17.ReadOnly = False : TxtC26.ReadOnly = False
        TxtC29.ReadOnly = False

        LinkLabC10.Visible = False : LabC10.Visible = True
        LinkLabC26.Visible = False : LabC26.Visible = True
    End Sub

    ''' <summary>
    ''' Copies the current myRS row into the controls, or blanks them when the set is empty. It then
    ''' refreshes the payment-type fields and the voucher link, and reloads the grid when
    ''' OpBoolShowGrid is True.
    ''' </summary>
    Public Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        If myRS.Count <= 0 Then
            ' An empty set resets the payment type to cash and hides the C35 voucher link.
            TxtA01.Text = "" : TxtC01.Text = "" : TxtC02.Text = "" : LKC02.Text = "" : ComboC03.SelectedValue = "" : ComboC05.SelectedValue = "A" : TxtC06.Text = ""
            TxtC07.Text = "" : TxtC08.Text = "" : LinkLabC09.Text = "" : TxtC10.Text = "" : TxtC11.Text = ""
            ComboC13.SelectedValue = "" : ComboC15.SelectedValue = "" : TxtC16.Text = "" : TxtC17.Text = "" : TxtC26.Text = ""
            TxtC29.Text = ""
            LinkLabC30.Tag = ""
            LinkLabC30.Visible = False
        Else
            ' Appending an empty string turns DBNull into "" before Trim, so null columns show as
            ' blank instead of throwing.
            TxtA01.Text = Trim(myRS.Current.Item("A01") & "") : TxtC01.Text = Trim(myRS.Current.Item("C01") & "") : TxtC02.Text = Trim(myRS.Current.Item("C02") & "") : ComboC03.SelectedValue = myRS.Current.Item("C03") & "" : ComboC05.SelectedValue = myRS.Current.Item("C05") & "" : TxtC06.Text = FormatRound(Trim(myRS.Current.Item("C06") & ""), False, False)
            TxtC07.Text = FormatRound(Trim(myRS.Current.Item("C07") & ""), False, False) : TxtC08.Text = FormatRound(Trim(myRS.Current.Item("C08") & ""), False, False) : TxtC10.Text = FormatRound(myRS.Current.Item("C10") & "", False, False)
            TxtC11.Text = Trim(myRS.Current.Item("C11") & "")
            ComboC13.SelectedValue = myRS.Current.Item("C13") & "" : ComboC15.SelectedValue = myRS.Current.Item("C15") & "" : TxtC16.Text = Trim(myRS.Current.Item("C16") & "") : TxtC17.Text = Trim(myRS.Current.Item("C17") & "") : TxtC26.Text = Trim(myRS.Current.Item("C26") & "")
            TxtC29.Text = Trim(myRS.Current.Item("C29") & "")
            ' The "already offset" link text appears only when C09 is positive and differs from
            ' C30. For example, C09=500 and C30=500 gives blank text, while C09=500 and C30=0
            ' shows the text.
            If CDBL_X(myRS.Current.Item("C09")) > 0 Then
                If CDBL_X(myRS.Current.Item("C09")) = CDBL_X(myRS.Current.Item("C30")) Then
                    LinkLabC09.Text = ""
                Else
                    LinkLabC09.Text = "已抵扣貨款"
                End If
            Else
                LinkLabC09.Text = ""
            End If

            ' The customer name is looked up fresh from TBA037 on every display instead of being
            ' read from the C02Name column.
            LKC02.Text = Fun_GetData(AdoConn1, " select C02 From TBA037 Where A01=" & SqlInsert(TxtC02.Text, False) & "", False)
            ' C35 is kept in the link's Tag, and the link is visible only when that value is
            ' nonblank. LinkLabC30_LinkClicked opens frmSummons with it.
            LinkLabC30.Tag = Trim(myRS.Current.Item("C35") & "")
            If Trim(LinkLabC30.Tag) <> "" Then : LinkLabC30.Visible = True : Else : LinkLabC30.Visible = False : End If


        End If

        ' Shows only the fields that belong to the current payment type. The voucher number for
        ' Linksummons is fetched right after this.
        sub_show支付方式()

        '傳票種類，建立『傳票』
        fun_get傳票號碼(AdoConn1, AdoConn1.puACC_InCode_預收貨款單, TxtA01.Text, Linksummons)

        '顯示明細Grid
        If OpBoolShowGrid Then
            ' Skipped by the navigation buttons and grid clicks, whose row set is unchanged.
            ShowGrid()
        End If
    End Sub

    ''' <summary>
    ''' bVal True shows the browse buttons and hides Cancel/Update; False does the opposite. Cquest
    ''' is shown only when both WithQuest and bVal are True. CSelect, CReport, cmdHelp and cmdInput
    ''' stay hidden whatever the arguments.
    ''' </summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal : cmdPrevious.Enabled = bVal : cmdNext.Enabled = bVal : cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal : cmdEdit.Visible = bVal : cmdCancel.Visible = Not bVal : cmdUpdate.Visible = Not bVal
        cmdDelete.Visible = bVal
        cmdCash.Visible = bVal : cmdCashCancel.Visible = bVal
        cmdCash.Visible = bVal : cmdCashCancel.Visible = bVal
        cmdHelp.Visible = False
        If WithSelect Then CSelect.Visible = False Else CSelect.Visible = False
        cmdInput.Visible = False
        If WithQuest Then Cquest.Visible = bVal Else Cquest.Visible = False
        If WithReport Then CReport.Visible = False Else CReport.Visible = False
        cmdClose.Visible = bVal
    End Sub

    ''' <summary>
    ''' Starts a new record. It clears the fields and fills defaults: today's date, the default
    ''' warehouse, zero amounts and the banks matched to that warehouse. It then enters add mode.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        '新增
        Dim tSQL, t付款方式 As String
        Try
            tSQL = "" : t付款方式 = ""
            TxtA01.Text = "" : TxtC01.Text = Cdays()
            TxtC02.Text = "" : LKC02.Text = "" : ComboC03.SelectedValue = PuWarehouse : ComboC05.SelectedValue = "A" : TxtC06.Text = ""
            TxtC07.Text = "0" : TxtC08.Text = "0" : LinkLabC09.Text = ""
            TxtC10.Text = "0" : TxtC11.Text = ""
            ' Picks the TBA166 row whose C06 equals the selected location as the default for both
            ' bank combos. ComboC03's change handler uses the same lookup.
            tSQL = "Select A01 from TBA166 where C06=" & SqlInsert(ComboC03.SelectedValue, False) & " "
            t付款方式 = AdoConn1.GetData(AdoConn1, tSQL, False)
            ComboC13.SelectedValue = t付款方式
            ComboC15.SelectedValue = t付款方式
            TxtC16.Text = "" : TxtC17.Text = "" : TxtC26.Text = ""
            TxtC29.Text = ""
            LinkLabC30.Tag = ""
            LinkLabC30.Visible = False
            ' The flag is set before UnLocks and the grid reload, so cmdUpdate later takes the
            ' insert path.
            myDataFlag = 1
            UnLocks() : ShowGrid()
            SetButtons2(False, True, False, True)
            sub_show支付方式()
            TxtA01.Focus()
        Catch ex As Exception
            ' On failure the form stays in browse mode.
            myDataFlag = 0 : ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads the current row from the database before editing, so stale data is not edited.
    ''' Editing is refused when C09 is nonzero.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        '編輯
        If myRS.Count <= 0 Then Exit Sub
        Dim Locationx As Short = -1, tSQL As String, tdt As New DataTable
        Try
            ' Finds the row's index in mydt by its A01 primary key, so the fresh values can be
            ' written back into the same row.
            Locationx = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {TxtA01.Text}))
            tSQL = myTSQL
            tSQL += " where a.A01=" & SqlInsert(TxtA01.Text, False)
            AdoConn1.objCmd.CommandText = tSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tdt)
            If tdt.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                Err.Raise(1, , , , )
            Else
                Dim iRowLoop As Short
                ' Copies the columns by position. This works because tdt and mydt are both filled
                ' from myTSQL and share the same column order.
                For iRowLoop = 0 To tdt.Columns.Count - 1
                    mydt.Rows(Locationx)(iRowLoop) = tdt.Rows(0)(iRowLoop)
                Next
                myRS.DataSource = mydt : myRS.ResetBindings(False)
            End If
            subShowData(False)
            Dim tMsg As String = ""
            ' The check uses the refreshed data. A record already partly offset (C09 ≠ 0) raises
            ' here and never reaches edit mode.
            tMsg = ChackDataDelete()
            If Trim(tMsg) <> "" Then
                Err.Description = tMsg
                Err.Raise(1, , , , )
            End If
            ' Edit mode is entered only after every check passes; on failure the flag returns to 0
            ' and the controls stay locked.
            myDataFlag = 2
            UnLocks() : SetButtons2(False, True, False, True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            myDataFlag = 0
        Finally
            tdt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Discards unsaved edits by redisplaying the current myRS row and returning to browse mode.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            myDataFlag = 0 : SetButtons2(True, True, False, True)
            Locks() : subShowData(True)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the add or edit. Validation, cleanup of the linked records, the write, voucher
    ''' creation and the ledger entries all run on AdoConn1.objCmd inside one transaction. Any
    ''' raised error rolls everything back.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        '更新
        Dim tSQL As String = "", tSQLInsert As String = ""
        Dim tNO As String = "", tMakerData As String = ""
        Dim tMsg As String = ""
        Dim t_付款單號, t_傳票號碼, t_傳票單號 As String
        Try
            ' The transaction is opened before anything else, so every later command on objCmd
            ' belongs to it.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            '+++ 訂單編號 処理 +++
            If myDataFlag = 1 Then TxtA01.Text = ""
            Select Case myDataFlag
                Case 1 '新增
                Case 2 '更新
            End Select
            '檢查存檔內容使否正確
            tMsg = ChackDataDelete()
            If Trim(tMsg) <> "" Then
                Err.Description = tMsg
                Err.Raise(1, , , , )
            End If
            ' C06 must be numeric and nonzero. Negative amounts pass this check.
            If Not IsNumeric_X(TxtC06.Text) Then
                Err.Description = "預收金額,請輸入數字"
                Err.Raise(1, , , , )
            ElseIf CDBL_X(TxtC06.Text) = 0 Then
                Err.Description = "預收金額,必須不等於 0。"
                Err.Raise(1, , , , )
            End If


            ' C10 is stored as an absolute value; for example, "-300" becomes 300.
            TxtC10.Text = Math.Abs(CDBL_X(TxtC10.Text))
            ' A valid C26 date is rewritten in yyyy/MM/dd form before the date check and the
            ' write.
            If IsDate(TxtC26.Text) Then TxtC26.Text = FormatDay(CDate(TxtC26.Text), "yyyy/MM/dd")

            ' Messages from all the checks are concatenated and raised once at the end, so the
            ' user sees every problem together. The numbers passed to ChackData and ChackNumeric
            ' are length limits.
            tMsg = ChackDay(TxtC01.Text, "收款日", True)
            tMsg += ChackData(TxtC02.Text, "客戶代號", 14, True)
            tMsg += ChackData(Trim(ComboC03.SelectedValue), "據點代號", 10, True)
            tMsg += ChackData(TxtC16.Text, "發票號碼", 20, False)
            tMsg += ChackData(TxtC29.Text, "備註", 1000, False)
            tMsg += ChackNumeric(TxtC06.Text, "預收金額", 12, False)
            tMsg += ChackNumeric(TxtC07.Text, "金額稅額", 12, False)
            tMsg += ChackNumeric(TxtC08.Text, "金額手續費", 12, False)
            tMsg += ChackDay(TxtC26.Text, "幾號到期日提醒", False)
            ' Bank fields are required only for their payment type: the remittance bank for B; the
            ' cheque bank, number and cash date for C.
            Select Case Trim(ComboC05.SelectedValue)
                Case "A"
                    '現金支付
                Case "B"
                    '匯款支付
                    tMsg += ChackData(ComboC13.SelectedValue, "匯款銀行", 10, True)
                Case "C"
                    '票據支付
                    tMsg += ChackData(ComboC15.SelectedValue, "票據銀行", 10, True)
                    tMsg += ChackData(TxtC16.Text, "支票號碼", 20, True)
                    tMsg += ChackDay(TxtC17.Text, "支票兌現日", True)
                    ' The cheque number is converted only when the cheque fields passed. After
                    ' upper-casing and upDatafineName it must be longer than six characters: seven
                    ' pass, six fail.
                    If tMsg.Trim = "" Then
                        '轉換支票號碼
                        TxtC16.Text = TxtC16.Text.ToUpper()
                        TxtC16.Text = upDatafineName(TxtC16.Text, 1)
                        If TxtC16.Text.Trim.Length <= 6 Then
                            Err.Description = "支票號碼至少,6碼以上。"
                            Err.Raise(1, , , , )
                        End If
                        tMsg += ChackDatafineName(TxtC16.Text, "支票號碼", 1)
                    End If
                ' Any C05 value other than A, B or C is rejected outright.
                Case Else
                    Err.Description = "預收類別,必須選擇!!"
                    Err.Raise(1, , , , )
            End Select
            If tMsg <> "" Then
                Err.Description = tMsg
                Err.Raise(1, , , , )
            End If
            '必須驗證客戶代碼
            tSQL = " Select Count(*) from TBA037 where A01=" & SqlInsert(TxtC02.Text.Trim(), False)
            tNO = AdoConn1.GetData(AdoConn1, tSQL, False)
            If tNO = "0" Then
                Err.Description = "顧客代號不存在,請重新輸入!!"
                Err.Raise(1, , , , )
            End If
            ' The voucher, the TBB012 entry, the bank movement and the notes-receivable entries
            ' for this number are removed before writing, then rebuilt below. Each helper returns
            ' False with its message in the out parameter.
            If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_預收貨款單, TxtA01.Text, t_傳票單號) Then
                Err.Description = t_傳票單號
                Err.Raise(1, , , , )
            End If
            If Not fun_DelTBB012(AdoConn1, AdoConn1.Pu_TBB012_預收貨款, TxtA01.Text, "A", t_付款單號) Then
                Err.Description = t_付款單號
                Err.Raise(1, , , , )
            End If
            If Not fun_銀行往來_Del(AdoConn1, AdoConn1.puACC_InCode_預收貨款單, TxtA01.Text, t_傳票單號) Then
                Err.Description = t_傳票單號
                Err.Raise(1, , , , )
            End If
            If Not fun_應收票據_Del(AdoConn1, AdoConn1.puACC_InCode_預收貨款單, TxtA01.Text, t_傳票單號) Then
                Err.Description = t_傳票單號
                Err.Raise(1, , , , )
            End If
            ' The insert names 36 columns, A01 and C01 to C35, in the same order as the values
            ' appended below.
            tSQLInsert = "A01,C01,C02,C03,C04,C05,C06,C07,"
            tSQLInsert += "C08,C09,C10,C11,C12,C13,C14,C15,"
            tSQLInsert += "C16,C17,C18,C19,C20,C21,C22,C23,"
            tSQLInsert += "C24,C25,C26,C27,C28,C29,"

            tSQLInsert += "C30,C31,C32,C33,C34,C35"

            ' An add takes a new number from NumberMY based on the receipt date. tMakerData
            ' carries that number to the voucher and ledger steps.
            If myDataFlag = 1 Then
                tMakerData = Fun_Days.NumberMY(AdoConn1, "TBB187", "A01", TxtC01.Text, False)
                tSQL = " insert into TBB187 (" & tSQLInsert & ") values ("
                tSQL += SqlInsert(tMakerData, False) & ","               'A01預收貨款單號NO
                tSQL += SqlInsert(TxtC01.Text, False) & ","               'C01收款日
                tSQL += SqlInsert(TxtC02.Text, False) & ","               'C02客戶代號
                tSQL += SqlInsert(ComboC03.SelectedValue, False) & ","   'C03據點代號
                tSQL += SqlInsert(AdoConn1.puAC_Ce_預收貨款, False) & "," 'C04借貸別
                tSQL += SqlInsert(ComboC05.SelectedValue, False) & ","   'C05預收類別
                tSQL += SqlInsert(TxtC06.Text, True) & ","                'C06預收金額
                tSQL += SqlInsert(TxtC07.Text, True) & ","                'C07金額稅額
                tSQL += SqlInsert(TxtC08.Text, True) & ","                'C08金額手續費
                ' A new record starts with C09 and C30 at zero. It therefore shows no "already
                ' offset" link and stays editable.
                tSQL += SqlInsert("0", True) & ","                    'C09已抵掉的金額
                tSQL += SqlInsert(TxtC10.Text, True) & ","                'C10該保留多少提醒
                tSQL += SqlInsert(TxtC11.Text, False) & ","               'C11發票號碼
                tSQL += SqlInsert("", False) & ","               'C12收款單號
                tSQL += SqlInsert(ComboC13.SelectedValue, False) & ","   'C13匯款銀行
                tSQL += SqlInsert("", False) & ","               'C14沖帳日期
                tSQL += SqlInsert(ComboC15.SelectedValue, False) & ","   'C15票據銀行
                tSQL += SqlInsert(TxtC16.Text, False) & ","               'C16支票號碼
                tSQL += SqlInsert(TxtC17.Text, False) & ","               'C17支票兌現日
                tSQL += SqlInsert("", False) & ","               'C18來源符號
                tSQL += SqlInsert("0", True) & ","                'C19原幣金額
                tSQL += SqlInsert("", False) & ","               'C20原幣幣別
                tSQL += SqlInsert("", False) & ","               'C21原幣匯率
                tSQL += SqlInsert(Fun_Days.getDay_19(), False) & ","           'C22建檔日期
                tSQL += SqlInsert(Fun_Days.getDay_19(), False) & ","           'C23異動日期
                tSQL += SqlInsert(PubLoginID, False) & ","             'C24建檔人員
                tSQL += SqlInsert(PubLoginID, False) & ","             'C25異動人員
                tSQL += SqlInsert(TxtC26.Text, False) & ","               'C26幾號到期日提醒
                tSQL += SqlInsert("", False) & ","               'C27可用餘額天數功能
                tSQL += SqlInsert("", False) & ","               'C28傳票號碼
                tSQL += SqlInsert(TxtC29.Text, False) & ","              'C29備註
                tSQL += SqlInsert("0", True) & ","                'C30已抵掉的數量
                tSQL += SqlInsert("", False) & ","               'C31庫存單號
                tSQL += SqlInsert("", False) & ","               'C32成本傳票順序
                tSQL += SqlInsert("", False) & ","               'C33備註
                tSQL += SqlInsert("", False) & ","               'C34說明
                tSQL += SqlInsert("", False) & ")"               'C35
            End If

            ' An edit updates only the user-editable columns, plus the change time and user. C09,
            ' C30, C28 and the creation fields keep their stored values.
            If myDataFlag = 2 Then
                tSQL = " Update TBB187 set C01=" & SqlInsert(TxtC01.Text, False)
                tSQL += ",C02=" & SqlInsert(TxtC02.Text, False)
                tSQL += ",C03=" & SqlInsert(ComboC03.SelectedValue, False)
                tSQL += ",C05=" & SqlInsert(ComboC05.SelectedValue, False)
                tSQL += ",C06=" & SqlInsert(TxtC06.Text, True)
                tSQL += ",C07=" & SqlInsert(TxtC07.Text, True)
                tSQL += ",C08=" & SqlInsert(TxtC08.Text, True)
                tSQL += ",C10=" & SqlInsert(TxtC10.Text, True)
                tSQL += ",C11=" & SqlInsert(TxtC11.Text, False)
                tSQL += ",C13=" & SqlInsert(ComboC13.SelectedValue, False)
                tSQL += ",C15=" & SqlInsert(ComboC15.SelectedValue, False)
                tSQL += ",C16=" & SqlInsert(TxtC16.Text, False)
                tSQL += ",C17=" & SqlInsert(TxtC17.Text, False)
                tSQL += ",C23=" & SqlInsert(Fun_Days.getDay_19(), False)
                tSQL += ",C25=" & SqlInsert(PubLoginID, False)
                tSQL += ",C26=" & SqlInsert(TxtC26.Text, False)
                tSQL += ",C29=" & SqlInsert(TxtC29.Text, False)
                tSQL += " Where A01=" & SqlInsert(TxtA01.Text, False)
                ' tMakerData holds the record number in both modes for the steps after the write.
                tMakerData = TxtA01.Text
            End If
            AdoConn1.objCmd.CommandText = tSQL
            AdoConn1.objCmd.ExecuteNonQuery()
            ' The new number is put on screen so that the refresh below can Find and select the
            ' new row.
            If myDataFlag = 1 Then TxtA01.Text = tMakerData
            t_傳票號碼 = ""
            ' Builds the voucher for this record. Its number comes back in t_傳票號碼 and is written
            ' to C28 just below.
            If Not fun_傳票_預收貨款_Add(AdoConn1, tMakerData, t_傳票號碼, t_傳票單號) Then
                Err.Description = t_傳票單號
                Err.Raise(1, , , , )
            End If

            tSQL = String.Format(" update TBB187 set C28={0}", SqlInsert(t_傳票號碼, False))
            tSQL += String.Format(" where A01={0}", SqlInsert(tMakerData, False))
            AdoConn1.objCmd.CommandText = tSQL
            AdoConn1.objCmd.ExecuteNonQuery()

            '檢查代碼與科目
            tSQL = " select A01,C01 from TBA140"
            ' Each TBA140 row for the code in puAC_Ce_預收貨款 is passed to fun_AccCodeToOtherCode. If
            ' there are no rows, the loop is skipped.
            tSQL += String.Format(" where A01 in({0})", SqlInsert(AdoConn1.puAC_Ce_預收貨款, False))
            Dim dt01 As New DataTable
            ' GetDataTable reports errors through t_傳票單號, which is reused here as a message
            ' holder.
            dt01 = AdoConn1.GetDataTable(AdoConn1, tSQL, t_傳票單號)
            If t_傳票單號.Trim <> "" Then
                Err.Description = t_傳票單號
                Err.Raise(1, , , , )
            End If
            For ii As Integer = 0 To dt01.Rows.Count - 1
                If Not fun_AccCodeToOtherCode(Trim(dt01.Rows(ii).Item("A01")), Trim(dt01.Rows(ii).Item("C01")), t_傳票單號) Then
                    Err.Description = t_傳票單號
                    Err.Raise(1, , , , )
                End If
            Next ii

            Dim toMF01 As String = ""
            ' The order of these three calls matters: sub_OtherMather fills toMF01,
            ' sub_OtherInData adds the C06 amount under it, and sub_OtherMatherUpSum totals it.
            sub_OtherMather(AdoConn1, toMF01, TxtC01.Text, AdoConn1.Pu_TBB012_收入碼, "0", "0", strUserName, AdoConn1.Pu_TBB012_預收貨款, tMakerData, ComboC03.SelectedValue & "", "")
            sub_OtherInData(AdoConn1, toMF01, AdoConn1.puAC_Ce_預收貨款, "", CDBL_X(TxtC06.Text), False)
            sub_OtherMatherUpSum(AdoConn1, toMF01)

            ' Re-queries so the list reflects the saved row. For an add, mycnStr is reused as is,
            ' so the new row is listed only if it matches the current filter.
            mydt.Clear()
            ' After an edit, the current WHERE is kept and this record is ORed in, so it stays
            ' listed even if the edit moved it outside the filter. For example, "where 1=1 and
            ' a.C03='X'" becomes "where 1=1 and a.C03='X' Or (a.A01='N') order by 1". Repeated
            ' edits keep adding OR terms.
            If myDataFlag = 2 Then
                Dim tcnStr As String
                tcnStr = SetWhereStr()
                mycnStr = myTSQL
                mycnStr += " " & tcnStr
                mycnStr += (" Or (a.A01=" & SqlInsert(TxtA01.Text, False) & ") order by 1")
            End If

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt : myRS.ResetBindings(False)
            ' Reselects the saved record by A01 before displaying it with the grid.
            myRS.Position = myRS.Find("A01", TxtA01.Text)
            subShowData(True)

            Locks()
            SetButtons2(True, True, False, True)

            ' Only edits are logged, when PuC41 is "Y"; the memo records the amount after an "E|"
            ' prefix.
            If PuC41 = "Y" AndAlso myDataFlag <> 1 Then
                ' 記錄使用者 現在時間、目前在哪一頁、動作
                Dim toLogMemo As String = "" 'myDataFlag = 2 異動
                toLogMemo = "E|預收金額" & TxtC06.Text
                funLog(pufunLog_預收貨款單, TxtA01.Text, 0, 0, toLogMemo, ComboC03.SelectedValue & "", pub_od, "", "", Nothing, "")
            End If

            '少量沖帳 整批 需要重置...（避免原本沖帳的還在)
            Call Pub_Free_Sellp(AdoConn1)
            ' The flag is reset before the commit, as the last step of a successful save.
            myDataFlag = 0 : AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            ' All work since BeginTransaction is undone. The title shows the last four characters
            ' of the stack trace beside the message.
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(fw(Err.Description), MsgBoxStyle.OkOnly, fw("【EzTooL】-訊息") & VB.Right(ex.StackTrace.ToString(), 4))
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current record after the C09 check and a confirmation. The linked records and
    ''' the row are removed in one transaction. Afterwards the list is re-queried and the nearest
    ''' position restored.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        '刪除
        Dim sMsg As String, SQL As String, iResult As String
        Dim t_傳票單號, t_付款單號 As String
        t_傳票單號 = "" : t_付款單號 = ""
        Try
            If myRS.Count <= 0 Then Exit Sub
            '檢查刪除條件
            sMsg = ChackDataDelete()
            If Trim(sMsg) <> "" Then
                Err.Description = sMsg
                Err.Raise(1, , , , )
            End If
            ' MsgBox_fw's result is compared with 1, the value of OK in an OK/Cancel box.
            iResult = MsgBox_fw(MBastIn.LanguageText("1219", "") + " " & myRS.Current.Item("A01"), vbOKCancel, "")
            ' The position is remembered so the view can return to about the same place after the
            ' refresh.
            Dim ix As Integer = myRS.Position
            If iResult = 1 Then
                Try
                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                    '預收貨款單
                    If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_預收貨款單, myRS.Current.Item("A01"), t_傳票單號) Then
                        Err.Description = t_傳票單號
                        Err.Raise(1, , , , )
                    End If
                    If Not fun_DelTBB012(AdoConn1, AdoConn1.Pu_TBB012_預收貨款, myRS.Current.Item("A01"), "A", t_付款單號) Then
                        Err.Description = t_付款單號
                        Err.Raise(1, , , , )
                    End If
                    If Not fun_銀行往來_Del(AdoConn1, AdoConn1.puACC_InCode_預收貨款單, myRS.Current.Item("A01"), t_傳票單號) Then
                        Err.Description = t_傳票單號
                        Err.Raise(1, , , , )
                    End If
                    If Not fun_應收票據_Del(AdoConn1, AdoConn1.puACC_InCode_預收貨款單, myRS.Current.Item("A01"), t_傳票單號) Then
                        Err.Description = t_傳票單號
                        Err.Raise(1, , , , )
                    End If
                    SQL = " Delete from TBB187 Where A01=" & SqlInsert(myRS.Current.Item("A01"), False) & ""
                    AdoConn1.objCmd.CommandText = SQL
                    AdoConn1.objCmd.ExecuteNonQuery()
                    If PuC41 = "Y" Then
                        ' 記錄使用者 現在時間、目前在哪一頁、動作
                        Dim toLogMemo As String = ""
                        ' The log uses the on-screen number and amount, which match the deleted
                        ' row because subShowData displayed it.
                        toLogMemo = "D|預收金額" & TxtC06.Text
                        funLog(pufunLog_預收貨款單, TxtA01.Text, 0, 0, toLogMemo, ComboC03.SelectedValue & "", "", "", "", Nothing, "")
                    End If
                    AdoConn1.objCmd.Transaction.Commit()
                Catch ex As Exception
                    AdoConn1.objCmd.Transaction.Rollback()
                    ' Re-raises after the rollback so the outer handler shows the message and the
                    ' refresh is skipped.
                    Err.Description = Err.Description
                    Err.Raise(1, , , , )
                End Try
                '少量沖帳 整批 需要重置...（避免原本沖帳的還在)
                Call Pub_Free_Sellp(AdoConn1)

                ' Reloads with the unchanged mycnStr; the deleted row simply drops out.
                mydt.Clear() : AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                myRS.DataSource = mydt : myRS.ResetBindings(False)
                Try
                    ' Tries the old index first. If setting it or displaying fails, it falls back
                    ' to the first row, and errors in that fallback are ignored.
                    myRS.Position = ix : subShowData(True)
                    If myRS.Position = -1 Then Exit Sub
                Catch ex As Exception
                    Try
                        myRS.Position = 0 : subShowData(True)
                    Catch ex1 As Exception
                    End Try
                End Try
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the query dialog. When it returns True, mycnStr is rebuilt from its criteria array and
    ''' the list reloaded. The row whose A01 the dialog returned in strPath圖片路徑(1) is then selected.
    ''' All errors here are swallowed silently.
    ''' </summary>
    Private Sub Cquest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim str欄位(), strPath圖片路徑(), str附加檔名() As String
        Dim Stitle, st As String
        Stitle = ""
        st = ""

        Try
            Stitle = "預收貨款單查詢"

            Dim frmHelp As New frmAdvanceRecQuest
            If frmHelp.gHelp(Stitle, str欄位, strPath圖片路徑, str附加檔名, ComboC03.SelectedValue, "", st) Then

                ' Same base select as myTSQL. "where 1=1" lets each optional criterion be appended
                ' with "and".
                mydt.Clear() : mycnStr = " Select a.*,b.C01 as C02Name from (TBB187 a left join TBA037 b on a.C02=b.A01)"
                mycnStr += " where 1=1 "

                ' Element 0 and element 1 hold the date range, and both must be filled; a single
                ' date is ignored.
                If Trim(str附加檔名(0)) <> "" And Trim(str附加檔名(1)) <> "" Then
                    mycnStr += (" and a.C01 between " & SqlInsert(str附加檔名(0), False) & " and " & SqlInsert(str附加檔名(1), False) & " ")
                End If
                ' Element 2 filters on location C03 and element 3 on payment type C05.
                If Trim(str附加檔名(2) & "") <> "" Then
                    mycnStr += " and a.C03=" & SqlInsert(Trim(str附加檔名(2) & ""), False)
                End If
                If Trim(str附加檔名(3) & "") <> "" Then
                    mycnStr += " and a.C05=" & SqlInsert(Trim(str附加檔名(3) & ""), False)
                End If
                ' Element 4 is a keyword matched against seven columns. The Ft_Like fragments are
                ' joined with or inside one pair of parentheses.
                If Trim(str附加檔名(4) & "") <> "" Then
                    mycnStr += Ft_Like(" and (", "a.C29", str附加檔名(4))
                    mycnStr += Ft_Like("or", "a.A01", str附加檔名(4))
                    mycnStr += Ft_Like("or", "b.A01", str附加檔名(4))
                    mycnStr += Ft_Like("or", "b.C01", str附加檔名(4))
                    mycnStr += Ft_Like("or", "b.C08", str附加檔名(4))
                    mycnStr += Ft_Like("or", "b.C09", str附加檔名(4))
                    mycnStr += Ft_Like("or", "b.C19", str附加檔名(4))
                    mycnStr += ") "
                End If

                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                myRS.DataSource = mydt : myRS.ResetBindings(False) : myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {strPath圖片路徑(1)}))
                Call subShowData()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Trims mycnStr at " order" and returns the text from "where" onward, or "" if there is none.
    ''' This changes the field itself. For example, "... where a.A01='X'  order by 1" leaves mycnStr
    ''' ending before "order" and returns "where a.A01='X' ".
    ''' </summary>
    Private Function SetWhereStr() As String
        Dim iInstr As Integer = 0
        iInstr = InStr_fw(mycnStr.ToLower(), " order")
        If iInstr > 0 Then mycnStr = VB.Left(mycnStr, iInstr)
        iInstr = InStr_fw(mycnStr.ToLower(), "where")
        If iInstr > 0 Then
            SetWhereStr = Mid(mycnStr, iInstr)
        Else
            SetWhereStr = ""
        End If
    End Function

    ''' <summary>
    ''' The date picker opens only in edit mode, when the box is not read-only.
    ''' </summary>
    Private Sub TxtC01_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly = False Then TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    Private Sub TxtC26_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC26.DoubleClick
        If TxtC26.ReadOnly = False Then TxtC26.Text = SelectDate(TxtC26.Text, "", True, False, False)
    End Sub

    Private Sub TxtC17_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC17.DoubleClick
        If TxtC17.ReadOnly = False Then TxtC17.Text = SelectDate(TxtC17.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' When a location is chosen, both bank combos are set to the TBA166 row whose C06 matches it.
    ''' A blank location leaves the banks unchanged.
    ''' </summary>
    Private Sub ComboC27_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboC03.SelectionChangeCommitted
        Dim tSQL As String = "", t付款方式 As String = ""
        If ComboC03.SelectedValue <> "" Then
            tSQL = "Select A01 from TBA166 where C06=" & SqlInsert(ComboC03.SelectedValue, False) & " "
            t付款方式 = AdoConn1.GetData(AdoConn1, tSQL, False)
            ComboC13.SelectedValue = t付款方式
            ComboC15.SelectedValue = t付款方式
        End If
    End Sub

    ''' <summary>
    ''' Fills the summary grid from the FROM, WHERE and ORDER parts of mycnStr, so it lists the same
    ''' rows as mydt. Headers are set by column index, so the select list order must match the
    ''' header assignments.
    ''' </summary>
    Private Sub ShowGrid()
        Dim iCol As Short = 0
        Dim tdt As New DataTable
        Dim tSQL As String = "", s_column_from, s_column_where, s_column_order As String
        s_column_from = Pub_SetWhereStr_from(mycnStr)
        s_column_where = Pub_SetWhereStr_where(mycnStr)
        s_column_order = Pub_SetWhereStr_order(mycnStr)
        tSQL = " Select a.A01,a.C01,a.C02,b.C02 as C02Name"
        ' C05 is mapped to a label: A is cash, B is remittance, and any other value is shown as
        ' cheque.
        tSQL += "," & Ft_IIF("a.C05='A'", "'現金支付'", Ft_IIF("a.C05='B'", "'匯款支付'", "'票據支付'")) & " as C05N "
        ' C06C09 is the remaining amount C06 - C09; for example, 10000 received and 3000 used
        ' shows 7000.
        tSQL += ",a.C06,a.C07,a.C08,(a.C06-a.C09) as C06C09"
        tSQL += ",a.C10,a.C26"
        tSQL += " " & s_column_from & s_column_where & s_column_order

        AdoConn1.objCmd.CommandText = tSQL
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(tdt)

        DataGridView1.DataSource = tdt

        With Me.DataGridView1
            ' Headers and hidden columns are applied only while the grid's Tag is blank.
            If .Tag = "" Then '判斷是否第一次執行

                .Columns.Item(0).HeaderText = "預收貨款單號"
                .Columns.Item(1).HeaderText = "收款日"
                .Columns.Item(2).HeaderText = "客戶代碼"
                .Columns.Item(3).HeaderText = "客戶"
                .Columns.Item(4).HeaderText = "預收類別"
                .Columns.Item(5).HeaderText = "預收金額"
                .Columns.Item(6).HeaderText = "金額稅額"
                .Columns.Item(7).HeaderText = "金額手續費"
                .Columns.Item(8).HeaderText = "剩餘金額"
                .Columns.Item(9).HeaderText = "可用剩餘金額提醒"
                .Columns.Item(10).HeaderText = "到期日提醒"

                Call fw_gridhand(DataGridView1)


                ' The customer code, tax and fee columns are hidden. The tax and fee columns are
                ' still formatted as numbers in the loop below.
                .Columns.Item(2).Visible = False
                .Columns.Item(6).Visible = False
                .Columns.Item(7).Visible = False
            End If

            ' Every column auto-sizes to its contents, and sorting is disabled so the grid keeps
            ' the query order.
            For iCol = 0 To .ColumnCount - 1
                .Columns.Item(iCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                Select Case iCol
                    Case 5, 6, 7, 8, 9 '數值格式
                        .Columns.Item(iCol).DefaultCellStyle.Format = PubNumericGrid
                End Select

                .Columns.Item(iCol).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub


    ''' <summary>
    ''' On the first non-minimized resize, the form size is recorded and the grid sized: width minus
    ''' 25, for example 1000 gives 975. Later resizes rescale the controls only when the width
    ''' differs from the recorded one by more than 10 pixels.
    ''' </summary>
    Private Sub frmBank_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        If Me.WindowState <> FormWindowState.Minimized Then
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
        End If
    End Sub

    ''' <summary>
    ''' Clicks are ignored while adding or editing, on an empty grid and on the header row (RowIndex
    ''' -1). Otherwise the first cell's A01 selects the matching myRS row.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag <> 0 OrElse DataGridView1.RowCount <= 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim Ts訂單編號 As String = ""
        Ts訂單編號 = CType(DataGridView1.Rows(e.RowIndex).Cells(0).Value, String)
        myRS.Position = myRS.Find("A01", Ts訂單編號)
        subShowData(False)
    End Sub

    ''' <summary>
    ''' Returns a message when the record on screen has a nonzero C09, meaning part of the advance
    ''' has already been used. It returns "" otherwise, including when no row matches.
    ''' </summary>
    Private Function ChackDataDelete() As String
        Dim SQL As String, tdt As New DataTable, tMsg As String = ""

        SQL = " select A01,C06,C09 from TBB187 "
        SQL += " where A01=" & SqlInsert(TxtA01.Text, False)
        tdt = AdoConn1.GetDataTable(AdoConn1, SQL, tMsg)
        If tdt.Rows.Count > 0 AndAlso CDBL_X(tdt.Rows(0).Item("C09")) <> 0 Then
            tMsg = "預收貨款單預收金額，整批收款已開始使用." & Fun_Days.vbCrLf2
            tMsg += "無法修改與刪除." & Fun_Days.vbCrLf2
            tMsg += "可點選畫面上【已抵扣貨款】" & Fun_Days.vbCrLf2
            tMsg += "查看整批收款沖預收貨款使用狀況!!"
            ChackDataDelete = tMsg
        Else
            tdt.Clear()
            ChackDataDelete = ""
        End If
    End Function

    ''' <summary>
    ''' Opens the report form modally and disposes it afterwards.
    ''' </summary>
    Private Sub CReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CReport.Click
        Dim frmC As New prnBillspayableList
        frmC.ShowDialog()
        frmC.Close() : frmC.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the voucher form for the number in Linksummons.Tag. This link is visible only in
    ''' browse mode.
    ''' </summary>
    Private Sub Linksummons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        If Linksummons.Tag <> "" Then
            Dim frmH As New frmSummons
            frmH.gHelp(Linksummons.Tag, "", "")
            frmH.Close() : frmH.Dispose()
        End If
    End Sub


    Private Sub ComboC05_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC05.SelectionChangeCommitted
        sub_show支付方式()
    End Sub

    ''' <summary>
    ''' Customer picker, active only in edit mode. Index 1 of the result is the code and index 2 the
    ''' name; index 0 is unused. A cancelled or failed pick clears both fields.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly = False Then  '顧客代號
            Dim tFromfield() As String    'From欄位（配合DataGridView）
            Dim tFieldsize() As Double    'From欄位寬度
            Dim tstrHelp() As String         '複選傳回值()
            Dim SmenuID() As String          '隱藏欄位
            Dim oBoolfound As Boolean = False  '傳回開啟狀態 False沒開啟 True有開啟
            Dim tWhereStr As String = "", tTitle1 As String = ""

            tTitle1 = LanguageText("1298", "")
            ReDim tFromfield(2) : ReDim tFieldsize(2)
            ReDim tstrHelp(2) : ReDim SmenuID(2)
            tFromfield(1) = fw("代碼") : tFieldsize(1) = 1
            tFromfield(2) = fw("名稱") : tFieldsize(2) = 1

            cusqryhead(tFromfield, tFieldsize, tstrHelp, SmenuID, oBoolfound, tTitle1, tWhereStr, Nothing, Nothing, Nothing, TxtC02.Text, False, False, "")
            If oBoolfound Then
                If tstrHelp.Length >= 2 Then
                    TxtC02.Text = tstrHelp(1) : LKC02.Text = tstrHelp(2)
                Else
                    TxtC02.Text = "" : LKC02.Text = ""
                End If
            Else
                TxtC02.Text = "" : LKC02.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides every bank and cheque field, then shows only those for the current type: none for
    ''' cash, the remittance bank for B, and the bank, number and cash date for C.
    ''' </summary>
    Private Sub sub_show支付方式()
        LabC13.Visible = False : LabC15.Visible = False : LabC16.Visible = False : LabC17.Visible = False
        ComboC13.Visible = False : ComboC15.Visible = False : TxtC16.Visible = False : TxtC17.Visible = False
        Select Case ComboC05.SelectedValue
            Case "A"
                '現金支付
            Case "B"
                '匯款支付
                LabC13.Visible = True : ComboC13.Visible = True
            Case "C"
                '票據支付
                LabC15.Visible = True : LabC16.Visible = True : LabC17.Visible = True
                ComboC15.Visible = True : TxtC16.Visible = True : TxtC17.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Opens the customer form for the code on screen, owned by this form.
    ''' </summary>
    Private Sub LKC02_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        Dim frmH As New frmCusomer
        frmH.Owner = Me
        frmH.gHelp_Show(TxtC02.Text, "")
    End Sub

    ''' <summary>
    ''' Collects the A01 of every TBB188 row whose A02 is this record. Each is passed through
    ''' SqlInsert and comma-joined, and the list goes to frmARToReverse. Nothing opens when there
    ''' are no rows.
    ''' </summary>
    Private Sub LinkLabC09_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC09.LinkClicked
        If TxtA01.Text.Trim <> "" Then
            Dim SQL As String = "", tMsg As String = "", tdt As DataTable
            Dim B01 As String = ""
            Try
                SQL = "select A01 from TBB188 where A02=" & SqlInsert(TxtA01.Text, False)
                tdt = AdoConn1.GetDataTable(AdoConn1, SQL, tMsg)
                If tMsg.Trim <> "" Then
                    Err.Description = tMsg
                    Err.Raise(1, , , , )
                End If
                For ii As Integer = 0 To tdt.Rows.Count - 1
                    If B01.Trim = "" Then
                        B01 += String.Format("{0}", SqlInsert(tdt.Rows(ii).Item("A01"), False))
                    Else
                        B01 += String.Format(",{0}", SqlInsert(tdt.Rows(ii).Item("A01"), False))
                    End If
                Next ii
                If B01.Trim <> "" Then
                    Dim frmH As New frmARToReverse
                    frmH.gHelp_inA01(B01, False, False, False, True)
                    frmH.Close()
                End If
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Changes the C26 due date straight from browse mode. The update runs outside any transaction,
    ''' only when the value changed. A blank date clears it. The cached myRS row is updated so
    ''' navigation shows the new value.
    ''' </summary>
    Private Sub LinkLabC26_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC26.LinkClicked
        If TxtA01.Text.Trim <> "" Then
            Try
                Dim rOrec As String = TxtC26.Text '原到期日
                Dim tSQL = ""
                TxtC26.Text = SelectDate(TxtC26.Text, "", True, False, False) : TxtC26.Text = TxtC26.Text.Trim
                ' A picked value that is neither a date nor blank stays in the box but is not
                ' written.
                If IsDate(TxtC26.Text) Or TxtC26.Text.Trim = "" Then
                    If rOrec.Trim <> TxtC26.Text Then
                        tSQL = " Update TBB187 set "
                        tSQL += " C23=" & SqlInsert(Now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture), False)
                        tSQL += ",C25=" & SqlInsert(PubLoginID, False)
                        tSQL += ",C26=" & SqlInsert(TxtC26.Text, False)
                        tSQL += " Where A01=" & SqlInsert(TxtA01.Text, False)
                        AdoConn1.objCmd.CommandText = tSQL
                        AdoConn1.objCmd.ExecuteNonQuery()
                        myRS.Current.Item("C26") = TxtC26.Text
                    End If
                End If
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Changes the C10 reminder amount from browse mode through an input box. Blank input does
    ''' nothing and non-numeric input shows an error. A changed number is written at once and copied
    ''' into the current myRS row.
    ''' </summary>
    Private Sub LinkLabC10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC10.LinkClicked
        If TxtA01.Text.Trim <> "" Then
            Try
                Dim rOrec As String = TxtC10.Text '原提醒金額
                Dim tSQL = "", bmsg As String = ""
                bmsg = InputBox(fw("請輸入可用剩餘金額多少提醒"), fw("金額輸入"))
                If IsNumeric_X(bmsg) Then
                    TxtC10.Text = bmsg
                    If CDBL_X(rOrec) <> CDBL_X(TxtC10.Text) Then
                        tSQL = " Update TBB187 set "
                        tSQL += " C10=" & SqlInsert(TxtC10.Text, True)
                        tSQL += ",C23=" & SqlInsert(Now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture), False)
                        tSQL += ",C25=" & SqlInsert(PubLoginID, False)
                        tSQL += " Where A01=" & SqlInsert(TxtA01.Text, False)
                        AdoConn1.objCmd.CommandText = tSQL
                        AdoConn1.objCmd.ExecuteNonQuery()
                        myRS.Current.Item("C10") = CDBL_X(TxtC10.Text)
                    End If
                ElseIf Trim(bmsg) = "" Then
                Else
                    Err.Description = "錯誤!!請輸入數字,並且不可是全型。"
                    Err.Raise(1, , , , )
                End If
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the cash dialog for advance receipts. If it reports True, the list is reloaded with
    ''' mycnStr and the form returned to browse mode.
    ''' </summary>
    Private Sub cmdCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCash.Click
        Dim tMsg As Boolean = False
        Dim frmC As New frmAdvanceRecCash
        tMsg = frmC.gHelp("")
        frmC.Close() : frmC.Dispose()

        If tMsg Then
            mydt.Clear() : AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt : myRS.ResetBindings(False)
            subShowData(True)
            Locks()
            SetButtons2(True, True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Same as cmdCash_Click, but with the cancel dialog.
    ''' </summary>
    Private Sub cmdCashCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCashCancel.Click
        Dim tMsg As Boolean = False
        Dim frmC As New frmAdvanceRecCancel
        tMsg = frmC.gHelp("")
        frmC.Close() : frmC.Dispose()

        If tMsg Then
            mydt.Clear() : AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt : myRS.ResetBindings(False)
            subShowData(True)
            Locks()
            SetButtons2(True, True, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Opens frmSummons for the C35 value kept in the link's Tag. The link is visible only when
    ''' that value is nonblank.
    ''' </summary>
    Private Sub LinkLabC30_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC30.LinkClicked
        If LinkLabC30.Tag <> "" Then
            Dim frmH As New frmSummons
            frmH.gHelp(LinkLabC30.Tag, "", "")
            frmH.Close() : frmH.Dispose()
        End If
    End Sub

End Class
