Imports System.Drawing.Printing
Partial Module Fun_Print
    ''' <summary>Prints the document on its printer; bolQuiet prints without the page-progress window (labels, slips in a row).</summary>
    Public Sub PrintDocument_print(ByRef doc As PrintDocument, Optional ByVal bolQuiet As Boolean = False)
        Try
            If bolQuiet Then doc.PrintController = New StandardPrintController
            doc.Print()
        Catch ex As Exception
            MsgBox_fw(fw("列印失敗:") & " " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' How the custom Excel template of document tb (TBA123.C02) is filled: "A" and "C" by Excel (rFormat3 True for "C",
    ''' fun_Exceldefprn3), anything else by NPOI (True).
    ''' </summary>
    Public Function pub_套印跑法(ByVal tb As String, ByRef rFormat3 As Boolean) As Boolean
        Dim mode As String = SqlP_Get(AdoConn1, "select C02 from TBA123 where A01=?", tb.Trim)
        rFormat3 = mode = "C"
        Return mode <> "A" AndAlso mode <> "C"
    End Function

    ''' <summary>e-invoice PDF style of the mail (PuC400): A4 2, A5 3, default 1.</summary>
    Public Function fun_電子發票mail格式() As Integer
        Return If(PuC400 = "A", 2, If(PuC400 = "C", 3, 1))
    End Function
    ''' <summary>Download style (PuC421) of the invoice PDF at the second provider for a buyer with a tax ID; 0 (whole A4) without.</summary>
    Public Function fun_電子發票mail格式_光貿(ByVal taxID As String) As Integer
        Return If(taxID.Trim = "", 0, CINT_X(PuC421))
    End Function

    ''' <summary>The sale's customer (TBB009.C04) must have an e-mail address (TBA037.C14) to mail the invoice to.</summary>
    Public Function fun_chack_SalesOrder_InvMail(ByVal saleNo As String, ByRef rErr As String) As Boolean
        If SqlP_Get(AdoConn1, "select b.C14 from TBB009 a inner join TBA037 b on a.C04=b.A01 where a.A01=?", saleNo.Trim) <> "" Then Return True
        rErr = "銷售單號:" & saleNo & vbCrLf2 & "顧客未輸入E-Mail，無法寄送發票。"
        Return False
    End Function

    ''' <summary>Mails the invoice PDF (Temp\invoice.pdf) to the sale's customer from the shop's address.</summary>
    Public Function fun_SalesMail(ByVal saleNo As String, ByVal invoice As String, ByRef rErr As String) As Boolean
        If Not fun_chack_SalesOrder_InvMail(saleNo, rErr) Then Return False
        Dim mailTo As String = SqlP_Get(AdoConn1, "select b.C14 from TBB009 a inner join TBA037 b on a.C04=b.A01 where a.A01=?", saleNo.Trim)
        Dim pdf As String = Application.StartupPath & String.Format("\Temp\{0}.pdf", invoice.Trim)
        Dim acc As DataRow = If(mail_list.Rows.Count > 0, mail_list.Rows(0), Nothing)
        Dim pw As String = If(acc IsNot Nothing AndAlso mail_list.Columns.Contains("C03"), acc("C03") & "", "")
        Return UserSendEMail(fw("電子發票開立通知") & " " & invoice, fw("銷售單號:") & saleNo & "<br>" & fw("發票號碼:") & invoice,
                             PuStoreMail, PuStoreMail, pw, PuStoreName, mailTo, If(IO.File.Exists(pdf), pdf, ""), rErr)
    End Function

    ''' <summary>A member carrier can be issued only with the e-invoice account of the warehouse set (PuC283/PuC284, or TBA001WHM.C283/C284).</summary>
    Public Function pub_ck_會員載具_Apply_boolean(ByRef DB As EZTSlogic.ClassDB, ByVal whID As String, ByRef rErr As String) As Boolean
        Dim ok As Boolean = If(PuC109 = "B", PuC283.Trim <> "" AndAlso PuC284.Trim <> "",
                               SqlP_Get(DB, "select A01 from TBA001WHM where A01=? and C283<>'' and C284<>''", whID.Trim) <> "")
        If Not ok Then rErr = fw("未設定電子發票帳號，無法開立會員載具:") & " " & whID
        Return ok
    End Function
End Module
