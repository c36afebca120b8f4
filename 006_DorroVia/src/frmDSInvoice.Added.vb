Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the invoice of one sale modally: myDataFlag "1" issues it. The amounts before tax,
    ''' the tax and the total show in lblC06, lblC07 and lbltotal. le無銷售 opens the no-sale
    ''' invoice menu; ref無銷售開立成功 tells whether such an invoice was issued. True when an
    ''' invoice was issued or voided (GY).
    ''' </summary>
    Public Function gHelp(ByVal by銷售單號 As String, ByVal by客編 As String, ByVal by備註 As String, ByVal byMoney As String, ByVal byTax As String, ByVal byTotal As String, ByVal byDataFlag As String, ByVal byPOS As Boolean, ByVal bySMoney As Double, ByVal byForm As String, ByVal by載具分類 As String, ByVal by載具numeric As String, Optional ByVal le無銷售 As Boolean = False, Optional ByRef ref無銷售開立成功 As Boolean = False) As Boolean
        str銷售單號 = by銷售單號 : str客編 = by客編 : str備註 = by備註
        lblC06.Text = byMoney : lblC07.Text = byTax : lbltotal.Text = byTotal
        myDataFlag = byDataFlag : bPOS = byPOS : douSMoney = bySMoney : mygHelpForm = byForm
        my載具分類 = by載具分類 : my載具numeric = by載具numeric : my無銷售功能開啟 = le無銷售
        GY = False : my無銷售開立成功 = False
        sub_發票明細()
        Me.ShowDialog()
        ref無銷售開立成功 = my無銷售開立成功
        Return GY
    End Function

    ''' <summary>
    ''' The invoice lines into mydt1 and the grid, as frmDSInvoiceBatch lists them: to issue (myDataFlag "1"), the
    ''' sale's services (TBB010, 'A'), goods (TBB011 and TBB011GR, 'B'), freight and total discount (TBB009, 'D');
    ''' otherwise the lines of its issued invoice (TBINVOD).
    ''' </summary>
    Private Sub sub_發票明細()
        If myDataFlag = "1" Then
            mydt1 = SqlP_Table(AdoConn1, "select a.A01 as 銷售單號,'A' as 項目類別代碼,a.C01 as 項目代碼,b.C01 as 項目名稱," & Ft_IIF("a.C22=0", "1", "a.C22") &
                " as 數量,a.C03 as 金額,'' as free,a.C02 as 單價 from TBB010 a,TBA015 b where a.C01=b.A01 and a.C24='' and a.C01<>? and a.C01<>? and a.A01=?" &
                " union all select a.A01,'B',a.C01,b.C01,a.C02,a.C04,b.C59,a.C03 from TBB011 a,TBA011 b where a.C01=b.A01 and a.C17='' and a.A01=?" &
                " union all select a.A01,'B',a.C01,b.C01,a.C02,a.C04,b.C59,a.C03 from TBB011GR a,TBA011 b where a.C01=b.A01 and a.A01=?" &
                " union all select A01,'D','D1','運費',1,C36,'',C36 from TBB009 where C36<>0 and A01=?" &
                " union all select A01,'D','D2','總額折扣',1,C35,'',C35 from TBB009 where C35<>0 and A01=?",
                PuPOS維修品, PuPOS租借品, str銷售單號, str銷售單號, str銷售單號, str銷售單號, str銷售單號)
        Else
            mydt1 = SqlP_Table(AdoConn1, "select b.C17 as 銷售單號,a.C01 as 項目類別代碼,a.C02 as 項目代碼,a.C03 as 項目名稱,a.C04 as 數量,a.C05 as 金額,'' as free,0 as 單價" &
                " from TBINVOD a,TBINVO b where a.A01=b.A01 and b.C10='Y' and b.C17=?", str銷售單號)
        End If
        DataGridView1.DataSource = mydt1
    End Sub

    ''' <summary>Two-part invoice from the printer on PuC74 (type 2), or its void.</summary>
    Private Sub open_2(ByVal Whid As String)
        If PuC74.Trim = "" Then
            MsgBox_fw("未設定二聯發票機接孔，無法開立" & strNewLine2 & "請至上方功能列【發票機設定】設定")
            Exit Sub
        End If
        open_x(Whid, 2)
    End Sub
    ''' <summary>Handwritten invoice (type 0): recorded with the number typed in TxtC19, nothing printed.</summary>
    Private Sub open_h(ByVal Whid As String)
        open_x(Whid, 0)
    End Sub
    Private Sub open_x(ByVal Whid As String, ByVal int2or3 As Integer)
        If str銷售單號.Trim = "" Then Exit Sub
        If CDBL_X(lbltotal.Text) = 0 Then MsgBox_fw("銷售總額為0，無法開立") : Exit Sub
        If myDataFlag = "1" Then
            Dim tmStr As String = funCheckInfo(Whid)
            If tmStr <> "" Then MsgBox_fw(tmStr) : Exit Sub
            Dim N As Integer = 1
            If int2or3 = 2 Then
                N = fun_PrnInvoice2(str銷售單號.Trim, bPOS)
                If N = 0 Then Exit Sub
            End If
            If funInvoice(N, int2or3, Whid) Then GY = True : Me.Close()
        ElseIf funInvoiceX() Then
            GY = True
            MsgBox_fw("發票已作廢")
            Me.Close()
        End If
    End Sub

    ''' <summary>The valid sales invoice (C16 = c16) by its number, or for this sale when the number is "".</summary>
    Private Function get_電子發票(ByVal str發票號碼 As String, ByVal c16 As Integer, ByVal cWhat As String) As DataRow
        Dim dt As DataTable
        If str發票號碼 = "" Then
            dt = SqlTableP(AdoConn1, "select a.* from TBINVO a where a.C10='Y' and a.C17=? and exists(select * from TBINVOD b where b.A01=a.A01 and b.C01='C')", str銷售單號)
        Else
            dt = SqlTableP(AdoConn1, "select * from TBINVO where C10='Y' and C19=?", str發票號碼)
        End If
        If dt.Rows.Count = 0 Then Throw New Exception(fw("發票資料已作廢."))
        If CINT_X(dt.Rows(0)("C16")) <> c16 Then Throw New Exception(fw("非電子發票開立") & vbCrLf2 & fw("無法使用電子發票" & cWhat & "!!"))
        Return dt.Rows(0)
    End Function
    ''' <summary>The provider's two keys for the seller C18: the shared ones when PuC109 is "B".</summary>
    Private Sub get_電子發票帳號(ByVal c18 As String, ByVal c16 As Integer, ByRef rCode As String, ByRef rID As String)
        If PuC109 = "B" Then
            rCode = If(c16 = 5, PuC283, PuC393) : rID = If(c16 = 5, PuC284, PuC394)
        Else
            Dim dt As DataTable = SqlTableP(AdoConn1, If(c16 = 5, "select C283,C284", "select C393,C394") & " from TBA001WHM where A01=?", c18)
            rCode = Trim(dt.Rows(0)(0) & "") : rID = Trim(dt.Rows(0)(1) & "")
        End If
    End Sub

    Private Function fun電子發票_作廢(ByVal str發票號碼 As String) As Boolean
        Return fun電子發票_作廢X(str發票號碼, 5)
    End Function
    Private Function fun電子發票_作廢_光貿(ByVal str發票號碼 As String) As Boolean
        Return fun電子發票_作廢X(str發票號碼, 6)
    End Function
    ''' <summary>Voids the invoice here and at the provider (5 first, 6 the second one) in one transaction.</summary>
    Private Function fun電子發票_作廢X(ByVal str發票號碼 As String, ByVal c16 As Integer) As Boolean
        Dim err As String = ""
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Dim r As DataRow = get_電子發票(str發票號碼, c16, "作廢")
            If Not get_發票可作廢折讓日期(Trim(r("A01")), err) Then Throw New Exception(err)
            SqlExecP(AdoConn1, "update TBINVO set C10='N',C13=" & Ft_getdate() & ",C26=?,C27=? where A01=?", getDay_yyyy_MM_dd(), getDay_yyyy_MM_dd_HH_mm_ss(), Trim(r("A01")))
            Dim cCode As String = "", cID As String = ""
            get_電子發票帳號(Trim(r("C18")), c16, cCode, cID)
            Dim ok As Boolean
            If c16 = 5 Then
                Dim dtV As New DataTable
                For Each c As String In {"id", "cancelReason", "returnTaxDocumentNumber", "remark"}
                    dtV.Columns.Add(c, GetType(String))
                Next
                dtV.Rows.Add(Trim(r("C19")), "作廢", "", Microsoft.VisualBasic.Left(txtC09.Text.Trim, 150))
                ok = New EZInvoice.InvoiceClient().fun_Del_Invoice(dtV, pub電子發票_Url, cCode, cID, "", "", err)
            Else
                Dim dt1 As New DataTable
                dt1.Columns.Add("CancelInvoiceNumber", GetType(String))
                dt1.Rows.Add(Trim(r("C19")))
                ok = New EZInvoice.amegoClass().fun_jsonc0501(pub電子發票_Url_光貿, cCode, cID, dt1, err)
            End If
            If Not ok Then Throw New Exception(err)
            AdoConn1.objCmd.Transaction.Commit()
            Return True
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Function fun電子發票_折讓(ByVal strC24 As String, ByRef referrmsg As String) As Boolean
        Return fun電子發票_折讓X(strC24, 5, referrmsg)
    End Function
    Private Function fun電子發票_折讓_光貿(ByVal strC24 As String, ByRef referrmsg As String) As Boolean
        Return fun電子發票_折讓X(strC24, 6, referrmsg)
    End Function
    ''' <summary>
    ''' Grants an allowance of strC24 on this sale's invoice at the provider and records it as the
    ''' cancel functions read it back: TBB173 (A01 allowance, C04 invoice A01, C16 type, C17 sale,
    ''' C18 seller, C21 provider's allowance number) and TBINVO.C21 = 'Y'.
    ''' </summary>
    Private Function fun電子發票_折讓X(ByVal strC24 As String, ByVal c16 As Integer, ByRef referrmsg As String) As Boolean
        referrmsg = ""
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Dim r As DataRow = get_電子發票("", c16, "折讓")
            If Not get_發票可作廢折讓日期(Trim(r("A01")), referrmsg) Then Throw New Exception(referrmsg)
            Dim cCode As String = "", cID As String = "", no As String = "", d As String = "", item As String = ""
            get_電子發票帳號(Trim(r("C18")), c16, cCode, cID)
            Dim VA01 As String = Get_Number("TBB173", "A01", 10, AdoConn1)
            Dim ok As Boolean
            If c16 = 5 Then
                ok = New EZInvoice.InvoiceClient().fun_add_Allowance(pub電子發票_Url, cCode, cID, Trim(r("C19")), CINT_X(strC24), no, d, item, referrmsg)
            Else
                no = VA01
                ok = New EZInvoice.amegoClass().fun_jsond0401(pub電子發票_Url_光貿, cCode, cID, no, Trim(r("C19")), CINT_X(strC24), referrmsg)
            End If
            If Not ok Then Throw New Exception(referrmsg)
            SqlExecP(AdoConn1, "insert into TBB173(A01,C04,C16,C17,C18,C21) values(?,?,?,?,?,?)", VA01, Trim(r("A01")), c16, str銷售單號, Trim(r("C18")), no)
            SqlExecP(AdoConn1, "update TBINVO set C21='Y' where A01=?", Trim(r("A01")))
            AdoConn1.objCmd.Transaction.Commit()
            Return True
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            referrmsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The sale's date as yyyyMMdd, the day its invoice is dated by default; rFlag gets an error text.</summary>
    Private Sub get_發票開立日期(ByRef str開立日期 As String, ByRef rFlag As String)
        rFlag = ""
        Dim d As String = SqlValueP(AdoConn1, "select C01 from TBB009 where A01=?", str銷售單號)
        If IsDate(d) Then str開立日期 = CDate(d).ToString("yyyyMMdd") Else str開立日期 = "" : rFlag = d
    End Sub

    ''' <summary>Issues this sale's e-invoice at provider c16 (5 or 6) from the screen (pub_電子發票開立); rNo the invoice number,
    ''' rA01 its record. A failure is shown here, since the callers then only keep the form open.</summary>
    Private Function funInvoice_電子發票(ByVal page1 As Integer, ByVal Whid As String, ByVal c16 As Integer, ByRef rNo As String, Optional ByRef rA01 As String = "") As Boolean
        Dim er As String = ""
        If pub_電子發票開立(AdoConn1, c16, Whid, str銷售單號, txtC01.Text.Trim, txtC12.Text.Trim, TxtC02.Text.Trim, txtC03.Text.Trim, CDBL_X(lblC06.Text),
                           CDBL_X(lblC07.Text), txtC09.Text.Trim, mydt1.Rows, my載具分類, my載具numeric, page1, rNo, rA01, er) Then Return True
        MsgBox_fw(er)
        Return False
    End Function
    Private Function funInvoice_電子發票_光貿(ByVal page1 As Integer, ByVal Whid As String, ByVal c16 As Integer, ByRef rNo As String, Optional ByRef rA01 As String = "") As Boolean
        Return funInvoice_電子發票(page1, Whid, c16, rNo, rA01)
    End Function
End Class
