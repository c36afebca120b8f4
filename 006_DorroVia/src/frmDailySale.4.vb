' Cancel button handling that hides the message label, zeroes myDataFlag, resets the buttons,
' refills ComboC05, redisplays data and calls Locks, with any error passed to ShowMsg.
Imports System.Data.SqlClient
Imports EZTDLL
Imports EZTSlogic

Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

#Region "取消按鈕"
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            LabelMSG.Visible = False : myDataFlag = 0
            SetButtons2(True, True, False, False)
            ' ComboC05 is refilled from what funEmpSql builds using ComboC43's current value.
            ComboLists(ComboC05, funEmpSql("A", ComboC43, True, "", 0), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            subShowData(True, False)
            Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
#End Region

End Class
