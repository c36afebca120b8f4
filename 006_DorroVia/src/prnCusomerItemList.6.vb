' Print-selection form handlers that fill customer-type and item filter fields from lookup
' dialogs. Labeltype "1" chooses the item helper from Fun_App or frmItemSelectAll; any other value
' uses the frmDailySaleSaleCode1 dialog. A double-click picks one item into TxtItem and TL.
' LinkLabel2 builds a comma-separated list in Txtitem2, which is laid over TxtItem.
Partial Public Class prnCusomerItemList
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' TxtItemType is hidden before the shared helper fills ComboBoxkind and TxtCusType for
        ' this form.
        Me.TxtItemType.Visible = False
        Call Fun_App10.gCusTypeAll_Prnfrom(Me, Me.ComboBoxkind, Me.TxtCusType, "9")
    End Sub
    Private Sub TxtItem_DoubleClick(sender As Object, e As EventArgs) Handles TxtItem.DoubleClick
        Dim itM() As String = Nothing, Bm As Boolean = False, itB() As String = Nothing, dt1 As New DataTable
        If Me.Labeltype.Text = "1" Then
            ' In this mode the helper returns the code in itM(1) and the name in itM(2), with
            ' success reported through Bm.
            Call Fun_App.itemqryhead(itM, itB, Bm, dt1, Me, "", "", False)
            If Bm = True Then
                Me.TxtItem.Text = itM(1)
                Me.TL.Text = itM(2)
            Else
                Me.TxtItem.Text = ""
                Me.TL.Text = ""
            End If
        Else
            Dim frm As New frmDailySaleSaleCode1
            frm.Owner = Me
            Bm = frm.gHelp(itM, "1", "qry", False)
            If Bm = True Then
                Dim sSql As String
                ' The dialog returns only the code in itM(0), so the name is read from column C01
                ' of TBA015.
                sSql = String.Format("Select C01 from TBA015 where A01={0}", SqlInsert(itM(0), False))
                Me.TxtItem.Text = itM(0)
                Me.TL.Text = Trim(AdoConn1.GetData(AdoConn1, sSql, False))
            Else
                Me.TxtItem.Text = ""
                Me.TL.Text = ""
            End If
        End If
    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim itM() As String = Nothing, _Ty As String = "", BC As Boolean = False
        Dim itemT As String = ""
        Try
            Me.Txtitem2.Text = ""
            Me.Txtitem2.Tag = ""
            Me.Txtitem2.BackColor = UnLockColor
            Me.TxtItem.Text = ""
            If Me.Labeltype.Text = "1" Then
                Call New frmItemSelectAll().gHelp(itM, "0", "2", "", _Ty, PuWarehouse, False, "", Me, Nothing, False, "", False)
            Else
                Call New frmDailySaleSaleCode1 With {.Owner = Me}.gHelp(itM, "1", "", False)
            End If
            ' Only the first entry is checked for blank; when it has text, every entry is
            ' appended.
            If itM.Length > 0 Then
                If Trim(itM(0)) <> "" Then
                    For ii As Integer = 0 To itM.Length - 1
                        ' Each code passes through SqlInsert and gets a trailing comma, so two
                        ' codes give "x,y," before the last comma is removed below.
                        itemT = itemT & String.Format("{0},", SqlInsert(itM(ii), False))
                        BC = True
                    Next
                End If
            End If
            If itemT.Length > 0 Then
                itemT = itemT.Substring(0, itemT.Length - 1)
            End If
            Me.Txtitem2.Tag = itemT
            Me.Txtitem2.Text = itemT

            If BC = True Then
                Me.Txtitem2.Visible = True
                ' Txtitem2 takes TxtItem's position and width so it covers it, and TL is cleared
                ' because no single name applies.
                Me.Txtitem2.Left = Me.TxtItem.Left
                Me.Txtitem2.Top = Me.TxtItem.Top
                Me.Txtitem2.Width = Me.TxtItem.Width
                Me.TL.Text = ""
            End If
        Catch ex As Exception
            ' If anything fails, the overlay is hidden and the collected list is discarded.
            Me.Txtitem2.Visible = False
            Me.Txtitem2.Tag = ""
            Me.Txtitem2.Text = ""
        End Try
    End Sub

End Class
