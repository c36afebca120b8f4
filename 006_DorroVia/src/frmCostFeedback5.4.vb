' Adds, edits, cancels and saves TBA160 records, using myDataFlag as a mode shared by all four
' handlers: 0 when idle, 1 when adding, 2 when editing. Add and Edit set the mode and unlock the
' inputs, and Cancel resets the mode to 0. Update checks the inputs, then writes an insert or an
' update together with the detail rows in one transaction. After that it reloads mydt1, which myRS
' is bound to, and moves to the saved A01. Every lookup uses mydt1.Rows.Find on A01, so mydt1 must
' have A01 as its primary key. Errors are shown through ShowMsg and never leave a handler.
Partial Public Class frmCostFeedback5
    Inherits System.Windows.Forms.Form

    Public Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' The number shown here is only provisional, because cmdUpdate replaces A01 with a
            ' fresh number from NumberMYDSP when the insert is made.
            TxtA01.Text = Fun_frmAuto.fw("自動編號")
            TxtC01.Text = "" : TxtC02.Text = "" : TxtC03.Text = ""
            ckC04.Checked = False : ckC05.Checked = False : ckC06.Checked = False
            ckC07.Checked = False : ckC08.Checked = False : ckC09.Checked = False : ckC10.Checked = False : CkC11.Checked = False
            ' The mode is set to adding before the five grids are refreshed and the controls are
            ' unlocked, so cmdUpdate will build an INSERT.
            myDataFlag = 1
            Call ShowGrid1()
            Call ShowGrid2()
            Call ShowGrid3()
            Call ShowGrid4()
            Call ShowGrid5()

            Call UnLocks()
            '< 進入新增狀態時 A01透過編號取得 >
            leC01Auto = True
            Call SetButtons2(False, True, False, False)
        Catch ex As Exception
            ' If anything in the setup fails, the form falls back to mode 0 so a later save cannot
            ' run as an insert.
            myDataFlag = 0
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click

        ' With no current record in myRS there is nothing to edit, so the handler returns without
        ' changing the mode.
        If myRS.Count <= 0 Then
            Exit Sub
        End If

        Dim msql As String
        Dim myRow As Short = -1
        Dim mydt As New DataTable

        Try

            ' Finds the position of the current A01 in mydt1. Rows.Find returns Nothing when the
            ' key is missing, IndexOf then gives -1, and the later row access throws, which ends
            ' up in the catch with mode 0.
            myRow = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text}))

            ' Re-reads the record from the database so the edit starts from the stored values and
            ' not from a possibly outdated cached row.
            msql = " select * from TBA160 where A01=" & SqlInsert(TxtA01.Text, False)
            AdoConn1.objCmd.CommandText = msql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            ' A record that has disappeared from the database is turned into an error, and the
            ' form stays out of edit mode.
            If mydt.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                Err.Raise(1)
            Else
                ' Copies the columns by position, not by name. This assumes that mydt1 has the
                ' same column order as "select * from TBA160" and at least as many columns.
                For sI As Short = 0 To mydt.Columns.Count - 1
                    mydt1.Rows(myRow).Item(sI) = mydt.Rows(0).Item(sI)
                Next
                myRS.DataSource = mydt1
                ' Passing False refreshes the bound values without a schema change, so controls
                ' bound to myRS show the refreshed row.
                myRS.ResetBindings(False)
            End If

            Call subShowData(True)
            ' The mode is set only after the refresh succeeds. Any failure above leaves it at 0
            ' through the catch.
            myDataFlag = 2
            Call UnLocks()
            Call SetButtons2(False, True, False, False)

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
            myDataFlag = 0
        Finally
            mydt.Dispose()
        End Try
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Sets the mode back to 0 before the redisplay, so a later save builds no statement
            ' from the abandoned input.
            myDataFlag = 0
            Call SetButtons2(True, True, False, False)
            Call subShowData(True)
            Call Locks()

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub


    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            ' Commits any cell still being edited in each grid, so its value reaches the grid's
            ' data before DtillUpdate reads the details.
            DataGridView1.EndEdit()
            DataGridView2.EndEdit()
            DataGridView3.EndEdit()
            DataGridView4.EndEdit()
            DataGridView5.EndEdit()
            '< 檢查資料內容 >
            Dim myChack As String
            ' Each check returns an empty string when the value is valid, or an error message
            ' otherwise. The messages are concatenated so that every problem is reported in one
            ' error.
            myChack = ChackFun.ChackData(TxtC01.Text, "折扣名稱", 255, True)
            ' If the name check fails, its label and text box are made visible.
            If myChack.Trim <> "" Then
                LabC01.Visible = True
                TxtC01.Visible = True
            End If
            myChack = myChack & ChackFun.ChackDay(TxtC02.Text, "日期", False)
            myChack = myChack & ChackFun.ChackDay(TxtC03.Text, "日期", False)
            ' Raising here jumps to the outer catch before any transaction is opened, so nothing
            ' is written.
            If myChack <> "" Then
                Err.Description = myChack
                Err.Raise(1)
            End If
            ' If only one of the two date fields is filled, the other gets the same value. For
            ' example, an empty C02 with a filled C03 saves both with C03's value. Two empty
            ' fields stay empty.
            If TxtC02.Text.Trim = "" AndAlso TxtC03.Text.Trim <> "" Then TxtC02.Text = TxtC03.Text
            If TxtC03.Text.Trim = "" AndAlso TxtC02.Text.Trim <> "" Then TxtC03.Text = TxtC02.Text
            '< 更新TBA160 >
            Dim myTBA110 As String
            myTBA110 = ""
            Try
                ' The header statement and DtillUpdate run in the same transaction, so they are
                ' committed or rolled back together.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                '<新增狀態必須先新增資料至#2 >
                If myDataFlag = 1 Then '<新增狀態>
                    '<取得連續編號  >
                    Dim myA01 As String
                    Dim myfld As String
                    ' The sequential A01 is drawn inside the transaction from today's date, which
                    ' is formatted with the invariant culture so the text does not depend on the
                    ' machine's regional settings.
                    myA01 = NumberMYDSP(AdoConn1, "TBA160", "A01", Date.Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture))
                    TxtA01.Text = myA01
                    myfld = " A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15"
                    myTBA110 = " insert into TBA160 (" & myfld & ") values ("
                    myTBA110 = myTBA110 & String.Format("{0},", SqlInsert(TxtA01.Text, False))  'A01
                    myTBA110 = myTBA110 & String.Format("{0},", SqlInsert(TxtC01.Text, False))  'C01
                    myTBA110 = myTBA110 & String.Format("{0},", SqlInsert(TxtC02.Text, False))  'C02
                    myTBA110 = myTBA110 & String.Format("{0},", SqlInsert(TxtC03.Text, False))  'C03
                    ' Each checkbox is stored as "Y" when it is ticked and as an empty value
                    ' otherwise. The UPDATE branch below uses the same mapping.
                    If ckC04.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("Y", False))  'C04
                    Else
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C04
                    End If
                    If ckC05.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("Y", False))  'C05
                    Else
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C05
                    End If
                    If ckC06.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("Y", False))  'C06
                    Else
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C06
                    End If
                    If ckC07.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("Y", False))  'C07
                    Else
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C07
                    End If
                    If ckC08.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("Y", False))  'C08
                    Else
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C08
                    End If
                    If ckC09.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("Y", False))  'C09
                    Else
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C09
                    End If
                    If ckC10.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("Y", False))  'C10
                    Else
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C10
                    End If
                    If CkC11.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("Y", False))  'C11
                    Else
                        myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C11
                    End If
                    ' C12, C13 and C15 are always written as constants and C14 comes from my商品_分類,
                    ' so they do not depend on the form's inputs. The UPDATE branch writes the
                    ' same values.
                    myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("0", True))  'C12
                    myTBA110 = myTBA110 & String.Format("{0},", SqlInsert("", False))  'C13
                    myTBA110 = myTBA110 & String.Format("{0},", SqlInsert(my商品_分類, False))  'C14
                    myTBA110 = myTBA110 & String.Format("{0})", SqlInsert("", False))  'C15
                End If
                ' A SQL statement is built only for mode 1 or mode 2.
                If myDataFlag = 2 Then
                    myTBA110 = " Update TBA160 set "
                    myTBA110 = myTBA110 & String.Format("C01={0},", SqlInsert(TxtC01.Text, False))  'C01
                    myTBA110 = myTBA110 & String.Format("C02={0},", SqlInsert(TxtC02.Text, False))  'C02
                    myTBA110 = myTBA110 & String.Format("C03={0},", SqlInsert(TxtC03.Text, False))  'C03
                    If ckC04.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("C04={0},", SqlInsert("Y", False))  'C04
                    Else
                        myTBA110 = myTBA110 & String.Format("C04={0},", SqlInsert("", False))  'C04
                    End If
                    If ckC05.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("C05={0},", SqlInsert("Y", False))  'C05
                    Else
                        myTBA110 = myTBA110 & String.Format("C05={0},", SqlInsert("", False))  'C05
                    End If
                    If ckC06.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("C06={0},", SqlInsert("Y", False))  'C06
                    Else
                        myTBA110 = myTBA110 & String.Format("C06={0},", SqlInsert("", False))  'C06
                    End If
                    If ckC07.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("C07={0},", SqlInsert("Y", False))  'C07
                    Else
                        myTBA110 = myTBA110 & String.Format("C07={0},", SqlInsert("", False))  'C07
                    End If
                    If ckC08.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("C08={0},", SqlInsert("Y", False))  'C08
                    Else
                        myTBA110 = myTBA110 & String.Format("C08={0},", SqlInsert("", False))  'C08
                    End If
                    If ckC09.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("C09={0},", SqlInsert("Y", False))  'C09
                    Else
                        myTBA110 = myTBA110 & String.Format("C09={0},", SqlInsert("", False))  'C09
                    End If
                    If ckC10.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("C10={0},", SqlInsert("Y", False))  'C10
                    Else
                        myTBA110 = myTBA110 & String.Format("C10={0},", SqlInsert("", False))  'C10
                    End If
                    If CkC11.Checked = True Then
                        myTBA110 = myTBA110 & String.Format("C11={0},", SqlInsert("Y", False))  'C11
                    Else
                        myTBA110 = myTBA110 & String.Format("C11={0},", SqlInsert("", False))  'C11
                    End If
                    myTBA110 = myTBA110 & String.Format("C12={0},", SqlInsert("0", True))  'C12
                    myTBA110 = myTBA110 & String.Format("C13={0},", SqlInsert("", False))  'C13
                    myTBA110 = myTBA110 & String.Format("C14={0},", SqlInsert(my商品_分類, False))  'C14
                    myTBA110 = myTBA110 & String.Format("C15={0}", SqlInsert("", False))  'C15
                    ' The WHERE clause uses the A01 of the record being edited, so only that
                    ' record is changed.
                    myTBA110 = myTBA110 & " Where A01=" & SqlInsert(TxtA01.Text, False)
                End If
                AdoConn1.objCmd.CommandText = myTBA110
                AdoConn1.objCmd.ExecuteNonQuery()
                '<更新ADQ明細>
                Call DtillUpdate(AdoConn1)

                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' Undoes the header and detail changes, then re-raises so the outer catch shows
                ' the error. The reload below is skipped and myDataFlag keeps its value, so the
                ' user can correct the input and save again.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try

            ' Clears the cached rows before the refill, so no rows appear twice after Fill.
            mydt1.Clear()
            ' After an insert the query is rebuilt, so the new A01 can be among the reloaded rows.
            ' An edit reuses the existing query.
            If myDataFlag <> 2 Then mycnStr = SetUpdateWhereStr() 'myDataFlag=2不用重新設定條件!! 
            myDataFlag = 0
            '<重新設定 ADO 資料來源 >
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            myRS.DataSource = mydt1
            myRS.ResetBindings(False)
            ' Makes the saved record current again by finding its A01 in the reloaded rows. For an
            ' insert this is the number assigned inside the transaction.
            myRS.Position = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text}))

            ' The form redisplays the saved record, locks the inputs and resets the buttons for
            ' mode 0.
            Call subShowData(True)
            Call Locks()
            Call SetButtons2(True, True, False, False)
        Catch ex As Exception
            ' Both validation errors and re-raised database errors end here. myDataFlag is left
            ' unchanged so the user can try again.
            Call ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub


End Class
