' Runs the customer maintenance form: on load it reads the user's rights, fills the customer
' table, builds the option lists, locks the editing fields and then may open add or edit mode
' depending on which form owns it. The binding source myRS sits over the table mydt and is shared
' by the grid click and the four navigation buttons, each of which moves it and then calls
' subShowData(False) to refresh the fields. The flag myDataFlag must be 0 for grid clicks to move
' the record, and Load sets it to 0 before it opens any mode. Locks sets the read-only look of
' every editing field, and Resize keeps all seven grids sized to the window.
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data


Partial Public Class frmCusomer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does all setup in a fixed order: layout, rights, data, option lists, grid and lock state,
    ''' and only then the owner-specific action, so that add or edit mode starts on fully built
    ''' controls. Any failure inside the Try shows a message and closes the form.
    ''' </summary>
    Private Sub frmSalon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the two floating panels relative to other controls, and Panel1 160 pixels below
        ' panOut2, so they follow the current layout.
        panOut1.Left = 544
        panOut1.Top = TxtC22.Top - 8

        panOut2.Left = Button5.Left - 145
        panOut2.Top = Button5.Top + 32

        Panel1.Left = panOut2.Left
        Panel1.Top = panOut2.Top + 160
        Dim mydt_time As New DataTable
        Me.Text = IIf(Fun_Days.titletype = True, "[" & Me.Name & "]", "") & Me.Text

        ToolImage.ToolTipText = fw("系統會自動2小時同步一次所有電腦的圖片，原則上可以不用按我。") + vbCrLf2 + fw("或是按我馬上同步所有圖片。")
        Fun_Days.sub_FormLoadMose(True)
        myDataFlag = 0
        ' Empties the shared table before Fill, so rows from an earlier load are not mixed in.
        mydt.Clear()
        RadioButton1.Checked = True
        Me.Icon = MBastIn.AppFromIcon
        Me.Text = IIf(Fun_Days.titletype = True, "[" & Me.Name & "]", "") & fw("顧客管理")
        SetFontSize(Me)
        If PubleTest = True Then
            Me.WindowState = FormWindowState.Maximized
        End If
        Try

            Dim FromMyFromID As String = myFromID
            '權限
            Dim FormToolStripPrint As ToolStripButton = Nothing
            Dim formToolStripPrint_li As ToolStripButton = Nothing
            Dim FormToolStripOver As ToolStripButton = Nothing
            Dim FormToolStripPrintLabel As ToolStripButton = Nothing
            Dim bolAbnow As Boolean = True

            ' The four rights flags read just after this call decide which buttons stay enabled.
            Call EZ_POWER(FromMyFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, FormToolStripPrint,
             formToolStripPrint_li, FormToolStripOver, FormToolStripPrintLabel, bolAbnow)

            '******權限設定 
            If pub_add1 = False Then
                cmdAdd.Enabled = False
                cmdInput.Enabled = False
            End If
            If pub_edit1 = False Then
                cmdEdit.Enabled = False
            End If
            If pub_del1 = False Then
                cmdDelete.Enabled = False
                cmdDelAll.Enabled = False
            End If
            If pub_qry1 = False Then
                cmdOutput.Enabled = False
            End If
            DataGridView2.RowTemplate.Height = 50
            '******權限設定
            If PubItemImageShow = True Then
                DataGridView7.RowTemplate.Height = PuImageHight
            End If
            ' With no query given, the default "where 1=0" returns no rows but still gives the
            ' table's columns, so the grid binds with an empty customer list.
            If mycnStr.Trim = "" Then
                mycnStr = " Select A01 from TBA037 where 1=0 "
            End If
            '不是""代表有顯示其他訊息
            If mygHelpShowA01.Trim <> "" Then
                mycnStr = " Select A01 from TBA037 "
                mycnStr += String.Format(" where A01={0}", SqlInsert(mygHelpShowA01, False))
            End If

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd ' 將Command 指派給SQLDataAdapter 
            AdoConn1.objAdapt.Fill(mydt)
            ' Makes A01 the table's unique key; if the result held duplicate A01 values this line
            ' would throw, and the Catch would close the form.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}
            myRS.DataSource = mydt
            Me.myRS.ResetBindings(False)
            ' In help mode an empty result means the code was not found, so the form later opens
            ' straight into add mode.
            If bolGhelp = True Then
                If mydt.Rows.Count = 0 Then
                    bolOpenAdd = True
                Else
                    bolOpenAdd = False
                End If
            End If
            '選項參數設定
            Dim Optval(), OpTtel() As String
            '//使用者設定，
            '性別
            ReDim Optval(1)
            ReDim OpTtel(1)
            Optval(0) = "M"
            OpTtel(0) = "男"
            Optval(1) = "F"
            OpTtel(1) = "女"
            Call ComboListsNotDB(ComboC06, Optval, OpTtel)
            '無效
            ReDim Optval(1)
            ReDim OpTtel(1)
            Optval(0) = ""
            OpTtel(0) = "正常"
            Optval(1) = "Y"
            OpTtel(1) = "作廢"
            Call ComboListsNotDB(ComboC32, Optval, OpTtel)
            '計算正常方式
            ReDim Optval(1)
            ReDim OpTtel(1)
            Optval(0) = "B"
            OpTtel(0) = "正常計算"
            Optval(1) = "A"
            OpTtel(1) = "不計算"
            Call ComboListsNotDB(ComboC61, Optval, OpTtel)
            '出單機
            ReDim Optval(8)
            ReDim OpTtel(8)
            '/顯示的方式
            If PuC13 = "A" Then
                Optval(0) = ""
                OpTtel(0) = "系統預設"
                Optval(1) = "A"
                OpTtel(1) = "A4服務業"
                Optval(2) = "B"
                OpTtel(2) = "熱感式 7.8 cm"
                Optval(3) = "C"
                OpTtel(3) = "熱感式 5.8 cm"
                Optval(4) = "D"
                OpTtel(4) = "A4點陣 整張"
                Optval(5) = "E"
                OpTtel(5) = "A4點陣 自訂高度/中一刀"
                Optval(6) = "F"
                OpTtel(6) = "列印至Excel A4"
                Optval(7) = "Z"
                OpTtel(7) = "自訂Excel套印"
                Optval(8) = "X"
                OpTtel(8) = "A6出單機標籤貼紙"

            Else
                ReDim Optval(7)
                ReDim OpTtel(7)

                Optval(0) = ""
                OpTtel(0) = "系統預設"
                Optval(1) = "B"
                OpTtel(1) = "熱感式 7.8 cm"
                Optval(2) = "C"
                OpTtel(2) = "熱感式 5.8 cm"
                Optval(3) = "D"
                OpTtel(3) = "A4點陣 整張"
                Optval(4) = "E"
                OpTtel(4) = "A4點陣 自訂高度/中一刀"
                Optval(5) = "F"
                OpTtel(5) = "列印至Excel A4"
                Optval(6) = "Z"
                OpTtel(6) = "自訂Excel套印"
                Optval(7) = "X"
                OpTtel(7) = "A6出單機標籤貼紙"

            End If


            Call ComboListsNotDB(ComboC63, Optval, OpTtel)

            ReDim Optval(4)
            ReDim OpTtel(4)

            Optval(0) = ""
            OpTtel(0) = "系統預設"
            Optval(1) = "A"
            OpTtel(1) = "全顯示"
            Optval(2) = "B"
            OpTtel(2) = "僅總價"
            Optval(3) = "C"
            OpTtel(3) = "不顯示"
            Optval(4) = "D"
            OpTtel(4) = "不顯示稅額"

            Call ComboListsNotDB(ComboC64, Optval, OpTtel)
            Dim muDays_txt As String = ""
            ' The first reminder entry, stored as "0", shows the system default: "不提醒" when PuC746
            ' is "0", else the number plus "日", so "30" shows "30日". A value CInt cannot convert
            ' throws and closes the form.
            If PuC746 = "0" Then
                muDays_txt = "不提醒"
            Else
                Dim number As Integer = CInt(PuC746)
                Dim numberString As String = number.ToString()

                muDays_txt = numberString & "日"

            End If
            ReDim Optval(11)
            ReDim OpTtel(11)
            Optval(0) = "0"
            OpTtel(0) = muDays_txt
            Optval(1) = "5"
            OpTtel(1) = "5日"
            Optval(2) = "10"
            OpTtel(2) = "10日"
            Optval(3) = "15"
            OpTtel(3) = "15日"
            Optval(4) = "20"
            OpTtel(4) = "20日"
            Optval(5) = "30"
            OpTtel(5) = "30日"
            Optval(6) = "45"
            OpTtel(6) = "45日"
            Optval(7) = "60"
            OpTtel(7) = "60日"
            Optval(8) = "75"
            OpTtel(8) = "75日"
            Optval(9) = "90"
            OpTtel(9) = "90日"
            Optval(G7來源) = "180"
            OpTtel(G7來源) = "180日"
            Optval(G7序號) = "356"
            OpTtel(G7序號) = "356日"

            Call ComboListsNotDB(ComboC50, Optval, OpTtel)


            '庫別
            Call ComboLists(ComboC24, funEmpSql_1("", PuWarehouse, True, "", 1), "TextClear", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Call ComboLists(ComboC42, " select a.a01 as cNo, a.c01 as cText from tba011PrTy a where a.C01<>'' order by a.a01 ", "TextClear", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Three codes are excluded from this list by the where clause.
            Call ComboLists(ComboC57, " select a.A01 as cNo, a.C01 as cText from TBB009AC a where a.A01<>'00000' and a.A01<>'00004' and a.A01<>'ZXY00' order by a.A01 ", "系統預設", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Each entry shows the parent name from TBA103 and the child name from TBA104 joined
            ' by "-", and keeps only rows whose C06 and C10 are blank.
            Call ComboLists(ComboC65, "  Select a.A02 as cNo,rtrim(b.C01)+'-'+a.C01 as cText   from (TBA104 a   inner join TBA103 b on a.A01=b.A01)  where a.C06='' and b.C10=''   order by a.A01,a.A02  ", "TextClear", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ReDim Optval(2)
            ReDim OpTtel(2)
            Optval(0) = ""
            OpTtel(0) = "不區分"
            Optval(1) = "N"
            OpTtel(1) = "未追蹤"
            Optval(2) = "Y"
            OpTtel(2) = "已追蹤"

            Call ComboListsNotDB(ComboTrack, Optval, OpTtel)
            ' The tracking filter opens set to "N", the untracked state.
            ComboTrack.SelectedValue = "N"
            '入口畫面


            Dim gr As Graphics = Me.CreateGraphics
            ' Widens the dropdown of ComboC57 using the form's Graphics to measure its entries.
            Call fun_comboAutoWith(gr, ComboC57)
            '先show list 再將非空白秀給顯示
            DataGridView1.Visible = True
            DataGridView2.Visible = False
            DataGridView3.Visible = False
            DataGridView4.Visible = False
            DataGridView5.Visible = False
            DataGridView6.Visible = False
            Call subShowData(True)
            ' Every editing field starts locked; add or edit mode, if opened below, unlocks them
            ' again.
            Call Locks()
            ' The date filter defaults to a range from three months before the system date up to
            ' the system date.
            TxtDay1.Text = FormatDay(DateAdd(DateInterval.Month, -3, Cdays()), "yyyy/MM/dd")
            TxtDay2.Text = Cdays()
            TxtDay1.BackColor = Fun_Days.SelectColor
            TxtDay2.BackColor = Fun_Days.SelectColor
            txtKW.BackColor = Fun_Days.UnLockColor
            ComboTrack.BackColor = Fun_Days.UnLockColor

            Call SetButtons2(True, True, False, False)
            Call CHVIS()

            ' Resets the mode flag so that grid clicks move the record until add or edit mode
            ' changes it.
            myDataFlag = 0


            ' With no owner, add mode opens only when help mode found no customer; with an owner,
            ' the owner's form name decides the action.
            If Owner Is Nothing Then
                If bolOpenAdd Then
                    Call cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                End If
            Else
                ' Both the questionnaire and card quantity forms always open this form in add
                ' mode.
                If Owner.Name = "frmCusomerQuest" Then
                    Call cmdAdd_Click(cmdAdd, System.EventArgs.Empty)
                ElseIf Owner.Name = "frmCardQtyEdit1" Then
                    Call cmdAdd_Click(cmdAdd, System.EventArgs.Empty)

                ElseIf Owner.Name = "frmDailySale" Then
                    Dim frmow As frmDailySale = Owner
                    If frmow.open_cus = True Then
                        LabelMSG2.Visible = True
                        LabelMSG2.Refresh()
                        TimerMSG2.Enabled = True
                        Call cmdEdit_Click(cmdEdit, System.EventArgs.Empty)
                    End If
                ElseIf Owner.Name = "frmDailySalePOSEZ" Then
                    Dim frmow As frmDailySalePOSEZ = Owner
                    If frmow.leopen_cus = True Then
                        LabelMSG2.Visible = True
                        LabelMSG2.Refresh()
                        TimerMSG2.Enabled = True
                        Call cmdEdit_Click(cmdEdit, System.EventArgs.Empty)
                    End If

                ElseIf Owner.Name = "frmReturnSale" Then
                    Dim frmow As frmReturnSale = Owner
                    If frmow.open_cus = True Then
                        LabelMSG2.Visible = True
                        LabelMSG2.Refresh()
                        TimerMSG2.Enabled = True
                        Call cmdEdit_Click(cmdEdit, System.EventArgs.Empty)
                    End If
                ElseIf Owner.Name = "frmCustMain" Then
                    ' For a tracking request the list switches to the tracking view, moves the
                    ' start date far back so older records are included, and runs the query at
                    ' once.
                    If mygHelpShowType.ToLower() = "track".ToLower() Then
                        RadioButton7.Checked = True
                        TxtDay1.Text = "2000/01/01"
                        btnQry_Click(btnQry, System.EventArgs.Empty)
                        LabelMSG4.Visible = False
                    Else
                        RadioButton1.Checked = True
                    End If
                End If

            End If
            ' The first radio button takes a caller-supplied caption when sale_text is not empty.
            If sale_text = "" Then
                RadioButton1.Text = fw("顧客資料")
            Else
                RadioButton1.Text = fw(sale_text)
            End If

            LabelADDNEW.Visible = False
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            ' Runs on both success and failure, pairing the call with True at the start of Load.
            Call sub_FormLoadMose(False)
            mydt_time.Dispose()
        End Try
        ' Turns input-method entry off for the listed code and number fields, and sets all other
        ' text boxes to OnHalf.
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtA01,txtC01,txtC04,txtC07,txtC08,txtC09,txtC14,txtC19,txtC22,txtC31,txtC36,txtC37", ImeMode.Disable)
        labC59.Visible = False
        TxtC59.Visible = False
        ' The C59 field shows only when PuC237 is "B" and PuC111 is "F", "E" or "H"; in every
        ' other case it stays hidden.
        If PuC237 = "B" Then
            Select Case PuC111
                Case "F", "E", "H"
                    labC59.Visible = True
                    TxtC59.Visible = True
            End Select

        End If
        ' The C42 combo, its label and link show only when PuC52 is "B" or "C".
        Select Case PuC52


            Case "B", "C"
                Label25.Visible = True
                ComboC42.Visible = True
                LKC42.Visible = True
            Case Else
                Label25.Visible = False
                ComboC42.Visible = False
                LKC42.Visible = False

        End Select
        ' When PuC161 is "A", the C01 field is hidden if it holds the same text as the customer
        ' code, since it would repeat it.
        If PuC161 = "A" Then
            If TxtA01.Text.Trim = TxtC01.Text.Trim Then
                lKC705c3.Visible = False
                TxtC01.Visible = False
            Else
                lKC705c3.Visible = True
                TxtC01.Visible = True
            End If
        End If
        ' On an Access database that has data but loaded no rows here, a timed notice is shown and
        ' the title tells the user to load customers with the query button.
        If myRS.Count = 0 And Pub_access_havedata = True And PubDBType = "ACCESS" Then
            If myDataFlag = 0 Then
                Labelmsg3.Visible = True
                Labelmsg3.Refresh()
                TimerMSG3.Enabled = True
                Me.Text = Me.Text + fw("請使用【查詢】代入顧客")

            End If
        End If

        ' The C61 calculation combo and its label show only when PuC19 is "A".
        If PuC19 = "A" Then
            lblC61.Visible = True
            ComboC61.Visible = True
        Else
            lblC61.Visible = False
            ComboC61.Visible = False
        End If
        ' Lets images be dropped onto the picture box.
        PictureBox1.AllowDrop = True
        Button3.Text = fw("生日賀卡") + strNewLine + fw("自動發送")
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the main form's reference only when myShowFlag is 0, then frees the table and the
    ''' form; any error during cleanup is ignored.
    ''' </summary>
    Private Sub frmSalon_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If myShowFlag = 0 Then
                frmMain.objCusomer = Nothing
            End If

            mydt.Dispose()
            Me.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The first resize records the form size as the baseline; later resizes act only when the
    ''' width changes by more than 10 pixels, comparing against that baseline. A minimized window is
    ''' skipped, since its size is not usable for layout.
    ''' </summary>
    Private Sub frmSalon_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
                ' The main grid fills the width less 30; the other grids take its width and are 30
                ' pixels shorter. For a form 1000 wide the grid becomes 970.
                DataGridView1.Width = Me.Size.Width - 30
                DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
                DataGridView2.Width = DataGridView1.Width
                DataGridView2.Height = DataGridView1.Height - 30
                DataGridView3.Width = DataGridView1.Width
                DataGridView3.Height = DataGridView1.Height - 30
                DataGridView4.Width = DataGridView1.Width
                DataGridView4.Height = DataGridView1.Height - 30
                DataGridView5.Width = DataGridView1.Width
                DataGridView5.Height = DataGridView1.Height - 30
                DataGridView6.Width = DataGridView1.Width
                DataGridView6.Height = DataGridView1.Height - 30
                DataGridView7.Width = DataGridView1.Width
                DataGridView7.Height = DataGridView1.Height - 30
                ' The message label and date panel sit just under the bottom edge of
                ' DataGridView4.
                lblMsg.Top = DataGridView4.Top + DataGridView4.Height
                panDate.Top = DataGridView4.Top + DataGridView4.Height
            Else
                If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                    ' Scales the form's controls by the width change before the grids are sized
                    ' again, so the grid sizes set after it are not overwritten by the scaling.
                    SubAutoFromX(Me, PrevResizeX)

                    DataGridView1.Width = Me.Size.Width - 30
                    DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
                    DataGridView2.Width = DataGridView1.Width
                    DataGridView2.Height = DataGridView1.Height - 30
                    DataGridView3.Width = DataGridView1.Width
                    DataGridView3.Height = DataGridView1.Height - 30
                    DataGridView4.Width = DataGridView1.Width
                    DataGridView4.Height = DataGridView1.Height - 30
                    DataGridView5.Width = DataGridView1.Width
                    DataGridView5.Height = DataGridView1.Height - 30
                    DataGridView6.Width = DataGridView1.Width
                    DataGridView6.Height = DataGridView1.Height - 30
                    DataGridView7.Width = DataGridView1.Width
                    DataGridView7.Height = DataGridView1.Height - 30
                    lblMsg.Top = DataGridView4.Top + DataGridView4.Height
                    panDate.Top = DataGridView4.Top + DataGridView4.Height
                End If
            End If
            ' The output panel is placed again after every resize, since TxtC22 may have moved.
            panOut1.Left = 544
            panOut1.Top = TxtC22.Top - 8
        End If
    End Sub
    ''' <summary>
    ''' Moves to the clicked customer only when myDataFlag is 0, so a click during add or edit does
    ''' not change the record. The first cell of the clicked row is taken as the customer code and
    ''' looked up in the A01 column of myRS.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 Then
            If DataGridView1.RowCount > 0 Then
                If e.RowIndex >= 0 Then
                    Dim myid As String = ""
                    myid = DataGridView1.Rows(e.RowIndex).Cells(0).Value
                    myRS.Position = myRS.Find("A01", myid)
                    Call subShowData(False)
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Each navigation button moves only when a step is possible; at the end it shows message
    ''' "1220", and at the start message "1221". For example, with 5 rows at position 4, Next shows
    ''' "1220" and stays put.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveNext()
                Call subShowData(False)
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MovePrevious()
                Call subShowData(False)
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If

        End If
    End Sub
    ''' <summary>
    ''' First reuses the "1221" message when the record is already the first one.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MoveFirst()
                Call subShowData(False)
            Else
                MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Last reuses the "1220" message when the record is already the last one.
    ''' </summary>
    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveLast()
                Call subShowData(False)
            Else
                MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts every editing field in browse state: lock colour, out of the tab order, and read-only
    ''' or disabled. Code that unlocks the fields must touch the same controls for the form to be
    ''' fully editable again.
    ''' </summary>
    Private Sub Locks()
        TxtA01.BackColor = Fun_Days.LockColor
        TxtC01.BackColor = Fun_Days.LockColor
        TxtC02.BackColor = Fun_Days.LockColor
        TxtC03.BackColor = Fun_Days.LockColor
        TxtC04.BackColor = Fun_Days.LockColor
        TxtYear.BackColor = Fun_Days.LockColor
        ComboC06.BackColor = Fun_Days.LockColor
        ComboC61.BackColor = Fun_Days.LockColor
        ComboC50.BackColor = Fun_Days.LockColor
        ComboC57.BackColor = Fun_Days.LockColor
        ComboC65.BackColor = Fun_Days.LockColor
        TxtC07.BackColor = Fun_Days.LockColor
        TxtC08.BackColor = Fun_Days.LockColor
        TxtC09.BackColor = Fun_Days.LockColor
        TxtC14.BackColor = Fun_Days.LockColor
        TxtC15.BackColor = Fun_Days.LockColor
        TxtC17.BackColor = Fun_Days.LockColor
        TxtC19.BackColor = Fun_Days.LockColor
        TxtC20.BackColor = Fun_Days.LockColor
        TxtC40.BackColor = Fun_Days.LockColor
        TxtC41.BackColor = Fun_Days.LockColor
        txtC43.BackColor = Fun_Days.LockColor
        txtC44.BackColor = Fun_Days.LockColor
        txtC46.BackColor = Fun_Days.LockColor
        txtC47.BackColor = Fun_Days.LockColor
        TxtC22.BackColor = Fun_Days.LockColor
        TxtC23.BackColor = Fun_Days.LockColor
        ComboC24.BackColor = Fun_Days.LockColor
        ComboC32.BackColor = Fun_Days.LockColor
        ComboC42.BackColor = Fun_Days.LockColor
        TxtC26.BackColor = Fun_Days.LockColor
        TxtC27.BackColor = Fun_Days.LockColor
        TxtC31.BackColor = Fun_Days.LockColor
        TxtC33.BackColor = Fun_Days.LockColor
        TxtC35.BackColor = Fun_Days.LockColor
        TxtC36.BackColor = Fun_Days.LockColor
        TxtC37.BackColor = Fun_Days.LockColor
        TxtC38.BackColor = Fun_Days.LockColor
        TxtC39.BackColor = Fun_Days.LockColor
        txtC52.BackColor = Fun_Days.LockColor
        txtC53.BackColor = Fun_Days.LockColor
        TxtC54.BackColor = Fun_Days.LockColor
        txtC55.BackColor = Fun_Days.LockColor
        TxtC59.BackColor = Fun_Days.LockColor

        TxtA01.TabStop = False
        TxtC01.TabStop = False
        TxtC02.TabStop = False
        TxtC03.TabStop = False
        TxtC04.TabStop = False
        TxtYear.TabStop = False
        ComboC06.TabStop = False
        ComboC61.TabStop = False

        ComboC57.TabStop = False
        ComboC50.TabStop = False
        TxtC07.TabStop = False
        TxtC08.TabStop = False
        TxtC09.TabStop = False
        TxtC14.TabStop = False
        TxtC15.TabStop = False
        TxtC17.TabStop = False

        TxtC19.TabStop = False
        TxtC20.TabStop = False


        TxtC40.TabStop = False
        txtC43.TabStop = False
        txtC44.TabStop = False
        txtC46.TabStop = False
        txtC47.TabStop = False
        TxtC41.TabStop = False


        TxtC22.TabStop = False
        TxtC23.TabStop = False
        ComboC24.TabStop = False

        ComboC42.TabStop = False

        ComboC32.TabStop = False
        TxtC26.TabStop = False
        TxtC27.TabStop = False


        TxtC31.TabStop = False
        TxtC33.TabStop = False
        TxtC35.TabStop = False
        TxtC36.TabStop = False
        TxtC37.TabStop = False
        TxtC38.TabStop = False
        TxtC39.TabStop = False

        txtC52.TabStop = False
        txtC53.TabStop = False


        TxtC54.TabStop = False
        txtC55.TabStop = False

        TxtA01.ReadOnly = True
        TxtC01.ReadOnly = True
        TxtC02.ReadOnly = True
        TxtC03.ReadOnly = True
        TxtC04.ReadOnly = True
        TxtYear.ReadOnly = True
        ComboC06.Enabled = False
        ComboC61.Enabled = False
        ComboC57.Enabled = False
        ComboC50.Enabled = False

        TxtC07.ReadOnly = True
        TxtC08.ReadOnly = True
        TxtC09.ReadOnly = True
        TxtC14.ReadOnly = True
        TxtC15.ReadOnly = True
        TxtC17.ReadOnly = True
        TxtC20.ReadOnly = True


        TxtC40.ReadOnly = True
        txtC43.ReadOnly = True
        txtC44.ReadOnly = True
        txtC46.ReadOnly = True
        txtC47.ReadOnly = True
        TxtC41.ReadOnly = True


        TxtC22.ReadOnly = True
        TxtC23.ReadOnly = True
        ComboC24.Enabled = False

        ComboC42.Enabled = False
        ComboC32.Enabled = False
        ComboC65.Enabled = False
        TxtC26.ReadOnly = True
        TxtC27.ReadOnly = True


        TxtC31.ReadOnly = True
        TxtC33.ReadOnly = True
        TxtC35.ReadOnly = True
        TxtC36.ReadOnly = True
        TxtC37.ReadOnly = True
        TxtC38.ReadOnly = True
        TxtC39.ReadOnly = True

        txtC52.ReadOnly = True
        txtC53.ReadOnly = True


        TxtC54.ReadOnly = True
        txtC55.ReadOnly = True
        TxtC59.ReadOnly = True

        ' The three link labels are disabled while the fields are locked.
        lKC705C1.Enabled = False
        lKC705C2.Enabled = False
        lKC705c3.Enabled = False
        ' PuC140 "A" hides the C01 field and its two links. The PuC161 check that follows runs
        ' after it and so can show the field again when its text differs from the customer code.
        If PuC140 = "A" Then
            lKC705c3.Visible = False
            TxtC01.Visible = False
            LinkC01L.Visible = False
        Else
            lKC705c3.Visible = True
            TxtC01.Visible = True
            LinkC01L.Visible = True
        End If
        If PuC161 = "A" Then
            If TxtA01.Text.Trim = TxtC01.Text.Trim Then
                lKC705c3.Visible = False
                TxtC01.Visible = False
            Else
                lKC705c3.Visible = True
                TxtC01.Visible = True
            End If
        End If


        ' In browse state the customer code link is shown in place of the plain label, and
        ' Label_imp hides LabelCUSID and Label2.
        LinkLabelCusid.Visible = True
        LabelCUSID.Visible = False
        Label_imp(Me, "LabelCUSID,Label2", False)

    End Sub


End Class
