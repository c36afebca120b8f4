' Backs a customer list form: it queries sales records, fills display tables with spending figures
' and follow-up counts, and passes the listed customers to email, SMS, address-label and
' customer-detail forms. The shared string sel_in_custID is rebuilt from every row of mydt1 by
' each of cmd1, cmd2 and cmd3 before they query TBA037, and fun_orderall reads it, so it must be
' filled before fun_orderall runs. Database errors are placed in Err.Description and raised, so a
' single Catch in each method reports them, either through the ByRef message or through MsgBox_fw.
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class frmCustMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True and the result in refdt1, or False with the error text in referrmsg; refdt1 is
    ''' ByRef because GetDataTable replaces the table object rather than filling the one passed in.
    ''' </summary>
    Private Function fun_orderall(ByRef refdt1 As DataTable, ByRef referrmsg As String) As Boolean
        Dim tsql As String = ""
        Dim AdoErrStr As String = ""
        ' Reset also drops columns, so on failure the caller gets an empty table with no schema
        ' rather than leftover rows from an earlier call.
        refdt1.Clear()
        refdt1.Reset()
        referrmsg = ""
        Try
            ' For inputs X and Y in the two date boxes this stores "X ~ Y", using the trimmed text
            ' as typed.
            s_msg購買日 = TxtC01L.Text.Trim & " ~ " & TxtC01R.Text.Trim

            ' First of three branches: sales that have a TBB009S row with C02 = 'Y' are labelled
            ' as handled, followed by b.C01, with sort key '1'.
            tsql = " select a.C04 as cuid,a.C43 as whid,a.A01 as 銷售單號,a.C01 as 銷售日期"
            tsql += "," & Ft_IIF_Isnull("b.C03", "''") & " as s備註"
            tsql += "," & Ft_Round("a.C10") & " as 服務小計"
            tsql += "," & Ft_Round("a.C11") & " as 商品小計"
            tsql += ",'已處理 '+b.C01 as 售後處理,'1' as 處理序 from TBB009 a "
            tsql += " inner join TBB009S b on a.A01=b.A01"
            tsql += " where b.C02='Y'"
            tsql += " and a.C04<>''"
            ' sel_in_custID must already hold a comma-joined, non-empty list built by the cmd
            ' handlers' loop.
            tsql += " and a.C04 in(" & sel_in_custID & ")"
            ' BETWEEN includes both ends, and the same two boxes bound all three branches.
            tsql += String.Format(" and a.C01 between {0} and {1}", Fun_Days.SqlInsert(TxtC01L.Text, False),
                                                                    Fun_Days.SqlInsert(TxtC01R.Text, False))


            ' Second branch: detail rows whose C02 is empty are labelled unhandled with sort key
            ' '0'.
            tsql += " union all"
            tsql += " select a.C04 as cuid,a.C43 as whid,a.A01 as 銷售單號,a.C01 as 銷售日期"
            tsql += "," & Ft_IIF_Isnull("b.C03", "''") & " as s備註"
            tsql += "," & Ft_Round("a.C10") & " as 服務小計"
            tsql += "," & Ft_Round("a.C11") & " as 商品小計"
            tsql += ",'未處理 ' as 售後處理,'0' as 處理序 from TBB009 a "
            tsql += " inner join TBB009S b on a.A01=b.A01"
            tsql += " where b.C02=''"
            tsql += " and a.C04<>''"
            tsql += " and a.C04 in(" & sel_in_custID & ")"
            tsql += String.Format(" and a.C01 between {0} and {1}", Fun_Days.SqlInsert(TxtC01L.Text, False),
                                                                    Fun_Days.SqlInsert(TxtC01R.Text, False))

            ' Third branch: the left join with b.C02 IS NULL keeps sales that have no TBB009S row
            ' at all, so they are also shown as unhandled; UNION ALL keeps one row per detail row,
            ' so a sale with several detail rows appears several times.
            tsql += " union all"
            tsql += " select a.C04 as cuid,a.C43 as whid,a.A01 as 銷售單號,a.C01 as 銷售日期"
            tsql += "," & Ft_IIF_Isnull("b.C03", "''") & " as s備註"
            tsql += "," & Ft_Round("a.C10") & " as 服務小計"
            tsql += "," & Ft_Round("a.C11") & " as 商品小計"
            tsql += ",'未處理 ' as 售後處理 ,'0' as 處理序 from TBB009 a "
            tsql += " left join TBB009S b on a.A01=b.A01"
            tsql += " where b.C02 is null"
            tsql += " and a.C04<>''"
            tsql += " and a.C04 in(" & sel_in_custID & ")"
            tsql += String.Format(" and a.C01 between {0} and {1}", Fun_Days.SqlInsert(TxtC01L.Text, False),
                                                                    Fun_Days.SqlInsert(TxtC01R.Text, False))

            ' Sorting by column 1 orders only by cuid, so the order of rows within one customer is
            ' not fixed.
            tsql += " order by 1"

            ' A non-empty AdoErrStr is raised through Err so that the Catch below returns it as
            ' referrmsg.
            refdt1 = AdoConn1.GetDataTable(AdoConn1, tsql, AdoErrStr)
            If AdoErrStr.Trim <> "" Then
                Err.Description = AdoErrStr
                Err.Raise(1)
            End If
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Appends one row to d_mydt1 for each row of sdtRS_1 and one row to d_mydt2 for each row of
    ''' sdtRS_2 without clearing either table first. sdt_追蹤 must have the columns 已追蹤, cuid and
    ''' 應追蹤日期.
    ''' </summary>
    Private Function fun_add_daat(sdtRS_1 As DataTable, sdtRS_2 As DataTable, ByRef d_mydt1 As DataTable, ByRef d_mydt2 As DataTable, sdt_追蹤 As DataTable, ByRef referrmsg As String) As Boolean
        Dim st_imgless As String = "" '這是空白圖片
        Dim sdt_empty As New DataTable
        Dim sdt_data As New DataTable
        referrmsg = ""
        Try

            ' DoEvents lets the label repaint while the loop runs on the UI thread.
            If sdtRS_1.Rows.Count >= 1 Then lblloading.Text = "售後追蹤處理中，請稍後...1/" & sdtRS_1.Rows.Count.ToString : Application.DoEvents()
            ' The date is zero-padded and fixed width in the invariant culture, so comparing
            ' strings with 應追蹤日期 gives date order, provided that column uses the same yyyy/MM/dd
            ' text.
            Dim sdtnow As String = Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            Dim vcuid As String = ""
            For x = 0 To sdtRS_1.Rows.Count - 1
                Dim row_n As DataRow = d_mydt1.NewRow

                row_n.Item("顧客代號") = Trim(sdtRS_1.Rows(x).Item("cuid"))
                row_n.Item("顧客名稱") = Trim(sdtRS_1.Rows(x).Item("cuidName"))

                ' Money columns are rounded to intRound places, while the visit count and the
                ' days-since-last-visit column are rounded to whole numbers.
                row_n.Item("上次消費額") = RoundS(sdtRS_1.Rows(x).Item("最後消費金額"), intRound)
                row_n.Item("消費次數") = RoundS(sdtRS_1.Rows(x).Item("消費次數"), 0)
                row_n.Item("平均消費額") = RoundS(sdtRS_1.Rows(x).Item("平均消費金額"), intRound)
                row_n.Item("累計消費") = RoundS(sdtRS_1.Rows(x).Item("累計消費"), intRound)
                row_n.Item("多久未消費") = RoundS(sdtRS_1.Rows(x).Item("天未消費"), 0)

                vcuid = Trim(sdtRS_1.Rows(x).Item("cuid"))
                ' ckr1 counts rows already followed up. ckr2 counts pending rows due today, and
                ' ckr3 counts pending rows whose due date has passed. Pending rows due later fall
                ' in none of the three.
                Dim ckr1 = From x1 In sdt_追蹤
                           Where x1!已追蹤.ToString.Trim = "Y" And x1!cuid.ToString.Trim = vcuid
                           Select x1
                Dim ckr2 = From x1 In sdt_追蹤
                           Where x1!已追蹤.ToString.Trim = "" And x1!cuid.ToString.Trim = vcuid And x1!應追蹤日期.ToString.Trim = sdtnow
                           Select x1
                Dim ckr3 = From x1 In sdt_追蹤
                           Where x1!已追蹤.ToString.Trim = "" And x1!cuid.ToString.Trim = vcuid And x1!應追蹤日期.ToString.Trim < sdtnow
                           Select x1

                Dim tr_101 As String = ""
                ' Each Count re-runs its deferred query over sdt_追蹤. For example, 2 followed up, 1
                ' due and 0 overdue gives "售後追蹤( 已追蹤:2筆到期:1筆  )", and a customer with none of
                ' these gets an empty string.
                If ckr1.Count > 0 Or ckr2.Count > 0 Or ckr3.Count > 0 Then
                    tr_101 = "售後追蹤( "
                    If ckr1.Count > 0 Then tr_101 &= "已追蹤:" & ckr1.Count.ToString & "筆"
                    If ckr2.Count > 0 Then tr_101 &= "到期:" & ckr2.Count.ToString & "筆 "
                    If ckr3.Count > 0 Then tr_101 &= "過期:" & ckr3.Count.ToString & "筆 "
                    tr_101 &= " )"
                End If
                row_n.Item("追蹤訊息") = tr_101

                d_mydt1.Rows.Add(row_n)
                ' The label is updated only on even zero-based indexes, so for 5 rows it shows
                ' 0/5, 2/5 and 4/5.
                If x Mod 2 = 0 Then lblloading.Text = "售後追蹤處理中，請稍後..." & x.ToString & "/" & sdtRS_1.Rows.Count.ToString : Application.DoEvents()
            Next

            ' Unlike the first loop, this loop rounds the count and days columns to intRound
            ' places as well.
            For x = 0 To sdtRS_2.Rows.Count - 1
                Dim row_n As DataRow = d_mydt2.NewRow

                row_n.Item("倉庫代號") = Trim(sdtRS_2.Rows(x).Item("whid"))
                row_n.Item("倉庫名稱") = Trim(sdtRS_2.Rows(x).Item("whidName"))
                row_n.Item("顧客代號") = Trim(sdtRS_2.Rows(x).Item("cuid"))
                row_n.Item("上次消費額") = RoundS(sdtRS_2.Rows(x).Item("最後消費金額"), intRound)
                row_n.Item("消費次數") = RoundS(sdtRS_2.Rows(x).Item("消費次數"), intRound)
                row_n.Item("平均消費額") = RoundS(sdtRS_2.Rows(x).Item("平均消費金額"), intRound)
                row_n.Item("累計消費") = RoundS(sdtRS_2.Rows(x).Item("累計消費"), intRound)
                row_n.Item("多久未消費") = RoundS(sdtRS_2.Rows(x).Item("天未消費"), intRound)
                d_mydt2.Rows.Add(row_n)
                If x Mod 2 = 0 Then lblloading.Text = "售後追蹤處理中，請稍後..." & x.ToString & "/" & sdtRS_2.Rows.Count.ToString : Application.DoEvents()
            Next
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The picker opens only when the box is editable, and its return value replaces the box text.
    ''' </summary>
    Private Sub TxtC01L_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01L.DoubleClick
        If TxtC01L.ReadOnly = False Then
            TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text, "", False, False, False)
        End If
    End Sub

    Private Sub TxtC01R_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01R.DoubleClick
        If TxtC01R.ReadOnly = False Then
            TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text, "", False, False, False)
        End If
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs)
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles the panel, and each time it is shown it is moved to a fixed position of 100 from the
    ''' left and 10 from the top of its container.
    ''' </summary>
    Private Sub LinkLabCustMsg_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        If Panel2.Visible Then
            Panel2.Visible = False
        Else
            With Panel2
                .Top = 10
                .Left = 100
                .Visible = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' The loop joins SqlInsert of each 顧客代號 in mydt1 with commas: rows X and Y give SqlInsert(X)
    ''' &amp; "," &amp; SqlInsert(Y).
    ''' </summary>
    Private Sub cmd1_Click(sender As Object, e As EventArgs)
        Try
            ' Sets the busy state; the Finally block clears it on every path, and it is also
            ' cleared before the dialog opens.
            Fun_Days.sub_FormLoadMose(True)
            sel_in_custID = ""
            For x = 0 To mydt1.Rows.Count - 1
                If sel_in_custID.Trim = "" Then
                    sel_in_custID &= String.Format("{0}", Fun_Days.SqlInsert(mydt1.Rows(x).Item("顧客代號"), False))
                Else
                    sel_in_custID &= String.Format(",{0}", Fun_Days.SqlInsert(mydt1.Rows(x).Item("顧客代號"), False))
                End If
            Next

            If sel_in_custID.Trim <> "" Then
                Dim objFrm As New frmSMailSales

                Dim tsql As String = ""
                Dim AdoErrStr As String = ""
                Dim sdtRS_1 As New DataTable

                ' A quick TOP 1 check with C14 <> '' runs first, so an empty result can be
                ' reported before the email form is built.
                tsql = " select top 1 A01  from TBA037"
                tsql &= " where A01 in(" & sel_in_custID & ")"
                tsql &= " and C14<>''"
                sdtRS_1 = AdoConn1.GetDataTable(AdoConn1, tsql, AdoErrStr)
                If AdoErrStr.Trim <> "" Then
                    Err.Description = AdoErrStr
                    Err.Raise(1)
                End If
                If sdtRS_1.Rows.Count <= 0 Then
                    Err.Description = "名單內的顧客，均無電子信箱。" & vbCrLf2 &
                                        "無法啟用群發email功能!!"
                    Err.Raise(1)
                End If

                ' GROUP BY C14 gives one row for each distinct C14 value; when several customers
                ' share a value, MAX picks one set of their other columns.
                tsql = " select '' as DL ,'' as state1,max(A01) as A01,max(C02) as Uname,C14 as UMail,max(C08) as UTel,'A' as kind  from TBA037"
                tsql &= " where A01 in(" & sel_in_custID & ")"
                tsql &= " and C14<>''"
                tsql &= " group by C14"

                Fun_Days.sub_FormLoadMose(False)
                objFrm.Owner = Me
                ' The form receives the SQL text rather than the rows and is shown modally with
                ' this form as owner.
                objFrm.SQLstring_main = tsql
                objFrm.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub cmd2_Click(sender As Object, e As EventArgs)
        Try
            Fun_Days.sub_FormLoadMose(True)
            sel_in_custID = ""
            For x = 0 To mydt1.Rows.Count - 1
                If sel_in_custID.Trim = "" Then
                    sel_in_custID &= String.Format("{0}", Fun_Days.SqlInsert(mydt1.Rows(x).Item("顧客代號"), False))
                Else
                    sel_in_custID &= String.Format(",{0}", Fun_Days.SqlInsert(mydt1.Rows(x).Item("顧客代號"), False))
                End If
            Next

            If sel_in_custID.Trim <> "" Then
                Dim objFrm As New frmMsgIn

                Dim tsql As String = ""
                Dim AdoErrStr As String = ""
                Dim sdtRS_1 As New DataTable

                ' The second branch uses C09 only for customers whose C08 is empty, so each
                ' customer contributes C08 if it is present and otherwise C09. UNION also removes
                ' identical rows.
                tsql = " select '' as DL"
                tsql &= ",C08 as A01"
                tsql &= ",C02 as A02"
                tsql &= ",C04 as A03"
                tsql &= ",A01 as A04"
                tsql &= ",C24 as A05"
                tsql &= " from TBA037"
                tsql &= " where A01 in(" & sel_in_custID & ")"
                tsql &= " and C08<>''"
                tsql &= " union "
                tsql &= " select '' as DL"
                tsql &= ",C09 as A01"
                tsql &= ",C02 as A02"
                tsql &= ",C04 as A03"
                tsql &= ",A01 as A04"
                tsql &= ",C24 as A05"
                tsql &= " from TBA037"
                tsql &= " where A01 in(" & sel_in_custID & ")"
                tsql &= " and C09<>'' and C08=''"

                sdtRS_1 = AdoConn1.GetDataTable(AdoConn1, tsql, AdoErrStr)
                If AdoErrStr.Trim <> "" Then
                    Err.Description = AdoErrStr
                    Err.Raise(1)
                End If
                If sdtRS_1.Rows.Count <= 0 Then
                    Err.Description = "名單內的顧客，均無行動電話。" & vbCrLf2 &
                                        "無法啟用群發簡訊功能!!"
                    Err.Raise(1)
                End If

                Fun_Days.sub_FormLoadMose(False)
                objFrm.Owner = Me
                ' The rows are handed to gHelp, and the form is closed once gHelp returns.
                objFrm.gHelp(sdtRS_1)
                objFrm.Close()
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub cmd3_Click(sender As Object, e As EventArgs)
        Try
            Fun_Days.sub_FormLoadMose(True)
            sel_in_custID = ""
            For x = 0 To mydt1.Rows.Count - 1
                If sel_in_custID.Trim = "" Then
                    sel_in_custID &= String.Format("{0}", Fun_Days.SqlInsert(mydt1.Rows(x).Item("顧客代號"), False))
                Else
                    sel_in_custID &= String.Format(",{0}", Fun_Days.SqlInsert(mydt1.Rows(x).Item("顧客代號"), False))
                End If
            Next

            If sel_in_custID.Trim <> "" Then
                Dim tsql As String = ""
                Dim AdoErrStr As String = ""
                Dim sdtRS_1 As New DataTable

                ' The constant ck column of 0 is placed ahead of the fields, and only customers
                ' with C15 <> '' are included.
                tsql = " select 0 as ck"
                tsql &= ",C02"
                tsql &= ",C04"
                tsql &= ",C31"
                tsql &= ",C15"
                tsql &= ",C24"
                tsql &= ",C08"
                tsql &= " from TBA037"
                tsql &= " where A01 in(" & sel_in_custID & ")"
                tsql &= " and C15<>''"

                sdtRS_1 = AdoConn1.GetDataTable(AdoConn1, tsql, AdoErrStr)
                If AdoErrStr.Trim <> "" Then
                    Err.Description = AdoErrStr
                    Err.Raise(1)
                End If
                If sdtRS_1.Rows.Count <= 0 Then
                    Err.Description = "名單內的顧客，均無地址。" & vbCrLf2 &
                                        "無法啟用地址條功能!!"
                    Err.Raise(1)
                End If
                Fun_Days.sub_FormLoadMose(False)


                Dim objFrm As New prnCusomerAddress
                objFrm.Owner = Me
                objFrm.gHelp(sdtRS_1)
                objFrm.Close()
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            Fun_Days.sub_FormLoadMose(False)
        End Try
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim Frm As New frmCusomer
        Frm.Owner = Me
        ' Reads the text of the LKPID control inside the repeater's current item, so an item must
        ' be selected.
        Frm.gHelp_Show(DataRepeater1.CurrentItem.Controls(LKPID.Name).Text.Trim, "quest")
        Frm.Close()
        Frm.Dispose()
    End Sub

    Private Sub lblX_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Assumes the repeater index matches the row position in mydt1. The removed customer is
        ' also left out of the next sel_in_custID built by the cmd handlers.
        mydt1.Rows.RemoveAt(DataRepeater1.CurrentItemIndex)
        DataRepeater1.DataSource = mydt1
        DataRepeater1.Refresh()
    End Sub

End Class
