' Matches the receipt grid table mydt2 against open purchase order lines (TBB022 headers, TBB023
' lines) from the same supplier and splits each grid quantity across those lines, and it handles
' the form's smaller actions: showing the cost-spreading checkbox, clearing purchase links in the
' grid, printing, editing the C09 note and choosing deposit orders. The deposit choices picked
' through frmDepData are kept in mydtTBB014Dep and are written by pri_訂金處理 through a DB object the
' caller supplies. pri_刪除訂金處理 undoes the same links. Shared state is mydt2, mydtTBB014Dep and
' AdoConn1.
Imports System.Text

Partial Public Class frmBOMItemReceived
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the auto-fill only while no grid row has C08 set. When the user confirms, it rebuilds
    ''' mydt2 so that each row is tied to one purchase order line, or is left unlinked when no open
    ''' balance remains.
    ''' </summary>
    Public Sub up_mydt2_purQty()

        Dim DT As New DataTable
        Dim DT_copy_mydt2 As New DataTable
        Dim mySql As New StringBuilder()
        Dim strErr As String = ""

        ' A row with a non-blank C08 means purchase links already exist, so the whole method does
        ' nothing.
        Dim myFilter = From x In mydt2 Where Trim(x("C08") & "") <> ""
        Dim myStr As String = ""
        If myFilter.Count = 0 Then
            Dim myGroup = From r In mydt2 _
                          Group By Key = r("C01") & "" _
                          Into Group
            If myGroup.Count > 0 Then


                ' Builds the IN list from each distinct C01 item key, passed through SqlInsert and
                ' joined by commas. The trailing comma is then cut off.
                For Each item In myGroup
                    myStr = myStr & SqlInsert(item.Key.ToString.Trim, False) & ","
                Next
                If myStr <> "" Then
                    myStr = myStr.Substring(0, myStr.Length - 1)
                End If

                mySql.Clear()
                mySql.AppendLine("select a.A01,a.A02,b.A03,b.C01,b.C03 as 採購數,b.C03-b.C06 as 可進貨餘額,b.C04 as 採購單價")
                mySql.AppendLine("from TBB022 a inner join TBB023 b on a.A01=b.A01")
                ' Only lines with a positive remaining balance (C03 minus C06) under headers whose
                ' C06 is not 'Y' are offered. The ordering by item, then header C01, fixes which
                ' order is drawn down first.
                mySql.AppendLine("where(b.C03-b.C06>0) and a.C06<>'Y' ")
                mySql.AppendLine(String.Format("and a.C02={0}", SqlInsert(TxtC02.Text.Trim, False)))
                mySql.AppendLine(String.Format("and b.C01 in ({0})", myStr))
                mySql.AppendLine(String.Format("and a.C01<={0}", SqlInsert(TxtC01.Text, False)))

                mySql.AppendLine("order by b.C01,a.C01")

                DT = AdoConn1.GetDataTable(AdoConn1, mySql.ToString, strErr)
                ' A query error is raised out of this method, which has no handler of its own.
                If strErr <> "" Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If

                If DT.Rows.Count > 0 Then
                    If MsgBox("尚有【廠商:" & LKC02.Text _
                              & "】的採購單未進貨" & vbCrLf2 _
                              & "是否自動代入該廠商的採購單。", MsgBoxStyle.OkCancel, "自動帶入") = MsgBoxResult.Ok Then

                        Dim z_ID As String = ""
                        Dim pos As Integer = 0
                        ' Copy followed by Clear leaves an empty table with mydt2's columns to
                        ' receive the rebuilt rows.
                        DT_copy_mydt2 = mydt2.Copy()
                        DT_copy_mydt2.Clear()

                        ' State is kept per item and reset whenever C01 changes. pos counts the
                        ' order lines already used up, mysqty is the item's total remaining
                        ' balance, and use_xqty is False while the current order line still has a
                        ' leftover carried to the next grid row.
                        Dim pre_sqty As Integer = 0 '已使用的未領數量
                        Dim pre_xqty As Integer = 0 '可供使用的採購數
                        Dim use_xqty As Boolean = True
                        Dim mysqty As Integer = 0
                        ' Sorting by C01 keeps rows of one item together, so the reset above fires
                        ' once per item.
                        For Each r In (From x In mydt2 Order By x("C01")).CopyToDataTable.Rows
                            If z_ID <> Trim(r("C01") & "") Then
                                pre_xqty = 0
                                pos = 0
                                mysqty = 0
                                use_xqty = True
                                pre_sqty = 0
                            End If

                            pre_sqty += r("C04") '未領數量

                            z_ID = Trim(r("C01") & "")
                            If (From x In DT Where x("C01") = z_ID).Skip(pos).Count > 0 Then

                                Dim myDT = (From x In DT Where x("C01") = z_ID).Skip(pos).CopyToDataTable()
                                ' The remaining total is summed only on the item's first pass,
                                ' then reduced as quantities are assigned.
                                If mysqty = 0 Then
                                    mysqty = Aggregate x In myDT Into Sum(Convert.ToInt32(x("可進貨餘額")))
                                End If
                                For i = 0 To myDT.Rows.Count - 1
                                    If use_xqty = True Then
                                        pre_xqty += Convert.ToInt32(myDT(i)("可進貨餘額"))
                                    End If
                                    ' The grid quantity covers the whole order line, so the line
                                    ' is consumed fully and the next line's balance is added on
                                    ' the next pass.
                                    If pre_sqty >= pre_xqty Then
                                        set_DtData(True, DT_copy_mydt2, r, myDT(i)("採購數"), CDBL_X(myDT(i)("採購單價")), pre_xqty, myDT(i)("A01"), myDT(i)("A03"))
                                        pre_sqty -= pre_xqty
                                        mysqty -= pre_xqty

                                        pre_xqty = 0
                                        use_xqty = True
                                        pos += 1
                                    Else
                                        set_DtData(True, DT_copy_mydt2, r, myDT(i)("採購數"), CDBL_X(myDT(i)("採購單價")), pre_sqty, myDT(i)("A01"), myDT(i)("A03"))

                                        pre_xqty -= pre_sqty
                                        mysqty -= pre_sqty
                                        pre_sqty -= pre_sqty
                                        use_xqty = False
                                    End If
                                    ' Once every order balance for the item is spent, the quantity
                                    ' still left becomes an unlinked row priced from the grid's
                                    ' own C05.
                                    If (mysqty = 0) And (pre_sqty > 0) Then
                                        set_DtData(False, DT_copy_mydt2, r, myDT(i)("採購數"), CDBL_X(r("C05")), pre_sqty, "", "")
                                        pre_sqty = 0
                                    End If
                                    If pre_sqty = 0 Then
                                        Exit For
                                    End If
                                Next
                            Else
                                ' With no order lines left for this item, the accumulated quantity
                                ' stays unlinked at the grid's C03 and C05.
                                set_DtData(False, DT_copy_mydt2, r, r("C03"), CDBL_X(r("C05")), pre_sqty, "", "")
                            End If
                        Next
                        ' The old table is emptied before mydt2 points to the copy, so anything
                        ' still holding the old reference sees no rows.
                        mydt2.Clear()
                        mydt2 = DT_copy_mydt2.Copy
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub LinkLabelC30_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelC30.LinkClicked
        MsgBox(fw("若您想將進貨的其他支出，" & vbCrLf2 & _
                  "如折扣或是運費等其他費用" & vbCrLf2 & _
                  "分攤到每個商品的平均成本，" & vbCrLf2 & _
                  "降低毛利，可將此處打勾"))

    End Sub

    ''' <summary>
    ''' Shows the cost-spreading option only when TxtC12 or txtC14 holds a nonzero amount.
    ''' </summary>
    Private Sub vis_c30()
        If CDBL_X(TxtC12.Text) = 0 And CDBL_X(txtC14.Text) = 0 Then
            CheckBoxC30.Visible = False
            LinkLabelC30.Visible = False
        Else
            CheckBoxC30.Visible = True
            LinkLabelC30.Visible = True
        End If
    End Sub

    Private Sub txtC14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC14.TextChanged
        vis_c30()
    End Sub

    ''' <summary>
    ''' Clears the purchase link fields C08 and C09 and zeroes C10 on every row, then rebinds the
    ''' grid. Errors are ignored.
    ''' </summary>
    Private Sub cmdPurClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPurClear.Click
        If mydt2.Rows.Count = 0 Then Exit Sub
        Try
            Dim myLoadUI As Boolean = False

            For i As Int32 = 0 To mydt2.Rows.Count - 1
                mydt2.Rows(i)("C08") = ""
                mydt2.Rows(i)("C09") = ""
                mydt2.Rows(i)("C10") = 0
                myLoadUI = True
            Next
            If myLoadUI = True Then
                DataGridView1.DataSource = mydt2
                DataGridView1.Refresh()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Needs a document number. The busy state set here is always cleared in Finally. pub_套印跑法
    ''' picks the NPOI routine, and otherwise R_套印格式 picks between defprn3 and defprn2.
    ''' </summary>
    Private Sub cmdPrndef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrn.Click

        If TxtA01.Text.Trim() = "" Then Exit Sub

        Dim myLoadMod As Boolean = False
        Dim strErr As String = ""
        Call sub_FormLoadMose(True)
        Try
            Dim myPrnname As String = ""
            Dim myTagname As String = ""
            Dim R_套印格式 As Boolean = False
            If pub_套印跑法("TBB014", R_套印格式) = True Then
                If fun_Exceldefprn2_Npoi("TBB014", TxtA01.Text, True, myPrnname, myTagname, myLoadMod, strErr) = False Then

                    Err.Description = strErr
                    Err.Raise(1)
                End If
            Else
                If R_套印格式 = False Then
                    If fun_Exceldefprn2("TBB014", TxtA01.Text, True, myPrnname, myTagname, myLoadMod, strErr) = False Then

                        Err.Description = strErr
                        Err.Raise(1)
                    End If
                Else
                    If fun_Exceldefprn3("TBB014", TxtA01.Text, True, myPrnname, myTagname, myLoadMod, strErr) = False Then

                        Err.Description = strErr
                        Err.Raise(1)
                    End If
                End If
            End If

        Catch ex As Exception
            ' Failures from any print routine come here through Err.Raise and are reported by
            ' ShowMsg.
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try

        ' When the print routine sets myLoadMod, the TBB014 template help window is opened after
        ' the busy state ends.
        If myLoadMod = True Then
            With New afrmTExcel
                .gHelp("TBB014")
                .Close()
                .Dispose()
            End With
        End If


    End Sub

    Private Sub LKC09_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC09.LinkClicked
        With Me
            ' The note cannot be edited while myDataFlag is 1 or 2, or while no document number is
            ' entered.
            If myDataFlag = 1 Or myDataFlag = 2 Then Exit Sub
            If TxtA01.Text.Trim = "" Then Exit Sub
            Dim CC = TxtC09.Text
            With New frmMessage
                .Owner = Me
                ' Only a True result from gHelp copies CC into TxtC09 and refreshes the
                ' last-editor label.
                If .gHelp(TxtA01.Text, CC, "2") Then
                    TxtC09.Text = CC
                    LabEditEND.Text = fun_User最後修改者資訊(AdoConn1, "7", TxtA01.Text.Trim, "")
                End If

                .Close()
                .Dispose()
            End With
        End With
    End Sub

    ''' <summary>
    ''' Lets the user edit mydtTBB014Dep in frmDepData, then recomputes totals through SamMoney2S.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC24.LinkClicked
        Dim mySql As New StringBuilder()

        Try
            With New frmDepData
                .gHelp(mydtTBB014Dep)
                .Close()
                .Dispose()
            End With
            Call SamMoney2S()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try

    End Sub

#Region "頁面自定義副程式"


    ''' <summary>
    ''' Replaces this receipt's deposit links with the rows in mydtTBB014Dep, using DB.objCmd from
    ''' the caller. It returns False with the message on any error. Statements already run are not
    ''' undone here.
    ''' </summary>
    Private Function pri_訂金處理(ByRef DB As EZTSlogic.ClassDB, ByVal by進貨單號 As String,
                                        ByRef referrMssage As String) As Boolean
        referrMssage = ""
        Try
            Dim mysql As New Text.StringBuilder
            Dim mydt As New DataTable
            mysql.Clear()
            mysql.AppendLine("select * from TBB014Dep")
            mysql.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            mydt = DB.GetDataTable(DB, mysql.ToString, referrMssage)
            If referrMssage <> "" Then
                Err.Description = referrMssage
                Err.Raise(1)
            End If

            ' Old links are released first by setting C24 to 0, so orders kept on this receipt can
            ' pass the C24=0 check below.
            For Each R As DataRow In mydt.Rows

                mysql.Clear()
                mysql.AppendLine("Update TBB022")
                mysql.AppendLine(String.Format("set C24=0"))
                mysql.AppendLine(String.Format("where A01={0}", SqlInsert(R("C01").ToString, False)))
                DB.objCmd.CommandText = mysql.ToString
                DB.objCmd.ExecuteNonQuery()

            Next

            mysql.Clear()
            mysql.AppendLine("Delete from TBB014Dep")
            mysql.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            DB.objCmd.CommandText = mysql.ToString
            DB.objCmd.ExecuteNonQuery()

            Dim cnt As Integer = 1
            For Each R As DataRow In mydtTBB014Dep.Rows
                mysql.Clear()
                mysql.AppendLine("Update TBB022")
                mysql.AppendLine(String.Format("set C24=1"))
                mysql.AppendLine(String.Format("where A01={0}", SqlInsert(R("C01").ToString, False)))
                mysql.AppendLine(String.Format("and C24=0"))

                DB.objCmd.CommandText = mysql.ToString
                ' The update matches only while C24 is 0. No affected row means the order's flag
                ' is already set, so the run stops with that order named.
                If DB.objCmd.ExecuteNonQuery = 0 Then
                    Err.Description = String.Format("採購單:{0},訂金已被使用." & vbCrLf2 & _
                                                    "請重新選擇.", R("C01").ToString)
                    Err.Raise(1)
                End If
                mysql.Clear()
                ' Each link row gets A02 'A' and A03 numbered from 1 in mydtTBB014Dep order. C03
                ' and C04 are 0 and C05 is empty.
                mysql.AppendLine("insert into TBB014Dep(A01,A02,A03,C01,C02,C03,C04,C05) values(")
                mysql.AppendLine(String.Format("{0},", SqlInsert(by進貨單號, False)))
                mysql.AppendLine(String.Format("{0},", SqlInsert("A", False)))
                mysql.AppendLine(String.Format("{0},", SqlInsert(cnt, True)))
                mysql.AppendLine(String.Format("{0},", SqlInsert(R("C01").ToString, False)))
                mysql.AppendLine(String.Format("{0},", SqlInsert(R("C02").ToString, False)))
                mysql.AppendLine("0,")
                mysql.AppendLine("0,")
                mysql.AppendLine("'')")
                DB.objCmd.CommandText = mysql.ToString
                DB.objCmd.ExecuteNonQuery()

                cnt += 1
            Next

        Catch ex As Exception
            referrMssage = Err.Description
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Does only the release half of pri_訂金處理: it resets C24 on each linked order and deletes this
    ''' receipt's TBB014Dep rows.
    ''' </summary>
    Private Function pri_刪除訂金處理(ByRef DB As EZTSlogic.ClassDB, ByVal by進貨單號 As String,
                                        ByRef referrMssage As String) As Boolean
        referrMssage = ""
        Try
            Dim mysql As New Text.StringBuilder
            Dim mydt As New DataTable
            mysql.Clear()
            mysql.AppendLine("select * from TBB014Dep")
            mysql.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            mydt = DB.GetDataTable(DB, mysql.ToString, referrMssage)
            If referrMssage <> "" Then
                Err.Description = referrMssage
                Err.Raise(1)
            End If

            For Each R As DataRow In mydt.Rows
                mysql.Clear()
                mysql.AppendLine("Update TBB022")
                mysql.AppendLine(String.Format("set C24=0"))
                mysql.AppendLine(String.Format("where A01={0}", SqlInsert(R("C01").ToString, False)))
                DB.objCmd.CommandText = mysql.ToString
                DB.objCmd.ExecuteNonQuery()
            Next
            mysql.Clear()
            mysql.AppendLine("Delete from TBB014Dep")
            mysql.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            DB.objCmd.CommandText = mysql.ToString
            DB.objCmd.ExecuteNonQuery()

        Catch ex As Exception
            referrMssage = Err.Description
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Bolds the column 6 cell on each row whose value differs from column 5, both read through
    ''' DEC_X. Errors are ignored.
    ''' </summary>
    Private Sub sub_gridfontMax()
        Try
            Dim myfontname As String = "Arial"
            '淺咖啡色-數量欄 
            For i As Int32 = 0 To DataGridView1.RowCount - 1
                If DEC_X(DataGridView1.Rows(i).Cells(6).Value & "") <> DEC_X(DataGridView1.Rows(i).Cells(5).Value & "") Then
                    DataGridView1.Rows(i).Cells(6).Style.Font = New Font(myfontname, 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Runs the font pass inside the background worker.
    ''' </summary>
    Private Sub BackgroundWorkerBKCk_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKCk.DoWork
        '背景-工作處理序
        Call sub_gridfontMax()
    End Sub

End Class
