' Handles the edit, cancel and save buttons of a form that maintains rows of table TBA160, keyed
' by A01 and shown through the binding source myRS over the cached DataTable mydt1. Edit reloads
' the current row from the database into mydt1 and sets myDataFlag to 2. Cancel sets the flag back
' to 0. Save uses the flag to choose between an insert (1) and an update (2), runs it with
' DtillUpdate in one transaction on AdoConn1, then reloads mydt1 with mycnStr and moves to the
' saved key. subShowData, Locks/UnLocks and SetButtons2 keep the controls in step with the current
' mode.
Partial Public Class frmCostFeedback6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the selected row from TBA160 before editing starts, so the form edits current
    ''' database values rather than the cached copy.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Does nothing when the binding source has no rows.
        If myRS.Count > 0 Then
            Dim CmdStr As String
            Dim myR As Short = -1
            Dim mydt As New DataTable
            Try
                ' Rows.Find needs mydt1 to have a primary key. If the key is not found, Find
                ' returns Nothing and IndexOf gives -1, so the row assignment below throws and
                ' control lands in the Catch.
                myR = CShort(mydt1.Rows.IndexOf(mydt1.Rows.Find(TxtA01.Text)))
                CmdStr = " select * from TBA160 where A01=" & SqlInsert(TxtA01.Text, False)
                AdoConn1.objCmd.CommandText = CmdStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(mydt)
                If mydt.Rows.Count > 0 Then
                    Dim i As Short
                    ' Columns are copied by position, so mydt1 must list its columns in the same
                    ' order as select * on TBA160.
                    For i = 0 To CShort(mydt.Columns.Count - 1)
                        mydt1.Rows(myR)(i) = mydt.Rows(0)(i)
                    Next
                    ' ResetBindings(False) pushes the refreshed values to the bound controls
                    ' without treating the schema as changed.
                    myRS.DataSource = mydt1
                    myRS.ResetBindings(False)
                Else
                    ' Raising here sends control to the Catch, which resets the flag to 0 so edit
                    ' mode is not entered.
                    Err.Description = "錯誤!!資料異常!!"
                    Err.Raise(1)
                End If

                Call subShowData(True)
                ' A flag of 2 makes cmdUpdate build an UPDATE statement for this key.
                myDataFlag = 2
                UnLocks()
                SetButtons2(False, True, False, False)
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
                myDataFlag = 0
            Finally
                mydt.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Leaves insert or edit mode without writing anything: the flag returns to 0, the current row
    ''' is redisplayed through subShowData and the controls are locked again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            myDataFlag = 0
            SetButtons2(True, True, False, False)
            Call subShowData(True)
            Call Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            ' Ends any open cell edit in the five grids, so values still being typed reach the
            ' grids' data before the save runs.
            DataGridView1.EndEdit()
            DataGridView2.EndEdit()
            DataGridView3.EndEdit()
            DataGridView4.EndEdit()
            DataGridView5.EndEdit()

            Dim myCheck As String
            ' Each later check runs only while myCheck is still empty, so only the first problem
            ' is reported. For example, a bad C02 date together with an empty C01 shows only the
            ' date message.
            myCheck = ChackDay(TxtC02.Text, "日期", False)
            If myCheck = "" Then myCheck = ChackDay(TxtC03.Text, "日期", False)
            If myCheck = "" Then myCheck = ChackData(TxtC01.Text, "折扣名稱", 255, True)
            If myCheck <> "" Then
                Err.Description = myCheck
                Err.Raise(1)
            End If
            '開始時間必須登錄
            If TxtC02.Text.Trim = "" And TxtC03.Text.Trim <> "" Then
                ' If only one of the two dates is filled in, the other takes its value, so both
                ' ends always hold a value together or are both blank.
                TxtC02.Text = TxtC03.Text
            End If
            '結束時間必須登錄
            If TxtC03.Text.Trim = "" And TxtC02.Text.Trim <> "" Then
                TxtC03.Text = TxtC02.Text
            End If

            Dim mySqlCmd As String = ""

            Try
                ' The transaction starts before the key is numbered and the statements run, so the
                ' commit or rollback below covers all of them.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                If myDataFlag = 1 Then
                    Dim myF As String
                    ' NumberMYDSP is given today's date formatted yyyy/MM/dd under the invariant
                    ' culture, so the separators stay '/' whatever the machine's regional
                    ' settings.
                    Dim NUM As String = NumberMYDSP(AdoConn1, "TBA160", "A01", Date.Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture))
                    ' The new key is written back to TxtA01 so the reload at the end can find the
                    ' new row and move to it.
                    TxtA01.Text = NUM
                    ' The value order below must match this list: A01, then C01–C03 from text
                    ' boxes, then C04–C11 from check boxes, then C12–C15, which are set without
                    ' any input from the form.
                    myF = " A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15"
                    mySqlCmd = " insert into TBA160 (" & myF & ") values ("
                    mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert(TxtA01.Text, False))
                    mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert(TxtC01.Text, False))
                    mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert(TxtC02.Text, False))
                    mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert(TxtC03.Text, False))
                    ' Each check box is stored as "Y" when checked and as an empty string
                    ' otherwise.
                    If ckC04.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    End If

                    If ckC05.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    End If

                    If ckC06.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    End If
                    If ckC07.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    End If
                    If ckC08.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    End If
                    If ckC09.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    End If
                    If ckC10.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    End If
                    If CkC11.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    End If

                    ' C12 gets "0", passed to SqlInsert with True unlike every other value. C13
                    ' and C15 get empty strings and C14 gets my商品_分類.
                    mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("0", True))
                    mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert("", False))
                    mySqlCmd = mySqlCmd & String.Format("{0},", SqlInsert(my商品_分類, False))
                    ' The last value closes the list with ")" instead of a comma.
                    mySqlCmd = mySqlCmd & String.Format("{0})", SqlInsert("", False))

                End If
                '修改資料
                If myDataFlag = 2 Then
                    ' Sets the same columns as the insert except A01, which instead picks the row
                    ' in the Where clause.
                    mySqlCmd = " Update TBA160 set "
                    mySqlCmd = mySqlCmd & String.Format("C01={0},", SqlInsert(TxtC01.Text, False))
                    mySqlCmd = mySqlCmd & String.Format("C02={0},", SqlInsert(TxtC02.Text, False))
                    mySqlCmd = mySqlCmd & String.Format("C03={0},", SqlInsert(TxtC03.Text, False))
                    If ckC04.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("C04={0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("C04={0},", SqlInsert("", False))
                    End If
                    If ckC05.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("C05={0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("C05={0},", SqlInsert("", False))
                    End If
                    If ckC06.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("C06={0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("C06={0},", SqlInsert("", False))
                    End If
                    If ckC07.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("C07={0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("C07={0},", SqlInsert("", False))
                    End If
                    If ckC08.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("C08={0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("C08={0},", SqlInsert("", False))
                    End If
                    If ckC09.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("C09={0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("C09={0},", SqlInsert("", False))
                    End If
                    If ckC10.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("C10={0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("C10={0},", SqlInsert("", False))
                    End If
                    If CkC11.Checked = True Then
                        mySqlCmd = mySqlCmd & String.Format("C11={0},", SqlInsert("Y", False))
                    Else
                        mySqlCmd = mySqlCmd & String.Format("C11={0},", SqlInsert("", False))
                    End If

                    mySqlCmd = mySqlCmd & String.Format("C12={0},", SqlInsert("0", True))
                    mySqlCmd = mySqlCmd & String.Format("C13={0},", SqlInsert("", False))
                    mySqlCmd = mySqlCmd & String.Format("C14={0},", SqlInsert(my商品_分類, False))
                    ' The last assignment has no trailing comma because the Where clause follows.
                    mySqlCmd = mySqlCmd & String.Format("C15={0}", SqlInsert("", False))

                    mySqlCmd = mySqlCmd & " Where A01=" & SqlInsert(TxtA01.Text, False)
                End If

                ' If myDataFlag is neither 1 nor 2, mySqlCmd stays empty and ExecuteNonQuery
                ' throws, which leads to the rollback.
                AdoConn1.objCmd.CommandText = mySqlCmd
                AdoConn1.objCmd.ExecuteNonQuery()

                ' DtillUpdate runs inside the same Try, so an exception from it also rolls back
                ' the main insert or update.
                DtillUpdate(AdoConn1)

                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' Rolls back, then re-raises so the outer Catch shows the message and skips the
                ' reload. The form keeps its mode and typed values for another attempt.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            ' After the commit, the whole list is reloaded with mycnStr, so mydt1 matches the
            ' database, including a newly inserted row.
            mydt1.Clear()
            Dim myDataFlag0 As Short = myDataFlag
            myDataFlag = 0
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' Moves the binding source to the saved key: on an insert this is the number generated
            ' above, and on an update it is the row that was edited.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(TxtA01.Text))

            ' Shows the saved row, then locks the controls again and resets the buttons, the same
            ' end state as cancel.
            Call subShowData(True)
            Call Locks()
            SetButtons2(True, True, False, False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

End Class
