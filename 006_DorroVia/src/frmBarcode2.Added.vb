Partial Public Class frmBarcode2

    ''' <summary>The label rows (tbG: 商品條碼 TBA011.C30 or "none", 商品代碼, 商品名稱, 標價 C09, 量) of the items that sql gives (A01, Qty),
    ''' added to the grid; the first is previewed.</summary>
    Private Sub pri_AddLabels(ByVal sql As String, ByVal ParamArray values() As Object)
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select case when rtrim(" & Ft_IIF_Isnull("b.C30", "''") & ")='' then 'none' else rtrim(b.C30) end as 商品條碼," &
                                         "rtrim(b.A01) as 商品代碼,rtrim(b.C01) as 商品名稱,b.C09 as 標價,q.Qty as 量 from (" & sql & ") q inner join TBA011 b on q.A01=b.A01", values)
        If tbG.Columns.Count = 0 Then tbG = dt.Clone : DataGrid1.DataSource = tbG
        For Each r As DataRow In dt.Rows
            r("量") = Math.Max(1, CINT_X(r("量")))
            tbG.ImportRow(r)
        Next
        ldg2.Text = tbG.Rows.Count.ToString
        If tbG.Rows.Count > 0 Then loadlabal(0)
    End Sub
    ''' <summary>The items of document TextBoxIN: purchase orders (TBB023, quantity C03) from the purchase screens, goods received (TBB015, C04) otherwise.</summary>
    Private Sub subin()
        If TextBoxIN.Text.Trim = "" Then Exit Sub
        If Owner IsNot Nothing AndAlso Owner.Name.StartsWith("frmPurchase") Then
            pri_AddLabels("select C01 as A01,C03 as Qty from TBB023 where A01=?", TextBoxIN.Text.Trim)
        Else
            pri_AddLabels("select C01 as A01,C04 as Qty from TBB015 where A01=?", TextBoxIN.Text.Trim)
        End If
    End Sub
    ''' <summary>The item of the bar code scanned into TextBoxBA, one label.</summary>
    Private Sub subba()
        If TextBoxBA.Text.Trim = "" Then Exit Sub
        pri_AddLabels("select A01,1 as Qty from TBA011 where C30=?", TextBoxBA.Text.Trim)
        TextBoxBA.Text = ""
    End Sub
    ''' <summary>The items of the sale txtChange (TBB011, quantity C02).</summary>
    Private Sub subChange()
        pri_AddLabels("select C01 as A01,C02 as Qty from TBB011 where A01=?", txtChange.Text.Trim)
    End Sub
    ''' <summary>The items of the transfer txtTRansfer (TBB108, quantity C02).</summary>
    Private Sub subTRansfer()
        pri_AddLabels("select C01 as A01,C02 as Qty from TBB108 where A01=?", txtTRansfer.Text.Trim)
    End Sub
    ''' <summary>The items handed in by gHelp (mydtItem: A01, Qty).</summary>
    Private Sub subitem()
        For Each r As DataRow In mydtItem.Rows
            pri_AddLabels("select A01," & CINT_X(If(mydtItem.Columns.Contains("Qty"), r("Qty"), 1)) & " as Qty from TBA011 where A01=?", Trim(r("A01") & ""))
        Next
    End Sub
    ''' <summary>The items X1 (a quoted, comma-separated list of codes); with my_展開多條碼 each of their extra bar codes (TBA011PrTyX C05) too.</summary>
    Private Sub AddBarcode(ByRef X1 As String)
        pri_AddLabels("select A01,1 as Qty from TBA011 where A01 in (" & X1 & ")")
        If Not my_展開多條碼 Then Exit Sub
        For Each r As DataRow In SqlP_Table(AdoConn1, "select rtrim(C05) as 商品條碼,rtrim(A01) as 商品代碼,rtrim(C01) as 商品名稱,C02 as 標價,1 as 量 from TBA011PrTyX where A01 in (" & X1 & ") and C05<>''").Rows
            tbG.ImportRow(r)
        Next
        ldg2.Text = tbG.Rows.Count.ToString
    End Sub

    ''' <summary>The top line of the label as ComboC205 sets it (B name, A code, C code at the left and name, D code above name); the left
    ''' line shows only for C.</summary>
    Private Sub check1()
        LabelLEFT.Visible = (ComboC205.SelectedValue & "") = "C"
    End Sub
    ''' <summary>The preview of label row i: its bar code picture (code 128/39 or PDF417 as ComboBoxTYPE), the name/code line (Checkpro),
    ''' the price (Checkpri) and the logo (CheckBoxPIC).</summary>
    Private Sub loadlabal(ByVal i As Integer)
        If i < 0 OrElse i >= tbG.Rows.Count Then Exit Sub
        Dim r As DataRow = tbG.Rows(i)
        Dim code As String = r(1) & "", name As String = r(2) & ""
        check1()
        Select Case ComboC205.SelectedValue & ""
            Case "A" : LabelTOP.Text = code
            Case "C" : LabelLEFT.Text = code : LabelTOP.Text = name
            Case "D" : LabelTOP.Text = code & vbCrLf & name
            Case Else : LabelTOP.Text = name
        End Select
        LabelTOP.Visible = Checkpro.Checked
        LabelDOWN.Text = "$" & FormatRound(r(3), False, False)
        LabelDOWN.Visible = Checkpri.Checked
        If (ComboBoxTYPE.SelectedValue & "") = barcode_pdf417 Then SHOWPIC_pdf417(r(0) & "") Else SHOWPIC_128(r(0) & "")
        If CheckBoxPIC.Checked Then load_pic(PictureBoxLogo)
        ldg5.Text = (i + 1).ToString
    End Sub

    ''' <summary>Prints the labels: each row of tbG as many times as its 量.</summary>
    Private Sub sub1(ByVal e As System.ComponentModel.DoWorkEventArgs)
        For xi As Integer = 0 To tbG.Rows.Count - 1
            If BackgroundWorker1.CancellationPending Then e.Cancel = True : Exit Sub
            BackgroundWorker1.ReportProgress(xi + 1)
            For xj As Integer = 1 To CINT_X(tbG.Rows(xi)(4))
                PrintDocument1.Print()
            Next
        Next
    End Sub
End Class
