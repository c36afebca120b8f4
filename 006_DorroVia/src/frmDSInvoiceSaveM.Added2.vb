Partial Public Class frmDSInvoiceSaveM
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
End Class
