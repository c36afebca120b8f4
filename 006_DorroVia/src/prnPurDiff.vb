''' <summary>
''' 採購未到: the open purchase-order lines (frmItemRecPur.OpenPurLines) of the item that the owner shows, in warehouse hw1 (blank:
''' all): prnItemListP's TxtItem and its current warehouse row, prnItemList's TxtItem (it gives the site clicked in hw1),
''' frmItemMain's current item and hw1, the current item of the material purchase (frmBOMPurchase, frmBOMPurchase1: column 代碼,
''' their warehouse myWH) and of the purchase suggestion (frmPurchaseProposal: A01 and 庫別); the site lists (frmItemList,
''' frmItemList13) give the site of their current row, all its items.
''' </summary>
Public Class prnPurDiff
    Public hw1 As String = ""
    Public prtxtPhoto1 As String = ""
    Public prtxtPhoto2 As String = ""
    Public prtxtPhoto3 As String = ""
    ''' <summary>The item listed, as the owner shows it (blank: all).</summary>
    Private item As String = ""

    Private Sub prnPurDiff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("採購差異表")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If TypeOf Owner Is frmItemMain Then
            Dim m As frmItemMain = Owner
            item = m.DataRepeater3.CurrentItem.Controls(m.LKPID_A.Name).Text.Trim
        ElseIf TypeOf Owner Is prnItemListP Then
            Dim p As prnItemListP = Owner
            item = p.TxtItem.Text.Trim
            If p.DataGridView1.CurrentRow IsNot Nothing Then hw1 = Trim(p.DataGridView1.CurrentRow.Cells(0).Value & "")
        ElseIf TypeOf Owner Is prnItemList Then
            item = CType(Owner, prnItemList).TxtItem.Text.Trim
        ElseIf TypeOf Owner Is frmItemList Then
            hw1 = CurrentValue(CType(Owner, frmItemList).DataGridView1, 0)
        ElseIf TypeOf Owner Is frmItemList13 Then
            hw1 = CurrentValue(CType(Owner, frmItemList13).DataGridView1, 0)
        ElseIf TypeOf Owner Is frmBOMPurchase Then
            item = CurrentValue(CType(Owner, frmBOMPurchase).DataGridView1, "代碼") : hw1 = CType(Owner, frmBOMPurchase).myWH
        ElseIf TypeOf Owner Is frmBOMPurchase1 Then
            item = CurrentValue(CType(Owner, frmBOMPurchase1).DataGridView1, "代碼") : hw1 = CType(Owner, frmBOMPurchase1).myWH
        ElseIf TypeOf Owner Is frmPurchaseProposal Then
            Dim g As DataGridView = CType(Owner, frmPurchaseProposal).DataGridView4
            item = CurrentValue(g, "A01") : hw1 = CurrentValue(g, "庫別")
        End If
        Try
            DataGridView1.DataSource = frmItemRecPur.OpenPurLines("(?='' or a.C01=?) and (?='' or h.C09=?)", item, item, hw1, hw1)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    ''' <summary>Column col of the data row that grid g's current row shows; "" when there is none.</summary>
    Private Shared Function CurrentValue(ByVal g As DataGridView, ByVal col As Object) As String
        If g.CurrentRow Is Nothing OrElse Not TypeOf g.CurrentRow.DataBoundItem Is DataRowView Then Return ""
        Return Trim(CType(g.CurrentRow.DataBoundItem, DataRowView).Row(col) & "")
    End Function
End Class
