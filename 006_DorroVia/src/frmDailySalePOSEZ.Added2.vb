Partial Public Class frmDailySalePOSEZ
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
