' Cancels a card payment already recorded on the daily sale, then shows a date picker for TextBox2
' on double-click. The cancel handler reads the stored card record from TxtC44, picks one of three
' card terminal classes from the PuC314 and PuC315 settings, and runs a blocking device call. It
' then reads the outcome from ECRResponseCode and CCARD_ERR. On code "0" it clears column C44 of
' the matching TBB009 row. Any other outcome is raised as an error and caught locally, so the user
' only sees a message box.
Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both the Yes answer and an enabled cmdDelete are required. Without them nothing is sent to a
    ''' device and the database is not touched. All of the work sits inside the PuC263 = "A" block,
    ''' so with any other value the handler does nothing after these checks.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked '20240430取消信用卡
        Dim x_str02 As String
        Dim StrUID As String
        Dim STrUCID As String
        Dim ary() As String

        If MsgBox_fw("是否確定取消信用卡交易", vbYesNo, "取消交易") <> vbYes Then Exit Sub
        If cmdDelete.Enabled = False Then
            MsgBox_fw("無刪除權限，無法取消信用卡交易", vbOKOnly, "")
            Exit Sub
        End If

        StrUID = ""
        STrUCID = ""

        ' PuC305 is passed to the AlvoRa and ZalveTo terminal classes, so it must be set. The
        ' EPayEDC branch is built from PuC342, yet it is blocked by this check too.
        If PuC263 = "A" Then
            If PuC305.Trim = "" Then
                MsgBox_fw("未設定信用卡機接孔，無法取消" & strNewLine2 & "請至【設定】【列印、硬體設備】【硬體設備】設定信用卡機接孔，" & strNewLine2 & "或將信用卡機設為不使用。", vbOKOnly, "")
                Exit Sub
            End If

            If TxtC44.Text <> "" Then
                ' TxtC44 holds the stored card record as "|"-separated fields, and field index 4
                ' is the lookup code. StrUID takes its last three characters only when the record
                ' has at least 9 fields. For example, a trimmed field 4 of "000123456" gives
                ' StrUID "456", while STrUCID keeps the whole value.
                ary = Split(TxtC44.Text, "|")
                If ary.Length >= 9 Then
                    StrUID = Microsoft.VisualBasic.Right(ary(4).Trim, 3)
                End If
                STrUCID = ary(4).Trim
            End If
            If PuC314 = "B" Then '國訊
                ' If the record has fewer than 9 fields, StrUID stays "" and fails this test. That
                ' aborts the cancel before any device is opened.
                If StrUID.Length < 3 Then
                    MsgBox_fw("調閱碼小於3碼，信用卡刷卡資料異常" & strNewLine & "無法取消交易", vbOKOnly, "")
                    Exit Sub
                End If

                Dim objEDC As New AlvoRa.EDC(PuC305)
                Try
                    LabelCCmsg.Text = fw("請操作刷卡機")
                    LabelCCmsg.Width = 200
                    LabelCCmsg.Height = 120
                    LabelCCmsg.BackColor = UnLockColor
                    ' Centres the prompt over the form. With a form 800 wide, Left = 400 - 100 =
                    ' 300.
                    LabelCCmsg.Left = Me.Width / 2 - LabelCCmsg.Width / 2
                    LabelCCmsg.Top = Me.Height / 2 - LabelCCmsg.Height / 2
                    LabelCCmsg.Visible = True
                    ' Lets the prompt paint before the device call, which blocks the UI thread
                    ' until the terminal answers.
                    Application.DoEvents()
                    ' Only this branch sends the amount: TxtC37 rounded to 0 decimals, with the
                    ' three-character StrUID. The other terminals cancel by the full STrUCID
                    ' alone.
                    objEDC.取消連線(3, StrUID, RoundS((CDBL_X(TxtC37.Text)), 0), AddressOf Callback, False, Nothing, Nothing)
                    ' The device result is read back from the shared ECRResponseCode. "0" means
                    ' success, and any other code is turned into a user message in CCARD_ERR.
                    If ECRResponseCode <> "0" Then
                        Select Case ECRResponseCode
                            Case "1"
                                CCARD_ERR = "取消錯誤，可能該交易【已結帳列印】，請改用【銷貨退回】進行退貨，如【銷貨退回】與【信用卡取消】都無法操作，請重試"
                            Case "2"
                                CCARD_ERR = "無法取消，請查詢銀行"
                            Case "3"
                                CCARD_ERR = "無法取消，連線逾時"
                            Case Else
                                CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                        End Select
                    End If
                    LabelCCmsg.Visible = False
                    Application.DoEvents()
                Catch ex As Exception
                    ' An exception whose text contains this phrase is treated as "card not
                    ' presented" and given code "4". Any other exception becomes code "5". A
                    ' non-empty code means the outcome block below reports the failure instead of
                    ' treating it as a timeout.
                    If InStr(Err.Description, "必須指定有效的資訊") <> 0 Then
                        ECRResponseCode = "4"
                        CCARD_ERR = "使用者未刷卡，取消交易。"
                    Else
                        ECRResponseCode = "5"
                        CCARD_ERR = "系統錯誤，取消交易。訊息: " & Err.Description
                    End If
                    LabelCCmsg.Visible = False
                    Application.DoEvents()
                End Try

            Else
                If STrUCID = "" Then
                    MsgBox_fw("調閱碼異常，信用卡刷卡資料異常" & strNewLine & "無法取消交易", vbOKOnly, "")
                    Exit Sub
                End If

                If PuC315 = "A" Then '宇冠
                    Dim objEDC As New EPayEDC.EDC(PuC342)
                    Try
                        ' pay_text chooses the prompt: "Q" for an already scanned code, "T1" to
                        ' "T3" for a tap, and anything else for the generic terminal prompt.
                        Select Case pay_text
                            Case "Q"
                                LabelCCmsg.Text = fw("已掃碼，請稍後")
                            Case "T1", "T2", "T3"
                                LabelCCmsg.Text = fw("請感應卡片")
                            Case Else
                                LabelCCmsg.Text = fw("請操作刷卡機")
                        End Select
                        LabelCCmsg.Width = 200
                        LabelCCmsg.Height = 120
                        LabelCCmsg.BackColor = UnLockColor
                        LabelCCmsg.Left = Me.Width / 2 - LabelCCmsg.Width / 2
                        LabelCCmsg.Top = Me.Height / 2 - LabelCCmsg.Height / 2
                        LabelCCmsg.Visible = True
                        Application.DoEvents()

                        objEDC.取消交易(2, STrUCID, AddressOf Callback)

                        If ECRResponseCode <> "0" Then
                            Select Case ECRResponseCode
                                ' This terminal can answer with zero-padded or plain codes, so
                                ' each case lists both forms, for example "0001" and "1".
                                Case "0001", "1"
                                    CCARD_ERR = "取消錯誤，可能該交易【已結帳列印】，請改用【銷貨退回】進行銷退，如【銷貨退回】與【信用卡取消】都無法操作，請重試"
                                Case "0002", "2"
                                    CCARD_ERR = "無法取消，請查詢銀行"
                                Case "0003", "3"
                                    CCARD_ERR = "無法取消，連線逾時"
                                Case "0006", "6"
                                    CCARD_ERR = "無法取消，使用者取消"
                                Case "0007", "7"
                                    CCARD_ERR = "無法取消，資料長度錯誤"
                                Case "0011", "11"
                                    CCARD_ERR = "無法取消，Fallback，請改刷卡"
                                Case "0012", "12"
                                    CCARD_ERR = "無法取消，插卡失敗"
                                Case "0013", "13"
                                    CCARD_ERR = "無法取消，刷卡失敗"
                                Case "0014", "14"
                                    CCARD_ERR = "無法取消，感應失敗"
                                Case "0015", "15"
                                    CCARD_ERR = "無法取消，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                                Case "0016", "16"
                                    CCARD_ERR = "無法取消，請改插晶片卡"
                                Case "0017", "17"
                                    CCARD_ERR = "無法取消，晶片卡還在刷卡機晶片卡槽"
                                Case "0018", "18"
                                    CCARD_ERR = "無法取消，線路不良，請重試"
                                Case "0019", "19"
                                    CCARD_ERR = "無法取消，讀卡失敗，請重試"
                                Case Else
                                    CCARD_ERR = "無法取消，ERRCODE:" & ECRResponseCode
                            End Select
                        End If
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    Catch ex As Exception
                        ' ECRResponseCode is not reassigned here, so the message shows whatever
                        ' value it currently holds. The outcome block below also branches on that
                        ' same value.
                        CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    End Try
                Else '飛捷
                    Dim objEDC As New ZalveTo.EDC(PuC305)
                    Try
                        LabelCCmsg.Text = fw("請操作刷卡機")
                        LabelCCmsg.Width = 200
                        LabelCCmsg.Height = 120
                        LabelCCmsg.BackColor = UnLockColor
                        LabelCCmsg.Left = Me.Width / 2 - LabelCCmsg.Width / 2
                        LabelCCmsg.Top = Me.Height / 2 - LabelCCmsg.Height / 2
                        LabelCCmsg.Visible = True
                        Application.DoEvents()
                        objEDC.取消(2, STrUCID, AddressOf Callback)
                        If ECRResponseCode <> "0" Then
                            Select Case ECRResponseCode
                                Case "1"
                                    CCARD_ERR = "取消錯誤，可能該交易【已結帳列印】，請改用【銷貨退回】進行銷退，如【銷貨退回】與【信用卡取消】都無法操作，請重試"
                                Case "2"
                                    CCARD_ERR = "無法取消，請查詢銀行"
                                Case "3"
                                    CCARD_ERR = "無法取消，連線逾時"
                                Case "6"
                                    CCARD_ERR = "無法取消，使用者取消"
                                Case "7"
                                    CCARD_ERR = "無法取消，資料長度錯誤"
                                Case "11"
                                    CCARD_ERR = "無法取消，Fallback，請改刷卡"
                                Case Else
                                    CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                            End Select
                        End If

                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    Catch ex As Exception
                        CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    End Try

                End If

            End If

            ' Runs after every terminal branch. Any failure raised inside this Try is caught at
            ' its end, and Err.Description is shown, so errors never leave the handler.
            Try
                If ECRResponseCode <> "" Then
                    ' On success, C44 is emptied in the TBB009 row keyed by A01 and A02. That
                    ' removes the stored card record, so this sale can no longer be cancelled from
                    ' it.
                    If ECRResponseCode = "0" Then
                        x_str02 = " Update TBB009 set "

                        x_str02 = x_str02 & " C44=''"


                        ' Single quotes are doubled so the key values can sit inside the quoted
                        ' SQL literals.
                        x_str02 = x_str02 & " where A01='" & Replace(TxtA01.Text, "'", "''") & "'"
                        x_str02 = x_str02 & " and A02='" & Replace(CStr(ComboA02.SelectedValue), "'", "''") & "'"
                        AdoConn1.objCmd.CommandText = x_str02
                        AdoConn1.objCmd.ExecuteNonQuery()
                        TxtC44.Text = ""
                        panKey.Visible = False
                        LabC37.Enabled = False
                        ' Hides the payment panel and disables LabC37 so the cancelled payment
                        ' can't be acted on again from this screen.
                        CLS_CCARD()
                    Else
                        ' The specific message built by a terminal branch is preferred. Without
                        ' one, a generic retry message carrying the raw code is used.
                        If CCARD_ERR <> "" Then
                            Err.Description = CCARD_ERR
                            CLS_CCARD()
                            Err.Raise(1)
                        Else
                            Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" & ECRResponseCode
                            CLS_CCARD()
                            Err.Raise(1)
                        End If
                    End If

                Else

                    ' An empty ECRResponseCode is reported as a possible wait timeout. Only the
                    ' on-screen TxtC44 is cleared here; the TBB009 row keeps its C44 value.
                    TxtC44.Text = ""
                    Err.Description = fw("刷卡失敗") & strNewLine & fw("可能為超過等待時間。")
                    CLS_CCARD()
                    Err.Raise(1)
                End If
            Catch ex2 As Exception
                MsgBox_fw(Err.Description, vbOKOnly, "")
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Double-clicking opens the date picker seeded with the current text and replaces TextBox2
    ''' with the date it returns.
    ''' </summary>
    Private Sub TextBox2_DoubleClick(sender As Object, e As System.EventArgs) Handles TextBox2.DoubleClick
        TextBox2.Text = ShowHelp.SelectDate(TextBox2.Text, "", False, False, False)
    End Sub

End Class
