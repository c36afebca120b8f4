' Handles deleting, looking up and editing the services of a quotation record. The delete handler
' checks the current myRS record and asks for confirmation. It then removes the record's rows from
' six tables in one transaction, logs the removal, and refills mydt1 from the query text last
' stored in mycnStr. The lookup handler, shared by the Cquest and Ccopy buttons, stores a new
' query in mycnStr and positions myRS on the chosen key, so later reloads reuse that query. The
' DataGridView1 handlers act only while myDataFlag is nonzero, except CellValidated: double-clicks
' add services or assign a person, and enter/leave events recolour cells.
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form


    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        Dim cSQLStr = ""
        Dim cSQLString As String
        Dim myTransDt1 As DataTable = New DataTable
        Dim mydt As DataTable = New DataTable


        Try
            ' With nothing bound there is no current record to delete, so the handler leaves
            ' quietly.
            If myRS.Count <= 0 Then Exit Sub

            ' fun_chack單據倉庫 returning False leaves its message in cSQLStr; raising error 1 with
            ' that description sends control to the outer Catch, where ShowMsg reports it.
            If fun_chack單據倉庫(Me.ComboC63.SelectedValue, cSQLStr) = False Then
                Err.Description = cSQLStr
                Err.Raise(1)
            End If

            ' ChackDataDelete gives blank text when deletion may go ahead; any other text is
            ' treated as the reason to refuse and reported the same way.
            cSQLStr = ChackDataDelete()
            If Trim(cSQLStr) <> "" Then
                Err.Description = cSQLStr
                Err.Raise(1)
            End If
            ' Only OK continues; the prompt appends the current A01 value to language text 1219.
            If MsgBox_fw(MBastIn.LanguageText("1219", "") & " " & myRS.Current("A01"), MsgBoxStyle.OkCancel, PuMsgHand) <> vbOK Then
                Exit Sub
            End If

            Try
                ' All six deletes share one transaction on AdoConn1.objCmd, so a failure in any of
                ' them reaches the inner Catch, whose rollback undoes the deletes already run.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

                ' Single quotes in each key are doubled before it is placed between quotes in the
                ' SQL text. TBB010LF, TBB011LF, TBB011L and TBB009L are matched on both A01 and
                ' A02.
                cSQLString = " Delete From TBB010LF Where A01='" & Convert.ToString(myRS.Current("A01")).Replace("'", "''") & "'"
                cSQLString = cSQLString & " and A02='" & Convert.ToString(myRS.Current("A02")).Replace("'", "''") & "'"
                AdoConn1.objCmd.CommandText = cSQLString
                AdoConn1.objCmd.ExecuteNonQuery()

                cSQLString = " Delete From TBB011LF Where A01='" & Convert.ToString(myRS.Current("A01")).Replace("'", "''") & "'"
                cSQLString = cSQLString & " and A02='" & Convert.ToString(myRS.Current("A02")).Replace("'", "''") & "'"
                AdoConn1.objCmd.CommandText = cSQLString
                AdoConn1.objCmd.ExecuteNonQuery()

                ' TBB011LGS and TBB011LGR are matched on A01 alone, so every row with that A01 is
                ' removed, whatever its A02.
                cSQLString = " Delete From TBB011LGS Where A01='" & Convert.ToString(myRS.Current("A01")).Replace("'", "''") & "'"
                AdoConn1.objCmd.CommandText = cSQLString
                AdoConn1.objCmd.ExecuteNonQuery()

                cSQLString = " Delete From TBB011LGR Where A01='" & Convert.ToString(myRS.Current("A01")).Replace("'", "''") & "'"
                AdoConn1.objCmd.CommandText = cSQLString
                AdoConn1.objCmd.ExecuteNonQuery()


                cSQLString = " Delete From TBB011L Where A01='" & Convert.ToString(myRS.Current("A01")).Replace("'", "''") & "'"
                cSQLString = cSQLString & " and A02='" & Convert.ToString(myRS.Current("A02")).Replace("'", "''") & "'"
                AdoConn1.objCmd.CommandText = cSQLString
                AdoConn1.objCmd.ExecuteNonQuery()

                cSQLString = " Delete From TBB009L Where A01='" & Convert.ToString(myRS.Current("A01")).Replace("'", "''") & "'"
                cSQLString = cSQLString & " and A02='" & Convert.ToString(myRS.Current("A02")).Replace("'", "''") & "'"
                AdoConn1.objCmd.CommandText = cSQLString
                AdoConn1.objCmd.ExecuteNonQuery()

                ' The two fun_Del_gdCol_Flag calls and funLog run only after the commit succeeds.
                AdoConn1.objCmd.Transaction.Commit()

                Dim msg1 = ""
                Dim msg2 = ""
                ' Both calls share msg1 and msg2, so mydt3 and mydt2 add to the same messages;
                ' msg1 is then logged together with the formatted total from TxtC15.
                fun_Del_gdCol_Flag(mydt3, "C01Name", "C02", "商品", msg1, msg2)
                fun_Del_gdCol_Flag(mydt2, "C01Name", "C22", "服務", msg1, msg2)
                funLog("B", Me.TxtA01.Text.Trim, 0, 0, fw("D|總金額:") + FormatRound(Me.TxtC15.Text.Trim, False, False), "", "", msg1, "", Nothing, "")

            Catch ex As Exception
                ' Re-raising after the rollback sends control to the outer Catch, so the reload
                ' below is skipped when the delete fails.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            ' Refilling with mycnStr drops the deleted record from the list; MoveLast then puts
            ' the current position on the final row before subShowData redraws the form.
            mydt1.Clear()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True, False)

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ' Both tables are created at the top of the handler and disposed here on every exit
            ' path.
            myTransDt1.Dispose()
            mydt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both buttons share this handler; sender tells them apart only at the end.
    ''' </summary>
    Private Sub Cquest_Click(sender As System.Object, e As System.EventArgs) Handles Cquest.Click, Ccopy.Click

        Dim mycolNames() As String = Nothing
        Dim mycolSorype() As Double = Nothing
        Dim mycolA() As String = Nothing
        Dim mycolW() As String = Nothing
        Dim myTitle As String = ""

        Dim cSQLStr As String = ""

        Try
            myTitle = MBastIn.LanguageText("1298", "")
            ' The arrays are handed to fun_FormSQL and then to gHelp; after a True result mycolW
            ' feeds the new query, and mycolA(1) and mycolA(2) pick the row to select.
            cSQLStr = fun_FormSQL(Me, mycolNames, mycolSorype, mycolA, mycolW, False, "", False)
            Dim myFrm As New frmQuotationQuest

            If myFrm.gHelp(myTitle, cSQLStr, mycolNames, mycolSorype, mycolA, mycolW, Me.ComboA02.SelectedValue, Me.ComboC63.SelectedValue) = True Then

                Try
                    ' The call in Finally passes False, so it runs even when loading fails.
                    sub_FormLoadMose(True)
                    mydt1.Clear()
                    ' The new query text is kept in mycnStr, which the delete handler later reuses
                    ' to reload mydt1.
                    mycnStr = fun_FormSQL_QuestToForm(Me.Name, mycolW, False, "", "")
                    AdoConn1.objCmd.CommandText = mycnStr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(mydt1)
                    myRS.DataSource = mydt1
                    myRS.ResetBindings(False)

                    Dim rowPos As Integer
                    ' Rows.Find searches mydt1's primary key with two values, so the table needs a
                    ' two-column key. If no row matches, Find returns Nothing and IndexOf gives
                    ' -1.
                    rowPos = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {mycolA(1), mycolA(2)}))
                    myRS.Position = rowPos

                    ' Ccopy passes True as subShowData's second argument, Cquest passes False; the
                    ' cast expects sender to be a ToolStripButton.
                    If CType(sender, ToolStripButton).Name = "Ccopy" Then
                        subShowData(True, True)
                    Else
                        subShowData(True, False)
                    End If

                Catch ex As Exception
                Finally
                    sub_FormLoadMose(False)
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub



    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 Then Exit Sub
        If DataGridView1.RowCount <= 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                ' Only a click on column 0's header cell (row index below 0) shows the hint; other
                ' clicks do nothing.
                If e.RowIndex < 0 Then
                    Call MsgBox_fw("服務名稱任意列點擊2下，即可新增服務。", MsgBoxStyle.OkOnly, "")
                End If
        End Select
    End Sub


    Private Sub DataGridView1_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim xMsg As String
        Dim mySaleCode() As String = Nothing
        Dim myItem() As String = Nothing
        Dim IsChange As Boolean
        Dim myc01 As String = ""

        If myDataFlag = 0 Then Exit Sub

        ' Header cells are ignored, since the code below indexes mydt2 by e.RowIndex.
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case ColC01, ColC01Name
                ' On a True result, SaleCodeAdd2 works on mydt2 and DataGridView1 and SaleItemAdd2
                ' on mydt3 and DataGridView2, both fed the same mySaleCode and myItem.
                Dim vg As New frmDailySaleSaleCode1
                vg.Owner = Me

                If vg.gHelp(mySaleCode, "1", "", False) = True Then

                    myc01 = ""
                    ' myc01 holds the value GetEmpIDName returns for TxtC04's code and is passed
                    ' to both add calls.
                    myc01 = GetEmpIDName(Me.TxtC04.Text.Trim)
                    SaleCodeAdd2(mySaleCode, myItem, mydt2, Me.ComboC05, DataGridView1, "", 1, myc01, Me.TxtC04.Text)

                    IsChange = False
                    SaleItemAdd2(mySaleCode, myItem, mydt3, Me.ComboC05, DataGridView2, Me.ItemColImage, Me.dx_house, 1, Me, False, IsChange, "", 1, myc01, Me.ComboC63.SelectedValue)

                    fun_saleItem_服務用料備註(mydt2, mydt3)

                    Dim mydt_T As New DataTable
                    Dim cSQLString = ""
                    ' mydt_T keeps mydt3's columns but no rows. fun_折扣活動 receives it beside mydt3;
                    ' on success its rows go to SaleItemAddfree and SaleCodeAdd2free, and on
                    ' failure cSQLString holds the message shown.
                    mydt_T = mydt3.Copy
                    mydt_T.Clear()
                    If fun_折扣活動(AdoConn1, mydt3, mydt_T, Me.TxtC53.Text, Me.ComboC63.SelectedValue, Me.TxtC04.Text, cSQLString, False) = False Then
                        MsgBox_fw(cSQLString, MsgBoxStyle.OkOnly, "")
                    Else
                        SaleItemAddfree(mydt_T, mydt3, Me.ComboC05, DataGridView2, Me.ItemColImage, Me.dx_house, Me.Name, "", 1, "", Me.ComboC63.SelectedValue)
                        SaleCodeAdd2free(mydt_T, mydt2, Me.ComboC05, DataGridView1, "", 1, "")
                    End If

                    ' These follow-up calls take both tables and both grids, so they run only
                    ' after every row has been added, including any from the discount step.
                    offtable(True, False, Me.TxtC04, mydt2, mydt3, Me.DataGridView2, Me.ItemColImage, Me.DataGridView1, True, Me.ComboC05, Me.ComboC63.SelectedValue, 1)
                    SamMoney(True, True, True)
                    Call service_use_ch_color(Me.DataGridView1, Me.DataGridView2, True)
                    Call getGVHeadSum(Me.DataGridView1, Me.mydt2, False, Me.ColC01, Me.ColC01Name, Me.ColC22, True, Nothing, False)
                    Me.Timer1.Enabled = True
                End If

            Case ColC04Name
                ' A blank ColC01 in the clicked row ends the handler, so a person is assigned only
                ' to a row that holds a service.
                If Trim(mydt2.Rows(e.RowIndex).Item(ColC01)) = "" Then Exit Sub

                xMsg = ShowHelp.GetHelp("1", "1.2", "", "", "", "", True, Me.ComboC63, "", Me.TxtC04.Text.Trim)
                If xMsg.Trim <> "" Then
                    ' The help result is split on "|_|": index 0 is the code, index 1 the name.
                    mySaleCode = Split(xMsg, "|_|")

                    ' With a single row, or when datatable_group sets vv above 1, only the clicked
                    ' row changes; otherwise the user may apply the choice to all rows.
                    If mydt2.Rows.Count = 1 Then
                        mydt2.Rows(e.RowIndex).Item(ColC04) = mySaleCode(0)
                        mydt2.Rows(e.RowIndex).Item(ColC04Name) = mySaleCode(1)
                    Else
                        Dim vv = 0
                        datatable_group(mydt2, vv, "C04")
                        If vv > 1 Then
                            mydt2.Rows(e.RowIndex).Item(ColC04) = mySaleCode(0)
                            mydt2.Rows(e.RowIndex).Item(ColC04Name) = mySaleCode(1)
                        Else
                            If MsgBox_fw(fw("全部一起變更為同人員？"), MsgBoxStyle.OkCancel, "") = vbOK Then
                                Dim aa As Integer
                                For aa = 0 To mydt2.Rows.Count - 1
                                    ' Rows whose ItemColC01 is blank are left unchanged.
                                    If Trim(mydt2.Rows(aa).Item(ItemColC01)) <> "" Then
                                        mydt2.Rows(aa).Item(ColC04) = mySaleCode(0)
                                        mydt2.Rows(aa).Item(ColC04Name) = mySaleCode(1)
                                    End If
                                Next
                            Else
                                mydt2.Rows(e.RowIndex).Item(ColC04) = mySaleCode(0)
                                mydt2.Rows(e.RowIndex).Item(ColC04Name) = mySaleCode(1)
                            End If
                        End If
                    End If

                End If
        End Select
    End Sub


    Private Sub DataGridView1_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If myDataFlag = 0 Then Exit Sub
        Select Case e.ColumnIndex

            ' The listed columns keep the row colour but highlight with SelectColor.
            Case ColC01, ColC01Name, ColC04Name
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = SelectColor
            Case ColC02, ColC03, ColC07, ColC22
                ' ColC02, ColC03, ColC07 and ColC22 get UnLockColor and enter edit mode
                ' immediately; any other column shows no selection highlight.
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = UnLockColor
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = UnLockColor
                DataGridView1.BeginEdit(True)
            Case Else
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        End Select
    End Sub

    Private Sub DataGridView1_CellLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
        If myDataFlag = 0 Then Exit Sub
        ' Both colours go back to the row default whatever the column, undoing CellEnter's
        ' colouring.
        DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor
        Select Case e.ColumnIndex
            Case ColC02, ColC03, ColC07, ColC22
                DataGridView1.BeginEdit(False)
        End Select
    End Sub

    Private Sub DataGridView1_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Runs regardless of myDataFlag and clears any error text on the row once a cell passes
        ' validation.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

End Class
