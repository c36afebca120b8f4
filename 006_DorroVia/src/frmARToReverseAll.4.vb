' Keeps a payment form's running totals in step with its grids and amount boxes. SamMoney adds up
' the flagged amounts from the source tables and the entries in the deduction and extra-income
' tables. It writes those subtotals into the C text boxes and compares what is being paid against
' what is due. The DataGridView2 and DataGridView8 handlers colour cells, check the amount column,
' delete rows and add item codes picked from a lookup dialog. Each edit that changes an amount
' calls SamMoney again. The shared leTemp fields and the mydt tables carry the state between these
' handlers.
Imports ZXing
Imports Aspose.Pdf.Text
Imports MessagingToolkit.QRCode.Codec

Partial Public Class frmARToReverseAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes every total from scratch and returns True only when the balance rounds to zero at
    ''' intRound places. Otherwise the unrounded balance goes back through int1. With auto1 True it
    ''' also fills TxtC02 with a suggested amount and clears TxtC04. The key-up and grid handlers
    ''' call it without auto1, so a typed TxtC02 is kept. The leTemp fields are form-level, so they
    ''' must be reset here before any summing.
    ''' </summary>
    Private Function SamMoney(Optional ByVal auto1 As Boolean = False, Optional ByRef int1 As Double = 0) As Boolean
        leTemp1 = 0
        leTemp2 = 0
        leTemp3 = 0
        leTemp4 = 0
        leTemp6 = 0
        leTemp8 = 0
        leTemp9 = 0
        leTemp5 = 0
        ' leTemp1 gathers the amount due from rows whose column 0 trims to "V". In mydt the amount
        ' is in column 7; in mydt4, mydt6 and mydt7 it is in column 3. Blank or non-numeric
        ' amounts are skipped by IsNumeric rather than raising an error.
        For i = 0 To mydt.Rows.Count - 1
            If Fun_App10.Trim(mydt.Rows(i).Item(0) & "") = "V" Then
                If IsNumeric(mydt.Rows(i).Item(7)) Then
                    leTemp1 += Convert.ToDouble(mydt.Rows(i).Item(7))
                End If
            End If
        Next
        For i = 0 To mydt4.Rows.Count - 1
            If Fun_App10.Trim(mydt4.Rows(i).Item(0) & "") = "V" Then
                If IsNumeric(mydt4.Rows(i).Item(3)) Then
                    leTemp1 += Convert.ToDouble(mydt4.Rows(i).Item(3))
                End If
            End If
        Next
        For i = 0 To mydt6.Rows.Count - 1
            If Fun_App10.Trim(mydt6.Rows(i).Item(0) & "") = "V" Then
                If IsNumeric(mydt6.Rows(i).Item(3)) Then
                    leTemp1 += Convert.ToDouble(mydt6.Rows(i).Item(3))
                End If
            End If
        Next
        For i = 0 To mydt7.Rows.Count - 1
            If Fun_App10.Trim(mydt7.Rows(i).Item(0) & "") = "V" Then
                If IsNumeric(mydt7.Rows(i).Item(3)) Then
                    leTemp1 += Convert.ToDouble(mydt7.Rows(i).Item(3))
                End If
            End If
        Next
        ' In the following tables (mydt2, mydt8, mydt3, mydt9), a row counts only when its code
        ' column 1 is non-blank, so a blank placeholder row adds nothing. Each table's total goes
        ' to its own leTemp field.
        For i = 0 To mydt2.Rows.Count - 1
            If Fun_App10.Trim(mydt2.Rows(i).Item(1) & "") <> "" Then
                If IsNumeric(mydt2.Rows(i).Item(3)) Then
                    leTemp3 += Convert.ToDouble(mydt2.Rows(i).Item(3))
                End If
            End If
        Next
        For i = 0 To mydt8.Rows.Count - 1
            If Fun_App10.Trim(mydt8.Rows(i).Item(1) & "") <> "" Then
                If IsNumeric(mydt8.Rows(i).Item(3)) Then
                    leTemp8 += Convert.ToDouble(mydt8.Rows(i).Item(3))
                End If
            End If
        Next
        For i = 0 To mydt3.Rows.Count - 1
            If Fun_App10.Trim(mydt3.Rows(i).Item(1) & "") <> "" Then
                If IsNumeric(mydt3.Rows(i).Item(3)) Then
                    leTemp4 += Convert.ToDouble(mydt3.Rows(i).Item(3))
                End If
            End If
        Next
        For i = 0 To mydt9.Rows.Count - 1
            If Fun_App10.Trim(mydt9.Rows(i).Item(1) & "") <> "" Then
                If IsNumeric(mydt9.Rows(i).Item(3)) Then
                    leTemp9 += Convert.ToDouble(mydt9.Rows(i).Item(3))
                End If
            End If
        Next
        ' mydt5 is read by column name: rows with a non-blank A02 contribute their C08 amount to
        ' leTemp6.
        For i = 0 To mydt5.Rows.Count - 1
            If Fun_App10.Trim(mydt5.Rows(i).Item("A02") & "") <> "" Then
                If IsNumeric(mydt5.Rows(i).Item("C08")) Then
                    leTemp6 += Convert.ToDouble(mydt5.Rows(i).Item("C08"))
                End If
            End If
        Next
        ' The mydt8 income total raises the amount due instead of counting as a deduction. It is
        ' still shown separately in TxtC14.
        leTemp1 += leTemp8
        If auto1 = True Then
            TxtC04.Text = "0"
            If leTemp1 <> 0 Then
                ' Worked example: leTemp1 1000 (including 200 from mydt8), leTemp3 100, leTemp4
                ' 50, leTemp6 0, leTemp9 30 gives TxtC02 = 820. The Double is turned into text by
                ' implicit conversion.
                TxtC02.Text = leTemp1 - leTemp3 - leTemp4 - leTemp6 - leTemp9
            End If
            ' When nothing is due, any leftover TxtC02 value is wiped. A negative or zero
            ' suggestion is also forced to "0".
            If leTemp1 = 0 And CDbl_X(TxtC02.Text) <> 0 Then
                TxtC02.Text = "0"
            End If
            If CDbl_X(TxtC02.Text) <= 0 Then
                TxtC02.Text = "0"
            End If
            ' leTemp2 and leTemp5 are still zero at this point, so this test only zeroes TxtC02
            ' when leTemp1 itself is negative.
            If leTemp1 - leTemp2 - leTemp5 < 0 Then
                TxtC02.Text = "0"
            End If
        End If

        ' The subtotals are written to the boxes first, so the rounding sums below read them back
        ' from the text boxes.
        TxtC10.Text = leTemp3
        TxtC12.Text = leTemp4
        TxtC11.Text = leTemp6
        TxtC14.Text = leTemp8
        TxtC15.Text = leTemp9

        ' leTemp2 is the amount being paid: TxtC02 + TxtC03 + TxtC04, each rounded away from zero
        ' to intRound places. Non-numeric boxes add nothing.
        If IsNumeric(TxtC02.Text) Then
            leTemp2 += Math.Round(Convert.ToDouble(TxtC02.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC03.Text) Then
            leTemp2 += Math.Round(Convert.ToDouble(TxtC03.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC04.Text) Then
            leTemp2 += Math.Round(Convert.ToDouble(TxtC04.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        ' leTemp5 is the other deductions: the rounded values of TxtC15, TxtC10, TxtC12 and
        ' TxtC11, which hold leTemp9, leTemp3, leTemp4 and leTemp6. Continuing the example: 30 +
        ' 100 + 50 + 0 = 180.
        If IsNumeric(TxtC15.Text) Then
            leTemp5 += Math.Round(Convert.ToDouble(TxtC15.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC10.Text) Then
            leTemp5 += Math.Round(Convert.ToDouble(TxtC10.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC12.Text) Then
            leTemp5 += Math.Round(Convert.ToDouble(TxtC12.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        If IsNumeric(TxtC11.Text) Then
            leTemp5 += Math.Round(Convert.ToDouble(TxtC11.Text), intRound, MidpointRounding.AwayFromZero)
        End If
        subGpdt()
        subGpdtB()
        subGp訂金應收()
        subGp其他收入()
        ' The caption shows due, paid, deductions and the difference leTemp1 - leTemp2 - leTemp5.
        ' In the example that is 1000 - 820 - 180 = 0.
        GroupBox2.Text = fw("「準備收款」共 ") & FormatRound(leTemp1, False, False) & " 元" & fw("「確定收款」共 ") & FormatRound(leTemp2, False, False) & " 元" & fw("「其他折抵」共 ") & FormatRound(leTemp5, False, False) & " 元" & fw("「收款差額」 ") & FormatRound(leTemp1 - leTemp2 - leTemp5, False, False)
        ' The deduction count label stays hidden when mydt3 is empty or its first row has a blank
        ' A01. Otherwise it shows the row count of mydt3.
        If mydt3.Rows.Count <> 0 Then
            If mydt3.Rows(0)("A01").ToString = "" Then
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
        ' Comparing the rounded balance avoids floating-point residue such as 1E-12 reporting a
        ' mismatch. The value returned through int1 is the raw, unrounded difference.
        If Math.Round(leTemp1 - leTemp2 - leTemp5, intRound, MidpointRounding.AwayFromZero) <> 0 Then
            int1 = leTemp1 - leTemp2 - leTemp5
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Each date box opens the SelectDate picker on double-click and takes whatever it returns as
    ''' the new text.
    ''' </summary>
    Private Sub TxtC01L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = SelectDate(TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = SelectDate(TxtC01R.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01.DoubleClick
        TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Typing in any of the three paid-amount boxes recalculates at once, so the caption and the
    ''' return value follow each keystroke.
    ''' </summary>
    Private Sub TxtC02_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC02.KeyUp
        Call SamMoney()
    End Sub

    Private Sub TxtC03_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC03.KeyUp
        Call SamMoney()
    End Sub


    Private Sub TxtC04_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtC04.KeyUp
        Call SamMoney()
    End Sub

    ''' <summary>
    ''' A click on the column-0 header (row index below 0) only shows a hint; row clicks in that
    ''' column do nothing here.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Select Case e.ColumnIndex
            Case 0
                If e.RowIndex < 0 Then
                    Call MsgBox_fw("【項目代碼】任意列點擊2下，即可選擇其他支出的折抵項目。", vbOKOnly, "")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Double-clicking the code or name column opens a multi-select code lookup. The dialog and the
    ''' source table depend on PuC836: "B" uses frmACCodeSelect with "0" and reads TBA012; any other
    ''' value uses frmACCodeSEL2 with "4" and reads TBA140. Rows are recoloured by A02 afterwards,
    ''' even if the dialog was cancelled.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If e.RowIndex >= 0 Then
            Dim aRet2() As String = Nothing
            Select Case e.ColumnIndex
                Case 1, 2
                    If PuC836 = "B" Then
                        If frmACCodeSelect.gHelp(aRet2, "0") = True Then
                            Call SaleCodeAdd_整批收款用(aRet2)
                        End If
                    Else
                        If frmACCodeSEL2.gHelp(aRet2, "4") = True Then
                            Call SaleCodeAdd_整批收款用_會計(aRet2)
                        End If
                    End If

            End Select
            grid_chcolor(DataGridView2, "A02")
        End If
    End Sub

    ''' <summary>
    ''' Columns 3 and 4 are the editable ones: they get the unlock colour and start editing with the
    ''' text selected (BeginEdit(1)). Code and name columns get the selection colour only.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1, 2
                    DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
                Case 3, 4
                    DataGridView2.DefaultCellStyle.SelectionBackColor = UnLockColor
                    DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                    DataGridView2.BeginEdit(1)
                Case Else
                    DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Leaving a cell restores white for both the selection and the cell's own colour. This undoes
    ''' what CellEnter set.
    ''' </summary>
    Private Sub DataGridView2_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        If e.RowIndex >= 0 Then
            DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
            DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
            Select Case e.ColumnIndex
                Case 3
                    DataGridView2.BeginEdit(0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Clears the row error once a cell passes validation, so a corrected amount drops the marker
    ''' set during validation.
    ''' </summary>
    Private Sub DataGridView2_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        If e.RowIndex >= 0 Then
            DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only column 3, the amount, is checked, and an empty entry is let through. A non-numeric
    ''' entry sets the row error and cancels validation, which keeps focus in the cell. CancelEdit
    ''' restores the earlier value, and totals are recomputed before the message box appears.
    ''' </summary>
    Private Sub DataGridView2_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If e.RowIndex >= 0 Then
            If e.FormattedValue.ToString.Length <> 0 Then
                Dim estr1 As String
                Select Case e.ColumnIndex
                    Case 3
                        If IsNumeric_X(e.FormattedValue.ToString) = False Then
                            estr1 = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                            Me.DataGridView2.Rows(e.RowIndex).ErrorText = estr1
                            e.Cancel = True
                            Me.DataGridView2.CancelEdit()
                            Call SamMoney()
                            Call MsgBox_fw(estr1, vbOKOnly, "")
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' A committed amount that is not numeric is stored as 0 in mydt2 before recalculating. The
    ''' grid row index is used directly as the mydt2 row index, so grid rows must stay in the
    ''' table's order.
    ''' </summary>
    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1
                Case 3
                    If Not IsNumeric(mydt2.Rows(e.RowIndex).Item(3)) Then
                        mydt2.Rows(e.RowIndex).Item(3) = 0
                    End If
                    Call SamMoney()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Having a handler at all keeps DataGridView from showing its default data-error dialog.
    ''' Conversion errors are dropped silently.
    ''' </summary>
    Private Sub DataGridView2_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError
    End Sub


    ''' <summary>
    ''' Column 0 deletes the clicked row after confirmation. It is skipped when the grid holds a
    ''' single row with a blank code, since there is nothing to remove.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If e.RowIndex >= 0 AndAlso DataGridView2.RowCount > 0 AndAlso DataGridView2.CurrentCell.RowIndex >= 0 AndAlso Not (mydt2.Rows.Count = 1 And mydt2.Rows(e.RowIndex).Item(1).ToString.Trim = "") Then
            Select Case e.ColumnIndex
                Case 0
                    Dim n As Double = MsgBox_fw(MBastIn.LanguageText("1219", "") & strNewLine & mydt2.Rows(e.RowIndex).Item(1).ToString.Trim & "，" & "[" & mydt2.Rows(e.RowIndex).Item(2).ToString.Trim & "]", vbOKCancel, "")
                    ' The delete runs only when the message box returns 1 (OK). The last remaining
                    ' row is blanked rather than removed, so the grid always keeps one row to
                    ' double-click on. Removing or blanking always ends with a recalculation.
                    If n = 1 Then
                        If mydt2.Rows.Count = 1 Then
                            mydt2.Rows(DataGridView2.CurrentRow.Index).Item(1) = ""
                            mydt2.Rows(DataGridView2.CurrentRow.Index).Item(2) = ""
                            mydt2.Rows(DataGridView2.CurrentRow.Index).Item(3) = "0"
                            mydt2.Rows(DataGridView2.CurrentRow.Index).Item(4) = ""
                            DataGridView2.ClearSelection()
                            DataGridView2.Item(1, 0).Selected = True
                        Else
                            mydt2.Rows.RemoveAt(e.RowIndex)
                        End If
                        Call SamMoney()
                    End If
            End Select
        End If
    End Sub

    Private Sub DataGridView2_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridView2.CurrentCellDirtyStateChanged
    End Sub

    ''' <summary>
    ''' Adds each selected TBA012 code to mydt2 once. Codes already present in A02 are left alone.
    ''' The new row has zero amount and an empty C02, and it is inserted at the grid's current row.
    ''' </summary>
    Private Sub SaleCodeAdd_整批收款用(ByRef aRet() As String)
        Dim dt00 As DataTable = New DataTable
        Dim dt01 As DataTable = New DataTable
        Dim mysql1 As String
        Dim mysQL As String = ""
        Dim aa1 As Integer = UBound(aRet)
        ' Builds a quoted IN list, skipping null or blank entries and doubling single quotes. For
        ' example {"A1", "", "B'2"} becomes 'A1','B''2' once the trailing comma is cut. With no
        ' usable codes, nothing is queried or changed.
        For i = 0 To aa1
            If aRet(i) IsNot Nothing AndAlso aRet(i).Trim <> "" Then
                mysQL = mysQL & "'" & aRet(i).Replace("'", "''") & "',"
            End If
        Next
        If mysQL.Trim <> "" Then
            mysQL = Strings.Left(mysQL.Trim, mysQL.Trim.Length - 1)
            mysql1 = " Select A01,C01,C03 From TBA012 "
            mysql1 = mysql1 & " where A01 in (" & mysQL & ")"
            AdoConn1.objCmd.CommandText = mysql1
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt00)
            For i = 0 To dt00.Rows.Count - 1
                ' The duplicate test filters DefaultView on A02 and copies the match to a table.
                ' The filter is cleared right away so the bound grid shows all rows again.
                mydt2.DefaultView.RowFilter = "A02='" & dt00.Rows(i).Item("A01") & "" & "'"
                Dim dt306 As DataTable = mydt2.DefaultView.ToTable
                mydt2.DefaultView.RowFilter = ""
                If dt306.Rows.Count <= 0 Then
                    Dim row2 As DataRow = mydt2.NewRow
                    row2.Item("G2D") = "DL"
                    row2.Item("A02") = Fun_App10.Trim(dt00.Rows(i).Item("A01") & "")
                    row2.Item("A02N") = Fun_App10.Trim(dt00.Rows(i).Item("C01") & "")
                    row2.Item("C01") = 0
                    row2.Item("C02") = ""
                    mydt2.Rows.InsertAt(row2, DataGridView2.CurrentRow.Index)
                End If
                dt306.Clear()
            Next
            dt00.Clear()
            ' Once real codes exist, any row with a blank A02 (the blank placeholder) is removed.
            ' This check only runs when there are at least two rows.
            If mydt2.Rows.Count >= 2 Then
                For i = 0 To mydt2.Rows.Count - 1
                    If Fun_App10.Trim(mydt2.Rows(i).Item("A02") & "") = "" Then
                        mydt2.Rows.RemoveAt(i)
                    End If
                Next
            End If
        End If
        dt00.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow as SaleCodeAdd_整批收款用, but the codes and names are read from TBA140 for the
    ''' frmACCodeSEL2 path.
    ''' </summary>
    Private Sub SaleCodeAdd_整批收款用_會計(ByRef aRet() As String)
        Dim dt00 As DataTable = New DataTable
        Dim dt01 As DataTable = New DataTable
        Dim mysql1 As String
        Dim mysQL As String = ""
        Dim aa1 As Integer = UBound(aRet)
        For i = 0 To aa1
            If aRet(i) IsNot Nothing AndAlso aRet(i).Trim <> "" Then
                mysQL = mysQL & "'" & aRet(i).Replace("'", "''") & "',"
            End If
        Next
        If mysQL.Trim <> "" Then
            mysQL = Strings.Left(mysQL.Trim, mysQL.Trim.Length - 1)
            mysql1 = " Select A01,C01,C03 From TBA140 "
            mysql1 = mysql1 & " where A01 in (" & mysQL & ")"
            AdoConn1.objCmd.CommandText = mysql1
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt00)
            For i = 0 To dt00.Rows.Count - 1
                mydt2.DefaultView.RowFilter = "A02='" & dt00.Rows(i).Item("A01") & "" & "'"
                Dim dt306 As DataTable = mydt2.DefaultView.ToTable
                mydt2.DefaultView.RowFilter = ""
                If dt306.Rows.Count <= 0 Then
                    Dim row2 As DataRow = mydt2.NewRow
                    row2.Item("G2D") = "DL"
                    row2.Item("A02") = Fun_App10.Trim(dt00.Rows(i).Item("A01") & "")
                    row2.Item("A02N") = Fun_App10.Trim(dt00.Rows(i).Item("C01") & "")
                    row2.Item("C01") = 0
                    row2.Item("C02") = ""
                    mydt2.Rows.InsertAt(row2, DataGridView2.CurrentRow.Index)
                End If
                dt306.Clear()
            Next
            dt00.Clear()
            If mydt2.Rows.Count >= 2 Then
                For i = 0 To mydt2.Rows.Count - 1
                    If Fun_App10.Trim(mydt2.Rows(i).Item("A02") & "") = "" Then
                        mydt2.Rows.RemoveAt(i)
                    End If
                Next
            End If
        End If
        dt00.Dispose()
    End Sub

    ''' <summary>
    ''' DataGridView8 mirrors DataGridView2's handlers for the income table that feeds leTemp8.
    ''' Clicking the column-0 header shows its hint.
    ''' </summary>
    Private Sub DataGridView8_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView8.CellClick
        Select Case e.ColumnIndex
            Case 0
                If e.RowIndex < 0 Then
                    Call MsgBox_fw("【項目代碼】任意列點擊2下，即可選擇收入的溢收項目。", vbOKOnly, "")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Lookups here use "1" for frmACCodeSelect or "5" for frmACCodeSEL2. The chosen codes go to
    ''' the G8 add routines instead of the mydt2 ones.
    ''' </summary>
    Private Sub DataGridView8_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView8.CellDoubleClick
        If e.RowIndex >= 0 Then
            Dim aRet2() As String = Nothing
            Select Case e.ColumnIndex
                Case 1, 2
                    If PuC836 = "B" Then
                        If frmACCodeSelect.gHelp(aRet2, "1") = True Then
                            Call SaleCodeAdd_整批收款用G8(aRet2)
                        End If
                    Else
                        If frmACCodeSEL2.gHelp(aRet2, "5") = True Then
                            Call SaleCodeAdd_整批收款用_會計G8(aRet2)
                        End If
                    End If

            End Select
            grid_chcolor(DataGridView8, "A02")
        End If
    End Sub

    ''' <summary>
    ''' Same colouring and edit start as DataGridView2: code and name columns get the selection
    ''' colour; columns 3 and 4 get the unlock colour and begin editing with text selected.
    ''' </summary>
    Private Sub DataGridView8_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView8.CellEnter
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1, 2
                    DataGridView8.DefaultCellStyle.SelectionBackColor = SelectColor
                Case 3, 4
                    DataGridView8.DefaultCellStyle.SelectionBackColor = UnLockColor
                    DataGridView8(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                    DataGridView8.BeginEdit(1)
                Case Else
                    DataGridView8.DefaultCellStyle.SelectionBackColor = Color.White
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Restores white when the cell is left, matching what CellEnter set.
    ''' </summary>
    Private Sub DataGridView8_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView8.CellLeave
        If e.RowIndex >= 0 Then
            DataGridView8.DefaultCellStyle.SelectionBackColor = Color.White
            DataGridView8(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
            Select Case e.ColumnIndex
                Case 3
                    DataGridView8.BeginEdit(0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Clears the row error once the DataGridView8 cell has validated.
    ''' </summary>
    Private Sub DataGridView8_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView8.CellValidated
        If e.RowIndex >= 0 Then
            DataGridView8.Rows(e.RowIndex).ErrorText = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Amount validation for DataGridView8 works like DataGridView2's: a non-numeric column 3 keeps
    ''' focus and reverts the edit. The recalculation then picks up mydt8 through leTemp8.
    ''' </summary>
    Private Sub DataGridView8_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView8.CellValidating
        If e.RowIndex >= 0 Then
            If e.FormattedValue.ToString.Length <> 0 Then
                Dim estr1 As String
                Select Case e.ColumnIndex
                    Case 3
                        If IsNumeric_X(e.FormattedValue.ToString) = False Then
                            estr1 = fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                            Me.DataGridView8.Rows(e.RowIndex).ErrorText = estr1
                            e.Cancel = True
                            Me.DataGridView8.CancelEdit()
                            Call SamMoney()
                            Call MsgBox_fw(estr1, vbOKOnly, "")
                        End If
                End Select
            End If
        End If
    End Sub


End Class
