' Code-behind for a point-of-sale daily sales form. It builds receipt summary text, opens customer
' lookup, turns a sold item into an exchange, selects the salesperson, refreshes the two sales
' grids after binding, and switches payment modes. Every payment button goes through one handler
' keyed on sender.Name. That handler calls Sub_direct and sets the payment code in LabelC46 and
' its caption in LabelC37, sometimes after a numeric pad. It then fills lcd1/lcd2 for show_lcd and
' ends with Set_first. Salesperson changes write the shared GP員工碼/GP員工姓名 pair, update TxtC05 and
' ComboC05, then rerun Sub_當日最新交易序號.
Imports EZTDLL._Public
Imports EZTDLL._Public.Fun_Print
Imports EZTDLL._Public.Fun_SaleTimer
Imports EZTDLL._Public.Fun_App104
Imports EZTDLL.EZTextToPrinter
Imports System.Drawing.Printing
Imports System.Data.OleDb
Partial Public Class frmDailySalePOSEZ
    Inherits Form
#Region "列印"
    ''' <summary>
    ''' Each receipt line pairs a label and the FormatRound value of a tax textbox, both padded to
    ''' width 10 by PrnStr, and LineS(1) separates the first lines.
    ''' </summary>
    Private Function printsum() As String
        Dim strTmp As String = ""
        strTmp += PrnStr(10, fw("現金："), False) + PrnStr(10, FormatRound(Txttax1.Text, True, False), True) + LineS(1)
        strTmp += PrnStr(10, fw("刷卡："), False) + PrnStr(10, FormatRound(Txttax2.Text, True, False), True) + LineS(1)
        strTmp += PrnStr(10, fw("回數券抵扣："), False) + PrnStr(10, FormatRound(Txttax3.Text, True, False), True)
        strTmp += PrnStr(10, fw("儲值抵扣："), False) + PrnStr(10, FormatRound(Txttax3.Text, True, False), True)
        Return strTmp
    End Function
#End Region
#Region "會員相關"
    Private Sub TxtC04L1_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked
        ' Runs only when a customer code is present; SqlInsert turns the code into the SQL literal
        ' for TBA037.A01 before frmCusomer.gHelp is opened with that query.
        If TxtC04.Text <> "" Then
            Dim strT As String = "select A01 from TBA037 where A01=" & SqlInsert(TxtC04.Text, False) & ""
            Dim Id As String = ""
            frmCusomer.gHelp(strT, Id)
            Set_first(True)
        End If
    End Sub
#End Region
#Region "換貨"
    ''' <summary>
    ''' The exchange acts on the row of mydt3 at DataGridView2.CurrentRow.Index, so grid row order
    ''' must match table row order. The user must confirm first.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Dim strMsg As String = fw("確定要將") & strNewLine2
        strMsg &= mydt3.Rows(DataGridView2.CurrentRow.Index)("C01Name") & strNewLine2 & fw("進行換貨?")
        If MsgBox1.funMsgbox(strMsg, "YesNo", "", "", "", True, False) Then
            Try
                '* 重新處理扣庫資料
                lblItem.Text = "" : mydt3.Rows(DataGridView2.CurrentRow.Index)("C02") = CDBL_X(mydt3.Rows(DataGridView2.CurrentRow.Index)("C02")) * -1 '* 站存 移至SamMoney
                ' Negating both quantity C02 and amount C04 makes the row count as returned. For
                ' example C02=2, C04=300 becomes -2, -300, and a second exchange on the same row
                ' flips it back.
                mydt3.Rows(DataGridView2.CurrentRow.Index)("C04") = CDBL_X(mydt3.Rows(DataGridView2.CurrentRow.Index)("C04")) * -1
                ' SamMoney is called after both columns are negated so it sees the new sign on
                ' each.
                SamMoney(True, True, True, True)
            Catch ex As Exception
            Finally : TxtIn.Focus()
            End Try
        Else
            Exit Sub
        End If
    End Sub
#End Region
#Region "員工"
    ''' <summary>
    ''' PuC385 "B" selects from a picker list; any other value asks for an employee number or card
    ''' number on keyboard1. Failures are raised with Err.Raise and shown from Err.Description in
    ''' the Catch.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        Try
            If Fun_Days.PuC385 = "B" Then '營業員在這選
                Dim arrTmp() As String = {}
                If SubSelEMP("請選擇販售人員", arrTmp, "", True) Then
                    ' "_clear" is the extra row SubSelEMP adds when opclear is True; picking it
                    ' clears the salesperson instead of setting one.
                    If Trim(arrTmp(0)) = "_clear" Then
                        GP員工碼 = "" : GP員工姓名 = ""
                    Else
                        GP員工碼 = arrTmp(0) : GP員工姓名 = arrTmp(1)
                    End If

                    ' PuC18 "A" shows only the name; otherwise TxtC05 shows the name, a space,
                    ' then the code.
                    If PuC18 = "A" Then
                        TxtC05.Text = GP員工姓名.Trim()
                    Else
                        TxtC05.Text = GP員工姓名.Trim() & " " & GP員工碼.Trim()
                    End If
                    ComboC05.SelectedValue = GP員工碼
                    Sub_當日最新交易序號(AdoConn1)
                End If
            Else
                Dim strkb As String = ""
                keyboard1.Text = fw("請輸入員工編號或員工卡號")
                keyboard1.lblTit.Text = fw("請輸入員工編號或員工卡號")
                keyboard1.ShowDialog()
                strkb = keyboard1.TextBox1.Text
                ' A blank entry, including closing the keyboard without typing, clears the
                ' salesperson without an error.
                If strkb = "" Then
                    GP員工碼 = "" : GP員工姓名 = ""
                Else
                    Dim strsql As String = "" : Dim StrA01 As String = "" : Dim strC02 As String = ""
                    Dim myDataTable As New DataTable : Dim myerrt As Boolean = False : Dim strErrt As String = ""

                    ' One query matches the input against either the employee code A01 or C33, and
                    ' top 1 keeps a single row if both match.
                    strsql = " select top 1 A01,C02 from TBA007 "
                    strsql += String.Format(" where A01={0}", SqlInsert(strkb, False))
                    strsql += String.Format(" or C33={0}", SqlInsert(strkb, False))
                    myDataTable = AdoConn1.GetDataTable(AdoConn1, strsql, strErrt)
                    ' A database error text is turned into a raised error so the Catch shows it.
                    If strErrt.Trim() <> "" Then Err.Description = strErrt : Err.Raise(1)
                    If myDataTable.Rows.Count >= 1 Then
                        StrA01 = Trim(myDataTable.Rows(0)("A01")).ToUpper
                        strC02 = Trim(myDataTable.Rows(0)("C02"))
                    Else : Err.Description = "輸入【員工編號或員工卡號】無此員工。" & vbCrLf2 & "請查明後再輸入一次。"
                        Err.Raise(1)
                    End If

                    ' Walks ComboC05 by setting SelectedIndex and comparing SelectedValue without
                    ' case. Only employees listed for this location are accepted.
                    For int_count As Integer = 0 To (ComboC05.Items.Count - 1)
                        ComboC05.SelectedIndex = int_count
                        If (Trim(ComboC05.SelectedValue).ToUpper = StrA01.ToUpper) Then
                            myerrt = True : Exit For
                        End If
                    Next
                    If myerrt = False Then : Err.Description = "此據點:無此員工資料。" & vbCrLf2 & "請查明後再輸入一次。"
                        Err.Raise(1)
                    Else
                        GP員工碼 = StrA01 : GP員工姓名 = strC02
                    End If

                End If
                ' Reached for both a found employee and a cleared one; a cleared pair leaves
                ' TxtC05 empty or a single space.
                If PuC18 = "A" Then
                    TxtC05.Text = GP員工姓名.Trim()
                Else
                    TxtC05.Text = GP員工姓名.Trim() & " " & GP員工碼.Trim()
                End If
                ComboC05.SelectedValue = GP員工碼
                Sub_當日最新交易序號(AdoConn1)
            End If
            ' Skipped when an error is raised, so focus is reset only after a successful change.
            Set_first(True)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the picker SQL and returns True when the picked row is "_clear" or its code still
    ''' exists in TBA007. arrTemp gets the picked text split on "|_|", so "E01|_|name" gives {"E01",
    ''' "name"}.
    ''' </summary>
    Private Function SubSelEMP(ByVal strEtit As String, ByRef arrTemp() As String, Optional ByVal cusid As String = "", Optional ByVal opclear As Boolean = False) As Boolean
        Dim Id As String = ""
        Dim strT As String = ""
        Dim ck_t007wh As Boolean = ck_tba007wh(PuWarehouse)
        ' When ck_tba007wh is True for PuWarehouse, the list is limited to employees linked to
        ' that warehouse in TBA007WH. Either way, only rows with an empty C22 are listed.
        If ck_t007wh Then
            ' Single quotes in PuWarehouse are doubled so the value stays inside its SQL literal.
            strT = "select a.A01,a.C02 from TBA007 a inner join TBA007WH b on a.A01=b.A02 where a.C22='' and b.A01 ='" & Replace(PuWarehouse, "'", "''") & "'"
        Else
            strT = "select a.A01,a.C02 from TBA007 a where a.C22=''"
        End If
        ' A customer's linked employee (TBA037.C24) is added only when a customer code is given
        ' and the warehouse filter is on.
        If cusid <> "" And ck_t007wh Then
            strT = strT & " union all"
            strT = strT & " select a.A01,a.C02 from TBA007 a inner join TBA037 b on a.A01=b.C24 where b.A01 ='" & cusid.Trim.Replace("'", "''") & "'"
        End If

        If opclear Then
            strT = strT & " union all"
            ' The clear row comes from TBA021, so it appears only if TBA021 has at least one row.
            strT = strT & " select top 1 '_clear' as A01,'清除' as C02 from TBA021"
        End If
        ' ORDER BY 1 sorts the whole union by the code column.
        strT = strT & " order by 1"

        If PosEmp1.gHelp(Id, strT, strEtit, True) Then
            If Id.Trim() <> "" Then
                arrTemp = Split(Id, "|_|")
                If Trim(arrTemp(0)) = "_clear" Then
                    Return True
                Else
                    Dim strsql As String = ""
                    strsql = " select A01 from TBA007 "
                    strsql += String.Format(" where A01={0}", SqlInsert(arrTemp(0), False))
                    ' Rechecks the picked code against TBA007 before reporting success.
                    If Fun_Days.Fun_GetData(AdoConn1, strsql, False).Trim.Trim() <> "" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                Return False
            End If
        End If
        Return False
    End Function
#End Region
#Region "銷售清單2"
#Region "DB DataBindingComplete"
    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        ' The leDaBiCo_dg2 flag gates the refresh; when it is False, binding DataGridView2 does no
        ' layout work.
        If leDaBiCo_dg2 Then dg2_DataBindingComplete_sub()
    End Sub
    Private Sub dg2_DataBindingComplete_sub()
        Try
            ' RowTemplate.Height applies to rows created after it is set, so it comes before the
            ' summary and layout steps.
            DataGridView2.RowTemplate.Height = ItemColDisDelID
            getGVHeadSum(DataGridView2, mydt3, True, 2, 3, 4, False, Me, False)
            CG_DGTYPE(False, True)
            show_group()
            SETCOLOR(DataGridView2)
            chg_grid()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region
#Region "銷售清單1"
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Unlike DataGridView2, this grid turns column C43 into buttons and sets the height on
        ' each existing row.
        dg_type_to_btn(DataGridView1, "C43", True)
        With DataGridView1
            For ii As Integer = 0 To .Rows.Count - 1
                .Rows(ii).Height = ItemColDisDelID
            Next
        End With
        ' Summary for DataGridView1 uses mydt2 with column arguments 1, 2 and 17, against 2, 3, 4
        ' for DataGridView2.
        getGVHeadSum(DataGridView1, mydt2, False, 1, 2, 17, False, Me, False)
        CG_DGTYPE(True, False)
        show_group()
        chg_grid()
    End Sub
#End Region
#Region "Button Click"


    Private Sub RbP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbS.CheckedChanged, RbP.CheckedChanged
        ' The radio pair does nothing while ButtonCKPS is hidden.
        If ButtonCKPS.Visible = False Then Exit Sub '警告 該按鈕不顯示
        If sender.checked = True Then
            sender.FlatStyle = FlatStyle.Standard
            sender.ForeColor = Color.DarkRed
            ' RbP shows DataGridView2 and RbS shows DataGridView1. ButtonCKPS then offers
            ' switching to the other list.
            Select Case sender.Name
                Case "RbP"
                    DataGridView1.Visible = False
                    DataGridView2.Visible = True
                    ButtonCKPS.Text = fw("切換服務")
                    ButtonCKPS.Tag = fw("服務")
                Case "RbS"
                    DataGridView1.Visible = True
                    DataGridView2.Visible = False
                    ButtonCKPS.Text = fw("切換商品")
                    ButtonCKPS.Tag = fw("商品")
            End Select
        Else
            sender.ForeColor = Color.Black
            sender.FlatStyle = FlatStyle.Popup
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all payment and input buttons. is_OK_to_Focus starts True and most
    ''' branches clear it before Set_first. lcd1/lcd2 feed the customer display.
    ''' </summary>
    Private Sub rbCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbStoreAdd.Click, rbCash.Click, rbTID.Click, rbTpay.Click, rbStore.Click, rbCard.Click, rbTax.Click, rbAR.Click, rbTime.Click, rbPay.Click, rbPS1.Click, ButtonCOUNT.Click
        Dim is_OK_to_Focus As Boolean = True
        Select Case sender.Name
            Case "rbPay" '多種支付
                If ck_item() = False Then MsgBox1.funMsgbox("請先輸入購買項目", "Ok", "", "", "", True, False) : Exit Sub
                ' The current code, caption and checkbox are saved so they can be restored if the
                ' multi-payment dialog returns ocheck7 False.
                Dim strTmp1 As String = LabelC46.Text
                Dim strTmp2 As String = LabelC37.Text
                Dim strTmp3 As Boolean = CheckBoxPAY1.Checked

                Sub_direct("rbPay", LabelC37.Text)

                LabelC46.Text = "00000"
                LabelC37.Text = fw("多種支付")
                CheckBoxPAY1.Checked = False
                ' Puts the whole TxtC37 amount on the "00003" row and zero on the others. With
                ' TxtC37 at 500, "00003" gets 500 and "00001" gets "0".
                For ii As Integer = 0 To (mydtAR.Rows.Count - 1)
                    If mydtAR.Rows(ii)("A03") = "00003" Then
                        mydtAR.Rows(ii)("C01") = TxtC37.Text
                    Else
                        mydtAR.Rows(ii)("C01") = "0"
                    End If
                Next
                prisub_Multiplepayment()
                Dim ocheck7 As New Boolean : ocheck7 = False
                Dim d1 As New frmDailySaleRec : d1.Owner = Me
                d1.gHelp(mydtAR, False, TxtC37.Text, True, Name, ocheck7)

                If ocheck7 = False Then
                    ' Restores the saved mode and reruns Sub_direct for it. A saved "00004" or
                    ' "00000" keeps the multi-payment state.
                    If strTmp1 = "00001" Then '現金
                        LabelC46.Text = strTmp1 : LabelC37.Text = strTmp2 : CheckBoxPAY1.Checked = strTmp3
                        Sub_direct("rbCash", "現金")
                    ElseIf strTmp1 = "00002" Then '信用卡
                        LabelC46.Text = strTmp1 : LabelC37.Text = strTmp2 : CheckBoxPAY1.Checked = strTmp3
                        Sub_direct("rbCard", "信用卡")
                    ElseIf strTmp1 = "00004" OrElse strTmp1 = "00000" Then

                    Else '應收
                        LabelC46.Text = strTmp1 : LabelC37.Text = strTmp2 : CheckBoxPAY1.Checked = strTmp3
                        Sub_direct("rbAR", "應收帳款")
                    End If
                End If
                lcd1 = "" : lcd2 = ""
                is_OK_to_Focus = False
            Case "rbAR" '應收帳款
                If ck_item() = False Then MsgBox1.funMsgbox("請先輸入購買項目", "Ok", "", "", "", True, False) : Exit Sub
                Sub_direct("rbAR", "應收帳款")
                call_shu(False)
                lcd1 = "" : lcd2 = ""
                is_OK_to_Focus = False
            Case "rbCash" '現金
                ' 金額輸入
                If ck_item() = False Then MsgBox1.funMsgbox("請先輸入購買項目", "Ok", "", "", "", True, False) : Exit Sub
                Sub_direct("rbCash", "現金")

                Dim ocheck7 As New Boolean : ocheck7 = False
                callNumeric(sender.Name, "現金付款-輸入金額", True, "", ocheck7)
                If ocheck7 = False Then
                    ' A cash amount of 0 becomes receivable "00003" with the checkbox cleared. Any
                    ' other amount is "00001" cash paid, with the checkbox checked.
                    If CDBL_X(TxtMoney.Text) = 0 Then
                        LabelC46.Text = "00003" : LabelC37.Text = fw("應收帳款")
                        CheckBoxPAY1.Checked = False

                    Else
                        LabelC46.Text = "00001" : LabelC37.Text = fw("現金付清")
                        CheckBoxPAY1.Checked = True

                    End If
                    lcd1 = lcd1_money(fw("現金"), TxtMoney.Text)
                    lcd2 = lcd2_money(fw("找零"), TxtReturn.Text, False)
                End If
                is_OK_to_Focus = False  '不設定focus
            Case "rbPS1" '其他支付方式
                ' Unlike the other payment buttons, this branch does not check for items and
                ' leaves is_OK_to_Focus True. Paneldoor is shown over rbAR's position.
                Sub_direct("rbPS1", "多元支付")

                LabelC46.Text = "ZXY00" : LabelC37.Text = fw("多元支付")
                CheckBoxPAY1.Checked = False
                Paneldoor.Visible = True
                Paneldoor.Location = rbAR.Location

            Case "rbCard" '信用卡
                If ck_item() = False Then MsgBox1.funMsgbox("請先輸入購買項目", "Ok", "", "", "", True, False) : Exit Sub

                ' An empty Tag means the plain card mode, which sets code "00002" only when TxtC12
                ' is nonzero and TxtC15 plus TxtC26 is nonzero.
                If CType(sender, Button).Tag = "" Then '原來設定信用卡
                    Sub_direct("rbCard", "信用卡")
                    If CDBL_X(TxtC12.Text) <> 0 AndAlso CDBL_X(TxtC15.Text) + DEC_X(TxtC26.Text) <> 0 Then
                        LabelC46.Text = "00002" : LabelC37.Text = fw("信用卡")
                    End If
                    CheckBoxPAY1.Checked = Pub_PAY00002
                Else '設定其他支付
                    Sub_direct("rbPay", LabelC37.Text)
                    ' A PuC304 code outside "00001"–"00004" gets its caption from TBB009AC.C01.
                    ' C02 = "Y" checks the checkbox.
                    If PuC304 <> "00001" And PuC304 <> "00002" And PuC304 <> "00003" And PuC304 <> "00004" Then
                        Dim strsql As String
                        strsql = "select C01,C02 from TBB009AC where A01='" & PuC304.Trim.Replace("'", "''") & "'"
                        Dim sql_table As New DataTable
                        ' Rows(0) is read only when Fun_GetData reports data.
                        If Fun_Days.Fun_GetData(AdoConn1, strsql, sql_table, False) Then
                            LabelC46.Text = PuC304 : LabelC37.Text = sql_table.Rows(0)("C01").ToString()
                            If sql_table.Rows(0)("C02").ToString().Trim() = "Y" Then CheckBoxPAY1.Checked = True Else CheckBoxPAY1.Checked = False
                        End If
                    End If
                End If


                If Fun_Days.PuC315 = "B" And Fun_Days.PuC322 = "A" Then ' 設定 “信用卡” 選擇信用卡分期數 快速選取
                    Dim strid As String = ""
                    ' Each SELECT in the union yields one row per TBA001 row, so the 1, 3, 6, 12
                    ' and 24 choices appear once each only when TBA001 holds one row.
                    Dim str_sql As String = " select '1','不分期' from TBA001 union all select '3','3期' from TBA001  union all select '6','6期' from TBA001 union all select '12','12期' from TBA001 union all select '24','24期' from TBA001"
                    Dim fm As New frmPosEmp()
                    If fm.gHelp(strid, str_sql, "信用卡分期 快速選取", False) Then
                        If strid.Trim() <> "" Then
                            Dim xnum() As String = Split(strid, "|_|")
                            ' A pick such as "6|_|6期" sets ctype1_count to 6 and the caption to
                            ' the card label plus "6期". A pick of 1 shows the plain card caption.
                            If xnum.Length = 2 Then
                                ctype1_count = xnum(0)
                                If ctype1_count <> 1 Then
                                    LabelC37.Text = fw("信用卡") & xnum(1)
                                Else
                                    LabelC37.Text = fw("信用卡")
                                End If
                            End If
                        End If
                    End If
                End If

                lcd1 = "" : lcd2 = ""
                is_OK_to_Focus = False

            Case "rbStore" '儲值抵扣 enabled false
                If funCheckStoreDate("rbStore") Then
                    Dim strTmp As String = ""
                    If douStoreM = 0 And CDBL_X(TxtC26.Text) = 0 Then MsgBox1.funMsgbox("儲值餘額為零，請先儲值，才可抵扣", "Ok", "", "", "", True, False) : Exit Sub
                    ' The pad is preset to the smaller of balance douStoreM and Txttax3. A balance
                    ' of 800 and Txttax3 of 500 presets 500.
                    If douStoreM >= CDBL_X(Txttax3.Text) Then
                        Numeric1.TextBox1.Text = CDBL_X(Txttax3.Text)
                        strTmp = "本次最高扣抵" & CDBL_X(Txttax3.Text) & ""
                    Else
                        Numeric1.TextBox1.Text = douStoreM
                        strTmp = "本次最高扣抵" & douStoreM & ""
                    End If
                    Dim ocheck7 As Boolean = False
                    callNumeric(sender.Name, fw(strTmp & "其他金額請按C"), False, "", ocheck7)
                    CheckBoxPAY1.Checked = False
                End If
                ' When TxtC12, TxtC13 and TxtC37 are all zero but TxtC25 is not, the mode falls
                ' back to receivable "00003".
                If CDBL_X(TxtC12.Text) = 0 And CDBL_X(TxtC13.Text) = 0 And CDBL_X(TxtC37.Text) = 0 Then
                    If CDBL_X(TxtC25.Text) <> 0 Then '應收帳款
                        LabelC46.Text = "00003" : LabelC37.Text = fw("應收帳款")
                    End If
                End If
                lcd1 = "" : lcd2 = ""
                is_OK_to_Focus = False
            Case "rbStoreAdd" '儲值存入 enabled true
                If funCheckStoreDate("rbStoreAdd") Then
                    Dim ocheck7 As Boolean = False
                    callNumeric(sender.Name, "請輸入儲值金額", True, "C", ocheck7)
                End If
                ' The customer display shows the deposit (TxtC26) and its bonus (TxtC47) even if
                ' funCheckStoreDate fails.
                lcd1 = lcd1_money(fw("儲值存入"), TxtC26.Text)
                lcd2 = lcd2_money(fw("儲值回饋"), TxtC47.Text, True)
            Case "rbTpay"
                ' After the timer routine, rbTpay selects RbS and rbTID selects RbP, which
                ' switches the visible grid through RbP_CheckedChanged.
                subSTimer()
                RbS.Checked = True : lblItem.Text = ""
                lcd1 = "" : lcd2 = "" : is_OK_to_Focus = False
                CheckBoxPAY1.Checked = False
            Case "rbTID"
                subSaleTimer()
                RbP.Checked = True : lblItem.Text = ""
                lcd1 = "" : lcd2 = ""
            Case "rbTax"
                callNumeric(sender.Name, "請輸入稅額", True, "", False)
                lcd1 = "" : lcd2 = ""
            Case "rbTime"
                callNumeric(sender.Name, "請輸入限制分鐘", True, "", False)
                lcd1 = "" : lcd2 = ""
            Case "ButtonCOUNT"
                callNumeric(sender.Name, "請輸入輸量", True, "", False)
                lcd1 = "" : lcd2 = ""
        End Select
        ' show_lcd runs only if either display line has text.
        If Not (lcd1 = "" And lcd2 = "") Then
            show_lcd()
        End If
        ' Code "00000" (multiple payments) hides the LabelC37 caption and shows LabC13_00000 in
        ' its place.
        If LabelC46.Text = "00000" Then
            LabC13_00000.Visible = True
            LabelC37.Visible = False
        Else
            LabC13_00000.Visible = False
            LabelC37.Visible = True
        End If
        Set_first(is_OK_to_Focus)
    End Sub
#End Region


    Private Sub CheckBoxPAY1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPAY1.CheckedChanged
        ' DarkRed marks the checkbox as checked, and Black restores it when unchecked.
        If CheckBoxPAY1.Checked = True Then
            CheckBoxPAY1.ForeColor = Color.DarkRed
        Else
            CheckBoxPAY1.ForeColor = Color.Black
        End If
    End Sub

End Class
