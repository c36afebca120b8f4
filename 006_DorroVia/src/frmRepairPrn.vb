Public Class frmRepairPrn

    Private Sub frmRepairPrn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("維修單列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>確定 prints the repair ticket shown through the repair screen's own A4 print (Sub_PrnA4), with the logo of the
    ''' ticket's warehouse (Labelwh; the caller sets the logo back).</summary>
    Protected Overrides Function Confirmed(ByVal a1 As Object) As Boolean
        Try
            subLogoSet(Labelwh.Text, True, True)
            CType(Owner, frmRepair).Sub_PrnA4()
            Return True
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
    End Function

End Class
