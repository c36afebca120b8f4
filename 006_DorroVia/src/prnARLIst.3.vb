' Code-behind for a receivable-list print form. It opens help, fills the customer (txtC04/LabC04)
' and supplier (txtC02/LabC02) filters through lookup dialogs, and switches the form between
' customer-sales and supplier-return modes. It also writes a caller-supplied DataTable to an Excel
' workbook through the shared X1 object. The lookup handlers fill the filter boxes and the radio
' handler clears them. open_excel_spr later reads those same boxes and the radio state to build
' the sheet's filter line and column headers.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Office.Interop
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens help topic "12-03"; the two empty arguments are passed through unchanged.
        frmHelp.gHelp("12-03", "", "")
    End Sub

    Private Sub txtC04_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC04.DoubleClick
        Dim arySel1() As String = Nothing, aryHide1() As Double = Nothing
        Dim arySource As String() = Nothing, aryout As String() = Nothing
        Dim tbRS As New DataTable
        Dim bOk As Boolean = False
        Dim cSQL As String = "", cTitle2 As String = ""
        ' When the link label reads customer code, the typed text is passed as the lookup's
        ' starting value; otherwise the lookup starts empty.
        If LinkLabel2.Text = "顧客代碼" Then
            cusqryhead(arySel1, aryHide1, arySource, aryout, bOk, cSQL, cTitle2, Nothing, Nothing, Nothing, "", False, False, txtC04.Text)
        Else
            cusqryhead(arySel1, aryHide1, arySource, aryout, bOk, cSQL, cTitle2, Nothing, Nothing, Nothing, "", False, False, "")
        End If

        ' arySource is read from index 1: slot 1 becomes the code and slot 2 the name. A cancelled
        ' or failed lookup clears both boxes, so no stale customer filter remains.
        If bOk = True Then
            txtC04.Text = arySource(1)
            LabC04.Text = arySource(2)
        Else
            txtC04.Text = ""
            LabC04.Text = ""
        End If
    End Sub

    Private Sub txtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC02.DoubleClick
        Dim arrSelect1() As String = Nothing, aryHide1() As Double = Nothing
        Dim arySource As String() = Nothing, aryout As String() = Nothing
        Dim cTitle2 As String = ""
        Dim cSQL As String = ""
        cTitle2 = LanguageText("1298", "") '查詢廠商資訊

        ' ReDim to 3 gives indexes 0 to 3, and slot 0 is left unused. Slots 1 to 3 line up with
        ' the query columns A01, C01 and C02.
        ReDim arrSelect1(3), aryHide1(3), arySource(3), aryout(3)
        arrSelect1(1) = fw("代碼") : aryHide1(1) = 1
        arrSelect1(2) = fw("名稱") : aryHide1(2) = 1
        arrSelect1(3) = fw("簡稱") : aryHide1(3) = 1
        cSQL = " Select  a.A01,a.C01,a.C02 "
        ' Only rows whose C19 is 'A' are offered for selection.
        cSQL = cSQL + " From TBA006 a Where 1=1 " + " and a.C19='A' "
        cSQL = cSQL + " order by a.A01  "

        If frmSupplierQuest.gHelp(cTitle2, cSQL, arrSelect1, aryHide1, arySource, aryout, "A", False) = True Then '開始查詢廠商資料 
            txtC02.Text = arySource(1)
            ' The label shows arySource(3), the third query column (C02), not the second.
            LabC02.Text = arySource(3)
        Else
            txtC02.Text = ""
            LabC02.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so one switch runs it twice: once for the button
    ''' turning off and once for the one turning on. The final pass leaves the visibility matching
    ''' whichever is checked.
    ''' </summary>
    Private Sub rbC04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbC04.CheckedChanged, rbC02.CheckedChanged
        Dim aTip As String = "(顧客名稱、電話、單號、備註)"
        Dim aTip2 As String = "(廠商名稱、電話、單號、備註)"
        If rbC02.Checked = True Then
            ComboPrnType.SelectedValue = "1"
            ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the
            ' handler is called directly to apply print type "1".
            ComboPrnType_SelectionChangeCommitted(ComboPrnType, System.EventArgs.Empty)
            lkSort.Visible = False
            ComboSort.Visible = False
            LabCustType.Visible = False
            comboCustType.Visible = False
            Label3.Text = aTip2
            Label5.Visible = False
            ComboType.Visible = False
        Else
            lkSort.Visible = True
            ComboSort.Visible = True
            LabCustType.Visible = True
            comboCustType.Visible = True
            Label3.Text = aTip
            Label5.Visible = True
            ComboType.Visible = True
        End If

        lblC04.Visible = rbC04.Checked
        txtC04.Visible = rbC04.Checked
        LabC04.Visible = rbC04.Checked
        lblType.Visible = rbC04.Checked
        ComType.Visible = rbC04.Checked
        ckMemo.Visible = rbC04.Checked
        ' Each mode switch clears both filter boxes, so a customer code never carries into
        ' supplier mode or the other way round.
        txtC04.Text = ""
        LabC04.Text = ""

        lblC02.Visible = rbC02.Checked
        txtC02.Visible = rbC02.Checked
        LabC02.Visible = rbC02.Checked
        txtC02.Text = ""
        LabC02.Text = ""

        LabelC05.Visible = rbC04.Checked
        ComboC05.Visible = rbC04.Checked
        ComTypeIn.Visible = rbC04.Checked
        LabTypeIn.Visible = rbC04.Checked
        ComboPrnType.Visible = rbC04.Checked
        LabPrnType.Visible = rbC04.Checked
        ' TxtC308 is changed here only for print types 2 and 3; other types leave its visibility
        ' as it was.
        If ComboPrnType.SelectedValue = "2" Then
            TxtC308.Visible = rbC04.Checked
            LabeC308.Visible = rbC04.Checked
        End If
        If ComboPrnType.SelectedValue = "3" Then
            TxtC308.Visible = False
            LabeC308.Visible = False
            ckMemo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes one sheet: four title rows, a header row, one row per record and a totals row. For
    ''' example, with 3 records the titles fill rows 1 to 4, headers row 5, data rows 6 to 8 and
    ''' totals row 9.
    ''' </summary>
    Private Sub open_excel_spr(ByRef sdtRS As DataTable, ByRef cTitle1 As String, ByRef cTitle As String)
        Dim aAmt(8) As Double, ii As Integer, cMsg As String, cTable As String
        Dim iXcCol As Integer, iXcRow As Integer, bExcelTitle As Boolean
        Dim iPgno As Integer, g As Integer

        Try
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, Apppath + "\Excel\book2.xlsx", False, "") 'excel 範本

            X1.Visible = False
            aAmt(6) = 0
            aAmt(7) = 0
            aAmt(8) = 0

            iPgno = 1
            iXcRow = 1
            ' Column 8 is the report's right edge. cMsg holds its column name and is the end
            ' column for every border call.
            iXcCol = 8
            bExcelTitle = True

            cMsg = GetExcelCol(iXcCol)
            X1.Columns.Delete()
            X1.Columns.Font.Size = 10
            X1.Columns(GetExcelCol(1) + ":" + GetExcelCol(1)).ColumnWidth = 10
            X1.Columns(GetExcelCol(2) + ":" + GetExcelCol(2)).ColumnWidth = 8
            X1.Columns(GetExcelCol(3) + ":" + GetExcelCol(3)).ColumnWidth = 12
            X1.Columns(GetExcelCol(4) + ":" + GetExcelCol(4)).ColumnWidth = 9
            X1.Columns(GetExcelCol(5) + ":" + GetExcelCol(5)).ColumnWidth = 17
            X1.Columns(GetExcelCol(6) + ":" + GetExcelCol(8)).ColumnWidth = 10
            ' Sets columns A to Z to text format, so codes and dates keep their written form.
            X1.Columns("A" + ":" + "Z").NumberFormatLocal = "@"

            For g = 0 To sdtRS.Rows.Count - 1
                Dim cWhere As String
                ' bExcelTitle is cleared after the first record, so the title block is written
                ' once. With no records the loop never runs and only a zero totals row is written
                ' at row 1.
                If bExcelTitle Then
                    Dsp_cell(X1, 1, iXcRow, iXcCol, iXcRow, cTitle1, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                    iXcRow = iXcRow + 1

                    Dsp_cell(X1, 1, iXcRow, iXcCol, iXcRow, cTitle, "", 0, "", 14, False, True, 0, False, "", False, -4108)
                    iXcRow = iXcRow + 1

                    '列印日期
                    If PuC109 = "B" Then
                        cTable = fw("列印日期:") + Cdays()
                    Else
                        cTable = fw("列印日期:") + Cdays() + fw(" 據點:") + ComboWarehouse.Text
                    End If

                    Dsp_cell(X1, 1, iXcRow, iXcCol, iXcRow, cTable, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                    iXcRow = iXcRow + 1

                    ' Only the filters that are filled in are added, each starting with a
                    ' full-width comma, after the date range.
                    cWhere = ""
                    If txtC04.Text.Trim = "" Then
                        cWhere = cWhere + ""
                    Else
                        cWhere = cWhere + fw("，顧客: [") + txtC04.Text.Trim() + "] " + LabC04.Text.Trim() + ""
                    End If
                    If txtC02.Text.Trim = "" Then
                        cWhere = cWhere + ""
                    Else
                        cWhere = cWhere + fw("，廠商: [") + txtC02.Text.Trim() + "] " + LabC02.Text.Trim() + ""
                    End If
                    If txtKW.Text.Trim = "" Then
                        cWhere = cWhere + ""
                    Else
                        cWhere = cWhere + fw("，關鍵字: ") + txtKW.Text.Trim() + ""
                    End If
                    cTable = fw("日期區間:") + TxtDay1.Text + "~" + TxtDay2.Text + cWhere
                    '2010/09增加
                    Dsp_cell(X1, 1, iXcRow, iXcCol, iXcRow, cTable, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
                    Excel_boder_line(X1, "A", iXcRow, cMsg, iXcRow, -4119, -4138, 9)
                    iXcRow = iXcRow + 1

                    ' Column 1 and 3 headers follow the mode: sales order and customer for rbC04,
                    ' return order and supplier otherwise.
                    If rbC04.Checked = True Then
                        X1.Cells(iXcRow, 1) = fw("銷售單號")
                        X1.Cells(iXcRow, 3) = fw("顧客名稱")
                    Else
                        X1.Cells(iXcRow, 1) = fw("退貨單號")
                        X1.Cells(iXcRow, 3) = fw("廠商名稱")
                    End If
                    X1.Cells(iXcRow, 2) = "日期"
                    X1.Cells(iXcRow, 4) = "收款方式"
                    X1.Cells(iXcRow, 5) = "聯絡資料"
                    ' In customer mode with a type chosen other than "00003", the receivable
                    ' header carries that type's text; every other case uses the plain receivable
                    ' header.
                    If ComType.SelectedValue <> "" And rbC04.Checked = True Then
                        If ComType.SelectedValue = "00003" Then
                            X1.Cells(iXcRow, 6) = fw("應收帳款")
                        Else
                            X1.Cells(iXcRow, 6) = fw("應收 ") + ComType.Text.Trim()
                        End If
                    Else
                        X1.Cells(iXcRow, 6) = fw("應收帳款")
                    End If
                    X1.Cells(iXcRow, 7) = fw("已收帳款")
                    X1.Cells(iXcRow, 8) = fw("未收帳款")

                    X1.Range(GetExcelCol(1) & iXcRow & ":" & GetExcelCol(8) & iXcRow).HorizontalAlignment = -4108
                    X1.Range(GetExcelCol(1) & iXcRow & ":" & GetExcelCol(8) & iXcRow).Font.Bold = True
                    X1.Range(GetExcelCol(1) & iXcRow & ":" & GetExcelCol(8) & iXcRow).Font.Size = 10

                    Excel_boder_line(X1, "A", iXcRow, cMsg, iXcRow, -4119, -4138, 9)
                    iXcRow = iXcRow + 1
                    iPgno = iPgno + 1
                    ii = 5
                    bExcelTitle = False
                End If
                X1.Cells(iXcRow, 1) = sdtRS.Rows(g).Item("A01")
                X1.Cells(iXcRow, 2) = sdtRS.Rows(g).Item("C01")

                X1.Cells(iXcRow, 3) = sdtRS.Rows(g).Item("C04N")

                ' A zero C37 (receivable) leaves the payment-method cell blank.
                If CInt(sdtRS.Rows(g).Item("C37")) = 0 Then
                    X1.Cells(iXcRow, 4) = ""
                Else
                    X1.Cells(iXcRow, 4) = sdtRS.Rows(g).Item("ARType")
                End If
                X1.Cells(iXcRow, 5) = sdtRS.Rows(g).Item("cellphone")

                X1.Cells(iXcRow, 6) = FormatRound(sdtRS.Rows(g).Item("C37"), False, False)
                X1.Cells(iXcRow, 7) = FormatRound(sdtRS.Rows(g).Item("C38"), False, False)
                X1.Cells(iXcRow, 8) = FormatRound(sdtRS.Rows(g).Item("Balance"), False, False)

                ' Ps goes to column 9 only when ckPrnPs is checked.
                If ckPrnPs.Checked = True Then
                    X1.Cells(iXcRow, 9) = Trim(sdtRS.Rows(g).Item("Ps"))
                End If

                ' -4152 is Excel's right alignment, applied to the three amount columns.
                X1.Cells(iXcRow, 6).HorizontalAlignment = -4152

                X1.Cells(iXcRow, 7).HorizontalAlignment = -4152

                X1.Cells(iXcRow, 8).HorizontalAlignment = -4152

                Excel_boder_line(X1, "A", iXcRow, cMsg, iXcRow, -4142, 1, 9)

                ' Totals add the raw C37, C38 and Balance values, not the rounded strings written
                ' to the cells.
                aAmt(6) += sdtRS.Rows(g).Item("C37")
                aAmt(7) += sdtRS.Rows(g).Item("C38")
                aAmt(8) += sdtRS.Rows(g).Item("Balance")

                X1.Range("A" & iXcRow & ":" & "Z" & iXcRow).Font.Size = 10
                ii = ii + 1

                iXcRow = iXcRow + 1
                ' Advances one step per record, so the bar's Maximum must be at least the row
                ' count. A ProgressBar throws when Value passes Maximum.
                ProgressBar1.Value += 1
            Next g

            Excel_boder_line(X1, "A", iXcRow, cMsg, iXcRow, 1, 2, 8)

            ' The totals row follows the last data row, with the label in column 4 and the sums in
            ' columns 6 to 8.
            X1.Cells(iXcRow, 4) = fw("合  計 :")
            X1.Cells(iXcRow, 6) = FormatRound(aAmt(6), False, False)
            X1.Cells(iXcRow, 7) = FormatRound(aAmt(7), False, False)
            X1.Cells(iXcRow, 8) = FormatRound(aAmt(8), False, False)
            X1.Cells(iXcRow, 6).HorizontalAlignment = -4152
            X1.Cells(iXcRow, 7).HorizontalAlignment = -4152
            X1.Cells(iXcRow, 8).HorizontalAlignment = -4152

            X1.Range("B" & iXcRow & ":" & "J" & iXcRow).Font.Size = 10
            X1.Cells(1, 1).Select()

            Exit Sub
        Catch ex As Exception
            ' Any failure is raised again as error 1, so the caller sees that the export did not
            ' finish.
            Err.Description = Err.Description
            Err.Raise(1)
        Finally
            ' Runs on both success and failure: the workbook is shown to the user and this code
            ' releases its COM reference to X1.
            X1.Visible = True
            System.Runtime.InteropServices.Marshal.ReleaseComObject(X1)
        End Try
    End Sub

End Class
