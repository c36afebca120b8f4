' Handles the customer order intake form's events: it requests tracking numbers from a carrier API
' for ticked orders, hands ticked rows to the SMS and mail forms, toggles controls, and rebuilds
' the sorted and filtered order table. Grid rows and the form-level table mydt are walked together
' by index, so grid row i is expected to match mydt row i. Column 0 carries the tick flag read by
' the API, SMS and mail handlers. The background worker first runs the business-layer stock
' allotment on mydt and then calls datatable_sn. datatable_sn replaces mydt with a sorted,
' filtered copy only when some sort or filter condition applies.
Partial Public Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each ticked row whose A180_C01 is KERRY_API and whose SNO is blank, this calls the
    ''' carrier routine in its own transaction. A returned number is written to the grid, to mydt
    ''' and to C60 of TBB009L before the commit. Example: five eligible rows where four succeed and
    ''' one fails give C09X=4 and s_num=1, one line in the failure text, and a box reporting 4.
    ''' </summary>
    Private Sub LinkLabKerryAPI_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabKerryAPI.LinkClicked
        sub_FormLoadMose(True)

        AA03.Visible = True
        ' Disabling the link keeps a second click from starting another run while
        ' Application.DoEvents lets input through. Finally turns it back on.
        LinkLabKerryAPI.Enabled = False
        Dim tmpSQL As String = ""
        Dim msg As String = ""
        Dim msgX As String = ""
        Dim msgT As String = ""
        Dim C09X As Integer = 0      '筆數
        Dim s_num As Integer = 0        '不合法筆數
        Dim sbMsg As New Text.StringBuilder
        Dim dt1 As New System.Data.DataTable
        Dim SNAPI As String = ""
        Dim SNAPI_s2 As String = ""
        dt1.Columns.Add("A01", GetType(String))

        Try
            ' The {0} placeholder takes the current count, and the total is the grid row count.
            msgT = "API開始讀取  {0}/" & DataGridView1.Rows.Count.ToString
            AA03.Text = String.Format(msgT, "0") : Application.DoEvents()

            For i = 0 To DataGridView1.Rows.Count - 1
                ' Column 0 holds the tick flag, compared as the text "1".
                If Trim(mydt.Rows(i)(0)) = "1" Then

                    ' A blank SNO means no number has been issued yet. Rows that already have one
                    ' are skipped, so a rerun does not request again.
                    If Trim(mydt.Rows(i).Item("A180_C01") & "") = "KERRY_API" AndAlso Trim(mydt.Rows(i).Item("SNO")) = "" Then
                        SNAPI = ""

                        Try
                            ' Each order gets its own transaction on the shared command object, so
                            ' a failing order does not undo orders already committed.
                            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                            Dim myA01 As String = mydt.Rows(i).Item("A01") & ""

                            ' On failure the message loses its line breaks and is raised together
                            ' with the order number. The Catch below then reads it back through
                            ' Err.Description.
                            If Not fun_get_嘉里大榮(myA01, "", SNAPI_s2, SNAPI, msgX, msg) Then  '呼叫API
                                If msg.Trim <> "" Then msg = msg.Replace(vbCrLf, "")
                                Err.Description = "訂單單號【" & myA01 & " 】" & msg
                                Err.Raise(1)
                            End If

                            ' If the call succeeds but returns an empty SNAPI, nothing is written
                            ' and the transaction still commits. C09X counts only rows that
                            ' actually received a number.
                            If SNAPI.Trim <> "" Then

                                DataGridView1.Rows(i).Cells("SNO").Value = SNAPI
                                mydt.Rows(i).Item("SNO") = SNAPI

                                tmpSQL = String.Format(" update TBB009L set C60={0}", SqlInsert(SNAPI, False))
                                tmpSQL = tmpSQL & String.Format(" where A01={0}", SqlInsert(mydt.Rows(i).Item("A01") & "", False))

                                AdoConn1.objCmd.CommandText = tmpSQL : AdoConn1.objCmd.ExecuteNonQuery()
                                C09X += 1

                            End If

                            AdoConn1.objCmd.Transaction.Commit()
                        Catch ex As Exception
                            ' The rollback undoes only the current order. The failure text comes
                            ' from Err.Description, which carries the order number set above.
                            AdoConn1.objCmd.Transaction.Rollback()
                            sbMsg.AppendLine(Err.Description)
                            s_num += 1

                        End Try
                    End If

                End If
            Next

            ' The failure list opens in a text window. Any error while showing it is swallowed, so
            ' the success count below still appears.
            Try
                If sbMsg.Length > 0 Then
                    fun_sbTxtopen(fw("以下資料嘉里大榮取得物流單失敗!!"), sbMsg)
                End If
            Catch ex As Exception
            End Try

            ' No box appears when nothing was processed. When only failures occurred, the failure
            ' list is the only feedback.
            If C09X = 0 And s_num = 0 Then
            ElseIf C09X > 0 Then
                '成功筆數
                MsgBox("嘉里大榮物流配號，成功取得託運單號，筆數:" & C09X.ToString)
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Busy state, progress label and link are restored whether the loop finished or threw.
            sub_FormLoadMose(False)
            AA03.Text = "讀取中.........." : AA03.Visible = False
            LinkLabKerryAPI.Enabled = True
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the order entry form in add mode. New orders only show here after the user queries
    ''' again.
    ''' </summary>
    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        Dim ff As New frmCustOrder
        ff.gHelp_add()
        MsgBox_fw("如有新增訂單，可使用【查詢】找出資料")

    End Sub

    ''' <summary>
    ''' Copies mydt, keeps the rows whose CK is not 0, and passes that table to the SMS form. auto1
    ''' and other1 are handed straight to gHelp. Nothing happens unless at least one grid row is
    ''' ticked.
    ''' </summary>
    Private Sub call_sm(auto1 As Boolean, other1 As Integer)
        Dim bolok As Boolean = False '是否勾選資料
        '先找是否勾選
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells(0).Value = 1 Then
                bolok = True
                Exit For '找到跳出!!
            End If
        Next

        If bolok Then
            Dim dt1 As New DataTable
            dt1 = mydt.Copy

            For i As Integer = 0 To dt1.Rows.Count - 1
                If dt1.Rows(i)(0) <> mydt.Rows(i)(0) Then
                    dt1.Rows(i)(0) = mydt.Rows(i)(0)
                End If
            Next
            ' ToTable produces a new table holding only the filtered rows, so mydt itself is not
            ' filtered.
            dt1.DefaultView.RowFilter = "CK<>0 "
            dt1 = dt1.DefaultView.ToTable
            AA03.Visible = True : Application.DoEvents()
            Dim ff2 As New frmDSSendMsgX
            ff2.Owner = Me
            Dim mya = "" : Dim myttl As String = ""
            ff2.gHelp(mya, myttl, dt1, True, auto1, other1)
            dt1.DefaultView.RowFilter = ""
            AA03.Visible = False : Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' The handler refuses when the grid is empty or nothing is ticked. R01 can only reach 1,
    ''' because the loop stops at the first ticked row.
    ''' </summary>
    Private Sub BtnSM_Click(sender As System.Object, e As System.EventArgs) Handles BtnSM.Click
        '送簡訊 20180426
        If DataGridView1.Rows.Count = 0 Then
            MsgBox_fw(fw("請先查詢"))
            Exit Sub
        End If
        '先找是否勾選
        Dim R01 As Integer = 0
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells(0).Value = 1 Then
                R01 += 1
                Exit For '找到跳出!!
            End If
        Next
        If R01 = 0 Then
            MsgBox_fw(fw("尚未勾選任何資料"))
            Exit Sub
        End If

        call_sm(False, 1)
    End Sub

    ''' <summary>
    ''' The order grid is enabled only when both panB and panOut are hidden.
    ''' </summary>
    Private Sub panB_VisibleChanged(sender As Object, e As EventArgs) Handles panB.VisibleChanged

        If panB.Visible = True Then
            DataGridView1.Enabled = False
        Else
            If panOut.Visible Then
                DataGridView1.Enabled = False
            Else
                DataGridView1.Enabled = True

            End If

        End If
    End Sub

    Private Sub lkMail_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkMail.LinkClicked
        subSendMail(True)
    End Sub

    ''' <summary>
    ''' Builds mcode as a comma-separated list of quoted column 1 values from ticked rows, ending
    ''' with a trailing comma. For example, ticked X1 and X2 give 'X1','X2',. The mail form opens
    ''' only if at least one row is ticked.
    ''' </summary>
    Private Sub subSendMail(bolShow As Boolean, Optional clear_acc As Boolean = False)
        Dim bolSendMail As Boolean = False
        Dim mcode As String = ""
        For row0 As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(row0).Cells(0).Value = 1 Then
                mcode = mcode & "'" & DataGridView1.Rows(row0).Cells(1).Value.ToString.Trim & "',"
                bolSendMail = True
            End If
        Next

        If bolSendMail Then
            Dim ff As New frmSMailMsg
            ff.Owner = Me
            ff.gHelp(mcode, "3", "訂單出貨", bolShow, clear_acc, "xls", "", "")
        End If
    End Sub

    ''' <summary>
    ''' A blank selection reveals the secondary ComboC63X. Its value is cleared on every commit, so
    ''' an earlier choice does not carry over.
    ''' </summary>
    Private Sub ComboC63_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC63.SelectionChangeCommitted
        '所屬
        Me.ComboC63X.SelectedValue = ""
        If ComboC63.SelectedValue = "" Then
            Label63.Visible = True
            ComboC63X.Visible = True
        Else
            Label63.Visible = False
            ComboC63X.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' PuC202 becomes "B" while the box is checked and "A" otherwise.
    ''' </summary>
    Private Sub ckMail_CheckedChanged(sender As Object, e As EventArgs) Handles ckMail.CheckedChanged
        If ckMail.Checked Then
            PuC202 = "B"

        Else
            PuC202 = "A"
        End If
    End Sub

    ''' <summary>
    ''' Shows the output date box, prefilled from Cdays, only while the box is checked.
    ''' </summary>
    Private Sub CKODay_CheckedChanged(sender As Object, e As EventArgs) Handles CKODay.CheckedChanged
        If CKODay.Checked Then
            txtOutD.Visible = True
            txtOutD.Text = Cdays()
        Else
            txtOutD.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking column 0 of a row whose column 1 is filled opens that item's picture. The
    ''' path is Apppath\Image\Item with the column 1 value appended, so P01 gives ...\Image\ItemP01.
    ''' The picture opens only if that file exists.
    ''' </summary>
    Private Sub DataGridView2_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentDoubleClick
        '推薦商品
        If e.RowIndex >= 0 AndAlso DataGridView2.Rows.Count > 0 Then

            If Me.DataGridView2(1, e.RowIndex).Value & "" <> "" Then  '有資料才進入
                Select Case e.ColumnIndex
                    Case 0
                        Dim SEL_PIC As String
                        SEL_PIC = Apppath & "\Image\Item" & DataGridView2.Rows(e.RowIndex).Cells(1).Value  '顯示圖片
                        If My.Computer.FileSystem.FileExists(SEL_PIC) = True Then
                            frmLoadImage.gHelp(SEL_PIC)
                        End If
                End Select
            End If

        End If

    End Sub

    ''' <summary>
    ''' Acts only once the visible text is exactly 10 characters. Setting Text to the reformatted
    ''' date raises this event again, and the check reruns on the normalised value.
    ''' </summary>
    Private Sub txtOutD_TextChanged(sender As Object, e As EventArgs) Handles txtOutD.TextChanged
        If txtOutD.Text.Length = 10 AndAlso txtOutD.Visible Then
            If IsDate(txtOutD.Text) Then
                txtOutD.Text = FormatDay(txtOutD.Text, "yyyy/MM/dd")
                ' The label is cleared for today's date. For other dates it warns in red or navy.
                If txtOutD.Text.Trim = Today.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) Or txtOutD.Text.Trim = "" Then
                    LabelTODAY.Text = ""
                    LabelTODAY.Refresh()
                Else
                    ' Substring(0,7) compares the year/month part. The red label needs both a
                    ' different month and a gap of more than 5 days. A date in the previous month
                    ' that is within 5 days of today gets the navy label.
                    If txtOutD.Text.Trim.Substring(0, 7) <> Today.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture).Substring(0, 7) And Math.Abs(DateDiff(DateInterval.Day, Convert.ToDateTime(txtOutD.Text.Trim), Today)) > 5 Then
                        LabelTODAY.ForeColor = Color.Red
                        LabelTODAY.Text = fw("(非當月)")
                        LabelTODAY.Refresh()
                    Else
                        LabelTODAY.ForeColor = Color.Navy
                        LabelTODAY.Text = fw("(非今日)")
                        LabelTODAY.Refresh()
                    End If
                End If
            Else
                LabelTODAY.Text = ""
                LabelTODAY.Refresh()
            End If
        End If
    End Sub


    Private Sub lkSort_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        lkSort_sub()
    End Sub


    ''' <summary>
    ''' Tag holds a sort-direction suffix: " Desc" for descending, blank for ascending. Each click
    ''' flips it and relabels the link to match.
    ''' </summary>
    Private Sub lkSort_sub()
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = fw("配貨Z~A")
        Else
            lkSort.Tag = ""
            lkSort.Text = fw("配貨A~Z")
        End If
    End Sub

    Private Sub ComboBoxSN_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxSN.SelectionChangeCommitted

    End Sub

    Private Sub ComboBoxSNX_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxSNX.SelectionChangeCommitted

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and records the start time in mytimeBegin. It reports progress 1
    ''' before the allotment, 2 after it, and 3 after filtering. CC45X "3" selects pubItemAllotP4
    ''' and any other value selects P3. The filtering call is the same in both branches.
    ''' </summary>
    Private Sub BackgroundWorkerBKCk_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKCk.DoWork
        Dim fbiz As New EZTSlogic.Business
        mytimeBegin = Now
        If CC45X <> "3" Then
            BackgroundWorkerBKCk.ReportProgress(1)
            fbiz.pubItemAllotP3(mydt2, mydt, myTBB005, PuC153)  '找出庫存
            BackgroundWorkerBKCk.ReportProgress(2)
            datatable_sn(CheckBox2.Checked, CheckBox4.Checked, LinkLabel5.Tag, CC63XX, CC52X,
                         CC44X, CC61X, combovalue_Ck_物流單號_space)
            BackgroundWorkerBKCk.ReportProgress(3)
        Else
            BackgroundWorkerBKCk.ReportProgress(1)
            fbiz.pubItemAllotP4(mydt2, mydt, myTBB005, PuC153)  '找出庫存
            BackgroundWorkerBKCk.ReportProgress(2)

            datatable_sn(CheckBox2.Checked, CheckBox4.Checked, LinkLabel5.Tag, CC63XX, CC52X,
                         CC44X, CC61X, combovalue_Ck_物流單號_space)

            BackgroundWorkerBKCk.ReportProgress(3)
        End If

    End Sub

    ''' <summary>
    ''' Sets a sort and a RowFilter on a copy of mydt. bolOK records whether any condition applied,
    ''' and only then is mydt replaced by the sorted, filtered copy. Any exception is swallowed, and
    ''' because the replacement is the last step, mydt is left as it was.
    ''' </summary>
    Private Sub datatable_sn(le_暫時不出貨 As Boolean, le_隱藏非本據點訂單 As Boolean, str_日期 As String, str_據點 As String, str_出貨順序 As String, str_列印次數 As String, str_列印次數1 As String, by_s顯示有物流單號 As String)
        '排序=1 等候排序
        Dim bolOK As Boolean = False
        Dim mydt1 As New DataTable
        mydt1 = mydt.Copy
        Try

            ' The sort is rebuilt only when SN1X differs from myComboBoxSNValue, or when
            ' lkSortX.Tag differs from mylkSortTag ignoring case. The direction suffix applies to
            ' the leading column, and C12, C01 and A01 follow as tie-breakers.
            If SN1X.Trim <> myComboBoxSNValue.Trim Or Trim(lkSortX.Tag).ToLower <> Trim(mylkSortTag).ToLower Then '使用排序
                bolOK = True
                Select Case SN1X
                    Case "1"
                        '訂單號
                        mydt1.DefaultView.Sort = "C01 " & lkSortX.Tag & ",C12,A01 " '訂單號
                    ' Sorting by sales number picks its column from CC45X: blank gives C01, "1"
                    ' gives C70, and any other value gives C68.
                    Case "2"
                        '銷貨單號 
                        If CC45X = "" Then
                            mydt1.DefaultView.Sort = "C01 " & lkSortX.Tag & ",C12,A01 " '銷貨單號
                        Else
                            If CC45X = "1" Then
                                mydt1.DefaultView.Sort = "C70 " & lkSortX.Tag & ",C12,C01,A01 " '銷貨單號
                            Else
                                mydt1.DefaultView.Sort = "C68 " & lkSortX.Tag & ",C12,C01,A01 " '訂單號
                            End If
                        End If
                    Case "3"
                        mydt1.DefaultView.Sort = "C02 " & lkSortX.Tag & ",C12,C01,A01 " '客戶單號
                    Case "4"
                        mydt1.DefaultView.Sort = "C03 " & lkSortX.Tag & ",C12,C01,A01 " '客戶名稱
                    Case "5"
                        ' Both parts of the shipping serial, C59 and C62, take the chosen
                        ' direction.
                        mydt1.DefaultView.Sort = "C59 " & lkSortX.Tag & ",C62 " & lkSortX.Tag & ",C12,C01,A01 " '出貨序號
                    Case "6"
                        mydt1.DefaultView.Sort = "orderItem " & lkSortX.Tag & ",A01"
                    Case "7"
                        mydt1.DefaultView.Sort = "orderItemMode " & lkSortX.Tag & ",A01"
                    Case Else
                        mydt1.DefaultView.Sort = "C12 " & lkSortX.Tag & ",C01,A01 " '出貨順序
                End Select
            End If

            ' Conditions are joined with AND, and each block checks whether myfilter1 is still
            ' empty before adding a prefix. Example: le_暫時不出貨 true and TxtC69 "X" give
            ' substring(C14,1,1)<>'3' AND intState not in('2','3','4') AND C69='X'.
            Dim myfilter1 As String = ""
            If le_暫時不出貨 Then
                bolOK = True
                myfilter1 &= "substring(C14,1,1)<>'3' AND intState not in('2','3','4')"
            Else
                myfilter1 = myfilter1 & ""
            End If

            If le_隱藏非本據點訂單 Then
                bolOK = True
                If myfilter1.Trim = "" Then
                    ' PuWarehouse_InWhId_sql is inserted as the list inside in(...).
                    myfilter1 &= " 訂單倉庫 in (" & PuWarehouse_InWhId_sql & ")"
                Else
                    myfilter1 &= " AND 訂單倉庫 in (" & PuWarehouse_InWhId_sql & ")"
                End If
            End If

            If Me.TxtC01Q.Text.Trim <> "" Then
                bolOK = True
                Dim s = ""
                ' str_日期 "A" prefix-matches C01. Otherwise it is an exact match on C70 when CC45X
                ' is "1" and on C68 for any other value.
                If str_日期 = "A" Then
                    s = "C01 like '" & Me.TxtC01Q.Text.Trim & "%'"
                Else
                    If CC45X = "1" Then
                        s = "C70='" & Me.TxtC01Q.Text.Trim & "'"
                    Else

                        s = "C68='" & Me.TxtC01Q.Text.Trim & "'"
                    End If
                End If
                If myfilter1.Trim = "" Then
                    myfilter1 &= s
                Else
                    myfilter1 &= " AND " & s
                End If
            End If

            '客戶單號
            If Me.TxtC69.Text.Trim <> "" Then
                bolOK = True
                Dim s = ""
                s = "C69='" & Me.TxtC69.Text.Trim & "'"
                If myfilter1.Trim = "" Then
                    myfilter1 &= s
                Else
                    myfilter1 &= " AND " & s
                End If
            End If

            '出貨序號
            If Me.TxtC59.Text.Trim <> "" And Me.TxtC62.Text.Trim <> "" Then
                bolOK = True
                Dim s = ""
                s = "(C59='" & Me.TxtC59.Text.Trim & "' and C62='" & Me.TxtC62.Text.Trim & "')"
                If myfilter1.Trim = "" Then
                    myfilter1 &= s
                Else
                    myfilter1 &= " AND " & s
                End If
            End If

            '倉庫
            If str_據點.Trim <> "" Then
                bolOK = True
                Dim s = ""
                s = "訂單倉庫='" & str_據點.Trim & "'"
                If myfilter1.Trim = "" Then
                    myfilter1 &= s
                Else
                    myfilter1 &= " AND " & s
                End If
            End If

            '出貨順序-str_出貨順序
            If str_出貨順序.Trim <> "" Then
                bolOK = True
                Dim s = ""
                s = "C12='" & str_出貨順序.Trim & "'"
                If myfilter1.Trim = "" Then
                    myfilter1 &= s
                Else
                    myfilter1 &= " AND " & s
                End If
            End If

            '列印次數-str_列印次數
            If str_列印次數.Trim <> "" Then
                bolOK = True
                Dim s = ""
                ' Only zero versus non-zero matters. A value that converts to 0 keeps unprinted
                ' rows (C44 = 0), and any other value keeps printed rows.
                If CDBL_X(str_列印次數) = 0 Then
                    s = "C44 = 0"
                Else
                    s = "C44 > 0"
                End If
                If myfilter1.Trim = "" Then
                    myfilter1 &= s
                Else
                    myfilter1 &= " AND " & s
                End If
            End If

            '列印次數1-出貨
            If str_列印次數1.Trim <> "" Then
                bolOK = True
                Dim s = ""
                If CDBL_X(str_列印次數1) = 0 Then
                    s = "C61 = 0"
                Else
                    s = "C61 > 0"
                End If
                If myfilter1.Trim = "" Then
                    myfilter1 &= s
                Else
                    myfilter1 &= " AND " & s
                End If
            End If

            '生成出貨單
            Select Case by_s顯示有物流單號
                Case "Y"
                    bolOK = True
                    If myfilter1.Trim = "" Then
                        myfilter1 &= " SNO<>''"
                    Else
                        myfilter1 &= " AND SNO<>''"
                    End If
                Case "N"
                    bolOK = True
                    If myfilter1.Trim = "" Then
                        myfilter1 &= " SNO=''"
                    Else
                        myfilter1 &= " AND SNO=''"
                    End If
            End Select

            If bolOK Then
                mydt1.DefaultView.RowFilter = myfilter1
                mydt = mydt1.DefaultView.ToTable.Copy
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
