''' <summary>
''' 核對訂單內的商品: the items of the orders to ship (訂單號碼, 商品代碼, 商品名稱, 條碼, 數量), each scanned (code or bar code) into TxtIn
''' counting up 已核對 to its quantity. By order (依訂單號碼) the order number is scanned first and only its lines are checked.
''' Label2 holds the item of the last scan or of the row double-clicked, which the item screen opened from here shows.
''' </summary>
Public Class frmCustOrderInChack
    Dim lReturn As Boolean = False
    Private myLines As New DataTable
    Private myByOrder As Boolean = False

    Private Sub frmCustOrderInChack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>Shows the lines to check; True when every line was checked to its quantity.</summary>
    Public Function gHelp(ByVal lines As DataTable, ByVal byOrder As Boolean) As Boolean
        Start(lines, byOrder)
        ShowDialog()
        Return lReturn
    End Function
    Private Sub Start(ByVal lines As DataTable, ByVal byOrder As Boolean)
        myLines = lines : myByOrder = byOrder
        If Not myLines.Columns.Contains("已核對") Then myLines.Columns.Add("已核對", GetType(Double)).DefaultValue = 0.0
        For Each r As DataRow In myLines.Rows
            r("已核對") = 0.0
        Next
        myLines.DefaultView.RowFilter = If(byOrder, "1=0", "")
        DataGridView1.DataSource = myLines.DefaultView
        Label1.Text = fw(If(byOrder, "請刷入訂單號碼", "請刷入商品"))
    End Sub

    ''' <summary>
    ''' One scan: by order, an order number of the list shows that order's lines; else the first line in view of the item (code or bar
    ''' code) not yet checked to its quantity counts one more. Label1 says what came of it.
    ''' </summary>
    Private Sub Scan(ByVal code As String)
        code = code.Trim
        If code = "" Then Exit Sub
        If myByOrder AndAlso myLines.Select("訂單號碼='" & code.Replace("'", "''") & "'").Length > 0 Then
            myLines.DefaultView.RowFilter = "訂單號碼='" & code.Replace("'", "''") & "'"
            Label1.Text = fw("訂單") & " " & code
            Exit Sub
        End If
        Dim same As List(Of DataRowView) = myLines.DefaultView.Cast(Of DataRowView).Where(Function(v) Trim(v("商品代碼") & "") = code OrElse Trim(v("條碼") & "") = code).ToList
        If same.Count = 0 Then Label1.Text = fw("不在訂單內的商品:") & " " & code : Exit Sub
        Label2.Text = Trim(same(0)("商品代碼") & "")
        Dim open As DataRowView = same.FirstOrDefault(Function(v) CDBL_X(v("已核對")) < CDBL_X(v("數量")))
        If open Is Nothing Then Label1.Text = fw("數量已足:") & " " & code : Exit Sub
        open("已核對") = CDBL_X(open("已核對")) + 1
        lReturn = myLines.AsEnumerable.All(Function(r) CDBL_X(r("已核對")) >= CDBL_X(r("數量")))
        Label1.Text = If(lReturn, fw("核對完成"), Trim(open("商品名稱") & "") & " " & CDBL_X(open("已核對")) & "/" & CDBL_X(open("數量")))
    End Sub

    Private Sub TxtIn_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtIn.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        e.Handled = True
        Scan(TxtIn.Text)
        TxtIn.Text = ""
    End Sub

    ''' <summary>A row double-clicked opens its item (frmItem shows the item in Label2).</summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 OrElse e.RowIndex >= myLines.DefaultView.Count Then Exit Sub
        Label2.Text = Trim(myLines.DefaultView(e.RowIndex)("商品代碼") & "")
        Dim f As New frmItem With {.Owner = Me}
        f.ShowDialog()
        f.Dispose()
    End Sub
End Class
