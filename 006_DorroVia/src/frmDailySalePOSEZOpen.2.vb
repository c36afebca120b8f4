' Frees this form's resources once it has finished closing.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Imaging
Imports SyvoVio
Imports JalraVik
Imports Ionic.Zip.ZipFile
Imports Ionic

Imports System.Resources
Imports System.Threading
Partial Public Class frmDailySalePOSEZOpen
    Inherits System.Windows.Forms.Form

    Private Sub frmDailySalePOSEZOpen_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A form shown with ShowDialog is not disposed when it closes, so disposing here frees it
        ' however it was shown.
        Me.Dispose()

    End Sub

End Class
