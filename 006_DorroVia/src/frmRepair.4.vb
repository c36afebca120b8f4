' Loads a customer's details, stored-value balance and current package into the repair form's
' labels, and recalculates money fields through SamMoney when amount boxes are edited or discounts
' change. It also splits totals into untaxed, tax and taxed amounts, builds tax text for
' printouts, and drives invoice and report printing. The customer lookup sets PPC61, which custax
' later reads to decide whether to tax. Each print routine fills the shared tables tbx, tby and
' tbz and sets prPrintStr before printing, because the PrintPage handler reads those values. After
' printing, the routine clears those tables.
Imports System.Drawing.Printing

Imports EZInvoice
Imports MessagingToolkit.QRCode.Codec
Imports System.Data.SqlClient

Imports EZTSlogic

Partial Public Class frmRepair
    Inherits System.Windows.Forms.Form

#Region "自動新增時取值"
    '撈出顧客資料的共用物件
    Private Sub DailyDaleGetCustomerData(ByVal byCustomerID As String,
                                       Optional ByVal cShow As Boolean = False)
        ' Runs three queries in one Try block. The first reads the customer row from TBA037 by
        ' A01, the second reads the stored-value balance from TBB144 by card number and ComboA02,
        ' and the third reads the earliest package row from TBB147. Together they build the text
        ' in TxtC04L and TxtC04L1 and their tooltips. With cShow True it also copies the contact
        ' fields into the TxtC37–TxtC51 boxes. The busy screen is always closed in Finally, even
        ' when ShowMsg reports an error.
        Dim strSql As String
        '查詢客戶資料庫
        Dim mydr As New DataTable
        'fun_get客戶靜態顯示資料 
        Dim mystr01S As String = ""
        'fun_get客戶儲值點數 
        Dim mystr02S As String = ""
        ' Passed to vip_show and later placed at the front of both tooltips.
        Dim myget04 As String = ""
        Dim strPrTy As String = "" '取得編號
        Dim mystr01SA As String = "" '取得優惠計算的參數
        Dim myvarA1 As String = ""
        '清空文字
        '讀取客戶資料
        lblLate.Text = ""
        '載入畫面
        sub_FormLoadMose(True)
        Try
            ' Uses C09 as C08 when C08 is blank. C20 and C40–C42 are wrapped with an empty-string
            ' default, and the Trim calls on those columns below depend on that.
            strSql = "select C01,C02,C07," & Ft_IIF("rtrim(C08)=''", "C09", "C08") & " as C08,C14,C15,C24,"
            strSql = strSql & "C31,C36,C37,C38,C39," & Ft_IIF_Isnull("C20", "''") & " as C20," & Ft_IIF_Isnull("C40", "''") & " as C40," & Ft_IIF_Isnull("C41", "''") & " as C41," & Ft_IIF_Isnull("C42", "''") & " as C42,C61 from TBA037 "

            strSql += " Where A01={0}"

            strSql = String.Format(strSql, SqlInsert(byCustomerID))
            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydr)
            ' With no customer row, PPC61 becomes "B", so custax treats the customer as taxable.
            ' TxtC24 keeps its old value, and the balance query below still runs with it.
            If mydr.Rows.Count <= 0 Then
                '無資料
                TxtC04L1.Text = ""
                txtPS.Text = ""
                txtPS1.Text = ""
                PPC61 = "B"
            Else
                If cShow Then
                    TxtC49.Text = Trim(mydr.Rows(0).Item("C02") & "")
                    TxtC37.Text = Trim(mydr.Rows(0).Item("C02") & "")
                    TxtC40.Text = Trim(mydr.Rows(0).Item("C08") & "")
                    TxtC50.Text = Trim(mydr.Rows(0).Item("C08") & "")
                    TxtC51.Text = Trim(mydr.Rows(0).Item("C07") & "")
                    TxtC41.Text = Trim(mydr.Rows(0).Item("C07") & "")
                    TxtC38.Text = Trim(mydr.Rows(0).Item("C31") & "")
                    TxtC39.Text = Trim(mydr.Rows(0).Item("C15") & "")
                    txtC42.Text = Trim(mydr.Rows(0).Item("C14") & "")
                End If
                ' custax reads this value: "A" turns tax off for this customer.
                PPC61 = Trim(mydr.Rows(0).Item("C61") & "")
                TxtC24.Text = Trim(mydr.Rows(0).Item("C01") & "")
                TxtC04.Text = byCustomerID
                ' Joins C02, C08 and C07, each followed by two spaces. For example, "X", "Y" and
                ' "Z" give "X  Y  Z  ".
                mystr01S = mydr.Rows(0).Item("C02").ToString.Trim & Space(2) & mydr.Rows(0).Item("C08").ToString.Trim & Space(2) & mydr.Rows(0).Item("C07").ToString.Trim & Space(2)
                vip_show(myget04, lblLate, mydr, TxtC04, Me)

                ' Only when PuC52 is "B" and C42 is not empty is C01 read from tba011PrTy and
                ' wrapped in brackets. For example, "G1" becomes "[G1]", which is added to the
                ' label text.
                If PuC52 = "B" Then
                    If Trim(mydr.Rows(0).Item("C42")) <> "" Then '有證號
                        strPrTy = Fun_GetData(AdoConn1, " select a.c01  from tba011PrTy a where a.a01=" & SqlInsert(Trim(mydr.Rows(0).Item("C42"))))
                        If strPrTy <> "" Then
                            strPrTy = "[" & strPrTy & "]"
                        End If
                    End If
                End If

                ' C41 alone is enough to enter this branch, but only C20 and C40 are shown. A row
                ' with only C41 set therefore leaves both boxes empty.
                If Trim(mydr.Rows(0).Item("C20")) <> "" Or Trim(mydr.Rows(0).Item("C40")) <> "" Or Trim(mydr.Rows(0).Item("C41")) <> "" Then
                    txtPS.Text = Trim(mydr.Rows(0).Item("C20"))
                    txtPS1.Text = Trim(mydr.Rows(0).Item("C40"))
                Else
                    txtPS.Text = ""
                    txtPS1.Text = ""
                End If

                ' Only when myDataFlag is 1 is ComboC05 reloaded, and C24 is used only if nothing
                ' is selected. A value the list rejects throws, and the selection is reset to "".
                If myDataFlag = 1 Then
                    '狀態列
                    setComboC05Value(ComboC05, True)
                    If ComboC05.SelectedValue & "" = "" Then
                        Try
                            ComboC05.SelectedValue = Trim(mydr.Rows(0).Item("C24") & "")
                        Catch ex As Exception
                            ComboC05.SelectedValue = ""
                        End Try
                    End If
                End If
            End If
            mydr.Clear()

            '080407修改儲值金
            strSql = " select C02 from TBB144 where A01={0}"
            strSql += " and A02={1}"

            strSql = String.Format(strSql, SqlInsert(TxtC24.Text), SqlInsert(ComboA02.SelectedValue))
            myvarA1 = Fun_GetData(AdoConn1, strSql)
            ' With no balance row and no card number, mystr02S stays empty. With card "A100" and
            ' balance 250, it becomes the label, then "A100", then the remaining-balance label,
            ' then FormatRound of 250.
            If myvarA1.Trim = "" Then
                If TxtC24.Text.Trim <> "" Then
                    mystr02S = fw("(儲值) ") & TxtC24.Text.Trim
                End If
            Else
                mystr02S = fw("(儲值) ") & TxtC24.Text.Trim & fw(" (餘)$") & FormatRound(myvarA1)

            End If
            mydr.Clear()

            ' Reset removes the previous query's columns so the join result brings its own C01 and
            ' C02 columns. Clear alone would keep the old schema.
            mydr.Reset()
            ' Only package rows with C03 above zero are used. Ordering by C02 ascending makes Top
            ' 1 the smallest C02. A C02 below Cdays gets the expired mark before it.
            strSql = " Select Top 1 e.C01,a.C02"
            strSql += " from ((((TBB147 a "
            strSql += " inner join TBA153 b on a.A02=b.A01 and a.A03=b.A02) "
            strSql += " inner join TBA015 c on b.A02=c.A01) "
            strSql += " inner join TBA015 d on b.A03=d.A01) "
            strSql += " inner join TBA151 e on b.A01=e.A01) "

            strSql += " where a.A01=" & SqlInsert(TxtC04.Text)
            strSql += " and a.C03 > 0"
            strSql += " order by a.C02"


            AdoConn1.objCmd.CommandText = strSql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydr)
            '因為有今天天數的安排,所以優惠會因為時間而改變
            If mydr.Rows.Count > 0 Then
                mystr01SA = "[" & mydr.Rows(0).Item("C01")
                If (mydr.Rows(0).Item("C02") < Cdays) Then
                    mystr01SA = mystr01SA & Space(1) & fw("※過期※") & mydr.Rows(0).Item("C02") & "]"
                Else
                    mystr01SA = mystr01SA & Space(1) & mydr.Rows(0).Item("C02") & "]"
                End If
            End If
            mydr.Clear()

            mydr.Reset()

            ' Both labels get the same text. The tooltips join the vip text, the balance text and
            ' the package text, with one space before the package text.
            TxtC04L.Text = mystr01S & strPrTy
            TxtC04L1.Text = mystr01S & strPrTy

            ToolTip2.SetToolTip(TxtC04L, myget04 & mystr02S & Space(1) & mystr01SA)
            ToolTip2.SetToolTip(TxtC04L1, myget04 & mystr02S & Space(1) & mystr01SA)

            ' Keeps lblLate 10 pixels to the right of TxtC04L, whatever width that label has.
            lblLate.Left = TxtC04L.Left + TxtC04L.Width + 10
        Catch ex As Exception
            ShowMsg(Me, ex, Err())
        Finally
            mydr.Dispose()
            '卸載並關閉畫面
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>
    ''' Any key in these amount boxes triggers a full recalculation.
    ''' </summary>
    Private Sub TxtC12_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC12.KeyUp
        SamMoney()
    End Sub

    Private Sub TxtC25_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC25.KeyUp
        SamMoney()
    End Sub


    Private Sub TxtC26_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC26.KeyUp
        SamMoney()
    End Sub

    ''' <summary>
    ''' Keeps TxtC35 negative. "-" alone waits for digits. "-0" is cut back to "-". Numeric text is
    ''' given one leading minus: "5" becomes "-5", "-05" becomes "-5" and "12" becomes "-12". Any
    ''' other text resets the box to "0". The first two cases return without recalculating.
    ''' </summary>
    Private Sub TxtC35_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC35.KeyUp
        Try
            If TxtC35.Text = "-" Then
                Exit Sub
            End If

            If TxtC35.Text = "-0" Then
                TxtC35.Text = "-"
                TxtC35.Select(TxtC35.Text.Length, 0)
            ElseIf IsNumeric(TxtC35.Text) Then
                ' For "-05", Replace("-0","-") gives "-5", removing the minus gives "5", and the
                ' prefix gives "-5". Select then moves the caret to the end so typing continues
                ' after the digits.
                TxtC35.Text = "-" & TxtC35.Text.Replace("-00", "-").Replace("-0", "-").Replace("-", "")
                TxtC35.Select(TxtC35.Text.Length, 0)
                ' This two-argument call is the same one used after the discount dialogs, where it
                ' is marked as forced.
                SamMoney(True, True)
            Else
                TxtC35.Text = "0"
                SamMoney(True, True)
            End If
            Exit Sub
        Catch ex As Exception
            TxtC35.Text = "0"
            SamMoney(True, True)
        End Try
    End Sub

    Private Sub TxtC36_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtC36.KeyUp
        SamMoney(True, True)
    End Sub


    Private Sub txtC46_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC46.KeyUp
        SamMoney(True, True)
    End Sub

    ''' <summary>
    ''' Pressing Enter looks up the first customer whose C01, C36 or C37 equals the typed card.
    ''' Nothing happens when TxtC04 is read-only or the box is empty.
    ''' </summary>
    Private Sub TxtC04Card_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC04Card.KeyPress
        If TxtC04.ReadOnly Then Exit Sub
        Dim sql As String
        Dim mystr As String
        If TxtC04Card.Text.Trim = "" Then Exit Sub
        If e.KeyChar <> Chr(13) Then Exit Sub
        Try
            sql = " select Top 1 A01 from TBA037 where C01={0} or C36 ={0} or C37 ={0}"
            sql = String.Format(sql, SqlInsert(TxtC04Card.Text))
            ' An empty result means no card matched. The box is cleared and the error is raised,
            ' which jumps to the Catch and is shown by ShowMsg.
            mystr = Fun_GetData(AdoConn1, sql)
            If mystr.Trim = "" Then
                Err.Description = "無此卡片【" & TxtC04Card.Text & "】"
                TxtC04Card.Text = ""
                Err.Raise(1)
                Exit Sub
            End If
            TxtC04.Text = mystr
            ' Calls the lookup with cShow False, so the contact boxes keep what the user entered.
            DailyDaleGetCustomerData(TxtC04.Text)
            TxtC04Card.Text = ""
        Catch ex As Exception
            ShowMsg(Me, ex, Err())
        End Try
    End Sub


    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Prints prPrintStr and tbx, so both must be filled before PrintDocument_print starts the
        ' job.
        Call PrintDocument1_Sub(sender, e, prPrintStr, tbx, Me)
    End Sub

#End Region

    '料金計算需要
    Private Sub Txttax2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txttax2.DoubleClick
        SubTax2Click()
    End Sub
    ''' <summary>
    ''' Toggles tax. A nonzero tax is set to 0, and the taxed total becomes C15 minus C14; for
    ''' example, 1050 and 50 give 1000, and Txttax1 is left unchanged. A zero tax is recomputed by
    ''' custax. SamMoney runs afterwards in both cases.
    ''' </summary>
    Private Sub SubTax2Click()
        If Txttax2.ReadOnly Then Exit Sub
        If CDBL_X(Txttax2.Text) <> CDbl("0") Then
            Txttax2.Text = "0"
            '取得稅額的總額
            Txttax3.Text = FormatRound(Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text))
        Else
            '依照稅額
            custax()
        End If

        SamMoney()
    End Sub
    ''' <summary>
    ''' The base amount is C15 minus C14. Tax is calculated only when PuC19 is "A" and the
    ''' customer's PPC61 is not "A". Otherwise the whole base goes into both the untaxed and the
    ''' taxed boxes with zero tax, and the tax link is disabled with the no-tax text for exempt
    ''' customers.
    ''' </summary>
    Private Sub custax()
        '取得計稅金額
        Dim strTemp As String = Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text)

        If (PuC19 = "A") And PPC61 <> "A" Then
            Dim x1 As String = ""
            Dim x2 As String = ""
            Dim x3 As String = ""
            '消費品項
            Dim onceA As Integer = (mydt3.AsEnumerable().Where(Function(x) x("free").ToString.Trim = "Y").Count())
            Dim x6 As String = (mydt3.AsEnumerable().Where(Function(x) x("free").ToString.Trim = "Y").Sum(Function(x) Convert.ToDecimal(x("C04")))).ToString()
            Dim isFreeTax As Boolean = False
            '計算稅額
            fun_get稅額計算(x1, x2, x3, strTemp, x6, onceA, isFreeTax)
            '未稅額
            Txttax1.Text = FormatRound(x1)
            '稅額
            Txttax2.Text = FormatRound(x2)
            '含稅總額
            Txttax3.Text = FormatRound(x3)

            Label37.Visible = isFreeTax
            LinkTax2.Enabled = True
            LinkTax2.Text = fw("稅額")
        Else

            '非稅額
            Txttax1.Text = FormatRound(strTemp)
            '無稅額
            Txttax2.Text = FormatRound("0")
            '含稅額
            Txttax3.Text = FormatRound(strTemp)
            If PPC61 = "A" Then
                LinkTax2.Enabled = False
                LinkTax2.Text = fw("顧客不計稅")
            Else
                LinkTax2.Enabled = True
                LinkTax2.Text = fw("稅額")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string unless PuC19 is "A". With RTN True it builds three lines, each with
    ''' a label and a value padded by PrnStr to width 10. With RTN False all three pairs go on one
    ''' line, separated by two spaces.
    ''' </summary>
    Private Function printtax(ByVal RTN As Boolean) As String
        Dim strTemp As String = ""
        If PuC19 = "A" Then
            '現金
            If RTN Then
                strTemp = PrnStr(10, "未稅額：", False) & PrnStr(10, FormatRound(Txttax1.Text, True), True) & LineS(1) & PrnStr(10, "稅額：", False) & PrnStr(10, FormatRound(Txttax2.Text, True), True) & LineS(1) & PrnStr(10, "含稅總額：", False) & PrnStr(10, FormatRound(Txttax3.Text, True), True)
            Else
                strTemp = "未稅額：" & FormatRound(Txttax1.Text, True) & Space(2) & "稅額：" & FormatRound(Txttax2.Text, True) & Space(2) & "含稅總額：" & FormatRound(Txttax3.Text, True)
            End If
            printtax = fw(strTemp)
        Else
            printtax = ""
        End If
    End Function


#Region "列印刪除"


    '列印合計金額
    Private Function printsum() As String
        ' Builds four label and value pairs with PrnStr width 10. Line breaks appear only between
        ' the first three pairs.
        printsum = PrnStr(10, "現金：", False) & PrnStr(10, FormatRound(Txttax1.Text, True), True) & LineS(1) & PrnStr(10, "刷卡：", False) & PrnStr(10, FormatRound(Txttax2.Text, True), True) & LineS(1) & PrnStr(10, "回數券抵扣：", False) & PrnStr(10, FormatRound(Txttax3.Text, True), True) & PrnStr(10, "儲值抵扣：", False) & PrnStr(10, FormatRound(Txttax3.Text, True), True)
    End Function


#End Region
    ''' <summary>
    ''' If TxtC12 is not exactly "0", it is set to 0. Otherwise it takes C13 plus C25, and C25 is
    ''' set to 0; for example, 300 and 200 make C12 500. Text such as "0.00" counts as nonzero.
    ''' </summary>
    Private Sub TxtC12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC12.DoubleClick
        If TxtC12.Text <> "0" Then
            TxtC12.Text = "0"
        Else
            TxtC12.Text = CDbl(TxtC13.Text) + CDbl(TxtC25.Text)
            TxtC12.Text = FormatRound(TxtC12.Text)
            TxtC25.Text = "0"
        End If
        SamMoney()
    End Sub

    ''' <summary>
    ''' Mirror of the TxtC12 double-click: the combined amount moves into C25, and C12 is set to 0.
    ''' </summary>
    Private Sub TxtC25_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC25.DoubleClick
        If TxtC25.Text <> "0" Then
            TxtC25.Text = "0"
        Else
            TxtC25.Text = CDbl(TxtC13.Text) + CDbl(TxtC12.Text)
            TxtC25.Text = FormatRound(TxtC25.Text)
            TxtC12.Text = "0"
        End If
        SamMoney()
    End Sub


    Private Sub Txttax2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txttax2.KeyPress

    End Sub


    Private Sub Txttax2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txttax2.KeyUp
        If Txttax2.ReadOnly Then Exit Sub
        ' Blank text is skipped so SamMoney does not run while the box is empty.
        If Txttax2.Text = "" Then Exit Sub
        SamMoney()
    End Sub
    ''' <summary>
    ''' When PuC22 is "A", PuC140_BOOL controls the C25/C26 group and PuC141_BOOL controls the C14
    ''' group. Otherwise both groups are hidden. CheckBox2 is set to the opposite of
    ''' Pub_use_barcode, and only one of linkP and LabelC05 is shown, depending on pubPreEmp.
    ''' </summary>
    Private Sub CHVIS()
        '步驟(二)判斷顯示真假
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


        If Pub_use_barcode = False Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False

        End If
        If pubPreEmp.Trim <> "" Then
            linkP.Visible = True
            LabelC05.Visible = False
        Else
            linkP.Visible = False
            LabelC05.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the discount dialog in "S" mode and waits for it to close. The forced recalculation
    ''' then includes any discounts changed there.
    ''' </summary>
    Private Sub cmdsercut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsercut.Click
        Dim frm As New frmSaleOff
        With frm
            .Owner = Me
            .Text = pub_服務折扣
            .pub_type1 = "S"
        End With
        frm.ShowDialog()
        SamMoney(True, True) '強制進入
    End Sub

    ''' <summary>
    ''' Same as the service discount, but in "I" mode and with the current customer ID passed in.
    ''' </summary>
    Private Sub cmdprocut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprocut.Click
        Dim frm As New frmSaleOff
        With frm
            .Owner = Me
            .pub_type1 = "I"
            .cus_id = TxtC04.Text.Trim
            .Text = pub_商品折扣
        End With
        frm.ShowDialog()
        SamMoney(True, True) '強制進入
    End Sub

#Region "空白按鈕"


    ''' <summary>
    ''' Opens frmRepairPrn for the current order number and warehouse through gHelp. The logo is set
    ''' again for PuWarehouse afterwards.
    ''' </summary>
    Private Sub cmdPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrn.Click
        Dim frm As New frmRepairPrn
        With frm
            .Owner = Me
            .Labelwh.Text = ComboC63.SelectedValue & ""
        End With
        frm.gHelp(TxtA01.Text)
        subLogoSet(PuWarehouse)
    End Sub
#End Region

    '三聯式發票
    Friend Sub Sub_PrnA4()
        Dim str1 As String = ""

        ' Fills tbx, tby and tbz. PrnXA431 then writes the text into str1, which is copied to
        ' prPrintStr before printing because PrintPage reads prPrintStr.
        Call Sub_PrnA4_SQL(tbx, tby, tbz, TxtA01.Text.Trim, ComboA02.SelectedValue.ToString.Trim, Me)
        Call PrnXA431(Me, tbx, tby, tbz, str1, prPrintStr)
        prPrintStr = str1
        str1 = ""
        Call PrintDocument_print(PrintDocument1)

        ' The PrintDitll temp table is dropped after the print call.
        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "")

        tbx.Rows.Clear()
        tby.Rows.Clear()
    End Sub


    ''' <summary>
    ''' Uses the same TBB144 balance query as the customer lookup. No row gives 0.
    ''' </summary>
    Private Function fun_get_custMoney(ByVal strCid As String, _
                           ByVal strSid As String) As Double
        Dim str1 As String = ""
        Dim str2 As String = ""

        '080407修改儲值金
        str1 = " select C02 from TBB144 where A01={0}"
        str1 += " and A02={1}"

        str1 = String.Format(str1, SqlInsert(strCid), SqlInsert(strSid))
        str2 = Fun_GetData(AdoConn1, str1)
        If str2 = "" Then
            str2 = "0"
        End If
        Return CDbl(str2)
    End Function
    Private Sub Sub_PrnA4All(ByVal bolAll As Boolean)
        Dim str1 As String = ""

        Call Sub_PrnA4All_SQL(tbx, tby, tbz, TxtA01.Text.Trim, ComboA02.SelectedValue.ToString.Trim, Me)
        ' When PuC13 is "F", the data goes to an Excel export instead of the printer. The temp
        ' table is dropped on both paths.
        If PuC13 = "F" Then
            Call PrnExcelA4(tbx, tby, tbz, Me)
        Else

            Call PrnXA4ALL(bolAll, Me, tbx, tby, tbz, str1, prPrintStr)
            prPrintStr = str1
            str1 = ""
            Call PrintDocument_print(PrintDocument1)

        End If
        Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "")

        tbx.Rows.Clear()
        tby.Rows.Clear()
        tbz.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Prints through PrintDocument2 and then clears all three tables. No temp table is dropped
    ''' here.
    ''' </summary>
    Private Sub Sub_PrnA58()
        Call sub_PrnA58_78_SQL(tbx, tby, tbz, TxtA01.Text.Trim, ComboA02.SelectedValue.ToString.Trim, Me)
        Call PrintDocument_print(PrintDocument2)

        tbx.Rows.Clear()
        tby.Rows.Clear()
        tbz.Rows.Clear()
    End Sub


End Class
