' Drives the print and mail actions of the purchase print form. For print type "1", the print
' button produces one document for the number in TxtNo. For a date range, it queries TBB022 rows
' and writes one output per distinct C02 value into a new timestamped folder. The mail button
' checks the address and saves it to TBA006 if it changed, builds the same single document, copies
' it to a fixed Purchase_Send file and, when the mail form reports success, bumps C10 and stamps
' C11 on the TBB022 row. The selection handler and showLable keep the visible inputs in step with
' the chosen print type.
Partial Public Class frmPurchasePrn
    Inherits System.Windows.Forms.Form

#Region "傳送報表"
    ''' <summary>
    ''' Print type "1" prints the single record in TxtNo, and "2" prints every record whose C01 lies
    ''' between txtD1 and txtD2; any other value does nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        '-------列印---------*********************************************************************************************
        If ComboprnType.SelectedValue = "1" Then  '單筆列印
            ' Template routines are used only when PuC796 is "A"; any other value goes to
            ' subPrint4(True) and returns.
            If PuC796 = "A" Then
                ' An empty number does nothing and shows no message.
                If TxtNo.Text <> "" Then
                    Dim strPFile As String = ""
                    Dim strPDir As String = ""
                    Dim strPFilename As String = ""
                    Dim bolShowExcel As Boolean = False

                    ' Called before the Try so the Finally always turns it back off, even when a
                    ' template routine fails.
                    sub_FormLoadMose(True)
                    Try
                        Dim bolVis As Boolean = False
                        ' pub_套印跑法 picks the route and fills bolVis: when it returns True the
                        ' _Npoi routine runs whatever bolVis is, otherwise bolVis chooses
                        ' fun_Exceldefprn3 over fun_Exceldefprn2.
                        If pub_套印跑法("TBB022", bolVis) Then
                            ' On failure the routine leaves its message in strPFile; copying it to
                            ' Err.Description and raising hands it to the Catch, where ShowMsg
                            ' reports it.
                            If Not fun_Exceldefprn2_Npoi("TBB022", TxtNo.Text, True, strPDir, strPFilename, bolShowExcel, strPFile) Then
                                Err.Description = strPFile
                                Err.Raise(1)
                            End If
                        Else
                            If bolVis = False Then
                                If Not fun_Exceldefprn2("TBB022", TxtNo.Text, True, strPDir, strPFilename, bolShowExcel, strPFile) Then
                                    Err.Description = strPFile
                                    Err.Raise(1)
                                End If
                            Else
                                If Not fun_Exceldefprn3("TBB022", TxtNo.Text, True, strPDir, strPFilename, bolShowExcel, strPFile) Then
                                    Err.Description = strPFile
                                    Err.Raise(1)
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, "", False)
                    Finally
                        sub_FormLoadMose(False)
                    End Try
                    ' Checked after the Finally, so afrmTExcel opens only when the routine set the
                    ' flag.
                    If bolShowExcel Then
                        Dim frm As New afrmTExcel
                        frm.Owner = Me
                        frm.gHelp("TBB022")
                        Return
                    End If
                End If
            Else
                subPrint4(True)
                Return
            End If
        ElseIf ComboprnType.SelectedValue = "2" Then
            Dim strSQL As String = "", dt As New DataTable
            ' Left joins keep TBB022 rows with no match in TBA007 (on C08) or TBA006 (on C02);
            ' EmpName and Sname are null for those rows.
            strSQL = " select a.*,b.C02 as EmpName,c.c01 as Sname from ((TBB022 a " & _
                     " left join TBA007 b on a.C08=b.A01) " & _
                     " left join TBA006 c on a.C02=c.A01) "
            ' Both bounds are inclusive, so equal txtD1 and txtD2 select just that one C01 value.
            strSQL &= " where a.c01 between {0} and {1}"
            strSQL = String.Format(strSQL, SqlInsert(txtD1.Text, False), SqlInsert(txtD2.Text, False))
            strSQL = String.Format(strSQL, SqlInsert(TxtNo.Text, False))
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
            ' An empty result returns before any button is hidden or folder created.
            If dt.Rows.Count <= 0 Then
                MsgBox("無符合資料!!")
                Return
            End If
            ' Rows are grouped by C02, the column joined to TBA006.A01, so each distinct C02 gives
            ' one subPrint4New call that gets the whole table plus that key.
            Dim groups = dt.AsEnumerable().GroupBy(Function(x) x.Item("C02")) 'Key，為ID
            ' The buttons are hidden while the loop runs, so a second run cannot start mid-way.
            Button1.Visible = False : Button2.Visible = False : btnSendMail.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            ' The maximum is one more than the group count, so with 3 groups the bar stops at 3 of
            ' 4.
            ProgressBar1.Maximum = groups.Count() + 1

            Dim i As Int16 = 0, strPDir As String = ""
            For Each item In groups
                ' The folder is made once, before the first group, and every group writes into it.
                If i = 0 Then
                    Dim sDate As String = ""
                    Try
                        ' A stamp down to milliseconds gives each run its own folder under
                        ' prnTemp.
                        sDate = Format(Now, "yyMMddHHmmssfff")
                        If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\prnTemp\" & sDate) Then
                            System.IO.Directory.CreateDirectory(Application.StartupPath & "\prnTemp\" & sDate)
                        End If
                        strPDir = Application.StartupPath & "\prnTemp\" & sDate
                    Catch ex As Exception
                    End Try
                    ' Errors from creating the folder are swallowed above, so this check is what
                    ' stops the run when strPDir is still empty or missing.
                    If Not My.Computer.FileSystem.DirectoryExists(strPDir) Then
                        MsgBox("產生目錄失敗，請重新執行!!") : Return
                    End If
                End If
                ' Keys are passed as trimmed text; a null C02 group becomes an empty key.
                subPrint4New(dt, item.Key.ToString.Trim, strPDir)
                i = i + 1
                ProgressBar1.Value += 1
            Next

            Button1.Visible = True : Button2.Visible = True : btnSendMail.Visible = True
            ProgressBar1.Visible = False
            MsgBox_fw("報表產製完成", vbOKOnly, "")
            ' Explorer opens only if at least one group was printed and the folder exists.
            If i > 0 Then
                If My.Computer.FileSystem.DirectoryExists(strPDir) Then
                    Process.Start("explorer.exe", strPDir)
                End If
            End If
            Return
        End If

    End Sub
#End Region
#Region "傳送Mail"
    ''' <summary>
    ''' The address must be non-empty and pass CheckEmailTXT before anything is written or
    ''' generated.
    ''' </summary>
    Private Sub btnSendMail_Click(sender As System.Object, e As System.EventArgs) Handles btnSendMail.Click
        If txtMail.Text = "" Then
            MsgBox_fw(fw("請輸入廠商Email"), vbOKOnly, "") : Return
        End If
        If Not CheckEmailTXT(txtMail.Text) Then
            MsgBox_fw(fw(" E-Mail格式錯誤"), vbOKOnly, "") : Return
        End If

        ' Only an address that differs from strMail is written back, to TBA006.C20 for the key
        ' strC02.
        If strMail <> txtMail.Text Then
            Dim strSQL As String = " Update TBA006 set "
            strSQL &= String.Format("C20={0}", SqlInsert(txtMail.Text, False))
            strSQL &= " where A01=" & SqlInsert(strC02, False)
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()
        End If

        lblSend.Text = fw("採購單準備中...")
        ' Refresh repaints the label at once, because the work that follows runs on the UI thread
        ' without yielding.
        lblSend.Refresh()
        lblSend.Visible = True

        Try
            Dim strPFile As String = ""
            Dim strPDir As String = ""
            Dim strPFilename As String = ""
            Dim bolShowExcel As Boolean = False

            '--------------------------Excel--display------------*************************************************************
            If PuC796 = "A" Then
                Dim bolVis As Boolean = False
                If pub_套印跑法("TBB022", bolVis) Then
                    ' The route choice is the same as in the print button, but the third argument
                    ' is False here.
                    If Not fun_Exceldefprn2_Npoi("TBB022", TxtNo.Text, False, strPDir, strPFilename, bolShowExcel, strPFile) Then
                        Err.Description = strPFile
                        Err.Raise(1)
                    End If
                Else
                    If bolVis = False Then
                        If Not fun_Exceldefprn2("TBB022", TxtNo.Text, False, strPDir, strPFilename, bolShowExcel, strPFile) Then
                            Err.Description = strPFile
                            Err.Raise(1)
                        End If
                    Else
                        If Not fun_Exceldefprn3("TBB022", TxtNo.Text, False, strPDir, strPFilename, bolShowExcel, strPFile) Then
                            Err.Description = strPFile
                            Err.Raise(1)
                        End If
                    End If
                End If
            Else
                subPrint(False)
                ' The non-template path sends the fixed Purchase_Temp.xls, so strPDir holds a file
                ' path here rather than a folder.
                strPDir = Apppath & "\Excel\Purchase_Temp.xls"
            End If

            ' If no file exists at strPDir, nothing is sent and no message appears.
            If My.Computer.FileSystem.FileExists(strPDir) Then
                ' Setting the attributes to Archive clears a read-only flag so the old copy can be
                ' deleted.
                If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Send.xls") Then
                    System.IO.File.SetAttributes(Apppath & "\Excel\Purchase_Send.xls", IO.FileAttributes.Archive)
                    My.Computer.FileSystem.DeleteFile(Apppath & "\Excel\Purchase_Send.xls")
                End If
                Dim strTYpe As String = "xls"
                ' The extension decides the send type. A path ending in .pdf (any case) goes to
                ' Purchase_Send.pdf and is sent as "pdf"; anything else goes to Purchase_Send.xls
                ' as "xls".
                If Strings.Right(strPDir, 4).ToLower <> ".pdf" Then
                    My.Computer.FileSystem.CopyFile(strPDir, Apppath & "\Excel\Purchase_Send.xls", True)
                    strTYpe = "xls"
                Else
                    If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Send.pdf") Then
                        System.IO.File.SetAttributes(Apppath & "\Excel\Purchase_Send.pdf", IO.FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(Apppath & "\Excel\Purchase_Send.pdf")
                    End If
                    My.Computer.FileSystem.CopyFile(strPDir, Apppath & "\Excel\Purchase_Send.pdf", True)
                    strTYpe = "pdf"
                End If

                lblSend.Text = fw("採購單傳送中...請稍候...")
                lblSend.Refresh()

                Dim frm As New frmSMailMsg
                frm.Owner = Me

                ' Only a True result from frmSMailMsg.gHelp updates the record and closes the
                ' form; False leaves the form open.
                If frm.gHelp(TxtNo.Text.Trim, "2", "採購單", False, False, strTYpe, "", "") Then
                    ' C10 is read with a null fallback of 0, so the first successful send stores 1
                    ' and the next stores 2.
                    Dim d As Double = Fun_GetData(AdoConn1, "select " & Ft_IIF_Isnull("C10", "0") & " as C10 from TBB022 " & _
                                                    " where A01=" & SqlInsert(TxtNo.Text.Trim, False) & " and A02='A'", False)
                    Dim strSQL As String = " Update TBB022 set "
                    strSQL &= String.Format("C10={0},", SqlInsert(d + 1, False))
                    strSQL &= String.Format("C11={0},", SqlInsert(ctime5(), False))
                    ' C11 takes the ctime5 value and C12 is reset to 'N'; both the read and the
                    ' update touch only the A02='A' row for this number.
                    strSQL &= "C12='N'"
                    strSQL &= " where A01=" & SqlInsert(TxtNo.Text.Trim, False) & " and A02='A'"
                    AdoConn1.objCmd.CommandText = strSQL
                    AdoConn1.objCmd.ExecuteNonQuery()
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors raised above carry their text in Err.Description, which is what appears here.
            MsgBox_fw(Err.Description, vbOKOnly, "")
        End Try
        ' Runs after both success and error, because the Catch does not return.
        lblSend.Visible = False : lblSend.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the mail form with the fourth argument True and type "xls". Purchase_Temp.xls is
    ''' rebuilt only when it is missing, so an existing one is reused as it is.
    ''' </summary>
    Private Sub lkMailSet_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkMailSet.LinkClicked
        Try
            If Not My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Temp.xls") Then
                lblSend.Text = fw("格式準備中...")
                lblSend.Refresh()
                lblSend.Visible = True
                subPrint(False)
                ' Purchase_Send.xls is refreshed only when the template was just built, never from
                ' an existing Purchase_Temp.xls.
                If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Temp.xls") Then
                    If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Send.xls") Then
                        System.IO.File.SetAttributes(Apppath & "\Excel\Purchase_Send.xls", IO.FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(Apppath & "\Excel\Purchase_Send.xls")
                    End If

                    My.Computer.FileSystem.CopyFile(Apppath & "\Excel\Purchase_Temp.xls", Apppath & "\Excel\Purchase_Send.xls", True)
                End If
                lblSend.Visible = False
            End If

            Dim frm As New frmSMailMsg
            frm.Owner = Me

            frm.gHelp(TxtNo.Text.Trim, "2", "採購單", True, False, "xls", "", "")
        Catch ex As Exception
            MsgBox_fw(Err.Description, vbOKOnly, "")
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Type "1" shows the TxtNo inputs and the C796 controls, and any other type shows the date
    ''' range instead.
    ''' </summary>
    Private Sub ComboprnType_SelectionChangeCommitted(sender As Object, e As EventArgs)
        If ComboprnType.SelectedValue = "1" Then
            showLable(True)
            LinkLabelC796.Visible = True
            lblC796.Visible = True
            ComboC796.Visible = True
        Else
            showLable(False)
            LinkLabelC796.Visible = False : lblC796.Visible = False : ComboC796.Visible = False
        End If

        ' CheckBox1 and CheckBox2 show whenever ComboC796 is "B", even while it is hidden;
        ' otherwise they show only for range printing.
        If ComboC796.SelectedValue = "B" Then
            LinkLabelC796.Visible = False
            CheckBox1.Visible = True : CheckBox2.Visible = True
        Else
            ' LinkLabelC796 follows the visibility ComboC796 was just given.
            If ComboC796.Visible Then
                LinkLabelC796.Visible = True
            Else
                LinkLabelC796.Visible = False
            End If
            If ComboprnType.SelectedValue = "1" Then
                CheckBox1.Visible = False : CheckBox2.Visible = False
            Else
                CheckBox1.Visible = True : CheckBox2.Visible = True
            End If
        End If
    End Sub


    Private Sub showLable(ByVal bolSNO As Boolean)
        lblno.Visible = bolSNO : TxtNo.Visible = bolSNO
        lblday.Visible = Not bolSNO : lblD.Visible = Not bolSNO : txtD1.Visible = Not bolSNO : txtD2.Visible = Not bolSNO
        ' Single-record printing with PuC796 "A" hides the amount type, sort link and order
        ' controls; every other case shows them.
        If PuC796 = "A" And bolSNO = True Then
            Label3.Visible = False : ComboAmtType.Visible = False : LKC02.Visible = False : ComboOrder.Visible = False
        Else
            Label3.Visible = True : ComboAmtType.Visible = True : LKC02.Visible = True : ComboOrder.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' The date picker opens seeded with the current text, and its result replaces the text.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtD1.Text = SelectDate(txtD1.Text, "", False, False, False)
    End Sub
    Private Sub TxtDay2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtD2.Text = SelectDate(txtD2.Text, "", False, False, False)
    End Sub


    ''' <summary>
    ''' Toggles on the link text: the A-Z label switches to Z-A with Orderby "Desc", and any other
    ''' text switches back and clears Orderby.
    ''' </summary>
    Private Sub LKC02_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If LKC02.Text = fw("商品排序A-Z") Then
            LKC02.Text = fw("商品排序Z-A") : Orderby = "Desc"
        Else
            LKC02.Text = fw("商品排序A-Z") : Orderby = ""
        End If
    End Sub
End Class
