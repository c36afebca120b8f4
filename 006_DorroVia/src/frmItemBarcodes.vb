''' <summary>
''' 商品多條碼 of one item: its extra barcodes (TBA176: A01 the item, A02 the line, C01 the barcode), one a line. 確定 checks
''' each new one as the item's own barcode is checked (fun_chack_ItemBarcode, against the other items' barcodes and extra
''' barcodes), then saves the list; gHelp returns True once saved.
''' </summary>
Public Class frmItemBarcodes
    Inherits System.Windows.Forms.Form
    Dim lReturn As Boolean = False
    Dim cItem As String = ""
    Friend WithEvents TxtBarcodes As New TextBox With {.Name = "TxtBarcodes", .Multiline = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(12, 12), .Size = New Size(296, 300)}
    Friend WithEvents ButtonOK As New Button With {.Name = "ButtonOK", .Text = "確定", .Location = New Point(12, 318), .Size = New Size(110, 24)}

    Public Sub New()
        ClientSize = New Size(320, 354)
        StartPosition = FormStartPosition.CenterParent
        Name = "frmItemBarcodes"
        Text = "商品多條碼"
        Controls.AddRange(New Control() {TxtBarcodes, ButtonOK})
    End Sub

    Private Sub frmItemBarcodes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cA01 As String) As Boolean
        cItem = cA01
        Try
            TxtBarcodes.Lines = SqlP_Table(AdoConn1, "select C01 from TBA176 where A01=? order by A02", cItem).Rows.Cast(Of DataRow).Select(Function(r) Trim(r("C01") & "")).ToArray
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim codes() As String = TxtBarcodes.Lines.Select(Function(x) x.Trim).Where(Function(x) x <> "").Distinct.ToArray
        Try
            For Each c As String In codes
                Dim msg As String = ""
                If Not fun_chack_ItemBarcode(fw("商品"), cItem, c, msg, "", cItem) Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
            Next
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Try
                SqlP_Exec(AdoConn1, "delete from TBA176 where A01=?", cItem)
                For i As Integer = 0 To codes.Length - 1
                    SqlP_Exec(AdoConn1, "insert into TBA176 (A01,A02,C01) values (?,?,?)", cItem, i + 1, codes(i))
                Next
                AdoConn1.objCmd.Transaction.Commit()
            Catch
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            lReturn = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
