Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form


    Private Function funMsgbox(ByVal strMsg As String) As Boolean
        Return MsgBox1.funMsgbox(strMsg, "Ok", "", "", "", True, False)
    End Function

    ''' <summary>Totals: up1 sums goods (mydt3 C04) and services (mydt2 column 4) into C10, C11 and C15; mid1 splits the tax;
    ''' down1 works out the amount due (C13, C37) and the change; lcdShow puts the total on the customer display.</summary>
    Private Sub SamMoney(ByVal up1 As Boolean, ByVal mid1 As Boolean, ByVal down1 As Boolean, ByVal lcdShow As Boolean)
        For Each t As TextBox In {TxtC12, TxtC25, TxtC26, TxtC35, TxtC36, TxtC47, TxtMoney}
            If Not IsNumeric(t.Text) Then t.Text = "0"
        Next
        If up1 Then
            Dim cc As Double = 0, aa As Double = 0
            For Each r As DataRow In mydt3.Rows : cc += CDBL_X(r("C04")) : Next
            For Each r As DataRow In mydt2.Rows : aa += CDBL_X(r(4)) : Next
            TxtC10.Text = FormatRound(RoundS(cc, intRound), False, False)
            TxtC11.Text = FormatRound(RoundS(aa, intRound), False, False)
            TxtC15.Text = FormatRound(RoundS(cc + aa + CDBL_X(TxtC35.Text) + CDBL_X(TxtC36.Text), intRound), False, False)
            Txttax1.Text = TxtC15.Text : Txttax2.Text = "0" : Txttax3.Text = TxtC15.Text
            If CDBL_X(TxtC25.Text) > CDBL_X(TxtC15.Text) Then TxtC25.Text = TxtC15.Text
        End If
        If mid1 Then
            Dim a1 As String = "", a2 As String = "", a3 As String = "", f As Boolean
            fun_get稅額計算(a1, a2, a3, TxtC15.Text, 0, 0, f)
            Txttax1.Text = FormatRound(a1, False, False) : Txttax2.Text = FormatRound(a2, False, False) : Txttax3.Text = FormatRound(a3, False, False)
        End If
        If down1 Then
            Dim due As Double = CDBL_X(TxtC26.Text) + CDBL_X(TxtC15.Text) - CDBL_X(TxtC12.Text) - CDBL_X(TxtC25.Text)
            If PuC21 <> "A" Then due += CDBL_X(Txttax2.Text)
            TxtC13.Text = FormatRound(due, False, False)
            TxtC37.Text = TxtC13.Text
            TxtReturn.Text = FormatRound(If(CDBL_X(TxtMoney.Text) > due, CDBL_X(TxtMoney.Text) - due, 0), False, False)
        End If
        If lcdShow Then lcd2 = lcd2_money()
    End Sub

    ''' <summary>Marks payment button btnName as the one chosen and keeps its text for the receipt.</summary>
    Private Sub Sub_direct(ByVal btnName As String, ByVal strText As String)
        For Each b As Button In {rbCash, rbCard, rbAR, rbPay, rbStore, rbStoreAdd, rbTpay, rbTID, rbPS1}
            b.FlatStyle = If(b.Name = btnName, FlatStyle.Standard, FlatStyle.Popup)
            b.ForeColor = If(b.Name = btnName, Color.DarkRed, Color.Black)
        Next
        pay_text = fw(strText)
    End Sub

    ''' <summary>The sale is booked as receivables; paid tells whether it counts as paid.</summary>
    Private Sub call_shu(ByVal paid As Boolean)
        LabelC46.Text = "00003" : LabelC37.Text = fw("應收帳款")
        CheckBoxPAY1.Checked = paid
    End Sub

    ''' <summary>Keypad entry for the button name; rCancel comes back True when the pad was closed without OK.
    ''' strDef "C" empties the pad first.</summary>
    Private Sub callNumeric(ByVal name As String, ByVal strMsg As String, ByVal bolNumber As Boolean, ByVal strDef As String, ByRef rCancel As Boolean)
        Dim ls As String = ""
        If strDef = "C" Then Numeric1.TextBox1.Text = "" : strDef = ""
        rCancel = Not Numeric1.gHelp(ls, bolNumber, fw(strMsg), False, strDef)
        If rCancel Then Exit Sub
        If bolNumber AndAlso Not IsNumeric(ls) Then ls = "0"
        Select Case name
            Case "rbCash" : TxtMoney.Text = ls
            Case "rbStore" : TxtC25.Text = ls
            Case "rbStoreAdd" : TxtC26.Text = ls
            Case "rbTax" : Txttax2.Text = ls : SamMoney(False, False, True, True) : Exit Sub
            Case "rbTime" : TxtTime.Text = ls : Exit Sub
            Case "ButtonCOUNT" : ButtonCOUNT.Text = If(CDBL_X(ls) <= 0, "1", ls) : Exit Sub
            Case "btSN" : TxtC45.Text = ls : Exit Sub
        End Select
        SamMoney(True, True, True, True)
    End Sub

    ''' <summary>Stored value needs a customer; douStoreM gets the customer's balance (TBB144).</summary>
    Private Function funCheckStoreDate(ByVal name As String) As Boolean
        If TxtC04.Text.Trim = "" Then
            funMsgbox(fw("使用儲值，請先選擇顧客。"))
            Return False
        End If
        douStoreM = CDBL_X(SqlValueP(AdoConn1, "select C02 from TBB144 where A01=? and A02='A'", TxtC04.Text.Trim))
        Return True
    End Function

    ''' <summary>Timed sales: the time limit is keyed in and services are listed.</summary>
    Private Sub subSTimer()
        callNumeric("rbTime", "請輸入限制分鐘", True, "", False)
        lblItem.Text = fw("計時") & " " & TxtTime.Text
    End Sub
    Private Sub subSaleTimer()
        TxtTime.Text = "" : lblItem.Text = ""
    End Sub

    ''' <summary>Keeps the grid order equal to the table order: the code reads rows by grid index.</summary>
    Private Sub CG_DGTYPE(ByVal bolServe As Boolean, ByVal bolItem As Boolean)
        For Each g As DataGridView In {DataGridView1, DataGridView2}
            If (g Is DataGridView1 AndAlso bolServe) OrElse (g Is DataGridView2 AndAlso bolItem) Then
                For Each c As DataGridViewColumn In g.Columns : c.SortMode = DataGridViewColumnSortMode.NotSortable : Next
            End If
        Next
    End Sub
    ''' <summary>Lines of a package (C17 set) are shown apart in both grids.</summary>
    Private Sub show_group()
        For Each g As DataGridView In {DataGridView1, DataGridView2}
            If Not g.Columns.Contains("C17") Then Continue For
            For Each r As DataGridViewRow In g.Rows
                r.DefaultCellStyle.BackColor = If(Trim(r.Cells("C17").Value & "") <> "", Color.LightYellow, g.DefaultCellStyle.BackColor)
            Next
        Next
    End Sub
    ''' <summary>Lines taken back (negative quantity) show in red.</summary>
    Private Sub SETCOLOR(ByVal dg As DataGridView)
        If Not dg.Columns.Contains("C02") Then Exit Sub
        For Each r As DataGridViewRow In dg.Rows
            r.DefaultCellStyle.ForeColor = If(CDBL_X(r.Cells("C02").Value) < 0, Color.Red, dg.DefaultCellStyle.ForeColor)
        Next
    End Sub
    Private Sub show_lblitem(ByVal dg As DataGridView)
        If dg.CurrentRow Is Nothing Then lblItem.Text = "" : Exit Sub
        lblItem.Text = dg.CurrentRow.Cells(If(dg Is DataGridView2, ItemColC01Name, ColC01Name)).Value & ""
    End Sub

    ''' <summary>The mode the sale starts in: "A" services when services are listed, "B" goods when goods are, else "".</summary>
    Private Function first_ck() As String
        If mydt2.Rows.Count > 0 AndAlso mydt3.Rows.Count = 0 Then Return "A"
        If mydt3.Rows.Count > 0 Then Return "B"
        Return ""
    End Function
    Private Sub set_first2()
        RbS.Checked = True
        TxtIn.Text = "" : TxtIn.Focus()
    End Sub
    Private Sub cls_item()
        lblItem.Text = "" : TxtIn.Text = ""
        ButtonCOUNT.Text = "1"
    End Sub
    ''' <summary>Payment buttons with no caption are not shown.</summary>
    Private Sub ch_vis1()
        For Each b As Button In {rbCash, rbCard, rbAR, rbPay, rbStore, rbStoreAdd, rbTpay, rbTID, rbPS1, rbTax, rbTime}
            If b.Text.Trim = "" Then b.Visible = False
        Next
    End Sub

    ''' <summary>Saves the sale for the preview; saleid gets its number when it was saved.</summary>
    Private Sub salein_T(ByRef saleid As String, ByRef rOK As Boolean)
        salein(rOK)
        saleid = If(rOK, TxtA01.Text.Trim, "")
    End Sub

    ''' <summary>The 58 mm slip is the label print with no line width for the service names.</summary>
    Private Sub Sub_PrnA58(ByVal bolList As Boolean, ByVal bolTemp As Boolean, ByVal bolPrnAdd As Boolean, ByVal le分開印 As Boolean,
                           ByVal sin_服務分類 As String, ByVal snotin_服務分類 As String, ByVal s每筆分開 As String, ByVal s自訂印表機 As String)
        Sub_PrnA58_1(bolList, bolTemp, bolPrnAdd, le分開印, sin_服務分類, snotin_服務分類, s每筆分開, s自訂印表機, "0")
    End Sub

    ''' <summary>Shows the latest sale (TBB009) of the day at this store.</summary>
    Private Sub Sub_當日最新交易序號(ByRef DB As EZTSlogic.ClassDB)
        Dim no As String = SqlValueP(DB, "select max(A01) from TBB009 where C01=? and C43=?", Cdays(), PuWarehouse)
        Label_sale_add.Text = fw("最新交易序號:") & " " & no
        Label_sale_add.Visible = no <> ""
    End Sub
    ''' <summary>Empties the sale: number, customer, amounts, payment back to cash.</summary>
    Private Sub Sub_設定初始值()
        For Each t As TextBox In {TxtC12, TxtC25, TxtC26, TxtC35, TxtC36, TxtC47, TxtMoney, TxtReturn, TxtC13, TxtC37}
            t.Text = "0"
        Next
        TxtA01.Text = "" : TxtC04.Text = "" : TxtC04L.Text = "" : TxtC45.Text = "" : TxtTime.Text = "" : txtC63.Text = "0" : txtC70.Text = "0"
        TxtC01.Text = Format(Now, "yyyy/MM/dd")
        LabelC46.Text = "00001" : LabelC37.Text = fw("現金")
        mydt_折扣費用.Clear()
        For Each r As DataRow In mydtAR.Rows : r("C01") = "0" : Next
        SamMoney(True, True, True, False)
    End Sub
    Private Sub ShowGrid()
        DataGridView1.DataSource = mydt2
        DataGridView2.DataSource = mydt3
    End Sub

    ''' <summary>Adds the goods in aRet (bolGroup: the parts of a package) to the sale.</summary>
    Private Sub Sub_新增一筆交易(ByRef DB As EZTSlogic.ClassDB, ByRef aRet As String(), ByVal bolGroup As Boolean, ByRef lcd1 As String)
        If aRet Is Nothing Then Exit Sub
        Fun_AppSale.SaleItemAdd(aRet, mydt3, ComboC05, DataGridView2, 1, dx_house, Me, False, False, lcd1, 1, GetEmpIDName(TxtC04.Text.Trim), Fun_Days.PuWarehouse, TxtC04.Text, CDBL_X(ButtonCOUNT.Text))
        If Not bolGroup Then ButtonCOUNT.Text = "1"
    End Sub
    ''' <summary>Takes the goods keyed or scanned in TxtIn (barcode first, then code); rGo is False when none was found.</summary>
    Private Sub Sub_輸入商品(ByRef DB As EZTSlogic.ClassDB, ByVal bolSingle As Boolean, ByRef lcd1 As String, ByRef rGo As Boolean)
        Dim dt As New DataTable, er As String = ""
        If Not fun_TSQL_ItemBaCode("A", "條碼", Name, TxtIn.Text, dt, er) AndAlso Not fun_TSQL_ItemBaCode("", "商品", Name, TxtIn.Text, dt, er) Then
            rGo = False
            funMsgbox(er)
            Exit Sub
        End If
        Dim aRet As String() = {dt.Rows(0)("A01") & ""}
        add_new_1(aRet, Nothing, bolSingle)
        lcd1 = lblItem.Text
        TxtIn.Text = ""
    End Sub

    ''' <summary>Cancel: the goods picked in the picker are dropped too.</summary>
    Private Sub DEL_SV()
        mydtAR.Clear() : mydt_折扣費用.Clear()
        If DailySaleSaleCode22.Visible Then DailySaleSaleCode22.Hide()
    End Sub
    Private Sub DelPicBox()
        objPicBox.prtxtPhoto1 = "" : objPicBox.prtxtPhoto2 = "" : objPicBox.prtxtPhoto3 = ""
        PictureBox1.Image = Nothing
    End Sub
    Private Sub SavePicBox()
        If PuC151 <> "A" Then Exit Sub
        Dim f As String = "Sale" & TxtA01.Text.Trim & "-"
        SavePic(objPicBox.pic1, objPicBox.prtxtPhoto1, Apppath & "\Image\" & f & "1", f & "1")
        SavePic(objPicBox.pic2, objPicBox.prtxtPhoto2, Apppath & "\Image\" & f & "2", f & "2")
        SavePic(objPicBox.pic3, objPicBox.prtxtPhoto3, Apppath & "\Image\" & f & "3", f & "3")
        DelPicBox()
    End Sub

    Private Function get_payname(ByRef DB As EZTSlogic.ClassDB, ByVal code As String) As String
        Return SqlValueP(DB, "select C01 from TBB009AC where A01=?", code.Trim)
    End Function

    ''' <summary>Seats (TBB009TB: A01 seat, C01 sale, C02 opened at, C03 minutes): the sale taken at seat id.</summary>
    Private Sub del_tbid(ByRef DB As EZTSlogic.ClassDB, ByVal id As String, ByRef sw As String)
        SqlExecP(DB, "delete from TBB009TB where A01=?", id.Trim)
    End Sub
    Private Sub opentable(ByRef DB As EZTSlogic.ClassDB, ByVal sale As String, ByVal id As String)
        SqlExecP(DB, "insert into TBB009TB (A01,C01,C02,C03) values (?,?,?,0)", id.Trim, sale, Format(Now, "yyyy/MM/dd HH:mm"))
    End Sub
    Private Sub table_time(ByRef DB As EZTSlogic.ClassDB, ByVal minutes As String, ByVal id As String)
        SqlExecP(DB, "update TBB009TB set C03=? where A01=?", CDBL_X(minutes), id.Trim)
    End Sub
    Private Sub endtable(ByVal id As String, ByRef sw As String)
        Try
            del_tbid(AdoConn1, id, sw)
        Catch ex As Exception
            sw = ex.Message
        End Try
    End Sub
    ''' <summary>Clears what the seat holds; bolClose also frees the seat and leaves the screen.</summary>
    Private Sub CLS_TEMP_TABLE(ByVal bolClose As Boolean)
        mydt2.Clear() : mydt3.Clear() : lblItem.Text = ""
        If Not bolClose Then Exit Sub
        Dim sw As String = ""
        If LabelTBID.Text.Trim <> "" Then endtable(LabelTBID.Text, sw)
        LabelTBID.Text = "" : pu_lu = ""
        Me.Hide()
    End Sub
    ''' <summary>The sale's services (mydt2) as its lines TBB010 and its goods (mydt3) as TBB011; rCount gets how many were written.</summary>
    Private Function DtillUpdate(ByRef DB As EZTSlogic.ClassDB, ByRef rCount As String, ByRef rErr As String, ByVal stage As String) As Boolean
        Try
            rCount = (pub_DtillWrite(DB, "TBB010", TxtA01.Text.Trim, "A", mydt2, "C01") + pub_DtillWrite(DB, "TBB011", TxtA01.Text.Trim, "A", mydt3, "C01")).ToString
            Return True
        Catch ex As Exception
            rErr = "(" & stage & ")" & ex.Message
            Return False
        End Try
    End Function
    ''' <summary>The warehouse the goods of store wh go out of: the head office (10010) when one warehouse serves all (PuC109 "B"), else the store itself.</summary>
    Private Sub get_出貨倉庫與名稱(ByRef DB As EZTSlogic.ClassDB, ByVal wh As String, ByVal whName As String, ByRef rHouse As String, ByRef rName As String, ByVal bolAsk As Boolean)
        If PuC109 = "B" Then
            rHouse = "10010" : rName = SqlValueP(DB, "select C01 from TBA106 where A01=?", rHouse)
        Else
            rHouse = wh : rName = whName
        End If
    End Sub

    ''' <summary>A sale put aside with 保留: its services and goods.</summary>
    Private hold2 As DataTable = Nothing, hold3 As DataTable = Nothing

    ''' <summary>Checks out (salein); inv 0 then issues the invoice, 1 on the phone carrier, 2 on the member carrier; the slip
    ''' is printed and the screen starts the next sale.</summary>
    Private Sub pri_checkout(ByVal inv As Integer)
        If ck_item() = False Then funMsgbox("請先輸入購買項目") : Exit Sub
        Dim ok As Boolean = False
        salein(ok)
        If Not ok Then Exit Sub
        Dim no As String = TxtA01.Text.Trim
        If inv >= 0 Then subInvoice(inv = 1, inv = 2)
        subPrnList(no, False)
        Sub_設定初始值()
        Sub_當日最新交易序號(AdoConn1)
        ShowGrid()
        Set_first(True)
    End Sub
    Private Sub btnPay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPay.Click
        pri_checkout(-1)
    End Sub
    Private Sub Btnpay2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnpay2.Click
        pri_checkout(0)
    End Sub
    Private Sub Btnpay2_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnpay2_2.Click
        pri_checkout(1)
    End Sub
    Private Sub Btnpay2_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnpay2_3.Click
        pri_checkout(2)
    End Sub

    Private Sub ButtonADD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonADD.Click
        ButtonCOUNT.Text = CINT_X(CDBL_X(ButtonCOUNT.Text) + 1)
        TxtIn.Text = "" : TxtIn.Focus()
    End Sub
    ''' <summary>Opens the cash drawer on the invoice printer's port (ESC p) when one is connected (PuC112 "A").</summary>
    Private Sub ButtonMBOX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMBOX.Click
        If PuC112 <> "A" Then funMsgbox("無串接錢箱") : Exit Sub
        Dim sp As New IO.Ports.SerialPort, r As String = ""
        Try
            Iv2_ready(sp, PuC74, r)
            Iv2_sendall(sp, Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
        Catch ex As Exception
            funMsgbox(ex.Message)
        Finally
            If sp.IsOpen Then sp.Close()
            TxtIn.Focus()
        End Try
    End Sub
    ''' <summary>確認/儲存: the seat keeps its order (time limit in TxtTime) and the seat map comes back.</summary>
    Private Sub ButtonRT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRT.Click
        If LabelTBID.Text.Trim <> "" AndAlso TxtTime.Text.Trim <> "" Then table_time(AdoConn1, TxtTime.Text, LabelTBID.Text)
        Me.Hide()
    End Sub
    ''' <summary>關閉 in the shop mode (A), 上頁 back to the seat map otherwise.</summary>
    Private Sub ButtonRT2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRT2.Click
        If Pos_mode = "A" Then Me.Close() Else Me.Hide()
    End Sub
    ''' <summary>結帳後，關閉位子: the seat is freed by the checkout (pu_lu "B").</summary>
    Private Sub CheckBoxS2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxS2.CheckedChanged
        pu_lu = If(CheckBoxS2.Checked, "B", "")
    End Sub
    ''' <summary>How many persons the sale is for (txtC48), keyed on the pad.</summary>
    Private Sub btnC48_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnC48.Click
        Dim ls As String = ""
        If Numeric1.gHelp(ls, True, fw("請輸入消費人數"), False) AndAlso CINT_X(ls) > 0 Then
            txtC48.Text = CINT_X(ls).ToString
            btnC48.Text = txtC48.Text & fw("人消費")
        End If
        TxtIn.Focus()
    End Sub
    ''' <summary>Picks the customer of the sale and greets them on the display.</summary>
    Private Sub btnCust_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCust.Click
        Dim aName() As String = Nothing, aLen() As Double = Nothing, aRet() As String = Nothing, aSel() As String = Nothing, ok As Boolean = False
        cusqryhead(aName, aLen, aRet, aSel, ok, "", "", Nothing, Nothing, Nothing, TxtC04.Text, False, False, "")
        If ok AndAlso aRet IsNot Nothing AndAlso aRet.Length > 1 Then
            TxtC04.Text = aRet(1).Trim
            TxtC04L.Text = SqlValueP(AdoConn1, "select C01 from TBA037 where A01=?", TxtC04.Text)
            lcd1 = TxtC04L.Text : lcd2 = Space(9) & fw("* 歡迎光臨 *")
            show_lcd()
        End If
        Set_first(True)
    End Sub
    ''' <summary>The sale's photos.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        objPicBox.Owner = Me
        objPicBox.ShowDialog()
        load_pic(prtxtPhoto, PictureBox1, objPicBox.prtxtPhoto1)
    End Sub
    ''' <summary>常用商品: the goods picker.</summary>
    Private Sub 進出貨分析ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 進出貨分析ToolStripMenuItem.Click
        TxtIn_DoubleClick(TxtIn, EventArgs.Empty)
    End Sub
    ''' <summary>保留: puts the sale on the screen aside, or takes the one put aside back.</summary>
    Private Sub 保留ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 保留ToolStripMenuItem.Click
        If hold2 Is Nothing Then
            If ck_item() = False Then funMsgbox("請先輸入購買項目") : Exit Sub
            hold2 = mydt2.Copy : hold3 = mydt3.Copy
            mydt2.Clear() : mydt3.Clear()
            保留ToolStripMenuItem.Text = fw("取回")
        Else
            mydt2.Clear() : mydt2.Merge(hold2) : mydt3.Clear() : mydt3.Merge(hold3)
            hold2 = Nothing : hold3 = Nothing
            保留ToolStripMenuItem.Text = fw("保留")
        End If
        SamMoney(True, True, True, True)
        Set_first(True)
    End Sub
    Private Sub 教學ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 教學ToolStripMenuItem.Click
        frmHelp.gHelp("P-01")
    End Sub
    ''' <summary>據點: the stock (TBB005) of the goods on the current line at every site.</summary>
    Private Sub ButtonHW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonHW.Click
        If DataGridView2.CurrentRow Is Nothing Then funMsgbox("請先輸入購買項目") : Exit Sub
        Dim id As String = Trim(mydt3.Rows(DataGridView2.CurrentRow.Index)("C01") & ""), t As String = mydt3.Rows(DataGridView2.CurrentRow.Index)(3) & vbCrLf2
        For Each r As DataRow In SqlTableP(AdoConn1, "select b.C01,a.C01 from TBB005 a inner join TBA106 b on a.A03=b.A01 where a.A01=? and b.C08<>'Y' order by a.A03", id).Rows
            t &= r(0) & " : " & FormatRound(r(1), False, False) & vbCrLf
        Next
        funMsgbox(t)
        TxtIn.Focus()
    End Sub
End Class
