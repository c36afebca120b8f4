' Sets up and drives the order-import screen. On load it builds the preview tables: dtO for
' orders, keyed by 編號, and dtP and dtS for product and service lines that carry the same 編號 and
' 序號. It also builds the line tables mydt2, mydt3 and mydt4, whose C03 and C04 columns SamMoney
' sums, and fills the drop-downs. Edits to a quantity or price are checked as numbers, a blank
' becomes 0, and the totals are counted again through suball. Other handlers pick items or
' services, lay out the grids on resize, save the merge choice on the warehouse and explain the
' choices.
Partial Public Class frmCustOrderInput

    ''' <summary>
    ''' Builds the preview tables with the columns checkExl fills and btnAdd reads (as frmQuotationInput
    ''' does for its own import), and fills the drop-downs those two read.
    ''' </summary>
    Private Sub frmCustOrderInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form name is put before the title, in brackets, only when titletype is set.
        Text = IIf(Fun_Days.titletype, "[" & Name & "]", "") & Text
        Icon = MBastIn.AppFromIcon()
        Fun_frmAuto.SetFontSize(Me)

        ' Order columns are text, except deposit, freight and discount, which are added next as
        ' Double.
        For Each c As String In {"DL", "編號", "訂購日期", "訂購人", "訂購人行動電話", "訂購人電話", "收件人", "收件人行動電話", "收件人電話", "郵遞區號", "收件地址", "服務員"}
            dtO.Columns.Add(c, GetType(String))
        Next
        dtO.Columns.Add("訂金", GetType(Double))
        dtO.Columns.Add("運費", GetType(Double))
        dtO.Columns.Add("折扣", GetType(Double))
        For Each c As String In {"訂單備註", "物流商", "物流方式", "統一編號", "發票抬頭", "顧客付款方式", "收件人EMail", "預計出貨日", "顧客備註一", "顧客備註二", "物流單號", "物流備註一", "物流備註二", "手機載具", "自訂訂單編號", "EZ系統顧客編號"}
            dtO.Columns.Add(c, GetType(String))
        Next
        ' checkExl finds an order again by 編號 (Rows.Find).
        dtO.PrimaryKey = {dtO.Columns("編號")}

        For Each c As String In {"DLp", "編號", "序號", "商品代碼", "商品名稱"}
            dtP.Columns.Add(c, GetType(String))
        Next
        ' Quantity, price and discount are Double, so the grids hold numbers that ZeroBlank can
        ' set to 0.
        dtP.Columns.Add("商品數量", GetType(Double))
        dtP.Columns.Add("商品單價", GetType(Double))
        dtP.Columns.Add("商品折扣", GetType(Double))
        For Each c As String In {"DLs", "編號", "序號", "服務代碼", "服務名稱"}
            dtS.Columns.Add(c, GetType(String))
        Next
        dtS.Columns.Add("服務單價", GetType(Double))
        dtS.Columns.Add("服務數量", GetType(Double))
        dtS.Columns.Add("服務折扣", GetType(Double))

        ' Each entry is "name:type": the part before the colon becomes the column name, and ":D"
        ' makes it Double while anything else makes it String. For example, "C02:D" gives a Double
        ' column C02, and "C01Name:S" gives a String column C01Name.
        For Each c As String In {"G1D:S", "C01:S", "C01Name:S", "C02:D", "C03:D", "C07:D", "C09:S", "C10:S", "G1Flag:S", "C15:S", "C15Name:S", "C17:S", "C04:S", "C04Name:S", "C18:S", "C19:S", "C20:S", "C21:D", "C22:D", "C23:D", "A03:D", "DefAmt:D"}
            mydt2.Columns.Add(c.Split(":"c)(0), IIf(c.EndsWith(":D"), GetType(Double), GetType(String)))
        Next
        ' This table includes "free", which SamMoney's tax step reads to set apart the C04 amounts
        ' of lines marked "Y".
        For Each c As String In {"G2D:S", "G2Image:S", "C01:S", "C01Name:S", "C02:D", "C03:D", "C04:D", "C06:D", "GS1:D", "GS2:D", "C07:S", "C08:S", "C10:S", "C05:S", "C05Name:S", "kindid:S", "staffp:D", "C11:S", "C12:S", "C13:S", "C14:D", "C15:D", "C16:D", "A03:D", "G2Flag:S", "C17:S", "C17List:S", "inv:D", "ord:D", "pur:D", "DefAmt:D", "C19:S", "C20:S", "C21:S", "C22:S", "C23:S", "C24:D", "C25:D", "free:S"}
            mydt3.Columns.Add(c.Split(":"c)(0), IIf(c.EndsWith(":D"), GetType(Double), GetType(String)))
        Next
        For Each c As String In {"C01:S", "C02:D", "C03:D", "C04:D", "C05:S", "C06:S", "C13:S", "C18:S"}
            mydt4.Columns.Add(c.Split(":"c)(0), IIf(c.EndsWith(":D"), GetType(Double), GetType(String)))
        Next
        ' btnAdd starts hidden, while btnIn is shown and brought to the front at the end of
        ' loading.
        btnAdd.Visible = False

        Fun_App9.fun_出貨順序公版(ComboC52, False)
        ComboListsNotDB(ComboC45, {"1", "3"}, {fw("待出貨"), fw("已出貨")})
        ComboListsNotDB(ComboC122, {"B", "A"}, {fw("合併成一訂單"), fw("視為不同訂單")})
        ' The combo starts at the saved PuC122, so SelectionChangeCommitted writes only when the
        ' user picks a different value.
        ComboC122.SelectedValue = PuC122
        ComboC122.BackColor = UnLockColor
        ' checkExl: "2" matches the code, "3" the name, "4" the barcode, "1" any of them.
        ComboListsNotDB(ComboItemck, {"1", "2", "3", "4"}, {fw("代碼/名稱/條碼"), fw("商品代碼"), fw("商品名稱"), fw("商品條碼")})
        ' btnAdd skips an order already entered when this is "B".
        ComboListsNotDB(ComboInOrder, {"A", "B"}, {fw("重複訂單照常匯入"), fw("重複訂單不匯入")})
        ComboLists(ComboA02, "Select A01 as cNo,A01+C01 as cText from TBA004", "")
        ComboLists(ComboC63, fun_ComboWarehouseTSQL("B"), "")
        ComboA02.SelectedValue = "A"
        ' The warehouse defaults to PuWarehouse and can be changed only when PuWarehouseNoLock
        ' allows it.
        ComboC63.SelectedValue = PuWarehouse
        ComboC63.Enabled = PuWarehouseNoLock
        ' The staff query is given ComboC63, so it is built after the warehouse has been selected.
        ComboLists(ComboC05, funEmpSql("A", ComboC63, True, "", 0), "")

        btnIn.BringToFront()
        btnIn.Visible = True
    End Sub

    Private Sub frmCustOrderInput_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself once it is closed.
        Dispose()
    End Sub

    ''' <summary>Lays the grids out as frmQuotationInput's Resize does.</summary>
    Private Sub frmCustOrderInput_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Nothing is laid out while the form is minimized.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first Resize only records the size as a baseline. Later ones act only when the width
        ' differs from it by more than 10 pixels: for example, 1000 to 1008 is ignored, while 1000
        ' to 1020 rescales.
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            Fun_frmAuto.SubAutoFromX(Me, PrevResizeX)
            ' GroupBox2 fills the height below GroupBox1, less a 50-pixel margin.
            GroupBox2.Height = Me.Size.Height - (GroupBox1.Top + GroupBox1.Height + 50)
            gvOrder.Width = GroupBox2.Width - 10
            ' Both line grids end ItemColC16 pixels short of btnAdd's left edge.
            gvP.Width = btnAdd.Left - ItemColC16
            gvS.Width = btnAdd.Left - ItemColC16
            ' With the service grid hidden, the product grid takes all the height. Otherwise the
            ' two share it: for a height of 600 and gvP.Top of 20, each gets (600-20-15)/2 =
            ' 282.5, stored as 282, and gvS starts at 303.
            If gvS.Visible = False Then
                gvP.Height = GroupBox2.Height - gvP.Top - 10
            Else
                gvP.Height = (GroupBox2.Height - gvP.Top - 15) / 2
                gvS.Height = (GroupBox2.Height - gvP.Top - 15) / 2
                gvS.Top = gvP.Top + gvP.Height + 1
            End If
        End If
        ' The loading panel is placed on every Resize, even below the threshold: 100 pixels under
        ' gvOrder's top and a third of the way across.
        PanLoad.Top = gvOrder.Top + 100
        PanLoad.Left = Me.Width / 3
    End Sub

    ''' <summary>Saves the chosen way of merging rows as the warehouse's C122 (PuC122).</summary>
    Private Sub ComboC122_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC122.SelectionChangeCommitted
        Dim C122 As String = Trim(ComboC122.SelectedValue & "")
        ' An empty choice or an unchanged one is not written. After a write PuC122 holds the new
        ' value, so picking it again writes nothing.
        If C122 <> "" And PuC122 <> C122 Then
            SqlExecP(AdoConn1, "Update TBA001WH Set C122=? where A01=?", C122, PuWarehouse)
            PuC122 = C122
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        MsgBox_fw("【合併成一訂單】" & strNewLine2 &
                  "只要系統判斷是相同訂購人，不管何時訂購，一律合併成一張訂單；適用於減少貨運成本 (一般適用)。" & strNewLine2 & strNewLine2 &
                  "【視為不同訂單】" & strNewLine2 &
                  "系統須判斷 訂購人 、 訂購日期 皆相同，才會合併成一張訂單；不同訂購日期的訂單，會被拆成另一張訂單。", MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>The custom column layout that CheckBox4 makes checkExl use (setCol).</summary>
    Private Sub LinkLabOption_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabOption.LinkClicked
        ' The layout form is given TBB009L and this form's Name.
        Dim frm = New frmCustOrderSet() With {.Owner = Me}
        frm.gHelp("TBB009L", Name, "")
    End Sub

    Private Sub gvP_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles gvP.CellValidating
        NumCellCheck(gvP, e, dtp_商品數量, dtp_商品單價)
    End Sub

    Private Sub gvS_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles gvS.CellValidating
        NumCellCheck(gvS, e, dts_服務數量, dts_服務單價)
    End Sub

    ''' <summary>Quantity and price take numbers only (half-width), as in frmQuotationEnInput.</summary>
    Private Sub NumCellCheck(ByVal gv As DataGridView, ByVal e As DataGridViewCellValidatingEventArgs, ByVal colQty As Integer, ByVal colPrice As Integer)
        ' Nothing is checked while myDataFlag is 0.
        If myDataFlag = 0 Then Return
        ' An empty cell passes, and ZeroBlank then sets it to 0.
        If e.FormattedValue.ToString.Length = 0 Then Return
        ' Only the quantity and price columns are checked.
        If e.ColumnIndex <> colQty AndAlso e.ColumnIndex <> colPrice Then Return
        If Fun_App.IsNumeric_X(e.FormattedValue.ToString) Then Return
        Dim MyStr As String = fw(IIf(e.ColumnIndex = colQty, "錯誤!!數量，請輸入數值，勿輸入全形字體。", "錯誤!!單價，請輸入數值，勿輸入全形字體。"))
        ' The row shows the error and Cancel keeps the cell in edit. CancelEdit then puts back the
        ' previous value before the message is shown.
        gv.Rows(e.RowIndex).ErrorText = MyStr
        e.Cancel = True
        gv.CancelEdit()
        MsgBox_fw(MyStr, MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub gvP_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvP.CellValueChanged
        ' Header rows and columns other than quantity and price are ignored.
        If e.RowIndex < 0 OrElse (e.ColumnIndex <> dtp_商品數量 AndAlso e.ColumnIndex <> dtp_商品單價) Then Exit Sub
        ZeroBlank(gvP, e.RowIndex, dtp_商品數量, dtp_商品單價)
    End Sub

    Private Sub gvS_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvS.CellValueChanged
        If e.RowIndex < 0 OrElse (e.ColumnIndex <> dts_服務數量 AndAlso e.ColumnIndex <> dts_服務單價) Then Exit Sub
        ZeroBlank(gvS, e.RowIndex, dts_服務數量, dts_服務單價)
    End Sub

    ''' <summary>A blank quantity or price becomes 0, then the totals are counted again (suball).</summary>
    Private Sub ZeroBlank(ByVal gv As DataGridView, ByVal iRow As Integer, ByVal colQty As Integer, ByVal colPrice As Integer)
        If myDataFlag = 0 Then Exit Sub
        ' Any value IsNumeric rejects, including Nothing and DBNull, becomes 0. Setting it raises
        ' CellValueChanged again, and that second pass finds numbers and changes nothing.
        For Each c As Integer In {colQty, colPrice}
            If Not IsNumeric(gv.Rows(iRow).Cells(c).Value) Then gv.Rows(iRow).Cells(c).Value = 0
        Next
        ' suball returns its three totals through its arguments. If it throws, the labels keep
        ' their old text.
        Try
            Dim n1 As Double = 0, n2 As Double = 0, n3 As Double = 0
            suball(n1, n2, n3)
            Labelorder.Text = n1.ToString : Labelpro.Text = n2.ToString : Labelmoney.Text = n3.ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Double-clicking the product name (the picking column) chooses another item for the line.</summary>
    Private Sub gvP_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvP.CellDoubleClick
        ' Both the code column and the name column open the picker.
        If e.RowIndex < 0 OrElse (e.ColumnIndex <> dtp_商品名稱 AndAlso e.ColumnIndex <> dtp_商品代碼) Then Exit Sub
        Dim aRet() As String = Nothing, aSel() As String = Nothing, lRet As Boolean, tb As DataTable = Nothing
        ' The picker starts from the line's current code. When nothing is chosen (lRet False or an
        ' empty aRet(1)), the line is left unchanged.
        Fun_App.itemqryhead(aRet, aSel, lRet, tb, Me, gvP.Rows(e.RowIndex).Cells(dtp_商品代碼).Value & "")
        If Not lRet OrElse aRet(1) & "" = "" Then Exit Sub
        gvP.Rows(e.RowIndex).Cells(dtp_商品代碼).Value = aRet(1)
        gvP.Rows(e.RowIndex).Cells(dtp_商品名稱).Value = aRet(2)
    End Sub

    ''' <summary>Double-clicking the service name chooses another service (TBA015) for the line.</summary>
    Private Sub gvS_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvS.CellDoubleClick
        If e.RowIndex < 0 OrElse (e.ColumnIndex <> dts_服務名稱 AndAlso e.ColumnIndex <> dts_服務代碼) Then Exit Sub
        Dim strHelp() As String = Nothing
        Dim showH As New sHelpSEL
        ' When the help returns True, strHelp(0) is the service code and strHelp(1) its name.
        If showH.gHelp("TBA015_RES", "", strHelp, "", "", "", "") Then
            gvS.Rows(e.RowIndex).Cells(dts_服務代碼).Value = strHelp(0)
            gvS.Rows(e.RowIndex).Cells(dts_服務名稱).Value = strHelp(1)
        End If
    End Sub

    Private Sub gvP_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles gvP.DataError
        ' Values the grid cannot format or parse are dropped without an error box.
        e.ThrowException = False
    End Sub

    Private Sub gvS_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles gvS.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>查看: the customer's record, as the order screen (frmCustOrder) opens it.</summary>
    Private Sub TxtC04L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L1.LinkClicked
        ' With no customer code there is nothing to open.
        If TxtC04.Text.Trim = "" Then Exit Sub
        Dim frm As New frmCusomer
        frm.Owner = Me
        frm.gHelp_Show(TxtC04.Text.Trim, "")
    End Sub

    ''' <summary>重複訂單處理方式: what the two choices beside it (ComboInOrder) do when the orders are imported (btnAdd_Click, findorder_220303).</summary>
    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox_fw("【重複訂單照常匯入】" & strNewLine2 &
                  "不檢查系統內已有的訂單，全部匯入。" & strNewLine2 & strNewLine2 &
                  "【重複訂單不匯入】" & strNewLine2 &
                  "系統已有 訂購日期、訂購人、訂購人行動電話、訂購人電話 皆相同的訂單，或 自訂訂單編號 相同的訂單時，視為重複訂單，不匯入，匯入後列出。", MsgBoxStyle.OkOnly, "")
    End Sub

End Class
