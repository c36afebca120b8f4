''' <summary>
''' 採購未到: the open purchase-order lines (frmItemRecPur.OpenPurLines) of the item that the owner shows (prnItemListP's
''' TxtItem and its current warehouse row, or frmItemMain's current item and hw1), in warehouse hw1 (blank: all).
''' </summary>
Public Class prnPurDiff
    Public hw1 As String = ""
    Public prtxtPhoto1 As String = ""
    Public prtxtPhoto2 As String = ""
    Public prtxtPhoto3 As String = ""

    Private Sub prnPurDiff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("採購差異表")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Dim item As String = ""
        If TypeOf Owner Is frmItemMain Then
            Dim m As frmItemMain = Owner
            item = m.DataRepeater3.CurrentItem.Controls(m.LKPID_A.Name).Text.Trim
        ElseIf TypeOf Owner Is prnItemListP Then
            Dim p As prnItemListP = Owner
            item = p.TxtItem.Text.Trim
            If p.DataGridView1.CurrentRow IsNot Nothing Then hw1 = Trim(p.DataGridView1.CurrentRow.Cells(0).Value & "")
        End If
        Try
            DataGridView1.DataSource = frmItemRecPur.OpenPurLines("a.C01=? and (?='' or h.C09=?)", item, hw1, hw1)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub
End Class
