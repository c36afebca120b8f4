' Link labels on the batch-add form either run sub_prn2, open frmItemInput9 through g_Help, or
' show usage hints. The boolean passed ByRef to g_Help is set to True when a change was made,
' which prompts the user to query again. Timer1_Tick disables the timer before posting the
' two-step export/import guide to the main form's left panel, so the guide appears once per start.
Imports System.Data.SqlClient
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.File

Partial Public Class frmItemAddBatch
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        sub_prn2()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim bInput As Boolean = False
        Dim frmVX As New frmItemInput9
        ' bInput starts False and only changes if g_Help sets it through ByRef, so closing without
        ' changes shows no prompt.
        frmVX.g_Help(bInput)
        If bInput Then
            MsgBox("已變更完畢，請重新查詢!!")
        End If
        frmVX.Close()
    End Sub

    Private Sub LinkRemit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRemit.LinkClicked
        Fun_Days.MsgBox_fw("請勾選商品後，再進行匯出及修改。", MsgBoxStyle.OkOnly, "")
    End Sub
    Private Sub LinkImport_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkImport.LinkClicked
        Fun_Days.MsgBox_fw("請依匯出格式，匯入您修改後的檔案。", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs)
        ' The timer is stopped first so the guide is posted once, not on every interval.
        Timer1.Enabled = False
        My.Forms.frmMain.show_leftmsg(True, fw("1.請先查詢出資料後，勾選您要修改的商品" & Fun_Days.strNewLine2 & "2.點擊中間的【匯出修改】，進行手動修改後存檔。再點擊【匯入修改】將已修改好的檔案匯入"), "DorroVia Msg")
    End Sub
End Class
