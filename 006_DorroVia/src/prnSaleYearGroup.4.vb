' Closes the form in response to a click on Button3.
Imports System.Drawing.Printing
Imports EZTDLL.EZProperty
Imports EzTooL.Report
Partial Public Class prnSaleYearGroup
    Inherits System.Windows.Forms.Form

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' If the form was shown with ShowDialog, closing returns control to the caller.
        Me.Close()
    End Sub
End Class
