' Drives the daily sale form's item grid and header fields: deleting, looking up or annotating
' item rows, picking a customer or sale date, applying a customer's payment method, and selling a
' ticket card as a new item row. Item rows live in mydt3, which is bound to DataGridView2, while
' mydt2 sits behind DataGridView1. After a change that can affect pricing, the handlers follow one
' order: fun_折扣活動 fills an emptied copy of mydt3, SaleItemAddfree and SaleCodeAdd2free take that
' copy, and SamMoney recomputes the totals. myDataFlag decides whether rows may be deleted and
' whether note edits are written straight to the database. Customer-display text is built in lcd1
' and lcd2 and sent out by show_lcd.
Imports EZTDLL
Imports EZTSlogic

Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed positions of the DisType, DisCode and DisDelID columns in mydt3 rows, used when the
    ''' last row is blanked by index. They must match the table's column order, because
    ''' Button4_Click fills the same columns by name.
    ''' </summary>
    Public Const ItemColDisType As Int32 = 43
    Public Const ItemColDisCode As Int32 = 44
    Public Const ItemColDisDelID As Int32 = 45

    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' Counts clicks while a click is being handled. Exits in Case 0 and Case 2 skip the reset
        ' at the end, so the count can carry over. For example, a Case 0 exit leaves it at 1, and
        ' the next click on column 25 raises it to 2, so that click only resets it and opens no
        ' dialog.
        Double_click_state += 1

        Select Case e.ColumnIndex

            Case 0 '刪除
                ' Deleting is allowed only when myDataFlag is nonzero. With myDataFlag at 0, Case
                ' 25 instead writes note edits directly to the database.
                If myDataFlag = 0 Then Exit Sub
                If (DataGridView2.RowCount <= 0) Then Exit Sub
                If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
                ' A single row with an empty item code is the blank entry row, and there is
                ' nothing to delete.
                If mydt3.Rows.Count = 1 And mydt3.Rows(DataGridView2.CurrentRow.Index)(2).ToString.Trim = "" Then Exit Sub '最後一筆
                If MsgBox_fw(MBastIn.LanguageText("1219", "") & strNewLine & mydt3.Rows(DataGridView2.CurrentRow.Index)(3) & "，" & "[" & mydt3.Rows(DataGridView2.CurrentRow.Index)(2).ToString.Trim & "]", MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then
                    ' The deletion text is kept in lcd1 and also passed to SaleItemAddfree below.
                    ' The customer display shows it once show_lcd runs.
                    lcd1 = fw("刪-") & PrnStr(27, mydt3.Rows(DataGridView2.CurrentRow.Index)(3).ToString.Trim, False)
                    ' The grid must keep at least one row, so the only remaining row is reset to
                    ' blank defaults instead of being removed. Column 8 goes to 100 and the
                    ' numeric columns go to 0.
                    If mydt3.Rows.Count = 1 Then
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(1) = Nothing
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(2) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(3) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(4) = 0
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(5) = ""

                        mydt3.Rows(DataGridView2.CurrentRow.Index)(6) = 0
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(7) = 0
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(8) = 100
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(9) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(10) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(11) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(12) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(13) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(14) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(15) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(16) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(17) = 0

                        mydt3.Rows(DataGridView2.CurrentRow.Index)(26) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemColDisType) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemColDisCode) = ""
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(ItemColDisDelID) = ""

                    Else
                        ' comp_start runs only on this removal path, with the remaining rows. A
                        ' blanked last row skips it.
                        mydt3.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                        comp_start(mydt2, mydt3, AdoConn1, DataGridView1, DataGridView2, ComboC05, 1, "", ComboC43.SelectedValue, True, True, False, 1) '2011.12.9
                    End If
                    fun_saleItem_服務用料備註(mydt2, mydt3)
                    DataGridView2.DataSource = mydt3
                    DataGridView2.Refresh()

                    ' Copy followed by Clear gives an empty table with mydt3's columns. fun_折扣活動
                    ' fills it from the current date, ComboC43 and customer code, and the two
                    ' Addfree calls then apply it. If fun_折扣活動 fails, the error is shown, the
                    ' deletion stays, and totals are still recomputed.
                    Dim mydt4 As New DataTable
                    Dim myError As String = ""
                    mydt4 = mydt3.Copy
                    mydt4.Clear()
                    If fun_折扣活動(AdoConn1, mydt3, mydt4, TxtC01.Text, ComboC43.SelectedValue, TxtC04.Text, myError, False) = False Then
                        MsgBox_fw(myError, MsgBoxStyle.OkOnly, "")
                    Else
                        SaleItemAddfree(mydt4, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", ComboC43.SelectedValue)
                        SaleCodeAdd2free(mydt4, mydt2, ComboC05, DataGridView1, "", 1, "")
                    End If

                    ' Totals are recomputed before lcd2 is rebuilt, so the display shows the
                    ' amount after the deletion and the discount rebuild.
                    SamMoney(True, True, True)

                    lcd2 = lcd2_money()
                    show_lcd()

                End If
            Case 2 '品號
                ' Rows with a C07 value, or with no item code, open no lookup.
                If (DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells("C07").Value.ToString.Trim <> "") Then Exit Sub
                If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(2).Value.ToString.Trim = "" Then Exit Sub

                ' A value in column 26 routes the row to the group item list, which gets the code,
                ' name and column 4. Any other row opens the plain item list for its code.
                If DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(26).Value.ToString.Trim <> "" Then
                    frmItemGropList.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index)(2) & "", mydt3.Rows(DataGridView2.CurrentRow.Index)(3) & "", dx_house, dx_house_name, mydt3.Rows(DataGridView2.CurrentRow.Index)(4) & "")
                Else
                    Dim aa As New prnItemList
                    aa.Owner = Me
                    aa.gHelp(DataGridView2.Rows(DataGridView2.CurrentRow.Index).Cells(2).Value.ToString.Trim, "", "0")
                End If

            Case 25
                If (DataGridView2.RowCount <= 0) Then Exit Sub
                If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub
                If mydt3.Rows.Count = 1 And mydt3.Rows(DataGridView2.CurrentRow.Index)(2).ToString.Trim = "" Then Exit Sub '最後一筆

                If Double_click_state > 1 Then
                    Double_click_state = 0
                    Exit Sub
                End If
                ' Opens the note dialog with the row's code and name and the current column 25
                ' text. When the dialog returns True, the value myC09 holds afterwards replaces
                ' column 25.
                Dim aa As New frmQuotationFlag2
                aa.Owner = Me
                Dim myC09 = mydt3.Rows(DataGridView2.CurrentRow.Index)(25) & ""
                If aa.gHelp(mydt3.Rows(DataGridView2.CurrentRow.Index)(2), mydt3.Rows(DataGridView2.CurrentRow.Index)(3), "1", myC09) = True Then
                    If myDataFlag = 0 Then
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(25) = myC09
                        Dim myString As String
                        ' The target table follows the same column 26 test used in Case 2:
                        ' TBB011GR for group rows and TBB011 for the rest. C18 is matched by
                        ' document number TxtA01 and the row's line key in column 24, and single
                        ' quotes in the note are doubled.
                        If Fun_App10.Trim(mydt3.Rows(DataGridView2.CurrentRow.Index)(26) & "") <> "" Then
                            myString = " Update TBB011GR set C18='" & myC09.Replace("'", "''") & "'"
                        Else
                            myString = " Update TBB011 set C18='" & myC09.Replace("'", "''") & "'"
                        End If
                        myString = myString & String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False))
                        myString = myString & String.Format(" and A03={0}", SqlInsert(mydt3.Rows(DataGridView2.CurrentRow.Index)(24), True))
                        AdoConn1.objCmd.CommandText = myString
                        AdoConn1.objCmd.ExecuteNonQuery()
                    Else
                        ' With myDataFlag nonzero, the note changes only in memory.
                        mydt3.Rows(DataGridView2.CurrentRow.Index)(25) = myC09
                    End If
                End If
        End Select

        Double_click_state = 0
    End Sub

    ''' <summary>
    ''' Handling this event with an empty body keeps the grid from showing its default data-error
    ''' dialog, so bad cell values are dropped without notice.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub


    Private Sub ComboA02_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboA02.SelectionChangeCommitted

    End Sub


    Private Sub TxtC04_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC04.DoubleClick
        If TxtC04.ReadOnly = True Then Exit Sub

        '讀取客戶
        Dim aptname() As String = Nothing
        Dim apttotal() As Double = Nothing
        Dim aptCusData() As String = Nothing
        Dim apt_Data() As String = Nothing

        Dim dt As New DataTable
        Dim myValue As Boolean = False
        Dim myOpt As String = ""
        Dim OpenCloseForm As String = ""
        ' The customer code is captured before the lookup so that discounts are rebuilt below only
        ' when the code actually changed.
        Dim myTextBox4 As String = TxtC04.Text
        ' The busy state is switched on here and is always switched off in Finally. Any exception
        ' inside the Try is swallowed.
        sub_FormLoadMose(True)
        Application.DoEvents()
        Try

            cusqryhead(aptname, apttotal, aptCusData, apt_Data, myValue, myOpt, OpenCloseForm, Nothing, Nothing, Nothing, TxtC04.Text, False, False, "")
            If myValue = True Then

                ' aptCusData(1) is passed to DailyDaleGetCustomerData, which sets lcd1. A
                ' non-empty result adds a welcome line padded with 9 spaces on each side. An empty
                ' one clears lcd2.
                DailyDaleGetCustomerData(aptCusData(1), lcd1)
                If lcd1 <> "" Then
                    lcd2 = Space(9) & fw("* 歡迎光臨 *") & Space(9)
                Else
                    lcd2 = ""
                End If

                show_lcd()

                If myTextBox4.Trim <> TxtC04.Text.Trim Then

                    Dim mydt4 As New DataTable
                    Dim myError As String = ""
                    mydt4 = mydt3.Copy
                    mydt4.Clear()
                    If fun_折扣活動(AdoConn1, mydt3, mydt4, TxtC01.Text, ComboC43.SelectedValue, TxtC04.Text, myError, False) = False Then
                        MsgBox_fw(myError, MsgBoxStyle.OkOnly, "")
                    Else
                        SaleItemAddfree(mydt4, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", ComboC43.SelectedValue)
                        SaleCodeAdd2free(mydt4, mydt2, ComboC05, DataGridView1, "", 1, "")
                    End If

                End If

                ' offtable and SamMoney run after every successful pick, whether or not the code
                ' changed.
                offtable(True, True, TxtC04, mydt2, mydt3, DataGridView2, 1, DataGridView1, True, ComboC05, ComboC43.SelectedValue, 1)

                SamMoney(True, True, True)

                ' Element 11 of the customer data holds the customer's payment-method code. When
                ' it is non-empty, that method is applied to the sale.
                If Fun_App10.Trim(aptCusData(11)) <> "" Then '顧客 付款方式 
                    sub_顧客付款方式變更(aptCusData(11) & "")
                End If

            End If
            dt.Dispose()
        Catch ex As Exception

        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub
    Private Sub sub_顧客付款方式變更(ByVal s_付款方式碼 As String)
        If s_付款方式碼.Trim <> "" Then

            Try
                Dim mysql As String = ""
                ' The query joins C01 and C02 with '|', so after the split mydr(0) is the name
                ' shown in LabC37 and mydr(1) is the flag that checks CheckBoxPAY1 when it is "Y".
                ' Any failure here is caught silently, leaving the fields set so far as they are.
                mysql = "select C01 + '|' + C02 from TBB009AC where A01='" & s_付款方式碼.Replace("'", "''") & "'"
                Dim mydr() As String

                mydr = AdoConn1.GetData(AdoConn1, mysql, False).Split("|")
                LabelC46.Text = s_付款方式碼
                LabelC46.Refresh()
                LabC37.Text = mydr(0)
                LabC37.Refresh()
                If mydr(1) = "Y" Then
                    CheckBoxPAY1.Checked = True
                Else
                    CheckBoxPAY1.Checked = False
                End If

                ' All three branches set TxtC12 to "0", so the amount is cleared whatever the
                ' code.
                Select Case LabelC46.Text
                    Case "00001"  '折讓
                        TxtC12.Text = "0"
                    Case "00003"  '統一發票
                        TxtC12.Text = "0"
                    Case Else
                        TxtC12.Text = "0"
                End Select

                If mydr(1) = "Y" Then
                    CheckBoxPAY1.Checked = True

                End If
                ' prisub_Multiplepayment runs after LabelC46, LabC37 and CheckBoxPAY1 have been
                ' updated, so it sees the new method.
                prisub_Multiplepayment()

                ' Code "00000" shows its label and opens frmDailySaleRec with mydtAR and TxtC37.
                ' Any other code hides the label.
                If LabelC46.Text = "00000" Then
                    LabC13_00000.Visible = True

                    Dim aaa As New frmDailySaleRec
                    aaa.Owner = Me
                    aaa.gHelp(mydtAR, False, TxtC37.Text, False, "", True)
                Else
                    LabC13_00000.Visible = False
                End If

                ' Code "ZXY00" shows Paneldoor at GroupBoxT's position. This method never hides
                ' the panel again.
                If LabelC46.Text = "ZXY00" Then '現場預支
                    Paneldoor.Visible = True
                    Paneldoor.Location = GroupBoxT.Location
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        If TxtC01.ReadOnly = True Then Exit Sub
        Dim TxtC01_old As String = TxtC01.Text
        ' SelectDate receives the current date text, and the value it returns replaces that text.
        ' Discounts are rebuilt only if the text changed.
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
        If TxtC01_old <> TxtC01.Text Then

            Dim mydt4 As New DataTable
            Dim myError As String = ""
            mydt4 = mydt3.Copy
            mydt4.Clear()
            If fun_折扣活動(AdoConn1, mydt3, mydt4, TxtC01.Text, ComboC43.SelectedValue, TxtC04.Text, myError, False) = False Then
                MsgBox_fw(myError, MsgBoxStyle.OkOnly, "")
                ' Unlike the delete and customer handlers, a discount failure here returns before
                ' SamMoney, so totals are not recomputed.
                Exit Sub
            End If

            SaleItemAddfree(mydt4, mydt3, ComboC05, DataGridView2, 1, dx_house, Me.Name, lcd1, 1, "", ComboC43.SelectedValue)
            SaleCodeAdd2free(mydt4, mydt2, ComboC05, DataGridView1, "", 1, "")

            SamMoney(True, True, True)

        End If
    End Sub


    Private Sub CSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSelect.Click
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim aaa_code As String = ""

        ' A ticket card can be sold only when a customer code is present.
        If TxtC04.Text.Trim = "" Then
            MsgBox_fw(fw("錯誤!!販售回數券請輸入顧客編號。"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim aaa_name() As String = Nothing
        Dim aaa_totals() As Double = Nothing
        Dim aaa_scope() As String = Nothing
        Dim aaa_hidden() As String = Nothing
        Dim aaa_head As String = ""
        Dim aaa_addcolsql As String = ""

        aaa_head = MBastIn.LanguageText("1298", "") '請選擇卡
        ' The picker arrays are sized 0 to 5, and index 0 is left unused. Elements 1 to 5 hold the
        ' column headings and their width factors.
        ReDim aaa_name(5)
        ReDim aaa_totals(5) : ReDim aaa_scope(5) : ReDim aaa_hidden(5)

        aaa_name(1) = fw("代碼") : aaa_totals(1) = "0.5"
        aaa_name(2) = fw("券名稱") : aaa_totals(2) = "1"
        aaa_name(3) = fw("券類別") : aaa_totals(3) = "0.5"
        aaa_name(4) = fw("販售金額") : aaa_totals(4) = "0.5"
        aaa_name(5) = fw("可抵扣次") : aaa_totals(5) = "0.5"

        ' Only cards with C07='Y' are listed, ordered by C08 and then code. Ft_IIF labels each
        ' card by its C09 value. times1 is the sum of c02 over that card's TBA153 rows.
        aaa_addcolsql = "select a.A01,a.C01," & Ft_IIF("a.C09='W'", "'回數券'", "'提貨券'") & " as type1,C04,(select sum(b.c02) from tba153 b where b.a01=a.a01 ) as times1  "
        aaa_addcolsql = aaa_addcolsql & " from TBA151 a where a.C07='Y' order by a.C08,a.A01"
        Dim ff5_Text2 As New frmCardOutOptionQuest
        ff5_Text2.Owner = Me
        If ff5_Text2.gHelp(aaa_head, aaa_addcolsql, aaa_name, aaa_totals, aaa_scope, aaa_hidden, "Y", True, TxtC04.Text) = True Then
            ' aaa_scope(1) carries the chosen card's code. If nothing is chosen, aaa_code stays
            ' empty and nothing further happens.
            aaa_code = aaa_scope(1)
        End If

        If aaa_code.Trim <> "" Then
            Dim mydr As New DataTable
            ' The card's own fields come from TBA151, and its item comes from TBA011 through C03.
            ' The unit name is left-joined from TBA105 and falls back to '' when there is no
            ' match.
            aaa_addcolsql = "select b.A01,b.C01,a.C04,a.C05,a.C06,a.A01 as Code,b.C04 as kindid,b.C06 as staffp,"
            aaa_addcolsql = aaa_addcolsql & Ft_IIF_Isnull("x.C01", "''") & " as Unit"
            aaa_addcolsql = aaa_addcolsql & " from (TBA151 a inner join TBA011 b on a.C03=b.A01) left join TBA105 x on b.C07=x.A01"
            aaa_addcolsql = aaa_addcolsql & " where a.A01='" & aaa_code.Replace("'", "''") & "'"
            AdoConn1.objCmd.CommandText = aaa_addcolsql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydr)
            If mydr.Rows.Count > 0 Then

                Dim mydr2 As DataRow
                mydr2 = mydt3.NewRow
                ' The new row starts with quantity 1, 100 in C06, and the card's C04 in both C03
                ' and C04. The card code goes into C10, the current time from ctime4 into C13, and
                ' blanks or zeros into the rest.
                mydr2("G2D") = "DL"
                mydr2("G2Image") = Nothing
                mydr2("C01") = mydr.Rows(0)("A01").ToString.Trim
                mydr2("C01Name") = mydr.Rows(0)("C01").ToString.Trim
                mydr2("C02") = 1
                mydr2("Unit") = mydr.Rows(0)("Unit")
                mydr2("C03") = mydr.Rows(0)("C04")
                mydr2("C04") = mydr.Rows(0)("C04")
                mydr2("C06") = 100
                mydr2("C07") = mydr.Rows(0)("C06")
                mydr2("C08") = mydr.Rows(0)("C05")
                mydr2("C10") = mydr.Rows(0)("Code")
                mydr2("C05") = ""
                mydr2("C05Name") = ""
                mydr2("kindid") = mydr.Rows(0)("kindid")
                mydr2("staffp") = mydr.Rows(0)("staffp")

                mydr2("C11") = ""
                mydr2("C12") = ""
                mydr2("C13") = ctime4(0, "")

                mydr2("C14") = 0
                mydr2("C15") = 0
                mydr2("C16") = 0
                mydr2("A03") = 0
                mydr2("G2Flag") = ""
                mydr2("C17") = ""
                mydr2("C17List") = ""
                mydr2("inv") = 0
                mydr2("ord") = 0
                mydr2("pur") = 0
                mydr2("DefAmt") = 0
                mydr2("C19") = ""
                mydr2("C20") = ""
                mydr2("C21") = ""
                mydr2("C22") = ""
                mydr2("C23") = ""
                mydr2("C24") = 0
                mydr2("C25") = 0

                ' The discount columns are filled only when mydt3 has a DisType column.
                If mydt3.Columns.IndexOf("DisType") > 0 Then '200330
                    mydr2("DisType") = ""
                    mydr2("DisCode") = ""
                    mydr2("DisDelID") = ""
                    mydr2("DedPoint") = 0
                End If

                ' The card row is inserted at the grid's current row position rather than
                ' appended.
                mydt3.Rows.InsertAt(mydr2, DataGridView2.CurrentRow.Index)

                If PubItemImageShow = True Then
                    DataGridView2.Rows(0).Cells(1).Value = My.Resources.NotImages
                End If
                offtoTBop("B", mydt3, ComboC43.SelectedValue, False, -1, True, False, "")

                SamMoney(True, True, True)

            End If
            mydr.Clear()
            mydr.Dispose()

            ' After the row is added, totals are recomputed, the local result table is released,
            ' and clstable runs on mydt3 with "C01".
            clstable(mydt3, "C01")

        End If
    End Sub


End Class
