' Keeps the form's payment totals in step with its grids and amount boxes. SamMoney sums the
' "V"-marked rows of mydt, mydt4, mydt5 and mydtDV6 into leTemp1. It also sums the deduction
' tables mydt2, mydt3, mydt6 and mydt7 into their own totals and text boxes. It then compares
' leTemp1 with the entered amounts plus deductions and writes a summary into GroupBox2. The edit
' handlers for DataGridView2 and the amount boxes call SamMoney again, so the summary follows each
' change. The two SaleCodeAdd routines turn codes picked in a selection dialog into new mydt2 rows
' and skip codes already present.
Imports EZTDLL
Imports EZTdwAES
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports ZXing

Imports ShopeeSdkV2.Model
Imports SYRALIA
Imports EPayEDC
Imports AlvoRa
Imports ZalveTo
Imports SyvoVio
Partial Public Class frmAPToReverseAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the running totals from scratch on each call, which is why the leTemp fields are
    ''' reset first. Returns True when leTemp1 - leTemp2 - leTemp5, rounded to intRound places, is
    ''' zero. Otherwise it returns False and puts the unrounded difference in int1, which is left
    ''' untouched on a True result. auto1 lets it overwrite TxtC02 with a suggested amount.
    ''' </summary>
    Private Function SamMoney(Optional auto1 As Boolean = False, Optional ByRef int1 As Double = 0) As Boolean
        leTemp1 = 0
        leTemp2 = 0
        leTemp3 = 0
        leTemp4 = 0
        leTemp5 = 0
        leTemp6 = 0
        leTemp7 = 0


        '金額一

        For k As Integer = 0 To mydt.Rows.Count - 1
            ' Only rows whose first column trims to "V" count. Concatenating with "" turns a null
            ' cell into an empty string, and non-numeric amounts are skipped instead of raising.
            If Trim(("" & mydt.Rows(k).Item(0))) = "V" AndAlso IsNumeric(mydt.Rows(k).Item(7)) Then
                leTemp1 += Convert.ToDouble(mydt.Rows(k).Item(7))
            End If
        Next

        ' mydt4, mydt5 and mydtDV6 add into the same leTemp1 total, each from its own amount
        ' column (3, 4 and 4).
        For k As Integer = 0 To mydt4.Rows.Count - 1
            If Trim(("" & mydt4.Rows(k).Item(0))) = "V" AndAlso IsNumeric(mydt4.Rows(k).Item(3)) Then
                leTemp1 += Convert.ToDouble(mydt4.Rows(k).Item(3))
            End If
        Next
        For k As Integer = 0 To mydt5.Rows.Count - 1
            If Trim(("" & mydt5.Rows(k).Item(0))) = "V" AndAlso IsNumeric(mydt5.Rows(k).Item(4)) Then
                leTemp1 += Convert.ToDouble(mydt5.Rows(k).Item(4))
            End If
        Next
        For k As Integer = 0 To mydtDV6.Rows.Count - 1
            If Trim(("" & mydtDV6.Rows(k).Item(0))) = "V" AndAlso IsNumeric(mydtDV6.Rows(k).Item(4)) Then
                leTemp1 += Convert.ToDouble(mydtDV6.Rows(k).Item(4))
            End If
        Next

        '金額三
        For k As Integer = 0 To mydt2.Rows.Count - 1
            ' Deduction rows count only when column 1 holds a code, so the blank entry row kept in
            ' mydt2 adds nothing. mydt2 feeds leTemp3 and mydt3 feeds leTemp4.
            If Trim(("" & mydt2.Rows(k).Item(1))) <> "" AndAlso IsNumeric(mydt2.Rows(k).Item(3)) Then
                leTemp3 += Convert.ToDouble(mydt2.Rows(k).Item(3))
            End If
        Next
        For k As Integer = 0 To mydt3.Rows.Count - 1
            If Trim(("" & mydt3.Rows(k).Item(1))) <> "" AndAlso IsNumeric(mydt3.Rows(k).Item(3)) Then
                leTemp4 += Convert.ToDouble(mydt3.Rows(k).Item(3))
            End If
        Next


        '金額六
        For k As Integer = 0 To mydt6.Rows.Count - 1
            If Trim(("" & mydt6.Rows(k).Item("A02"))) <> "" AndAlso IsNumeric(mydt6.Rows(k).Item("C08")) Then
                leTemp6 += CDBL_X(mydt6.Rows(k).Item("C08"))
            End If
        Next
        '金額七
        For k As Integer = 0 To mydt7.Rows.Count - 1
            If Trim(("" & mydt7.Rows(k).Item(1))) <> "" AndAlso IsNumeric(mydt7.Rows(k).Item(3)) Then
                leTemp7 += CDBL_X(mydt7.Rows(k).Item(3))
            End If
        Next


        '金額二，看有無設定，才拉
        If auto1 = True Then
            ' TxtC04 is zeroed so it adds nothing to leTemp2. The suggested amount is leTemp1
            ' minus the four deduction totals: for example 1000 - 100 - 50 - 0 - 0 puts 850 in
            ' TxtC02.
            TxtC04.Text = "0"
            If leTemp1 <> 0 Then TxtC02.Text = leTemp1 - leTemp3 - leTemp4 - leTemp6 - leTemp7
            If leTemp1 = 0 And CDBL_X(TxtC02.Text) <> 0 Then TxtC02.Text = "0"
            ' A zero or negative suggestion is clamped to 0.
            If CDBL_X(TxtC02.Text) <= 0 Then TxtC02.Text = "0"
            ' leTemp2 and leTemp5 are still zero at this point, so this test clears TxtC02 only
            ' when leTemp1 itself is negative.
            If leTemp1 - leTemp2 - leTemp5 < 0 Then TxtC02.Text = "0"
        End If


        ' The deduction totals are written to their boxes before being read back below, so leTemp5
        ' uses the same values rounded to intRound places.
        TxtC10.Text = leTemp3
        TxtC12.Text = leTemp4
        TxtC11.Text = leTemp6
        TxtC15.Text = leTemp7

        '明細金額
        If IsNumeric(TxtC02.Text) Then
            ' leTemp2 is the sum of the three entered amounts, each rounded half away from zero
            ' (with intRound 0, 2.5 counts as 3). Non-numeric boxes are skipped.
            leTemp2 += Math.Round(Convert.ToDouble(TxtC02.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC03.Text) Then
            leTemp2 += Math.Round(Convert.ToDouble(TxtC03.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC04.Text) Then
            leTemp2 += Math.Round(Convert.ToDouble(TxtC04.Text), intRound, MidpointRounding.AwayFromZero)
        End If

        '其他折抵
        If IsNumeric(TxtC10.Text) Then
            ' leTemp5 re-reads the deduction boxes just filled, so it equals leTemp3 + leTemp4 +
            ' leTemp6 + leTemp7 up to rounding.
            leTemp5 += Math.Round(Convert.ToDouble(TxtC10.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC12.Text) Then
            leTemp5 += Math.Round(Convert.ToDouble(TxtC12.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC11.Text) Then
            leTemp5 += Math.Round(Convert.ToDouble(TxtC11.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC15.Text) Then
            leTemp5 += Math.Round(Convert.ToDouble(TxtC15.Text), intRound, MidpointRounding.AwayFromZero)
        End If

        ' These four routines run on each SamMoney call, after the totals and boxes above are set.
        subGpdt()
        subGpdtB()
        sub採購訂金計算()
        sub請款金計算()

        ' The summary shows leTemp1, leTemp2, leTemp5 and the difference leTemp1 - leTemp2 -
        ' leTemp5, with each label passed through fw.
        GroupBox2.Text = fw("「準備付款」共 ") & FormatRound(leTemp1, False, False) & fw(" 元") & fw("「確定付款」共 ") & FormatRound(leTemp2, False, False) & fw(" 元") & fw("「其他折抵」共 ") & FormatRound(leTemp5, False, False) & fw(" 元") & fw("「付款差額」 ") & FormatRound(leTemp1 - leTemp2 - leTemp5, False, False)
        ' LabelCUSMSG shows the mydt3 row count only when the first row has an A01 value. An empty
        ' table or a blank first row hides it.
        If mydt3.Rows.Count <> 0 Then

            If mydt3.Rows(0).Item("A01").ToString = "" Then
                LabelCUSMSG.Text = ""
                LabelCUSMSG.Visible = False
            Else
                LabelCUSMSG.Text = fw("共 ") & mydt3.Rows.Count.ToString & fw(" 筆折抵")
                LabelCUSMSG.Visible = True
            End If
        Else
            LabelCUSMSG.Text = ""
            LabelCUSMSG.Visible = False
        End If


        ' Example: leTemp1 1000, TxtC02 850, TxtC03 0, TxtC04 0 and deductions of 100 and 50 give
        ' 1000 - 850 - 150 = 0, so the result is True. With TxtC03 at 20 the result is False and
        ' int1 becomes -20.
        If Math.Round(leTemp1 - leTemp2 - leTemp5, intRound, MidpointRounding.AwayFromZero) <> 0 Then
            int1 = leTemp1 - leTemp2 - leTemp5
            SamMoney = False
        Else
            SamMoney = True
        End If

    End Function

    ''' <summary>
    ''' Resets the entry amounts and the mydt4, mydt5 and mydtDV6 tables, then redraws the grids and
    ''' recounts. It recalculates the totals without auto-filling TxtC02 and, when ckBC is checked,
    ''' stores the filter settings through ini_rw.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Try

            ' This call is paired with the False call in Finally, which runs after Exit Sub or an
            ' exception as well.
            sub_FormLoadMose(True)

            TxtC09.Text = ""

            TxtC02.Text = "0"
            TxtC03.Text = "0"
            TxtC04.Text = "0"

            TxtC11.Text = "0"
            TxtC13.Text = "0"
            TxtC15.Text = "0"
            mydt4.Clear()

            mydt5.Clear()
            mydtDV6.Clear()
            ShowGrid()
            ShowGrid2()
            ShowGrid3()
            ShowGrid6()
            ShowGrid7()

            count_return()


            Dim tmp2 As Double
            ' auto1 is False, so TxtC02 keeps the 0 just set. The difference returned in tmp2 is
            ' not used afterward.
            SamMoney(False, tmp2)

            ' Settings are written only while ckBC is checked; otherwise the values saved earlier
            ' stay as they were.
            If ckBC.Checked = True Then
                ini_rw("frmAPToReverseAll", "GroupBox1_ckBC", ckBC.Checked, True, False)
                ini_rw("frmAPToReverseAll", "GroupBox1_TxtC01L", TxtC01L.Text.Trim, True, False)
                ini_rw("frmAPToReverseAll", "GroupBox1_TxtC01R", TxtC01R.Text.Trim, True, False)
                ini_rw("frmAPToReverseAll", "GroupBox1_ComboSort", Trim(ComboSort.SelectedValue), True, False)
                ini_rw("frmAPToReverseAll", "GroupBox1_lkSort", lkSort.Tag, True, False)
            End If

            Exit Sub
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)

        End Try
    End Sub

    Private Sub TxtC01L_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01L.DoubleClick
        ' Opens the date picker seeded with the box's current text and stores the value it
        ' returns.
        TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01.DoubleClick
        TxtC01.Text = ShowHelp.SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Totals update on each key release in TxtC02 or TxtC03. auto1 is False, so the typed amount
    ''' is not overwritten.
    ''' </summary>
    Private Sub TxtC02_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtC02.KeyUp
        Dim int1 As Double
        SamMoney(False, int1)
    End Sub

    Private Sub TxtC03_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtC03.KeyUp
        Dim int1 As Double
        SamMoney(False, int1)
    End Sub

    Private Sub TextBox2_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01L4.DoubleClick
        Me.TxtC01L4.Text = ShowHelp.SelectDate(Me.TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TextBox1_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01R4.DoubleClick
        Me.TxtC01R4.Text = ShowHelp.SelectDate(Me.TxtC01R.Text, "", False, False, False)
    End Sub

#Region "DataGridView2"
    ''' <summary>
    ''' A click on the column 0 header (row index -1) shows a usage hint; clicks on data rows do
    ''' nothing here.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Select Case e.ColumnIndex
            Case 0
                If e.RowIndex < 0 Then MsgBox_fw("【項目代碼】任意列點擊2下，即可選擇其他收入的折抵項目。", MsgBoxStyle.OkOnly, "")
        End Select
    End Sub


    ''' <summary>
    ''' Double-clicking column 1 or 2 of a data row opens a code picker, and PuC836 decides which
    ''' dialog and which add routine are used. Rows are added only when gHelp returns True.
    ''' Recolouring by A02 follows any double-click on a data row, whatever the column.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        Select Case e.RowIndex
            Case Is >= 0
                Dim aTT() As String = Nothing

                Select Case e.ColumnIndex
                    Case 1, 2
                        If PuC836 = "B" Then '版本區分'A:會計 B:進銷存
                            If frmACCodeSelect.gHelp(aTT, "1") = True Then

                                '決定採購計算方式
                                SaleCodeAdd_整批付款用(aTT)
                            End If
                        Else
                            If frmACCodeSEL2.gHelp(aTT, "3") = True Then

                                '決定採購計算方式
                                SaleCodeAdd_整批付款用_會計(aTT)
                            End If
                        End If

                End Select

                '變色
                grid_chcolor(DataGridView2, "A02")

        End Select
    End Sub

    ''' <summary>
    ''' Columns 3 and 4 get UnLockColor and enter edit mode with their text selected, while columns
    ''' 1 and 2 use SelectColor.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        Select Case e.RowIndex
            Case Is >= 0
                Select Case e.ColumnIndex
                    Case 1, 2
                        DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
                    Case 3, 4
                        DataGridView2.DefaultCellStyle.SelectionBackColor = UnLockColor
                        DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                        DataGridView2.BeginEdit(True)

                    Case Else
                        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Restores the white backgrounds that CellEnter changed.
    ''' </summary>
    Private Sub DataGridView2_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        Select Case e.RowIndex
            Case Is >= 0
                DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
                DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
                Select Case e.ColumnIndex
                    Case 3
                        DataGridView2.BeginEdit(False)
                End Select
        End Select
    End Sub


    Private Sub DataGridView2_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        If e.RowIndex >= 0 Then
            DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Empty input passes unchecked. A non-numeric column 3 amount is flagged on the row, and the
    ''' edit is cancelled so focus stays, then reverted. Totals are recomputed before the message is
    ''' shown, and CellValidated clears the row error once a value passes.
    ''' </summary>
    Private Sub DataGridView2_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If e.RowIndex >= 0 Then
            If e.FormattedValue.ToString.Length = 0 Then Exit Sub
            Select Case e.ColumnIndex
                Case 3
                    If IsNumeric_X(e.FormattedValue.ToString) = False Then
                        Dim JS5 As String = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                        DataGridView2.Rows(e.RowIndex).ErrorText = JS5
                        e.Cancel = True
                        DataGridView2.CancelEdit()
                        Dim int1 As Double
                        SamMoney(False, int1)

                        MsgBox_fw(JS5, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Assumes grid row e.RowIndex is mydt2 row e.RowIndex. A non-numeric amount is stored as 0
    ''' before the totals are recalculated.
    ''' </summary>
    Private Sub DataGridView2_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1
                Case 3
                    If IsNumeric(mydt2.Rows(e.RowIndex).Item(3)) = False Then
                        mydt2.Rows(e.RowIndex).Item(3) = 0
                    End If
                    Dim int1 As Double
                    SamMoney(False, int1)
            End Select
        End If
    End Sub

    Private Sub DataGridView2_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub

    ''' <summary>
    ''' Column 0 acts as a delete button for mydt2 rows and asks for confirmation first. A lone row
    ''' is blanked instead of removed so the grid keeps one entry row, and a lone blank row cannot
    ''' be deleted at all.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView2.RowCount <= 0 Then Exit Sub
        If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

        '--2筆無資料不可刪除
        If mydt2.Rows.Count = 1 And mydt2.Rows(e.RowIndex).Item(1).ToString.Trim = "" Then Exit Sub


        Select Case e.ColumnIndex
            Case 0
                If CStr(MsgBox_fw(MBastIn.LanguageText("1219", "") & strNewLine & mydt2.Rows(e.RowIndex).Item(1).ToString.Trim & "，" & "[" & mydt2.Rows(e.RowIndex).Item(2).ToString.Trim & "]", MsgBoxStyle.OkCancel, "")) = vbOK Then
                    If mydt2.Rows.Count = 1 Then
                        mydt2.Rows(DataGridView2.CurrentRow.Index).Item(1) = ""
                        mydt2.Rows(DataGridView2.CurrentRow.Index).Item(2) = ""
                        mydt2.Rows(DataGridView2.CurrentRow.Index).Item(3) = "0"
                        mydt2.Rows(DataGridView2.CurrentRow.Index).Item(4) = ""

                        DataGridView2.ClearSelection()
                        DataGridView2(1, 0).Selected = True
                    Else
                        mydt2.Rows.RemoveAt(e.RowIndex)
                    End If
                    Dim int1 As Double
                    SamMoney(False, int1)
                End If
        End Select

    End Sub

    Private Sub DataGridView2_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles DataGridView2.CurrentCellDirtyStateChanged

    End Sub

    ''' <summary>
    ''' Turns codes from the picker into mydt2 rows using names from TBA012. Each code is wrapped in
    ''' single quotes with embedded quotes doubled, so {"X1", "", "O'K"} yields 'X1','O''K' once the
    ''' trailing comma is cut. Nothing and blank entries are dropped. The local mydt4 and mydt6 hide
    ''' the form-level tables of the same names, so those form tables are not touched.
    ''' </summary>
    Private Sub SaleCodeAdd_整批付款用(ByRef aRet() As String)

        Dim strSQL As String
        Dim i As Integer
        Dim mydt4 As New DataTable
        Dim mydt5 As New DataTable
        Dim b1 As String

        b1 = ""

        For i = 0 To UBound(aRet)
            If Not (aRet(i) Is Nothing) Then
                If aRet(i).Trim <> "" Then
                    b1 = b1 & "'" & aRet(i).Replace("'", "''") & "',"
                End If
            End If
        Next

        If b1.Trim <> "" Then
            b1 = Microsoft.VisualBasic.Left(b1.Trim, b1.Trim.Length - 1)

            strSQL = " Select A01,C01,C03 From TBA012 "
            strSQL = strSQL & " where A01 in (" & b1 & ")"

            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt4)

            For i = 0 To mydt4.Rows.Count - 1

                ' A filtered copy of mydt2 shows whether the code is already present. The filter
                ' is reset straight away so the view shows all rows again.
                mydt2.DefaultView.RowFilter = "A02='" & mydt4.Rows(i).Item("A01") & "" & "'"

                Dim mydt6 As DataTable = mydt2.DefaultView.ToTable
                mydt2.DefaultView.RowFilter = ""
                '不重複

                If mydt6.Rows.Count <= 0 Then
                    Dim myrowX As DataRow
                    ' A new row is inserted at the grid's current row with G2D "DL", the code in
                    ' A02, its name in A02N and C01 set to 0.
                    myrowX = mydt2.NewRow()

                    myrowX("G2D") = "DL"
                    myrowX("A02") = Trim(mydt4.Rows(i).Item("A01") & "")
                    myrowX("A02N") = Trim(mydt4.Rows(i).Item("C01") & "")
                    myrowX("C01") = 0
                    myrowX("C02") = ""

                    mydt2.Rows.InsertAt(myrowX, DataGridView2.CurrentRow.Index)
                End If
                mydt6.Clear()
            Next
            mydt4.Clear()

            ' With two or more rows, rows without an A02 code, such as the blank entry row, are
            ' removed.
            If mydt2.Rows.Count >= 2 Then
                For i = 0 To mydt2.Rows.Count - 1
                    If Trim(mydt2.Rows(i).Item("A02") & "") = "" Then
                        mydt2.Rows.RemoveAt(i)
                    End If
                Next
            End If

        End If
        mydt4.Dispose()
    End Sub

    ''' <summary>
    ''' Same steps as SaleCodeAdd_整批付款用, but reads the codes and names from TBA140 instead of
    ''' TBA012.
    ''' </summary>
    Private Sub SaleCodeAdd_整批付款用_會計(ByRef aRet() As String)

        Dim strSQL As String
        Dim i As Integer
        Dim mydt4 As New DataTable
        Dim mydt5 As New DataTable
        Dim b1 As String

        b1 = ""

        For i = 0 To UBound(aRet)
            If Not (aRet(i) Is Nothing) Then
                If aRet(i).Trim <> "" Then
                    b1 = b1 & "'" & aRet(i).Replace("'", "''") & "',"
                End If
            End If
        Next

        If b1.Trim <> "" Then
            b1 = Microsoft.VisualBasic.Left(b1.Trim, b1.Trim.Length - 1)

            strSQL = " Select A01,C01,C03 From TBA140 "
            strSQL = strSQL & " where A01 in (" & b1 & ")"

            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt4)

            For i = 0 To mydt4.Rows.Count - 1

                mydt2.DefaultView.RowFilter = "A02='" & mydt4.Rows(i).Item("A01") & "" & "'"

                Dim mydt6 As DataTable = mydt2.DefaultView.ToTable
                mydt2.DefaultView.RowFilter = ""
                '不重複

                If mydt6.Rows.Count <= 0 Then
                    Dim myrowX As DataRow
                    myrowX = mydt2.NewRow()

                    myrowX("G2D") = "DL"
                    myrowX("A02") = Trim(mydt4.Rows(i).Item("A01") & "")
                    myrowX("A02N") = Trim(mydt4.Rows(i).Item("C01") & "")
                    myrowX("C01") = 0
                    myrowX("C02") = ""

                    mydt2.Rows.InsertAt(myrowX, DataGridView2.CurrentRow.Index)
                End If
                mydt6.Clear()
            Next
            mydt4.Clear()

            If mydt2.Rows.Count >= 2 Then
                For i = 0 To mydt2.Rows.Count - 1
                    If Trim(mydt2.Rows(i).Item("A02") & "") = "" Then
                        mydt2.Rows.RemoveAt(i)
                    End If
                Next
            End If

        End If
        mydt4.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' A click on the column 0 header shows a usage hint for DataGridView3; clicks on data rows do
    ''' nothing here.
    ''' </summary>
    Private Sub DataGridView3_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellClick
        Select Case e.ColumnIndex
            Case 0
                If e.RowIndex < 0 Then MsgBox_fw("【進貨退回】任意列點擊2下，即可找出【進貨退回單】進行折抵。", MsgBoxStyle.OkOnly, "")
        End Select
    End Sub

End Class
