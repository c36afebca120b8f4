Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>True when the invoice printer byPrinter is installed here.</summary>
    Private Function ck_print(ByVal byPrinter As String) As Boolean
        Return New System.Drawing.Printing.PrinterSettings With {.PrinterName = byPrinter}.IsValid
    End Function


    ''' <summary>Issues an invoice of kind int2or3 (0 handwritten, 3 three-part, printed on PuC73) for sale str銷售單號 of grid row i:
    ''' TBINVO and its lines TBINVOD, in one transaction, as funInvoice_2聯 does for the two-part kind.</summary>
    Private Function funInvoice(ByVal str銷售單號 As String, ByVal byWHID As String, ByVal page1 As Integer, ByRef i As Integer, ByVal int2or3 As Integer) As Boolean
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            Dim g As DataGridViewCellCollection = DataGridView1.Rows(i).Cells
            Dim no As String = Fun_App.Get_Number("TBINVO", "A01", GC44, AdoConn1)
            SqlExecP(AdoConn1, "insert into TBINVO (A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18,C19) values (?,?,?,?,'','A',?,?,'',?,'Y','',?,?,?,0,?,?,?,?)",
                     no, Trim(g(7).Value & ""), Trim(g(GC44).Value & ""), Trim(g(GC43).Value & ""), CDBL_X(g(4).Value), CDBL_X(g(5).Value), Trim(g(GC09).Value & ""),
                     txtC12.Text.Trim, ctime7f(), page1, int2or3, str銷售單號, byWHID, Trim(g(GC19).Value & ""))
            Dim n As Integer = 1
            For Each r As DataRow In mydt2.Select("銷售單號='" & str銷售單號.Replace("'", "''") & "'")
                SqlExecP(AdoConn1, "insert into TBINVOD (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12) values (?,?,?,?,?,?,?,'',?,'','',0,0,0)",
                         no, n, r(1) & "", r(2) & "", r(3) & "", CDBL_X(r(4)), CDBL_X(r(5)), r(6) & "")
                n += 1
            Next
            If open_one Then
                SqlExecP(AdoConn1, "update TBINVO set C23=?,C30=?,C09=C09+? where C17=?", first_saleno, first_saleno, " 彙開:" & first_saleno & " $" & money_3, str銷售單號)
            End If
            If int2or3 = 3 AndAlso (Not open_one OrElse first_saleno = str銷售單號) Then
                Dim y As Integer = 0, er As String = ""
                If Not fun_PrnInvoice_New(str銷售單號, i, True, y, er) Then Err.Description = er : Err.Raise(1)
            End If
            AdoConn1.objCmd.Transaction.Commit()
            Return True
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
    End Function

    ''' <summary>Issues the ticked sales as two-part (2, on serial port PuC74) or three-part (3) invoices after one confirmation.</summary>
    Private Sub pri_BatchIssue(ByVal kind As Integer)
        Dim n As Integer = (From r As DataGridViewRow In DataGridView1.Rows Where CBool(r.Cells(0).Value)).Count
        If n = 0 Then MsgBox_fw("尚未勾選任何資料", MsgBoxStyle.OkOnly, "") : Exit Sub
        If MsgBox_fw("此次共開立" & If(open_one, 1, n) & "張發票，是否確定開立？", MsgBoxStyle.YesNo, PuMsgHand) <> MsgBoxResult.Yes Then Exit Sub
        Dim sp As New IO.Ports.SerialPort, done As Integer = 0
        Try
            TL1.Visible = True
            If kind = 2 Then
                Dim r As String = ""
                Iv2_ready(sp, PuC74, r)
            End If
            For X As Integer = 0 To DataGridView1.Rows.Count - 1
                TL1.Text = fw("處理中..." & CStr(X + 1)) : TL1.Refresh()
                If Not CBool(DataGridView1.Rows(X).Cells(0).Value) Then Continue For
                Dim sale As String = Trim(DataGridView1.Rows(X).Cells(1).Value & ""), wh As String = Trim(DataGridView1.Rows(X).Cells(GWHID).Value & "")
                If first_saleno = "" Then first_saleno = sale
                If If(kind = 2, funInvoice_2聯(sale, wh, 0, X, 2, sp), funInvoice(sale, wh, 0, X, 3)) Then done += 1
            Next
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            If sp.IsOpen Then sp.Close()
            TL1.Text = fw("處理中...") : TL1.Visible = False
        End Try
        If done > 0 Then
            Button3_Click(Button3, System.EventArgs.Empty)
            MsgBox_fw("已成功開立" & If(open_one, 1, done) & "張發票 ", MsgBoxStyle.OkOnly, "")
            CheckBox2.Checked = False
        End If
    End Sub
    Private Sub sub2Invoice()
        pri_BatchIssue(2)
    End Sub
    Private Sub subInvoice()
        pri_BatchIssue(3)
    End Sub

    ''' <summary>The tables the invoice print reads for sale strA01 of grid row i: tbx the sale with the invoice's head, tby goods, tbz services.</summary>
    Private Sub pri_InvTables(ByVal strA01 As String, ByVal i As Integer)
        Dim g As DataGridViewCellCollection = DataGridView1.Rows(i).Cells
        Dim k As String = "銷售單號='" & strA01.Replace("'", "''") & "'"
        mydt2.DefaultView.RowFilter = k & " and 項目類別代碼='A'" : tby = mydt2.DefaultView.ToTable
        mydt2.DefaultView.RowFilter = k & " and (項目類別代碼='B' or 項目類別代碼='D')" : tbz = mydt2.DefaultView.ToTable
        mydt2.DefaultView.RowFilter = ""
        tbx = SqlTableP(AdoConn1, "select a.*,? as 發票抬頭,? as 統一編號,? as 發票時間,? as 銷售額,? as 營業稅,? as 含稅總額,? as 發票備註,c.C05 as 營業地址,c.C02 as 公司電話,c.C72 as 公司名稱,c.C37 as 公司統編" &
                        " from (TBB009 a left join TBA037 b on a.C04=b.A01) left join TBA001WH c on a.C43=c.A01 where a.A01=?",
                        Trim(g(GC44).Value & ""), Trim(g(GC43).Value & ""), Trim(g(7).Value & "") & " " & txtC12.Text, If(open_one, money_1, CDBL_X(g(4).Value)),
                        If(open_one, money_2, CDBL_X(g(5).Value)), If(open_one, money_3, CDBL_X(g(6).Value)), Trim(g(GC09).Value & ""), strA01)
    End Sub
    ''' <summary>Prints the two-part invoice of sale strA01 on the serial printer sp (opened by the caller); False with rErr when it failed.</summary>
    Private Function fun_PrnInvoice2_New(ByVal strA01 As String, ByRef i As Integer, ByVal x As String, ByRef sp As IO.Ports.SerialPort, ByVal byleprn As Boolean,
                                         ByRef refNextQty As Integer, ByRef rErr As String) As Boolean
        rErr = ""
        Try
            pri_InvTables(strA01, i)
            Dim cn As String = ""
            If Prn2Invoice(sp, Me, tbx, tby, tbz, cn, prPrintStr, False) <> 0 Then rErr = fw("二聯發票列印失敗") : Return False
            If byleprn Then Iv2_sendall(sp, cn)
            refNextQty = 0
            Return True
        Catch ex As Exception
            rErr = ex.Message : Return False
        End Try
    End Function

    ''' <summary>A customer's e-mail for the invoice must be given and well formed.</summary>
    Private Function fun_chack_InvMail(ByVal mail As String, ByRef rErr As String) As Boolean
        rErr = ""
        If mail.Trim <> "" AndAlso CheckEmailTXT(mail.Trim) Then Return True
        rErr = fw("eMail格式錯誤:") & " " & mail
        Return False
    End Function

    ''' <summary>The member (r卡號) and mobile carrier (r載具) of sale no, as pub_get_銷售手機載具號碼 reads them; r手機 stays as given.</summary>
    Private Function pub_ck_銷售手機載具(ByRef DB As EZTSlogic.ClassDB, ByVal no As String, ByRef r卡號 As String, ByRef r手機 As String, ByRef r載具 As String, ByRef rErr As String) As Boolean
        Dim wh As String = ""
        Return Fun_AppSale.pub_get_銷售手機載具號碼(DB, no, wh, r卡號, r載具, rErr)
    End Function

    ''' <summary>Shows the invoices already issued for the ticked sales (view mode).</summary>
    Private Sub funInvoiceX_電子發票()
        Dim s As String = ""
        For Each r As DataGridViewRow In DataGridView1.Rows
            If Not CBool(r.Cells(0).Value) Then Continue For
            Dim sale As String = Trim(r.Cells(1).Value & "")
            For Each d As DataRow In SqlTableP(AdoConn1, "select C01,C06 from TBINVO where C17=? order by A01", sale).Rows
                s &= sale & "  " & d("C01") & "  $" & FormatRound(d("C06"), False, False) & vbCrLf
            Next
        Next
        MsgBox_fw(If(s = "", fw("尚未勾選任何資料"), s), MsgBoxStyle.OkOnly, "")
    End Sub
    ''' <summary>Issues the ticked sales as e-invoices of the 光貿 provider (kind 6), mailing each to its customer when asked (column 16);
    ''' that provider takes no member carrier.</summary>
    Private Sub subInvoice_電子_光貿(ByVal byle會員載具 As Boolean, ByVal byle手機載具 As Boolean)
        Dim n As Integer = (From r As DataGridViewRow In DataGridView1.Rows Where CBool(r.Cells(0).Value)).Count
        If n = 0 Then MsgBox_fw("尚未勾選任何資料", MsgBoxStyle.OkOnly, "") : Exit Sub
        If MsgBox_fw("此次共開立" & If(open_one, 1, n) & "張發票，是否確定開立？", MsgBoxStyle.YesNo, PuMsgHand) <> MsgBoxResult.Yes Then Exit Sub
        Dim done As Integer = 0, er As String = ""
        Try
            TL1.Visible = True
            For X As Integer = 0 To DataGridView1.Rows.Count - 1
                Dim g As DataGridViewCellCollection = DataGridView1.Rows(X).Cells
                If Not CBool(g(0).Value) Then Continue For
                TL1.Text = fw("處理中..." & CStr(X + 1)) : TL1.Refresh()
                Dim sale As String = Trim(g(1).Value & ""), wh As String = Trim(g(GWHID).Value & ""), inv As String = ""
                If first_saleno = "" Then first_saleno = sale
                If Not funInvoice_電子發票_光貿(sale, wh, 6, inv) Then Exit For
                done += 1
                If Not byle手機載具 AndAlso CBool(g(16).Value) AndAlso Trim(g(GEmail).Value & "") <> "" Then
                    If Not fun_create_電子發票Pdf_光貿(inv, wh, fun_電子發票mail格式_光貿(Trim(g(GC43).Value & "")), sale, er) Then
                        Err.Description = "銷售單號:" & sale & vbCrLf2 & "發票已開立成功!!發票號碼:" & inv & vbCrLf2 & "寄送發票異常,請補寄即可." : Err.Raise(1)
                    End If
                End If
            Next
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            TL1.Text = fw("處理中...") : TL1.Visible = False
        End Try
        If done > 0 Then
            Button3_Click(Button3, System.EventArgs.Empty)
            MsgBox_fw("已成功開立" & If(open_one, 1, done) & "張發票 ", MsgBoxStyle.OkOnly, "")
            CheckBox2.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Issues the e-invoice of sale (grid row i) at provider c16 from the row and its lines in mydt2 (pub_電子發票開立), with
    ''' the carrier kind ("3" mobile, "6" member) and number when given. One invoice for several sales (open_one) is issued
    ''' with the first sale for the whole amount; the others record its number and give False without isWrong, so they are
    ''' neither counted nor printed again. A failure is shown here and sets isWrong, which stops the batch.
    ''' </summary>
    Private Function funInvoice_電子發票(ByVal sale As String, ByVal wh As String, ByRef page1 As Integer, ByRef i As Integer, ByVal c16 As Integer, ByRef rNo As String,
                                       Optional ByRef isWrong As Boolean = False, Optional ByVal kind As String = "", Optional ByVal carrier As String = "") As Boolean
        Dim g As DataGridViewCellCollection = DataGridView1.Rows(i).Cells, er As String = "", a As String = ""
        Dim first As Boolean = Not open_one OrElse sale = first_saleno
        Dim remark As String = Trim(g(GC09).Value & "") & If(open_one, " 彙開:" & first_saleno & " $" & money_3, "")
        If pub_電子發票開立(AdoConn1, c16, wh, sale, Trim(g(7).Value & ""), txtC12.Text.Trim, Trim(g(GC44).Value & ""), Trim(g(GC43).Value & ""),
                           If(open_one, If(first, money_1, 0), CDBL_X(g(4).Value)), If(open_one, If(first, money_2, 0), CDBL_X(g(5).Value)), remark,
                           mydt2.Select("銷售單號='" & sale.Replace("'", "''") & "'"), kind, carrier, page1, rNo, a, er, If(open_one, first_saleno, "")) Then Return first
        isWrong = True
        MsgBox_fw(fw("銷售單號:") & sale & vbCrLf2 & er & vbCrLf2 & fw("剩下發票自動停止產生."))
        Return False
    End Function
    ''' <summary>The same for the row of sale; True also for a sale that only joined the first one's invoice.</summary>
    Private Function funInvoice_電子發票_光貿(ByVal sale As String, ByVal wh As String, ByVal c16 As Integer, ByRef rNo As String) As Boolean
        Dim i As Integer = (From r As DataGridViewRow In DataGridView1.Rows Where Trim(r.Cells(1).Value & "") = sale).First.Index, w As Boolean = False
        Return funInvoice_電子發票(sale, wh, 0, i, c16, rNo, w) OrElse Not w
    End Function
End Class
