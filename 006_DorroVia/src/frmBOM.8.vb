' Implements the detail grid (DataGridView2) bound by row index to the table mydt3, plus two
' routines that bulk-add rows to it from a database lookup. The CellEnter, CellLeave,
' CellValidating, CellValidated and CellValueChanged handlers colour the editable SC02 and SC08
' columns and check SC02 amounts. CellContentClick deletes rows after confirmation. Every grid
' handler returns at once while myDataFlag is 0. The two SaleCodeAdd routines query TBA012 or
' TBA140 for the codes passed in, insert rows for codes not yet present, then drop blank-code
' rows.
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Imaging

Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form

#Region "進貨明細"
    '--------------------------------------------------
    '進貨明細
    '-------------------------------------------------- 
    '焦點進入時
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        ' Row index -1 is the header row, so header clicks are ignored here and in the other
        ' handlers.
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        ' SC02 and SC08 get the unlocked colour and open for editing with BeginEdit(True), which
        ' selects all text; SC01 and C01 use the selection colour; other columns reset it to
        ' white.
        Select Case e.ColumnIndex
            Case G2ColSC01, G2ColC01 '帶出(品號/品名)後硬碟會顯示出來，故增加此判斷顯示顏色用
                DataGridView2.DefaultCellStyle.SelectionBackColor = Fun_Days.SelectColor
            Case G2ColSC02, G2ColSC08
                DataGridView2.DefaultCellStyle.SelectionBackColor = Fun_Days.UnLockColor
                DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = Fun_Days.UnLockColor
                DataGridView2.BeginEdit(True)
            Case Else
                DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        End Select
    End Sub
    ' 必須設CellEnter,傳過來的e.RowIndex才會變
    Private Sub DataGridView2_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellLeave

        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        ' This undoes both colours CellEnter may have set, the grid-wide selection colour and this
        ' cell's own background.
        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White

        Select Case e.ColumnIndex
            Case G2ColSC02, G2ColSC08
                '開啟文字編輯狀態。
                DataGridView2.BeginEdit(False)
        End Select
    End Sub

    Private Sub DataGridView2_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        ' This clears the row error mark set in CellValidating once the cell passes validation.
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing

    End Sub

    '驗證 Cell
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        ' Empty input is not checked, so a cleared amount passes here and is turned into 0 by
        ' CellValueChanged.
        If e.FormattedValue.ToString().Length = 0 Then Exit Sub

        Dim msg As String
        Select Case e.ColumnIndex
            Case G2ColSC02
                ' Setting e.Cancel keeps focus in the cell, and CancelEdit drops the typed text,
                ' so the bad value is not committed.
                If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then
                    msg = Fun_frmAuto.fw("錯誤!!金額，請輸入數值，勿輸入全形字體。")
                    DataGridView2.Rows(e.RowIndex).ErrorText = msg
                    e.Cancel = True
                    DataGridView2.CancelEdit()
                    MsgBox_fw(msg, vbOKOnly, "")
                End If
        End Select

    End Sub

    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case G2ColSC02
                ' mydt3 is read and written by the grid's row index, which relies on the grid rows
                ' and the table rows lining up one to one.
                With mydt3.Rows(e.RowIndex)
                    ' A value that is not numeric becomes 0 before it is rounded to intRound
                    ' places.
                    If IsNumeric(.Item(G2ColSC02)) = False Then
                        mydt3.Rows(e.RowIndex).Item(G2ColSC02) = 0
                    End If
                    mydt3.Rows(e.RowIndex).Item(G2ColSC02) = RoundS(mydt3.Rows(e.RowIndex).Item(G2ColSC02), intRound)
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the grid from showing its default error
    ''' dialog for conversion failures.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub

    '刪除列
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If myDataFlag = 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView2.RowCount <= 0 Then Exit Sub
        If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub

        ' When the only row left has a blank SC01, clicking it does nothing, so the empty
        ' placeholder row is never offered for deletion.
        Dim blOneRow As Boolean = (mydt3.Rows.Count = 1)
        If (blOneRow = True And mydt3.Rows(e.RowIndex).Item(G2ColSC01).ToString.Trim = "") Then Exit Sub


        ' Column 0 is the delete column; the prompt is language text 1219, a line break, the code
        ' and the bracketed name.
        Select Case e.ColumnIndex
            Case 0
                Dim msg As String = LanguageText("1219", "") & strNewLine
                Dim strSql As String = msg & _
                                       mydt3.Rows(e.RowIndex).Item(G2ColSC01).ToString.Trim & "，" & _
                                       "[" & mydt3.Rows(e.RowIndex).Item(G2ColC01).ToString.Trim & "]"
                Dim iReturn As Double
                iReturn = CStr(MsgBox_fw(strSql, vbOKCancel, ""))
                ' The result is compared with 1 for OK and 2 for Cancel, as with vbOKCancel.
                Select Case iReturn
                    Case 1
                        ' The last row is blanked instead of removed, so mydt3 keeps at least one
                        ' row; with one row, CurrentRow and e.RowIndex are both row 0.
                        If mydt3.Rows.Count = 1 Then
                            With mydt3
                                .Rows(Me.DataGridView2.CurrentRow.Index).Item(G2ColSC01) = ""
                                .Rows(Me.DataGridView2.CurrentRow.Index).Item(G2ColC01) = ""
                                .Rows(Me.DataGridView2.CurrentRow.Index).Item(G2ColSC02) = "0"
                                .Rows(Me.DataGridView2.CurrentRow.Index).Item(G2ColSC08) = ""

                                DataGridView2.ClearSelection()
                                DataGridView2.Item(1, 0).Selected = True
                            End With
                            Exit Sub
                        Else
                            ' When there are two or more rows, the clicked row is removed by its
                            ' own index.
                            Me.mydt3.Rows.RemoveAt(e.RowIndex)
                        End If
                    Case 2
                        Exit Sub
                End Select

        End Select
    End Sub

    Private Sub DataGridView2_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.CurrentCellDirtyStateChanged

    End Sub


#End Region


    ''' <summary>
    ''' Adds one row to mydt3 for each code in aRet that is found in TBA012 and not already listed,
    ''' filling in the code and name with a zero amount.
    ''' </summary>
    Private Sub SaleCodeAdd_整批收款用(ByRef aRet() As String)
        Dim sSQL As String
        Dim i As Integer
        Dim dt3 As New DataTable
        Dim dt4 As New DataTable
        Dim sIn As String = ""

        For i = 0 To UBound(aRet)
            If aRet(i) IsNot Nothing AndAlso aRet(i).Trim <> "" Then
                ' Each non-blank entry is quoted with single quotes doubled; for {"A1", "", "B'2"}
                ' this builds 'A1','B''2', and the trailing comma is trimmed next.
                sIn = sIn & "'" & aRet(i).Replace("'", "''") & "',"
            End If
        Next

        ' If every entry is blank or Nothing, no query runs and mydt3 is left unchanged.
        If sIn.Trim <> "" Then
            sIn = Strings.Left(sIn.Trim, sIn.Trim.Length - 1)

            sSQL = " Select A01,C01,C03 From TBA012 "
            sSQL = sSQL & " where A01 in (" & sIn & ")"

            AdoConn1.objCmd.CommandText = sSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt3)

            For i = 0 To dt3.Rows.Count - 1
                '同品號已存在時，不重覆顯示
                mydt3.DefaultView.RowFilter = "SC01='" & dt3.Rows(i).Item("A01") & "" & "'"
                dt4 = mydt3.DefaultView.ToTable
                mydt3.DefaultView.RowFilter = ""

                If dt4.Rows.Count <= 0 Then
                    Dim drd As DataRow = mydt3.NewRow()
                    With drd
                        .Item("G2D") = "DL"
                        .Item("SC01") = Fun_App10.Trim(dt3.Rows(i).Item("A01") & "") '品號
                        .Item("C01") = Fun_App10.Trim(dt3.Rows(i).Item("C01") & "") '品名
                        .Item("SC02") = 0                                            '金額
                        .Item("SC08") = ""

                        ' The new row goes in at the grid's current row position, ahead of that
                        ' row, so a current row must exist.
                        mydt3.Rows.InsertAt(drd, DataGridView2.CurrentRow.Index)
                    End With
                End If

                dt4.Clear()
            Next
            dt3.Clear()

            '若有空白沒輸入品號則刪除之
            If mydt3.Rows.Count >= 2 Then
                For i = mydt3.Rows.Count - 1 To 0 Step -1
                    If Fun_App10.Trim(mydt3.Rows(i).Item("SC01") & "") = "" Then
                        mydt3.Rows.RemoveAt(i)
                    End If
                Next
            End If
        End If

        dt3.Dispose()
    End Sub

    ''' <summary>
    ''' Works like SaleCodeAdd_整批收款用 but looks the codes up in TBA140, whose A01 and C01 are stored
    ''' as account code and name.
    ''' </summary>
    Private Sub SaleCodeAdd_整批收款用_會計(ByRef aRet() As String)
        Dim sSQL As String
        Dim i As Integer
        Dim dt3 As New DataTable
        Dim dt4 As New DataTable
        Dim sIn As String = ""

        For i = 0 To UBound(aRet)
            If aRet(i) IsNot Nothing AndAlso aRet(i).Trim <> "" Then
                ' Quoting works as in the routine above; for {"X", "Y"} this builds 'X','Y', after
                ' the trailing comma is trimmed.
                sIn = sIn & "'" & aRet(i).Replace("'", "''") & "',"
            End If
        Next

        If sIn.Trim <> "" Then
            sIn = Strings.Left(sIn.Trim, sIn.Trim.Length - 1)

            sSQL = " Select A01,C01,C03 From TBA140 "
            sSQL = sSQL & " where A01 in (" & sIn & ")"

            AdoConn1.objCmd.CommandText = sSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt3)

            For i = 0 To dt3.Rows.Count - 1
                '同品號已存在時，不重覆顯示
                mydt3.DefaultView.RowFilter = "SC01='" & dt3.Rows(i).Item("A01") & "" & "'"
                dt4 = mydt3.DefaultView.ToTable
                mydt3.DefaultView.RowFilter = ""

                If dt4.Rows.Count <= 0 Then
                    Dim drd As DataRow = mydt3.NewRow()
                    With drd
                        .Item("G2D") = "DL"
                        .Item("SC01") = Fun_App10.Trim(dt3.Rows(i).Item("A01") & "") '會計科目代號
                        .Item("C01") = Fun_App10.Trim(dt3.Rows(i).Item("C01") & "") '會計科目名稱
                        .Item("SC02") = 0                                            '金額
                        .Item("SC08") = ""

                        ' Insertion needs a current grid row, as in the routine above.
                        mydt3.Rows.InsertAt(drd, DataGridView2.CurrentRow.Index)
                    End With
                End If

                dt4.Clear()
            Next
            dt3.Clear()

            '若有空白沒輸入品號則刪除之
            If mydt3.Rows.Count >= 2 Then
                ' Walking backwards removes every blank-code row, including the placeholder, when
                ' the table holds two or more rows.
                For i = mydt3.Rows.Count - 1 To 0 Step -1
                    If Fun_App10.Trim(mydt3.Rows(i).Item("SC01") & "") = "" Then
                        mydt3.Rows.RemoveAt(i)
                    End If
                Next
            End If
        End If

        dt3.Dispose()
    End Sub

End Class
