' Cancels e-invoice allowances for a sale through one of two remote invoice clients, voids a
' sale's invoices locally, prints a block of text, and lays out the form's controls for the
' current invoice type and mode. Both allowance cancellers follow the same path. They find the
' allowance in TBB173 by sale number and check the channel recorded in C16. They take two values
' for the remote call from Fun_Days or from the TBA001WHM row, clear and delete the local records,
' call the remote service, and commit only if it succeeds. Each of the three database routines
' keeps its transaction on the shared AdoConn1.objCmd. sub2or3_show reads CheckBoxMail, myDataFlag
' and several PuC settings, so these must be set before it runs.
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Printing

Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the local rows are removed and the remote cancel succeeds; otherwise
    ''' it returns False with the reason in referrmsg. Any Err.Raise jumps to the Catch, which rolls
    ''' back and copies Err.Description, the text set just before the raise, into referrmsg. Only
    ''' the first TBB173 row for the sale is used.
    ''' </summary>
    Private Function fun電子發票_取消折讓(ByVal by銷售單號 As String, ByRef referrmsg As String) As Boolean
        Dim strSQL As String = ""
        Dim dr1 As DataTable = Nothing
        Dim ErrStr As String = ""
        Dim MyTable As New DataTable
        Dim I07 As String = ""
        Dim TBA001_C18 As String = ""
        Dim myC16 As String = ""
        Dim my資料已上傳 As String = ""
        Dim faxNo0 As String, faxNo39 As String
        referrmsg = ""

        Try

            ' The transaction is stored on the shared command object, so every ExecuteNonQuery
            ' below joins it until Commit or Rollback.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            strSQL = " Select a.* from TBB173 a"
            strSQL += " where a.C17=" & SqlInsert(by銷售單號, False)

            MyTable = AdoConn1.GetDataTable(AdoConn1, strSQL, ErrStr)
            ' No allowance row for this sale means there is nothing to cancel, and the message
            ' says the allowance is already cancelled.
            If MyTable.Rows.Count <= 0 Then
                Err.Description = "折讓資料已取消."
                Err.Raise(1)
                Exit Try
            End If

            ' A01 keys the TBB173 and TBB174 deletes, C18 selects the TBA001WHM row, C21 is the
            ' number sent to the remote service, and C04 is the TBINVO key whose C21 gets cleared.
            my資料已上傳 = Trim(MyTable.Rows(0).Item("A01"))
            TBA001_C18 = Trim(MyTable.Rows(0).Item("C18"))
            I07 = Trim(MyTable.Rows(0).Item("C21"))
            myC16 = Trim(MyTable.Rows(0).Item("C04"))

            ' Only allowances whose C16 converts to 5 belong to this client; the 光貿 variant below
            ' accepts 6.
            If CDBL_X(MyTable.Rows(0).Item("C16")) <> 5 Then
                Err.Description = "非電子發票開立" & vbCrLf2 & "無法使用電子發票取消折讓!!"
                Err.Raise(1)
                Exit Try
            End If


            ' When PuC109 is "B", both values come from the global settings PuC283 and PuC284.
            ' Otherwise they come from the TBA001WHM row named by the allowance's C18. If that
            ' lookup returns no row, Rows(0) throws and the Catch rolls back.
            If PuC109 = "B" Then
                faxNo0 = Fun_Days.PuC283
                faxNo39 = Fun_Days.PuC284
            Else
                Dim dt無 As New DataTable
                strSQL = "Select C283,C284 from TBA001WHM where A01=" & SqlInsert(TBA001_C18, False)
                dt無 = AdoConn1.GetDataTable(AdoConn1, strSQL, ErrStr)
                Err.Description = ErrStr
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                faxNo0 = Trim(dt無.Rows(0).Item("C283"))
                faxNo39 = Trim(dt無.Rows(0).Item("C284"))
                ' Clear and Reset drop both the rows and the column schema of the lookup table
                ' before it goes out of scope.
                dt無.Clear()
                dt無.Reset()
            End If

            '更新TBINVO 
            strSQL = " update TBINVO "
            ' Emptying TBINVO.C21 on the invoice the allowance pointed at detaches the invoice
            ' from the allowance being cancelled.
            strSQL = strSQL & " set  C21=''"
            strSQL = strSQL & " where A01=" & SqlInsert(myC16, False)
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()


            ' TBB173 and TBB174 rows are removed by the same A01 key, so both tables lose their
            ' rows for this allowance together.
            strSQL = " Delete from TBB173 "
            strSQL = strSQL & " where A01=" & SqlInsert(my資料已上傳, False)
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()


            strSQL = " Delete from TBB174 "
            strSQL = strSQL & " where A01=" & SqlInsert(my資料已上傳, False)
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()


            '20160330
            Dim DT_input As New DataTable
            ' The remote call takes a one-row table: id is the allowance number read from C21,
            ' cancelReason is the fixed text "作廢", and remark is blank.
            DT_input.Columns.Add("id", GetType(String))
            DT_input.Columns.Add("cancelReason", GetType(String))
            DT_input.Columns.Add("remark", GetType(String))

            Dim drx As DataRow = DT_input.NewRow
            drx("id") = I07
            drx("cancelReason") = "作廢"
            drx("remark") = ""
            DT_input.Rows.Add(drx)

            Dim Class1 As New EZInvoice.InvoiceClient

            Dim destruxml As String = ""
            Dim dMessage As String = ""
            ' The local changes above run before this call but stay uncommitted. If the remote
            ' cancel fails, the raise rolls them back, so the database still shows the allowance
            ' whenever the service rejects it.
            If Not Class1.fun_Del_Allowance(DT_input, pub電子發票_Url, faxNo0, faxNo39, dMessage, destruxml, ErrStr) Then
                Err.Description = ErrStr
                Err.Raise(1)
                Exit Try
            End If
            AdoConn1.objCmd.Transaction.Commit()

        Catch ex As System.Exception
            AdoConn1.objCmd.Transaction.Rollback()
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same flow as fun電子發票_取消折讓, but for the 光貿 channel. It requires C16 = 6 and reads the two
    ''' values from PuC393/PuC394 or TBA001WHM columns C393/C394. It sends the cancel through
    ''' EZInvoice.amegoClass.fun_jsond0501 to pub電子發票_Url_光貿.
    ''' </summary>
    Private Function fun電子發票_取消折讓_光貿(ByVal by銷售單號 As String, ByRef referrmsg As String) As Boolean
        Dim strSQL As String = ""
        Dim dr1 As DataTable = Nothing
        Dim ErrStr As String = ""
        Dim MyTable As New DataTable
        Dim I07 As String = ""
        Dim TBA001_C18 As String = ""
        Dim myC16 As String = ""
        Dim my資料已上傳 As String = ""
        Dim faxNo0 As String, faxNo39 As String
      
        referrmsg = ""

        Try

            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            strSQL = " select a.* from TBB173 a"
            strSQL += " where a.C17=" & SqlInsert(by銷售單號, False)

            MyTable = AdoConn1.GetDataTable(AdoConn1, strSQL, ErrStr)
            If MyTable.Rows.Count <= 0 Then
                Err.Description = "折讓資料已取消."
                Err.Raise(1)
                Exit Try
            End If

            my資料已上傳 = Trim(MyTable.Rows(0).Item("A01"))
            TBA001_C18 = Trim(MyTable.Rows(0).Item("C18"))
            I07 = Trim(MyTable.Rows(0).Item("C21"))
            myC16 = Trim(MyTable.Rows(0).Item("C04"))

            ' The allowance must have been issued through channel 6; any other C16 value,
            ' including a blank that converts to 0, stops the run before any write.
            If CDBL_X(MyTable.Rows(0).Item("C16")) <> 6 Then
                Err.Description = "非光貿電子發票開立" & vbCrLf2 & "無法使用光貿電子發票取消折讓!!"
                Err.Raise(1)
                Exit Try
            End If


            If PuC109 = "B" Then
                faxNo0 = Fun_Days.PuC393
                faxNo39 = Fun_Days.PuC394
            Else
                Dim dt無 As New DataTable
                strSQL = "select C393,C394 from TBA001WHM where A01=" & SqlInsert(TBA001_C18, False)
                dt無 = AdoConn1.GetDataTable(AdoConn1, strSQL, ErrStr)
                Err.Description = ErrStr
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                faxNo0 = Trim(dt無.Rows(0).Item("C393"))
                faxNo39 = Trim(dt無.Rows(0).Item("C394"))
                dt無.Clear()
                dt無.Reset()
            End If

            '更新TBINVO 
            strSQL = " update TBINVO "
            strSQL = strSQL & " set  C21=''"
            strSQL = strSQL & " where A01=" & SqlInsert(myC16, False)
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()


            strSQL = " Delete from TBB173 "
            strSQL = strSQL & " where A01=" & SqlInsert(my資料已上傳, False)
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()


            strSQL = " Delete from TBB174 "
            strSQL = strSQL & " where A01=" & SqlInsert(my資料已上傳, False)
            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()


            ''20160330
            Dim DT_input As New DataTable
            ' This client expects a single column, CancelAllowanceNumber, holding the allowance
            ' number from TBB173.C21.
            DT_input.Columns.Add("CancelAllowanceNumber", GetType(String))

            Dim drx As DataRow = DT_input.NewRow
            drx("CancelAllowanceNumber") = I07
            DT_input.Rows.Add(drx)

            Dim amegoClass As New EZInvoice.amegoClass
            ' Commit follows only a True return here, so a failed remote cancel leaves TBINVO,
            ' TBB173 and TBB174 unchanged.
            If Not amegoClass.fun_jsond0501(pub電子發票_Url_光貿, faxNo0, faxNo39, DT_input, ErrStr) Then
                Err.Description = ErrStr
                Err.Raise(1)
                Exit Try
            End If
            AdoConn1.objCmd.Transaction.Commit()

        Catch ex As System.Exception
            AdoConn1.objCmd.Transaction.Rollback()
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Marks the current sale's invoices as void by turning C10 from 'Y' to 'N' and stamping C13,
    ''' C26 (date) and C27 (date and time). Failures are shown through ShowMsg, not returned as
    ''' text, and the function returns False after rolling back.
    ''' </summary>
    Private Function funInvoiceX() As Boolean
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Dim MyTable As New DataTable
            Dim ErrStr As String = ""
            Dim strSQL As String = ""
            Dim My16作廢原因No As String = ""

            '若有作廢原因No則同步更新TBINVO 
            strSQL = " select a.* from TBINVO a,TBINVOD b  where a.A01=b.A01 and a.C10='Y' "
            strSQL = strSQL & " and b.C01<>'C'"
            strSQL = strSQL & " and a.C17=" & Fun_Days.SqlInsert(str銷售單號 & "", False)
            MyTable = AdoConn1.GetDataTable(AdoConn1, strSQL, ErrStr)

            If MyTable.Rows.Count >= 1 Then
                My16作廢原因No = Trim(MyTable.Rows(0).Item("C30"))
                ' A non-blank C30 voids every valid invoice sharing that C30, not just this
                ' sale's. For example, if this sale's invoice has C30 = X and another sale's
                ' invoice also has C30 = X, both become C10 = 'N' here.
                If My16作廢原因No.Trim <> "" Then
                    strSQL = " update TBINVO Set C10='N',C13=" & ft_getdate()
                    strSQL = strSQL & String.Format(",C26={0}", Fun_Days.SqlInsert(Fun_Days.getDay_yyyy_MM_dd, False))
                    '20160321
                    strSQL = strSQL & String.Format(",C27={0}", Fun_Days.SqlInsert(Fun_Days.getDay_yyyy_MM_dd_HH_mm_ss, False))

                    strSQL = strSQL & " where C30=" & Fun_Days.SqlInsert(My16作廢原因No, False)
                    strSQL = strSQL & " and C30<>'' and C10='Y'"
                    AdoConn1.objCmd.CommandText = strSQL
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If
            End If


            ' This runs whether or not a C30 group was found, and voids every remaining C10='Y'
            ' invoice of the sale, including those whose details have C01 = 'C', which subCheckSIV
            ' treats as 儲值發票.
            strSQL = " update TBINVO Set C10='N',C13=" & ft_getdate()
            strSQL = strSQL & String.Format(",C26={0}", SqlInsert(getDay_yyyy_MM_dd(), False))
            '20160321
            strSQL = strSQL & String.Format(",C27={0}", SqlInsert(getDay_yyyy_MM_dd_HH_mm_ss(), False))
            strSQL = strSQL & " where C10='Y' and C17=" & SqlInsert(str銷售單號, False)

            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()

            AdoConn1.objCmd.Transaction.Commit()
            Return True
        Catch ex As System.Exception
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Draws the whole prPrintStr at one fixed point (10, 20) in PrintFont size 10. HasMorePages is
    ''' left at its default of False, so the job always ends after one page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim myFont As New System.Drawing.Font(PrintFont, 10)
        Dim myForeBrush As New System.Drawing.SolidBrush(Drawing.Color.Black)
        Dim myPoint As New System.Drawing.PointF(10, 20)
        e.Graphics.DrawString(prPrintStr, myFont, myForeBrush, myPoint)
    End Sub

    ''' <summary>
    ''' The batch form is modal. This form closes once the batch form returns, so the caller does
    ''' not get back this form's state.
    ''' </summary>
    Private Sub 整批作業ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 整批作業ToolStripMenuItem.Click
        Dim frmS As New frmDSInvoiceBatch
        frmS.Owner = Me
        frmS.Text = fw("整批作業")
        frmS.ShowDialog()
        Me.Close()
    End Sub

    Private Sub 發票記錄ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 發票記錄ToolStripMenuItem.Click

        Dim frm As New prnInvoiceRec
        frm.Owner = Me
        frm.ShowDialog()
    End Sub

    Private Sub 發票機設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 發票機設定ToolStripMenuItem.Click

        ' PuC109 "A" opens the general options form with auto_index "V". Any other value opens the
        ' dedicated invoice settings form, which is closed and disposed here after the dialog
        ' returns.
        If PuC109 = "A" Then
            Dim frm As New FrmOption
            frm.Owner = Me
            frm.auto_index = "V"
            frm.ShowDialog()
        Else
            Dim frmC As New frmDSInvoiceSet
            frmC.Owner = Me
            frmC.Text = fw("發票設定")
            frmC.ShowDialog()
            frmC.Close()
            frmC.Dispose()
        End If
        ' CheckBoxMail is set before sub2or3_show because that method reads CheckBoxMail.Checked
        ' to decide whether btn3IV_2 and btn3IV_3 appear.
        If PuC278 = "A" Then '方式一：捲筒自動裁紙機
            Me.CheckBoxMail.Checked = True
        Else
            Me.CheckBoxMail.Checked = False
        End If
        sub2or3_show(PuC111)
    End Sub

    Sub sub2or3()
        ' Re-applies the layout for the invoice type held in PuC111.
        sub2or3_show(PuC111)
    End Sub

    ''' <summary>
    ''' Lays out the form for invoice type str1 and for myDataFlag, where "1" means issue mode and
    ''' anything else means void mode. Every optional control is hidden first so each case only
    ''' switches on what it needs. A code not listed below leaves those controls hidden and btn3IV's
    ''' caption and the form title unchanged.
    ''' </summary>
    Sub sub2or3_show(ByVal str1 As String)
        CheckBoxprnList.Visible = 0
        CheckBoxMail.Visible = 0
        LinkLabMail.Visible = 0
        btn3IV_2.Visible = 0
        btn3IV_3.Visible = 0
        無銷售發票ToolStripMenuItem.Visible = 0
        電子發票取號ToolStripMenuItem.Visible = 0

        btnprn.Visible = 0
        btnprn2.Visible = 0
        btnmail.Visible = 0
        LabVoid.Visible = 0
        TxtVoidMsg.Visible = 0
        TxtVoidMsg.Text = ""
        Select Case str1
            ' Two-copy invoices need no C02 or C19 fields; Button1 appears only when issuing.
            Case "A"
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("開立發票")
                    Me.Text = fw("開立二聯發票")
                    Button1.Visible = 1
                Else
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("作廢二聯發票")
                    Button1.Visible = 0
                End If
                LabC02.Visible = 0
                TxtC02.Visible = 0
                LabelC19.Visible = 0
                TxtC19.Visible = 0
            ' Three-copy invoices add the C02 field but still hide C19.
            Case "B"
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("開立發票")
                    Me.Text = fw("開立三聯發票")
                    Button1.Visible = 1
                Else
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("作廢三聯發票")
                    Button1.Visible = 0
                End If
                LabC02.Visible = 1
                TxtC02.Visible = 1
                LabelC19.Visible = 0
                TxtC19.Visible = 0
            ' Manual invoices show both C02 and C19 in either mode and never show Button1.
            Case "C"
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("開立發票")
                    Me.Text = fw("開立手開發票")
                Else
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("作廢發票")
                End If
                LabC02.Visible = 1
                TxtC02.Visible = 1
                LabelC19.Visible = 1
                TxtC19.Visible = 1
                Button1.Visible = 0
            ' Codes "E" and "F" share one electronic-invoice layout. In issue mode the check boxes
            ' move under Button1; in void mode they move under btnS and the print, mail and
            ' void-reason controls appear.
            Case "E", "F"
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("開立發票")
                    Me.Text = fw("開立電子發票")
                    btnprn.Visible = 0
                    btnmail.Visible = 0
                    btnmail.Visible = 0
                    LabelC19.Visible = 0
                    TxtC19.Visible = 0
                    CheckBoxprnList.Left = Button1.Left
                    CheckBoxMail.Left = Button1.Left
                    LinkLabMail.Left = CheckBoxMail.Left + 15
                    ' With mail checked, neither extra issue button shows. With it unchecked,
                    ' btn3IV_2 always shows and btn3IV_3 also needs PuC928 = "A".
                    If CheckBoxMail.Checked Then
                        btn3IV_2.Visible = 0
                        btn3IV_3.Visible = 0
                    Else
                        btn3IV_2.Visible = 1
                        If PuC928 = "A" Then
                            btn3IV_3.Visible = 1
                        Else
                            btn3IV_3.Visible = 0
                        End If
                    End If
                    Button1.Visible = 1
                    開立發票ToolStripMenuItem.Visible = 1

                Else
                    btnprn.Visible = 1
                    btnprn2.Visible = 1
                    btnmail.Visible = 1
                    ' This method only ever sets btnprn2.Enabled to False, so once the permission
                    ' is missing the button stays disabled across later layout calls.
                    If myprn_正本_銷售刪除權 = False Then
                        btnprn2.Enabled = False
                    End If
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("作廢電子發票")

                    LabelC19.Visible = 1
                    TxtC19.Visible = 1
                    CheckBoxprnList.Left = btnS.Left
                    CheckBoxMail.Left = btnS.Left
                    LinkLabMail.Left = CheckBoxMail.Left + 15
                    LabVoid.Visible = 1
                    TxtVoidMsg.Visible = 1
                    txtC09.Width = 250
                    Button1.Visible = 0
                End If
                LabC02.Visible = 1
                TxtC02.Visible = 1
                If myDataFlag = "1" Then
                    ' In issue mode with PuC942 = "A" and the permission flag set, txtC01 is
                    ' prefilled from get_發票開立日期. An eight-character value such as yyyyMMdd is
                    ' reformatted to yyyy/MM/dd, and a blank result falls back to Cdays(). Without
                    ' the permission the date controls are hidden.
                    If PuC942 = "A" Then '-No：隱藏　A：按鈕選擇開立日期 B:異動管理-可同時執行作廢及開立修改其發票日期
                        If myprn_正本_銷售刪除權 = False Then
                            LabDayTime.Visible = False
                            txtC01.Visible = False
                        Else
                            Dim str開立日期 As String = txtC01.Text
                            Dim outstrFlag As String = ""
                            get_發票開立日期(str開立日期, outstrFlag)
                            ' Substring(6, 2) needs at least eight characters, so any non-blank
                            ' value shorter than that throws here.
                            If str開立日期.Trim <> "" Then
                                txtC01.Text = str開立日期.Substring(0, 4) + "/" + str開立日期.Substring(4, 2) + "/" + str開立日期.Substring(6, 2)
                            Else
                                txtC01.Text = Cdays()
                            End If
                        End If
                    Else
                        LabDayTime.Visible = 0 '隱藏
                        txtC01.Visible = False
                    End If
                Else
                    If PuC942 = "A" Then '-No：隱藏　A：按鈕選擇開立日期 B:異動管理-可同時執行作廢及開立修改其發票日期
                        ' In void mode with PuC942 = "A" and the permission set, LabDayTime and
                        ' txtC01 are not touched and keep whatever visibility they already had.
                        If myprn_正本_銷售刪除權 = False Then 'false:表示只有異動管理-可同時執行作廢及開立修改其發票日期才可改
                            LabDayTime.Visible = False
                            txtC01.Visible = False
                        End If
                    Else
                        LabDayTime.Visible = 0 '隱藏
                        txtC01.Visible = False
                    End If
                End If
                txtC12.Visible = 0
                CheckBoxprnList.Visible = 1
                CheckBoxMail.Visible = 1
                LinkLabMail.Visible = 1
                ' Only code "E" disables batch processing; for "F" the menu item keeps its current
                ' state.
                If str1.Trim = "E" Then
                    整批作業ToolStripMenuItem.Enabled = 0
                End If
                電子發票取號ToolStripMenuItem.Visible = 1
                ' The no-sale invoice menu item is shown only when my無銷售功能開啟 is set.
                If my無銷售功能開啟 Then
                    無銷售發票ToolStripMenuItem.Visible = 1
                End If
            ' The 光貿 electronic layout mirrors "E"/"F" with these differences. btn3IV_3 never
            ' shows. The date controls are always hidden. CheckBoxprnList stays hidden, and the
            ' number-request menu item is not shown.
            Case "H"
                If myDataFlag = "1" Then
                    btn3IV.Text = fw("開立發票")
                    Me.Text = fw("光貿開立電子發票")
                    btnprn.Visible = 0
                    btnmail.Visible = 0
                    LabelC19.Visible = 0
                    TxtC19.Visible = 0
                    CheckBoxprnList.Left = Button1.Left
                    CheckBoxMail.Left = Button1.Left
                    LinkLabMail.Left = CheckBoxMail.Left + 15
                    If CheckBoxMail.Checked Then
                        btn3IV_2.Visible = 0
                        btn3IV_3.Visible = 0
                    Else
                        btn3IV_2.Visible = 1
                        btn3IV_3.Visible = 0
                    End If
                    Button1.Visible = 1
                    開立發票ToolStripMenuItem.Visible = 1
                Else
                    btnprn.Visible = 1
                    btnprn2.Visible = 1
                    btnmail.Visible = 1
                    If myprn_正本_銷售刪除權 = False Then
                        btnprn2.Enabled = False
                    End If
                    btn3IV.Text = fw("作廢")
                    Me.Text = fw("光貿作廢電子發票")

                    LabelC19.Visible = 1
                    TxtC19.Visible = 1
                    CheckBoxprnList.Left = btnS.Left
                    CheckBoxMail.Left = btnS.Left
                    LinkLabMail.Left = CheckBoxMail.Left + 15
                    LabVoid.Visible = 1
                    TxtVoidMsg.Visible = 1
                    txtC09.Width = 250
                    Button1.Visible = 0
                End If
                LabC02.Visible = 1
                TxtC02.Visible = 1
                If myDataFlag = "1" Then

                    LabDayTime.Visible = 0 '隱藏
                    txtC01.Visible = False
                Else
                    LabDayTime.Visible = 0 '隱藏
                    txtC01.Visible = False
                End If
                txtC12.Visible = 0
                CheckBoxprnList.Visible = 0
                CheckBoxMail.Visible = 1
                LinkLabMail.Visible = 1
                If str1.Trim = "E" Then
                    整批作業ToolStripMenuItem.Enabled = 0
                End If
                電子發票取號ToolStripMenuItem.Visible = 0
        End Select

    End Sub

    ''' <summary>
    ''' Each help menu item opens frmHelp on a fixed topic code; the remaining arguments are left
    ''' blank.
    ''' </summary>
    Private Sub 二聯發票教學ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 二聯發票教學ToolStripMenuItem.Click
        frmHelp.gHelp("2-08-2-2", "", "")
    End Sub

    Private Sub 三聯發票教學ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 三聯發票教學ToolStripMenuItem.Click
        frmHelp.gHelp("2-08-3-2", "", "")
    End Sub


    Private Sub 二聯發票設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 二聯發票設定ToolStripMenuItem.Click
        frmHelp.gHelp("2-08-2-1", "", "")
    End Sub

    Private Sub 三聯發票設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 三聯發票設定ToolStripMenuItem.Click
        frmHelp.gHelp("2-08-3-1", "", "")
    End Sub

    ''' <summary>
    ''' Opens the stored-value invoice form for the current sale, customer, remark and amount with
    ''' mode "1". It then refreshes btnS's caption from the database and keeps the form's result in
    ''' Me.GY.
    ''' </summary>
    Private Sub btnS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS.Click
        Dim frmS As New frmDSInvoiceSaveM
        frmS.Owner = Me
        Dim GY As Boolean = frmS.gHelp(str銷售單號, str客編, str備註, CDBL_X(douSMoney), "1", False, "", "", "")
        subCheckSIV()

        Me.GY = GY
    End Sub

    ''' <summary>
    ''' The caption depends on whether the current sale has a valid invoice (C10 = 'Y') with a
    ''' detail row where C01 = 'C'. Fun_GetData's result is non-blank when one exists, giving
    ''' "查看儲值發票"; otherwise the caption is "開立儲值發票". After funInvoiceX sets C10 to 'N', the caption
    ''' reverts to the issue text.
    ''' </summary>
    Private Sub subCheckSIV()
        Dim str As String = " select a.A01 as 發票號碼 from TBINVO a,TBINVOD b where a.A01=b.A01 and a.C10='Y' and a.C17={0} and b.C01='C'"
        str = String.Format(str, SqlInsert(str銷售單號, False))
        Dim strMSG As String = Fun_GetData(AdoConn1, str, False)
        If strMSG <> "" Then
            btnS.Text = fw("查看儲值發票")
        Else
            btnS.Text = fw("開立儲值發票")
        End If
    End Sub

End Class
