' Runs the order screen: browsing orders through the binding myRS over mydt1; editing the header
' with the services (mydt2, DataGridView1) and items (mydt3, DataGridView2) grids; deleting,
' printing, shipping and saving orders; and turning quotations into orders. myDataFlag holds the
' mode (0 browsing, 1 adding, 2 changing), and most grid and box handlers return at once while it
' is 0. Whatever changes a line or a money box ends in SamMoney, which rebuilds totals, tax and
' amount due from the two tables, so those tables must hold the new values first. cmdUpdate saves
' in one transaction, reloads the list and sets myDataFlag back to 0; cmdCancel returns to
' browsing without writing.
Imports System.Data.SqlClient

Partial Public Class frmCustOrder
    Inherits System.Windows.Forms.Form

#Region "頭資料"
    '客戶代號
    Private Sub DailyDaleGetCustomerData(ByVal byCustomerID As String, Optional ByVal cShow As Boolean = False)
        'cshow true-- 是否顯示客戶基本資料

#Region "欄位"
        ' Looks the customer up in TBA037 and fills the customer part of the order. With cShow
        ' True, the orderer and recipient name, mobile and phone boxes and the C31, C15 and C14
        ' boxes are overwritten from the record. With False (the card lookup), only the customer
        ' code, stored-value number, labels and tooltips change. Every lookup shares AdoConn1's
        ' command and adapter, so each one sets CommandText before filling.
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
        ' Cleared before the lookup so that a code with no record leaves no text from the previous
        ' customer; vip_show, which writes this label, runs only when a record is found.
        lblLate.Text = ""

        ' Paired with the call in Finally, so it is undone on every path, including an exception.
        sub_FormLoadMose(True)
        Try

#Region "GET 基本資料"
            ' C08 comes back as C09 when it is blank after trimming, so the mobile boxes get the
            ' second mobile number in that case. C20 and C40 to C42 come back as '' instead of
            ' null, which lets the Trim calls below run without meeting a DBNull value.
            sql = "select C01,C02,C07," & Ft_IIF("rtrim(C08)=''", "C09", "C08") & " as C08,C14,C15,C24," &
                  "C31,C36,C37,C38,C39," & Ft_IIF_Isnull("C20", "''") & " as C20," & Ft_IIF_Isnull("C40", "''") & " as C40," & Ft_IIF_Isnull("C41", "''") & " as C41," & Ft_IIF_Isnull("C42", "''") & " as C42,C61 from TBA037 "
            sql = sql & " Where A01={0}"
            sql = String.Format(sql, SqlInsert(byCustomerID, False))
            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt1)
            ' When there is no record, the customer labels and note boxes are cleared and PPC61
            ' becomes "B", which custax reads as a taxed customer.
            If dt1.Rows.Count <= 0 Then
                TxtC04L1.Text = ""
                txtPS.Text = ""
                txtPS1.Text = "" : PPC61 = "B"
            Else
                ' Only callers passing cShow True (typing the code, picking from the list, a phone
                ' number) copy the record into the orderer and recipient boxes; the card lookup
                ' keeps what was typed there.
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
                ' C61 "A" marks the customer as not taxed. custax then puts the whole total into
                ' the untaxed and taxed boxes with 0 tax, and disables LinkTax2.
                PPC61 = Trim(dt1.Rows(0)("C61") & "")
                TxtC24.Text = Trim(dt1.Rows(0)("C01") & "")

                ' The code passed in becomes the order's customer, so a lookup by card, phone or
                ' picker leaves its code in TxtC04.
                TxtC04.Text = byCustomerID
                ' Name, mobile and phone, each followed by two spaces. This text, with the card
                ' name appended, becomes both customer labels at the end.
                cusFormName = dt1.Rows(0)("C02").ToString.Trim & Space(2) & dt1.Rows(0)("C08").ToString.Trim & Space(2) & dt1.Rows(0)("C07").ToString.Trim & Space(2)

                vip_show(BirStr, lblLate, dt1, TxtC04, Me)

                ' Only when PuC52 is "B" is the customer's C42 read as a TBA011PrTy code, with its
                ' name shown in brackets after the customer. An unknown code gives an empty name
                ' and no brackets.
                If PuC52 = "B" Then
                    If Trim(dt1.Rows(0)("C42")) <> "" Then
                        cardname = Fun_GetData(AdoConn1, " select a.c01  from tba011PrTy a where a.a01=" & SqlInsert(Trim(dt1.Rows(0)("C42")), False), False)
                        If cardname <> "" Then cardname = "[" & cardname & "]"
                    End If
                End If
                ' C41 only decides whether the notes are shown; the boxes themselves are filled
                ' from C20 and C40. With all three blank, both boxes are emptied rather than kept
                ' from the previous customer.
                If Trim(dt1.Rows(0)("C20")) <> "" Or Trim(dt1.Rows(0)("C40")) <> "" Or Trim(dt1.Rows(0)("C41")) <> "" Then
                    txtPS.Text = Trim(dt1.Rows(0)("C20"))
                    txtPS1.Text = Trim(dt1.Rows(0)("C40"))
                Else
                    txtPS.Text = ""
                    txtPS1.Text = ""
                End If
                ' In add mode only. setComboC05Value picks the clerk first, and the customer's C24
                ' is used only when that leaves the box empty. A C24 that is not in the list
                ' throws, and the Catch leaves the clerk blank.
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

            ' For example, number S1 with no balance row gives "(儲值) S1". A balance of 500 gives
            ' "(儲值) S1 (餘)$500" as FormatRound writes it. No number and no row leave the text
            ' empty.
            If plan_name.Trim = "" Then
                If TxtC24.Text.Trim <> "" Then
                    cusLastTime2 = fw("(儲值) ") & TxtC24.Text.Trim
                End If
            Else
                cusLastTime2 = fw("(儲值) ") & TxtC24.Text.Trim & fw(" (餘)$") & FormatRound(plan_name, False, False)
            End If

            ' Reset as well as Clear, because the next query returns other columns, and Fill would
            ' otherwise add them alongside the columns of the first query.
            dt1.Clear()
            dt1.Reset()
            ' Takes the customer's first TBB147 row with C03 above 0, ordered by C02, with its
            ' name e.C01 from TBA151. The inner joins skip rows whose TBA153, TBA015 or TBA151
            ' rows are gone.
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
                ' A C02 earlier than today's Cdays() value puts ※過期※ before the date, giving
                ' "[name ※過期※ date]"; otherwise the result is "[name date]".
                If dt1.Rows(0)("C02") < Cdays() Then
                    cusLastTime3 &= Space(1) & fw("※過期※") & dt1.Rows(0)("C02") & "]"
                Else
                    cusLastTime3 &= Space(1) & dt1.Rows(0)("C02") & "]"
                End If
            End If
            dt1.Clear()
            dt1.Reset()
            ' Both customer labels get the same text, and the same tooltip made of the vip_show
            ' text, the stored-value text and the plan text.
            TxtC04L.Text = cusFormName & cardname
            TxtC04L1.Text = cusFormName & cardname
            ToolTip2.SetToolTip(TxtC04L, BirStr & cusLastTime2 & Space(1) & cusLastTime3)
            ToolTip2.SetToolTip(TxtC04L1, BirStr & cusLastTime2 & Space(1) & cusLastTime3)

            ' Places lblLate 10 pixels to the right of TxtC04L's left edge plus its width.
            lblLate.Left = TxtC04L.Left + TxtC04L.Width + 10

#End Region

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Disposed in Finally so it happens on every path. sub_FormLoadMose(False) ends the
            ' busy state started above.
            dt1.Dispose()
            sub_FormLoadMose(False)
        End Try

#End Region

    End Sub

    Private Sub TxtC12_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC12.KeyUp
        ' Only the amount-due step of SamMoney runs (up1 and mid1 False); this amount does not
        ' feed the grid totals or the tax.
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC25_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC25.KeyUp
        ' Same as TxtC12: only the amount due is rebuilt.
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC26_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC26.KeyUp
        ' Same as TxtC12: only the amount due is rebuilt.
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC35_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC35.KeyUp
        Try
            ' A lone "-" is left alone so the user can go on typing the number after it.
            If TxtC35.Text = "-" Then Exit Sub
            ' "-0" becomes "-" and the caret goes to the end, so a leading zero cannot stay after
            ' the minus.
            If TxtC35.Text = "-0" Then
                TxtC35.Text = "-"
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
        ' Runs all three SamMoney steps, as the total discount does.
        SamMoney(True, True, True)
    End Sub

    Private Sub txtC46_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC46.KeyUp
        ' The deposit box also runs all three SamMoney steps.
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC04Card_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04Card.KeyPress

        ' Acts only while the customer box can be typed in, the card box holds text and the key is
        ' Enter.
        If TxtC04.ReadOnly = False Then
            If TxtC04Card.Text.Trim <> "" Then
                If e.KeyChar = Chr(13) Then
                    Try
                        ' The card text is matched against the stored-value number C01 and the
                        ' card numbers C36 and C37; the first customer found is taken.
                        Dim sqlstr As String = " select Top 1 A01 from TBA037 where C01={0} or C36 ={0} or C37 ={0}"
                        sqlstr = String.Format(sqlstr, SqlInsert(TxtC04Card.Text, False))
                        Dim strs As String = Fun_GetData(AdoConn1, sqlstr, False)
                        ' On no match, the message is put in Err, the card box is cleared, and
                        ' Err.Raise jumps to the Catch, which shows it through ShowMsg.
                        If strs.Trim = "" Then
                            Err.Description = "無此卡片" & "【" & TxtC04Card.Text & "】"
                            TxtC04Card.Text = ""
                            Err.Raise(1)
                        End If
                        TxtC04.Text = strs
                        ' With cShow False, the customer is set without overwriting the orderer
                        ' and recipient boxes, and the card box is cleared for the next card.
                        DailyDaleGetCustomerData(TxtC04.Text, False)
                        TxtC04Card.Text = ""
                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, "", False)
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' prPrintStr holds the text cmdPrn prepared with PrnXA431 or PrnXA4ALL before starting
        ' PrintDocument1.
        PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub

#End Region

#Region "NOTE"
    Private Sub Txttax2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txttax2.DoubleClick
        SubTax2Click()
    End Sub
    Private Sub SubTax2Click()

        ' A toggle that works only while the box is editable. A non-zero tax becomes 0 and the
        ' taxed total Txttax3 becomes C15 minus C14; for example, 1050 and 0 give 1050. A zero tax
        ' is worked out again by custax. Only the amount due follows.
        If Txttax2.ReadOnly = False Then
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

        ' Tax lines are printed only when PuC19 is "A", the switch that also shows the tax boxes;
        ' otherwise "" is returned.
        If PuC19 = "A" Then

            Dim tax1, tax2, tax3 As String
            ' RTN True gives three lines, each a 10-wide label and a 10-wide right-aligned amount
            ' from PrnStr, joined by LineS(1). False gives one line with two spaces between the
            ' pairs. Either result passes through fw.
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
        ' Built with PrnStr the way printtax builds its lines: a 10-wide label, then a 10-wide
        ' right-aligned amount formatted by FormatRound.
        PrintNo = PrnStr(10, "現金：", False) & PrnStr(10, FormatRound(Txttax1.Text, True, False), True) & LineS(1) &
                  PrnStr(10, "刷卡：", False) & PrnStr(10, FormatRound(Txttax2.Text, True, False), True) & LineS(1) &
                  PrnStr(10, "回數券抵扣：", False) & PrnStr(10, FormatRound(Txttax3.Text, True, False), True) &
                  PrnStr(10, "儲值抵扣：", False) & PrnStr(10, FormatRound(Txttax3.Text, True, False), True)
        Return PrintNo
    End Function

#Region "NOTE"


    Private Sub TxtC12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC12.DoubleClick
        ' A toggle on the exact text "0". A non-zero amount is cleared. A zero amount takes cash
        ' C13 plus C25 and clears C25; for example, C13 1000 and C25 200 give C12 1200 and C25 0.
        ' Only the amount due follows.
        If TxtC12.Text <> "0" Then
            TxtC12.Text = "0"
        Else
            TxtC12.Text = (CDbl(TxtC13.Text) + CDbl(TxtC25.Text)).ToString
            TxtC12.Text = FormatRound(TxtC12.Text, False, False)
            TxtC25.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    Private Sub TxtC25_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC25.DoubleClick
        ' The same toggle the other way round: C25 takes C13 plus C12, and C12 becomes 0, so only
        ' one of the two holds the moved amount.
        If TxtC25.Text <> "0" Then
            TxtC25.Text = "0"
        Else
            TxtC25.Text = (CDbl(TxtC13.Text) + CDbl(TxtC12.Text)).ToString
            TxtC25.Text = FormatRound(TxtC25.Text, False, False)
            TxtC12.Text = "0"
        End If
        SamMoney(False, False, True)
    End Sub

    ''' <summary>Enter in the tax box takes the typed tax into the amount due.</summary>
    Private Sub Txttax2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txttax2.KeyPress
        ' vbCr is compared with the typed character; nothing happens while the box is locked.
        If e.KeyChar = vbCr AndAlso Txttax2.ReadOnly = False Then SamMoney(False, False, True)
    End Sub
    Private Sub Txttax2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txttax2.KeyUp
        If Txttax2.ReadOnly = False Then
            ' Recomputed on every key while the box holds text; emptying the box leaves the last
            ' amount due until a digit is typed.
            If Txttax2.Text <> "" Then
                SamMoney(False, False, True)
            End If
        End If
    End Sub
#End Region

    Private Sub CHVIS()
        ' With PuC22 "A", the C25/C26 boxes and their labels follow PuC140_BOOL, and C14 with its
        ' label follows PuC141_BOOL; with any other value all six are hidden.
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

        ' The scan box starts in code mode (ticked) when barcodes are not used, and in barcode
        ' mode otherwise.
        If Pub_use_barcode = False Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        ' When a default clerk is saved, the link that applies it (linkP) replaces the plain
        ' label.
        If pubPreEmp.Trim <> "" Then
            linkP.Visible = True
            LabelC05.Visible = False
        Else
            linkP.Visible = False
            LabelC05.Visible = True
        End If

    End Sub

    Private Sub cmdsercut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsercut.Click
        ' Service discounts (type "S"). The window is modal, and after it closes all three
        ' SamMoney steps rebuild the totals from the grids.
        Dim fm As New frmSaleOff
        fm.Owner = Me
        fm.Text = pub_服務折扣
        fm.pub_type1 = "S"
        fm.ShowDialog()
        SamMoney(True, True, True)
    End Sub

    Private Sub cmdprocut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprocut.Click
        ' Item discounts (type "I") also receive the customer code, which the service window is
        ' not given.
        Dim fm As New frmSaleOff
        fm.Owner = Me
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
        ' PuC21 is kept here and put back in FormClosed, so a change to that setting while this
        ' form is open does not outlive it.
        O_PUC21 = PuC21
        title1 = fw("訂單")
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & title1
        Me.Icon = AppFromIcon()
        ' The tax boxes and their labels appear only when PuC19 is "A", the same switch that
        ' custax and printtax read.
        For Each c As Control In {Txttax1, Txttax2, Txttax3, Labeltax1, Labeltax2, Labeltax3}
            c.Visible = (PuC19 = "A")
        Next
        Fun_Days.sub_FormLoadMose(True)
        Call Fun_frmAuto.SetFontSize(Me)
        ' When item pictures are shown, item rows are made as tall as the pictures.
        If Fun_Days.PubItemImageShow Then DataGridView2.RowTemplate.Height = Fun_Days.PuImageHight
        If Fun_Days.PubleTest Then Me.WindowState = FormWindowState.Maximized
        fun_出貨順序公版(ComboC52, False)
        ComboListsNotDB(ComboC45, {"1", "3"}, {fw("待出貨"), fw("已出貨")}) '訂單狀況
        Try
            ' Rights: without add or change, import (cmdInput) is also disabled; without query,
            ' printing is disabled.
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If pub_add1 = False Then cmdAdd.Enabled = False : cmdInput.Enabled = False
            If pub_edit1 = False Then cmdEdit.Enabled = False : cmdInput.Enabled = False
            If pub_del1 = False Then cmdDelete.Enabled = False
            If pub_qry1 = False Then cmdPrn.Enabled = False
            ' The kind list shows each code followed by its name (A01+C01).
            ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Combo_Warehouse(ComboC63, fun_ComboWarehouseTSQL("B"), "", Nothing, Nothing, Nothing, True)
            ' The purchase panel's branch starts on the user's warehouse.
            ComboLists(ComboC09, fun_ComboWarehouseTSQL("")) : ComboC09.SelectedValue = PuWarehouse '採購據點 of the purchase panel
            ComboA02.SelectedValue = "A"
            ComboC63.SelectedValue = PuWarehouse
            If PuC109 = "B" Then ComboC63.Visible = False : LabC63.Visible = False
            TxtBackDay.BackColor = SelectColor
            TxtBackDay.Text = Cdays()
            ' Three ways in. A caller's where clause turns off search and import. One order from
            ' gHelp also turns off add, with change and delete as the caller allows. Otherwise the
            ' default list is shown. When both a where clause and an order are given, the where
            ' clause wins.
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
            ' The key A01+A02 lets Rows.Find locate an order after a search (Cquest) or a save
            ' (cmdUpdate).
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01"), mydt1.Columns("A02")}
            myRS.DataSource = mydt1
            ' The list opens on its last order.
            myRS.MoveLast()
            myRS.ResetBindings(False)
            ' The current order is shown before Locks and SetButtons2 put the form in browse mode;
            ' myDataFlag is set to 0 only after that.
            subShowData(True, False)
            Locks()
            SetButtons2(True, True)
            CHVIS()
            PanelC108.Visible = (PuC108 = "A")
            myDataFlag = 0
            ' Sets dx_house and dx_house_name from the store box, as a user pick would, because
            ' setting SelectedValue in code does not raise SelectionChangeCommitted.
            ComboC63_SelectionChangeCommitted(ComboC63, EventArgs.Empty)
            ' gHelp_add opens straight in add mode. edit_state1 opens in change mode only when
            ' there is an order and cmdEdit is still enabled, so both the rights and PribolEdit
            ' apply.
            If my_autoadd Then subAdd()
            If edit_state1 AndAlso myRS.Count > 0 AndAlso cmdEdit.Enabled Then cmdEdit_Click(cmdEdit, EventArgs.Empty)
        Catch ex As Exception
            ' Any load error is shown and the form closes.
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
        ' Text boxes get half-width input, except the listed number and code boxes, where IME is
        ' turned off.
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC35,txtC36,txtC38,txtC40,txtC41,txtC46,txtC50,txtC51,TxtC04Card,TxtIn", ImeMode.Disable)
        ' The "no order yet" hint appears only while browsing an empty ACCESS database with
        ' Pub_access_havedata set; TimerMSG3 hides it.
        If myRS.Count = 0 AndAlso Pub_access_havedata AndAlso PubDBType = "ACCESS" AndAlso myDataFlag = 0 Then
            Labelmsg3.Visible = True : TimerMSG3.Enabled = True
        End If
    End Sub

    ''' <summary>The caller's tax mode (PuC21) comes back when the order form closes.</summary>
    Private Sub frmCustOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Restores the caller's PuC21 and frees the three tables.
        PuC21 = O_PUC21
        mydt1.Dispose() : mydt2.Dispose() : mydt3.Dispose()
    End Sub

    ''' <summary>The services and items grids share the room under the scan box (store type A: services on top).</summary>
    Private Sub frmCustOrder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimising is ignored. The first resize records the size; later width changes of more
        ' than 10 pixels rescale the form through SubAutoFromX.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width : PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
        ' The two grids share the height below the scan box. yBased is 7 pixels under TxtIn, and h
        ' is half of what is left after 40 pixels. For example, height 700 and yBased 120 give h
        ' 270: the top grid at 120, the bottom one at 391, and the group box 540 high at 115.
        Dim yBased As Integer = TxtIn.Top + TxtIn.Height + 7
        Dim h As Integer = CInt(Math.Round((Me.Size.Height - yBased - 40) / 2, 0))
        ' Store type "A" puts the services on top; any other type puts the items on top.
        Dim top As DataGridView = If(puStoreSaleType = "A", DataGridView1, DataGridView2)
        Dim bottom As DataGridView = If(puStoreSaleType = "A", DataGridView2, DataGridView1)
        DataGridView1.Width = GroupBox1.Left - 5 : DataGridView2.Width = GroupBox1.Left - 5
        top.Top = yBased : top.Height = h
        bottom.Top = yBased + h + 1 : bottom.Height = h
        GroupBox1.Height = h * 2 : GroupBox1.Top = yBased - 5
        ' reGVitem gets the item grid's new top, the shared width and the half height, with the
        ' normal picture height.
        reGVitem(DataGridView2, DataGridView2.Top, DataGridView1.Width, h, PuImageHight, ItemColImage, False)
        CheckBox2.Left = TxtIn.Left - CheckBox2.Width - 5
        ' Store type "B" with PuC110 "A" gives the items grid both halves and hides the services
        ' grid.
        If puStoreSaleType = "B" AndAlso PuC110 = "A" Then
            DataGridView2.Height = h * 2 : DataGridView1.Visible = False
        End If
    End Sub

    ''' <summary>F3 while the order is edited goes to the member card box (the 條碼卡/晶片卡/感應卡(F3) label).</summary>
    Private Sub frmCustOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F3 moves to the card box only while adding or changing, and only when the card panel is
        ' shown.
        If e.KeyCode = Keys.F3 AndAlso myDataFlag <> 0 AndAlso panC705.Visible Then TxtC04Card.Focus()
    End Sub

    Private Sub frmCustOrder_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F8 calls Power_show for this form's myFromID.
        If e.KeyCode = Keys.F8 Then Power_show(Me, True, myFromID)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Each move button does nothing on an empty list. When it cannot move, it shows the end
        ' message (1220 at the end, 1221 at the start); otherwise it shows the new order with its
        ' grids and totals.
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
            ' A failure puts the form back in browse mode (myDataFlag 0) and shows the error.
            subAdd()
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Changing is refused when the order was deleted meanwhile.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        ' Set to 2 before the check because ChackDataDelete returns "" at once in add mode. If the
        ' order was deleted meanwhile, the form goes back to 0.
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
            ' Nothing to delete on an empty list. The key is taken from the list row, not from the
            ' boxes.
            If myRS.Count <= 0 Then Exit Sub
            Dim A01 As String = myRS.Current("A01") & "", A02 As String = myRS.Current("A02") & ""
            ' The warehouse check and the closing-date check both raise through Err with their
            ' message, which the outer Catch shows.
            If Not fun_chack單據倉庫(ComboC63.SelectedValue, msg) Then Err.Description = msg : Err.Raise(1)
            If Not CheckCloseDate(ComboC63.SelectedValue & "", TxtC01.Text, msg, "") Then Err.Description = msg : Err.Raise(1)
            ' bol_del skips the confirmation; Cancel leaves without any change.
            If Not bol_del AndAlso MsgBox_fw(LanguageText("1219", "") & " " & A01, MsgBoxStyle.OkCancel, PuMsgHand) <> MsgBoxResult.Ok Then Exit Sub
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                ' Batch keys, combination parts, lines and services are deleted by A01 alone,
                ' before the header, which is deleted by A01 and A02. Everything runs in one
                ' transaction; any failure rolls it all back and goes on to the outer Catch.
                For Each tb As String In {"TBB011LGS", "TBB011LGR", "TBB011L", "TBB010L"}
                    SqlP_Exec(AdoConn1, "delete from " & tb & " where A01=?", A01)
                Next
                SqlP_Exec(AdoConn1, "delete from TBB009L where A01=? and A02=?", A01, A02)
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            ' xdel and mydtill_Item_Edit go back to gHelp's caller. Removing the row from mydt1
            ' moves the binding on, and the new current order is shown.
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
            ' fun_FormSQL gives the search statement and its columns. frmCustOrderQuest returns
            ' the picked order in aRet (1 the number, 2 the kind) and the rows of the list in
            ' aSel.
            Dim cSQLStr As String = fun_FormSQL(Me, colNames, colLen, aRet, aSel, False, "", False)
            If Not New frmCustOrderQuest().gHelp(Me.Text, cSQLStr, colNames, colLen, aRet, aSel, ComboA02.SelectedValue & "", ComboC63.SelectedValue & "") Then Exit Sub
            sub_FormLoadMose(True)
            mydt1.Clear()
            ' The list becomes the searched rows, and the position moves to the picked order
            ' through the A01+A02 key.
            mycnStr = fun_FormSQL_QuestToForm(Me.Name, aSel, False, "", "")
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {aRet(1), aRet(2)}))
            ' Ccopy shows the picked order as a new one (bolCopy resets the number and sets
            ' myDataFlag 1) and opens it for input, so saving adds a copy with the same lines.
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
        ' Moving is possible only while browsing. In input mode (bVal False) only cancel, save,
        ' new item and the two discount buttons show.
        For Each b As ToolStripItem In {cmdFirst, cmdPrevious, cmdNext, cmdLast}
            b.Enabled = bVal
        Next
        For Each b As ToolStripItem In {cmdAdd, cmdEdit, cmdDelete, cmdHelp, cmdPrn, cmdClose, cmdItem, CReport}
            b.Visible = bVal
        Next
        For Each b As ToolStripItem In {cmdCancel, cmdUpdate, cmdPAdd, cmdsercut, cmdprocut}
            b.Visible = Not bVal
        Next
        ' Search and copy appear only in browse mode, and only when the caller asks for them
        ' (WithQuest).
        Cquest.Visible = WithQuest AndAlso bVal
        Ccopy.Visible = WithQuest AndAlso bVal
    End Sub

    ''' <summary>Add mode: a blank order, numbered on saving, dated today, in the user's warehouse.</summary>
    Private Sub subAdd()
        ' The flag is set first so the grids filled by ShowGrid turn their cells into buttons;
        ' DataBindingComplete checks myDataFlag.
        myDataFlag = 1
        pub_ShowRecord(Me, Nothing)
        TxtA01.Text = "自動編號"
        ComboA02.SelectedValue = "A"
        TxtC01.Text = Cdays()
        ComboC63.SelectedValue = PuWarehouse
        ' Also set here because setting ComboC63 in code does not raise its
        ' SelectionChangeCommitted.
        dx_house = PuWarehouse
        If pubPreEmp.Trim <> "" Then ComboC05.SelectedValue = pubPreEmp
        ' The money boxes start at "0", the exact text the double-click toggles test for.
        For Each t As TextBox In {TxtC10, TxtC11, TxtC12, TxtC13, TxtC14, TxtC15, TxtC25, TxtC26, TxtC35, TxtC36, txtC46, Txttax1, Txttax2, Txttax3}
            t.Text = "0"
        Next
        ' Lines are filled before UnLocks, and the totals come last because SamMoney reads the two
        ' tables.
        ShowGrid()
        UnLocks()
        SetButtons2(False)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>While the order is being changed, the message when someone else has deleted it meanwhile.</summary>
    Private Function ChackDataDelete() As String
        ' A new order, or a blank number, has nothing to check.
        If myDataFlag = 1 OrElse TxtA01.Text.Trim = "" Then Return ""
        ' If the order is still in TBB009L under the same number and kind, it was not deleted.
        If SqlP_Get(AdoConn1, "select A01 from TBB009L where A01=? and A02=?", TxtA01.Text.Trim, ComboA02.SelectedValue & "") <> "" Then Return ""
        Return fw("此訂單已被刪除，無法更新!!")
    End Function

    ''' <summary>The current order of myRS (TBB009L) in the header, blank when there is none; with OpBoolShowGrid its services and
    ''' items (ShowGrid) and the totals. A copy keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        ' FullRow reads the whole TBB009L row again. An empty list passes Nothing, and
        ' pub_ShowRecord then blanks the header.
        Dim row As DataRowView = FullRow(AdoConn1, "TBB009L", If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing))
        pub_ShowRecord(Me, row)
        ' Any order shown sets PrileByCustOK, which gHelp returns. TxtC05 gets the clerk as
        ' ComboC05 displays it.
        If row IsNot Nothing Then TxtC05.Text = ComboC05.Text : PrileByCustOK = True
        If row IsNot Nothing AndAlso row.Row.Table.Columns.Contains("C63") Then dx_house = row("C63") & ""
        ' C47 names the payment method: empty shows 應收帳款; otherwise its name is read from
        ' TBB009AC.
        If row IsNot Nothing AndAlso row.Row.Table.Columns.Contains("C47") Then
            LabelC46.Text = Trim(row("C47") & "")
            LabC37.Text = If(LabelC46.Text = "", fw("應收帳款"), SqlP_Get(AdoConn1, "select C01 from TBB009AC where A01=?", LabelC46.Text))
        End If
        ' The sale link shows only when the order carries a sale number C33, which is kept in the
        ' link's Tag for linkC33_LinkClicked.
        linkC33.Tag = If(row IsNot Nothing AndAlso row.Row.Table.Columns.Contains("C33"), Trim(row("C33") & ""), "") : linkC33.Visible = (linkC33.Tag <> "")
        If OpBoolShowGrid Then
            ' Lines first, then totals, because SamMoney reads mydt2 and mydt3.
            ShowGrid()
            SamMoney(True, True, True)
        End If
        ' A copy keeps the header and lines just shown but takes a new number when saved.
        If bolCopy Then TxtA01.Text = "自動編號" : myDataFlag = 1
    End Sub

    Private Sub ComboC63_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        ' The store picked here is the one that stock and item lookups use (dx_house).
        dx_house = ComboC63.SelectedValue & ""
        dx_house_name = ComboC63.Text
    End Sub

    ''' <summary>Another order kind (A02) keeps the lines but numbers the order again on saving.</summary>
    Private Sub ComboA02_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA02.SelectionChangeCommitted
        ' Applies in add mode only; a saved order keeps its number.
        If myDataFlag = 1 Then TxtA01.Text = "自動編號"
    End Sub

    ''' <summary>Switches the scan box between item barcode and item code (Pub_use_barcode is the default).</summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' The caption tells which lookup the scan box uses.
        CheckBox2.Text = fw(If(CheckBox2.Checked, "代碼", "條碼"))
    End Sub

    ''' <summary>A cell value the grid cannot show is left as it is rather than raising the grid's dialog.</summary>
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError
        ' e.ThrowException False keeps the grid from raising the error.
        e.ThrowException = False
    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Puts the sums of the services grid in its header; in input mode the button cells are
        ' restored after every rebinding.
        getGVHeadSum(DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
        If myDataFlag <> 0 Then CG_DGTYPE(True, False)
    End Sub

    Private Sub DataGridView2_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        ' Skipped while leDaBiCo_dg2 is False, that is while lines are being added or changed, so
        ' the header sums are not redone at each rebinding.
        If Not leDaBiCo_dg2 Then Exit Sub
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)
        If myDataFlag <> 0 Then CG_DGTYPE(False, True)
    End Sub

    ''' <summary>Adds the items picked from the item sets as lines of the order.</summary>
    Private Sub cmdItem_Click(sender As Object, e As EventArgs) Handles cmdItem.Click
        Dim picked As String() = Nothing
        ' The picked item sets go into both tables through SaleICAdd at quantity 1, followed by
        ' all totals.
        If frmItemSetSelect.gHelp(picked) Then
            SaleICAdd(picked, mydt2, mydt3, DataGridView1, DataGridView2, ComboC05, ItemColImage, dx_house, "", 1D, 1)
            SamMoney(True, True, True)
        End If
    End Sub

    Private Sub cmdPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPAdd.Click
        ' Item maintenance opens modally; no lines or lists are reloaded afterwards.
        Dim frm As New frmItem
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>The discount is always negative: a positive amount is turned round when the box is left.</summary>
    Private Sub TxtC35_Leave(sender As Object, e As EventArgs) Handles TxtC35.Leave
        ' On leaving the box, text that is not a number becomes 0 and a positive amount turns
        ' negative; for example, 50 becomes -50.
        If Not IsNumeric(TxtC35.Text) Then TxtC35.Text = "0"
        If CDbl(TxtC35.Text) > 0 Then TxtC35.Text = (-CDbl(TxtC35.Text)).ToString
        SamMoney(True, True, True)
    End Sub

    Private Sub TxtC35_Enter(sender As Object, e As EventArgs) Handles TxtC35.Enter
        ' Entering selects the whole text so typing replaces it.
        TxtC35.SelectAll()
    End Sub

    ''' <summary>The order date is picked from the calendar while the order is edited.</summary>
    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        ' Locked while browsing.
        If TxtC01.ReadOnly Then Exit Sub
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    Private Sub TxtBackDay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBackDay.DoubleClick
        ' The purchase date of the purchase panel, which stays editable in every mode.
        TxtBackDay.Text = SelectDate(TxtBackDay.Text, "", False, False, False)
    End Sub

    Private Sub TimerMSG_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMSG.Tick
        ' Hides LabelMSG after its time and stops the timer.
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
        ' Only while editing: a click on the header of the first column explains how to add
        ' services.
        If myDataFlag = 0 OrElse Me.DataGridView1.RowCount <= 0 Then Exit Sub
        Dim mycol As Integer = e.ColumnIndex
        If mycol = 0 AndAlso e.RowIndex < 0 Then
            MsgBox_fw("項目名稱任意列點擊2下，即可新增項目。", MsgBoxStyle.OkOnly, "")
        End If
    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Nothing opens while browsing, and header rows are ignored. mydt2 is indexed by the
        ' grid's row index, which matches only while the grid shows mydt2 in its own order.
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim Get_CTable() As String = Nothing, Get_CTable2() As String = Nothing, c_item, strEMPName As String : c_item = "" : strEMPName = ""
        Dim mycol As Integer = e.ColumnIndex   '點選欄位
        Select Case mycol
            Case 1, 2     '查詢計價代碼
                Dim myform As New frmDailySaleSaleCode1 With {.Owner = Me}
                ' Picked price codes add the services to mydt2 and their materials to mydt3, note
                ' the materials on the services, and apply the customer's discounts (offtable)
                ' before the totals. Timer1 later clears leSeleLock.
                If myform.gHelp(Get_CTable, "1", "", False) Then
                    strEMPName = GetEmpIDName(TxtC04.Text.Trim)
                    SaleCodeAdd2(Get_CTable, Get_CTable2, mydt2, ComboC05, DataGridView1, "", 1, strEMPName, TxtC04.Text)
                    SaleItemAdd2(Get_CTable, Get_CTable2, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me, False, False, "", 1, strEMPName, ComboC63.SelectedValue)
                    fun_saleItem_服務用料備註(mydt2, mydt3)

                    If offtable(True, False, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1) = True Then
                        SamMoney(True, True, True)
                    End If

                    clstable(mydt2, "C01")   'Tag
                    set_salegrid_first(mydt2, DataGridView1, "C13")
                    SamMoney(True, True, True)
                    service_use_ch_color(DataGridView1, DataGridView2, True)
                    getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, True, Nothing, False)
                    Timer1.Enabled = True
                End If

            Case 12 '查詢技術人員代碼

                ' Needs a service code in column 1. The pick returns "code|_|name".
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                c_item = GetHelp("1", "1.2", "", "", "", "", True, ComboC63, "", TxtC04.Text.Trim)
                If c_item.Trim = "" Then Exit Sub
                Get_CTable = Split(c_item, "|_|")
                ' When there is a single row, it gets the staff at once.
                If mydt2.Rows.Count = 1 Then
                    mydt2.Rows(e.RowIndex).Item(11) = Get_CTable(0)
                    mydt2.Rows(e.RowIndex).Item(12) = Get_CTable(1)
                    Exit Sub
                Else
                    Dim k As Integer = 0
                    ' datatable_group counts the distinct C04 values in k. With at most one, the
                    ' user may set every row that has column 2 filled (1 is MsgBoxResult.Ok); with
                    ' more than one, or on Cancel, only the clicked row changes.
                    datatable_group(mydt2, k, "C04")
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
                ' Needs a service code. The stock picker returns its lines in get_salce.
                If Trim(mydt2.Rows(e.RowIndex).Item(1)) = "" Then Exit Sub
                Dim get_salce As DataTable = New DataTable : Dim c_Item3 As String = "", c_Item4 As String = "", c_Item5 As String = ""
                Dim myform As New frmItemSeAG, mybol As Boolean
                mybol = myform.gHelp(myitem, "0", "1", ComboA02.SelectedValue, c_Item5, dx_house, True, "1", Me, get_salce, False, ComboC63.SelectedValue)
                myform.Close() : myform.Dispose()
                If Not mybol Then Exit Sub
                ' The picked items become materials of this service, keyed by column 15 and the
                ' service code, and then the material notes are redone.
                c_Item3 = Trim(mydt2.Rows(e.RowIndex).Item(15))
                c_item = Trim(mydt2.Rows(e.RowIndex).Item(1))
                SaleItemAdd2_service_item(get_salce, c_Item3, c_item, mydt3, ComboC05, DataGridView2, 1, dx_house, 1, Me.Name, False, False, "", 1, c_Item4, ComboC63.SelectedValue)
                fun_saleItem_服務用料備註(mydt2, mydt3)
        End Select
    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 Then Exit Sub

        Select Case e.ColumnIndex
            ' Columns 1, 2 and 12 open pickers on double-click and get the pick colour. Columns 3,
            ' 4, 5 and 17 are typed in and start editing at once. Other cells keep the row colour.
            Case 1, 2, 12
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = SelectColor           '設定末端顏色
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

        ' Leaving a cell restores the row colour.
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor '設定末端顏色
        Select Case e.ColumnIndex
            Case 3, 4, 5, 17
                DataGridView1.BeginEdit(False)
        End Select

    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Clears the row error left by a rejected value once the cell passes.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Empty text and browse mode pass. Each failed check marks the row, cancels the edit back
        ' to the old value and shows the message.
        If myDataFlag = 0 OrElse e.FormattedValue.ToString.Length = 0 Then Exit Sub
        Dim headerText As String
        Select Case e.ColumnIndex
            Case 3  '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then

                    headerText = fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView1.Rows(e.RowIndex).ErrorText = headerText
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
                    Exit Sub
                End If
                ' A quantity of 0 or less is refused only while column 6 of the row is blank. For
                ' example, 0 with column 6 empty is refused, while -1 with column 6 filled passes.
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

        ' Keeps a service's price (3), amount (4), discount % (5) and quantity (17) in step; each
        ' change ends with all SamMoney steps.
        If myDataFlag = 0 Then Exit Sub
        Dim mycol As Integer
        mycol = e.ColumnIndex   '點選欄位
        Select Case mycol
            Case 3
                ' A new price resets the discount to 100, or to 0 for a price of 0, and the amount
                ' follows. For example, price 200 and quantity 2 give discount 100 and amount 400.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(3)) Then mydt2.Rows(e.RowIndex).Item(3) = 0
                If mydt2.Rows(e.RowIndex).Item(3) = 0 Then
                    mydt2.Rows(e.RowIndex).Item(5) = 0
                Else
                    mydt2.Rows(e.RowIndex).Item(5) = 100
                End If
                mydt2.Rows(e.RowIndex).Item(4) = RoundS(CDbl(mydt2.Rows(e.RowIndex).Item(3)) * CDbl(mydt2.Rows(e.RowIndex).Item(17)) * (CDbl(mydt2.Rows(e.RowIndex).Item(5)) / 100), intRound)
                SamMoney(True, True, True)
            Case 4
                ' A typed amount gives the discount: 300 over price 200 × quantity 2 is 0.75, so
                ' 75. A price of 0 gives 0.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(4)) Then mydt2.Rows(e.RowIndex).Item(4) = 0
                If CDbl(mydt2.Rows(e.RowIndex).Item(3)) > 0 Then
                    mydt2.Rows(e.RowIndex).Item(5) = RoundS((mydt2.Rows(e.RowIndex).Item(4) / (mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17))), 2) * 100
                Else
                    mydt2.Rows(e.RowIndex).Item(5) = 0
                End If
                SamMoney(True, True, True)
            Case 5
                ' Text that is not a number counts as 100 %. The amount is price × quantity ×
                ' discount/100, rounded to intRound places; for example, 200 × 2 × 80/100 = 320.
                If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(5)) Then mydt2.Rows(e.RowIndex).Item(5) = 100
                mydt2.Rows(e.RowIndex).Item(4) = Math.Round(mydt2.Rows(e.RowIndex).Item(3) * mydt2.Rows(e.RowIndex).Item(17) * (mydt2.Rows(e.RowIndex).Item(5) / 100), intRound)
                SamMoney(True, True, True)
            Case 17
                ' A new quantity recomputes the amount the same way; for example, 3 × 200 at 100 %
                ' gives 600. Text that is not a number counts as 0.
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
        ' Needs an order on screen; the number and kind come from the boxes.
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim A01 As String = TxtA01.Text.Trim, A02 As String = ComboA02.SelectedValue & "", str1 As String = ""
        Try
            ' Sets the order store's logo for printing. Finally puts it back to the user's
            ' warehouse and empties the three print tables.
            subLogoSet(ComboC63.SelectedValue & "", True, True)
            Select Case PuC13
                Case "A"
                    ' Layout A: the order goes into tbx, tby and tbz, PrnXA431 turns them into
                    ' text in str1, and PrintDocument1 prints that text through prPrintStr.
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    PrnXA431(Me, tbx, tby, tbz, str1, prPrintStr)
                    prPrintStr = str1
                    PrintDocument_print(PrintDocument1)
                Case "B", "C"
                    sub_PrnA58_78_SQL(tbx, tby, tbz, A01, A02, Me)
                    ' B prints on PrintDocument3 and C on PrintDocument2; both draw from the three
                    ' tables.
                    PrintDocument_print(If(PuC13 = "B", PrintDocument3, PrintDocument2))
                Case Else
                    Sub_PrnA4All_SQL(tbx, tby, tbz, A01, A02, Me)
                    ' Other layouts read the whole order. F goes through PrnExcelA4; the rest
                    ' print as text, with totals unless the layout is E.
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
        ' Draws from the tables that cmdPrn filled.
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
            ' In add mode the number is reset so that fun_save_報價單 numbers the order.
            If myDataFlag = 1 Then TxtA01.Text = "自動編號"
            LabelMSG.Visible = False
            sub_FormLoadMose(True)
            ' The order may have been deleted while it was being edited. Messages raised here are
            ' shown by the Catch from Err.Description.
            Dim strErr As String = ChackDataDelete()
            If strErr <> "" Then Err.Description = strErr : Err.Raise(1)
            ' Ends open cell edits so the last typed values reach mydt2 and mydt3 before they are
            ' saved.
            DataGridView1.EndEdit() : DataGridView2.EndEdit()
            If CheckEmailTXT(txtC42.Text) = False Then Err.Description = fw("email格式錯誤") : Err.Raise(1)
            ' The total discount must be 0 or negative; TxtC35_Leave already turns a typed
            ' positive value negative.
            If CDBL_X(TxtC35.Text) > 0 Then Err.Description = fw("總額折扣必須為負數") : Err.Raise(1)
            ' None of these amounts may be negative; for example, a deposit of -100 adds its
            ' message, while 0 passes. All messages are collected and raised together.
            For Each t In {({TxtC13, "現金金額"}), ({Txttax1, "未稅額金額"}), ({Txttax2, "稅額金額"}), ({txtC46, "訂金"}), ({TxtC36, "運費"})}
                If CDBL_X(CType(t(0), TextBox).Text) < 0 Then strErr &= fw("錯誤!!" & CStr(t(1)) & "必須大於 0 ") & strNewLine
            Next
            strErr &= ChackFun.ChackDay(TxtC01.Text, "日期", True)
            strErr &= ChackFun.ChackData(TxtC03.Text, "備註", 3000, False)
            strErr &= ChackFun.ChackData(TxtC49.Text, "訂購人", 60, False)
            strErr &= ChackFun.ChackData(ComboC63.SelectedValue & "", "據點", 5, True)
            ' The deposit may not exceed the total C15; for example, 1200 against 1000 is refused.
            If CDBL_X(txtC46.Text) > CDBL_X(TxtC15.Text) Then strErr &= fw("錯誤!!訂金不得超過總額。")
            ' An order without a customer is allowed, but a code that is given must exist.
            If TxtC04.Text.Trim <> "" AndAlso SqlP_Get(AdoConn1, "select A01 from TBA037 where A01=?", TxtC04.Text.Trim) = "" Then strErr &= fw("錯誤!!顧客代碼不存在!!") & strNewLine
            If strErr <> "" Then Err.Description = strErr : Err.Raise(1)

            ' dt1 has TBB009L's columns and no rows. Each column is filled from ComboXnn's
            ' SelectedValue; otherwise from TxtXnn when no such combo exists; otherwise, while
            ' changing, from the old row; otherwise "" or 0. For example, C63 comes from ComboC63,
            ' C03 from TxtC03, and a column with neither box keeps its saved value on a change. A
            ' combo without a selection falls back to the old value, not to a box of the same
            ' name.
            Dim dt1 As DataTable = SqlP_Table(AdoConn1, "select * from TBB009L where 1=0")
            Dim old As DataRowView = If(myDataFlag = 2 AndAlso myRS.Count > 0, FullRow(AdoConn1, "TBB009L", CType(myRS.Current, DataRowView)), Nothing)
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
                ' A non-text column holding text that is not a number gets 0.
                If c.DataType IsNot GetType(String) AndAlso Not IsNumeric(r(c) & "") Then r(c) = 0
            Next
            ' Key, payment method, untaxed amount and tax override what the boxes gave. A new
            ' order starts in state "1" with its creation time and user, and every save records
            ' the change time and user.
            r("A01") = TxtA01.Text.Trim : r("A02") = ComboA02.SelectedValue & ""
            If LabelC46.Text.Trim <> "" AndAlso dt1.Columns.Contains("C47") Then r("C47") = LabelC46.Text.Trim
            r("C31") = CDBL_X(Txttax1.Text) : r("C32") = CDBL_X(Txttax2.Text)
            If old Is Nothing Then r("C45") = "1" : r("C81") = dayHms : r("C83") = PubLoginID
            r("C82") = dayHms : r("C84") = PubLoginID
            ' Two extra columns, not part of TBB009L, carry the note boxes to fun_save_報價單.
            dt1.Columns.Add("txtPS", GetType(String)) : dt1.Columns.Add("txtPS1", GetType(String))
            r("txtPS") = txtPS.Text : r("txtPS1") = txtPS1.Text
            dt1.Rows.Add(r)

            Dim indeb As String = "", errmsg As String = ""
            ' One transaction covers the header, lines and combination parts. indeb receives the
            ' order's number, new or kept.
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
            ' When changing an order, or when the list was opened on a where clause or a single
            ' order, the list's query is reused with "or a.A01=number" added, so the saved order
            ' is in the list even if the clause leaves it out. Otherwise the default list is read.
            If myDataFlag = 2 OrElse my_whereTSQL <> "" OrElse PriByCustOrderID <> "" Then
                mycnStr = " select " & fun_FromTSQL.fun_FormColHand(Me.Name, False) & " " & Pub_SetWhereStr_from(mycnStr) & " " & Pub_SetWhereStr_where(mycnStr) &
                    " or (a.A01=" & SqlInsert(indeb, False) & ") " & Pub_SetWhereStr_order(mycnStr)
            Else
                mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            End If
            ' Browse mode is set before the list is refilled, so the rebinding handlers do not
            ' turn cells into buttons.
            myDataFlag = 0
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' The saved order is found again by number and kind.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {indeb, ComboA02.SelectedValue}))
            ' This order's clerk becomes the default clerk and is written to the settings file;
            ' linkP later applies it.
            If ComboC05.SelectedValue IsNot Nothing AndAlso pubPreEmp.Trim <> ComboC05.SelectedValue.ToString.Trim Then
                pubPreEmp = ComboC05.SelectedValue.ToString.Trim
                ini_rw("fang", "sPreEmp", pubPreEmp, True, True)
            End If
            subShowData(True, False)
            Locks()
            SetButtons2(True, True)
        Catch ex As Exception
            ' Validation and save errors alike are shown from Err.Description.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, PuMsgHand)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub
#End Region

#Region "商品明細 (as frmQuotation)"
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Column 0 removes the clicked service while editing; a single empty row has nothing to
        ' remove.
        If e.RowIndex < 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0 '=========刪除列
                If myDataFlag = 0 Then Exit Sub
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)

                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub
                Dim mStr As String = MBastIn.LanguageText("1219", "") & Fun_Days.strNewLine & (mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) & "，")

                If Fun_Days.MsgBox_fw(mStr & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") <> vbOK Then Exit Sub
                Dim ColC03Value As String = ""
                ' This service's materials (keyed by ColC20) are taken out of mydt3 first.
                ' HaveItem05 tells whether any were removed, in which case the item grid is
                ' rebound.
                ColC03Value = mydt2.Rows(e.RowIndex)(ColC01) & ""
                Dim gcolC20 As String = mydt2.Rows(e.RowIndex)(ColC20) & ""
                Dim HaveItem05 As Boolean = False
                '!!!!POS 服務用料 需判定是否套組商品移除!!!!!
                Fun_AppSale.fun_saleItem_服務用料商品移除(gcolC20, mydt3, HaveItem05)
                '!!!POS 全域 服務用料 已經移除!!!
                If HaveItem05 = True Then
                    Me.DataGridView2.DataSource = mydt3
                    Me.DataGridView2.Refresh()
                End If
                ' The last service is blanked instead of removed, so one empty line stays for
                ' input. Otherwise the row is removed and comp_start runs over both tables.
                If mydt2.Rows.Count = 1 Then
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC02) = 0
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC03) = 0
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC07) = 100
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC09) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC10) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC15) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC15Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC17) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC04Name) = ""
                    mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC22) = 1 '数量
                Else


                    mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    Dim CYC05V As String = ""
                    Fun_App.comp_start(mydt2, mydt3, Fun_Days.AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, CYC05V, Me.ComboC63.SelectedValue, True, True, True, 1)
                End If
                '刷新金額
                SamMoney(True, True, True)
                Fun_App.service_use_ch_color(DataGridView1, DataGridView2, False)


            ' 摘要 of a service. In browse mode the picked text is written at once to TBB010L C14
            ' for this order's line (A03); while editing it stays in mydt2 and is saved with the
            ' order.
            Case ColFlag 'C14
                If DataGridView1.RowCount <= 0 Then Exit Sub
                If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub
                Dim NotHaveNowItem As Boolean = (mydt2.Rows.Count = 1)
                If NotHaveNowItem And mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01).ToString.Trim = "" Then Exit Sub

                Dim frm As New frmQuotationFlag2
                frm.Owner = Me
                Dim ColC14Value As String = mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag)


                If Not frm.gHelp(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01), mydt2.Rows(DataGridView1.CurrentRow.Index)(ColC01Name), "0", ColC14Value) Then
                    Exit Sub
                Else
                    If myDataFlag = 0 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                        SqlExecP(Fun_Days.AdoConn1, "update TBB010L set C14=? where A01=? and A03=?", ColC14Value & "", TxtA01.Text.Trim, CDBL_X(mydt2.Rows(DataGridView1.CurrentRow.Index)(ColA03)))
                    Else
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(ColFlag) = ColC14Value
                    End If
                End If

            Case ColC43 '備註
                ' For services with a code only: the items picked become materials of this
                ' service, keyed by ColC20, and the notes and totals are redone.
                If Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01)) <> "" Then
                    Dim myA02V As String = ""
                    Dim myC95V As String
                    Dim myV As String = ""
                    Dim TmpDt As New DataTable
                    Dim frm As New frmItemSeAG
                    Dim isSelected As Boolean = frm.gHelp(Nothing, "0", "1", Me.ComboA02.SelectedValue, myV, dx_house, True, "1", Me, TmpDt, False, Me.ComboC63.SelectedValue)
                    frm.Close()
                    frm.Dispose()
                    If isSelected Then
                        myC95V = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC20))
                        Dim myC01V As String = Fun_App10.Trim(mydt2.Rows(e.RowIndex)(ColC01))
                        Fun_AppSale.SaleItemAdd2_service_item(TmpDt, myC95V, myC01V, mydt3, Me.ComboC05, Me.DataGridView2, ItemColImage, dx_house, 1, Me.Name, False, False, "", 1, myA02V, Me.ComboC63.SelectedValue)
                        '處理服務用料補上備註
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                        '服務、商品資料色彩 -------------------------------------------------------------------------------
                        Fun_App.service_use_ch_color(DataGridView1, DataGridView2, True)
                    End If
                End If
        End Select

    End Sub


    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        ' Only while editing: a header click on the first column explains how to add items.
        If myDataFlag = 0 Then Exit Sub  '非修改不執行
        If DataGridView2.RowCount <= 0 Then Exit Sub
        Dim column As Integer = e.ColumnIndex
        Select Case column
            Case 0
                If e.RowIndex < 0 Then
                    Fun_Days.MsgBox_fw("商品名稱任意列點擊2下，即可新增多筆商品。" & strNewLine2 & "點擊【單價】若呈現綠色，可直接輸入，也可點擊2下", MsgBoxStyle.OkOnly, "")

                    Exit Sub
                End If
                ' 再商品新增方法(SaleItemAdd)內設定，不使用這邊開啟

        End Select

    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        ' Header rows are ignored. Each case checks browse mode itself, except the picture, which
        ' opens at any time.
        If e.RowIndex < 0 Then Exit Sub
        Dim lb As Boolean
        Dim lsHelpS() As String = Nothing
        Dim lsHelpSX() As String = Nothing
        Dim lsHelp As String
        Dim vSql As String = ""
        Dim dt As New DataTable

        Select Case e.ColumnIndex
            Case ItemColC01, ItemColC01Name
                If myDataFlag = 0 Then Exit Sub
                Try
                    ' Setting leDaBiCo_dg2 False holds back grid 2's DataBindingComplete while
                    ' lines are added; Finally sets it back.
                    leDaBiCo_dg2 = False
                    ' With PuC274 "C", the sale-code picker returns items in lsHelpS and
                    ' combinations in lsHelpSX. Otherwise the item picker is used, and it may
                    ' return its lines in dt.
                    If PuC274 = "C" Then
                        Dim fsd As New frmDailySaleSaleCode2
                        fsd.Owner = Me : lb = fsd.gHelp(lsHelpS, lsHelpSX, "1", "", "", False, True, "False", "", Name) : fsd.Close() : fsd.Dispose()
                    Else
                        Dim fs As New frmItemSelectAll
                        fs.Owner = Me : lb = fs.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, False, ComboC63.SelectedValue, False) : fs.Close() : fs.Dispose()
                    End If
                    If lb Then
                        Call Me.Refresh()
                        Dim isim As Boolean = False
                        If dt.Rows.Count > 0 Then
                            isim = False
                        Else
                            isim = False
                        End If

                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAdd(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, isim, "", 1, strEmpID, ComboC63.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, leDaBiCo_dg2)

                        ' Promotions, combinations and the customer's discounts are applied only
                        ' when the picker returned no table rows.
                        If dt.Rows.Count <= 0 Then
                            pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                            If lsHelpSX Is Nothing = False Then SaleItemAddGroupTest(lsHelpSX, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)
                            offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
                        End If
                        Call SamMoney(True, True, True)
                        Call service_use_ch_color(DataGridView1, DataGridView2, False)
                        Call getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
                        ' leSeleLock and the two timers guard the grid briefly: CellContentClick
                        ' on the code and flag cells returns while they are set, and Timer1_Tick
                        ' clears leSeleLock.
                        Timer1.Enabled = True
                        TimerFIX.Enabled = True

                        Me.leSeleLock = True
                        DataGridView2_DataBindingComplete(DataGridView2, Nothing)
                    End If
                Catch ex As Exception
                    MsgBox(Err.Description)
                Finally
                    leDaBiCo_dg2 = True
                End Try

            Case ItemColC17
                ' Combination items, picked with the combination flag set in the picker, are added
                ' as combination lines, followed by promotions, discounts and totals as for single
                ' items.
                If myDataFlag = 0 Then Exit Sub

                Try
                    lb = frmItemSelectAll.gHelp(lsHelpS, "0", "1", ComboA02.SelectedValue, vSql, dx_house, True, "1", Me, dt, True, ComboC63.SelectedValue, False)
                    If lb Then
                        Call Me.Refresh()
                        Dim strEmpID As String = ""
                        strEmpID = GetEmpIDName(TxtC04.Text.Trim)
                        SaleItemAddGroupTest(lsHelpS, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, "", strEmpID, "", 1, 0)

                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                        offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
                        Call SamMoney(True, True, True)
                        Call service_use_ch_color(DataGridView1, DataGridView2, False)
                        Call getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)

                        leSeleLock = True
                        Timer1.Enabled = True

                    End If
                Catch

                End Try

            Case ItemColC05Name
                If myDataFlag = 0 Then Exit Sub

                Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                ' Needs an item code. A blank picked code clears the row's staff.
                If Trim(dr(ItemColC01)) = "" Then Exit Sub
                lsHelp = ShowHelp.GetHelp("1", "1.2", "", "space", "", "", True, ComboC63, "", TxtC04.Text.Trim())
                If lsHelp.Trim() = "" Then Exit Sub
                lsHelpS = Split(lsHelp, "|_|")
                If Trim(lsHelpS(0)) = "" Then
                    dr(ItemColC05) = "" : dr(ItemColC05Name) = ""
                    Exit Sub
                End If

                ' A single line gets the staff at once. With several, datatable_group counts the
                ' distinct C05 values in I: more than one changes only this line; otherwise the
                ' user may give the same staff to every line with a code.
                If mydt3.Rows.Count = 1 Then
                    dr(ItemColC05) = lsHelpS(0)
                    dr(ItemColC05Name) = lsHelpS(1)
                Else '多的
                    Dim I As Integer = 0
                    datatable_group(mydt3, I, "C05")
                    If I > 1 Then
                        dr(ItemColC05) = lsHelpS(0)
                        dr(ItemColC05Name) = lsHelpS(1)
                    Else
                        If MsgBox_fw(fw("全部一起變更為同人員？"), MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                            For I = 0 To mydt3.Rows.Count - 1
                                dr = mydt3.Rows(I)
                                If Trim(dr(ItemColC01)) = "" Then Continue For
                                mydt3.Rows(I)(ItemColC05) = lsHelpS(0)
                                mydt3.Rows(I)(ItemColC05Name) = lsHelpS(1)
                            Next
                        Else
                            dr(ItemColC05) = lsHelpS(0)
                            dr(ItemColC05Name) = lsHelpS(1)
                        End If
                    End If

                End If

            Case ItemColC03 ' 價格
                If myDataFlag = 0 Then Exit Sub

                ' The price window opens only on a cell that DataGridView2_CellEnter painted in
                ' SelectColor.
                If DataGridView2.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = SelectColor Then
                    Dim fv As New frmSaleOff2 : fv.Owner = Me : fv.Text = pub_價格設定
                    If fv.setPrice(mydt3, e.RowIndex, "", False, False, "") Then SamMoney(True, True, True)
                End If
            Case ItemColImage
                ' The picture file is built from Apppath, \Image\Item and the item code; a missing
                ' file opens nothing.
                Dim xpath As String = Apppath & "\Image\Item"
                Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                Dim mypic As String = xpath & dr(ItemColC01)
                If My.Computer.FileSystem.FileExists(mypic) Then
                    Call frmLoadImage.gHelp(mypic)
                End If

            Case 9, ItemCol有效日 '效期
                If myDataFlag = 0 Then Exit Sub

                Dim dr As DataRow = Nothing
                ' Combination lines have no batch or expiry date to choose.
                dr = mydt3.Rows(DataGridView2.CurrentRow.Index)

                ' 組合
                If Trim(dr(ItemColC17).ToString()) <> "" Then
                    MsgBox("組合品!!無批號與有效日可供選擇")
                    Exit Sub
                End If

                Dim s009 As String = Trim(dr(ItemColC01).ToString())
                Dim s9 As String = Trim(mydt3.Rows(DataGridView2.CurrentRow.Index)(9).ToString())
                Dim s10 As String = Trim(mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemCol有效日).ToString())

                Dim sSql2 As String
                ' The choice lists the item's stock rows at dx_house with non-zero C01, plus the
                ' line's present batch and date even at zero stock, so they stay choosable.
                If (s009.Trim() = "") Then
                    Exit Sub
                Else
                    ' 不含庫存為 0 ?? C01<>0
                    sSql2 = String.Format(" and a.A01={0} and a.A03={1} and a.C01<>0", SqlInsert(s009, False), SqlInsert(dx_house, False))
                End If

                If s9.Trim() <> "" Or s10.Trim() <> "" Then
                    sSql2 = sSql2 & String.Format(" or ( a.A01={0} and a.A03={1} and a.A04={2} and a.A05={3})", SqlInsert(s009, False), SqlInsert(dx_house, False), SqlInsert(s9, False), SqlInsert(s10, False))
                End If
                lsHelpS = Split(ShowHelp.GetHelp("TBB005GS_POS", "COL8", sSql2, "", "", "", True, Nothing, "", ""), "|_|")
                ' A full pick has 8 fields: 3 is the batch, 4 the expiry date and 7 the stock,
                ' which STKCOLOR then colours.
                If lsHelpS.Length = 8 Then
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(9) = Trim(lsHelpS(3))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemCol有效日) = Trim(lsHelpS(4))
                    mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemColINV) = CDBL_X(lsHelpS(7))
                    STKCOLOR(myDataFlag, ItemColC01, ItemColC01Name, ItemColC02, ItemColINV, DataGridView2, Me, True, mydt3)
                End If
            Case Else
                Return
        End Select
    End Sub
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' Colours cells by column while editing. SelectColor also marks where a double-click
        ' works, since CellDoubleClick checks it for the price window.
        If myDataFlag = 0 Then Return

        With DataGridView2
            Select Case e.ColumnIndex
                Case ItemColC01Name, ItemColC05Name, 9, ItemCol有效日   '(第五欄為有效日)
                    '「品名、列印名稱、庫存、有效日」，不可修改。
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.SelectColor

                Case ItemColC02, ItemColC06                              '數量 、折扣
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                    .BeginEdit(True)

                Case ItemColC04                                          '單價
                    ' With PuC951 "A", the ItemColC04 cell keeps the row colour and does not start
                    ' editing.
                    If Fun_Days.PuC951 = "A" Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Color.White
                    Else
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                        .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor
                        .BeginEdit(True)
                    End If

                Case ItemColC03     '金額
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = Fun_Days.UnLockColor

                    ' The ItemColC03 cell starts editing in every case, and its colour decides
                    ' whether a double-click opens the price window. A value equal to the row's
                    ' staffp column gives UnLockColor. Otherwise, staffp 0 gives SelectColor when
                    ' PuC52 is "B" or PuC715 is "A" and UnLockColor in other cases, and a non-zero
                    ' staffp gives SelectColor.
                    Dim InvQty As Double = CDBL_X(.Item(e.ColumnIndex, e.RowIndex).Value.ToString()) '此筆要修改金額
                    If InvQty = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) Then
                        .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                    Else
                        Dim StockQty As Double = CDBL_X(.Item(ItemColstaffp, e.RowIndex).Value.ToString()) '此筆庫存
                        If StockQty = 0 Then    '庫存為0
                            '庫存=0時, 如「允許0庫存銷售：否」，金額要鎖住 , 因為數量無法輸入0 '05/16
                            If Fun_Days.PuC52 = "B" Or Fun_Days.PuC715 = "A" Then
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                            Else
                                .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                            End If
                        Else                    '庫存>0時,隨便可以改。
                            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.SelectColor
                        End If
                    End If
                    .BeginEdit(True)

                Case Else
                    .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
                    .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            End Select
        End With

    End Sub

    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave

        If myDataFlag = 0 Then Return

        With DataGridView2
            ' Leaving a cell restores the row colour.
            .Item(e.ColumnIndex, e.RowIndex).Style.BackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor
            .Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = .Rows(e.RowIndex).DefaultCellStyle.BackColor

            Select Case e.ColumnIndex
                '品號改為唯讀
                Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                    .BeginEdit(False)
            End Select
        End With
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 Then Return
        ' Empty text passes. Rejected values mark the row, go back to the old value and show the
        ' message.
        If e.FormattedValue.ToString.Length = 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case ItemColC02 '數量
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC03 '金額
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case ItemColC04 '單價
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                Else
                    Dim myRow As DataRow = mydt3.Rows(e.RowIndex)   '資料集C1Table
                    ' A negative quantity needs a non-positive ItemColC04: quantity -1 with 100 is
                    ' refused, while -100 is accepted.
                    If CDBL_X(myRow(ItemColC02)) < 0 And CDBL_X(e.FormattedValue.ToString) > 0 Then '數量是負數時，金額不可正數。
                        Dim msg As String = fw("錯誤!!數量為負數,金額必須為負數。")
                        Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                        e.Cancel = True
                        DataGridView2.CancelEdit()                      'okay         
                        MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                End If
            Case ItemColC06 '折扣
                If Not IsNumeric_X(e.FormattedValue.ToString) Then
                    Dim msg As String = fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
                    Me.DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()                      'okay         
                    MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
        End Select

    End Sub

    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        ' Holds back DataBindingComplete during the recalculation; Finally sets it back only when
        ' leDBBiCo_dg2_Scroll is True.
        leDaBiCo_dg2 = False

        Try


            Select Case e.ColumnIndex
                Case ItemColC02                                     '數據 欄
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC02)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC02) = 0
                    ' A new quantity sets ItemColC04 = ItemColC03 × quantity × ItemColC06/100,
                    ' rounded to intRound_金額 places; for example, 150 × 2 × 90/100 = 270. Material
                    ' notes, offtoTBop, comp_start and promotions run on every quantity change.
                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)


                    Dim b As Boolean
                    If e.ColumnIndex = ItemColC02 Then
                        b = False
                    Else
                        b = True
                    End If

                    fun_saleItem_服務用料備註(mydt2, mydt3)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, b, e.RowIndex)

                    Dim InmainItem As String = ""
                    Dim B_opItem As Boolean = False

                    If comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, ItemColImage, InmainItem, ComboC63.SelectedValue, True, True, B_opItem) = False Then
                    End If
                    pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC03
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC03)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0

                    ' A new ItemColC03 resets the discount to 100 (0 when the value is 0) and
                    ' recomputes ItemColC04; for example, 120 × 3 = 360. Promotions rerun only
                    ' with PuC957 "A".
                    If mydt3.Rows(e.RowIndex).Item(ItemColC03) = 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 100
                    End If

                    mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) * (CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) / 100), intRound_金額)
                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)
                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If
                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC04
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC04)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0

                    ' A typed ItemColC04 gives the discount: 270 / 2 / 150 = 0.9, so 90. A zero
                    ' ItemColC03 or quantity gives 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)) <> 0 Then
                        If mydt3.Rows(e.RowIndex).Item(ItemColC02) <> 0 Then
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = RoundS(CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC04)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)) / CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC03)), 2) * 100
                        Else
                            mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                        End If
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                    End If


                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)

                Case ItemColC06
                    Dim dr As DataRow = mydt3.Rows(e.RowIndex)
                    If IsNumeric(dr.Item(ItemColC06)) = False Then mydt3.Rows(e.RowIndex).Item(ItemColC06) = 0

                    ' A discount gives ItemColC04 = ItemColC03 × discount/100 × quantity; a
                    ' discount of 0 makes it 0.
                    If CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC06)) <> 0 Then
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = RoundS(CDBL_X(mydt3.Rows(e.RowIndex).Item(ItemColC03)) * (mydt3.Rows(e.RowIndex).Item(ItemColC06) / 100) * CDbl(mydt3.Rows(e.RowIndex).Item(ItemColC02)), intRound_金額)
                    Else
                        mydt3.Rows(e.RowIndex).Item(ItemColC04) = 0
                    End If

                    offtoTBop("B", CType(DataGridView2.DataSource, DataTable), ComboC63.SelectedValue, True, e.RowIndex)

                    If PuC957 = "A" Then
                        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

                    End If

                    Call SamMoney(True)
                    Call fun_datagirdview_EnterNext(DataGridView2, e.ColumnIndex, e.RowIndex)
            End Select
        Catch ex As Exception

        Finally
            If leDBBiCo_dg2_Scroll = True Then leDaBiCo_dg2 = True
        End Try

    End Sub

    Private Sub DataGridView2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView2.KeyPress
        If myDataFlag = 0 Then Exit Sub
        If DataGridView2.RowCount <= 0 Then Exit Sub
        If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
        Select Case e.KeyChar
            Case Chr(Keys.Back)
                Select Case DataGridView2.CurrentCell.ColumnIndex
                    Case ItemColC01, ItemColC01Name

                End Select
        End Select
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Select Case e.ColumnIndex
                Case 0   ''Button ''1200 項目說明：
                    ' Column 0 removes the clicked line while editing, after confirmation (1 is
                    ' OK).
                    If myDataFlag = 0 Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim s As String
                    s = LanguageText("1219", "") & strNewLine
                    s = s & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "，"
                    s = s & "[" & mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim & "]"
                    Dim strcodeB As String
                    strcodeB = MsgBox_fw(s, MsgBoxStyle.OkCancel, "")
                    If strcodeB = 1 Then
                        ' The last line is blanked so one empty line stays. Otherwise it is
                        ' removed, comp_start reruns over both tables, and promotions are applied
                        ' again. Material notes and totals follow in both cases.
                        If mydt3.Rows.Count = 1 Then
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColImage) = Nothing
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC02) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColUnit) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC03) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC04) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC06) = 100
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC07) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC08) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC10) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC05) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC05Name) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColkindid) = ""
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColstaffp) = 0
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC17) = ""
                        Else
                            mydt3.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                            Dim message As String = ""
                            Fun_App.comp_start(mydt2, mydt3, AdoConn1, Me.DataGridView1, Me.DataGridView2, Me.ComboC05, ItemColImage, message, Me.ComboC63.SelectedValue, True, True, True, 1)

                            '折扣活動第二序號 用料帶出
                            pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
                        End If
                        Fun_AppSale.fun_saleItem_服務用料備註(mydt2, mydt3)
                        SamMoney(True, True, True)
                    End If
                Case ItemColC01 ''"品號"   品號 
                    ' Shows the line's item unless the click guard is on (leSeleLock or TimerFIX).
                    ' A combination line (C17 set) opens its parts at dx_house with the line's
                    ' quantity; any other line opens the item list.
                    If leSeleLock Then Exit Sub
                    If TimerFIX.Enabled = True Then Exit Sub
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim = "" Then Exit Sub
                    If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells("C17").Value.ToString.Trim <> "" Then
                        If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC17).Value.ToString.Trim = "" Then Exit Sub
                        Dim prgitemgro As frmItemGropList = frmItemGropList
                        prgitemgro.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01) & "", mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name) & "", Me.dx_house, Me.dx_house_name, mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC02) & "")

                    Else
                        Dim prgitem2 As prnItemList = New prnItemList
                        prgitem2.Owner = Me
                        prgitem2.gHelp(DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(ItemColC01).Value.ToString.Trim, "", "0")
                    End If
                Case ItemColFlag ''"標示"
                    ' 摘要 of an item line, under the same click guard. Finally clears leSeleLock
                    ' whichever case ran.
                    If leSeleLock Then Exit Sub
                    If DataGridView2.RowCount <= 0 Then Exit Sub
                    If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
                    Dim bolnoteLock001 As Boolean  '是否強制輸入品號
                    bolnoteLock001 = (mydt3.Rows.Count = 1)
                    If ((bolnoteLock001 = True) And mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01).ToString.Trim = "") Then Exit Sub
                    Dim dg1 As frmQuotationFlag2 = New frmQuotationFlag2
                    Dim samstr As Boolean
                    dg1.Owner = Me
                    Dim NoteCombo_Value1 As String = mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag)
                    samstr = dg1.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01), mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC01Name), "1", NoteCombo_Value1)
                    If samstr Then
                        If Me.myDataFlag = 0 Then
                            '' 輸入方式 0-輸入  1-查詢
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                            ' A line with a C17 value stores its flag in TBB011LGR and any other
                            ' line stores it in TBB011L, the row of the form's A01 and the line's A03.
                            Dim tb As String = If(Fun_App10.Trim(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColC17) & "") <> "", "TBB011LGR", "TBB011L")
                            SqlExecP(AdoConn1, "update " & tb & " set C18=? where A01=? and A03=?", NoteCombo_Value1 & "", Me.TxtA01.Text.Trim, CDBL_X(mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColA03)))
                        Else
                            mydt3.Rows(DataGridView2.CurrentRow.Index).Item(ItemColFlag) = NoteCombo_Value1
                        End If
                    End If
            End Select
        Catch ex As Exception
        Finally
            leSeleLock = False
        End Try
    End Sub

    Private Sub DataGridView2_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellMouseEnter
        ' Tooltips: an empty first line gives the hint for adding items. Otherwise the tooltip is
        ' the line's discount note C11, or 無折扣說明 when the note is blank.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If e.RowIndex > mydt3.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                If mydt3.Rows(0).Item(ItemColC01Name).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增商品")


                ElseIf mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim = "" Then
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt3.Rows(e.RowIndex).Item(ItemColC11).ToString.Trim

                End If
            Catch ex As Exception
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            Finally
                ' Clears leSeleLock on every hover, which can end the click guard before Timer1
                ' does.
                leSeleLock = False
            End Try
        End If

    End Sub
    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If e.RowIndex > mydt2.Rows.Count - 1 Then
            Exit Sub
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            Try
                ' The same tooltips for services, with the note in ColC18.
                If mydt2.Rows(0).Item(ColC01Name).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("任意列點擊滑鼠2下，新增服務")


                ElseIf mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim = "" Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Fun_frmAuto.fw("無折扣說明")
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = mydt2.Rows(e.RowIndex).Item(ColC18).ToString.Trim
                End If
            Catch ex As Exception
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = Err.Description
            End Try
        End If

    End Sub

#End Region

#Region "其他 (as frmQuotation)"
    ''' <summary>報價、Excel: the import panel (panOut1), which Button4 closes.</summary>
    Private Sub cmdInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        ' Toggles the import panel. When shown, it sits at the customer box's left edge, one pixel
        ' above the card panel, in front of other controls.
        panOut1.Visible = Not panOut1.Visible
        If panOut1.Visible Then panOut1.Left = TxtC04.Left : panOut1.Top = panC705.Top - 1 : panOut1.BringToFront()
    End Sub

    ''' <summary>Excel匯入: imports orders from Excel (frmCustOrderInput), then reloads the list on the last one.</summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' After the import window closes, the default list is read again and its last order shown.
        panOut1.Visible = False
        Dim frm As New frmCustOrderInput
        frm.Owner = Me
        frm.ShowDialog()
        Try
            mydt1.Clear()
            mycnStr = fun_FormSQL_formLoad(Me, "", "", False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>Enter after a customer code fills in the customer, its delivery and its payment method.</summary>
    Private Sub TxtC04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04.KeyPress
        ' Acts only on Enter with a code while editing; e.Handled keeps the Enter out of the box.
        ' cShow True copies the customer into the orderer and recipient boxes.
        If e.KeyChar <> vbCr OrElse myDataFlag = 0 OrElse TxtC04.Text.Trim = "" Then Exit Sub
        e.Handled = True
        DailyDaleGetCustomerData(TxtC04.Text.Trim, True)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Opens the customer's record.</summary>
    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked, TxtC04L.LinkClicked
        ' Needs a customer code.
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

    ''' <summary>訂單備註: the order's note, changed in the message screen outside of editing.</summary>
    Private Sub LKC03_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC03.LinkClicked
        ' Only while browsing an order with a number. frmMessage edits the note, and the
        ' last-editor label is read again when it reports a change.
        If myDataFlag = 1 OrElse myDataFlag = 2 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim stGetStr As String = TxtC03.Text
        Dim frm As New frmMessage
        frm.Owner = Me
        If frm.gHelp(TxtA01.Text, stGetStr, "4") Then
            TxtC03.Text = stGetStr
            LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "1", TxtA01.Text.Trim, "")
        End If
        frm.Close() : frm.Dispose()
    End Sub

    Private Sub LinkTax2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTax2.LinkClicked
        SubTax2Click()
    End Sub

    ''' <summary>直接出貨: opens the panel that ships the order, dated today.</summary>
    Private Sub linkC45_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC45.LinkClicked
        ' Only while browsing an order with a number; the date starts as today.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        txtOutD.Text = Cdays()
        panOut.Visible = True : panOut.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        panOut1.Visible = False
    End Sub

    ''' <summary>物流單號: opens the carrier's tracking page for the shipment number.</summary>
    Private Sub linkC60_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC60.LinkClicked
        Dim url As String = ""
        ' Needs both the carrier and the shipment number. On failure, url holds the message that
        ' is shown.
        If TxtC59.Text.Trim = "" OrElse TxtC60.Text.Trim = "" Then Exit Sub
        If Not pub_open_Logistics_http(TxtC59.Text.Trim, TxtC60.Text.Trim, True, url) Then MsgBox_fw(url, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>Picks the carrier (TBA104) and its route.</summary>
    Private Sub TxtC59_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC59.DoubleClick
        If TxtC59.ReadOnly Then Exit Sub
        ' Locked boxes do nothing. The pick returns "code|_|route", and the route box is emptied
        ' when no route comes back.
        Dim s As String = ShowHelp.GetHelp("TBA103", "COL2", "", "", "", "", True, Nothing, "", "")
        If s.Trim = "" Then Exit Sub
        Dim a() As String = Split(s, "|_|")
        TxtC59.Text = a(0) : TxtC62.Text = IIf(a.Length > 1, a(1), "")
    End Sub

    ''' <summary>A carrier code typed by hand drops the route picked for the previous one.</summary>
    Private Sub TxtC59_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC59.KeyUp
        ' Enter and Tab keep the route.
        If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Tab Then TxtC62.Text = ""
    End Sub

    ''' <summary>Once the short click guard after adding lines is over, the grids take clicks again.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Ends the click guard set after lines are added.
        Timer1.Enabled = False
        leSeleLock = False
    End Sub

    Private Sub TimerFIX_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFIX.Tick
        ' Only stops itself; while it runs, clicks on an item code are ignored.
        TimerFIX.Enabled = False
    End Sub

    ''' <summary>常用商品: the frequent items picked are added as lines for the order's customer, as the item picker adds them.</summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Only while editing; the picked codes go through AddItems.
        If myDataFlag = 0 Then Exit Sub
        Dim QQ() As String = Nothing, YY() As String = Nothing
        Dim frm As New frmDailySaleSaleCode2
        frm.Owner = Me
        If frm.gHelp(QQ, YY, "1", "", "", False, False, "2", "", Me.Name) Then AddItems(QQ)
    End Sub

    ''' <summary>Enter after a scanned barcode or typed code adds the item as a line.</summary>
    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIn.KeyPress
        ' Acts only on Enter with text while editing; e.Handled keeps the Enter out of the box.
        If e.KeyChar <> vbCr OrElse TxtIn.Text.Trim = "" OrElse myDataFlag = 0 Then Exit Sub
        e.Handled = True
        Try
            Dim dt1 As New DataTable, strG As String = ""
            ' CheckBox2's Tag and caption choose between code and barcode lookup. A failure raises
            ' its message; otherwise the first row found is added. Finally empties the box and
            ' keeps the focus for the next scan.
            If Not fun_TSQL_ItemBaCode(CheckBox2.Tag, CheckBox2.Text, Me.Name, TxtIn.Text, dt1, strG) Then
                Err.Description = strG
                Err.Raise(1)
            End If
            AddItems(New String() {dt1.Rows(0)("A01") & ""})
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TxtIn.Text = ""
            TxtIn.Focus()
        End Try
    End Sub

    ''' <summary>Double-clicking a header of the item grid switches it between its normal and its enlarged size.</summary>
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        DataGridView2.BringToFront()
        ' A top of 55 marks the enlarged state. Clearing PrevResizeX makes OnResize record the
        ' size again and lay both grids out as usual. Otherwise the item grid is enlarged to top
        ' 55 and the form height less 85, with big pictures.
        If DataGridView2.Location.Y = 55 Then
            PrevResizeX = 0
            OnResize(System.EventArgs.Empty)
        Else
            reGVitem(DataGridView2, 55, DataGridView1.Width, Size.Height - 85, PuBigImageHight, ItemColImage, True)
        End If
    End Sub

    ''' <summary>Item pictures are read once, on the first scroll of the item grid.</summary>
    Private Sub DataGridView2_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView2.Scroll
        ' ShowGrid2 sets load_pic_x back to 0 when it loads pictures, so the first scroll after
        ' each refill loads them again at PuImageHight, and later scrolls skip.
        If PubItemImageShow = False OrElse load_pic_x <> 0 Then Exit Sub
        grid_load_pic(DataGridView2, mydt3, ItemColImage, PuImageHight, "C01")
        load_pic_x += 1
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>報表: the order reports (訂單明細).</summary>
    Private Sub CReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CReport.Click
        Dim frm As New frmMainprnOrder
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    ''' <summary>卡片條碼: looks the typed card up (as Enter in the card box does), as frmQuotationEn; the link works once a card is typed.</summary>
    Private Sub lKC705C_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lKC705C.LinkClicked
        ' ChrW(Keys.Return) is character 13, the Enter the card handler tests for, so the same
        ' checks apply.
        TxtC04Card_KeyPress(TxtC04Card, New KeyPressEventArgs(ChrW(Keys.Return)))
    End Sub

    Private Sub TxtC04Card_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC04Card.TextChanged
        ' The link works only once a card has been typed.
        lKC705C.Enabled = TxtC04Card.Text.Trim <> ""
    End Sub

    Private Sub TxtC04_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC04.DoubleClick
        ' Locked boxes do nothing. cusqryhead opens the customer picker; a01_bedit True means a
        ' customer was picked, with its code in ArrMallname(1).
        If Me.TxtC04.ReadOnly = True Then Exit Sub
        Dim ss(), ArrMallname() As String
        Dim SumNewTotel2() As Double
        Dim a01_bedit As Boolean
        Dim Fun_message As String = ""
        Dim Fun_cocntrolview As String = ""
        Dim ctrview As System.Windows.Forms.Form
        Dim dtCus As New DataTable
        Call cusqryhead(ss, SumNewTotel2, ArrMallname, Nothing, a01_bedit, Fun_message, Fun_cocntrolview, ctrview, Nothing, Nothing, Me.TxtC04.Text, False, False, "")
        If a01_bedit = True Then

            ' With cShow True, promotions and the customer's discounts are then applied again to
            ' the lines, followed by the totals.
            DailyDaleGetCustomerData(ArrMallname(1), True)

            ''折扣活動第二序號 用料帶出
            pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)

            offtable(True, True, Me.TxtC04, mydt2, mydt3, Me.DataGridView2, ItemColImage, Me.DataGridView1, True, Me.ComboC05, Me.ComboC63.SelectedValue, 1)

            SamMoney(True, True, True)
        End If
        dtCus.Dispose()
    End Sub

    ''' <summary>The items picked or scanned as lines of the order, at the customer's prices, with the totals.</summary>
    Private Sub AddItems(ByVal codes() As String)
        ' Items are added at the store box's store with GetEmpIDName of the customer code,
        ' followed by the customer's discounts, totals, colours and header sums. The click guard
        ' is set here, and the timers end it.
        SaleItemAdd(codes, mydt3, ComboC05, DataGridView2, ItemColImage, dx_house, Me, False, False, "", 1, GetEmpIDName(TxtC04.Text.Trim), ComboC63.SelectedValue, TxtC04.Text, 1, 0, "", "", "", False, True, leDaBiCo_dg2)
        offtable(False, True, TxtC04, mydt2, mydt3, DataGridView2, ItemColImage, DataGridView1, True, ComboC05, ComboC63.SelectedValue, 1)
        SamMoney(True, True, True)
        service_use_ch_color(DataGridView1, DataGridView2, False)
        getGVHeadSum(DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, True, Nothing, False)
        leSeleLock = True
        Timer1.Enabled = True : TimerFIX.Enabled = True
    End Sub
#End Region

#Region "出貨 (as frmCustOrderIn2)"
    ''' <summary>The grids stay disabled while the shipping panel is shown.</summary>
    Private Sub panOut_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOut.VisibleChanged
        ' The grids are disabled while the ship panel is shown and enabled again when it hides.
        DataGridView1.Enabled = Not panOut.Visible : DataGridView2.Enabled = Not panOut.Visible
    End Sub

    ''' <summary>The invoice choices show only when an invoice is to be made on shipping.</summary>
    Private Sub ckinv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckinv.CheckedChanged
        ' Comboinv follows the tick box.
        Comboinv.Visible = ckinv.Checked
    End Sub

    Private Sub txtOutD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOutD.DoubleClick
        txtOutD.Text = ShowHelp.SelectDate(txtOutD.Text, "", False, False, False)
    End Sub

    Private Sub ckMail_CheckedChanged(sender As Object, e As EventArgs) Handles ckMail.CheckedChanged
        ' Ticking sets PuC202 to "B" and unticking sets it to "A"; nothing here puts back the
        ' earlier value when the panel closes.
        If ckMail.Checked Then
            PuC202 = "B"

        Else
            PuC202 = "A"
        End If
    End Sub

    Private Sub txtOutD_TextChanged(sender As Object, e As EventArgs) Handles txtOutD.TextChanged
        ' Acts only on a whole 10-character date while the box is shown, and rewrites the text as
        ' yyyy/MM/dd.
        If txtOutD.Text.Length = 10 AndAlso txtOutD.Visible Then
            If IsDate(txtOutD.Text) Then
                txtOutD.Text = FormatDay(txtOutD.Text, "yyyy/MM/dd")
                ' Today or blank shows no label. Another month (the yyyy/MM parts differ) and more
                ' than 5 days away shows red 非當月. Anything else shows navy 非今日; for example, the
                ' last day of the previous month seen on the 2nd.
                If txtOutD.Text.Trim = Today.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) Or txtOutD.Text.Trim = "" Then
                    LabelTODAY.Text = ""
                    LabelTODAY.Refresh()
                Else
                    If txtOutD.Text.Trim.Substring(0, 7) <> Today.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture).Substring(0, 7) And Math.Abs(DateDiff(DateInterval.Day, Convert.ToDateTime(txtOutD.Text.Trim), Today)) > 5 Then
                        LabelTODAY.ForeColor = Color.Red
                        LabelTODAY.Text = fw("(非當月)")
                        LabelTODAY.Refresh()
                    Else
                        LabelTODAY.ForeColor = Color.Navy
                        LabelTODAY.Text = fw("(非今日)")
                        LabelTODAY.Refresh()
                    End If
                End If
            Else
                LabelTODAY.Text = ""
                LabelTODAY.Refresh()
            End If
        End If
    End Sub
#End Region

#Region "日期、連結"
    ''' <summary>預計出貨日: picked from the calendar while the order is edited.</summary>
    Private Sub txtC70_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC70.DoubleClick, LKC70.LinkClicked
        ' Locked boxes do nothing; the link and a double-click on the box do the same thing.
        If txtC70.ReadOnly Then Exit Sub
        txtC70.Text = SelectDate(txtC70.Text, "", False, False, False)
    End Sub

    ''' <summary>預計到貨日: picked from the calendar while the order is edited (the box itself stays locked).</summary>
    Private Sub lblC69_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblC69.LinkClicked
        ' Works only while editing, because the box itself takes no input.
        If myDataFlag = 0 Then Exit Sub
        txtC69.Text = SelectDate(txtC69.Text, "", False, False, False)
    End Sub

    ''' <summary>物流商: the same carrier picker as a double click on the carrier box.</summary>
    Private Sub linkC59_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkC59.LinkClicked
        TxtC59_DoubleClick(TxtC59, EventArgs.Empty)
    End Sub

    ''' <summary>打單人員: the clerk set as the default (pubPreEmp) becomes the order's clerk.</summary>
    Private Sub linkP_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkP.LinkClicked
        ' Needs edit mode and a saved default clerk.
        If myDataFlag = 0 OrElse pubPreEmp.Trim = "" Then Exit Sub
        ComboC05.SelectedValue = pubPreEmp.Trim
    End Sub

    ''' <summary>The grids stay disabled while the import panel is shown.</summary>
    Private Sub panOut1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panOut1.VisibleChanged
        DataGridView1.Enabled = Not panOut1.Visible : DataGridView2.Enabled = Not panOut1.Visible
    End Sub

    ''' <summary>請款單: the payment requests noted against this order (frmDailySale opens them for the order of a sale).</summary>
    Private Sub Link_請款單_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_請款單.LinkClicked
        ' Needs an order. The order is shown again afterwards so that what was noted there
        ' appears.
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmPayment
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "", False, "", False)
        d.Close() : d.Dispose()
        subShowData(True, False)
    End Sub

    ''' <summary>零用金: the petty cash noted against this order.</summary>
    Private Sub Link_零用金_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_零用金.LinkClicked
        ' Same as the payment-request link, but for petty cash.
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmPettycash
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close() : d.Dispose()
        subShowData(True, False)
    End Sub

    ''' <summary>其他支出 (PuC836 "B"): the other expenses noted against this order.</summary>
    Private Sub LinkOterPay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOterPay.LinkClicked
        ' Same as the payment-request link; this form gets this one as its owner.
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmOtherDS
        d.Owner = Me
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close()
        subShowData(True, False)
    End Sub

    ''' <summary>傳: the vouchers noted against this order.</summary>
    Private Sub Linksummons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked
        ' Unlike the other note links, this one does not show the order again afterwards.
        If myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim d As New frmSummons
        d.gHelp_備註來源(AdoConn1.pu_GAflagType_訂單, TxtA01.Text.Trim, ComboC63.SelectedValue & "")
        d.Close() : d.Dispose()
    End Sub

    ''' <summary>維修租借: the repair tickets (frmRepair) or the lease tickets (frmLease), picked from a menu at the link.</summary>
    Private Sub LinkLab_IN_doc_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLab_IN_doc.LinkClicked
        Dim m As New ContextMenuStrip
        ' Each entry creates its form only when it is clicked.
        m.Items.Add(fw("維修單"), Nothing, Sub() OpenTickets(New frmRepair))
        m.Items.Add(fw("租借單"), Nothing, Sub() OpenTickets(New frmLease))
        m.Show(LinkLab_IN_doc, 0, LinkLab_IN_doc.Height)
    End Sub
    Private Sub OpenTickets(ByVal f As Form)
        ' Modal, with this form as owner, and disposed once closed.
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
    End Sub
#End Region

#Region "報價單轉訂單、收款"
    ''' <summary>The whole header (select * of table) of the list's row: the lists (fun_FormColHand) name only a few columns, and
    ''' pub_ShowRecord leaves the boxes of the others as they were. The list's row itself when the header is gone.</summary>
    Public Shared Function FullRow(ByRef DB As EZTSlogic.ClassDB, ByVal table As String, ByVal row As DataRowView) As DataRowView
        If row Is Nothing Then Return Nothing
        ' Reads by the list row's A01 and A02; when the header is gone, the list row itself comes
        ' back.
        Dim dt As DataTable = SqlP_Table(DB, "select * from " & table & " where A01=? and A02=?", row("A01") & "", row("A02") & "")
        Return If(dt.Rows.Count = 0, row, dt.DefaultView(0))
    End Function

    ''' <summary>
    ''' Turns the open quotation A01/A02 (C45 0 報價中) into an order dated byDay. A quotation of TBB009L (src "L") becomes the
    ''' order itself (C45 1, which the quotation list reads 已轉訂單 and the order list 待出貨); a foreign quotation (src "Q",
    ''' TBB009Q) is copied with its lines into a new order (C88 its number, C91 "Q", as an order keeps the document it came
    ''' from) and marked 1 已轉訂單. deposit, when given, is the order's 訂金 (C46). Returns the order's number, or "" with
    ''' refMsg when the quotation is not open any more.
    ''' </summary>
    Public Shared Function QuotationToOrder(ByRef DB As EZTSlogic.ClassDB, ByVal src As String, ByVal A01 As String, ByVal A02 As String, ByVal byDay As String,
                                            ByVal deposit As Object, ByRef refMsg As String) As String
        refMsg = ""
        ' A day that is not a date becomes today. The whole conversion runs in one transaction on
        ' DB's command.
        If Not IsDate(byDay) Then byDay = Cdays()
        Dim no As String = ""
        DB.objCmd.Transaction = DB.Cn.BeginTransaction()
        Try
            If src = "L" Then
                ' The update takes only an open (C45 '0') quotation with C48 'Y'. A second
                ' conversion therefore affects no row, no stays "", and refMsg reports that the
                ' quotation is no longer open.
                If SqlP_Exec(DB, "update TBB009L set C45='1',C01=? where A01=? and A02=? and C45='0' and C48='Y'", byDay, A01, A02) > 0 Then no = A01
            Else
                Dim q As DataTable = SqlP_Table(DB, "select * from TBB009Q where A01=? and A02=? and C45='0'", A01, A02)
                If q.Rows.Count > 0 Then
                    Dim dt1 As DataTable = SqlP_Table(DB, "select * from TBB009L where 1=0")
                    Dim r As DataRow = dt1.NewRow
                    For Each c As DataColumn In dt1.Columns
                        ' The copy takes each TBB009L column that TBB009Q also has and that is not
                        ' null; the rest get "" or 0.
                        r(c) = If(q.Columns.Contains(c.ColumnName) AndAlso Not IsDBNull(q.Rows(0)(c.ColumnName)), q.Rows(0)(c.ColumnName), If(c.DataType Is GetType(String), CObj(""), CObj(0)))
                    Next
                    r("C45") = "1" : r("C48") = "" : r("C88") = A01 : r("C91") = "Q"
                    r("C81") = dayHms() : r("C82") = dayHms() : r("C83") = PubLoginID : r("C84") = PubLoginID
                    dt1.Rows.Add(r)
                    Dim dt2 As DataTable = SqlP_Table(DB, "select * from TBB010Q where A01=? and A02=? order by A03", A01, A02)
                    Dim dt3 As DataTable = SqlP_Table(DB, "select * from TBB011Q where A01=? and A02=? order by A03", A01, A02)
                    ' Flag 1 saves the copy as a new order with the quotation's lines, and no
                    ' receives its number. A failure throws and rolls back.
                    If Not fun_save_報價單(DB, "frmCustOrder", 1, dt1, dt2, dt3, Nothing, no, refMsg) Then Throw New Exception(refMsg)
                    SqlP_Exec(DB, "update TBB009Q set C45='1' where A01=? and A02=?", A01, A02)
                    ' A02 comes from the copied row, which is the quotation's own kind.
                    A02 = r("A02") & ""
                    SqlP_Exec(DB, "update TBB009L set C01=? where A01=? and A02=?", byDay, no, A02)
                End If
            End If
            ' The deposit is written on either path when given. The commit also runs when nothing
            ' was converted, in which case it changes nothing.
            If no <> "" AndAlso deposit IsNot Nothing Then SqlP_Exec(DB, "update TBB009L set C46=? where A01=? and A02=?", CDBL_X(deposit), no, A02)
            DB.objCmd.Transaction.Commit()
            If no = "" Then refMsg = fw("此報價單已轉訂單或已失效")
        Catch ex As Exception
            ' Any failure rolls back and returns "" with the exception text.
            DB.objCmd.Transaction.Rollback()
            no = "" : refMsg = ex.Message
        End Try
        Return no
    End Function

    ''' <summary>報價單匯入 (cmdOD, TBB009L) / 國外報價單匯入 (cmdODEn, TBB009Q): the open quotation picked becomes an order, dated today, and is shown.</summary>
    Private Sub cmdOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOD.Click, cmdODEn.Click
        panOut1.Visible = False
        Dim A02 As String = ""
        ' sender decides the source: cmdODEn uses TBB009Q and cmdOD uses TBB009L. On success the
        ' list holds only the new order.
        Dim no As String = PickQuotationToOrder(If(sender Is cmdODEn, "Q", "L"), CType(sender, Button).Text, ComboA02.SelectedValue & "", ComboC63.SelectedValue & "", A02)
        If no <> "" Then ShowOrders(no, A02)
    End Sub

    ''' <summary>An open quotation (TBB009L, or TBB009Q for src "Q") picked in frmQuotationQuest(En): aRet(1) its number, aRet(2) its A02.</summary>
    Public Shared Function PickQuotation(ByVal src As String, ByVal title As String, ByVal A02 As String, ByVal wh As String, ByRef aRet() As String) As Boolean
        Dim n() As String = Nothing, w() As Double = Nothing, aSel() As String = Nothing
        ' The list shows only quotations that QuotationToOrder accepts (C45 '0', plus C48 'Y' for
        ' TBB009L), ordered by C53, A02 and A01.
        Dim sql As String = " select " & fun_FormColHand("frmQuotationQuest", True) & " from ((TBB009" & src & " a left join TBA007 b on a.C05=b.A01)" &
            " left join TBA106 h on a.C63=h.A01) where a.C45='0'" & If(src = "L", " and a.C48='Y'", "") & " order by a.C53,a.A02,a.A01"
        If src = "L" Then Return New frmQuotationQuest().gHelp(title, sql, n, w, aRet, aSel, A02, wh)
        Return New frmQuotationQuestEn().gHelp(title, sql, n, w, aRet, aSel, A02, wh)
    End Function

    ''' <summary>The open quotation (TBB009L, or TBB009Q for src "Q") picked in frmQuotationQuest(En) made an order (QuotationToOrder)
    ''' dated today; its number and A02, "" when none was picked or it could not be turned.</summary>
    Public Shared Function PickQuotationToOrder(ByVal src As String, ByVal title As String, ByVal A02 As String, ByVal wh As String, ByRef refA02 As String) As String
        Dim aRet() As String = Nothing
        ' A cancelled pick returns "" and leaves refA02 unchanged. A failed conversion shows its
        ' message, returns "" and still sets refA02.
        If Not PickQuotation(src, title, A02, wh, aRet) Then Return ""
        Dim msg As String = ""
        Dim no As String = QuotationToOrder(AdoConn1, src, aRet(1), aRet(2), Cdays(), Nothing, msg)
        If no = "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
        refA02 = aRet(2)
        Return no
    End Function

    ''' <summary>網購匯入: the web shops' orders into the program (EZRpWork.frmCustOrderInput_API_V2, as the main window's order button), then the list again.</summary>
    Private Sub cmdDeptInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeptInput.Click
        Dim fr1 As New EZRpWork.frmCustOrderInput_API_V2
        ' The login id and five settings, each converted through fun_truefalse01, joined by "/a".
        Dim strPara As String = PubLoginID.Trim() + "/a" + fun_truefalse01(pub_size_color) + "/a" + fun_truefalse01(Pub_USE_XYZ012) + "/a" +
            fun_truefalse01(Pub_USE_XYZ013) + "/a" + fun_truefalse01(XYZ013_SHOWMSG) + "/a" + fun_truefalse01(XYZ012_SHOWMSG)
        Dim strErr As String = ""
        ' A failure is shown, and the list is read again either way.
        If Not fr1.gHelp_EZ(AdoConn1, strPara, strErr) Then MsgBox_fw(strErr, MsgBoxStyle.OkOnly, "")
        fr1.Dispose()
        ShowOrders()
    End Sub

    ''' <summary>The orders of the list (only order no when given) again, on the last one.</summary>
    Private Sub ShowOrders(Optional ByVal no As String = "", Optional ByVal A02 As String = "")
        Try
            mydt1.Clear()
            ' fun_FormSQL_formLoad with no and A02 limits the list to that order; blank values
            ' give the default list.
            mycnStr = fun_FormSQL_formLoad(Me, no, A02, False, "", "", False, "")
            AdoConn1.objCmd.CommandText = mycnStr : AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd : AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1 : myRS.MoveLast() : myRS.ResetBindings(False)
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>訂金收款方式: the deposit's payment method (a TBB009AC code, C90) picked while the order is edited.</summary>
    Private Sub LinkLabC90_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabC90.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        ' The pick returns "code|_|name". Fewer than two parts, or a blank code, leaves the box
        ' unchanged.
        Dim a() As String = Split(ShowHelp.GetHelp("4", "COL2", "", "", "", "", True, Nothing, Me.Name, ""), "|_|")
        If a.Length < 2 OrElse a(0).Trim = "" Then Exit Sub
        TxtC90.Text = a(0).Trim : LinkLabC90.Text = a(1).Trim
    End Sub

    ''' <summary>未收款: the customers' receivables are collected (frmARToReverseAll), as the return screen's payment link; the order is shown again.</summary>
    Private Sub LabelPAYC90_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabelPAYC90.LinkClicked
        ' Only while browsing an order with a number.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim no As String = ""
        Dim f As New frmARToReverseAll
        f.Owner = Me
        f.gHelp(no)
        subShowData(True, False)
    End Sub

    ''' <summary>E-Mail通知: the shipping mail (form "3" of frmSMailMsg) for this order, as the repair screen.</summary>
    Private Sub lkMail_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lkMail.LinkClicked
        If TxtA01.Text.Trim = "" Then Exit Sub
        Dim ff As New frmSMailMsg
        ff.Owner = Me
        ' The number is put in quotes, with single quotes doubled and a trailing comma; for
        ' example, O'1 gives 'O''1',.
        ff.gHelp("'" & Replace(TxtA01.Text.Trim, "'", "''") & "',", "3", "訂單出貨", True, False, "xls", "", "")
    End Sub

    ''' <summary>簡訊通知: the SMS screen for this order, as the repair screen.</summary>
    Private Sub linkC170_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkC170.LinkClicked
        If myRS.Count = 0 Then Exit Sub
        ' The whole header goes to the SMS screen as a one-row copy of its table.
        Dim r As DataRowView = FullRow(AdoConn1, "TBB009L", CType(myRS.Current, DataRowView))
        Dim dt As DataTable = r.Row.Table.Clone
        dt.ImportRow(r.Row)
        Dim ff As New frmDSSendMsgX
        ff.Owner = Me
        ff.gHelp("", "", dt, True, False, 1)
    End Sub

    ''' <summary>查看 (銷售單號, C33): the sale the order was shipped as.</summary>
    Private Sub linkC33_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkC33.LinkClicked
        ' Needs a sale number in the Tag that subShowData set.
        If linkC33.Tag & "" = "" Then Exit Sub
        Dim f As New frmDailySale
        f.Owner = Me
        f.gHelp(linkC33.Tag & "", False, False, "", "")
    End Sub

    ''' <summary>收款方式: the order's payment method (a TBB009AC code, C47, kept in LabelC46 as frmDailySale keeps it) picked while the order is edited.</summary>
    Private Sub LabC37_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabC37.LinkClicked
        If myDataFlag = 0 Then Exit Sub
        ' LabelC46 keeps the code that cmdUpdate writes to C47, and LabC37 shows its name.
        Dim a() As String = Split(ShowHelp.GetHelp("4", "COL2", "", "", "", "", True, Nothing, Me.Name, ""), "|_|")
        If a.Length < 2 OrElse a(0).Trim = "" Then Exit Sub
        LabelC46.Text = a(0).Trim : LabC37.Text = a(1).Trim
    End Sub

    ''' <summary>A new order date (a whole yyyy/MM/dd) while the order is edited: the promotions of that day (fun_折扣活動 takes the
    ''' date) are checked again for the lines, as a new customer checks them (as frmCustOrderDelete).</summary>
    Private Sub TxtC01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.TextChanged
        ' Acts only while editing, and only on a whole valid date rather than on each partial key.
        If myDataFlag = 0 OrElse TxtC01.Text.Length <> 10 OrElse Not IsDate(TxtC01.Text) Then Exit Sub
        pub_折扣活動_加入(mydt3, mydt2, TxtC01.Text, ComboC63.SelectedValue, TxtC04.Text, ComboC05, DataGridView2, DataGridView1, ItemColImage, dx_house, Me.Name)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>Enter in a phone box of the orderer or the recipient, while the order is edited and has no customer yet, takes the
    ''' customer with that number (TBA037 C08/C09 for the mobile boxes, C07 for the phone boxes, the columns the boxes are filled from).</summary>
    Private Sub TxtC50_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC50.KeyUp, TxtC51.KeyUp, TxtC40.KeyUp, TxtC41.KeyUp
        Dim t As TextBox = CType(sender, TextBox)
        ' Needs Enter with text, while editing, with no customer chosen yet.
        If e.KeyCode <> Keys.Enter OrElse myDataFlag = 0 OrElse t.Text.Trim = "" OrElse TxtC04.Text.Trim <> "" Then Exit Sub
        Dim no As String
        ' The mobile boxes (TxtC50, TxtC40) match C08 or C09, and the phone boxes match C07. The
        ' first customer found is taken and copied into the order.
        If t Is TxtC50 OrElse t Is TxtC40 Then
            no = SqlP_Get(AdoConn1, "select A01 from TBA037 where C08=? or C09=?", t.Text.Trim, t.Text.Trim)
        Else
            no = SqlP_Get(AdoConn1, "select A01 from TBA037 where C07=?", t.Text.Trim)
        End If
        If no = "" Then Exit Sub
        DailyDaleGetCustomerData(no, True)
        SamMoney(True, True, True)
    End Sub

    ''' <summary>出貨 (the panel 直接出貨 opens): the order shown goes out on the panel's date, C68 實際出貨日, and its state C45
    ''' becomes '3' (已出貨 in the lists).</summary>
    Private Sub btnOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        ' Needs browse mode, an order with a number and a valid ship date. The change is a single
        ' update without a transaction.
        If myDataFlag <> 0 OrElse myRS.Count = 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        Dim msg As String = ChackFun.ChackDay(txtOutD.Text, "出貨日期", True)
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        Try
            SqlP_Exec(AdoConn1, "update TBB009L set C45='3',C68=? where A01=? and A02=?", txtOutD.Text.Trim, TxtA01.Text.Trim, ComboA02.SelectedValue & "")
            panOut.Visible = False
            subShowData(True, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>多種支付: the kinds paid (cash, card, stored value) are picked in PanelCA.</summary>
    Private Sub rbsu6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbsu6.CheckedChanged
        ' PanelCA follows the 多種支付 choice.
        PanelCA.Visible = rbsu6.Checked
    End Sub

    ''' <summary>訂金: the whole total as deposit, or none again, as the double-click on the card and stored-value amounts.</summary>
    Private Sub LinkLabel46_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel46.LinkClicked
        If txtC46.ReadOnly Then Exit Sub
        ' A toggle that does nothing on a locked box. A non-zero deposit becomes 0; a zero one
        ' becomes the whole total C15, for example 1000.
        txtC46.Text = If(CDBL_X(txtC46.Text) <> 0, "0", FormatRound(TxtC15.Text, False, False))
        SamMoney(False, False, True)
    End Sub

    ''' <summary>加入採購: shows (or hides) PanOut2, where this order's items become one purchase request, as frmOrderToPur's panel does for ticked orders.</summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Only while browsing an order with a number.
        If myDataFlag <> 0 OrElse TxtA01.Text.Trim = "" Then Exit Sub
        PanOut2.Visible = Not PanOut2.Visible
        PanOut2.BringToFront()
    End Sub

    ''' <summary>X closes the purchase panel.</summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        PanOut2.Visible = False
    End Sub

    ''' <summary>確認: this order's items become a purchase request of the panel's branch, date, supplier (TxtC91) and buyer.</summary>
    Private Sub ToPurButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToPurButton.Click
        Dim no As String = "", msg As String = ""
        ' The order number, quoted by SqlInsert, is the list of orders passed, with the branch
        ' from ComboC09, the date from TxtBackDay, the supplier from TxtC91 and TxtC08. The panel
        ' closes on success and stays open with the message on failure.
        If frmOrderToPur.fun_orderTopurchase(AdoConn1, SqlInsert(TxtA01.Text.Trim), Fun_App10.Trim(ComboC09.SelectedValue), TxtBackDay.Text.Trim, TxtC91.Text.Trim, TxtC08.Text.Trim, no, msg) Then
            MsgBox_fw(fw("選取資料已轉採購單。"), MsgBoxStyle.OkOnly, "")
            PanOut2.Visible = False
        Else
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>The purchase's supplier: one click (puC9001 "A") or else a double click opens the supplier list, as frmOrderToPur's TxtC02.</summary>
    Private Sub TxtC91_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC91.Click
        ' With puC9001 "A" the list opens on a single click; with any other value it opens on a
        ' double click.
        If puC9001 = "A" Then PickSupplierC91()
    End Sub
    Private Sub TxtC91_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC91.DoubleClick
        If puC9001 <> "A" Then PickSupplierC91()
    End Sub
    Private Sub PickSupplierC91()
        Dim nColumn() As String = {"", fw("代碼"), fw("名稱"), fw("簡稱")}
        Dim nWidth() As Double = {0, 1, 1, 1}
        Dim xField(3) As String, xRetField(3) As String
        ' Lists only suppliers with C19 'A'. A cancelled pick clears both the code and its name.
        Dim ok As Boolean = frmSupplierQuest.gHelp(LanguageText("1298", ""), " Select  a.A01,a.C01,a.C02  From TBA006 a Where 1=1  and a.C19='A'  order by a.A01  ", nColumn, nWidth, xField, xRetField, "A", False)
        TxtC91.Text = If(ok, xField(1), "")
        LKC02.Text = If(ok, xField(3), "")
    End Sub

    ''' <summary>Enter takes the first supplier whose code, name or short name holds the typed text.</summary>
    Private Sub TxtC91_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtC91.KeyPress
        If e.KeyChar <> Chr(13) OrElse TxtC91.Text.Trim = "" Then Exit Sub
        ' For example, typing AB takes the first supplier whose code, name or short name contains
        ' AB. With no match the box keeps the typed text and the name is cleared.
        Dim kw As String = "%" & TxtC91.Text.Trim & "%"
        Dim dt As DataTable = SqlTableP(AdoConn1, "select top 1 A01,C02 from TBA006 where A01 like ? or C01 like ? or C02 like ?", kw, kw, kw)
        If dt.Rows.Count > 0 Then TxtC91.Text = dt.Rows(0)(0) & ""
        LKC02.Text = If(dt.Rows.Count > 0, dt.Rows(0)(1) & "", "")
    End Sub

    Private Sub LKC02_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        ' Opens supplier maintenance modally; nothing here is read again afterwards.
        Dim xFrm As New frmSupplier
        xFrm.Owner = Me
        xFrm.ShowDialog()
    End Sub
    ''' <summary>蝦皮帳號變更: the shop's authorisation again (Fun_AppAPI.pub_蝦皮授權設定).</summary>
    Private Sub LinkLabSpoee_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabSpoee.LinkClicked
        pub_蝦皮授權設定(LinkLabSpoee.Text)
    End Sub
#End Region
End Class
