' Handles a query form's filter controls and its run button. CheckBox1 switches between a hidden
' all-dates range and a visible month-to-date range, and also sets ck1. Pressing Enter in txtC04
' looks up a customer, either through Fun_App.sub_Get_Cusid or through a partial-code search of
' TBA037, depending on LinkLabel2's text. The query button shows AA03 in place of the grid while
' showGrid runs.
Imports System.Data
Imports System.Data.OleDb
Imports EZTDLL.Q_Function
Imports MySharpZip.IO
Imports System.Web
Imports EDCSHARE.ClassLogic
Imports EDCSHARE.Setting
Imports ZXing
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.Util
Imports EZTSlogic.Ez11
Imports EZTSlogic.Ez12
Imports EZTSlogic.EzP
Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        '*** 不限日期
        If CheckBox1.Checked = True Then
            ck1 = True
            TxtDay1.Visible = False
            TxtDay2.Visible = False
            lblDayE.Visible = False
            lblDayE2.Visible = False
            rbC04.Checked = True
            ' The hidden boxes still hold bounds, so the query covers every date from 1900 through
            ' 2199.
            TxtDay1.Text = "1900/01/01"
            TxtDay2.Text = "2199/12/31"
        Else
            ck1 = False
            TxtDay1.Visible = True
            TxtDay2.Visible = True
            lblDayE.Visible = True
            lblDayE2.Visible = True
            ' The yyyy/MM/01 pattern sets the day to 01, so the range starts on the first of the
            ' month that Cdays returns.
            TxtDay1.Text = FormatDay(Cdays(), "yyyy/MM/01")
            TxtDay2.Text = Cdays()
        End If

    End Sub

    Private Sub txtC04_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtC04.KeyPress
        ' Read-only or blank input is ignored, and only the Enter key (character 13) starts a
        ' lookup.
        If txtC04.ReadOnly = True Then Exit Sub
        If txtC04.Text.Trim = "" Then Exit Sub
        If e.KeyChar = Chr(13) Then
            Dim SQL As String
            Dim Tmp_CusData As New DataTable
            Dim getmsg1, getmsg2 As String
            getmsg1 = ""
            getmsg2 = ""
            Try
                If LinkLabel2.Text = "顧客" Then '顧客
                    If Fun_App.sub_Get_Cusid(txtC04.Text, getmsg1, getmsg2) Then
                        If getmsg1 <> "" Then
                            txtC04.Text = getmsg1
                            LabC04.Text = getmsg2
                        End If
                    End If
                ElseIf LinkLabel2.Text = "顧客代碼" Then  '顧客代碼
                    ' Matching is by substring. Single quotes are doubled so that they stay inside
                    ' the SQL literal.
                    SQL = " select A01,C02 from TBA037 where A01 like '%" & Replace(txtC04.Text, "'", "''") & "%'"
                    If Fun_Days.Fun_GetData(Fun_Days.AdoConn1, SQL, Tmp_CusData, False) Then
                        ' One match fills in the code and name. Several matches open the picker
                        ' through the double-click handler. No match clears both fields and raises
                        ' an error carrying the message set on Err.
                        If Tmp_CusData.Rows.Count = 1 Then
                            txtC04.Text = Trim(Tmp_CusData.Rows(0).Item("A01") & "")
                            LabC04.Text = Trim(Tmp_CusData.Rows(0).Item("C02") & "")

                        ElseIf Tmp_CusData.Rows.Count > 1 Then
                            txtC04_DoubleClick(txtC04, EventArgs.Empty)

                        Else
                            Err.Description = Fun_frmAuto.fw("無此顧客【" & txtC04.Text & "】")
                            txtC04.Text = ""
                            LabC04.Text = ""
                            Err.Raise(1)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Errors from either branch, including the no-match error, are shown here and not
                ' passed on.
                Fun_Days.ShowMsg(Me, ex, Err, "", False)
            End Try
        End If
    End Sub

    Private Sub ckMemo_CheckedChanged(sender As Object, e As EventArgs) Handles ckMemo.CheckedChanged

    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles cmdQuest.Click
        Bold_index = -1
        DataGridView1.Visible = False
        AA03.Visible = True
        sub_FormLoadMose(True)
        Try
            showGrid()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            ' This runs whether or not showGrid failed, so the grid returns and the loading state
            ' ends.
            DataGridView1.Visible = True '20200417 add
            AA03.Visible = False
            sub_FormLoadMose(False)

        End Try
    End Sub

End Class
