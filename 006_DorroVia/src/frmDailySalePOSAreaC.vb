Public Class frmDailySalePOSAreaC
    Private Sub frmDailySalePOSAreaC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>The shelves (T028C: C01 code, C02 name) of this site (C03, PuWarehouse), kept on the grid, which the shelf picker sHelpStand lists.</summary>
    Public Shadows Function ShowDialog() As DialogResult
        EditCodeTable("T028C", "C01", "C02", "C03", PuWarehouse)
        Return If(lReturn, DialogResult.OK, DialogResult.Cancel)
    End Function
End Class
