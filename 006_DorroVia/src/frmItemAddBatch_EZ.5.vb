' Link-label click handlers: one runs sub_prn2, one opens frmItemInput9 through g_Help and asks
' for a new query when it reports changes, and two only show instruction messages.
Partial Public Class frmItemAddBatch_EZ
    Inherits System.Windows.Forms.Form
#Region "宣告"


    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        Call sub_prn2()


    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked


        ' Starts False, so the prompt below appears only when g_Help leaves it True.
        Dim g_Query As Boolean = False


        Dim subForm As New frmItemInput9
        Call subForm.g_Help(g_Query)


        If g_Query = True Then
            MsgBox("已變更完畢，請重新查詢!!")
        End If
        ' The sub-form is closed whether or not changes were made.
        Call subForm.Close()
        Exit Sub
    End Sub
#End Region
    Private Sub LinkRemit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkRemit.LinkClicked
        ' Only a hint; no export or edit happens here.
        Fun_Days.MsgBox_fw("請勾選商品後，再進行匯出及修改。", MsgBoxStyle.OkOnly, "")
        Exit Sub

    End Sub

    Private Sub LinkImport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkImport.LinkClicked
        ' Likewise only a message; no file is read.
        Fun_Days.MsgBox_fw("請依匯出格式，匯入您修改後的檔案。", MsgBoxStyle.OkOnly, "")
        Exit Sub
    End Sub



End Class
