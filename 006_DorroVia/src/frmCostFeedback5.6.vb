' Handles a cost feedback form's header record and its five detail grids: it deletes the current
' header across tables TBA160 to TBA165, re-queries the header list, and handles lookups,
' colouring, validation and row deletion in the grids. The header rows live in mydt1 behind the
' binding source myRS, and mycnStr keeps the last header SELECT so a delete can reload the same
' result set. The detail grids work on mydt2 to mydt6, and every change to their rows is followed
' by a call to pri_nameadd. Almost every grid handler first checks myDataFlag, so grids react to
' clicks, lookups and colouring only while the form is in edit mode.
Imports System.Drawing.Drawing2D
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Data.SqlClient

Partial Public Class frmCostFeedback5
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Deletes the current header key from all six tables in one transaction, then reloads the list
    ''' with the last query and leaves edit mode.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            '原為 你確定刪除 代號為 之資料，若這筆資料為主檔，則所有關連檔案將一起刪除。

            If myRS.Count > 0 Then
                Dim MyAns As String = MsgBox_fw(MBastIn.LanguageText("1219", "") + " " & myRS.Current("A01"), MsgBoxStyle.OkCancel, "")

                ' Only the reply 1 (the value of MsgBoxResult.Ok) goes on to delete; Cancel leaves
                ' everything unchanged.
                If MyAns = 1 Then
                    Try
                        ' Begins the transaction on the shared command object, so each of the six
                        ' deletes below runs inside it and all of them commit or roll back
                        ' together.
                        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                        ' The key is built with single quotes doubled, so a value such as O'Neil
                        ' becomes O''Neil and stays inside the quoted SQL literal.
                        Dim myTemp As String = " Delete From TBA160 Where A01='" & Replace(CStr(myRS.Current("A01") & ""), "'", "''") & "'"
                        AdoConn1.objCmd.CommandText = myTemp
                        AdoConn1.objCmd.ExecuteNonQuery()

                        myTemp = " Delete From TBA161 Where A01='" & Replace(CStr(myRS.Current("A01") & ""), "'", "''") & "'"
                        AdoConn1.objCmd.CommandText = myTemp
                        AdoConn1.objCmd.ExecuteNonQuery()

                        myTemp = " Delete From TBA162 Where A01='" & Replace(CStr(myRS.Current("A01") & ""), "'", "''") & "'"
                        AdoConn1.objCmd.CommandText = myTemp
                        AdoConn1.objCmd.ExecuteNonQuery()

                        myTemp = " Delete From TBA163 Where A01='" & Replace(CStr(myRS.Current("A01") & ""), "'", "''") & "'"
                        AdoConn1.objCmd.CommandText = myTemp
                        AdoConn1.objCmd.ExecuteNonQuery()

                        myTemp = " Delete From TBA164 Where A01='" & Replace(CStr(myRS.Current("A01") & ""), "'", "''") & "'"
                        AdoConn1.objCmd.CommandText = myTemp
                        AdoConn1.objCmd.ExecuteNonQuery()

                        myTemp = " Delete From TBA165 Where A01='" & Replace(CStr(myRS.Current("A01") & ""), "'", "''") & "'"
                        AdoConn1.objCmd.CommandText = myTemp
                        AdoConn1.objCmd.ExecuteNonQuery()

                        ' Commits only after all six deletes have succeeded; a failure in any of
                        ' them jumps to the rollback.
                        AdoConn1.objCmd.Transaction.Commit()
                    Catch ex As Exception
                        ' Undoes every delete already run, then raises error 1, which skips the
                        ' reload below and lands in the outer Catch to be shown by ShowMsg.
                        AdoConn1.objCmd.Transaction.Rollback()
                        Err.Description = Err.Description
                        Err.Raise(1)
                    End Try
                    ' Reloads the header list with mycnStr, the SELECT last set by Cquest_Click,
                    ' so the deleted row disappears while the same filter and order are kept.
                    mydt1.Clear()
                    AdoConn1.objCmd.CommandText = mycnStr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(mydt1)

                    myRS.DataSource = mydt1
                    ' Moves to the last row after the reload, because the deleted row's position
                    ' no longer exists.
                    myRS.MoveLast()
                    myRS.ResetBindings(False)
                    ' Turning the flag off returns the form to browse mode, which makes every grid
                    ' handler below exit early.
                    myDataFlag = 0
                    subShowData(True)
                    Locks()
                End If
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the query dialog and, if the user confirms, rebuilds the header SELECT from the
    ''' dialog's filter text and reloads mydt1.
    ''' </summary>
    Private Sub Cquest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquest.Click
        Dim colSort_Ans() As String = Nothing
        Dim colSort_Code() As String = Nothing
        Dim QueryString As String = ""
        Dim where_order_String As String = ""

        QueryString = MBastIn.LanguageText("1298", "")
        Dim myfrm As New frmCostFeedbackQuest5

        ' gHelp returns False when the user cancels, and in that case the current list and mycnStr
        ' are left untouched.
        If myfrm.gHelp(QueryString, my商品_分類, colSort_Ans, colSort_Code, "A", where_order_String) Then
            mydt1.Clear()

            ' The single filter string from the dialog is split into its FROM, WHERE and ORDER BY
            ' parts, which are joined behind "Select a.*".
            Dim mycnStrFrom As String = Fun_App10.Pub_SetWhereStr_from(where_order_String)
            Dim mycnStrwhere As String = Fun_App10.Pub_SetWhereStr_where(where_order_String)
            Dim mycnStrOrder As String = Fun_App10.Pub_SetWhereStr_order(where_order_String)

            ' Stored in mycnStr so that cmdDelete_Click can later re-run the same query.
            mycnStr = " Select a.* " & mycnStrFrom & mycnStrwhere & mycnStrOrder
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' Rows.Find searches by mydt1's primary key, so mydt1 needs one whose value matches
            ' the first returned key, colSort_Ans(0).
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {colSort_Ans(0)}))

            subShowData(True)
        End If
    End Sub
#Region "成本試算單單身1"
    ''' <summary>
    ''' Double-clicking column 4 opens the item picker and inserts one new mydt2 row for each item
    ''' picked.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If myDataFlag = False Then Exit Sub

        If e.RowIndex >= 0 Then
            Dim nowDT As New DataTable
            Select Case e.ColumnIndex
                Case 4 '項目代號,項目名稱
                    Dim myfrm As frmCostFeedbackItem4 = New frmCostFeedbackItem4
                    myfrm.Owner = Me

                    ' The picker fills nowDT with the chosen items for the header key in TxtA01.
                    If myfrm.gHelp(nowDT, TxtA01.Text.Trim, myDataFlag, "", "I") Then
                        '放資料進DT

                        For Each myRow2 As DataRow In nowDT.Rows
                            Dim NewRow As DataRow = mydt2.NewRow



                            ' Marks the row as new with "DL"; the same marker is written into G3D,
                            ' G4D and G5D by the other grids.
                            NewRow("G1D") = "DL"


                            ' The category code is the first character of the picked row's 代碼
                            ' column; for example, 代碼 "A123" gives "A".
                            NewRow("G1類別代號") = myRow2("代碼").ToString.Substring(0, 1)
                            NewRow("G1類別名稱") = myRow2("類型").ToString
                            NewRow("G1項目代號") = myRow2("項目代碼").ToString
                            NewRow("G1項目名稱") = myRow2("項目名稱").ToString
                            NewRow("G1紅藍標") = ""

                            ' Inserts at index 0, so newly picked items appear at the top of the
                            ' grid; picking several items leaves them in reverse pick order.
                            mydt2.Rows.InsertAt(NewRow, 0)
                        Next

                        pri_nameadd()

                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Column 4 is the lookup column, so only that column shows the highlight selection colour;
    ''' every other column shows white.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = False Then Exit Sub

        Select Case e.ColumnIndex
            Case 4
                DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            Case Else
                DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        End Select

    End Sub
    ''' <summary>
    ''' Resets both the selection colour and the cell's own background, which undoes the colour set
    ''' on entry.
    ''' </summary>
    Private Sub DataGridView1_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = False Then Exit Sub

        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Clears the row's error marker once a cell passes validation.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    ''' <summary>
    ''' Column 0 acts as a delete button for a mydt2 row, after the user confirms.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        If myDataFlag = False Then Exit Sub

        If DataGridView1.RowCount <= 0 Then Exit Sub
        If DataGridView1.CurrentCell.RowIndex < 0 Then Exit Sub

        ' A grid whose only row has an empty column 3 is already blank, so there is nothing to
        ' delete.
        If mydt2.Rows.Count = 1 And mydt2.Rows(DataGridView1.CurrentRow.Index)(3).ToString.Trim = "" Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                ' The prompt shows the row's column 4 and, in brackets, its column 3, so the user
                ' can see which entry will be removed.
                Dim MyAns As String = MsgBox_fw(MBastIn.LanguageText("1219", "") + strNewLine & mydt2.Rows(DataGridView1.CurrentRow.Index)(4) & "，" & "[" & mydt2.Rows(DataGridView1.CurrentRow.Index)(3).ToString.Trim & "]", MsgBoxStyle.OkCancel, "")

                If MyAns = 1 Then
                    ' The last remaining row is blanked in columns 1 to 4 instead of removed, so
                    ' the grid always keeps one row.
                    If mydt2.Rows.Count = 1 Then
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(3) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(4) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(1) = ""
                        mydt2.Rows(DataGridView1.CurrentRow.Index)(2) = ""
                    Else
                        mydt2.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
                    End If
                End If

                ' Runs whether or not the user confirmed, because it sits outside the confirmation
                ' check.
                pri_nameadd()
        End Select

    End Sub
    ''' <summary>
    ''' An empty handler still stops DataGridView from showing its default error dialog when a cell
    ''' value cannot be converted.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, _
        ByVal e As DataGridViewDataErrorEventArgs) _
        Handles DataGridView1.DataError

    End Sub
#End Region
#Region "成本試算單單身2"
    ''' <summary>
    ''' Double-clicking column 6, 9 or the Co2贈品三 column opens the product lookup and writes the
    ''' chosen code and name into that column pair.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If myDataFlag = False Then Exit Sub

        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 6, 9, Co2贈品三
                    Dim ItemCode() As String = Nothing
                    Dim strColSort() As String = Nothing
                    Dim nowisQuery As Boolean = False
                    Dim nowDataTable As New DataTable
                    Dim QueryString As String = ""
                    Dim where_order_String As String = ""

                    ' The product lookup sets nowisQuery to True when the user picked a product,
                    ' and fills ItemCode, where index 1 is the code and index 2 is the name.
                    itemqryhead(ItemCode, strColSort, nowisQuery, nowDataTable, Me, QueryString, where_order_String, False)

                    If nowisQuery = True Then
                        Select Case e.ColumnIndex
                            Case 6
                                DataGridView2.Rows(e.RowIndex).Cells(5).Value = ItemCode(1) '商品代碼
                                DataGridView2.Rows(e.RowIndex).Cells(6).Value = ItemCode(2)  '商品名稱
                            Case 9
                                DataGridView2.Rows(e.RowIndex).Cells(8).Value = ItemCode(1) '商品代碼
                                DataGridView2.Rows(e.RowIndex).Cells(9).Value = ItemCode(2)  '商品名稱
                            ' This branch is reached only when Co2贈品三 equals 12, because the outer
                            ' Case uses the constant and this one uses the literal.
                            Case 12
                                DataGridView2.Rows(e.RowIndex).Cells(Co2贈品三代號).Value = ItemCode(1) '商品代碼
                                DataGridView2.Rows(e.RowIndex).Cells(Co2贈品三).Value = ItemCode(2)  '商品名稱
                        End Select
                    Else
                        ' Cancelling the lookup clears both the code and the name of the pair that
                        ' was double-clicked.
                        Select Case e.ColumnIndex
                            Case 6
                                DataGridView2.Rows(e.RowIndex).Cells(5).Value = ""
                                DataGridView2.Rows(e.RowIndex).Cells(6).Value = ""
                            Case 9
                                DataGridView2.Rows(e.RowIndex).Cells(8).Value = ""
                                DataGridView2.Rows(e.RowIndex).Cells(9).Value = ""
                            Case 12
                                DataGridView2.Rows(e.RowIndex).Cells(Co2贈品三代號).Value = ""
                                DataGridView2.Rows(e.RowIndex).Cells(Co2贈品三).Value = ""
                        End Select
                    End If

            End Select

        End If
    End Sub
    ''' <summary>
    ''' Lookup columns 6, 9 and 12 are highlighted, and the editable numeric columns are tinted and
    ''' opened for editing straight away.
    ''' </summary>
    Private Sub DataGridView2_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        If myDataFlag = False Then Exit Sub

        Select Case e.ColumnIndex
            Case 6, 9, 12
                DataGridView2.DefaultCellStyle.SelectionBackColor = SelectColor
            Case 1, 4, 7, 10, 13, 15, 16, 17
                DataGridView2.DefaultCellStyle.SelectionBackColor = UnLockColor
                DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                ' BeginEdit(True) selects the cell's whole text, so typing replaces the old value.
                DataGridView2.BeginEdit(True)
            Case Else
                DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        End Select

    End Sub
    Private Sub DataGridView2_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellLeave
        If myDataFlag = False Then Exit Sub

        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub
    Private Sub DataGridView2_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValidated
        DataGridView2.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    ''' <summary>
    ''' Rejects non-numeric input in the quantity and discount columns, and when column 14 is set to
    ''' "Y" it also sets the low-price gift quantity to 1.
    ''' </summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If myDataFlag = False Then Exit Sub

        ' Length is an Integer used as a Boolean, so an empty cell (length 0) skips all of the
        ' checks.
        If e.FormattedValue.ToString.Length Then

            Select Case e.ColumnIndex
                ' Columns 15 to 17 are checked with the same quantity message as 1, 7, 10 and 13.
                Case 1, 7, 10, 13, 15, 16, 17

                    If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then
                        Dim Err_Msg As String = "錯誤!!數量，請輸入數值，勿輸入全形字體。"
                        DataGridView2.Rows(e.RowIndex).ErrorText = Err_Msg
                        ' Cancel keeps focus on the bad cell and CancelEdit restores its previous
                        ' value, so the grid never keeps a non-numeric entry.
                        e.Cancel = True
                        DataGridView2.CancelEdit()
                        MsgBox_fw(Err_Msg, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                Case 4
                    If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then
                        Dim Err_Msg As String = "錯誤!!金額折數，請輸入數值，勿輸入全形字體。"
                        DataGridView2.Rows(e.RowIndex).ErrorText = Err_Msg
                        e.Cancel = True
                        DataGridView2.CancelEdit()
                        MsgBox_fw(Err_Msg, MsgBoxStyle.OkOnly, "")
                        Exit Sub
                    End If
                Case 14
                    If Fun_App10.Trim(e.FormattedValue.ToString) = "Y" Then
                        ' Entering "Y" in column 14 (after trimming) sets the Co2低價贈品數量 cell to
                        ' "1"; any other value leaves that cell as it is.
                        DataGridView2.Rows(e.RowIndex).Cells(Co2低價贈品數量).Value = "1"
                    End If
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Column 0 deletes the current row from mydt6 after confirmation.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        If myDataFlag = False Then Exit Sub

        If DataGridView2.RowCount <= 0 Then Exit Sub
        If DataGridView2.CurrentCell.RowIndex < 0 Then Exit Sub


        Select Case e.ColumnIndex
            Case 0
                ' The prompt shows column 1 of the mydt6 row at the grid's current index.
                Dim MyAns As String = MsgBox_fw(MBastIn.LanguageText("1219", "") + strNewLine & mydt6.Rows(DataGridView2.CurrentRow.Index)(1), MsgBoxStyle.OkCancel, "")

                If MyAns = 1 Then
                    ' Unlike the other grids, this removes the row even when it is the last one,
                    ' and there is no check for an already blank row.
                    mydt6.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                End If

                pri_nameadd()
        End Select

    End Sub
    ''' <summary>
    ''' Present only to suppress DataGridView's default data error dialog.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As Object, _
       ByVal e As DataGridViewDataErrorEventArgs) _
       Handles DataGridView2.DataError

    End Sub
#End Region
#Region "成本試算單單身3"
    ''' <summary>
    ''' Double-clicking column 2 opens the lookup over TBA106 and adds the chosen entry to the top
    ''' of mydt3.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        If myDataFlag = False Then Exit Sub

        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 2
                    If myDataFlag Then
                        Dim TableName As String = "TBA106"
                        Dim HelpColSort As String = "COL2"

                        Dim ID As String = ""
                        Dim ColSort As String = ""
                        Dim ColSort_st As String = ""
                        Dim ColSort_ed As String = ""
                        Dim 使用分頁 As Boolean = True
                        Dim 上層代號 As ComboBox = Nothing
                        Dim GetDB As String

                        ' GetHelp returns a pipe-delimited string, or an empty string when
                        ' cancelled; in that case no row is added.
                        GetDB = ShowHelp.GetHelp(TableName, HelpColSort, ID, ColSort, _
                                              ColSort_st, ColSort_ed, 使用分頁, 上層代號, "", "")
                        If GetDB <> "" Then
                            '放資料進DT
                            Dim NewRow As DataRow = mydt3.NewRow

                            NewRow("G3D") = "DL"

                            ' Field 0 is the code and field 2 is the name, while field 1 is
                            ' skipped; for example, "S01|x|Taipei" gives code S01 and name Taipei.
                            NewRow("G3據點代號") = GetDB.Split("|")(0)
                            NewRow("G3據點名稱") = GetDB.Split("|")(2)

                            mydt3.Rows.InsertAt(NewRow, 0)

                            pri_nameadd()
                        End If

                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Column 2 is the lookup column and is the only one given the highlight selection colour.
    ''' </summary>
    Private Sub DataGridView3_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEnter
        If myDataFlag = False Then Exit Sub

        Select Case e.ColumnIndex
            Case 2
                DataGridView3.DefaultCellStyle.SelectionBackColor = SelectColor
            Case Else
                DataGridView3.DefaultCellStyle.SelectionBackColor = Color.White
        End Select

    End Sub
    ''' <summary>
    ''' Resets the selection colour and the cell background when focus leaves a cell.
    ''' </summary>
    Private Sub DataGridView3_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellLeave
        If myDataFlag = False Then Exit Sub

        DataGridView3.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView3(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Clears the row's error marker after a cell passes validation.
    ''' </summary>
    Private Sub DataGridView3_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellValidated
        DataGridView3.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    ''' <summary>
    ''' Column 0 deletes a mydt3 row; a lone row is blanked instead of removed, so one row always
    ''' stays.
    ''' </summary>
    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
        If myDataFlag = False Then Exit Sub

        If DataGridView3.RowCount <= 0 Then Exit Sub
        If DataGridView3.CurrentCell.RowIndex < 0 Then Exit Sub

        ' A single row with an empty column 2 counts as an empty grid, so the click is ignored.
        If mydt3.Rows.Count = 1 And mydt3.Rows(DataGridView3.CurrentRow.Index)(2).ToString.Trim = "" Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                Dim MyAns As String = MsgBox_fw(MBastIn.LanguageText("1219", "") + strNewLine & mydt3.Rows(DataGridView3.CurrentRow.Index)(2) & "，" & "[" & mydt3.Rows(DataGridView3.CurrentRow.Index)(1).ToString.Trim & "]", MsgBoxStyle.OkCancel, "")

                If MyAns = 1 Then
                    If mydt3.Rows.Count = 1 Then
                        mydt3.Rows(DataGridView3.CurrentRow.Index)(1) = ""
                        mydt3.Rows(DataGridView3.CurrentRow.Index)(2) = ""
                    Else
                        ' With more than one row present, the current row is removed outright.
                        mydt3.Rows.RemoveAt(DataGridView3.CurrentRow.Index)
                    End If
                End If

                pri_nameadd()
        End Select

    End Sub
    ''' <summary>
    ''' Present only to suppress DataGridView's default data error dialog.
    ''' </summary>
    Private Sub DataGridView3_DataError(ByVal sender As Object, _
ByVal e As DataGridViewDataErrorEventArgs) _
Handles DataGridView3.DataError

    End Sub
#End Region
#Region "成本試算單單身4:顧客身份代號"
    ''' <summary>
    ''' Double-clicking column 2 opens the lookup over TBA011PrTy and inserts the chosen customer
    ''' identity into mydt4.
    ''' </summary>
    Private Sub DataGridView4_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellDoubleClick
        If myDataFlag = False Then Exit Sub

        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 2
                    If myDataFlag Then
                        Dim TableName As String = "TBA011PrTy"
                        Dim HelpColSort As String = "COL2"

                        Dim ID As String = ""
                        Dim ColSort As String = ""
                        Dim ColSort_st As String = ""
                        Dim ColSort_ed As String = ""
                        Dim 使用分頁 As Boolean = True
                        Dim 上層代號 As ComboBox = Nothing
                        Dim GetDB As String

                        ' An empty result means the user cancelled; otherwise field 0 of the
                        ' pipe-delimited result is the code and field 2 is the name.
                        GetDB = ShowHelp.GetHelp(TableName, HelpColSort, ID, ColSort, _
                                              ColSort_st, ColSort_ed, 使用分頁, 上層代號, "", "")
                        If GetDB <> "" Then
                            '放資料進DT
                            Dim NewRow As DataRow = mydt4.NewRow

                            NewRow("G4D") = "DL"

                            NewRow("G4顧客身份代號") = GetDB.Split("|")(0)
                            NewRow("G4顧客身份名稱") = GetDB.Split("|")(2)

                            mydt4.Rows.InsertAt(NewRow, 0)

                            pri_nameadd()
                        End If
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Highlights lookup column 2; every other column shows a white selection.
    ''' </summary>
    Private Sub DataGridView4_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellEnter
        If myDataFlag = False Then Exit Sub

        Select Case e.ColumnIndex
            Case 2
                DataGridView4.DefaultCellStyle.SelectionBackColor = SelectColor
            Case Else
                DataGridView4.DefaultCellStyle.SelectionBackColor = Color.White
        End Select

    End Sub
    ''' <summary>
    ''' Resets the selection colour and the cell background when focus leaves a cell.
    ''' </summary>
    Private Sub DataGridView4_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellLeave
        If myDataFlag = False Then Exit Sub

        DataGridView4.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView4(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Clears the row's error marker after a cell passes validation.
    ''' </summary>
    Private Sub DataGridView4_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellValidated
        DataGridView4.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    ''' <summary>
    ''' Column 0 deletes a mydt4 row, following the same keep-one-blank-row rule as grids 1 and 3.
    ''' </summary>
    Private Sub DataGridView4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellContentClick

        If myDataFlag = False Then Exit Sub

        If DataGridView4.RowCount <= 0 Then Exit Sub
        If DataGridView4.CurrentCell.RowIndex < 0 Then Exit Sub

        ' Skips the prompt when the only row has no name in column 2.
        If mydt4.Rows.Count = 1 And mydt4.Rows(DataGridView4.CurrentRow.Index)(2).ToString.Trim = "" Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                Dim MyAns As String = MsgBox_fw(MBastIn.LanguageText("1219", "") + strNewLine & mydt4.Rows(DataGridView4.CurrentRow.Index)(2) & "，" & "[" & mydt4.Rows(DataGridView4.CurrentRow.Index)(1).ToString.Trim & "]", MsgBoxStyle.OkCancel, "")

                If MyAns = 1 Then
                    ' The last row has its code and name blanked instead of being removed.
                    If mydt4.Rows.Count = 1 Then
                        mydt4.Rows(DataGridView4.CurrentRow.Index)(1) = ""
                        mydt4.Rows(DataGridView4.CurrentRow.Index)(2) = ""
                    Else
                        mydt4.Rows.RemoveAt(DataGridView4.CurrentRow.Index)
                    End If
                End If

                pri_nameadd()
        End Select

    End Sub
    ''' <summary>
    ''' Present only to suppress DataGridView's default data error dialog.
    ''' </summary>
    Private Sub DataGridView4_DataError(ByVal sender As Object, _
 ByVal e As DataGridViewDataErrorEventArgs) _
 Handles DataGridView4.DataError

    End Sub
#End Region
#Region "成本試算單單身5"
    ''' <summary>
    ''' Double-clicking column 1 opens the date picker and inserts the chosen date into mydt5 as a
    ''' new top row.
    ''' </summary>
    Private Sub DataGridView5_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellDoubleClick
        If myDataFlag = False Then Exit Sub

        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case 1
                    If myDataFlag Then
                        Dim DefaultDate As String = ""
                        Dim Action_Str As String = ""
                        Dim 是否要顯示成立條件 As Boolean = False
                        Dim GetDate As String
                        Dim IsOK As Boolean = False
                        Dim IsYear As Boolean = False

                        ' SelectDate returns an empty string when no date is picked, and in that
                        ' case no row is added.
                        GetDate = ShowHelp.SelectDate(DefaultDate, Action_Str, 是否要顯示成立條件, IsOK, IsYear)
                        If GetDate <> "" Then
                            '放資料進DT
                            Dim NewRow As DataRow = mydt5.NewRow

                            NewRow("G5D") = "DL"
                            NewRow("G5指定日期") = GetDate

                            mydt5.Rows.InsertAt(NewRow, 0)

                            pri_nameadd()
                        End If
                    End If
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Column 1, the date column, is the only one highlighted on entry.
    ''' </summary>
    Private Sub DataGridView5_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellEnter
        If myDataFlag = False Then Exit Sub

        Select Case e.ColumnIndex
            Case 1
                DataGridView5.DefaultCellStyle.SelectionBackColor = SelectColor
            Case Else
                DataGridView5.DefaultCellStyle.SelectionBackColor = Color.White
        End Select

    End Sub
    ''' <summary>
    ''' Resets the selection colour and the cell background when focus leaves a cell.
    ''' </summary>
    Private Sub DataGridView5_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellLeave
        If myDataFlag = False Then Exit Sub

        DataGridView5.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView5(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Clears the row's error marker after a cell passes validation.
    ''' </summary>
    Private Sub DataGridView5_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellValidated
        DataGridView5.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    ''' <summary>
    ''' Column 0 deletes a mydt5 date row; the only row is blanked instead of removed.
    ''' </summary>
    Private Sub DataGridView5_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellContentClick
        If myDataFlag = False Then Exit Sub

        If DataGridView5.RowCount <= 0 Then Exit Sub
        If DataGridView5.CurrentCell.RowIndex < 0 Then Exit Sub

        ' A single row with an empty date is treated as an empty grid.
        If mydt5.Rows.Count = 1 And mydt5.Rows(DataGridView5.CurrentRow.Index)(1).ToString.Trim = "" Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                Dim MyAns As String = MsgBox_fw(MBastIn.LanguageText("1219", "") + strNewLine & mydt5.Rows(DataGridView5.CurrentRow.Index)(1), MsgBoxStyle.OkCancel, "")

                If MyAns = 1 Then
                    If mydt5.Rows.Count = 1 Then
                        ' Only column 1 holds data in this grid, so blanking it empties the last
                        ' row.
                        mydt5.Rows(DataGridView5.CurrentRow.Index)(1) = ""
                    Else
                        mydt5.Rows.RemoveAt(DataGridView5.CurrentRow.Index)
                    End If
                End If

                pri_nameadd()
        End Select

    End Sub
    ''' <summary>
    ''' Present only to suppress DataGridView's default data error dialog.
    ''' </summary>
    Private Sub DataGridView5_DataError(ByVal sender As Object, _
       ByVal e As DataGridViewDataErrorEventArgs) _
       Handles DataGridView5.DataError

    End Sub
#End Region

    ''' <summary>
    ''' Opens the date picker seeded with the box's current text and writes the result back; a
    ''' read-only box ignores the double-click.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC02.DoubleClick
        If TxtC02.ReadOnly Then Exit Sub

        TxtC02.Text = ShowHelp.SelectDate(TxtC02.Text, "", True, False, False)
    End Sub

    ''' <summary>
    ''' Works the same way as TxtC02_DoubleClick, but for the TxtC03 date box.
    ''' </summary>
    Private Sub TxtC03_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC03.DoubleClick
        If TxtC03.ReadOnly Then Exit Sub

        TxtC03.Text = ShowHelp.SelectDate(TxtC03.Text, "", True, False, False)
    End Sub


End Class
