' Sets up a printing form for trade rankings: on load it fills date, warehouse, employee,
' item-list and type selectors, and Button1 runs subPrn2. The employee list is built from the
' already-filled warehouse combo, so warehouses must load first. The item-list selector offers
' codes A and B and is shown only when pub_size_color is set. Double-clicking either date box
' opens a date picker seeded with its current text, and closing the form disposes it.
Partial Public Class prnTradeRankingsItem
    Inherits System.Windows.Forms.Form

    Private Sub prnCusomerItemList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text)
    End Sub
    Private Sub TxtDay2_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text)
    End Sub

    Private Sub prnCusomerItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        ' When titletype is set, the caption is prefixed with the form name in brackets.
        Me.Text = IIf(titletype, "[" + Me.Name + "]", "") & Me.Text
        SetFontSize(Me)
        ' The format string fixes the day to 01, so the start date defaults to the first of Cdays'
        ' month.
        TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        TxtDay2.Text = Cdays
        Dim pno(0), pname(0) As String
        ' The extra entry has an empty code and is labelled pub_全據點.
        pno(0) = "" : pname(0) = pub_全據點
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", pno, pname, LabWarehouse)
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        TxtC.BackColor = SelectColor

        ComboEmp.BackColor = UnLockColor
        txtNo.BackColor = UnLockColor

        TxtItem.BackColor = SelectColor
        TL.Text = ""

        ComboLists(ComboEmp, funEmpSql("A", ComboWarehouse, True), "space")
        ComboType.BackColor = UnLockColor
        ComboLIST.BackColor = UnLockColor
        ' ReDim without Preserve clears the arrays and gives them two elements.
        ReDim pno(1), pname(1)
        pno(0) = "A" : pname(0) = "實體商品"
        pno(1) = "B" : pname(1) = "商品款式"
        ComboListsNotDB(ComboLIST, pno, pname)
        If pub_size_color Then
            LinkLabel3.Visible = True
            ComboLIST.Visible = True
        Else
            LinkLabel3.Visible = False
            ComboLIST.Visible = False
        End If
        ' Each type shows its A01 code plus C01 text, sorted by C02, then A01.
        ComboLists(ComboType, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA013 order by C02,A01", "space")
        TxtC02.BackColor = SelectColor
        lblC02.Text = ""
        ' TextBoxes get half-width input, and IME is disabled for the number and date fields.
        ImeSet(Me, "TextBox", Windows.Forms.ImeMode.OnHalf, "txtNO,TxtDay1,TxtDay2", Windows.Forms.ImeMode.Disable)
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            subPrn2()

        Catch ex As Exception
            ' Errors from printing are shown through ShowMsg, so the form stays open.
            ShowMsg(Me, ex, Err)
        End Try
    End Sub
End Class
