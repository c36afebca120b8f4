' Runs a non-cash payment on an external payment terminal for the part of the checkout set aside
' for it, and reports the result through the ByRef OK11 and MSG11. It first picks the amount from
' TxtC37 or from the mydtAR rows, depending on LabelC46. It then shows a centered prompt, enables
' TimerCCARD and starts the EPayEDC sale chosen by pay_text. Finally it reads the shared
' ECRResponseCode, which holds the terminal's reply, and either copies CCARD_STR into TxtC44 or
' builds an error message.
Imports System.Windows.Forms
Imports System.Threading
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports EZTSlogic.My
Imports EZTSlogic.VBA
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Web
Imports System.Net.Mail
Imports System.Drawing
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

#Region " 傳統-刷卡機 "

#Region "刷卡機"

    '傳統刷卡機

    Private Sub door_pay(ByRef OK11 As Boolean, ByRef MSG11 As String)
        ' Stays "0" unless LabelC46 is "ZXY00" or "00000", and a zero amount skips the terminal
        ' entirely.
        Dim R3_Amt As String = "0"

        ' With "ZXY00" the amount comes from TxtC37; with "00000" it comes from the mydtAR table
        ' instead.
        If LabelC46.Text = "ZXY00" Or LabelC46.Text = "00000" Then ' 統第一筆不是信用卡時使用
            If LabelC46.Text = "00000" Then
                ' The first row whose A03 is "ZXY00" supplies its C01 amount; if no row matches,
                ' the amount stays "0".
                For IX As Integer = 0 To mydtAR.Rows.Count - 1
                    If mydtAR.Rows(IX).Item("A03") = "ZXY00" Then
                        R3_Amt = mydtAR.Rows(IX).Item("C01").ToString
                        Exit For
                    End If
                Next
            Else
                R3_Amt = TxtC37.Text
            End If
        End If

        ' For example, an amount of "0" or below leaves OK11 and MSG11 exactly as the caller
        ' passed them in.
        If CDBL_x(R3_Amt) > 0 Then
            ' A blank terminal setting sets CCARD_ERR and fails before any terminal object is
            ' created.
            If PuC342.Trim = "" Then
                CCARD_ERR = "未設定多元支付機接孔"
                MSG11 = "未設定多元支付機接孔，無法結帳" & strNewLine2 & _
                    "請至【設定】【列印、硬體設備】【硬體設備】設定多元支付機接孔。"
                OK11 = False
                Exit Sub
            End If


            ' The terminal object uses the same PuC342 value that was checked just above.
            Dim epay As New EPayEDC.EDC(PuC342)
            Try
                ' T2 gets the "tap card" prompt here, but no sale call is made for it below.
                Select Case pay_text
                    Case "Q"
                        LabelCCmsg.Text = fw("已掃碼，請稍後")
                    Case "T1", "T2", "T3", "T4"
                        LabelCCmsg.Text = fw("請感應卡片")
                    Case Else
                        LabelCCmsg.Text = fw("請操作刷卡機")         'Q1,Q2
                End Select
                LabelCCmsg.Width = 200
                LabelCCmsg.Height = 120
                LabelCCmsg.BackColor = UnLockColor

                ' Centers the prompt on the form; with a form width of 800, Left = 400 − 100 =
                ' 300. DoEvents paints the prompt before the sale call runs.
                LabelCCmsg.Left = (Me.Width / 2) - (LabelCCmsg.Width / 2)                   '寬度
                LabelCCmsg.Top = (Me.Height / 2) - (LabelCCmsg.Height / 2)                  '高度
                LabelCCmsg.Visible = True
                Application.DoEvents()

                TimerCCARD.Enabled = True                                                   '自動取消

                Select Case pay_text
                    Case "Q"
                        ' The amount is rounded to zero decimals and passed as a Decimal. Callback
                        ' receives the terminal's reply, and the scan mode also passes scan_data.
                        epay.掃碼銷售交易(CDec(RoundS(CDBL_x(R3_Amt), 0)), AddressOf Callback, scan_data)
                    Case "T1"
                        epay.電子票證銷售(EPayEDC.TicketTypeEnum.ECC悠遊卡, CDec(RoundS(CDBL_x(R3_Amt), 0)), AddressOf Callback)
                    Case "T4"
                        epay.電子票證銷售(EPayEDC.TicketTypeEnum.iCash, CDec(RoundS(CDBL_x(R3_Amt), 0)), AddressOf Callback)
                    Case "T3"
                        epay.電子票證銷售(EPayEDC.TicketTypeEnum.iPass, CDec(RoundS(CDBL_x(R3_Amt), 0)), AddressOf Callback)
                    ' Credit card and T2 make no terminal call, so the outcome depends on whatever
                    ' ECRResponseCode already holds.
                    Case Else                                                                               ' 信用卡
                End Select

                ' Each code is accepted both zero-padded and unpadded; for example, "0003" and "3"
                ' both give the timeout text, and any other code gives a message with the raw
                ' code.
                If ECRResponseCode = "0000" Or ECRResponseCode = "0" Then
                Else
                    Select Case ECRResponseCode
                        Case "0001", "1"
                            CCARD_ERR = "刷卡錯誤，請重試"
                        Case "0002", "2"
                            CCARD_ERR = "無法刷卡，請查詢銀行"
                        Case "0003", "3"
                            CCARD_ERR = "無法刷卡，連線逾時"
                        Case "0006", "6"
                            CCARD_ERR = "無法刷卡，使用者取消"
                        Case "0007", "7"
                            CCARD_ERR = "無法刷卡，資料長度錯誤"
                        Case "0011", "11"
                            CCARD_ERR = "無法刷卡，Fallback，請改刷卡"
                        Case "0012", "12"
                            CCARD_ERR = "無法刷卡，插卡失敗"
                        Case "0013", "13"
                            CCARD_ERR = "無法刷卡，刷卡失敗"
                        Case "0014", "14"
                            CCARD_ERR = "無法刷卡，感應失敗"
                        Case "0015", "15"
                            CCARD_ERR = "無法刷卡，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                        Case "0016", "16"
                            CCARD_ERR = "無法刷卡，請改插晶片卡"
                        Case "0017", "17"
                            CCARD_ERR = "無法刷卡，晶片卡還在刷卡機晶片卡槽"
                        Case "0018", "18"
                            CCARD_ERR = "無法刷卡，線路不良，請重試"
                        Case "0019", "19"
                            CCARD_ERR = "無法刷卡，讀卡失敗，請重試"
                        Case Else
                            CCARD_ERR = "無法刷卡，ERRCODE:" + ECRResponseCode
                    End Select
                End If

                LabelCCmsg.Visible = False
                Application.DoEvents()

            Catch ex As Exception
                ' After an exception, execution still reaches the response-code checks below,
                ' which may replace MSG11.
                CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & _
                       "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description  '23.5.8
                MSG11 = CCARD_ERR
                OK11 = False
                LabelCCmsg.Visible = False
                Application.DoEvents()
            End Try

            ' An empty code means no reply arrived; "0" or "0000" means success; any other value
            ' means failure.
            If ECRResponseCode <> "" Then
                If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then
                    ' On success OK11 is left unchanged and the bank reference is stored in
                    ' TxtC44.
                    TxtC44.Text = CCARD_STR                 '銀行單號
                    CLS_CCARD()             '取消訊息視窗
                    Exit Sub
                Else
                    TxtC44.Text = ""
                    If CCARD_ERR <> "" Then
                        MSG11 = CCARD_ERR
                        CLS_CCARD()             '取消訊息視窗
                        OK11 = False
                        Exit Sub
                    Else
                        ' AscW appends the character code of the first character of the response
                        ' code.
                        MSG11 = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" + ECRResponseCode & "-" & AscW(ECRResponseCode)
                        CLS_CCARD()             '取消訊息視窗
                        OK11 = False
                        Exit Sub
                    End If
                End If
            Else
                ' An empty response code is reported as a probable wait timeout.
                TxtC44.Text = ""
                MSG11 = fw("刷卡失敗") & strNewLine & fw("可能為超過等待時間。")
                CLS_CCARD()             '取消訊息視窗
                OK11 = False
                Exit Sub
            End If

        Else                               '一般結帳
        End If
    End Sub
#End Region

#End Region


End Class                                                                                                      '-----Form
