Partial Public Class frmDSInvoiceSaveM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the stored-value invoice of one sale (its amount bySMoney) modally, as
    ''' frmDSInvoice.gHelp does; True when an invoice was issued (GY).
    ''' </summary>
    Public Function gHelp(ByVal by銷售單號 As String, ByVal by客編 As String, ByVal by備註 As String, ByVal bySMoney As Double, ByVal byDataFlag As String, ByVal byPOS As Boolean, ByVal byForm As String, ByVal by載具分類 As String, ByVal by載具numeric As String) As Boolean
        str銷售單號 = by銷售單號
        douSMoney = bySMoney : myDataFlag = byDataFlag : bPOS = byPOS : mygHelpForm = byForm
        my載具分類 = by載具分類 : my載具numeric = by載具numeric
        GY = False
        Me.ShowDialog()
        Return GY
    End Function

    ''' <summary>
    ''' The invoice lines into mydt1 and the grid, in frmDSInvoice's first six columns: to issue (myDataFlag "1"), the one
    ''' stored-value line (項目類別代碼 "C", the lines the print keeps) of the total, named as in 儲值發票設定 (txtC310, else
    ''' the setting PuC310); otherwise the "C" lines of the sale's issued invoice (TBINVOD).
    ''' </summary>
    Private Sub sub_發票明細()
        If myDataFlag = "1" Then
            mydt1 = New DataTable
            For Each c As String In {"銷售單號", "項目類別代碼", "項目代碼", "項目名稱", "數量", "金額"}
                mydt1.Columns.Add(c)
            Next
            mydt1.Rows.Add(str銷售單號, "C", "", If(txtC310.Text.Trim <> "", txtC310.Text.Trim, PuC310), 1, CDBL_X(lbltotal.Text))
        Else
            mydt1 = SqlP_Table(AdoConn1, "select b.C17 as 銷售單號,a.C01 as 項目類別代碼,a.C02 as 項目代碼,a.C03 as 項目名稱,a.C04 as 數量,a.C05 as 金額" &
                " from TBINVOD a,TBINVO b where a.A01=b.A01 and b.C10='Y' and a.C01='C' and b.C17=?", str銷售單號)
        End If
        DataGridView1.DataSource = mydt1
    End Sub

    ''' <summary>TBINVO.C16: how an invoice was issued.</summary>
    Private Enum myInvoiceType
        手開發票 = 0
        二聯發票 = 2
        三聯發票 = 3
    End Enum
    ''' <summary>What the provider's PDF carries beside the invoice (the t= argument).</summary>
    Private Enum EM_PRODUCE_CODE_TYPE
        什麼都沒有 = 0
    End Enum

    ''' <summary>
    ''' An invoice issued on stored value books its tax: a "V" income record of the sale with the
    ''' invoice's tax (TBINVO.C07) on the business-tax account. A void removes it (fun_DelTBB012 "V").
    ''' </summary>
    Private Sub pub_tax_V(ByRef DB As EZTSlogic.ClassDB, ByVal strInvoice As String, ByVal str銷售 As String, ByVal title As String)
        Dim dt As DataTable = SqlTableP(DB, "select C01,C07,C18,C19 from TBINVO where C10='Y' and (A01=? or C19=?)", strInvoice, strInvoice)
        If dt.Rows.Count = 0 OrElse CDBL_X(dt.Rows(0)("C07")) = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0), x As String = ""
        sub_OtherMather(DB, x, Trim(r("C01") & ""), "1", r("C07") & "", r("C07") & "", "SysTem", PuTBB012發票, str銷售, Trim(r("C18") & ""), "")
        sub_OtherInData(DB, x, DB.puAC_Ce_營業稅額, fw(title) & ":" & str銷售 & Space(1) & fw("發票:") & Trim(r("C19") & ""), r("C07") & "", True)
        If x.Trim <> "" Then sub_OtherMatherUpSum(DB, x)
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
