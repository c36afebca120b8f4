Imports System.Data.SqlClient

Partial Public Class frmCustOrder
    Inherits System.Windows.Forms.Form

#Region "頭資料"
    '客戶代號
    Private Sub DailyDaleGetCustomerData(ByVal byCustomerID As String, Optional ByVal cShow As Boolean = False)
        'cshow true-- 是否顯示客戶基本資料

#Region "欄位"
        Dim sql As String
        Dim dt1 As New DataTable
        Dim cusFormName As String = ""
        Dim cusLastTime2 As String = ""
        Dim cusLastTime3 As String = ""
        Dim plan_name As String = ""
        Dim cardname As String = ""
        Dim BirStr As String = ""

#End Region

#Region "資料區塊"
        lblLate.Text = ""

        sub_FormLoadMose(True)
        Try

#Region "GET 基本資料"
            ' C08 falls back to C09 when it is blank, and C20, C40, C41 and C42 are null-wrapped
            ' here, so later Trim calls on those four columns never see DBNull.
            sql = "select C01,C02,C07," & Ft_IIF("rtrim(C08)=''", "C09", "C08") & " as C08,C14,C15,C24," &
                  "C31,C36,C37,C38,C39," & Ft_IIF_Isnull("C20", "''") & " as C20," & Ft_IIF_Isnull("C40", "''") & " as C40," & Ft_IIF_Isnull("C41", "''") & " as C41," & Ft_IIF_Isnull("C42", "''") & " as C42,C61 from TBA037 "
            sql = sql & " Where A01={0}"
            sql = String.Format(sql, SqlInsert(byCustomerID, False))
            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            If dt1.Rows.Count <= 0 Then
                TxtC04L1.Text = ""
                txtPS.Text = ""
                ' With no customer row, PPC61 becomes "B", and custax then treats the customer as
                ' taxable, because only "A" marks a customer as exempt.
                txtPS1.Text = "" : PPC61 = "B"
            Else
                If cShow Then
                    TxtC49.Text = Trim(dt1.Rows(0)("C02") & "")
                    TxtC37.Text = Trim(dt1.Rows(0)("C02") & "")
                    TxtC40.Text = Trim(dt1.Rows(0)("C08") & "")
                    TxtC50.Text = Trim(dt1.Rows(0)("C08") & "")
                    TxtC51.Text = Trim(dt1.Rows(0)("C07") & "")
                    TxtC41.Text = Trim(dt1.Rows(0)("C07") & "")
                    TxtC38.Text = Trim(dt1.Rows(0)("C31") & "")
                    TxtC39.Text = Trim(dt1.Rows(0)("C15") & "")
                    txtC42.Text = Trim(dt1.Rows(0)("C14") & "")
                End If
                ' PPC61 = "A" means this customer is not taxed (custax shows 顧客不計稅).
                PPC61 = Trim(dt1.Rows(0)("C61") & "")
                TxtC24.Text = Trim(dt1.Rows(0)("C01") & "")

                TxtC04.Text = byCustomerID
                cusFormName = dt1.Rows(0)("C02").ToString.Trim & Space(2) & dt1.Rows(0)("C08").ToString.Trim & Space(2) & dt1.Rows(0)("C07").ToString.Trim & Space(2)

                vip_show(BirStr, lblLate, dt1, TxtC04, Me)

                If PuC52 = "B" Then
                    If Trim(dt1.Rows(0)("C42")) <> "" Then
                        cardname = Fun_GetData(AdoConn1, " select a.c01  from tba011PrTy a where a.a01=" & SqlInsert(Trim(dt1.Rows(0)("C42")), False), False)
                        If cardname <> "" Then cardname = "[" & cardname & "]"
                    End If
                End If
                ' Any of the three notes being non-blank fills the note boxes, but only C20 and
                ' C40 are shown.
                If Trim(dt1.Rows(0)("C20")) <> "" Or Trim(dt1.Rows(0)("C40")) <> "" Or Trim(dt1.Rows(0)("C41")) <> "" Then
                    txtPS.Text = Trim(dt1.Rows(0)("C20"))
                    txtPS1.Text = Trim(dt1.Rows(0)("C40"))
                Else
                    txtPS.Text = ""
                    txtPS1.Text = ""
                End If
                ' Only when myDataFlag = 1, and only if setComboC05Value left the combo empty, is
                ' C24 tried as the default. An exception while assigning it falls back to an empty
                ' selection.
                If myDataFlag = 1 Then
                    setComboC05Value(ComboC05, True)
                    If (ComboC05.SelectedValue & "") = "" Then
                        Try
                            ComboC05.SelectedValue = Trim(dt1.Rows(0)("C24") & "")
                        Catch ex As Exception
                            ComboC05.SelectedValue = ("")
                        End Try
                    End If
                End If
            End If

            dt1.Clear()

            '儲值餘額
            sql = " select C02 from TBB144 where A01={0}"
            sql = sql & " and A02={1}"
            sql = String.Format(sql, SqlInsert(TxtC24.Text, False), SqlInsert(ComboA02.SelectedValue, False))
            plan_name = Fun_GetData(AdoConn1, sql, False)

            ' No stored-value row gives an empty plan_name, so only the card code is shown. If
            ' TxtC24 is also empty, nothing is shown.
            If plan_name.Trim = "" Then
                If TxtC24.Text.Trim <> "" Then
                    cusLastTime2 = fw("(儲值) ") & TxtC24.Text.Trim
                End If
            Else
                cusLastTime2 = fw("(儲值) ") & TxtC24.Text.Trim & fw(" (餘)$") & FormatRound(plan_name, False, False)
            End If

            ' Reset, not just Clear, drops the customer query's columns so the join below fills
            ' dt1 with its own schema.
            dt1.Clear()
            dt1.Reset()
            ' Top 1 with ascending a.C02 and C03 > 0 picks the soonest-ending package that still
            ' has a remaining count.
            sql = " Select Top 1 e.C01,a.C02"

            sql = sql & " from ((((TBB147 a "
            sql = sql & " inner join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
            sql = sql & " inner join TBA015 c on b.A02=c.A01) "
            sql = sql & " inner join TBA015 d on b.A03=d.A01) "
            sql = sql & " inner join TBA151 e on b.A01=e.A01) "
            sql = sql & " where a.A01=" & SqlInsert(TxtC04.Text, False)
            sql = sql & " and a.C03 > 0"
            sql = sql & " order by a.C02"
            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            If dt1.Rows.Count > 0 Then
                cusLastTime3 = "[" & dt1.Rows(0)("C01")
                ' When C02 is earlier than Cdays(), the package is tagged 過期 in the tooltip.
                If dt1.Rows(0)("C02") < Cdays() Then
                    cusLastTime3 &= Space(1) & fw("※過期※") & dt1.Rows(0)("C02") & "]"
                Else
                    cusLastTime3 &= Space(1) & dt1.Rows(0)("C02") & "]"
                End If
            End If
            dt1.Clear()
            dt1.Reset()
            TxtC04L.Text = cusFormName & cardname
            TxtC04L1.Text = cusFormName & cardname
            ToolTip2.SetToolTip(TxtC04L, BirStr & cusLastTime2 & Space(1) & cusLastTime3)
            ToolTip2.SetToolTip(TxtC04L1, BirStr & cusLastTime2 & Space(1) & cusLastTime3)

            ' Placed after the link text is set, so the label sits 10 px right of the label's
            ' current width.
            lblLate.Left = TxtC04L.Left + TxtC04L.Width + 10

#End Region

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            dt1.Dispose()
            ' Paired with the earlier sub_FormLoadMose(True), so it is undone even when a query
            ' throws.
            sub_FormLoadMose(False)
        End Try

#End Region

    End Sub

    Private Sub TxtC12_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC12.KeyUp
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC25_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC25.KeyUp
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC26_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC26.KeyUp
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC35_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC35.KeyUp
        Try
            ' A lone "-" is left so typing can continue, and "-0" is cut back to "-". Any number
            ' is forced negative: "5" → "-5", "-05" → "-5", "-0.5" → "-.5". Non-numeric text
            ' becomes "0".
            If TxtC35.Text = "-" Then Exit Sub
            If TxtC35.Text = "-0" Then
                TxtC35.Text = "-"
                ' Reassigning Text moves the caret, so it is put back at the end.
                TxtC35.Select(TxtC35.Text.Length, 0)
            ElseIf IsNumeric(TxtC35.Text) Then
                TxtC35.Text = "-" & TxtC35.Text.Replace("-00", "-").Replace("-0", "-").Replace("-", "")
                TxtC35.Select(TxtC35.Text.Length, 0)
                SamMoney(True, True, True)
            Else
                TxtC35.Text = "0"
                SamMoney(True, True, True)
            End If
        Catch ex As Exception
            TxtC35.Text = "0" : SamMoney(True, True, True)
        End Try
    End Sub

    Private Sub TxtC36_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC36.KeyUp
        SamMoney(True, True, True)
    End Sub

    Private Sub txtC46_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC46.KeyUp
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC04Card_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04Card.KeyPress

        ' Card lookup runs only while TxtC04 is editable, the card box is non-empty and Enter is
        ' pressed.
        If TxtC04.ReadOnly = False Then
            If TxtC04Card.Text.Trim <> "" Then
                If e.KeyChar = Chr(13) Then
                    Try
                        ' A card may match C01, C36 or C37. Top 1 takes a single customer if
                        ' several match.
                        Dim sqlstr As String = " select Top 1 A01 from TBA037 where C01={0} or C36 ={0} or C37 ={0}"
                        sqlstr = String.Format(sqlstr, SqlInsert(TxtC04Card.Text, False))
                        Dim strs As String = Fun_GetData(AdoConn1, sqlstr, False)
                        If strs.Trim = "" Then
                            ' Description is set before Err.Raise so ShowMsg in the Catch shows
                            ' the card text. The card box is cleared first.
                            Err.Description = "無此卡片" & "【" & TxtC04Card.Text & "】"
                            TxtC04Card.Text = ""
                            Err.Raise(1)
                        End If
                        TxtC04.Text = strs
                        DailyDaleGetCustomerData(TxtC04.Text, False)
                        TxtC04Card.Text = ""
                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, "", False)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' prPrintStr and tbx must be set before printing starts, because the page handler only passes
    ''' them on.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub

#End Region

#Region "NOTE"
    Private Sub Txttax2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txttax2.DoubleClick
        SubTax2Click()
    End Sub
    Private Sub SubTax2Click()

        If Txttax2.ReadOnly = False Then
            ' Toggles tax: a non-zero tax is cleared and the total becomes C15 − C14 with no tax.
            ' A zero tax is recomputed by custax.
            If CDBL_X(Txttax2.Text) <> CDbl("0") Then
                Txttax2.Text = "0"
                Txttax3.Text = FormatRound((Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text)).ToString, False, False)
            Else
                custax()
            End If
            SamMoney(False, False, True)
        End If
    End Sub

#End Region

    ''列印-明細
    Private Function printtax(ByVal RTN As Boolean) As String

        Dim PrintNo As String = ""

        ' Returns "" unless PuC19 = "A". RTN True gives three aligned lines, and False gives one
        ' line separated by two spaces.
        If PuC19 = "A" Then

            Dim tax1, tax2, tax3 As String
            If RTN = True Then
                tax1 = FormatRound(Txttax1.Text, True, False)
                tax2 = FormatRound(Txttax2.Text, True, False)
                tax3 = FormatRound(Txttax3.Text, True, False)
                PrintNo = PrnStr(10, "未稅額：", False) & PrnStr(10, tax1, True) & LineS(1) &
                          PrnStr(10, "稅額：", False) & PrnStr(10, tax2, True) & LineS(1) &
                          PrnStr(10, "含稅總額：", False) & PrnStr(10, tax3, True)
            Else
                tax1 = FormatRound(Txttax1.Text, True, False)
                tax2 = FormatRound(Txttax2.Text, True, False)
                tax3 = FormatRound(Txttax3.Text, True, False)
                PrintNo = "未稅額：" & tax1 & Space(2) & "稅額：" & tax2 & Space(2) & "含稅總額：" & tax3
            End If
            Return fw(PrintNo)
        Else
            Return ""
        End If

    End Function

    Private Function printsum() As String
        Dim PrintNo As String
        PrintNo = PrnStr(10, "現金：", False) & PrnStr(10, FormatRound(Txttax1.Text, True, False), True) & LineS(1) &
                  PrnStr(10, "刷卡：", False) & PrnStr(10, FormatRound(Txttax2.Text, True, False), True) & LineS(1) &
                  PrnStr(10, "回數券抵扣：", False) & PrnStr(10, FormatRound(Txttax3.Text, True, False), True) &
                  PrnStr(10, "儲值抵扣：", False) & PrnStr(10, FormatRound(Txttax3.Text, True, False), True)
        Return PrintNo
    End Function

#Region "NOTE"


    Private Sub TxtC12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC12.DoubleClick
        ' The comparison is on text, so "0.00" counts as non-zero and is reset to "0".
        If TxtC12.Text <> "0" Then
            TxtC12.Text = "0"
        Else
            ' Moves the combined amount into C12 and zeroes C25, e.g. C13 "300" + C25 "200" → C12
            ' "500", C25 "0".
            TxtC12.Text = (CDbl(TxtC13.Text) + CDbl(TxtC25.Text)).ToString
            TxtC12.Text = FormatRound(TxtC12.Text, False, False)
            TxtC25.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC25_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC25.DoubleClick
        If TxtC25.Text <> "0" Then
            TxtC25.Text = "0"
        Else
            ' Mirror of TxtC12: C13 + C12 goes into C25 and C12 is zeroed.
            TxtC25.Text = (CDbl(TxtC13.Text) + CDbl(TxtC12.Text)).ToString
            TxtC25.Text = FormatRound(TxtC25.Text, False, False)
            TxtC12.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    ''' <summary>Enter in the tax box takes the typed tax into the amount due.</summary>
    Private Sub Txttax2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txttax2.KeyPress
        If e.KeyChar = vbCr AndAlso Txttax2.ReadOnly = False Then SamMoney(False, False, True)
    End Sub
    Private Sub Txttax2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txttax2.KeyUp
        If Txttax2.ReadOnly = False Then
            ' An emptied field is skipped, so clearing the box does not trigger a recompute.
            If Txttax2.Text <> "" Then
                SamMoney(False, False, True)
            End If
        End If
    End Sub
#End Region

    Private Sub CHVIS()
        ' These fields show only when PuC22 = "A", each following its own PuC140/PuC141 flag.
        ' Otherwise all are hidden.
        If PuC22 = "A" Then
            Label14.Visible = PuC140_BOOL
            Label8.Visible = PuC140_BOOL
            TxtC26.Visible = PuC140_BOOL
            TxtC25.Visible = PuC140_BOOL
            Label13.Visible = PuC141_BOOL
            TxtC14.Visible = PuC141_BOOL
        Else
            Label14.Visible = False
            Label13.Visible = False
            Label8.Visible = False
            TxtC26.Visible = False
            TxtC14.Visible = False
            TxtC25.Visible = False
        End If

        ' CheckBox2 is always the inverse of Pub_use_barcode.
        If Pub_use_barcode = False Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        ' linkP and LabelC05 are never visible together. A non-blank pubPreEmp selects linkP.
        If pubPreEmp.Trim <> "" Then
            linkP.Visible = True
            LabelC05.Visible = False
        Else
            linkP.Visible = False
            LabelC05.Visible = True
        End If

    End Sub

    Private Sub cmdsercut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsercut.Click
        Dim fm As New frmSaleOff
        fm.Owner = Me
        fm.Text = pub_服務折扣
        fm.pub_type1 = "S"
        fm.ShowDialog()
        ' Totals are recomputed after the modal dialog closes, whatever it returned.
        SamMoney(True, True, True)
    End Sub

    Private Sub cmdprocut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprocut.Click
        Dim fm As New frmSaleOff
        fm.Owner = Me
        ' Product discounts ("I") also pass the customer ID. Service discounts ("S") do not.
        fm.pub_type1 = "I"
        fm.cus_id = TxtC04.Text.Trim
        fm.Text = pub_商品折扣
        fm.ShowDialog()
        SamMoney(True, True, True)
    End Sub

#Region "單據循環"
    ''' <summary>Opens on the order handed in by gHelp (PriByCustOrderID), on the caller's where clause, or on the orders of the
    ''' last month (fun_FormSQL_formLoad); gHelp_add opens straight on a new order.</summary>
    Private Sub frmCustOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        O_PUC21 = PuC21
        title1 = fw("訂單")
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
        Me.Icon = AppFromIcon()
        For Each c As Control In {Txttax1, Txttax2, Txttax3, Labeltax1, Labeltax2, Labeltax3}
            c.Visible = (PuC19 = "A")
        Next
        Fun_Days.sub_FormLoadMose(True)
        Call Fun_frmAuto.SetFontSize(Me)
        If Fun_Days.PubItemImageShow Then DataGridView2.RowTemplate.Height = Fun_Days.PuImageHight
        If Fun_Days.PubleTest Then Me.WindowState = FormWindowState.Maximized
        fun_出貨順序公版(ComboC52, False)
        ComboListsNotDB(ComboC45, {"1", "3"}, {fw("待出貨"), fw("已出貨")}) '訂單狀況
        Try
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If pub_add1 = False Then cmdAdd.Enabled = False : cmdInput.Enabled = False
            If pub_edit1 = False Then cmdEdit.Enabled = False : cmdInput.Enabled = False
            If pub_del1 = False Then cmdDelete.Enabled = False
            If pub_qry1 = False Then cmdPrn.Enabled = False
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
            ComboA02.SelectedValue = "A"
            ComboC63.SelectedValue = PuWarehouse
            If PuC109 = "B" Then ComboC63.Visible = False : LabC63.Visible = False
            TxtBackDay.BackColor = SelectColor
            TxtBackDay.Text = Cdays()
            If my_whereTSQL.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, my_whereTSQL, "", False, "")
                Cquest.Enabled = False : cmdInput.Enabled = False
            ElseIf PriByCustOrderID.Trim <> "" Then
                mycnStr = fun_FormSQL_formLoad(Me, PriByCustOrderID, ComboA02.SelectedValue, False, "", "", False, "")
                cmdAdd.Enabled = False : Cquest.Enabled = False : cmdInput.Enabled = False
                If PribolEdit = False Then cmdEdit.Enabled = False
                If PribolDel = False Then cmdDelete.Enabled = False
            Else
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True, False)
            Locks()
            SetButtons2(True, True)
            CHVIS()
            PanelC108.Visible = (PuC108 = "A")
            myDataFlag = 0
            ComboC63_SelectionChangeCommitted(ComboC63, EventArgs.Empty)
            If my_autoadd Then subAdd()
            If edit_state1 AndAlso myRS.Count > 0 AndAlso cmdEdit.Enabled Then cmdEdit_Click(cmdEdit, EventArgs.Empty)
        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC35,txtC36,txtC38,txtC40,txtC41,txtC46,txtC50,txtC51,TxtC04Card,TxtIn", ImeMode.Disable)
        If myRS.Count = 0 AndAlso Pub_access_havedata AndAlso PubDBType = "ACCESS" AndAlso myDataFlag = 0 Then
            Labelmsg3.Visible = True : TimerMSG3.Enabled = True
        End If
    End Sub

    ''' <summary>The caller's tax mode (PuC21) comes back when the order form closes.</summary>
    Private Sub frmCustOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        PuC21 = O_PUC21
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose()
    End Sub

    ''' <summary>The services and items grids share the room under the scan box (store type A: services on top).</summary>
    Private Sub frmCustOrder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width : PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        Dim yBased As Integer = TxtIn.Top + TxtIn.Height + 7
        Dim h As Integer = CInt(Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
        Dim top As DataGridView = If(puStoreSaleType = "A", DataGridView1, DataGridView2)
        Dim bottom As DataGridView = If(puStoreSaleType = "A", DataGridView2, DataGridView1)
        DataGridView1.Width = GroupBox1.Left - 5 : DataGridView2.Width = GroupBox1.Left - 5
        top.Top = yBased : top.Height = h
        bottom.Top = yBased + h + 1 : bottom.Height = h
        GroupBox1.Height = h * 2 : GroupBox1.Top = yBased - 5
        reGVitem(DataGridView2, DataGridView2.Top, DataGridView1.Width, h, PuImageHight, ItemColImage, False)
        CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5
        If puStoreSaleType = "B" AndAlso PuC110 = "A" Then
            DataGridView2.Height = h * 2 : DataGridView1.Visible = False
        End If
    End Sub

    ''' <summary>F3 while the order is edited goes to the member card box (the 條碼卡/晶片卡/感應卡(F3) label).</summary>
    Private Sub frmCustOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F3 AndAlso myDataFlag <> 0 AndAlso panC705.Visible Then TxtC04Card.Focus()
    End Sub

    Private Sub frmCustOrder_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveNext() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MovePrevious() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position > 0 Then myRS.MoveFirst() : subShowData(True, False) Else MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count = 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then myRS.MoveLast() : subShowData(True, False) Else MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            subAdd()
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Changing is refused when the order was deleted meanwhile.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        myDataFlag = 2
        Dim msg As String = ChackDataDelete()
        If msg <> "" Then myDataFlag = 0 : MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        UnLocks()
        SetButtons2(False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        myDataFlag = 0
        subShowData(True, False)
        Locks()
        SetButtons2(True, True)
    End Sub

    ''' <summary>Deletes the current order (TBB009L) with its services, items, batch keys and combination parts, after the warehouse
    ''' and closing-date checks; xdel tells gHelp's caller.</summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim msg As String = ""
        Try
            If myRS.Count <= 0 Then Exit Sub
            Dim A01 As String = myRS.Current("A01") & "", A02 As String = myRS.Current("A02") & ""
            If Not fun_chack單據倉庫(ComboC63.SelectedValue, msg) Then Err.Description = msg : Err.Raise(1)
            If Not CheckCloseDate(ComboC63.SelectedValue & "", TxtC01.Text, msg, "") Then Err.Description = msg : Err.Raise(1)
            If Not bol_del AndAlso MsgBox_fw(LanguageText("1219", "") & " " & A01, MsgBoxStyle.OkCancel, PuMsgHand) <> MsgBoxResult.Ok Then Exit Sub
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                For Each tb As String In {"TBB011LGS", "TBB011LGR", "TBB011L", "TBB010L"}
                    SqlP_Exec(AdoConn1, "delete from " & tb & " where A01=?", A01)
                Next
                SqlP_Exec(AdoConn1, "delete from TBB009L where A01=? and A02=?", A01, A02)
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            xdel = True : mydtill_Item_Edit = True
            mydt1.Rows.Remove(CType(myRS.Current, DataRowView).Row)
            myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Finds orders (frmCustOrderQuest) and shows the one picked; Ccopy shows it as a new order with its lines.</summary>
    Private Sub Cquest_Click(sender As System.Object, e As System.EventArgs) Handles Cquest.Click, Ccopy.Click
        Dim colNames() As String = Nothing, colLen() As Double = Nothing, aRet() As String = Nothing, aSel() As String = Nothing
        Try
            Dim cSQLStr As String = fun_FormSQL(Me, colNames, colLen, aRet, aSel, False, "", False)
            If Not New frmCustOrderQuest().gHelp(Me.Text, cSQLStr, colNames, colLen, aRet, aSel, ComboA02.SelectedValue & "", ComboC63.SelectedValue & "") Then Exit Sub
            sub_FormLoadMose(True)
            mydt1.Clear()
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aSel, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aRet(1), aRet(2)}))
            If sender Is Ccopy Then
                subShowData(True, True) : UnLocks() : SetButtons2(False)
            Else
                subShowData(True, False)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>Browse (bVal True) or input mode of the tool bar.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False)
        For Each b As ToolStripItem In {cmdFirst, cmdPrevious, cmdNext, cmdLast}
            b.Enabled = bVal
        Next
        For Each b As ToolStripItem In {cmdAdd, cmdEdit, cmdDelete, cmdHelp, cmdPrn, cmdClose, cmdItem, CReport}
            b.Visible = bVal
        Next
        For Each b As ToolStripItem In {cmdCancel, cmdUpdate, cmdPAdd, cmdsercut, cmdprocut}
            b.Visible = Not bVal
        Next
        Cquest.Visible = WithQuest AndAlso bVal
        Ccopy.Visible = WithQuest AndAlso bVal
    End Sub

    ''' <summary>Add mode: a blank order, numbered on saving, dated today, in the user's warehouse.</summary>
    Private Sub subAdd()
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        TxtA01.Text = "自動編號"
        ComboA02.SelectedValue = "A"
        TxtC01.Text = Cdays()
        ComboC63.SelectedValue = PuWarehouse
        dx_house = PuWarehouse
        If pubPreEmp.Trim <> "" Then ComboC05.SelectedValue = pubPreEmp
        For Each t As TextBox In {TxtC10, TxtC11, TxtC12, TxtC13, TxtC14, TxtC15, TxtC25, TxtC26, TxtC35, TxtC36, txtC46, Txttax1, Txttax2, Txttax3}
            t.Text = "0"
        Next
        ShowGrid()
        UnLocks()
        SetButtons2(False)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>While the order is being changed, the message when someone else has deleted it meanwhile.</summary>
    Private Function ChackDataDelete() As String
        If myDataFlag = 1 OrElse TxtA01.Text.Trim = "" Then Return ""
        If SqlP_Get(AdoConn1, "select A01 from TBB009L where A01=? and A02=?", TxtA01.Text.Trim, ComboA02.SelectedValue & "") <> "" Then Return ""
        Return fw("此訂單已被刪除，無法更新!!")
    End Function

    ''' <summary>The current order of myRS (TBB009L) in the header, blank when there is none; with OpBoolShowGrid its services and
    ''' items (ShowGrid) and the totals. A copy keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        Dim row As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, row)
        If row IsNot Nothing Then TxtC05.Text = ComboC05.Text : PrileByCustOK = True
        If row IsNot Nothing AndAlso row.Row.Table.Columns.Contains("C63") Then dx_house = row("C63") & ""
        If OpBoolShowGrid Then
            ShowGrid()
            SamMoney(True, True, True)
        End If
        If bolCopy Then TxtA01.Text = "自動編號" : myDataFlag = 1
    End Sub

    Private Sub ComboC63_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        dx_house = ComboC63.SelectedValue & ""
        dx_house_name = ComboC63.Text
    End Sub

    ''' <summary>Another order kind (A02) keeps the lines but numbers the order again on saving.</summary>
    Private Sub ComboA02_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA02.SelectionChangeCommitted
        If myDataFlag = 1 Then TxtA01.Text = "自動編號"
    End Sub

    ''' <summary>Switches the scan box between item barcode and item code (Pub_use_barcode is the default).</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        CheckBox2.Text = fw(If(CheckBox2.Checked, "代碼", "條碼"))
    End Sub

    ''' <summary>A cell value the grid cannot show is left as it is rather than raising the grid's dialog.</summary>
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError
        e.ThrowException = False
    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        getGVHeadSum(DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
        If myDataFlag <> 0 Then CG_DGTYPE(True, False)
    End Sub

    Private Sub DataGridView2_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        If Not leDaBiCo_dg2 Then Exit Sub
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)
        If myDataFlag <> 0 Then CG_DGTYPE(False, True)
    End Sub

    ''' <summary>Adds the items picked from the item sets as lines of the order.</summary>
    Private Sub cmdItem_Click(sender As Object, e As EventArgs) Handles cmdItem.Click
        Dim picked As String() = Nothing
        If frmItemSetSelect.gHelp(picked) Then
            SaleICAdd(picked, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, ItemColImage, dx_house, "", 1D, 1)
            SamMoney(True, True, True)
        End If
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>The discount is always negative: a positive amount is turned round when the box is left.</summary>
    Private Sub TxtC35_Leave(sender As Object, e As EventArgs) Handles TxtC35.Leave
        If Not IsNumeric(TxtC35.Text) Then TxtC35.Text = "0"
        If CDbl(TxtC35.Text) > 0 Then TxtC35.Text = (-CDbl(TxtC35.Text)).ToString
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC35_Enter(sender As Object, e As EventArgs) Handles TxtC35.Enter
        TxtC35.SelectAll()
    End Sub

    ''' <summary>The order date is picked from the calendar while the order is edited.</summary>
    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly Then Exit Sub
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    Private Sub TxtBackDay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBackDay.DoubleClick
        TxtBackDay.Text = SelectDate(TxtBackDay.Text, "", False, False, False)
    End Sub

    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        TimerMSG.Enabled = False
        LabelMSG.Visible = False
    End Sub

    ''' <summary>The "no order yet" hint shown at load goes away after its time.</summary>
    Private Sub TimerMSG3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG3.Tick
        TimerMSG3.Enabled = False
        Labelmsg3.Visible = False
    End Sub
#End Region

#Region "服務明細 (as frmRepair)"
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 OrElse Me.DataGridView1.RowCount <= 0 Then Exit Sub
        Dim mycol As Integer = e.ColumnIndex
        ' Clicking the header of column 0 only shows a hint. Rows are added by double-clicking.
        If mycol = 0 AndAlso e.RowIndex < 0 Then
            MsgBox_fw("項目名稱任意列點擊2下，即可新增項目。", MsgBoxStyle.OkOnly, "")
        End If
    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim Get_CTable() As String = Nothing, Get_CTable2() As String = Nothing, c_item, strEMPName As String : c_item = "" : strEMPName = ""
        Dim mycol As Integer = e.ColumnIndex   '點選欄位
        Select Case mycol
            Case 1, 2     '查詢計價代碼
                Dim myform As New frmDailySaleSaleCode1 With {.Owner = Me}
                If myform.gHelp(Get_CTable, "1", "", False) Then
                    strEMPName = GetEmpIDName(TxtC04.Text.Trim)
                    SaleCodeAdd2(Get_CTable, Get_CTable2, mydt2, ComboC05, DataGridView1, "", 1, strEMPName, TxtC04.Text)
                    SaleItemAdd2(Get_CTable, Get_CTable2, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me, False, False, "", 1, strEMPName, ComboC63.SelectedValue)
                    fun_saleItem_服務用料備註(mydt2, mydt3)

                    If offtable(True, False, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1) = True Then
                        SamMoney(True, True, True)
                    End If

                    ' These steps run after both tables are filled, so colours, header sums and
                    ' totals reflect the new rows.
                    clstable(mydt2, "C01")   'Tag
                    set_salegrid_first(mydt2, DataGridView1, "C13")
                    SamMoney(True, True, True)
                    service_use_ch_color(DataGridView1, DataGridView2, True)
                    getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, True, Nothing, False)
                    Timer1.Enabled = True
                End If

            Case 12 '查詢技術人員代碼

                ' Rows with a blank column 1 take no technician.
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                c_item = GetHelp("1", "1.2", "", "", "", "", True, ComboC63, "", TxtC04.Text.Trim)
                If c_item.Trim = "" Then Exit Sub
                ' The lookup result holds two parts split by "|_|". Part 0 goes to column 11 and
                ' part 1 to column 12.
                Get_CTable = Split(c_item, "|_|")
                If mydt2.Rows.Count = 1 Then
                    mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                    mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                    Exit Sub
                Else
                    Dim k As Integer = 0
                    datatable_group(mydt2, k, "C04")
                    ' When k is 1 or less, staff may give the same technician to every row whose
                    ' column 2 is not blank. Otherwise only the clicked row changes.
                    If k <= 1 Then
                        If CStr(MsgBox_fw("全部一起變更為同人員？", MsgBoxStyle.OkCancel, "")) = 1 Then
                            Dim c As Integer = 0
                            For c = 0 To mydt2.Rows.Count - 1 Step 1
                                If Trim(mydt2.Rows(c).Item(2)) <> "" Then
                                    mydt2.Rows(c).Item(11) = Get_CTable(0)
                                    mydt2.Rows(c).Item(12) = Get_CTable(1)
                                End If
                            Next
                            Exit Sub
                        Else
                            mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                            mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                            Exit Sub
                        End If
                    Else
                        mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                        mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                        Exit Sub
                    End If
                End If
            Case 22 '查詢庫存

                Dim myitem() As String = Nothing
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                Dim get_salce As DataTable = New DataTable : Dim c_Item3 As String = "", c_Item4 As String = "", c_Item5 As String = ""
                Dim myform As New frmItemSeAG, mybol As Boolean
                mybol = myform.gHelp(myitem, "0", "1", ComboA02.SelectedValue, c_Item5, dx_house, True, "1", Me, get_salce, False, ComboC63.SelectedValue)
                ' The dialog is closed and disposed before its result is checked, so it is
                ' released on every path.
                myform.Close() : myform.Dispose()
                If Not mybol Then Exit Sub
                ' Column 15 and column 1 of the service row link the chosen stock item to that
                ' row.
                c_Item3 = Trim(mydt2.Rows(e.RowIndex).Item(15))
                c_item = Trim(mydt2.Rows(e.RowIndex).Item(1))
                SaleItemAdd2_service_item(get_salce, c_Item3, c_item, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me.Name, False, False, "", 1, c_Item4, ComboC63.SelectedValue)
                fun_saleItem_服務用料備註(mydt2, mydt3)
        End Select
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 1, 2, 12
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = SelectColor           '設定末端顏色
            ' Price, amount, discount and quantity are the only editable columns. Editing starts
            ' at once with the text selected.
            Case 3, 4, 5, 17
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor           '設定末端顏色
                DataGridView1.BeginEdit(True)
            Case Else
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        End Select

    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 Then Exit Sub

        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor '設定末端顏色
        Select Case e.ColumnIndex
            Case 3, 4, 5, 17
                DataGridView1.BeginEdit(False)
        End Select

    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Clears the row error set by CellValidating once the cell passes.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Empty input is not checked here. CellValueChanged then turns it into 0, or 100 for the
        ' discount.
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim headerText As String
        Select Case e.ColumnIndex
            Case 3  '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    ' Cancel keeps focus in the cell and CancelEdit restores the old value, so a
                    ' bad value never reaches mydt2.
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If
            Case 4  '金額
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If
            Case 5 '折扣
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If

            Case 17  '數量
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                    ' Returns early so CDbl below is reached only with a numeric value.
                    Exit Sub
                End If
                ' A quantity of 0 or below is rejected only when column 6 is blank. Rows with
                ' column 6 filled may hold zero or negative quantities.
                If DataGridView1.Rows(e.RowIndex).Cells(6).Value.ToString.Trim = "" AndAlso CDbl(e.FormattedValue.ToString) <= 0 Then
                    headerText = fw("錯誤!!數量不得小於等於0")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
                    e.Cancel = True
                    Me.DataGridView1.CancelEdit()
                    MsgBox_fw(headerText, MsgBoxStyle.OkOnly, "")
                End If

        End Select

    End Sub


    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        If myDataFlag = 0 Then Exit Sub
        Dim mycol As Integer
        mycol = e.ColumnIndex   '點選欄位
        Select Case mycol
            Case 3
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(3)) Then mydt2.Rows(e.RowIndex).Item(3) = 0
                ' A new price resets the discount: 100 (full price) when the price is non-zero, 0
                ' when the price is zero. Any earlier discount is dropped.
                If mydt2.Rows(e.RowIndex).Item(3) = 0 Then
                    mydt2.Rows(e.RowIndex).Item(5) = 0
                Else
                    mydt2.Rows(e.RowIndex).Item(5) = 100
                End If
                ' The grid row index is used as the mydt2 row index, so grid rows must stay in the
                ' same order as mydt2. Amount = price x quantity x discount / 100; for example,
                ' 250 x 2 x 90 / 100 = 450.
                mydt2.Rows(e.RowIndex).Item(4) = RoundS(CDbl(mydt2.Rows(e.RowIndex).Item(3)) * CDbl(mydt2.Rows(e.RowIndex).Item(17)) * (CDbl(mydt2.Rows(e.RowIndex).Item(5)) / 100), intRound)
                SamMoney(True, True, True)
            Case 4
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(4)) Then mydt2.Rows(e.RowIndex).Item(4) = 0
                ' The discount is worked back from the amount and rounded to whole percent. For
                ' example, 450 / (250 x 2) = 0.9, which gives 90. A price of 0 or less gives 0.
                If CDbl(mydt2.Rows(e.RowIndex).Item(3)) > 0 Then
                    mydt2.Rows(e.RowIndex).Item(5) = RoundS((mydt2.Rows(e.RowIndex).Item(4) / (mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17))), 2) * 100
                Else
                    mydt2.Rows(e.RowIndex).Item(5) = 0
                End If
                SamMoney(True, True, True)
            Case 5
                ' A blank or non-numeric discount becomes 100, meaning no discount.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(5)) Then mydt2.Rows(e.RowIndex).Item(5) = 100
                mydt2.Rows(e.RowIndex).Item(4) = Math.Round(mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17) * (mydt2.Rows(e.RowIndex).Item(5) / 100), intRound)
                SamMoney(True, True, True)
            Case 17
                ' A blank or non-numeric quantity becomes 0, which makes the amount 0.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(17)) Then mydt2.Rows(e.RowIndex).Item(17) = 0
                mydt2.Rows(e.RowIndex).Item(4) = Math.Round(mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17) * (mydt2.Rows(e.RowIndex).Item(5) / 100), intRound)
                SamMoney(True, True, True)
        End Select

    End Sub


    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress
        If myDataFlag = 0 OrElse Me.DataGridView1.RowCount <= 0 Then Exit Sub
        If Me.DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
        Select Case e.KeyChar
            Case ControlChars.Back  '刪除整行
                Dim mycolumn As Integer = Me.DataGridView1.CurrentCell.ColumnIndex    '目前欄位
                If mycolumn = 1 Then
                End If
        End Select
    End Sub

#End Region

#Region "列印"
    ''' <summary>Prints the order in the layout PuC13 names: A4 (A), 78 mm (B), 58 mm (C), the whole order on A4 (D/F, E without
    ''' the totals), as frmCustOrderIn2 prints a picked order.</summary>
    Private Sub cmdPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & "", str1 As String = ""
        Try
            subLogoSet(ComboC63.SelectedValue & "", True, True)
            Select Case PuC13
                Case "A"
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    PrnXA431(Me, tbx, tby, tbz, str1, prPrintStr)
                    prPrintStr = str1
                    PrintDocument_print(PrintDocument1)
                Case "B", "C"
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    PrintDocument_print(If(PuC13 = "B", PrintDocument3, PrintDocument2))
                Case Else
                    Sub_PrnA4All_SQL(tbx, tby, tbz, A01, A02, Me)
                    If PuC13 = "F" Then
                        PrnExcelA4(tbx, tby, tbz, Me)
                    Else
                        PrnXA4ALL(PuC13 <> "E", Me, tbx, tby, tbz, str1, prPrintStr)
                        prPrintStr = str1
                        PrintDocument_print(PrintDocument1)
                    End If
            End Select
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            tbx.Rows.Clear() : tby.Rows.Clear() : tbz.Rows.Clear()
            subLogoSet(PuWarehouse)
        End Try
    End Sub

    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Fun_Print.PrintDocument2_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Fun_Print.PrintDocument3_Sub(sender, e, tbx, tby, tbz, Me)
    End Sub
#End Region

#Region "存檔"
    ''' <summary>Saves the order: the header from the form's TxtXnn/ComboXnn boxes (the columns pub_ShowRecord shows), its services,
    ''' items and combination parts through fun_save_報價單 (TBB009L/TBB010L/TBB011L/TBB011LGR), then shows it again in the list.</summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            If myDataFlag = 1 Then TxtA01.Text = "自動編號"
            LabelMSG.Visible = False
            sub_FormLoadMose(True)
            Dim strErr As String = ChackDataDelete()
            If strErr <> "" Then Err.Description = strErr : Err.Raise(1)
            DataGridView1.EndEdit() : DataGridView2.EndEdit()
            If CheckEmailTXT(txtC42.Text) = False Then Err.Description = fw("email格式錯誤") : Err.Raise(1)
            If CDBL_X(TxtC35.Text) > 0 Then Err.Description = fw("總額折扣必須為負數") : Err.Raise(1)
            For Each t In {({TxtC13, "現金金額"}), ({Txttax1, "未稅額金額"}), ({Txttax2, "稅額金額"}), ({txtC46, "訂金"}), ({TxtC36, "運費"})}
                If CDBL_X(CType(t(0), TextBox).Text) < 0 Then strErr &= fw("錯誤!!" & CStr(t(1)) & "必須大於 0 ") & strNewLine
            Next
            strErr &= ChackFun.ChackDay(TxtC01.Text, "日期", True)
            strErr &= ChackFun.ChackData(TxtC03.Text, "備註", 3000, False)
            strErr &= ChackFun.ChackData(TxtC49.Text, "訂購人", 60, False)
            strErr &= ChackFun.ChackData(ComboC63.SelectedValue & "", "據點", 5, True)
            If CDBL_X(txtC46.Text) > CDBL_X(TxtC15.Text) Then strErr &= fw("錯誤!!訂金不得超過總額。")
            If TxtC04.Text.Trim <> "" AndAlso SqlP_Get(AdoConn1, "select A01 from TBA037 where A01=?", TxtC04.Text.Trim) = "" Then strErr &= fw("錯誤!!顧客代碼不存在!!") & strNewLine
            If strErr <> "" Then Err.Description = strErr : Err.Raise(1)

            Dim dt1 As DataTable = SqlP_Table(AdoConn1, "select * from TBB009L where 1=0")
            Dim old As DataRowView = If(myDataFlag = 2 AndAlso myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
            Dim r As DataRow = dt1.NewRow
            For Each c As DataColumn In dt1.Columns
                Dim cb As Control() = Controls.Find("Combo" & c.ColumnName, True), box As Control() = Controls.Find("Txt" & c.ColumnName, True)
                If cb.Length > 0 AndAlso CType(cb(0), ComboBox).SelectedValue IsNot Nothing Then
                    r(c) = CType(cb(0), ComboBox).SelectedValue & ""
                ElseIf cb.Length = 0 AndAlso box.Length > 0 Then
                    r(c) = box(0).Text
                ElseIf old IsNot Nothing AndAlso old.Row.Table.Columns.Contains(c.ColumnName) AndAlso Not IsDBNull(old(c.ColumnName)) Then
                    r(c) = old(c.ColumnName)
                Else
                    r(c) = If(c.DataType Is GetType(String), CObj(""), CObj(0))
                End If
                If c.DataType IsNot GetType(String) AndAlso Not IsNumeric(r(c) & "") Then r(c) = 0
            Next
            r("A01") = TxtA01.Text.Trim : r("A02") = ComboA02.SelectedValue & ""
            r("C31") = CDBL_X(Txttax1.Text) : r("C32") = CDBL_X(Txttax2.Text)
            If old Is Nothing Then r("C45") = "1" : r("C81") = dayHms : r("C83") = PubLoginID
            r("C82") = dayHms : r("C84") = PubLoginID
            dt1.Columns.Add("txtPS", GetType(String)) : dt1.Columns.Add("txtPS1", GetType(String))
            r("txtPS") = txtPS.Text : r("txtPS1") = txtPS1.Text
            dt1.Rows.Add(r)

            Dim indeb As String = "", errmsg As String = ""
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                If fun_save_報價單(AdoConn1, Me.Name, myDataFlag, dt1, mydt2, mydt3, mydt4, indeb, errmsg) = False Then Err.Description = errmsg : Err.Raise(1)
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            TxtA01.Text = indeb
            PrileByCustOK = True : mydtill_Item_Edit = True
            mydt1.Clear()
            If myDataFlag = 2 OrElse my_whereTSQL <> "" OrElse PriByCustOrderID <> "" Then
                mycnStr = " select " & fun_FromTSQL.fun_FormColHand(Me.Name, False) & " " & Pub_SetWhereStr_from(mycnStr) & " " & Pub_SetWhereStr_where(mycnStr) &
                    " or (a.A01=" & SqlInsert(indeb, False) & ") " & Pub_SetWhereStr_order(mycnStr)
            Else
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            myDataFlag = 0
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {indeb, ComboA02.SelectedValue}))
            If ComboC05.SelectedValue IsNot Nothing AndAlso pubPreEmp.Trim <> ComboC05.SelectedValue.ToString.Trim Then
                pubPreEmp = ComboC05.SelectedValue.ToString.Trim
                ini_rw("fang", "sPreEmp", pubPreEmp, True, True)
            End If
            subShowData(True, False)
            Locks()
            SetButtons2(True, True)
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, PuMsgHand)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub
#End Region
End Class
