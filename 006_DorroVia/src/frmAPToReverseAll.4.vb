' Form code for two offset grids on the same form. DataGridView3 is backed by mydt3 and holds
' purchase-return documents, and DataGridView7 is backed by mydt7 and holds prepaid-payment
' documents. Double-clicking column 1 sends the A01 values already in the table to a picker form.
' The "|~|"-separated strings the picker returns become new rows inserted at the current row,
' blank placeholder rows are dropped, and SamMoney(True, 0) runs. Column 3 holds the amount to
' offset and is checked against the balance in column 6. Column 0 deletes a row after
' confirmation, and the last remaining row is blanked instead, so each table always keeps at least
' one row.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmAPToReverseAll
    Inherits System.Windows.Forms.Form

#Region "宣告"
#End Region


    ''' <summary>
    ''' Only a double-click on column 1 of a data row opens the purchase-return picker. Any chosen
    ''' documents are added through SaleAR, and the grid is recoloured whatever the outcome.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        Dim aRet As String() = Nothing
        If e.RowIndex < 0 Then Exit Sub

        Dim sA01 As String = ""
        Select Case e.ColumnIndex
            Case 1
                ' Builds a comma-joined list of the A01 values already present, each passed
                ' through Fun_Days.SqlInsert, so the picker receives what is already listed. For
                ' example, rows X1, X2 and a blank row give "f(X1),f(X2)," before the trailing
                ' comma is trimmed.
                For i As Integer = 0 To mydt3.Rows.Count - 1
                    If Fun_App10.Trim(mydt3.Rows(i).Item("A01") & "") <> "" Then
                        sA01 = sA01 & String.Format("{0},", Fun_Days.SqlInsert(mydt3.Rows(i).Item("A01"), False))
                    End If
                Next
                ' Trims the trailing comma only when something was collected; with no filled rows
                ' sA01 stays "" and Left is not called with a negative length.
                If sA01.Trim <> "" Then
                    sA01 = Strings.Left(sA01, sA01.Length - 1)
                End If

                ' gHelp fills aRet by reference with one "|~|"-joined record per chosen document
                ' and returns True when the user confirms.
                If frmAPRSAll.gHelp(aRet, sA01) = True Then
                    SaleAR(aRet)
                End If
        End Select
        Fun_App.grid_chcolor(DataGridView3, "進貨退回")
    End Sub

    ''' <summary>
    ''' Column 1 is the picker column and gets the highlight colour. Column 3 is the editable amount
    ''' and keeps whatever selection colour is current. Every other column resets it to white.
    ''' </summary>
    Private Sub DataGridView3_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEnter
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 1     '--顏色
                DataGridView3.DefaultCellStyle.SelectionBackColor = Fun_Days.SelectColor
            Case 3
            Case Else
                DataGridView3.DefaultCellStyle.SelectionBackColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors CellEnter: leaving any column except the amount column restores white for both the
    ''' selection colour and that cell's own background.
    ''' </summary>
    Private Sub DataGridView3_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellLeave
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 3
            Case Else
                DataGridView3.DefaultCellStyle.SelectionBackColor = Color.White '--顏色還原    
                DataGridView3.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White '--顏色還原    
        End Select
    End Sub

    ''' <summary>
    ''' Runs only after CellValidating accepted the value, so any error text left from a rejected
    ''' entry is cleared here.
    ''' </summary>
    Private Sub DataGridView3_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellValidated
        If e.RowIndex < 0 Then Exit Sub

        DataGridView3.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView3_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView3.CellValidating
        ' An empty entry skips all checks.
        If e.FormattedValue.ToString.Length <> 0 Then
            Dim s As String

            ' Column 3 is checked twice. It must be numeric by Fun_App.IsNumeric_X, and it may not
            ' exceed the remaining balance in column 6 of the bound row. For example, with a
            ' balance of 1000, typing 1500 is rejected. Either failure sets the row error, cancels
            ' validation so focus stays in the cell, reverts the edit, calls SamMoney(False, 0)
            ' and shows the message.
            Select Case e.ColumnIndex
                Case 3
                    If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then   '--數字控制
                        s = "錯誤!!金額，請輸入數值，勿輸入全形字體。"
                        DataGridView3.Rows(e.RowIndex).ErrorText = s
                        e.Cancel = True
                        DataGridView3.CancelEdit()
                        SamMoney(False, 0)
                        Fun_Days.MsgBox_fw(s)
                        Exit Sub
                    End If

                    '--Msg:此次進貨退回金額，不可超過剩餘可折抵金額!!
                    If Convert.ToDouble(e.FormattedValue.ToString) > Convert.ToDouble(mydt3.Rows(e.RowIndex).Item(6)) Then
                        s = "錯誤!!此次進貨退回折抵，不可超過可折抵餘額!!"
                        DataGridView3.Rows(e.RowIndex).ErrorText = s
                        e.Cancel = True
                        DataGridView3.CancelEdit()
                        SamMoney(False, 0)
                        Fun_Days.MsgBox_fw(s)
                    End If

            End Select
        End If
    End Sub

    Private Sub DataGridView3_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellValueChanged
        If e.RowIndex < 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops DataGridView from showing its default
    ''' error dialog for bad bound values.
    ''' </summary>
    Private Sub DataGridView3_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView3.DataError

    End Sub

#Region "刪除明細"
    ''' <summary>
    ''' Column 0 deletes a row after confirmation. Column 7 opens frmItemReturn's help for the
    ''' document number in column 1 of that row.
    ''' </summary>
    Private Sub DataGridView3_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
        If e.RowIndex < 0 OrElse DataGridView3.RowCount <= 0 Then Exit Sub
        If DataGridView3.CurrentCell.RowIndex < 0 Then Exit Sub
        ' A table whose only row has a blank column 1 is just the entry placeholder, so there is
        ' nothing to delete.
        If mydt3.Rows.Count = 1 And mydt3.Rows(e.RowIndex).Item(1).ToString.Trim = "" Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                ' The prompt joins language text "1219" with the document number, and a result of
                ' 1 means OK was pressed.
                Dim z As String = MsgBox_fw(MBastIn.LanguageText("1219") & strNewLine & mydt3.Rows(e.RowIndex).Item(1).ToString.Trim, MsgBoxStyle.OkCancel)
                If z = 1 Then
                    ' The last row is blanked rather than removed, with amount columns 3 and 6 set
                    ' to "0", so the grid keeps one row to double-click for new entries.
                    If mydt3.Rows.Count = 1 Then
                        mydt3.Rows(DataGridView3.CurrentRow.Index).Item(1) = ""
                        mydt3.Rows(DataGridView3.CurrentRow.Index).Item(2) = ""
                        mydt3.Rows(DataGridView3.CurrentRow.Index).Item(3) = "0"
                        mydt3.Rows(DataGridView3.CurrentRow.Index).Item(4) = ""
                        mydt3.Rows(DataGridView3.CurrentRow.Index).Item(5) = ""
                        mydt3.Rows(DataGridView3.CurrentRow.Index).Item(6) = "0"

                        DataGridView3.ClearSelection()
                        DataGridView3.Item(1, 0).Selected = True
                    Else
                        mydt3.Rows.RemoveAt(e.RowIndex)
                    End If
                    SamMoney(True, 0)

                End If
            Case 7 '--說明 
                Dim kk As Object = DataGridView3.Rows(e.RowIndex).Cells(1).Value
                frmItemReturn.gHelp(kk, False, Me.Name)
                Exit Sub
        End Select
    End Sub
#End Region

    Private Sub DataGridView3_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView3.CurrentCellDirtyStateChanged

    End Sub

    ''' <summary>
    ''' Turns picker results into mydt3 rows. Each record must split into at least five "|~|" parts:
    ''' A01, C01, amount, C02N and C02.
    ''' </summary>
    Private Sub SaleAR(ByRef aRet() As String)
        Dim j As Integer
        Dim aData() As String
        Dim dr As DataRow

        For j = 0 To UBound(aRet)
            aData = Split(aRet(j), "|~|")
            ' Records whose first part is blank are skipped.
            If Fun_App10.Trim(aData(0)) <> "" Then
                dr = mydt3.NewRow
                dr("G3D") = "DL"
                dr("A01") = aData(0)
                dr("C01") = aData(1)
                dr("C11") = aData(2)
                dr("C02N") = aData(3)
                dr("C02") = aData(4)
                ' defC11 keeps the picker's original amount next to the editable C11.
                dr("defC11") = aData(2)
                ' Every record is inserted at the same current-row index, so records end up above
                ' the current row in reverse of their order in aRet. This relies on the grid
                ' having a current row.
                mydt3.Rows.InsertAt(dr, DataGridView3.CurrentRow.Index)
            End If
        Next
        ' Walks backwards so RemoveAt does not shift rows not yet visited. This drops the blank
        ' placeholder once real rows exist, and a lone row is never removed.
        If mydt3.Rows.Count >= 2 Then
            For i As Integer = mydt3.Rows.Count - 1 To 0 Step -1
                If Fun_App10.Trim(mydt3.Rows(i).Item("A01") & "") = "" Then
                    mydt3.Rows.RemoveAt(i)
                End If
            Next
        End If
        SamMoney(True, 0)
    End Sub


    ''' <summary>
    ''' Clicking the header cell of column 0 shows a hint that double-clicking any row finds
    ''' prepaid-payment documents to offset.
    ''' </summary>
    Private Sub DataGridView7_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellClick
        Select Case e.ColumnIndex  '--現在作用行
            Case 0
                If e.RowIndex < 0 Then
                    MsgBox_fw("【預付貨款】任意列點擊2下，即可找出【預付貨款單】進行折抵。")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as DataGridView3's double-click, but it uses the prepaid-payment picker and
    ''' Sale_預付貨款.
    ''' </summary>
    Private Sub DataGridView7_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellDoubleClick
        Dim aRet As String() = Nothing
        If e.RowIndex < 0 Then Exit Sub

        Dim sA01 As String = ""
        Select Case e.ColumnIndex
            Case 1
                For i As Integer = 0 To mydt7.Rows.Count - 1
                    If Fun_App10.Trim(mydt7.Rows(i).Item("A01") & "") <> "" Then
                        sA01 = sA01 & String.Format("{0},", Fun_Days.SqlInsert(mydt7.Rows(i).Item("A01"), False))
                    End If
                Next
                If sA01.Trim <> "" Then
                    sA01 = Strings.Left(sA01, sA01.Length - 1)
                End If

                ' A fresh frmAPAdPay is created for each double-click and is closed and disposed
                ' after gHelp returns, whether or not anything was chosen.
                Dim ffrmAPAdPay As New frmAPAdPay
                If ffrmAPAdPay.gHelp(aRet, sA01, "") = True Then
                    Sale_預付貨款(aRet)
                End If

                ffrmAPAdPay.Close()
                ffrmAPAdPay.Dispose()

        End Select
        Fun_App.grid_chcolor(DataGridView7, "A01")
    End Sub

    Private Sub DataGridView7_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellEnter
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 1     '--顏色
                DataGridView7.DefaultCellStyle.SelectionBackColor = Fun_Days.SelectColor
            Case 3
            Case Else
                DataGridView7.DefaultCellStyle.SelectionBackColor = Color.White
        End Select
    End Sub

    Private Sub DataGridView7_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellLeave
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 3
            Case Else
                DataGridView7.DefaultCellStyle.SelectionBackColor = Color.White '--顏色還原    
                DataGridView7.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White '--顏色還原    
        End Select
    End Sub

    Private Sub DataGridView7_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellValidated
        If e.RowIndex < 0 Then Exit Sub

        DataGridView7.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>
    ''' Same checks as DataGridView3's CellValidating, against column 6 of mydt7. Unlike that
    ''' handler, SamMoney(False, 0) also runs once more for every non-empty value in any column,
    ''' whether or not it passed.
    ''' </summary>
    Private Sub DataGridView7_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView7.CellValidating
        If e.FormattedValue.ToString.Length <> 0 Then
            Dim s As String

            Select Case e.ColumnIndex
                Case 3
                    If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then   '--數字控制
                        s = "錯誤!!金額，請輸入數值，勿輸入全形字體。"
                        DataGridView7.Rows(e.RowIndex).ErrorText = s
                        e.Cancel = True
                        DataGridView7.CancelEdit()
                        SamMoney(False, 0)
                        Fun_Days.MsgBox_fw(s)
                    ElseIf Convert.ToDouble(e.FormattedValue.ToString) > Convert.ToDouble(mydt7.Rows(e.RowIndex).Item(6)) Then
                        s = "錯誤!!此次預付貨款折抵，不可超過可折抵餘額!!"
                        DataGridView7.Rows(e.RowIndex).ErrorText = s
                        e.Cancel = True
                        DataGridView7.CancelEdit()
                        SamMoney(False, 0)
                        Fun_Days.MsgBox_fw(s)
                    End If
            End Select
            SamMoney(False, 0)
        End If
    End Sub

    Private Sub DataGridView7_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellValueChanged
        If e.RowIndex < 0 Then Exit Sub

    End Sub

    Private Sub DataGridView7_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView7.DataError

    End Sub

    ''' <summary>
    ''' Same deletion rules as DataGridView3: confirm with the column 1 value, blank the last row,
    ''' otherwise remove the row, then call SamMoney(True, 0). There is no column 7 action here.
    ''' </summary>
    Private Sub DataGridView7_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView7.CellContentClick
        If e.RowIndex < 0 OrElse DataGridView7.RowCount <= 0 Then Exit Sub
        If DataGridView7.CurrentCell.RowIndex < 0 Then Exit Sub
        If mydt7.Rows.Count = 1 And mydt7.Rows(e.RowIndex).Item(1).ToString.Trim = "" Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                Dim z As String = MsgBox_fw(MBastIn.LanguageText("1219") & strNewLine & mydt7.Rows(e.RowIndex).Item(1).ToString.Trim, MsgBoxStyle.OkCancel)
                If z = 1 Then
                    If mydt7.Rows.Count = 1 Then
                        mydt7.Rows(DataGridView7.CurrentRow.Index).Item(1) = ""
                        mydt7.Rows(DataGridView7.CurrentRow.Index).Item(2) = ""
                        mydt7.Rows(DataGridView7.CurrentRow.Index).Item(3) = "0"
                        mydt7.Rows(DataGridView7.CurrentRow.Index).Item(4) = ""
                        mydt7.Rows(DataGridView7.CurrentRow.Index).Item(5) = ""
                        mydt7.Rows(DataGridView7.CurrentRow.Index).Item(6) = "0"

                        DataGridView7.ClearSelection()
                        DataGridView7.Item(1, 0).Selected = True
                    Else
                        mydt7.Rows.RemoveAt(e.RowIndex)
                    End If
                    SamMoney(True, 0)

                End If
        End Select
    End Sub

    Private Sub DataGridView7_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView7.CurrentCellDirtyStateChanged

    End Sub

    ''' <summary>
    ''' Adds chosen prepaid-payment documents to mydt7 and spreads the amount in TxtC02 over them in
    ''' order. Each document's offset C09 takes as much as its balance allows.
    ''' </summary>
    Private Sub Sale_預付貨款(ByRef aRet() As String)
        Dim j As Integer
        Dim aData() As String
        Dim dr As DataRow
        ' aC02 is the amount still left to allocate, read from TxtC02 through Fun_App.CDBL_X.
        Dim aC02 As Decimal = Fun_App.CDBL_X(TxtC02.Text)

        For j = 0 To UBound(aRet)
            aData = Split(aRet(j), "|~|")
            If Fun_App10.Trim(aData(0)) <> "" Then
                dr = mydt7.NewRow
                dr("G7D") = "DL"
                dr("A01") = aData(0)
                dr("C01") = aData(1)
                ' If the remainder fits within this document's balance, all of it goes here and
                ' nothing is left. Otherwise the whole balance is used and subtracted. For
                ' example, 500 against balances 300 then 400 gives C09 = 300 (200 left), then C09
                ' = 200 (0 left). Any later document gets C09 = 0.
                If aC02 <= Fun_App.CDBL_X(aData(2)) Then
                    dr("C09") = aC02
                    aC02 = 0
                Else
                    dr("C09") = aData(2)
                    aC02 = aC02 - Fun_App.CDBL_X(aData(2))
                End If
                dr("C02N") = aData(3)
                dr("C02") = aData(4)
                ' defC09 keeps the document's full balance from the picker, whatever share was
                ' allocated to C09.
                dr("defC09") = aData(2)
                mydt7.Rows.InsertAt(dr, DataGridView7.CurrentRow.Index)
            End If
        Next
        ' Writes back what could not be allocated, which is 0 in the example above.
        TxtC02.Text = aC02

        If mydt7.Rows.Count >= 2 Then
            For i As Integer = mydt7.Rows.Count - 1 To 0 Step -1
                If Fun_App10.Trim(mydt7.Rows(i).Item("A01") & "") = "" Then
                    mydt7.Rows.RemoveAt(i)
                End If
            Next
        End If
        SamMoney(True, 0)
    End Sub

End Class
