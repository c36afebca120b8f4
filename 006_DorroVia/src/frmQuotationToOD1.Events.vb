Partial Public Class frmQuotationToOD1

    ''' <summary>The receiving banks (TBA166) and the stores the receipts may go to (blank = the sale's own), the wallet dates from a month back.</summary>
    Private Sub frmQuotationToOD1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        Try
            pub_錢包對帳_Load(ComboBank, ComboC63, TxtC53L, TxtC53R)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 選: ticks or unticks a row whose EZ sale still has its amount to receive; the order, sale and
    ''' receipt buttons open that document.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim r As DataRow = CType(DataGridView1.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        If e.ColumnIndex = Colsv Then
            If Not pub_錢包對帳_可收款(r) Then Exit Sub
            r("SValue") = If(r("SValue") & "" = "V", "", "V")
            pub_錢包對帳_Color(DataGridView1)
            pri_sum()
        ElseIf e.ColumnIndex = ColEZOrID OrElse e.ColumnIndex = ColEZSaID OrElse e.ColumnIndex = ColEZ收款單 Then
            pub_錢包對帳_Open(r, If(e.ColumnIndex = ColEZOrID, "EZ訂單單號", If(e.ColumnIndex = ColEZSaID, "EZ銷售單號", "EZ收款單")))
        End If
    End Sub

    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        pub_錢包對帳_Color(DataGridView1)
        pri_sum()
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.ThrowException = False
    End Sub

    ''' <summary>蝦皮撥款入帳銀行: the bank accounts, then the list again.</summary>
    Private Sub LabC05_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LabC05.LinkClicked
        pub_錢包對帳_Bank(ComboBank)
    End Sub

    ''' <summary>可收款全選 ticks every row that can be received; 取消 unticks all.</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel2.LinkClicked
        For Each r As DataRow In mydt.Rows
            r("SValue") = If(sender Is LinkLabel1 AndAlso pub_錢包對帳_可收款(r), "V", "")
        Next
        pub_錢包對帳_Color(DataGridView1)
        pri_sum()
    End Sub

    ''' <summary>使用教學.</summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>The "?" beside the bank, the expense account and the income account: what 蝦皮撥款入帳 asks of each.</summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked, LinkLabel7.LinkClicked, LinkLabel8.LinkClicked
        MsgBox_fw(pub_錢包對帳_Help(sender Is LinkLabel6, sender Is LinkLabel7), MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub TxtC53L_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtC53L.DoubleClick, TxtC53R.DoubleClick
        CType(sender, TextBox).Text = SelectDate(CType(sender, TextBox).Text, "", False, False, False)
    End Sub

    Private Sub TxtSujectL_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtSujectL.DoubleClick, TxtSujectR.DoubleClick
        pub_錢包對帳_Account(CType(sender, TextBox), If(sender Is TxtSujectL, LabSujectLName, LabSujectRName))
    End Sub

    '--- shared with frmQuotationToOD2, which has the same controls (frmQuotationToOD1.pub_錢包對帳_*) ---
    Friend Shared Sub pub_錢包對帳_Load(ByVal bank As ComboBox, ByVal store As ComboBox, ByVal dayL As TextBox, ByVal dayR As TextBox)
        ComboLists(bank, "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''", " ", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboLists(store, fun_ComboWarehouseTSQL(""), " ", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        dayL.Text = FormatDay(DateAdd(DateInterval.Month, -1, CDate(CDays())), "yyyy/MM/dd") : dayR.Text = CDays()
    End Sub

    ''' <summary>A row can be received when it has an EZ sale with an amount still unpaid and no receipt yet.</summary>
    Friend Shared Function pub_錢包對帳_可收款(ByVal r As DataRow) As Boolean
        Return Trim(r("EZ銷售單號") & "") <> "" AndAlso CDBL_X(r("未收款金額")) > 0 AndAlso Trim(r("EZ收款單") & "") = ""
    End Function

    Friend Shared Sub pub_錢包對帳_Color(ByVal dg As DataGridView)
        For Each gr As DataGridViewRow In dg.Rows
            Dim v As Boolean = gr.DataBoundItem IsNot Nothing AndAlso CType(gr.DataBoundItem, DataRowView)("SValue") & "" = "V"
            gr.DefaultCellStyle.ForeColor = If(v, GridSelectColor, GridUnSelectColor)
            gr.DefaultCellStyle.SelectionForeColor = gr.DefaultCellStyle.ForeColor
        Next
    End Sub

    ''' <summary>The order (frmCustOrder), sale (frmDailySale) or batch receipt (frmARToReverse) of a row, to look at.</summary>
    Friend Shared Sub pub_錢包對帳_Open(ByVal r As DataRow, ByVal col As String)
        Dim no As String = Trim(r(col) & "")
        If no = "" Then Exit Sub
        Select Case col
            Case "EZ訂單單號"
                Dim f As New frmCustOrder
                f.gHelp(no, False, False, False, False, False, "", "") : f.Dispose()
            Case "EZ銷售單號"
                Dim f As New frmDailySale
                f.gHelp(no, False) : f.Dispose()
            Case Else
                Dim f As New frmARToReverse
                f.gHelp_inA01(SqlInsert(no, False), False, False, False, True) : f.Dispose()
        End Select
    End Sub

    Friend Shared Sub pub_錢包對帳_Bank(ByVal bank As ComboBox)
        Dim f As New frmBank
        f.ShowDialog() : f.Dispose()
        Dim v As String = bank.SelectedValue & ""
        ComboLists(bank, "select A01 as cNo,rtrim(C01)+' '+C02 as cText from TBA166 where C10=''", " ", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        bank.SelectedValue = v
    End Sub

    Friend Shared Function pub_錢包對帳_Help(ByVal bolBank As Boolean, ByVal bolExpense As Boolean) As String
        If bolBank Then Return fw("【匯款】收款，【收款銀行】必須選擇")
        Return If(bolExpense, fw("有收款不足，差額認列支出，請輸入支出科目") & strNewLine2 & fw("空白時使用預設科目:") & PuC931,
                  fw("有收款溢收，溢收認列收入，請輸入費用科目") & strNewLine2 & fw("空白時使用預設科目:") & PuC932)
    End Function

    ''' <summary>The account for a shortfall or an overpayment: the accounting chart (TBA140) when PuC836 is "A", else the expense codes (TBA012), as 蝦皮撥款入帳 checks it.</summary>
    Friend Shared Sub pub_錢包對帳_Account(ByVal txt As TextBox, ByVal lbl As Label)
        Dim aRet() As String = Nothing
        If If(PuC836 = "A", frmACCodeSEL2.gHelp(aRet, "4"), frmACCodeSelect.gHelp(aRet, "0")) Then
            txt.Text = Trim(aRet(1) & "") : lbl.Text = Trim(aRet(2) & "")
        End If
    End Sub
End Class
