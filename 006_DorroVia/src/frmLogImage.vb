''' <summary>
''' Sets the form's icon to the application icon when it loads.
''' </summary>
Public Class frmLogImage
    Private Sub frmLogImage_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = MBastIn.AppFromIcon()
    End Sub
End Class
