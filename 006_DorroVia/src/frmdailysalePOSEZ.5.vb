' Sets up the layout, entry modes and receipt printing of a point-of-sale form, driven by settings
' flags (the PuC… values, Pos_mode and puStoreSaleType). CHVIS shows, hides and moves controls,
' often by copying the Location of a placeholder label. Set_first and ButtonCKPS_Click then choose
' product or service entry and move focus to TxtIn. The preview button gets a sale number from
' salein_T and passes it to subPrnList, which prints the main slip plus optional separate slips.
' Each preview print raises per-row counters in TBB010T and TBB011T, and the next preview reads
' those counters to offer a 加點 / 全部 choice.
Imports PrintTools

Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resets the entry mode after an item is handled. re_pay_func lets callers skip only_payone
    ''' when they only need the radio buttons and grid colours reset.
    ''' </summary>
    Public Sub Set_first(Optional ByVal re_pay_func As Boolean = True)
        Dim str_first As String

        ' Service-type stores default to service entry (RbS). Other stores default to product-code
        ' entry, with rbPCode highlighted and TxtIn cleared and focused for scanning.
        If Fun_Days.puStoreSaleType = "A" Then
            str_first = ""
            str_first = first_ck()
            ' first_ck's answer only decides the default when it is "A" or blank. Any other value
            ' leaves RbS as it was, but the other entry-mode buttons are still cleared.
            If str_first = "A" Or str_first = "" Then
                RbS.Checked = True
            End If
            rbPCode.Checked = False
            rbPID.Checked = False
            rbSID.Checked = False
            rbOff.Checked = False
            rbSend.Checked = False
        Else
            str_first = ""
            str_first = first_ck()
            ' Both branches select rbPCode and focus TxtIn. They differ only in whether RbP is set
            ' on or RbS is set off.
            If str_first = "B" Or str_first = "" Then
                Me.RbP.Checked = True
                rbPCode.Checked = True
                rbPCode.FlatStyle = FlatStyle.Standard
                rbPCode.ForeColor = Color.DarkRed
                TxtIn.Text = ""
                TxtIn.Focus()
            Else
                RbS.Checked = False
                rbPCode.Checked = True
                rbPCode.FlatStyle = FlatStyle.Standard
                rbPCode.ForeColor = Color.DarkRed
                TxtIn.Text = ""
                TxtIn.Focus()

            End If

        End If
        If re_pay_func = True Then
            only_payone()
        End If
        ' Runs on every call, whatever re_pay_func is, so the grid colouring always matches the
        ' newly chosen mode.
        service_use_ch_color(DataGridView1, DataGridView2, True)

    End Sub


    Private Sub btSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSN.Click
        ' The second LCD line is built from TxtC45 right after the numeric prompt, so it shows
        ' whatever that text box holds once callNumeric returns.
        callNumeric("btSN", "請輸入統一編號", True, "", False)
        lcd1 = fw("統一編號: ")
        lcd2 = Space(10) & TxtC45.Text
        show_lcd()
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' myDataFlag = 0 makes clicks on the grid do nothing.
        If myDataFlag <> 0 Then
            With DataGridView1
                ' RowIndex is -1 for header clicks, so this skips them. The next lines read mydt2
                ' by the same index, which assumes each grid row matches the mydt2 row at that
                ' position.
                If .RowCount > 0 AndAlso e.RowIndex >= 0 Then
                    Dim mycol As Integer
                    mycol = e.ColumnIndex
                    ' Rows with a blank C01 leave lblItem unchanged. set_first2 still runs for
                    ' them.
                    If mydt2.Rows(e.RowIndex)("C01").ToString.Trim <> "" Then
                        lblItem.Text = mydt2.Rows(e.RowIndex)(13).ToString.Trim
                    End If
                    set_first2()
                End If
            End With
        End If
    End Sub


    Private Sub ButtonCKPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCKPS.Click
        '服務/商品切換

        If ButtonCKPS.Enabled = True Then
            ' Flips between product (RbP) and service (RbS). The button caption and Tag then name
            ' the mode the next press switches to: selecting RbS labels the button 商品.
            If RbP.Checked = True Then
                RbP.Checked = False
                RbS.Checked = True
                ButtonCKPS.Text = fw("切換") & vbCrLf & fw("商品")
                ButtonCKPS.Tag = fw("商品")
            Else
                RbP.Checked = True
                RbS.Checked = False
                ButtonCKPS.Text = fw("切換") & vbCrLf & fw("服務")
                ButtonCKPS.Tag = fw("服務")
            End If

            ' The current item is cleared on every switch so no half-entered item carries over
            ' into the other mode.
            cls_item()
            If puStoreSaleType <> "A" Then
                rbPCode.Checked = True
                rbPCode.FlatStyle = FlatStyle.Standard
                rbPCode.ForeColor = Color.DarkRed
                TxtIn.Text = ""
                TxtIn.Focus()
            End If

        End If
    End Sub

#Region ""
    Private Sub 設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定ToolStripMenuItem.Click
        Dim FX As New FrmOptionPos
        FX.Owner = Me
        ' gHelp is read right after the options form is constructed. When it is True the whole
        ' layout is rebuilt and the payment buttons are refreshed.
        If FX.gHelp = True Then
            CHVIS()
            only_payone()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the form layout from the current settings. It can be called again after the options
    ''' change, so each control's state is set in both branches instead of relying on the designer
    ''' defaults.
    ''' </summary>
    Private Sub CHVIS()
        Dim ctl As Control
        ' Only direct children of the form are scanned (Me.Controls). Buttons inside panels keep
        ' their captions.
        For Each ctl In Me.Controls
            If (TypeOf ctl Is Button Or TypeOf ctl Is RadioButton) Then
                ' Four-character captions are split onto two lines, two characters each. For
                ' example 會員卡號 becomes 會員, newline, 卡號. The invoice-checkout button is excluded by
                ' its Tag.
                If ctl.Text.Length = 4 And ctl.Tag <> "發票結帳" Then
                    ctl.Text = Microsoft.VisualBasic.Left(ctl.Text, 2) & strNewLine & Microsoft.VisualBasic.Right(ctl.Text, 2)
                End If
            End If
        Next


        '銷售收入
        If puStoreSaleType = "A" Then
            title1 = fw("營業收入")
            RbS.Checked = True
        Else
            If PuC26 = "A" Then
                title1 = fw("銷售出貨")
            Else
                title1 = fw("銷售交易")
            End If
            RbP.Checked = True
        End If

        LabelPAY1.Text = ""
        LabelPAY1.Visible = True
        LabelC13.Visible = False
        TxtC13.Visible = False
        LabelC37.Visible = True
        TxtC37.Visible = True
        rbAR.Visible = True
        rbPay.Visible = True

        'set to default
        If PuC22 = "A" Then
            ' When PuC22 = "A", the C25/C26 and store controls follow PuC140_BOOL and the
            ' C14/rbTpay/rbTID group follows PuC141_BOOL. rbAR then takes Label006's slot, or
            ' Label009's slot when the whole group is hidden.
            LabelC25.Visible = PuC140_BOOL
            LabelC26.Visible = PuC140_BOOL
            TxtC25.Visible = PuC140_BOOL
            TxtC26.Visible = PuC140_BOOL

            rbStore.Visible = PuC140_BOOL
            rbStoreAdd.Visible = PuC140_BOOL

            LabelC14.Visible = PuC141_BOOL
            TxtC14.Visible = PuC141_BOOL

            rbTpay.Visible = PuC141_BOOL
            rbTID.Visible = PuC141_BOOL
            rbAR.Location = Label006.Location

        Else
            LabelC14.Visible = False
            LabelC25.Visible = False
            LabelC26.Visible = False
            TxtC14.Visible = False
            TxtC25.Visible = False
            TxtC26.Visible = False

            rbStore.Visible = False
            rbStoreAdd.Visible = False

            rbTpay.Visible = False
            rbTID.Visible = False
            rbAR.Location = Label009.Location

        End If


        If PuC786 = "A" Then
            LinkLabC70.Visible = True
            txtC70.Visible = True
        Else
            LinkLabC70.Visible = False
            txtC70.Visible = False
        End If

        '服務開關
        If PuC110 = "A" Then
            rbSID.Visible = False
            ButtonCKPS.Visible = False
            ButtonCKPS.Enabled = False
            DataGridView1.Visible = False
            LabelC11.Visible = False
            TxtC11.Visible = False
        Else
            rbSID.Visible = True     '顯示服務
            ButtonCKPS.Visible = True
            ButtonCKPS.Enabled = True
            DataGridView1.Visible = True
            LabelC11.Visible = True
            TxtC11.Visible = True
            ' The entry mode that matches the store type goes to Label001's position. Service
            ' stores put rbSID there, others put rbPCode, and the two swap places.
            If puStoreSaleType = "A" Then
                rbSID.Location = Label001.Location
                rbPCode.Location = Label003.Location
            Else
                rbSID.Location = Label003.Location
                rbPCode.Location = Label001.Location
            End If
        End If

        '保留
        If PuC121 = "A" Then
            保留ToolStripMenuItem.Visible = False
            ' With PuC121 = "A", the four pay buttons get their placeholder positions. They are
            ' hidden only in Pos_mode "B" when PuC124 is neither "A" nor "C".
            If PuC124 = "A" Or PuC124 = "C" Then
                btnPay.Location = Label016.Location
                btnPay.Visible = True
                Btnpay2.Location = Label017.Location
                Btnpay2_2.Location = Label6.Location
                Btnpay2_3.Location = Label8.Location
                Btnpay2.Visible = True
                Btnpay2_2.Visible = True
                Btnpay2_3.Visible = True
            Else
                If Pos_mode = "B" Then
                    btnPay.Visible = False
                    Btnpay2.Visible = False
                    Btnpay2_2.Visible = False
                    Btnpay2_3.Visible = False
                Else
                    btnPay.Location = Label016.Location
                    btnPay.Visible = True
                    Btnpay2.Location = Label017.Location
                    Btnpay2_2.Location = Label6.Location
                    Btnpay2_3.Location = Label8.Location
                    Btnpay2.Visible = True
                    Btnpay2_2.Visible = True
                    Btnpay2_3.Visible = True
                End If
            End If
            btnChange.Visible = True
        Else
            btnChange.Visible = True
            保留ToolStripMenuItem.Visible = True
        End If
        '賣場模式
        If Pos_mode = "A" Then
            LinkLabel2.Visible = False
            CheckBoxS2.Visible = False
            ButtonRT.Visible = False
            ButtonRT2.Visible = True
            ButtonRT2.Text = fw("關閉")
            LabelTBnameALL.Visible = False
        Else
            If PuC126 = "B" Then
                CheckBoxS2.Visible = False
            Else
                CheckBoxS2.Visible = True
            End If
            ButtonRT.Visible = True
            ButtonRT2.Visible = True
            ButtonRT2.Text = fw("上頁")
            LabelTBnameALL.Visible = True
        End If


        ' ButtonCKPS sits at Label019 with the preview Button1 shown only in Pos_mode "C". Every
        ' other mode moves it to Label018 and hides Button1.
        ButtonCKPS.Location = Label019.Location
        Button1.Visible = True
        If Pos_mode <> "C" Then
            ButtonCKPS.Location = Label018.Location
            Button1.Visible = False
        End If

        ' In mode B with PuC124 = "C", ButtonRT is also hidden, on top of the Label018 placement
        ' above.
        If Pos_mode = "B" And PuC124 = "C" Then
            ButtonCKPS.Location = Label018.Location
            Button1.Visible = False
            ButtonRT.Visible = False
        End If


        '營業人
        If PuC125 = "A" Then   '公司顯示營業人
            If Pos_mode = "A" Then
                rbTime.Visible = False
            Else
                rbTime.Visible = True
            End If
        Else   '不顯示
            rbTime.Visible = False
        End If

        '返回功能顯示
        If TxtA01.Text.Trim = "" Then
            ButtonRT.Text = fw("確認")
        Else
            ButtonRT.Text = fw("儲存")
        End If


        If PuC19 = "A" Then
            Labeltax1.Visible = True
            Labeltax2.Visible = True
            Labeltax3.Visible = True
            Txttax1.Visible = True
            Txttax2.Visible = True
            Txttax3.Visible = True
            If PuC21 = "A" Then
                rbTax.Visible = False
            Else
                rbTax.Visible = True
            End If
        Else
            Labeltax1.Visible = False
            Labeltax2.Visible = False
            Labeltax3.Visible = False
            Txttax1.Visible = False
            Txttax2.Visible = False
            Txttax3.Visible = False
            rbTax.Visible = False
        End If

        rbPID.Text = fw("選擇" & strNewLine & "商品")
        If PuC151 = "A" Then
            objPicBox.Owner = Me
            PictureBox1.Visible = True
        Else
            PictureBox1.Visible = False
        End If
        ' PictureBox1 sits right of panCUS when rbTime is visible and takes rbTime's left edge
        ' otherwise, filling the gap it leaves.
        If rbTime.Visible = True Then
            PictureBox1.Left = panCUS.Left + panCUS.Width
        Else
            PictureBox1.Left = rbTime.Left
        End If

        '暫收
        If PuC157 = "B" Then
            ButtonMBOX.Visible = False
        Else
            ButtonMBOX.Visible = True
        End If
        ButtonMBOX.Location = Label0171.Location


        '用卡號
        If PuC705 = "A" Then
            rbCid.Visible = False
        Else
            rbCid.Visible = True
            If PuC705 = "B" Then
                rbCid.Text = fw("卡片條碼")
            Else
                rbCid.Text = fw("卡片感應")
            End If
        End If
        If PuC109 = "B" Then
            ButtonHW.Visible = False
        Else
            ' Modes B and C show ButtonHW only for the main account. Other modes follow
            ' PuWarehouseNoLock.
            If (Pos_mode = "B" Or Pos_mode = "C") Then
                If Pu_main_acc Then
                    ButtonHW.Visible = True
                Else
                    ButtonHW.Visible = False
                End If
            Else
                ButtonHW.Visible = PuWarehouseNoLock
            End If
        End If
        If PuC108 = "A" Then
            rbSend.Visible = True
            TxtC36.Visible = True
        Else
            rbSend.Visible = False
            TxtC36.Visible = False
        End If


        ' panCUS starts where rbCid starts when rbCid is hidden, and just right of it otherwise,
        ' so no empty gap is left.
        If PuC705 = "A" Then
            panCUS.Left = rbCid.Left
        Else
            panCUS.Left = rbCid.Left + rbCid.Width
        End If
        '如果隱藏,則調整版面保持美觀
        If PuC110 = "A" Then
            ' Only X changes. rbOff and TxtC35 shift into the columns freed by the hidden service
            ' controls and keep their row.
            rbOff.Location = New Point(rbSend.Location.X, rbOff.Location.Y)
            TxtC35.Location = New Point(TxtC11.Location.X, TxtC35.Location.Y)
        End If

        If PuC758 = "A" Then
            btnC48.Visible = True
            TxtC05.Width = TxtC12.Width
            TxtC45.Width = TxtC12.Width
        Else
            btnC48.Visible = False
            ' addw1 keeps the widening to a single time, so repeated CHVIS calls don't keep
            ' growing the boxes. For example, with btnC48 at 30 wide, a 200-wide TxtC05 becomes
            ' 230 once, filling the hidden button's space.
            If Not addw1 Then
                addw1 = True
                TxtC05.Width += btnC48.Width
                TxtC45.Width += btnC48.Width
            End If
        End If

        If PuC752 = "A" Then
            TxtC53.Visible = True
            LabC53.Visible = True
            LinkLabC53.Visible = True
        Else
            TxtC53.Visible = False
            LabC53.Visible = False
            LinkLabC53.Visible = False
        End If

        ImeSet(Me, "DataGridViewTextBoxColumn", ImeMode.OnHalf, "", ImeMode.Disable)
        '設定按鈕
        ch_vis1()
        ' Quantity and step buttons get their captions back, undoing any change from the
        ' caption-splitting loop.
        ButtonCOUNT.Text = "1"
        ButtonCUT.Text = "-"
        ButtonADD.Text = "+"

        Refresh()
    End Sub
#End Region


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '預覽
        Dim saleid_t As String = ""
        Dim it_ok As Boolean = False
        saleid_t = ""
        ' Printing and closing happen only when salein_T leaves a non-blank sale number and it_ok
        ' True. If both keep their starting values, nothing is printed and the form stays open.
        salein_T(saleid_t, it_ok)
        If saleid_t <> "" And it_ok = True Then
            subPrnList(saleid_t, True)
            If Pos_mode = "A" Then
                Me.Close()
            Else
                Me.Hide()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prints slips for sale saleid_t. bolTemp marks a preview print: it enables the print-range
    ''' question and bumps the print counters at the end.
    ''' </summary>
    Private Sub subPrnList(ByRef saleid_t As String, Optional ByVal bolTemp As Boolean = False)


        '列印
        Dim mysales_t As String
        Dim myflow3 As Boolean = False
        Dim str_desc_list, str_desc_list1, str_desc_list2, str_desc_list3 As String
        Dim int_start_loc As Integer
        ' Nothing is printed for an unsaved form. Refresh runs before the slow printing so the
        ' "printing" notice actually paints.
        If TxtA01.Text.Trim = "" Then Exit Sub
        TL1.Visible = True
        TL1.Refresh()
        TL1.Text = fw("列印中...請稍後...")
        TL1.Refresh()

        If bolTemp = True Then


            Dim str_main_c21gt0_cnt As Integer = 0
            Dim str_main_all_cnt As Integer = 0
            Dim str_sub_c14gt0_cnt As Integer = 0
            Dim str_sub_all_cnt As Integer = 0


            ' A row counts as already printed when its counter (C21 on TBB010T, C14 on TBB011T) is
            ' above 0. The service-fee item is left out of the main-table counts.
            mysales_t = "select count(*) From TBB010T where A01 ='" & Replace(saleid_t, "'", "''") & "' and C21 > 0 and C01<>'" & Replace(PuPOS服務費項目, "'", "''") & "'"
            str_main_c21gt0_cnt = Fun_GetData(AdoConn1, mysales_t, False)
            mysales_t = "select count(*) From TBB010T where A01 ='" & Replace(saleid_t, "'", "''") & "' and C01<>'" & Replace(PuPOS服務費項目, "'", "''") & "'"
            str_main_all_cnt = Fun_GetData(AdoConn1, mysales_t, False)

            str_sub_c14gt0_cnt = 0
            str_sub_all_cnt = 0
            mysales_t = "select count(*) From TBB011T where A01 ='" & Replace(saleid_t, "'", "''") & "' and C14 > 0"
            str_sub_c14gt0_cnt = Fun_GetData(AdoConn1, mysales_t, False)
            mysales_t = "select count(*) From TBB011T where A01 ='" & Replace(saleid_t, "'", "''") & "'"
            str_sub_all_cnt = Fun_GetData(AdoConn1, mysales_t, False)

            ' The question is asked only for a mix of printed and unprinted rows. For example, 5
            ' rows with 3 printed gives 5 > 3 and 3 > 0, so it asks. With 0 or all 5 printed,
            ' myflow3 stays False.
            If (str_main_all_cnt + str_sub_all_cnt > str_main_c21gt0_cnt + str_sub_c14gt0_cnt) And (str_main_c21gt0_cnt + str_sub_c14gt0_cnt > 0) Then
                myflow3 = MsgBox1.funMsgbox("列印範圍?", "Other", "", "加點", "全部", True, False)
            End If
        End If

        str_desc_list = ""
        str_desc_list1 = ""
        str_desc_list2 = ""
        str_desc_list3 = ""
        ' With PuC371 = "A", three item lists from settings PuC389–PuC391 are turned into
        ' comma-joined values. Their union is passed to the main slip, and each list also prints
        ' its own slip below.
        If PuC371 = "A" Then

            Call pri_in_arr_sql(PuC389, "|", str_desc_list1)
            If Trim(str_desc_list1) <> "" Then
                If Trim(str_desc_list) = "" Then
                    str_desc_list = str_desc_list & str_desc_list1
                Else
                    str_desc_list = str_desc_list & "," & str_desc_list1
                End If
            End If
            Call pri_in_arr_sql(PuC390, "|", str_desc_list2)
            If Trim(str_desc_list2) <> "" Then
                If Trim(str_desc_list) = "" Then
                    str_desc_list = str_desc_list & str_desc_list2
                Else
                    str_desc_list = str_desc_list & "," & str_desc_list2
                End If
            End If
            Call pri_in_arr_sql(PuC391, "|", str_desc_list3)
            If Trim(str_desc_list3) <> "" Then
                If Trim(str_desc_list) = "" Then
                    str_desc_list = str_desc_list & str_desc_list3
                Else
                    str_desc_list = str_desc_list & "," & str_desc_list3
                End If
            End If
        End If
        ' PuC130 picks the main slip format. A value other than B, C or D prints no main slip, but
        ' the separate slips still print.
        Select Case PuC130
            Case "B"
                Sub_PrnA78(True, bolTemp, myflow3, False, "", str_desc_list, "", "")
            Case "C"
                Sub_PrnA58(True, bolTemp, myflow3, False, "", str_desc_list, "", "")
            Case "D"
                Sub_PrnA58_1(True, bolTemp, myflow3, False, "", "", str_desc_list, "", "0")
        End Select
        ' The label layout is captured after the main slip. Each format-D separate slip starts
        ' from this point, and its Finally block puts it back even if that slip throws.
        int_start_loc = Me.LabelPrn4A.Height
        Dim int_swap_loc As Integer = Me.LabelPrn4B.Top
        If str_desc_list1.Trim <> "" Then
            Select Case PuC374
                Case "B"
                    Sub_PrnA78(True, bolTemp, myflow3, True, str_desc_list1, "", PuC377, PuC386)
                Case "C"
                    Sub_PrnA58(True, bolTemp, myflow3, True, str_desc_list1, "", PuC377, PuC386)
                Case "D"
                    ' Exceptions from a format-D slip are swallowed so the remaining slips and the
                    ' counter update still run.
                    Try
                        Sub_PrnA58_1(True, bolTemp, myflow3, True, str_desc_list1, "", PuC377, PuC386, PuC297)
                    Catch ex As Exception

                    Finally
                        Me.LabelPrn4A.Height = int_start_loc
                        Me.LabelPrn4B.Top = int_swap_loc
                        Me.drawPointPrn4B.Y = Me.LabelPrn4B.Top
                    End Try


            End Select
        End If
        If str_desc_list2.Trim <> "" Then
            Select Case PuC375
                Case "B"
                    Sub_PrnA78(True, bolTemp, myflow3, True, str_desc_list2, "", PuC378, PuC387)
                Case "C"
                    Sub_PrnA58(True, bolTemp, myflow3, True, str_desc_list2, "", PuC378, PuC387)
                Case "D"
                    Try
                        Sub_PrnA58_1(True, bolTemp, myflow3, True, str_desc_list2, "", PuC378, PuC387, PuC298)
                    Catch ex As Exception

                    Finally
                        Me.LabelPrn4A.Height = int_start_loc
                        Me.LabelPrn4B.Top = int_swap_loc
                        Me.drawPointPrn4B.Y = Me.LabelPrn4B.Top
                    End Try
            End Select
        End If
        If str_desc_list3.Trim <> "" Then
            Select Case PuC376
                Case "B"
                    Sub_PrnA78(True, bolTemp, myflow3, True, str_desc_list3, "", PuC379, PuC388)
                Case "C"
                    Sub_PrnA58(True, bolTemp, myflow3, True, str_desc_list3, "", PuC379, PuC388)
                Case "D"
                    Try
                        Sub_PrnA58_1(True, bolTemp, myflow3, True, str_desc_list3, "", PuC379, PuC388, PuC299)
                    Catch ex As Exception

                    Finally
                        Me.LabelPrn4A.Height = int_start_loc
                        Me.LabelPrn4B.Top = int_swap_loc
                        Me.drawPointPrn4B.Y = Me.LabelPrn4B.Top
                    End Try
            End Select
        End If

        ' Every row of the sale is bumped, the service-fee row included, so the next preview
        ' treats all current rows as printed and only rows added later count as new.
        If bolTemp = True Then
            mysales_t = "update TBB010T set C21 =C21+1 where A01 ='" & Replace(saleid_t, "'", "''") & "'"
            AdoConn1.objCmd.CommandText = mysales_t
            AdoConn1.objCmd.ExecuteNonQuery()
            mysales_t = "update TBB011T set C14 =C14+1 where A01 ='" & Replace(saleid_t, "'", "''") & "'"
            AdoConn1.objCmd.CommandText = mysales_t
            AdoConn1.objCmd.ExecuteNonQuery()
        End If
        TL1.Visible = False
        TL1.Refresh()
    End Sub
    ''' <summary>
    ''' Turns a delimited settings string into a comma-joined list of SqlInsert-formatted values,
    ''' dropping blank entries. For example, "A|B||C" yields three values. It always returns True;
    ''' the result comes back through ref_sinSQL.
    ''' </summary>
    Private Function pri_in_arr_sql(ByVal by_sdata As String, ByVal by_s陣列符號 As String, ByRef ref_sinSQL As String) As Boolean
        Dim stmp() As String
        Dim i As Integer
        ref_sinSQL = ""
        stmp = Split(by_sdata, by_s陣列符號)
        For i = 0 To stmp.Length - 1
            ' Blankness is tested on the trimmed entry, but the entry is passed to SqlInsert
            ' untrimmed.
            If Fun_App10.Trim(stmp(i)) <> "" Then
                If Trim(ref_sinSQL) = "" Then
                    ref_sinSQL = ref_sinSQL & String.Format("{0}", SqlInsert(stmp(i), False))
                Else
                    ref_sinSQL = ref_sinSQL & String.Format(",{0}", SqlInsert(stmp(i), False))
                End If
            End If
        Next
        Return True
    End Function
    '原始銷售單據
    Private Sub 原始銷售單據ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 原始銷售單據ToolStripMenuItem.Click
        ' Opens the regular daily-sale form modally, owned by this form, so this form waits until
        ' it closes.
        Dim f As New frmDailySale
        f.Owner = Me
        f.ShowDialog()
    End Sub

End Class
