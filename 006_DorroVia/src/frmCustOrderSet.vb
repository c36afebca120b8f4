Public Class frmCustOrderSet
    Dim lReturn As Boolean = False
    Dim myRows As New DataTable
    ''' <summary>The fields of the quotation imports' layout (TBA001.C732) in its order, as their screens title them: the start row, then Combo1..Combo26.</summary>
    Private Shared ReadOnly QuotationFields() As String = {"從第幾橫列開始匯入", "訂單日期", "訂購人", "訂購人行動電話", "訂購人電話", "收件人", "收件人行動電話", "收件人電話", "郵遞區號", "收件地址", "服務員", "訂金", "運費", "折扣",
        "訂單備註", "訂購商品", "商品數量", "商品單價", "訂購服務", "服務單價", "服務數量", "物流方式", "統一編號", "發票抬頭", "收款方式", "Email", "預計出貨日"}
    Private Sub frmCustOrderSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' 自訂格式 of a sheet import, kept where the import reads it: an import that takes its layout through setCol
    ''' (fun_ExcelColSet: TBA169/TBA170 of form cForm) gets the program's layout editor afrmTExcel3 for cForm; the quotation
    ''' imports (TBB009L) their layout PuC732 (TBA001.C732: the start row 1-10, then the column A-Z, or blank, of each field);
    ''' the others (customer, item, supplier) the column letter (C03) of each field of table cTable in TBA129. Saved on 確定.
    ''' True when the layout was saved.
    ''' </summary>
    Public Function gHelp(ByVal cTable As String, ByVal cForm As String, ByVal cFlag As String) As Boolean
        TxtC01.Text = cTable
        If Owner IsNot Nothing AndAlso Owner.GetType.GetMethod("setCol", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public) IsNot Nothing Then
            Dim leUp As Boolean = False
            Dim f As New afrmTExcel3 With {.Owner = Owner}
            f.gHelp(cForm, leUp)
            Return leUp
        End If
        If cTable = "TBB009L" Then
            Dim v() As String = If(PuC732 = "", ("2," & String.Join(",", Enumerable.Range(0, 26).Select(Function(i) Chr(65 + i)))), PuC732).Split(","c)
            myRows = New DataTable
            myRows.Columns.Add("A02") : myRows.Columns.Add("C02") : myRows.Columns.Add("C03")
            For i As Integer = 0 To UBound(QuotationFields)
                myRows.Rows.Add(i, fw(QuotationFields(i)), If(i <= UBound(v), v(i), ""))
            Next
        Else
            Try
                myRows = SqlTableP(AdoConn1, "select A02,C02,C03 from TBA129 where A01=? order by A02", cTable)
            Catch ex As Exception
                ShowMsg(Me, ex, Err, "", False)
                Return False
            End Try
        End If
        DataGridView1.DataSource = myRows
        ShowDialog()
        Return lReturn
    End Function

    ''' <summary>Only the column letters are keyed.</summary>
    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.ReadOnly = c.DataPropertyName <> "C03"
        Next
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        DataGridView1.EndEdit()
        If TxtC01.Text = "TBB009L" Then
            Dim v() As String = myRows.Rows.Cast(Of DataRow).Select(Function(r) Trim(r("C03") & "").ToUpper).ToArray
            If CINT_X(v(0)) < 1 OrElse CINT_X(v(0)) > 10 OrElse v.Skip(1).Any(Function(x) x <> "" AndAlso Not x Like "[A-Z]") Then
                MsgBox_fw("起始列請輸入 1 到 10，欄位請輸入 A 到 Z 或空白", MsgBoxStyle.OkOnly, "") : Exit Sub
            End If
            If v(1) = "" Then MsgBox_fw("訂單日期一定要輸入", MsgBoxStyle.OkOnly, "") : Exit Sub
            v(0) = CINT_X(v(0)).ToString
            Dim layout As String = String.Join(",", v)
            If layout <> PuC732 Then
                UpTBA001("C732", layout, False)
                PuC732 = layout
            End If
            lReturn = True
            Close()
            Exit Sub
        End If
        Try
            For Each r As DataRow In myRows.Rows
                SqlExecP(AdoConn1, "update TBA129 set C03=? where A01=? and A02=?", Trim(r("C03") & "").ToUpper, TxtC01.Text, r("A02") & "")
            Next
            lReturn = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
