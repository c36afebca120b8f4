' Runs the item maintenance form's load, close, resize, record navigation and field locking. Load
' reads two checkbox settings from the ini store and applies permission results to the command
' buttons. It then fills the lookup combos, loads item data through subShowData and locks the
' editors with Locks. After that it shows or hides field groups by the Fun_Days switches and
' reacts to whichever form owns this one. The navigation buttons move the shared myRS binding,
' redisplay through subShowData and keep the DataGridView1 selection on the same index. Closing
' writes two child window positions back to the ini store and clears frmMain.objItem.
Imports NPOI
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Partial Public Class frmItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: ini values and permissions are applied first, then data is loaded and
    ''' locked, then visibility switches run, and the owner-specific branch runs last so it can
    ''' override the default read-only state.
    ''' </summary>
    Private Sub frmItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sss As String = ""
        Dim dtTemp As New DataTable
        Dim dtTemp2 As New DataTable
        ' Both pointer panels are placed 8 pixels above the control they mark; frmItem_Resize
        ' repeats the same placement so they follow their targets after layout changes.
        panOut1.Left = 660 'PanelOUT1指標 
        panOut1.Top = lblC07.Top - 8
        Panel1.Left = Link庫存主控台.Left 'panel1指標庫存主控台連結
        Panel1.Top = Link庫存主控台.Top - 8
        ' P_V is computed once here and reused by Locks, the CheckBoxP visibility rule and the
        ' CheckBox2 override at the end of this method.
        If Fun_Days.PuC715 = "A" Or Fun_Days.PuC52 = "B" Then
            P_V = True '系統開關P設定C09部分的制定
        Else
            P_V = False
        End If


        ' Each setting is applied only when ini_rw returns True; an empty stored value becomes
        ' "N", and only an exact "Y" checks the box.
        If Fun_Days.ini_rw("MIDEREL", "frmitem_1", P1_1, False, True) Then
            If P1_1 = "" Then P1_1 = "N"
            If P1_1 = "Y" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If
        End If
        If Fun_Days.ini_rw("MIDEREL", "frmitem_2", P1_2, False, True) Then
            If P1_2 = "" Then P1_2 = "N"
            If P1_2 = "Y" Then
                CheckBox3.Checked = True
            Else
                CheckBox3.Checked = False
            End If
        End If

        ToolImage.ToolTipText = fw("系統會自動2小時同步一次所有電腦的圖片，原則上可以不用按我。") & vbCrLf2 & fw("或是按我馬上同步所有圖片。") & vbCrLf2 & fw("如電腦系統重新建置過，請執行一次。")
        If Fun_Days.PuC15 = "A" Then '商品代碼為A,設定為4-5碼
            ToolTip1.SetToolTip(Me, fw("商品代碼預設為4碼，超過9999後將自動進位5碼，編碼無上限"))
            ToolTip1.SetToolTip(Label3, fw("商品代碼預設為4碼，超過9999後將自動進位5碼，編碼無上限"))
        End If
        Me.Icon = MBastIn.AppFromIcon()
        ' The title prefix appears only when titletype is true, e.g. a form named frmItem gives
        ' "[frmItem]" followed by the caption.
        If CInt(Fun_Days.PuC730) = 26 Then
            Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("商品檔案管理")
        Else
            Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("商品管理")
        End If
        Call SetFontSize(Me)
        If PubleTest = True Then Me.WindowState = FormWindowState.Maximized 'PUBLIC apdate專辦視窗最大化
        ' Only when this form was opened from frmWellcome does the user get the tutorial prompt;
        ' answering Yes runs the same handler as the help button.
        If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmWellcome" Then
            If MsgBox_fw(fw("請問是否要觀看商品輸入教學?"), MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                cmdHelp_Click(cmdHelp, System.EventArgs.Empty)
            End If
        End If
        Try
            Dim mfm_id As String = myFromID
            ' The flags read right after this call decide which command buttons stay usable for
            ' this form's ID.
            Call EZ_POWER(mfm_id, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If pub_add1 = False Then
                cmdAdd.Enabled = False : cmdInput.Enabled = False : cmdCopy.Enabled = False
                Button5.Enabled = False
            End If
            ' In a single-line If every colon-joined statement belongs to Then, so both buttons
            ' are disabled together when edit is not allowed.
            If pub_edit1 = False Then cmdEdit.Enabled = False : Button2.Enabled = False
            If pub_del1 = False Then cmdDelete.Enabled = False
            If pub_qry1 = False Then cmdOutput.Enabled = False : Button6.Enabled = False
            ' pub_edit1 is passed again for "1071", and only the value it holds after this call
            ' drives LKC48.
            Call EZ_POWER("1071", True, pub_edit1, True, True, Nothing, Nothing, Nothing, Nothing, True)
            If pub_edit1 = False Then LKC48.Enabled = False   '關閉官網商品
            ' The "1=0" condition makes the query return no rows: that happens for every sale type
            ' other than "A", and for "A" when Pub_itemcount is over 500.
            If Fun_Days.puStoreSaleType = "A" Then
                mycnStr = "select a.A01 from TBA011 a" & _
                        " where a.C17='' and a.C27<>'Y' and a.C51=''"
            Else
                mycnStr = "select a.A01 from TBA011 a where 1=0"
            End If
            If Fun_Days.puStoreSaleType = "A" Then
                If Fun_Days.Pub_itemcount > 500 Then
                    mycnStr &= " and 1=0"
                End If
            Else
                mycnStr &= " and 1=0"
            End If
            '供應商部份********************************                    
            sss = "Select A01 as cNo,rtrim(A01)+' '+C01 as cText From TBA013 order by C02,A01"
            ' Each ComboLists call fills a combo from a query whose cNo column is the stored value
            ' and cText the shown text; suppliers are ordered by C02 then A01.
            Fun_Days.ComboLists(ComboC04, sss, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            '商品分類*********************************  
            sss = "Select A01 as cNo,C01 as cText From TBA105"
            Fun_Days.ComboLists(ComboC07, sss, "TextClear", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            '顏色分類*********************************  
            sss = "Select A01 as cNo,C01 as cText From TBA115"
            Fun_Days.ComboLists(ComboC58, sss, "TextClear", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            '開關設定
            Dim str_temp(1) As String
            Dim str_temp2(1) As String
            str_temp(0) = "Y" : str_temp2(0) = "Y"
            str_temp(1) = "N" : str_temp2(1) = "N"
            Fun_Days.ComboListsNotDB(ComboC28, str_temp, str_temp2)
            Fun_Days.ComboListsNotDB(ComboC29, str_temp, str_temp2)
            ' ReDim without Preserve clears and resizes both arrays, so each combo gets exactly
            ' the entries assigned below, e.g. ComboC48 gets four codes Y, N, E and D with names
            ' from pub_getTBA011_Name.
            ReDim str_temp(3)
            ReDim str_temp2(3)
            str_temp(0) = "Y" : str_temp2(0) = pub_getTBA011_Name("C48", "Y")  '上架商品
            str_temp(1) = "N" : str_temp2(1) = pub_getTBA011_Name("C48", "N")
            str_temp(2) = "E" : str_temp2(2) = pub_getTBA011_Name("C48", "E")
            str_temp(3) = "D" : str_temp2(3) = pub_getTBA011_Name("C48", "D")
            Fun_Days.ComboListsNotDB(ComboC48, str_temp, str_temp2)
            ReDim str_temp(1)
            ReDim str_temp2(1)
            str_temp(0) = "N" : str_temp2(0) = pub_getTBA011_Name("C56", "N")
            str_temp(1) = "Y" : str_temp2(1) = pub_getTBA011_Name("C56", "Y")
            Fun_Days.ComboListsNotDB(ComboC56, str_temp, str_temp2)
            ReDim str_temp(1)
            ReDim str_temp2(1)
            str_temp(0) = "N" : str_temp2(0) = "應稅商品"
            str_temp(1) = "Y" : str_temp2(1) = "免稅商品"
            Fun_Days.ComboListsNotDB(ComboC59, str_temp, str_temp2)

            ReDim str_temp(1)
            ReDim str_temp2(1)
            str_temp(0) = "N" : str_temp2(0) = "售後不追蹤"
            str_temp(1) = "Y" : str_temp2(1) = "售後追蹤"
            Fun_Days.ComboListsNotDB(ComboC60, str_temp, str_temp2)

            If Fun_Days.PuC777 = "A" Then
                ComboC60.Visible = True
                labC60.Visible = True
            Else
                ComboC60.Visible = False
                labC60.Visible = False
            End If

            If Fun_Days.PuC842 = "A" Then
                LabC47.Visible = True
                TxtC47.Visible = True
            Else
                LabC47.Visible = False
                TxtC47.Visible = False
            End If
            ' Data is loaded before Locks and SetButtons2 so the editors are filled first and then
            ' set read-only in browse state, with myDataFlag reset to 0.
            Call subShowData(True, "") '取商品資料
            Call Locks()
            Call SetButtons2(True, True, False, False)
            myDataFlag = 0
            If PuUC06 = "Y" Then
                lblC05.Visible = True
                TxtC05.Visible = True
                ' This test reads TxtC34 after subShowData filled it, so the field and its link
                ' show only when the loaded record has a nonzero value.
                If CDBL_X(TxtC34.Text) <> 0 Then LKC34.Visible = True : TxtC34.Visible = True Else LKC34.Visible = False : TxtC34.Visible = False  '顯示現金統一售價
                ' Grid columns 4 and 6 follow the same PuUC06 switch as TxtC05, so the grid and
                ' the detail fields hide or show these values together.
                DataGridView1.Columns(6).Visible = True
                DataGridView1.Columns(4).Visible = True
            Else
                lblC05.Visible = False
                TxtC05.Visible = False
                LKC34.Visible = False : TxtC34.Visible = False  '不顯示現金統一售價
                DataGridView1.Columns(6).Visible = False
                DataGridView1.Columns(4).Visible = False
            End If
            If Fun_Days.PuC101 = "A" Then
                lblC07.Visible = True
                ComboC07.Visible = True
                LKC07.Visible = True
            Else
                lblC07.Visible = False
                ComboC07.Visible = False
                LKC07.Visible = False
            End If
            If Fun_Days.PuC756 = "A" Then
                LabC58.Visible = True
                ComboC58.Visible = True
                LKC58.Visible = True
            Else
                LabC58.Visible = False
                ComboC58.Visible = False
                LKC58.Visible = False
            End If
            If Fun_Days.PuC771 = "B" Then
                ComboC59.Visible = False
            Else
                ComboC59.Visible = True
            End If
            If Fun_Days.PuC704 = "A" And Fun_Days.PuC51 = "A" Then '會計模組開啟
                PanelPUR.Visible = True
            Else
                PanelPUR.Visible = False
            End If

            If Fun_Days.PuC703 = "A" Then '庫存主控台
                Toolprox.Visible = True
            Else
                Toolprox.Visible = False
            End If

            ' The inventory links and the two checkboxes appear only once an item code is loaded;
            ' with an empty TxtA01 all of them are hidden.
            If Not TxtA01.Text.Trim = "" Then
                Link庫存主控台.Visible = True
                LinkSTUCK.Visible = True
                If Fun_Days.PuC109 = "A" Then '一般
                    CheckBoxSHO_H.Visible = True
                Else
                    CheckBoxSHO_H.Visible = False
                End If
                If LinkLabC09.Visible = True Then '為顯示P選項的權限
                    CheckBoxP.Visible = P_V
                Else
                    CheckBoxP.Visible = False
                End If
            Else
                Link庫存主控台.Visible = False
                LinkSTUCK.Visible = False
                CheckBoxSHO_H.Visible = False : CheckBoxP.Visible = False
            End If
            If PuC788 = "A" Then '客制化
                Label2.Visible = True
                TxtC66.Visible = True
            Else
                Label2.Visible = False
                TxtC66.Visible = False
            End If

            If Fun_Days.PuC840 = "A" Then  '儲位管理
                LinkLabLocation.Visible = True
                TextLocation.Visible = True
                LinkLabLocationEdit.Visible = True
            Else
                LinkLabLocation.Visible = False
                TextLocation.Visible = False
                LinkLabLocationEdit.Visible = False

            End If
            LinkLabLocationEdit.Visible = False
            ' The owner form decides the start mode: the first group opens straight into add mode,
            ' while most others pass an item code that becomes tempsql_where and reloads only that
            ' item.
            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "frmItemReceived" Or Me.Owner.Name = "frmQuotation" Or Me.Owner.Name = "frmDailySale" Or _
                    Me.Owner.Name = "frmCustOrder" Or Me.Owner.Name = "frmSupplierItem" Or Me.Owner.Name = "frmItemSelectAll" Then
                    cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                ElseIf Me.Owner.Name = "frmPosCodePs" Then
                    ' Single quotes in the owner's code are doubled so the value stays inside the
                    ' quoted SQL literal, e.g. A'1 becomes 'A''1'.
                    tempsql_where = "where a.A01='" & Replace(CType(Me.Owner, frmPosCodePs).pubA01, "'", "''") & "'"
                    Call subShowData(True, CType(Me.Owner, frmPosCodePs).pubA01)
                    ' Edit mode is entered and then Locks runs again, which locks every field, so
                    ' txtC38 and txtC39 are the only editors reopened afterward.
                    cmdEdit_Click(cmdEdit, System.EventArgs.Empty)
                    Call Locks()
                    txtC38.BackColor = UnLockColor : txtC39.BackColor = UnLockColor
                    txtC38.ReadOnly = False : txtC39.ReadOnly = False
                    '商品修正---------------------
                ElseIf Me.Owner.Name = "frmPurchaseProposal" Then
                    tempsql_where = "where a.A01='" & Replace(CType(Me.Owner, frmPurchaseProposal).pubA01, "'", "''") & "'"
                    Call subShowData(True, CType(Me.Owner, frmPurchaseProposal).pubA01)
                ElseIf Me.Owner.Name = "frmPurchaseToPO" Then
                    tempsql_where = "where a.A01='" & Replace(CType(Me.Owner, frmPurchaseToPO).pubA01, "'", "''") & "'"
                    Call subShowData(True, CType(Me.Owner, frmPurchaseToPO).pubA01)
                ElseIf Me.Owner.Name = "frmItemMain" Then
                    tempsql_where = "where a.A01='" & Replace(CType(Me.Owner, frmItemMain).DataRepeater3.CurrentItem.Controls(CType(Me.Owner, frmItemMain).LKPID_A.Name).Text.Trim, "'", "''") & "'"
                    Call subShowData(True, CType(Me.Owner, frmItemMain).DataRepeater3.CurrentItem.Controls(CType(Me.Owner, frmItemMain).LKPID_A.Name).Text.Trim)
                ElseIf Me.Owner.Name = "frmStoreMain" Then
                    tempsql_where = "where a.A01='" & Replace(CType(Me.Owner, frmStoreMain).DataRepeater3.CurrentItem.Controls(CType(Me.Owner, frmStoreMain).LKPID_A.Name).Text.Trim, "'", "''") & "'"
                    Call subShowData(True, CType(Me.Owner, frmStoreMain).DataRepeater3.CurrentItem.Controls(CType(Me.Owner, frmStoreMain).LKPID_A.Name).Text.Trim)
                ElseIf Me.Owner.Name = "prnItemList" Then
                    tempsql_where = "where a.A01='" & Replace(CType(Me.Owner, prnItemList).TxtItem.Text.Trim, "'", "''") & "'"
                    Call subShowData(True, CType(Me.Owner, prnItemList).TxtItem.Text.Trim)
                ElseIf Me.Owner.Name = "frmCustOrderInChack" Then
                    tempsql_where = "where a.A01='" & Replace(CType(Me.Owner, frmCustOrderInChack).Label2.Text, "'", "''") & "'"
                    Call subShowData(True, CType(Me.Owner, frmCustOrderInChack).Label2.Text)
                ElseIf Me.Owner.Name = "frmSP1" Then
                    Button3_Click(Button3, System.EventArgs.Empty)
                ElseIf Me.Owner.Name = "frmMainInvtry" Then
                    ' The hint shows only while myDataFlag is still 0 and stays up for 8 seconds
                    ' through TimerMSG3.
                    If myDataFlag = 0 Then
                        Labelmsg3.Width = 350
                        Labelmsg3.Text = fw("請【查詢】出要加工的商品後，按【加工設定】")
                        Labelmsg3.Visible = True : Labelmsg3.Refresh()
                        TimerMSG3.Interval = 8000 : TimerMSG3.Enabled = True
                    End If
                End If
            Else
                ' With no owner, bOpen alone decides whether the form starts in add mode.
                If bOpen Then
                    cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                End If
            End If
            Labeladdnew.Visible = False
        Catch ex As Exception
            ' Any failure during setup is reported and the form closes, so a half-initialised form
            ' is never left open.
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            dtTemp.Dispose()
            dtTemp2.Dispose()
        End Try
        ' The IME setting is applied after the Try block, so it runs whether or not setup
        ' succeeded.
        Call Fun_Days.ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "txtC05,txtC06,txtC09,TxtC30", System.Windows.Forms.ImeMode.Disable) '日幣50音
        ' The empty-data hint appears only for an ACCESS database with no loaded rows while
        ' myDataFlag is 0; under frmMainInvtry it is skipped because that owner already showed its
        ' own 8-second hint.
        If myRS.Count = 0 And Pub_access_havedata = True Then
            If PubDBType = "ACCESS" Then
                If myDataFlag = 0 Then
                    If Not Me.Owner Is Nothing Then
                        If Me.Owner.Name <> "frmMainInvtry" Then
                            Labelmsg3.Width = 200
                            Labelmsg3.Text = fw("請按【查詢】或【新增】")
                            Labelmsg3.Visible = True : Labelmsg3.Refresh()
                            TimerMSG3.Interval = 3000 : TimerMSG3.Enabled = True
                        End If
                    Else
                        Labelmsg3.Width = 200
                        Labelmsg3.Text = fw("請按【查詢】或【新增】")
                        Labelmsg3.Visible = True : Labelmsg3.Refresh()
                        TimerMSG3.Interval = 3000 : TimerMSG3.Enabled = True
                    End If
                End If
            End If
        End If
        ' This runs after the ini values were applied, so when P_V is False CheckBox2 is hidden
        ' and unchecked whatever was stored; CheckBox3 is likewise forced off when PuC109 is "B".
        CheckBox2.Visible = P_V
        If P_V = False Then CheckBox2.Checked = False
        If Fun_Days.PuC109 = "B" Then CheckBox3.Visible = False : CheckBox3.Checked = False
        PictureBox1.AllowDrop = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Positions are saved only for child windows still visible at close, under the X and Y ini
    ''' keys for each window.
    ''' </summary>
    Private Sub frmItem_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Fvalue As String

        If prnItemList2_a.Visible Then '最後位置
            Fvalue = prnItemList2_a.Location.X.ToString
            Fun_Days.ini_rw("MIDEREL", "frmitem_2_X", Fvalue, True, True)
            Fvalue = prnItemList2_a.Location.Y.ToString
            Fun_Days.ini_rw("MIDEREL", "frmitem_2_Y", Fvalue, True, True)
        End If
        If frmSaleOff2_a.Visible Then '最後位置
            Fvalue = frmSaleOff2_a.Location.X.ToString
            Fun_Days.ini_rw("MIDEREL", "frmitem_1_X", Fvalue, True, True)
            Fvalue = frmSaleOff2_a.Location.Y.ToString
            Fun_Days.ini_rw("MIDEREL", "frmitem_1_Y", Fvalue, True, True)
        End If


        ' Clearing frmMain.objItem drops the main form's reference to this instance, and mydt2 is
        ' disposed along with the form.
        frmMain.objItem = Nothing
        mydt2.Dispose()
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' The pointer panels are placed again first, then sizing runs only when the window is not
    ''' minimized.
    ''' </summary>
    Private Sub frmItem_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        panOut1.Left = 660 'PanelOUT1指標 
        panOut1.Top = lblC07.Top - 8

        Panel1.Left = Link庫存主控台.Left 'panel1指標庫存主控台連結
        Panel1.Top = Link庫存主控台.Top - 8

        If Me.WindowState <> FormWindowState.Minimized Then
            ' The first non-minimized resize only records the size; later, a width change of more
            ' than 10 pixels from PrevResizeX triggers SubAutoFromX.
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
            Else
                If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                    Call SubAutoFromX(Me, PrevResizeX)
                End If
            End If
            ' The grid fills the form minus fixed margins, e.g. a 1000x700 form with the grid top
            ' at 300 gives a grid 975 wide and 350 high.
            DataGridView1.Width = Me.Size.Width - 25
            DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
            LinkLOST.Left = CheckC27.Left + 15
        End If
    End Sub
    ''' <summary>
    ''' At the last record a message is shown instead of moving; otherwise the binding moves, the
    ''' detail fields redisplay, and the grid row at the same index is selected.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim j As Integer
        If myRS.Count > 0 Then '有檔案才繼續
            If myRS.Position >= myRS.Count - 1 Then
                Call MsgBox_fw(MBastIn.LanguageText(CStr(1220), ""), MsgBoxStyle.OkOnly, "")
            Else
                myRS.MoveNext() '下一筆
                Call subShowData(False, "")
                j = myRS.Position
                ' Syncing uses myRS.Position as the grid row index, so both must list items in the
                ' same order; this handler and cmdLast_Click skip the sync when the index is 0.
                If j > 0 Then
                    DataGridView1.Rows(j).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(j).Cells("A01")
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' At position 0 or below the message is shown and nothing moves; otherwise the previous record
    ''' is shown and the grid row at that index is selected.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        Dim j As Integer
        If myRS.Count > 0 Then '有檔案才繼續
            If myRS.Position <= 0 Then
                Call MsgBox_fw(MBastIn.LanguageText(CStr(1221), ""), MsgBoxStyle.OkOnly, "")
            Else
                myRS.MovePrevious()
                Call subShowData(False, "")
                j = myRS.Position
                If j >= 0 Then
                    DataGridView1.Rows(j).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(j).Cells("A01")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the same message as cmdPrevious_Click when already at the first record; otherwise it
    ''' jumps to record 0 and selects grid row 0.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        Dim j As Integer
        If myRS.Count > 0 Then '有檔案才繼續
            If myRS.Position <= 0 Then
                Call MsgBox_fw(MBastIn.LanguageText(CStr(1221), ""), MsgBoxStyle.OkOnly, "")
            Else
                myRS.MoveFirst()
                Call subShowData(False, "")
                j = myRS.Position
                If j >= 0 Then
                    DataGridView1.Rows(j).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(j).Cells("A01")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the same message as cmdNext_Click when already at the last record; otherwise it jumps
    ''' to index Count - 1 and syncs the grid there.
    ''' </summary>
    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        Dim j As Integer
        If myRS.Count > 0 Then '有檔案才繼續
            If myRS.Position >= myRS.Count - 1 Then
                Call MsgBox_fw(MBastIn.LanguageText(CStr(1220), ""), MsgBoxStyle.OkOnly, "")
            Else
                myRS.MoveLast()
                Call subShowData(False, "")
                j = myRS.Position
                If j > 0 Then
                    DataGridView1.Rows(j).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(j).Cells("A01")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the form in browse state: every item editor gets LockColor and becomes read-only or
    ''' disabled, and the add and edit flows reopen fields afterward, as the frmPosCodePs branch of
    ''' frmItem_Load does.
    ''' </summary>
    Private Sub Locks()
        '00商品編號
        '01商品名稱
        '03產品編號
        '04供應商名稱
        '05主要售價
        '06次要售價
        '07庫存值為-999 or 負值是否警示
        '09廠商金額
        '10備註
        '28外幣
        '30折扣
        '31盤點量
        '34指定排序項目8
        '38產地
        '39型號
        TxtA01.BackColor = LockColor
        TxtC01.BackColor = LockColor
        TxtC03.BackColor = LockColor
        ComboC04.BackColor = LockColor
        TxtC05.BackColor = LockColor

        ComboC07.BackColor = LockColor

        ComboC48.BackColor = LockColor
        ComboC56.BackColor = LockColor
        TxtC66.BackColor = LockColor
        TxtC06.BackColor = LockColor
        TxtC07.BackColor = LockColor
        TxtC09.BackColor = LockColor
        TxtC10.BackColor = LockColor
        ComboC28.BackColor = LockColor
        ComboC29.BackColor = LockColor
        TxtC30.BackColor = LockColor
        TxtC31.BackColor = LockColor

        TxtC34.BackColor = LockColor
        txtC36.BackColor = LockColor
        txtC37.BackColor = LockColor
        txtC38.BackColor = LockColor
        txtC39.BackColor = LockColor
        TxtC47.BackColor = LockColor
        ComboC58.BackColor = LockColor
        ComboC59.BackColor = LockColor
        ComboC60.BackColor = LockColor
        TxtA01.ReadOnly = True
        TxtC01.ReadOnly = True
        TxtC03.ReadOnly = True
        ComboC04.Enabled = False

        ComboC07.Enabled = False

        ComboC48.Enabled = False
        ComboC56.Enabled = False
        ComboC59.Enabled = False

        TxtC05.ReadOnly = True
        TxtC06.ReadOnly = True
        TxtC07.ReadOnly = True
        TxtC09.ReadOnly = True
        TxtC10.ReadOnly = True
        ComboC28.Enabled = False
        ComboC29.Enabled = False
        TxtC30.ReadOnly = True
        TxtC31.ReadOnly = True

        TxtC34.ReadOnly = True
        txtC36.ReadOnly = True
        txtC37.ReadOnly = True
        txtC38.ReadOnly = True
        txtC39.ReadOnly = True
        TxtC47.ReadOnly = True

        TxtC66.ReadOnly = True
        ComboC58.Enabled = False
        ComboC60.Enabled = False

        ' The links are shown only when an item code is present; with an empty code this block
        ' leaves their visibility unchanged.
        If Not TxtA01.Text = "" Then
            Link庫存主控台.Visible = True    'P連結開啟
            LinkSTUCK.Visible = True
            If Fun_Days.PuC109 = "A" Then '一般
                CheckBoxSHO_H.Visible = True
            Else
                CheckBoxSHO_H.Visible = False
            End If
        End If


        ' CheckBoxP can show only when LinkLabC09 is visible and P_V is True, the same rule
        ' frmItem_Load applies.
        If LinkLabC09.Visible = True Then '為顯示P選項的權限
            CheckBoxP.Visible = P_V
        Else
            CheckBoxP.Visible = False
        End If
        ' Besides the editors, browse state disables CheckC27, hides LinkLOST, enables btnSup,
        ' shows LinkLabelitemid in place of Labelitemid and locks TextLocation while leaving its
        ' edit link usable.
        CheckC27.Enabled = False
        LinkLOST.Visible = False
        btnSup.Enabled = True
        LinkLabelitemid.Visible = True
        Labelitemid.Visible = False
        TextLocation.ReadOnly = True : TextLocation.BackColor = LockColor
        LinkLabLocationEdit.Enabled = True
        Call Fun_App.Label_imp(Me, "Labelitemid,Label4", False)
    End Sub

End Class
