Partial Public Class frmDSInvoiceSet

    ''' <summary>
    ''' Takes the chosen invoice kind as PuC111, which FormClosed writes out with the other
    ''' settings, and shows the shared invoice-printer options only for kind A, as Load does.
    ''' </summary>
    Private Sub ComboC111_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC111.SelectionChangeCommitted
        PuC111 = Fun_App10.Trim(ComboC111.SelectedValue & "")
        Dim bA As Boolean = (PuC111 = "A")
        ComboC233.Visible = bA
        LabelC233.Visible = bA
        ComboC243.Visible = bA
        ComboC313.Visible = bA
        Lab313.Visible = bA
    End Sub

    ''' <summary>
    ''' Saves one invoice setting the moment its box is committed, as frmCCardSet's combos do: store
    ''' settings C01-C250 in TBA001WH and C251-C699 in TBA001WHM, shared ones in TBA001 (C700-C770)
    ''' and TBA001M (C771 on), where the settings loaders read them. An empty or unchanged value writes nothing.
    ''' </summary>
    Private Function SaveSet(ByVal col As String, ByVal value As String, ByRef puValue As String) As String
        value = Trim(value & "")
        If value = "" OrElse value = puValue Then Return value
        Dim n As Integer = CInt(col.Substring(1))
        If n >= 700 Then
            SqlExecP(AdoConn1, "Update " & IIf(n >= 771, "TBA001M", "TBA001") & " Set " & col & "=?", value)
        Else
            SqlExecP(AdoConn1, "Update " & IIf(n <= 250, "TBA001WH", "TBA001WHM") & " Set " & col & "=? where A01=?", value, PuWarehouse)
        End If
        puValue = value
        Return value
    End Function

    Private Sub ComboC73_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC73.SelectionChangeCommitted
        SaveSet("C73", ComboC73.SelectedValue, PuC73)
        ComboBox1.SelectedValue = PuC73   'the test box shows the same three-part printer
    End Sub

    Private Sub ComboC74_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC74.SelectionChangeCommitted
        SaveSet("C74", ComboC74.SelectedValue, PuC74)
    End Sub

    Private Sub ComboC112_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC112.SelectionChangeCommitted
        SaveSet("C112", ComboC112.SelectedValue, PuC112)
    End Sub

    Private Sub ComboC233_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC233.SelectionChangeCommitted
        SaveSet("C233", ComboC233.SelectedValue, PuC233)
    End Sub

    Private Sub ComboC243_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC243.SelectionChangeCommitted
        SaveSet("C243", ComboC243.SelectedValue, PuC243)
    End Sub

    Private Sub ComboC313_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC313.SelectionChangeCommitted
        SaveSet("C313", ComboC313.SelectedValue, PuC313)
    End Sub

    ''' <summary>Mode D (OPEN POINT) has no A4/A5 choice: C324 and its label hide, as in Load.</summary>
    Private Sub ComboC276_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC276.SelectionChangeCommitted
        SaveSet("C276", ComboC276.SelectedValue, PuC276)
        ComboC324.Visible = (PuC276 <> "D")
        Label12.Visible = ComboC324.Visible
    End Sub

    ''' <summary>C277 and C278 each have a box on both panels; the other box follows.</summary>
    Private Sub ComboC277_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC277.SelectionChangeCommitted, ComboC277S.SelectionChangeCommitted
        SaveSet("C277", CType(sender, ComboBox).SelectedValue, PuC277)
        ComboC277.SelectedValue = PuC277 : ComboC277S.SelectedValue = PuC277
    End Sub

    Private Sub ComboC278_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC278.SelectionChangeCommitted, ComboC278S.SelectionChangeCommitted
        SaveSet("C278", CType(sender, ComboBox).SelectedValue, PuC278)
        ComboC278.SelectedValue = PuC278 : ComboC278S.SelectedValue = PuC278
    End Sub

    Private Sub ComboC285_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC285.SelectionChangeCommitted
        SaveSet("C285", ComboC285.SelectedValue, PuC285)
    End Sub

    Private Sub ComboC324_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC324.SelectionChangeCommitted
        SaveSet("C324", ComboC324.SelectedValue, PuC324)
    End Sub

    Private Sub ComboC399_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC399.SelectionChangeCommitted
        SaveSet("C399", ComboC399.SelectedValue, PuC399)
    End Sub

    Private Sub ComboC400_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC400.SelectionChangeCommitted
        SaveSet("C400", ComboC400.SelectedValue, PuC400)
    End Sub

    Private Sub ComboC416_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC416.SelectionChangeCommitted
        SaveSet("C416", ComboC416.SelectedValue, PuC416)
    End Sub

    Private Sub ComboC761_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC761.SelectionChangeCommitted
        SaveSet("C761", ComboC761.SelectedValue, PuC761)
    End Sub

    Private Sub ComboC800_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC800.SelectionChangeCommitted
        SaveSet("C800", ComboC800.SelectedValue, PuC800)
    End Sub

    ''' <summary>The PDF reader kind is kept in the ini file, where fun_LoadOption reads it back with its paths.</summary>
    Private Sub ComboPDFType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboPDFType.SelectionChangeCommitted
        Dim s1 As String = Trim(ComboPDFType.SelectedValue & "")
        ini_rw("frmDSInvoiceSet", "ComboPDFType", s1, True, True)
        If s1 = "64" Then
            PuCPDF位元 = "64" : puCPDFexeName = "Acrobat.exe"
            pucFDFfineNot = "C:\Program Files\Adobe\Acrobat DC"
            puCPDFfine = pucFDFfineNot & "\Acrobat\Acrobat.exe"
        Else
            PuCPDF位元 = "32" : puCPDFexeName = "AcroRd32.exe"
            pucFDFfineNot = "C:\Program Files (x86)\Adobe\Acrobat Reader DC"
            puCPDFfine = pucFDFfineNot & "\Reader\AcroRd32.exe"
        End If
    End Sub

    ''' <summary>Step 3: prints the sample e-invoice on the chosen receipt printer with this account.</summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click, Label3.Click
        Dim msg As String = ""
        If Fun_PrintEInv.fun_prn電子發票_USBPOS_TEST(TxtC283.Text.Trim, PuC284, ComboC285.SelectedValue & "", CKC279.Checked, CKC312.Checked, msg) Then
            MsgBox_fw("測試 電子發票 送出資料成功!" & strNewLine2 & "請檢查您有無正常印出發票")
        Else
            MsgBox_fw("測試 電子發票 列印失敗!" & strNewLine2 & msg)
        End If
    End Sub

    ''' <summary>Step 4: keeps the approved tax ID (C283) and sets the e-invoice up with it.</summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        If TxtC283.Text.Trim = "" Then
            MsgBox_fw("請輸入通過申請的統一編號")
            Exit Sub
        End If
        SaveSet("C283", TxtC283.Text, PuC283)
        Call INV_SET()
    End Sub

    ''' <summary>Sends a short test slip straight to the thermal printer at the IP in TxtC395 (raw port 9100, as Fun_PrintEInv prints).</summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Not IsValidIPAddress(TxtC395.Text.Trim) Then
            MsgBox_fw("熱感出單機IP，不是有效的 IP 地址。格式如 192.168.0.100")
            Exit Sub
        End If
        Try
            Using c As New System.Net.Sockets.TcpClient(TxtC395.Text.Trim, 9100)
                Dim b() As Byte = System.Text.Encoding.Default.GetBytes(fw("測試列印成功") & vbLf & vbLf & vbLf)
                c.GetStream().Write(b, 0, b.Length)
            End Using
            MsgBox_fw("測試 感熱 送出資料成功!" & strNewLine2 & "請檢查您有無正常印出")
        Catch ex As Exception
            MsgBox_fw("測試 感熱 列印失敗!" & strNewLine2 & ex.Message)
        End Try
    End Sub

    ''' <summary>Step 1: opens the e-invoice site, where the test invoice is taken.</summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked, LinkLabel9.LinkClicked
        Fun_Days.GetWeb(pub電子發票_Url, False)
    End Sub

    ''' <summary>Step 2: sets the e-invoice up (INV_SET, as Load does for kinds E and F).</summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Call INV_SET()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>Tells the size of the logo the e-invoice prints (the picture the site holds for this tax ID).</summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If PictureBox1.Image Is Nothing Then
            MsgBox_fw("尚無 LOGO 圖")
        Else
            MsgBox_fw("LOGO 圖 " & PictureBox1.Image.Width & " x " & PictureBox1.Image.Height)
        End If
    End Sub

    ''' <summary>Fetches the logo again from the e-invoice site, as Load does.</summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If TxtC283.Text.Trim = "" Then Exit Sub
        Try
            PictureBox1.Image = System.Drawing.Image.FromStream(System.Net.WebRequest.Create(pub電子發票_Url & "/Files/" & TxtC283.Text.Trim & ".jpg").GetResponse().GetResponseStream())
        Catch ex As Exception
            PictureBox1.Image = Nothing
        End Try
    End Sub

    ''' <summary>The three-part test slip (fun_Test3Invoice) is drawn as one block.</summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.DrawString(prPrintStr, New Font(PrintFont, 10), Brushes.Black, 10.0F, 20.0F)
    End Sub

End Class
