' The discount screen that the sale, quotation, repair, lease and order screens open from their 服務折扣 and 商品折扣 buttons:
' pub_type1 ("S" services, "I" items) says which lines of the owner it discounts; cus_id is the customer of the document.
Public Class frmSaleOff
    Public pub_type1 As String = ""
    Public cus_id As String = ""

    Private Sub frmSaleOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' 確定: the discount % (100 = none) goes into every line of the owner's service grid DataGridView1 (C07; amount C03 = price
    ''' C02 × quantity C22 × %) or item grid DataGridView2 (C06; amount C04 = price C03 × quantity C02 × %); the owner's SamMoney
    ''' then totals them.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If Not IsNumeric(TxtOff.Text) OrElse CDBL_X(TxtOff.Text) < 0 Then
            MsgBox_fw("錯誤!!折扣，請輸入數值，勿輸入全形字體。")
            Exit Sub
        End If
        Dim service As Boolean = pub_type1 = "S"
        Dim found As Control() = If(Owner Is Nothing, {}, Owner.Controls.Find(If(service, "DataGridView1", "DataGridView2"), True))
        Dim src As Object = If(found.Length = 0, Nothing, CType(found(0), DataGridView).DataSource)
        Dim lines As DataTable = If(TypeOf src Is DataView, CType(src, DataView).Table, TryCast(src, DataTable))
        If lines IsNot Nothing Then
            Dim off As Double = CDBL_X(TxtOff.Text)
            Dim cOff As String = If(service, "C07", "C06"), cPrice As String = If(service, "C02", "C03")
            Dim cQty As String = If(service, "C22", "C02"), cAmt As String = If(service, "C03", "C04")
            For Each r As DataRow In lines.Rows
                If r.RowState = DataRowState.Deleted OrElse Trim(r("C01") & "") = "" Then Continue For
                r(cOff) = off
                r(cAmt) = RoundS(CDBL_X(r(cPrice)) * If(lines.Columns.Contains(cQty), CDBL_X(r(cQty)), 1) * off / 100, intRound_金額)
            Next
        End If
        Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
