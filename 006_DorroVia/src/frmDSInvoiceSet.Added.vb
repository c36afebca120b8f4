Partial Public Class frmDSInvoiceSet

    ''' <summary>The PDF reader kind (ComboPDFType) is kept in the ini file, as the invoice paper is.</summary>
    Private Sub ini_write_ALL()
        ini_rw("MIDEREL", "PDFTYPE", ComboPDFType.SelectedValue & "", True, True)
        Fun_Days.puCPDF位元 = ComboPDFType.SelectedValue & ""
    End Sub
    Private Sub ini_read_ALL()
        Dim v As String = ""
        If ini_rw("MIDEREL", "PDFTYPE", v, False, True) AndAlso v <> "" Then
            ComboPDFType.SelectedValue = v : Fun_Days.puCPDF位元 = v
        End If
    End Sub

    ''' <summary>Only the settings of the invoice kind in use (PuC111) are shown: A two-part, B three-part, D VAT, E/F electronic, H 光貿.</summary>
    Private Sub sub2or3()
        Panel_2.Visible = PuC111 = "A"
        Panel_3.Visible = PuC111 = "B"
        Panel_B.Visible = PuC111 = "D"
        Panel_INV.Visible = PuC111 = "E" OrElse PuC111 = "F"
        Panel_光貿.Visible = PuC111 = "H"
    End Sub

    ''' <summary>The e-invoice steps: shown until an approved tax ID (C283) is kept, then only its logo and options.</summary>
    Private Sub INV_SET()
        Panel_INV.Visible = True : Panel_INV.BringToFront()
        Dim todo As Boolean = PuC283.Trim = ""
        For Each c As Control In {Label7, LinkLabel4, LinkLabel1, Label3, Button4, Label4}
            c.Visible = todo
        Next
        TxtC283.Text = PuC283
    End Sub

    ''' <summary>The test invoice's header: this site's company data (TBA001WH) and a dummy number.</summary>
    Private Sub subGetTbx()
        tbx = SqlTableP(AdoConn1, "select '1234567890' as A01,'' as 發票抬頭,'' as 統一編號,? as 發票時間,'' as 發票備註,C250 as 營業地址,C02 as 公司電話,C72 as 公司名稱,C37 as 公司統編 from TBA001WH where A01=?",
                        Format(Now, "yyyy/MM/dd HH:mm"), PuWarehouse)
    End Sub

    ''' <summary>Test slip on the two-part invoice printer (serial port PuC74); 1 when it was sent.</summary>
    Private Function fun_Test2Invoice() As Integer
        Dim sp As New IO.Ports.SerialPort, s As String = "", r As String = ""
        Try
            subGetTbx()
            If Not PrnInvoiceHead2(tbx, s, 1) Then Return 0
            Iv2_ready(sp, PuC74, r)
            Iv2_sendall(sp, s & LineS(1) & fw("測試列印成功") & LineS(1) & fw("此聯作廢") & LineS(8))
            Return 1
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
            Return 0
        Finally
            If sp.IsOpen Then sp.Close()
        End Try
    End Function

    ''' <summary>Test page of the VAT invoice on the default printer; 1 when it was printed.</summary>
    Private Function fun_Test4Invoice() As Integer
        Dim s As String = ""
        Try
            subGetTbx()
            If Not PrnInvoiceHead(tbx, s, 1) Then Return 0
            prPrintStr = s & LineS(1) & fw("測試列印成功") & LineS(1) & fw("此聯作廢")
            PrintDocument1.Print()
            Return 1
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
            Return 0
        End Try
    End Function
End Class
