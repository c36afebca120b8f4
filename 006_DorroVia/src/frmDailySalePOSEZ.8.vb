' Handlers and helpers for a point-of-sale form that keeps two in-memory tables, mydt2 and mydt3,
' which are edited through DataGridView1 and DataGridView2. Quantity edits run in a fixed order.
' KG2 changes mydt2 rows and KG1 changes mydt3 rows; each writes the quantity, recomputes the row
' amount and syncs the other table in the one-row case. It then calls Fun_App.offtoTBop and
' Fun_App.comp_start, then SamMoney, and finally fills lcd1/lcd2 and calls show_lcd. Other
' handlers switch the tax mode through Fun_Days.PuC21, lay out the two grids by form and screen
' height, open child forms, time out the card prompt and draw print labels.
Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens frmCustOrderIn2 with a date range running from one month before now to one month after
    ''' now, filtered by the trimmed TxtC04 text.
    ''' </summary>
    Private Sub 店取ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 店取ToolStripMenuItem.Click '取銷貨單
        Dim As1 As String, bs2 As String
        Dim dt1 As DateTime = DateTime.Now
        dt1 = dt1.AddMonths(-1)
        ' InvariantCulture makes the "/" in the pattern print as a literal slash, so the range
        ' string is the same on any machine locale.
        As1 = dt1.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        dt1 = DateTime.Now
        dt1 = dt1.AddMonths(1)
        bs2 = dt1.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
        Dim objfrmA As New frmCustOrderIn2
        objfrmA.Owner = Me
        ' The form is closed as soon as gHelp returns, so whatever it does with the range happens
        ' inside that call.
        objfrmA.gHelp(Me.Name, "", As1, bs2, True, TxtC04.Text.Trim, "1")
        objfrmA.Close()
    End Sub
    ''' <summary>
    ''' Items are added and totals redrawn only when the shared frmItemSetSelect.gHelp returns True.
    ''' The print label reset and the RbP selection run either way.
    ''' </summary>
    Private Sub call_p()
        Dim oFmItemSetSelect As New frmItemSetSelect
        Dim llData() As String = Nothing
        If frmItemSetSelect.gHelp(llData) Then
            ' SaleICAdd writes into both tables and both grids at once, so SamMoney and the
            ' display refresh must come after it to see the new rows.
            Fun_AppSale.SaleICAdd(llData, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, 1, dx_house, lcd1, 1D, 1)
            SamMoney(True, True, True, True) : lcd2 = CStr(lcd2_money()) : '秀數量
            show_lcd()
        End If
        lblItem.Text = "" '重設印數量
        ' Same radio state that first_grid sets when DataGridView2 is the grid shown.
        RbP.Checked = True
    End Sub

    ''' <summary>
    ''' Returns False only when every check shows nothing pending: both first rows have an empty
    ''' C01Name, and TxtC15, Txttax3 and TxtC26 all come out as 0 from CDBL_X. Appending "" turns a
    ''' DBNull name into an empty string. Both tables must have at least one row, because Rows(0) is
    ''' read without a check.
    ''' </summary>
    Private Function ck_item() As Boolean
        If mydt2.Rows(0).Item("C01Name") & "" = "" And mydt3.Rows(0).Item("C01Name") & "" = "" And CDBL_X(TxtC15.Text) = 0 And CDBL_X(Txttax3.Text) = 0 And CDBL_X(TxtC26.Text) = 0 Then
            Return False '沒有未結帳的資料
        Else
            Return True '有未結帳的資料
        End If
    End Function

    ''' <summary>
    ''' Each click moves frmtwoscreen1 another 400 right and 200 down from where it is now, so the
    ''' offsets add up over repeated clicks.
    ''' </summary>
    Private Sub LabelC10_Click(sender As Object, e As EventArgs) Handles LabelC10.Click
        frmtwoscreen1.Visible = True
        frmtwoscreen1.Left = frmtwoscreen1.Left + 400
        frmtwoscreen1.Top = frmtwoscreen1.Top + 200
    End Sub


    ''' <summary>
    ''' Casts the sender to Button, so every control listed in Handles must be a Button. The MouseUp
    ''' handler below puts the colour back to black.
    ''' </summary>
    Private Sub rbPay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbStoreAdd.MouseDown, rbCash.MouseDown, rbTID.Click, rbTpay.MouseDown, rbStore.MouseDown, rbCard.MouseDown, rbTax.MouseDown, rbAR.MouseDown, rbTime.MouseDown, rbPay.MouseDown, rbPS1.MouseDown
        CType(sender, Button).ForeColor = Color.DarkRed
    End Sub
    Private Sub rbPay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbStoreAdd.MouseUp, rbCash.MouseUp, rbTID.MouseUp, rbTpay.MouseUp, rbStore.MouseUp, rbCard.MouseUp, rbTax.MouseUp, rbAR.MouseUp, rbTime.MouseUp, rbPay.MouseUp, rbPS1.MouseUp
        CType(sender, Button).ForeColor = Color.Black
    End Sub


    Private Sub 原始銷退單據ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 原始銷退單據ToolStripMenuItem1.Click
        Dim objfrm As New frmReturnSale
        objfrm.Owner = Me
        objfrm.ShowDialog()
        ' Close and Dispose run after ShowDialog returns, which releases the dialog once the user
        ' is done with it.
        objfrm.Close() : objfrm.Dispose()
    End Sub

    ''' <summary>
    ''' Switches between two tax modes and does nothing when Txttax3 is zero. If TxtC15 equals
    ''' Txttax3 (for example both 100), it sets PuC21 to "B" and shows rbTax; otherwise it sets "A"
    ''' and shows Labeltax2. Both branches clear TxtMoney before SamMoney recomputes, and both show
    ''' a banner for 2500 ms.
    ''' </summary>
    Private Sub LinkTax3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkTax3.LinkClicked
        If CDBL_X(Txttax3.Text) = 0 Then Exit Sub

        If CDBL_X(TxtC15.Text) = CDBL_X(Txttax3.Text) Then
            TxtMoney.Text = "0"
            Fun_Days.PuC21 = "B" '使用者自選 FALSE=隱藏稅額外加 TRUE=重新計算稅額
            SamMoney(False, True, True, True)
            LabelTAX.Text = fw("稅額外加總計 ")
            LabelTAX.Visible = True
            ' TimerTax_Tick turns the timer off on its first tick, so the banner disappears after
            ' one interval.
            TimerTax.Interval = 2500 : TimerTax.Enabled = True
            rbTax.Visible = True
            Labeltax2.Visible = False
        Else
            TxtMoney.Text = "0"
            Fun_Days.PuC21 = "A" '使用者自選 FALSE=隱藏稅額外加 TRUE=重新計算稅額
            SamMoney(False, True, True, True)
            LabelTAX.Text = fw("稅額內含總計 ")
            LabelTAX.Visible = True
            TimerTax.Interval = 2500 : TimerTax.Enabled = True
            rbTax.Visible = False
            Labeltax2.Visible = True
        End If
    End Sub

    Private Sub TimerTax_Tick(sender As Object, e As EventArgs) Handles TimerTax.Tick
        TimerTax.Enabled = False
        LabelTAX.Visible = False
    End Sub

    ''' <summary>
    ''' Sets the quantity (column 4) of mydt3 row index1. When ButtonCOUNT shows "1", the value
    ''' comes from the Numeric1 keypad and is stored only when gHelp returns True; otherwise the
    ''' ButtonCOUNT text itself is used.
    ''' </summary>
    Private Sub KG1(ByVal index1 As Integer, ByVal title As String)
        Dim ls As String, llCancel As Boolean
        ls = ""
        If ButtonCOUNT.Text = "1" Then
            llCancel = Numeric1.gHelp(ls, True, title, True, "", -1, "", "")
            If llCancel = True Then
                If Not IsNumeric(ls) Then : ls = 0 : End If
                mydt3.Rows(index1).Item(4) = ls
            End If
        Else
            mydt3.Rows(index1).Item(4) = ButtonCOUNT.Text
        End If
        ' Catches a non-numeric ButtonCOUNT text, or an old value left in place when the keypad
        ' returned False, so the CDbl calls below do not fail.
        If Not IsNumeric(mydt3.Rows(index1).Item(4)) Then
            mydt3.Rows(index1).Item(4) = 0
        End If
        ' Column 7 = column 6 × quantity × column 8 / 100, rounded to intRound_金額. For example, 50
        ' × 3 × 90 / 100 gives 135.
        mydt3.Rows(index1).Item(7) = RoundS(CDbl(mydt3.Rows(index1).Item(6)) * CDbl(mydt3.Rows(index1).Item(4)) * (CDbl(mydt3.Rows(index1).Item(8)) / 100), intRound_金額)
        '開始計算縮水比\
        If mydt2.Rows.Count > 0 Then
            ' Applies only when mydt2 holds a single "003" row, both tables have exactly one row,
            ' and the mydt3 row's column 6 is zero. The quantity is then copied to mydt2 column 17
            ' and mydt2 column 4 is recomputed with the KG2 formula.
            If mydt2.Rows(0).Item(1).ToString.Trim = "003" And mydt2.Rows.Count = 1 And mydt3.Rows.Count = 1 And CDbl(mydt3.Rows(index1).Item(6)) = 0 Then
                mydt2.Rows(0).Item(17) = mydt3.Rows(index1).Item(4)
                mydt2.Rows(0).Item(4) = Math.Round((mydt2.Rows(0).Item(3) * mydt2.Rows(0).Item(17)) * (mydt2.Rows(0).Item(5) / 100), intRound)
            End If
        End If
        '結束計算縮水比
        Dim offDT As DataTable = CType(DataGridView2.DataSource, DataTable)
        ' Mode "B" works on DataGridView2's table at index1. The item label is redrawn only when
        ' offtoTBop returns True.
        If Fun_App.offtoTBop("B", offDT, Fun_Days.PuWarehouse, False, index1, False, False, "") Then
            show_lblitem(DataGridView2)
        End If
        Dim showinputkey As String = ""
        Dim fefcl As Boolean = False
        Fun_App.comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, 1, showinputkey, Fun_Days.PuWarehouse, True, True, fefcl, 1D)
        If leOpen折扣 Then
            Dim myDTC4 As New DataTable
            Dim ErrMsg2 As String = ""
            ' Copy followed by Clear leaves an empty table with mydt3's columns, ready to take the
            ' rows fun_折扣活動 produces.
            myDTC4 = mydt3.Copy : myDTC4.Clear() '備份要處理的DataTable
            ' On success, the rows built in myDTC4 are merged into mydt3 and mydt2 through the two
            ' *free helpers. On failure, only ErrMsg2 is shown and the tables stay as comp_start
            ' left them.
            If Not fun_折扣活動(AdoConn1, mydt3, myDTC4, TxtC01.Text, Fun_Days.PuWarehouse, TxtC04.Text, ErrMsg2, True) Then '傳入原價DataTable處理
                MsgBox_fw(ErrMsg2, MsgBoxStyle.OkOnly, "")
            Else '有成功做出
                SaleItemAddfree(myDTC4, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1D, "", Fun_Days.PuWarehouse)
                SaleCodeAdd2free(myDTC4, mydt2, ComboC05, DataGridView1, "", 1D, "")
            End If
            show_lblitem(DataGridView2)
        End If
        SamMoney(True, True, True, True)
        ' The display name is taken from the grid's current row rather than from index1.
        lcd1 = mydt3.Rows(DataGridView2.CurrentRow.Index)(3).ToString.Trim
        lcd2 = PrnStr(ItemColPur, fw("數量 ") & FormatRound(mydt3.Rows(index1).Item(4), False, False) & fw(" 總計: ") & Txttax3.Text, True)
        show_lcd()
    End Sub

    ''' <summary>
    ''' Mirror of KG1 for mydt2 row index1, using column 17 as quantity and column 4 as amount.
    ''' Column 4 = column 3 × column 17 × column 5 / 100, rounded to intRound. The one-row sync here
    ''' copies the quantity into mydt3 column 4 but does not recompute mydt3 column 7, and there is
    ''' no discount pass.
    ''' </summary>
    Private Sub KG2(ByVal index1 As Integer, ByVal title As String)
        Dim ls As String, llCancel As Boolean
        ls = ""
        If ButtonCOUNT.Text = "1" Then
            llCancel = Numeric1.gHelp(ls, True, title, True, "", -1, "", "")
            If llCancel = True Then
                If Not IsNumeric(ls) Then : ls = 0 : End If
                mydt2.Rows(index1).Item(17) = ls
            End If
        Else
            mydt2.Rows(index1).Item(17) = ButtonCOUNT.Text
        End If
        If Not IsNumeric(mydt2.Rows(index1).Item(17)) Then
            mydt2.Rows(index1).Item(17) = 0
        End If
        mydt2.Rows(index1).Item(4) = Math.Round((mydt2.Rows(index1).Item(3) * mydt2.Rows(index1).Item(17)) * (mydt2.Rows(index1).Item(5) / 100), intRound)
        '開始計算縮水比\
        If mydt3.Rows.Count > 0 Then
            ' The sync needs mydt3's single row to have a non-empty column 3 and a zero column 6,
            ' and mydt2 to have exactly one row.
            If mydt3.Rows(0).Item(3).ToString <> "" And CDbl(mydt3.Rows(0).Item(6)) = 0 And mydt3.Rows.Count = 1 And mydt2.Rows.Count = 1 Then
                mydt3.Rows(0).Item(4) = mydt2.Rows(index1).Item(17)
            End If
        End If
        '結束計算縮水比
        Dim offDT As DataTable = CType(DataGridView1.DataSource, DataTable)
        ' Mode "A" works on DataGridView1's table, the counterpart of the "B" call in KG1.
        If Fun_App.offtoTBop("A", offDT, Fun_Days.PuWarehouse, False, index1, False, False, "") Then
            show_lblitem(DataGridView1)
        End If
        Dim showinputkey As String = ""
        Dim fefcl As Boolean = False
        Fun_App.comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, 1, showinputkey, Fun_Days.PuWarehouse, True, True, fefcl, 1D)
        SamMoney(True, True, True, True)
        ' The display name comes from column 2 of the edited mydt2 row.
        lcd1 = CStr(mydt2.Rows(index1)(2))
        lcd2 = PrnStr(ItemColPur, fw("數量 ") & FormatRound(mydt2.Rows(index1).Item(17), False, False) & fw(" 總計: ") & Txttax3.Text, True)
        show_lcd()
    End Sub


    ''' <summary>
    ''' Toggles DailySaleSaleCode22. The POS_PU_OPEN flag makes gHelp run only on the first opening;
    ''' later openings just show and reposition the window.
    ''' </summary>
    Private Sub TxtIn_DoubleClick(sender As Object, e As EventArgs) Handles TxtIn.DoubleClick
        If DailySaleSaleCode22.Visible Then
            DailySaleSaleCode22.Hide()
        Else
            Dim ls助記 As String = Trim(TxtC04.Text)
            Dim cls() As String = Nothing
            Dim cls2() As String = Nothing
            If POS_PU_OPEN = False Then
                POS_PU_OPEN = True
                ' X = screen width − form width, so the window's right edge meets the screen edge.
                ' For example, 1920 − 400 puts it at x 1520.
                DailySaleSaleCode22.Location = New Point(Screen.PrimaryScreen.Bounds.Width - DailySaleSaleCode22.Width, 0)
                DailySaleSaleCode22.gHelp(cls, cls2, "1", "", "", True, False, "2", "", Me.Name)
            Else
                DailySaleSaleCode22.Visible = True
                DailySaleSaleCode22.Location = New Point(Screen.PrimaryScreen.Bounds.Width - DailySaleSaleCode22.Width, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as any mydt2 row has "003" in column 1 after trimming, and False for an
    ''' empty table.
    ''' </summary>
    Private Function ck_003() As Boolean
        ck_003 = False
        For i As Integer = 0 To mydt2.Rows.Count - 1
            If mydt2.Rows(i).Item(1).ToString.Trim = "003" Then
                ck_003 = True : Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Counts ticks while LabelCCmsg is visible; hiding the label stops the timer and resets the
    ''' count. With ItemColPur at 30, ticks 1–31 raise the count to 31, and the 32nd tick shows the
    ''' error. The form is then closed when Pos_mode is "A" and hidden otherwise.
    ''' </summary>
    Private Sub TimerCCARD_Tick(sender As Object, e As EventArgs) Handles TimerCCARD.Tick
        If LabelCCmsg.Visible = False Then
            TimerCCARD.Enabled = False : CCARD_COUNT = 0
        Else
            If CCARD_COUNT > ItemColPur Then
                TimerCCARD.Enabled = False : CCARD_COUNT = 0
                MsgBox_fw("刷卡錯誤，可能為刷卡機未就定位" & strNewLine2 & "將關閉目前視窗", MsgBoxStyle.OkOnly, "")
                If Pos_mode = "A" Then
                    Me.Close()
                Else
                    Me.Hide()
                End If
            Else
                CCARD_COUNT += 1
            End If
        End If
    End Sub
    '出貨單優化列印
    Private Sub PrintDocument6_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument6.PrintPage
        ' The base sizes are set again on every page, so the +1 and +2 bumps below never add up
        ' across pages. For example, LabelPrn4A is 9 points, 10 under "A" and 11 under "C". Any
        ' other PuC209 value keeps the base sizes.
        Dim myBrush As New SolidBrush(Color.Black)
        LabelPrn2_2.Font = New System.Drawing.Font("新細明體", 6, FontStyle.Regular)
        LabelPrn2_3.Font = New System.Drawing.Font("新細明體", 7, FontStyle.Regular)
        LabelPrn3.Font = New System.Drawing.Font("新細明體", 6, FontStyle.Regular)
        LabelPrn4A.Font = New System.Drawing.Font("新細明體", 9, FontStyle.Regular)
        LabelPrn4B.Font = New System.Drawing.Font("新細明體", 7, FontStyle.Regular)
        If Fun_Days.PuC209 = "A" Then
            LabelPrn2_2.Font = New System.Drawing.Font("新細明體", LabelPrn2_2.Font.Size + 1, FontStyle.Regular)
            LabelPrn2_3.Font = New System.Drawing.Font("新細明體", LabelPrn2_3.Font.Size + 1, FontStyle.Regular)
            LabelPrn3.Font = New System.Drawing.Font("新細明體", LabelPrn3.Font.Size + 1, FontStyle.Regular)
            LabelPrn4A.Font = New System.Drawing.Font("新細明體", LabelPrn4A.Font.Size + 1, FontStyle.Regular)
            LabelPrn4B.Font = New System.Drawing.Font("新細明體", LabelPrn4B.Font.Size + 1, FontStyle.Regular)
        ElseIf Fun_Days.PuC209 = "B" Then
            ' Rebuilds each font at its current size, so "B" prints the same as having no branch
            ' at all.
            LabelPrn2_2.Font = New System.Drawing.Font("新細明體", LabelPrn2_2.Font.Size, FontStyle.Regular)
            LabelPrn2_3.Font = New System.Drawing.Font("新細明體", LabelPrn2_3.Font.Size, FontStyle.Regular)
            LabelPrn3.Font = New System.Drawing.Font("新細明體", LabelPrn3.Font.Size, FontStyle.Regular)
            LabelPrn4A.Font = New System.Drawing.Font("新細明體", LabelPrn4A.Font.Size, FontStyle.Regular)
            LabelPrn4B.Font = New System.Drawing.Font("新細明體", LabelPrn4B.Font.Size, FontStyle.Regular)
        ElseIf Fun_Days.PuC209 = "C" Then
            LabelPrn2_2.Font = New System.Drawing.Font("新細明體", LabelPrn2_2.Font.Size + 2, FontStyle.Regular)
            LabelPrn2_3.Font = New System.Drawing.Font("新細明體", LabelPrn2_3.Font.Size + 2, FontStyle.Regular)
            LabelPrn3.Font = New System.Drawing.Font("新細明體", LabelPrn3.Font.Size + 2, FontStyle.Regular)
            LabelPrn4A.Font = New System.Drawing.Font("新細明體", LabelPrn4A.Font.Size + 2, FontStyle.Regular)
            LabelPrn4B.Font = New System.Drawing.Font("新細明體", LabelPrn4B.Font.Size + 2, FontStyle.Regular)
        End If
        ' The text is drawn at the stored drawPoint fields, not at the labels' on-screen
        ' positions.
        e.Graphics.DrawString(LabelPrn2_2.Text, LabelPrn2_2.Font, myBrush, drawPointPrn2_2)
        e.Graphics.DrawString(LabelPrn2_3.Text, LabelPrn2_3.Font, myBrush, drawPointPrn2_3)
        e.Graphics.DrawString(LabelPrn3.Text, LabelPrn3.Font, myBrush, drawPointPrn3)
        e.Graphics.DrawString(LabelPrn4A.Text, LabelPrn4A.Font, myBrush, drawPointPrn4A)
        e.Graphics.DrawString(LabelPrn4B.Text, LabelPrn4B.Font, myBrush, drawPointPrn4B)
    End Sub
    ''' <summary>
    ''' Splits or stacks the two grids by content. It only acts when the form is at least 850 high
    ''' and get_WH reports a height of at least 900; otherwise ButtonCKPS is shown so the user can
    ''' switch grids.
    ''' </summary>
    Private Sub chg_grid()
        Dim i_x As Integer, i_y As Integer
        If puStoreSaleType = "A" OrElse PuC110 <> "A" Then
            If Me.Height < 850 Then ButtonCKPS.Visible = True Else ButtonCKPS.Visible = False
            ' Stops when either grid has no rows. The next check also stops when both first rows
            ' are blank (DataGridView2 column 3, DataGridView1 column 1).
            If DataGridView2.Rows.Count = 0 Or DataGridView1.Rows.Count = 0 Then
                Exit Sub
            End If
            If DataGridView2.Rows.Count <> 0 And DataGridView1.Rows.Count <> 0 Then
                If DataGridView2.Rows(0).Cells(3).Value.ToString.Trim = "" And DataGridView1.Rows(0).Cells(1).Value.ToString.Trim = "" Then
                    Exit Sub
                End If
            End If
            Dim iDatagrid1Gif1 As Integer
            Dim iDatagrid1Gif2 As Integer
            If puStoreSaleType = "A" Then
                ' Space = form height − top of the primary grid − 50. When both grids have
                ' content, each gets half of that plus 10.
                iDatagrid1Gif1 = Me.Size.Height - DataGridView1.Top - 50
                iDatagrid1Gif2 = Me.Size.Height - DataGridView1.Top - 50
            Else
                iDatagrid1Gif1 = Me.Size.Height - DataGridView2.Top - 50
                iDatagrid1Gif2 = Me.Size.Height - DataGridView2.Top - 50
            End If
            get_WH(i_x, i_y)
            If i_y >= 900 Then
                If Me.Height >= 850 Then
                    ButtonCKPS.Visible = False
                    If puStoreSaleType = "A" Then
                        If DataGridView2.Rows.Count > 0 Then
                            If DataGridView2.Rows(0).Cells(3).Value.ToString.Trim <> "" Then
                                DataGridView2.Visible = True
                                DataGridView1.Location = New Point(6, DataGridView1.Location.Y)
                                ' CInt rounds halves to even. For example, a form height of 1000
                                ' and a top of 381 give 569, and 569 / 2 + 10 = 294.5 becomes 294.
                                DataGridView1.Height = CInt(iDatagrid1Gif2 / 2 + 10)
                                If DataGridView1.Rows(0).Cells(1).Value.ToString.Trim = "" Then
                                    DataGridView2.Location = New Point(6, DataGridView1.Location.Y)
                                    DataGridView2.Height = iDatagrid1Gif2
                                    DataGridView1.Visible = False
                                Else
                                    DataGridView1.Visible = True
                                    DataGridView2.Location = New Point(6, DataGridView1.Location.Y + DataGridView1.Height)
                                    DataGridView2.Height = CInt(iDatagrid1Gif2 / 2 + 10)
                                End If
                            Else
                                DataGridView1.Height = iDatagrid1Gif2
                                DataGridView2.Visible = False
                            End If
                        End If
                    Else
                        If PuC110 = "A" Then Exit Sub
                        If DataGridView1.Rows.Count > 0 Then
                            If DataGridView1.Rows(0).Cells(1).Value.ToString.Trim <> "" Then
                                DataGridView1.Visible = True
                                DataGridView2.Location = New Point(6, DataGridView2.Location.Y)
                                DataGridView2.Height = CInt(iDatagrid1Gif1 / 2 + 10)
                                If DataGridView2.Rows(0).Cells(3).Value.ToString.Trim = "" Then
                                    DataGridView1.Location = New Point(6, DataGridView2.Location.Y)
                                    DataGridView1.Height = iDatagrid1Gif1
                                    DataGridView2.Visible = False
                                Else
                                    DataGridView1.Location = New Point(6, DataGridView2.Location.Y + DataGridView2.Height)
                                    DataGridView1.Height = CInt(iDatagrid1Gif1 / 2 + 10)
                                    DataGridView2.Visible = True
                                End If
                            Else
                                DataGridView2.Height = iDatagrid1Gif1
                                DataGridView1.Visible = False
                            End If
                        End If
                    End If
                    ' Fallback so that a grid whose first row has content is never left hidden by
                    ' the branches above.
                    If DataGridView1.Visible = False And DataGridView2.Visible = False Then
                        If DataGridView1.Rows(0).Cells(1).Value.ToString.Trim <> "" Then
                            DataGridView1.Visible = True
                        End If
                        If DataGridView2.Rows(0).Cells(3).Value.ToString.Trim <> "" Then
                            DataGridView2.Visible = True
                        End If
                    End If
                Else
                    ButtonCKPS.Visible = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starting layout. Both grids sit at (6, 381) with width form width − 15, and both heights are
    ''' computed from DataGridView2.Top, so they end up equal. Store type "A" shows DataGridView1
    ''' with RbS; any other type shows DataGridView2 with RbP. ButtonCKPS's text and Tag name the
    ''' grid it switches to.
    ''' </summary>
    Private Sub first_grid()
        If puStoreSaleType = "A" OrElse PuC110 <> "A" Then
            DataGridView1.Location = New Point(6, 381)
            DataGridView1.Width = Me.Width - 15
            DataGridView2.Location = New Point(6, 381)
            DataGridView2.Width = Me.Width - 15
            DataGridView2.Height = Me.Size.Height - DataGridView2.Top - 50
            DataGridView1.Height = Me.Size.Height - DataGridView2.Top - 50
            If puStoreSaleType = "A" Then
                RbS.Checked = True
                DataGridView1.Visible = True
                DataGridView2.Visible = False
                ButtonCKPS.Text = fw("切換商品")
                ButtonCKPS.Tag = fw("商品")
            Else
                RbP.Checked = True
                DataGridView1.Visible = False
                DataGridView2.Visible = True
                ButtonCKPS.Text = fw("切換服務")
                ButtonCKPS.Tag = fw("服務")
            End If
            ' Same 850 threshold as chg_grid: on shorter forms only one grid fits, so the switch
            ' button is needed.
            If Me.Height < 850 Then ButtonCKPS.Visible = True Else ButtonCKPS.Visible = False
        End If
    End Sub
End Class
