' Event handlers for a batch invoice form that issues invoices for the sales checked in
' DataGridView1, using the mode held in Fun_Days.PuC111. In modes A, B and C the work goes to
' open_2, open_3 or open_h, and in E, F and H it goes to an electronic routine. The detail lines
' in mydt2 can be merged into one named line per checked sale by Grid2Search and later restored
' from the snapshot kept in mydt3. The fields InvoName, open_one, TAX_ONE1, first_saleno and
' money_1 to money_3 carry that merge state between the link handlers, Grid2Search and the issue
' button, which clears the state after issuing.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    '列印字串

    Private Sub btnPrnIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrnIp.Click
        Try
            ' mydtWH is rebuilt on each click so it holds every distinct trimmed WHID among the
            ' checked rows of mydt, with no duplicates; for example, three checked rows in
            ' warehouses W1, W1 and W2 give two rows.
            mydtWH.Clear()
            For ix = 0 To mydt.Rows.Count - 1
                If CBool(mydt.Rows(ix).Item(0)) = True Then
                    ' The RowFilter is used only as a lookup for an existing WHID, and mydtWH.Rows
                    ' still holds every added row; it stays set on the DefaultView after the loop
                    ' ends.
                    mydtWH.DefaultView.RowFilter = " WHID='" & mydt.Rows(ix).Item("WHID") & "'"
                    If mydtWH.DefaultView.Count <= 0 Then
                        Dim myAddRow As DataRow = mydtWH.NewRow()
                        myAddRow("WHID") = Trim(mydt.Rows(ix).Item("WHID") & "")
                        mydtWH.Rows.Add(myAddRow)


                    End If
                End If
            Next ix


            ' Any PuC111 value other than A, B, C, E, F or H issues nothing, but the merge state
            ' below is still reset.
            Select Case Fun_Days.PuC111
                Case "A"
                    open_2()
                Case "B"
                    open_3()
                Case "C"
                    open_h()
                Case "F", "E", "H"

                    Try
                        '開立電子發票

                        btnPrn.Enabled = False
                        btnPrnVIP.Enabled = False
                        btnPrnIp.Enabled = False
                        Cancel.Enabled = False
                        Button3.Enabled = False
                        DataGridView1.Visible = False
                        DataGridView2.Visible = False
                        Application.DoEvents()
                        ' Mode H uses its own electronic routine, and E and F share open_電子; both
                        ' get the same two flags.
                        If Fun_Days.PuC111 = "H" Then
                            open_電子_光貿(False, True)
                        Else
                            open_電子(False, True)
                        End If

                    Catch ex As Exception

                    Finally
                        ' The Finally block restores the controls whether or not the issuing call
                        ' throws, and an exception raised there is caught by the inner Catch, so
                        ' the outer message box isn't shown for it.
                        DataGridView1.Visible = True
                        DataGridView2.Visible = True
                        btnPrn.Enabled = True
                        btnPrnVIP.Enabled = True
                        btnPrnIp.Enabled = True
                        Cancel.Enabled = True
                        Button3.Enabled = True
                        Application.DoEvents()
                    End Try


            End Select
            ' Issuing ends the merge session, so the next Grid2Search starts again from the
            ' details.
            first_saleno = ""
            LinkLabel1.Visible = False
            open_one = False
            money_1 = 0.0
            money_2 = 0.0
            money_3 = 0.0
            ' When the form was opened from frmCustOrderIn2 and no sale rows remain in mydt, it
            ' closes itself.
            If my_來源frmName.ToLower = "frmCustOrderIn2".ToLower Then
                If mydt.Rows.Count <= 0 Then
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            ' Errors from the WHID pass or from the A, B or C routines are reported here with
            ' Err.Description.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly)
        End Try
    End Sub


    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
    End Sub

    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim myFont As Font
        ' A single page is drawn, because HasMorePages is left false; prPrintStr is placed at (10,
        ' 20) in the configured font at size 10.
        myFont = New Font(Fun_Days.PrintFont, 10)
        Dim myBrush As SolidBrush = New SolidBrush(Color.Black)
        Dim myLocation As PointF = New PointF(10, 20)
        e.Graphics.DrawString(prPrintStr, myFont, myBrush, myLocation)
    End Sub

    ''' <summary>
    ''' Sets the button caption and the form title for the invoice mode; in E, F and H it also hides
    ''' the time field and the C19 controls and shows LinkLabel2, which toggles panOut1.
    ''' </summary>
    Public Sub sub2or3_show(ByVal str1 As String)
        Select Case str1
            Case "C"
                btnPrn.Text = fw("確認開立")
                Text = fw("開立手開發票")
                LinkLabel2.Visible = False
            Case "A"
                btnPrn.Text = fw("確認開立")
                Text = fw("開立二聯發票")
                LinkLabel2.Visible = False
            Case "B"
                btnPrn.Text = fw("確認開立")
                Text = fw("開立三聯發票")
                LinkLabel2.Visible = False
            Case "E", "F"
                LabDayTime.Visible = False
                txtC12.Visible = False
                btnPrn.Text = fw("確認開立")
                Text = fw("開立電子發票")
                '顯示離開的form
                LinkLabel2.Visible = True
                CheckBox2.Text = ""
                LabC19.Visible = False
                TxtC19.Visible = False
            Case "H"
                LabDayTime.Visible = False
                txtC12.Visible = False
                btnPrn.Text = fw("確認開立")
                Text = fw("光貿開立電子發票")
                '顯示離開的form
                LinkLabel2.Visible = True
                CheckBox2.Text = ""
                LabC19.Visible = False
                TxtC19.Visible = False
        End Select
    End Sub

    Private Sub ComboC10_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC10.SelectionChangeCommitted
        ' The sort list offered in ComboBoxSN depends on this choice. Value 0 offers sorting by
        ' customer (id 4). Value Y in modes E and F offers sorting by invoice number (id 3) and
        ' shows the C19 field. Any other value leaves the controls unchanged.
        If ComboC10.SelectedValue.ToString.Trim = "0" Then
            ComboC101.Visible = True
            Dim myID(3) As String
            Dim mytxt(3) As String
            myID(0) = "0" : mytxt(0) = "依銷售時間"
            myID(1) = "1" : mytxt(1) = "依銷售單號"
            myID(2) = "2" : mytxt(2) = "依含稅總計"
            myID(3) = "4" : mytxt(3) = "依顧客"
            Fun_Days.ComboListsNotDB(ComboBoxSN, myID, mytxt)
            LabC19.Visible = False
            TxtC19.Visible = False
        ElseIf ComboC10.SelectedValue.ToString.Trim = "Y" Then
            ComboC101.Visible = False
            If Fun_Days.PuC111 = "E" Or Fun_Days.PuC111 = "F" Then
                Dim myID(3) As String
                Dim mytxt(3) As String
                myID(0) = "0" : mytxt(0) = "依銷售時間"
                myID(1) = "1" : mytxt(1) = "依銷售單號"
                myID(2) = "2" : mytxt(2) = "依含稅總計"
                myID(3) = "3" : mytxt(3) = "依發票號碼"
                LabC19.Visible = True
                TxtC19.Visible = True
                Fun_Days.ComboListsNotDB(ComboBoxSN, myID, mytxt)
            Else
                Dim myID(3) As String
                Dim mytxt(3) As String
                myID(0) = "0" : mytxt(0) = "依銷售時間"
                myID(1) = "1" : mytxt(1) = "依銷售單號"
                myID(2) = "2" : mytxt(2) = "依含稅總計"
                myID(3) = "4" : mytxt(3) = "依顧客"
                Fun_Days.ComboListsNotDB(ComboBoxSN, myID, mytxt)
            End If

        End If

    End Sub
    Private Sub TxtC04L_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked
        ' The merge dialog runs only when myDataFlag is "1" and at least one row is checked.
        If myDataFlag = "1" Then
            '有勾選才跑
            Dim iChk As Boolean = False
            For iR As Integer = 0 To DataGridView1.Rows.Count - 1
                If CBool(DataGridView1.Rows(iR).Cells(0).Value) = True Then
                    iChk = True
                    Exit For
                End If
            Next
            If iChk = False Then
                MsgBox_fw("尚未勾選任何資料", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            '第一筆按鈕
            Dim myE As New frmDSInvoiceInput
            ' gHelp receives InvoName, open_one and TAX_ONE1. InvoName is tested after the dialog
            ' is closed and disposed, and when it is not empty the detail grid is rebuilt as a
            ' merge.
            myE.gHelp(InvoName, open_one, TAX_ONE1)
            myE.Close()
            myE.Dispose()
            If InvoName <> "" Then
                first_saleno = ""
                Grid2Search()
            End If
        End If
    End Sub

    Public Sub Grid2Search()
        Dim cvt As String = ""

        ' Keys are taken from column 1 of the checked grid rows and compared with mydt's A01. When
        ' nothing is checked the method stops before touching mydt2.
        Dim mylist As New List(Of String)
        For Each dr1 As DataGridViewRow In DataGridView1.Rows
            If CBool(dr1.Cells(0).Value) = True Then
                mylist.Add(dr1.Cells(1).Value.ToString.Trim())
            End If
        Next
        If mylist.Count = 0 Then
            Fun_Days.MsgBox_fw("請勾選資料", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If InvoName <> "" Then
            ' mydt3 is filled only while it is empty, so it keeps the first unmerged details
            ' across later merges, and restores draw from it.
            If mydt3.Rows.Count = 0 Then
                mydt3 = mydt2.Copy
            End If
            Dim myT3 As New DataTable
            ' myT3 holds the current lines, so unchecked sales keep exactly what they showed
            ' before mydt2 was cleared.
            myT3 = mydt2.Copy
            mydt2.Clear()
            Dim myCTotal As Integer = 0


            mydt2.NewRow()
            For Each dr2 As DataRow In mydt.Rows
                cvt = dr2("A01") & ""
                If mylist.IndexOf(dr2("A01")) = -1 Then
                    Dim myRowA = From ms In myT3 Where ms("銷售單號") = cvt

                    If myRowA.Count > 0 Then
                        For Each ms As DataRow In myRowA
                            Dim myRow3 As DataRow = mydt2.NewRow
                            myRow3("銷售單號") = ms("銷售單號")
                            myRow3("項目類別代碼") = ms("項目類別代碼")
                            myRow3("項目代碼") = ms("項目代碼")
                            myRow3("項目名稱") = ms("項目名稱")
                            myRow3("數量") = ms("數量")
                            myRow3("金額") = ms("金額")
                            mydt2.Rows.Add(myRow3)
                        Next

                    End If
                Else
                    '第一筆發票
                    Dim myRow As DataRow = mydt2.NewRow
                    ' Each checked sale gets one category-B line named InvoName, with quantity 1
                    ' and an amount equal to the sum of its original mydt3 amounts. For example,
                    ' originals of 100 and 50 give 150. When that sum isn't 0, a D/D1 line
                    ' carrying the same sum is added right after it.
                    myRow("銷售單號") = dr2("A01")
                    myRow("項目類別代碼") = "B"
                    myRow("項目代碼") = ""
                    myRow("項目名稱") = InvoName
                    myRow("數量") = 1
                    myRow("金額") = mydt3.AsEnumerable.Where(Function(x) x("銷售單號") = cvt).Sum(Function(x) CInt(x("金額")))
                    myCTotal = mydt3.AsEnumerable.Where(Function(x) x("銷售單號") = cvt).Sum(Function(x) CInt(x("金額")))

                    '運費追加
                    mydt2.Rows.Add(myRow)
                    If myCTotal <> 0 Then
                        Dim myRowD As DataRow = mydt2.NewRow
                        myRowD("銷售單號") = dr2("A01")
                        myRowD("項目類別代碼") = "D"
                        myRowD("項目代碼") = "D1"
                        myRowD("項目名稱") = Fun_frmAuto.fw("運費")
                        myRowD("數量") = "1"
                        myRowD("金額") = myCTotal
                        mydt2.Rows.Add(myRowD)
                    End If


                End If
            Next

            '第一筆發票put
            If open_one Then
                ' With open_one set, all checked sales are treated as one invoice. money_3 sums
                ' CTotal over them, and the sums taken from C31 and C32 are replaced below.
                money_1 = 0.0
                money_2 = 0.0
                money_3 = 0.0
                '跑cogi明細的發票金額
                For Each dr2 As DataRow In mydt.Rows
                    cvt = dr2("A01") & ""
                    If mylist.IndexOf(dr2("A01")) <> -1 Then
                        '稅內計算
                        money_1 += Fun_App.CDBL_X(dr2("C31"))
                        money_2 += Fun_App.CDBL_X(dr2("C32"))
                        money_3 += Fun_App.CDBL_X(dr2("CTotal"))
                    End If
                Next
                ' The net amount comes from the rounded inclusive total divided by 1 plus the rate
                ' in PuC20, and the tax is the difference. For example, 1050 at a rate of 0.05
                ' gives 1000 net and 50 tax.
                money_1 = Fun_Days.RoundS(Fun_Days.FormatRound(Fun_Days.RoundS(money_3, Fun_Days.intRound) / (1 + CDbl(Fun_Days.PuC20)), False, False), 0)
                money_2 = Fun_Days.FormatRound(Fun_Days.RoundS(money_3, Fun_Days.intRound) - Fun_Days.RoundS(money_1, Fun_Days.intRound), False, False)
                '跑cogi明細
                For Each dr2 As DataRow In mydt.Rows
                    cvt = dr2("A01") & ""
                    If mylist.IndexOf(dr2("A01")) <> -1 Then
                        ' For each checked sale, the first line matching its number gets the
                        ' combined amount: the inclusive total when TAX_ONE1 is "A", or the net
                        ' amount otherwise. The D/D1 line that follows it is removed.
                        For ik As Integer = 0 To mydt2.Rows.Count - 1
                            If cvt = mydt2.Rows(ik)("銷售單號") Then
                                If TAX_ONE1 = "A" Then
                                    mydt2.Rows(ik)("金額") = money_3
                                Else
                                    mydt2.Rows(ik)("金額") = money_1
                                End If
                                ' The check against the last index keeps ik + 1 in range; when the
                                ' matched line is last, the loop simply runs out.
                                If ik <> mydt2.Rows.Count - 1 Then
                                    If mydt2.Rows(ik + 1)("項目代碼") = "D1" And mydt2.Rows(ik + 1)("項目類別代碼") = "D" Then
                                        mydt2.Rows.RemoveAt(ik + 1)
                                        Exit For
                                    End If
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Next

            End If
            ' LinkLabel1 offers to undo the merge.
            LinkLabel1.Visible = True
        Else
            '第二筆以後sub，所有grid1勾選的資料  如果cogi有資料就補那段資料
            If mydt3.Rows.Count <> 0 Then
                ' This is the restore path, with InvoName empty. Unchecked sales keep their
                ' current lines, and checked sales get their original lines back from mydt3. When
                ' no snapshot exists, mydt2 is left as it is.
                Dim myT3 As New DataTable
                myT3 = mydt2.Copy
                mydt2.Clear()
                For Each dr2 As DataRow In mydt.Rows
                    cvt = dr2("A01") & ""
                    If mylist.IndexOf(dr2("A01")) = -1 Then
                        Dim myRowA = From ms In myT3 Where ms("銷售單號") = cvt
                        For Each ms As DataRow In myRowA
                            Dim myRow3 As DataRow = mydt2.NewRow
                            myRow3("銷售單號") = ms("銷售單號")
                            myRow3("項目類別代碼") = ms("項目類別代碼")
                            myRow3("項目代碼") = ms("項目代碼")
                            myRow3("項目名稱") = ms("項目名稱")
                            myRow3("數量") = ms("數量")
                            myRow3("金額") = ms("金額")
                            mydt2.Rows.Add(myRow3)
                        Next
                    Else
                        Dim myRowA = From ms In mydt3 Where ms("銷售單號") = cvt
                        For Each ms As DataRow In myRowA
                            Dim myRow3 As DataRow = mydt2.NewRow
                            myRow3("銷售單號") = ms("銷售單號")
                            myRow3("項目類別代碼") = ms("項目類別代碼")
                            myRow3("項目代碼") = ms("項目代碼")
                            myRow3("項目名稱") = ms("項目名稱")
                            myRow3("數量") = ms("數量")
                            myRow3("金額") = ms("金額")
                            mydt2.Rows.Add(myRow3)
                        Next
                    End If
                Next
            End If

        End If

    End Sub


    Private Sub lkSort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' Tag toggles between "" and " Desc", with a leading space, and Button3_Click then
        ' reloads. A Tag of Nothing equals "" in Visual Basic, so the first click switches to
        ' descending.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = Fun_frmAuto.fw("排序Z~A")
        Else
            lkSort.Tag = ""
            lkSort.Text = Fun_frmAuto.fw("排序A~Z")
        End If
        Button3_Click(Button3, System.EventArgs.Empty)

    End Sub

    Private Sub ComboBoxSN_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxSN.SelectionChangeCommitted
        ' Picking a sort key reloads the list at once through Button3's handler.
        Button3_Click(Button3, System.EventArgs.Empty)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        '有勾選才跑
        Dim iChk As Boolean = False
        For iR As Integer = 0 To DataGridView1.Rows.Count - 1
            If CBool(DataGridView1.Rows(iR).Cells(0).Value) = True Then
                iChk = True
                Exit For
            End If
        Next
        If iChk = False Then
            MsgBox_fw("尚未勾選任何資料", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Clearing InvoName and the merge state makes Grid2Search take its restore path for the
        ' checked sales.
        InvoName = ""
        LinkLabel1.Visible = False
        open_one = False
        money_1 = 0.0
        money_2 = 0.0
        money_3 = 0.0
        first_saleno = ""
        Grid2Search()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' txtC12 follows the current time on each tick until the user clicks it.
        txtC12.Text = Fun_Days.Ctime
    End Sub

    Private Sub txtC12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC12.Click
        ' Clicking stops the timer, so the shown time stays fixed and can be edited.
        Timer1.Enabled = False
    End Sub

    Private Sub ButtonCLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCLS.Click
        ' Closes the panel that LinkLabel2 toggles.
        panOut1.Visible = False

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If panOut1.Visible Then
            panOut1.Visible = False
        Else
            panOut1.Visible = True
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If DataGridView1.Rows.Count <> 0 Then
            For Each gRow As DataGridViewRow In DataGridView1.Rows
                ' The check cell at column GK2 of every row follows CheckBox1.
                gRow.Cells(GK2).Value = CheckBox1.Checked
            Next
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' Column 16 is the per-row send flag. It ends True only when both the GEmail cell and the
        ' C43 cell are non-blank, and False otherwise. The value first copied from CheckBox3 is
        ' always overwritten, so both checking and unchecking the box give the same result.
        Const Col3 As Integer = 16
        If DataGridView1.Rows.Count <> 0 Then
            For Each gRow As DataGridViewRow In DataGridView1.Rows
                gRow.Cells(Col3).Value = CheckBox3.Checked
                If gRow.Cells(GEmail).Value.ToString.Trim = "" Then
                    gRow.Cells(Col3).Value = False
                ElseIf gRow.Cells("C43").Value.ToString.Trim = "" Then
                    gRow.Cells(Col3).Value = False
                Else
                    gRow.Cells(Col3).Value = True
                End If
            Next
        End If
    End Sub
End Class
