' Drives a label-printing form: the user moves items between two lists, sends the chosen items to
' AddBarcode, and prints the grid tbG either through BackgroundWorker1 on a chosen printer or by
' filling a Word template. Items move from tb (shown in ListBox1) to tb1 (shown in ListBox2) and
' back, keyed by the code in column 0. Grid rows carry the code in column 0, the name in column 2,
' the price in column 3 and the copy count in column 4. setBarcode writes the print settings to
' the warehouse's tables only when they differ from the cached PuC values. Button1 validates the
' grid before starting the worker, whose work runs in sub1.
Imports System.Data.SqlClient
Imports DorroVia.Fun_Days
Imports System.Windows.Forms.DataGridView
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop


Partial Public Class frmBarcode2
    Inherits System.Windows.Forms.Form

    Private Sub setBarcode()
        Dim sql As String
        ' Each local holds the value for the database column of the same number, except c21, which
        ' is saved to C23. Text fields that are not numeric stay "".
        Dim c21 As String = "", c54 As String = "", c67 As String = "", c100 As String = "", c147 As String = "", c68 As String = "", c148 As String = "", c149 As String = "", c150 As String = "", c96 As String = "", c97 As String = "", c98 As String = "", c82 As String = "", c84 As String = "", c85 As String = "", C178 As String = "", C252 As String = "", C253 As String = "", C254 As String = "", C281 As String = "", C309 As String = "", C326 As String = ""
        Dim c205 As String = ""

        ' An unselected combo compares equal to vbNullString, so an empty selection becomes ""
        ' instead of calling ToString on Nothing.
        If ComboPrn.SelectedValue = vbNullString Then
            c21 = ""
        Else
            c21 = ComboPrn.SelectedValue.ToString.Trim
        End If
        If ComboBoxup.SelectedValue = vbNullString Then
            c54 = ""
        Else
            c54 = ComboBoxup.SelectedValue.ToString.Trim
        End If
        If ComboC178.SelectedValue = vbNullString Then
            C178 = ""
        Else
            C178 = ComboC178.SelectedValue.ToString.Trim
        End If
        If ComboC100.SelectedValue = vbNullString Then
            c100 = ""
        Else
            c100 = ComboC100.SelectedValue.ToString.Trim
        End If
        ' With no size selected the value falls back to "12", so C67 is never saved empty.
        If ComboSize.SelectedValue = vbNullString Then
            c67 = "12"
        Else
            c67 = ComboSize.SelectedValue.ToString.Trim
        End If
        If ComboSize2.SelectedValue = vbNullString Then
            c68 = ""
        Else
            c68 = ComboSize2.SelectedValue.ToString.Trim
        End If
        If ComboC205.SelectedValue = vbNullString Then
            c205 = ""
        Else
            c205 = ComboC205.SelectedValue.ToString.Trim
        End If
        If ComboC252.SelectedValue = vbNullString Then
            C252 = ""
        Else
            C252 = ComboC252.SelectedValue.ToString.Trim
        End If
        ' An unselected C326 defaults to "B". A selected value is concatenated with "" rather than
        ' trimmed.
        If ComboC326.SelectedValue = vbNullString Then
            C326 = "B"
        Else
            C326 = ComboC326.SelectedValue & ""
        End If

        If ComboC253.SelectedValue = vbNullString Then
            C253 = ""
        Else
            C253 = ComboC253.SelectedValue.ToString.Trim
        End If
        If ComboC254.SelectedValue = vbNullString Then
            C254 = ""
        Else
            C254 = ComboC254.SelectedValue.ToString.Trim
        End If
        If ComboC281.SelectedValue = vbNullString Then
            C281 = ""
        Else
            C281 = ComboC281.SelectedValue.ToString.Trim
        End If

        If ComboBoxTYPE.SelectedValue = vbNullString Then
            c147 = ""
        Else
            c147 = ComboBoxTYPE.SelectedValue.ToString.Trim
        End If
        ' Only numeric text is kept. Otherwise c96 stays "" and is saved that way, and the same
        ' holds for the other numeric boxes.
        If IsNumeric(TextBoxX.Text) Then
            c96 = TextBoxX.Text
        End If
        If IsNumeric(TextBoxY.Text) Then
            c97 = TextBoxY.Text
        End If
        If IsNumeric(TextBoxSP.Text) Then
            c98 = TextBoxSP.Text
        End If

        ' Each checkbox flag is stored as "A" when checked and "B" when unchecked.
        If CheckBoxPIC.Checked Then
            c148 = "A"
        Else
            c148 = "B"
        End If
        If Checkpro.Checked Then
            c149 = "A"
        Else
            c149 = "B"
        End If

        If Checkpri.Checked Then
            c150 = "A"
        Else
            c150 = "B"
        End If

        ' The discount controls follow Checkpri on every settings save, shown only while prices
        ' are printed.
        If Checkpri.Checked = False Then
            CheckBoxDiscount.Visible = False
            LinkLabelDiscount.Visible = False
            LinkLabelDC3.Visible = False
        Else
            CheckBoxDiscount.Visible = True
            LinkLabelDiscount.Visible = True
            LinkLabelDC3.Visible = True

        End If
        If IsNumeric(TextBoxPICX.Text) Then
            C309 = TextBoxPICX.Text
        End If
        If IsNumeric(TextBoxPICY.Text) Then
            c84 = TextBoxPICY.Text
        End If
        If IsNumeric(TextBoxPTS.Text) Then
            c85 = TextBoxPTS.Text
        End If
        c82 = TextBoxADD.Text.Trim
        ' Numeric fields are compared through CDBL_X, so "5" and "5.0" count as unchanged, while
        ' the rest are compared as strings. When nothing differs no SQL runs, but the printer name
        ' is still written to the ini file below.
        If (PuC23 <> c21 Or PuC54 <> c54 Or PuC67 <> c67 _
                   Or PuC100 <> c100 Or PuC147 <> c147 Or PuC68 <> c68 Or CDBL_X(c96) <> CDBL_X(PuC96) Or CDBL_X(c97) <> CDBL_X(PuC97) _
                   Or CDBL_X(c98) <> CDBL_X(PuC98) Or PuC148 <> c148 Or PuC149 <> c149 Or PuC150 <> c150 _
                   Or PuC82 <> c82 Or PuC309 <> C309 Or PuC84 <> c84 _
                    Or PuC85 <> c85 Or PuC205 <> c205 Or PuC252 <> C252 Or PuC253 <> C253 Or PuC254 <> C254 _
                     Or PuC178 <> C178) Or PuC281 <> C281 Then

            ' The first UPDATE writes the layout columns of TBA001WH for the current warehouse and
            ' the second writes TBA001WHM. Both reuse AdoConn1's shared command, so the second
            ' CommandText is set only after the first has executed.
            sql = " Update TBA001WH Set "
            sql = sql & String.Format("C23={0},C54={1},C67={2},C100={3},C147={4},C68={5},C96={6},C97={7},C98={8},C148={9},C149={10},C150={11},C82={12},C84={13},C85={14},C178={15},C205={16}",
                                         SqlInsert(c21 & "", False), SqlInsert(c54 & "", False), SqlInsert(c67 & "", False),
                                         SqlInsert(c100 & "", False), SqlInsert(c147 & "", False), SqlInsert(c68 & "", False),
                                         SqlInsert(c96 & "", True), SqlInsert(c97 & "", True), SqlInsert(c98 & "", True),
                                         SqlInsert(c148 & "", False), SqlInsert(c149 & "", False), SqlInsert(c150 & "", False),
                                         SqlInsert(c82 & "", False), SqlInsert(c84 & "", False),
                                         SqlInsert(c85 & "", False), SqlInsert(C178 & "", True), SqlInsert(c205 & "", False))
            sql = sql & " where A01='" & PuWarehouse & "'"


            ' The caches take the new values so that the next call compares against what is being
            ' saved.
            PuC23 = c21
            PuC54 = c54
            PuC67 = c67
            PuC100 = c100
            PuC147 = c147
            PuC68 = c68
            PuC96 = c96
            PuC97 = c97
            PuC98 = c98
            PuC148 = c148
            PuC149 = c149
            PuC150 = c150
            PuC178 = C178
            PuC205 = c205
            PuC82 = c82
            PuC84 = c84
            PuC85 = c85

            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objCmd.ExecuteNonQuery()
            sql = " Update TBA001WHM Set "
            sql = sql & String.Format("C281={0},C252={1},C253={2},C254={3},C309={4},C326={5}",
                                        SqlInsert(C281 & "", False), SqlInsert(C252 & "", False), SqlInsert(C253 & "", False),
                                         SqlInsert(C254 & "", False), SqlInsert(C309 & "", False), SqlInsert(C326 & "", False))
            sql = sql & " where A01='" & PuWarehouse & "'"

            PuC281 = C281
            PuC252 = C252
            PuC253 = C253
            PuC254 = C254
            PuC309 = C309
            PuC326 = C326


            AdoConn1.objCmd.CommandText = sql
            AdoConn1.objCmd.ExecuteNonQuery()
        End If

        ' Runs whether or not anything changed, storing the printer combo's text under PRINTSET.
        ini_rw("PRINTSET", "barcode", ComboPrn.Text, True, True)

    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        If DataGrid1.CurrentRow Is Nothing Then Exit Sub
        If tbG.Rows.Count > 0 Then
            ' Shows the total row count and the 1-based position of the current row. For example,
            ' the third of ten rows shows 10 and 3.
            ldg2.Text = tbG.Rows.Count.ToString
            ldg5.Text = DataGrid1.CurrentRow.Index + 1
        Else
            ldg2.Text = "0"
            ldg5.Text = "0"
        End If
        If DataGrid1.CurrentRow Is Nothing Then Exit Sub
        ' loadlabal receives the zero-based index of the current row.
        loadlabal(DataGrid1.CurrentRow.Index)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim a As Integer
        Dim er As String
        Dim rc As Integer

        ' The F01 access check gates printing before any other validation.
        If Not pro_mode_all("F01", True, True, "") Then Exit Sub
        If tbG.Rows.Count = 0 Then
            MsgBox_fw(fw("請先選擇商品"), MsgBoxStyle.OkOnly, "")


            Exit Sub
        End If

        If Fun_App10.Trim(ComboPrn.SelectedValue & "") = "" Then
            MsgBox_fw(fw("請選擇條碼機"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        er = ""
        ' ck128 returns the index of the failing row in rc, counted from zero. The message shows
        ' rc+1, and the grid jumps to that row so the user can correct it.
        If Not ck128(rc, er) Then
            MsgBox_fw(fw("第") & rc + 1 & fw("列有錯誤，無法列印。"), MsgBoxStyle.OkOnly, "")
            DataGrid1.CurrentCell = DataGrid1.Rows(rc).Cells(0)
            Exit Sub

        End If

        ' The discount choice and rate are saved before printing starts.
        ini_rw("frmBarcode2", "CheckBoxDiscount", CheckBoxDiscount.Checked, 1, True)
        ini_rw("frmBarcode2", "TextBoxDC", TextBoxDC.Text.Trim, 1, True)
        a = 0
        ini_inout("13", a)


        ' Margins are zeroed so that label content is positioned from the edge of the page.
        With PrintDocument1.PrinterSettings.DefaultPageSettings
            .Margins.Bottom = 0
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
        End With
        PrintDocument1.PrinterSettings.PrinterName = ComboPrn.SelectedValue


        ' The paper size is chosen by matching the saved paper name against the printer's list. If
        ' no name matches, the printer's default size stays.
        If ComboC281.SelectedValue <> "" Then
            For Each o As Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                If o.PaperName = ComboC281.SelectedValue Then
                    PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = o
                    PrintDocument1.DefaultPageSettings.PaperSize = o

                End If
            Next
        End If

        ' The progress panel is reset: the bar's maximum is the grid row count, Label17 starts at
        ' 0 and Label14 shows the total.
        Panel2.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = tbG.Rows.Count

        Label17.Text = "0"
        Label17.Refresh()

        Label14.Text = tbG.Rows.Count
        Label14.Refresh()


        ' While the worker is still busy, a click still applies the printer settings above but
        ' starts no new job.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub

    Private Sub SubPrnWord()
        Dim i As Integer
        Dim j As Integer


        Dim AppExcel As Object
        If tbG.Rows.Count = 0 Then Exit Sub
        ' Every copy count in column 4 is checked before Word opens, so one bad row stops the run
        ' before anything is typed.
        For i = 0 To tbG.Rows.Count - 1

            If Not IsNumeric(tbG.Rows(i)(4)) Then
                MsgBox_fw(fw("張數格式不正確!"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        Next
        ProgressBar1.Maximum = tbG.Rows.Count
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Label14.Text = tbG.Rows.Count
        Label14.Refresh()
        Panel2.Visible = True

        ' Word is driven through a late-bound Object, so the interop enums here serve only as
        ' constants.
        AppExcel = CreateObject("Word.Application")
        AppExcel.Visible = True
        ' The template is read from the Word folder beside the executable.
        AppExcel.Documents.Open(Application.StartupPath + "\Word\" + "barcode2.doc")

        ' The whole template, one label's layout, goes to the clipboard so it can be pasted once
        ' for each further label. This replaces whatever the clipboard held.
        AppExcel.Selection.WholeStory()
        AppExcel.Selection.Copy()
        AppExcel.Selection.MoveUp(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine, Count:=1)

        For i = 0 To tbG.Rows.Count - 1
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()

            ' Column 4 is the number of labels for the row. Counts of 3 and 1 give four labels and
            ' three pastes, because the very last label pastes nothing. A count of 0 skips the
            ' row.
            For j = 1 To System.Convert.ToInt32(tbG.Rows(i)(4))
                ' The code is wrapped in asterisks, the start and stop characters used with this
                ' Code 39 font.
                AppExcel.Selection.Font.Name = "IDAutomationHC39M"
                AppExcel.Selection.TypeText(Text:="*" & tbG.Rows(i)(0).ToString & "*")
                AppExcel.Selection.MoveRight(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdCharacter, Count:=1)
                ' After the barcode, the price from column 3 is typed with a "$" prefix, the name
                ' from column 2 goes on the next line, then a blank line follows.
                AppExcel.Selection.TypeText(Text:="$" & tbG.Rows(i)(3).ToString)

                AppExcel.Selection.MoveDown(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine, Count:=1)
                AppExcel.Selection.TypeText(Text:=tbG.Rows(i)(2).ToString)

                AppExcel.Selection.MoveDown(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine, Count:=1)
                AppExcel.Selection.TypeText(Text:=" ")
                AppExcel.Selection.MoveDown(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine, Count:=1)

                ' Only the final copy of the final row ends the run with the completion message.
                If i = tbG.Rows.Count - 1 And j = System.Convert.ToInt32(tbG.Rows(i)(4)) Then
                    MsgBox_fw(fw("列印完成!"), MsgBoxStyle.OkOnly, "")
                Else
                    ' Any other label is followed by a fresh paste of the template, a backspace
                    ' and a step up, which places the cursor for the next label.
                    AppExcel.Selection.PasteAndFormat(Microsoft.Office.Interop.Word.WdRecoveryType.wdPasteDefault)
                    AppExcel.Selection.TypeBackspace()
                    AppExcel.Selection.MoveUp(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdLine, Count:=1)
                End If

            Next
        Next

        Panel2.Visible = False
        ' Word stays open and visible so the user can print or save the result.
        AppExcel.Visible = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim fcrow As DataRow

        If ListBox1.Items.Count = 0 Then Exit Sub
        If ListBox1.SelectedIndex = -1 Then Exit Sub

        ' Duplicate check against tb1. A code that is already chosen is dropped from the source
        ' list only, and a message is shown.
        For i = 0 To tb1.Rows.Count - 1
            If ListBox1.SelectedValue = tb1.Rows(i)(0).ToString Then
                ' The row is removed by ListBox1's selected index, so the list's order must match
                ' tb's row order.
                tb.Rows.RemoveAt(ListBox1.SelectedIndex)

                MsgBox_fw(fw("已有該項目"), MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        Next

        ' The new tb1 row copies the code and the display text, then the source row is removed,
        ' which moves the item between the lists.
        fcrow = tb1.NewRow
        fcrow(0) = ListBox1.SelectedValue
        fcrow(1) = ListBox1.Text

        tb1.Rows.Add(fcrow)
        tb.Rows.RemoveAt(ListBox1.SelectedIndex)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i As Integer
        Dim s As String
        s = ""
        ' This guard also keeps Left below from being given a negative length.
        If tb1.Rows.Count = 0 Then
            MsgBox_fw(fw("請先按確定加入"), MsgBoxStyle.OkOnly, "")
            Exit Sub

        End If
        ' Builds a quoted, comma-separated list for AddBarcode. Codes A1 and B2 give "'A1','B2',",
        ' and the trailing comma is cut next.
        For i = 0 To tb1.Rows.Count - 1
            s = s & "'" & tb1.Rows(i)(0).ToString.Trim & "',"

        Next

        s = Microsoft.VisualBasic.Left(s, Len(s) - 1)
        ' The chosen list is emptied before AddBarcode runs, then chackEdit(False) is called.
        tb1.Rows.Clear()
        AddBarcode(s)
        chackEdit(False)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        Dim fcrow As DataRow
        If ListBox2.Items.Count = 0 Then Exit Sub
        If ListBox2.SelectedIndex = -1 Then Exit Sub

        For i = 0 To tb.Rows.Count - 1
            ' A code already in tb is only removed from tb1, so the source list never gets a
            ' second copy.
            If ListBox2.SelectedValue = tb.Rows(i)(0).ToString Then
                tb1.Rows.RemoveAt(ListBox2.SelectedIndex)
                Exit Sub
            End If
        Next

        fcrow = tb.NewRow
        fcrow(0) = ListBox2.SelectedValue
        fcrow(1) = ListBox2.Text

        tb.Rows.Add(fcrow)
        tb1.Rows.RemoveAt(ListBox2.SelectedIndex)
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' A double-click behaves the same as the move button.
        Button2_Click(sender, System.EventArgs.Empty)
    End Sub

    Private Sub ListBox2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick
        Button3_Click(sender, System.EventArgs.Empty)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim i As Integer, j As Integer
        Dim fcrow As DataRow
        Dim edf As Boolean
        If ListBox1.Items.Count = 0 Then Exit Sub
        ' ai is fixed before any rows are added, so the duplicate check covers only rows already
        ' in tb1, not those added by this loop.
        Dim ai As Integer = tb1.Rows.Count - 1
        edf = False
        ' When tb1 is empty, every tb row is copied without checking.
        If tb1.Rows.Count = 0 Then
            For i = 0 To tb.Rows.Count - 1

                fcrow = tb1.NewRow
                fcrow(0) = tb.Rows(i)(0).ToString
                fcrow(1) = tb.Rows(i)(1).ToString

                tb1.Rows.Add(fcrow)
            Next
        Else
            For j = 0 To tb.Rows.Count - 1
                For i = 0 To ai
                    If tb1.Rows(i)(0).ToString = tb.Rows(j)(0).ToString Then
                        edf = True
                        Exit For
                    End If
                Next

                If edf = False Then
                    fcrow = tb1.NewRow
                    fcrow(0) = tb.Rows(j)(0).ToString
                    fcrow(1) = tb.Rows(j)(1).ToString


                    tb1.Rows.Add(fcrow)
                Else
                    ' edf is reset after a match so that the next source row is checked afresh.
                    edf = False
                End If

            Next
        End If


        ' The source list is emptied once each item has been moved or found already present.
        tb.Rows.Clear()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        tb1.Rows.Clear()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNum.TextChanged
        Dim i As Integer

        ' Non-numeric input leaves the counts unchanged. A numeric value becomes the copy count in
        ' column 4 of every grid row.
        If Not IsNumeric(txtNum.Text) Then Exit Sub
        For i = 0 To tbG.Rows.Count - 1
            tbG.Rows(i)(4) = txtNum.Text
        Next


    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Declared without a Handles clause. It re-runs ComboBox1's commit handler with the
        ' current selection and does nothing while no value is selected.
        If ComboBox1.SelectedValue Is Nothing Then Exit Sub


        ComboBox1_SelectionChangeCommitted(ComboBox1, EventArgs.Empty)

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ComboBox1.SelectedValue Is Nothing Then Exit Sub


        ComboBox1_SelectionChangeCommitted(ComboBox1, EventArgs.Empty)
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Cancellation is checked only once, before sub1 starts. Any later check rests with sub1,
        ' which receives e.
        If BackgroundWorker1.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If
        sub1(e)
    End Sub
End Class
