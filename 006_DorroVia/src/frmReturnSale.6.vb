' Cancels a card transaction recorded on this form through a card terminal, closes the form when
' the terminal prompt stays up too long, and gathers record keys to pass to frmSummons. The cancel
' handler parses the stored card record in TxtC44, picks one of three terminal libraries from
' PuC314 and PuC315, and shows LabelCCmsg while the terminal is driven. It then judges the outcome
' only through the shared fields ECRResponseCode and CCARD_ERR. TimerCCARD watches the same
' LabelCCmsg: while the label is visible, each tick advances CCARD_COUNT, so every terminal path
' hides the label again, including the Catch blocks.
Partial Public Class frmReturnSale
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' The user confirms first, and the permission check comes after, so a user without delete
        ' rights still sees the confirmation before being refused.
        If MsgBox_fw("是否確定取消信用卡交易", MsgBoxStyle.YesNo, "取消交易") <> MsgBoxResult.Yes Then Exit Sub

        ' Delete permission is read from the state of the cmdDelete button rather than checked
        ' separately, so anything that disables that button also blocks card cancellation.
        If cmdDelete.Enabled = False Then
            MsgBox_fw("無刪除權限，無法取消信用卡交易", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        ' C39 holds the short code for the first terminal library and C60 the full field for the
        ' other two. Both stay empty when TxtC44 is empty, which makes the checks further down
        ' refuse the cancel.
        Dim C39 As String = ""
        Dim C60 As String = ""
        Dim SplitData() As String
        Dim k As String = ""

        ' 判斷是否使用信用卡機
        If PuC263 = "A" Then
            ' Every terminal library is constructed with PuC305, so a blank value stops the cancel
            ' before any device object is created.
            If PuC305.Trim = "" Then
                MsgBox_fw("未設定信用卡機接孔，無法取消" + strNewLine2 + _
                          "請至【設定】【列印、硬體設備】【硬體設備】設定信用卡機接孔，" + strNewLine2 + _
                          "或將信用卡機設為不使用。", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            If TxtC44.Text <> "" Then
                ' The stored card record is a "|"-separated string, and only its fifth field
                ' (index 4) is used here.
                SplitData = Split(TxtC44.Text, "|")
                ' C39 takes the last three characters of the fifth field, and only when the record
                ' has at least nine fields. For example, a fifth field of "000123" gives "123".
                ' C60 keeps the whole trimmed field.
                If SplitData.Length >= 9 Then C39 = Microsoft.VisualBasic.Right(SplitData(4).Trim, 3)
                C60 = SplitData(4).Trim
            End If

            ' PuC314 = "B" selects the library that cancels by the three-character C39 plus the
            ' amount. Any other value uses C60, and PuC315 then chooses between the EPayEDC and
            ' ZalveTo libraries.
            If PuC314 = "B" Then
                '國泰世華
                '判斷調閱碼大於三碼
                If C39.Length < 3 Then
                    MsgBox_fw("調閱碼小於3碼，信用卡刷卡資料異常" + strNewLine + _
                              "無法取消交易", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
                ' The device object is created before the Try, so an exception from its
                ' constructor is not handled by the Catch below.
                Dim EDCN807 As New AlvoRa.EDC(PuC305)      '先打開連線(使用通訊埠)
                Try
                    '=====================================================
                    LabelCCmsg.Text = fw("請操作刷卡機")
                    LabelCCmsg.Width = 200
                    LabelCCmsg.Height = 120
                    LabelCCmsg.BackColor = UnLockColor
                    ' Centres the prompt on the form. For example, with a form width of 800 and a
                    ' label width of 200, Left = 400 - 100 = 300.
                    LabelCCmsg.Left = (Me.Width / 2) - (LabelCCmsg.Width / 2)
                    LabelCCmsg.Top = (Me.Height / 2) - (LabelCCmsg.Height / 2)
                    LabelCCmsg.Visible = True
                    ' DoEvents repaints the prompt before the terminal call, which may hold the UI
                    ' thread until the card is handled.
                    Application.DoEvents()
                    '如果回傳的ECRResponseCode是0代表交易OK,其他請自行查表
                    EDCN807.取消連線(AlvoRa.HostIDEnum.Cathy國泰世華, C39, CDbl(RoundS(CDBL_X(TxtC37.Text))), AddressOf Callback)
                    ' The cancel call passes C39 and the amount from TxtC37 as a Double. The
                    ' outcome is then read only from ECRResponseCode, and CCARD_ERR gets text for
                    ' the known codes 1 to 3 or the raw code otherwise.
                    If ECRResponseCode <> "0" Then
                        Select Case ECRResponseCode
                            Case "1"
                                CCARD_ERR = "拒絕取消，請重試"
                            Case "2"
                                CCARD_ERR = "無法取消，請查詢銀行"
                            Case "3"
                                CCARD_ERR = "無法取消，連線逾時"
                            Case Else
                                CCARD_ERR = "無法取消，ERRCODE:" & ECRResponseCode
                        End Select
                    End If
                    '=====================================================
                    LabelCCmsg.Visible = False
                    Application.DoEvents()

                Catch ex As Exception
                    '當未能正常操作刷卡時出現此訊息視為異常交易不再繼續動作

                    If InStr(Err.Description, "必須指定有效的資訊") <> 0 Then
                        ' An exception whose message contains the given phrase is treated as no
                        ' card having been presented and is mapped to code "4". Any other
                        ' exception is mapped to "5". Neither code counts as success below, so the
                        ' CCARD_ERR text is shown.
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
                '玉山銀行(EPAY)
                '判斷是否有刷卡序號
                If C60 = "" Then
                    MsgBox_fw("調閱碼異常，信用卡刷卡資料異常" + strNewLine + _
                              "無法取消交易", MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
                If PuC315 = "A" Then
                    Dim EDCN807 As New EPayEDC.EDC(PuC305)   '先打開連線(使用通訊埠)
                    Try
                        '=====================================================
                        LabelCCmsg.Text = fw("請操作刷卡機")
                        LabelCCmsg.Width = 200
                        LabelCCmsg.Height = 120
                        LabelCCmsg.BackColor = UnLockColor
                        LabelCCmsg.Left = (Me.Width / 2) - (LabelCCmsg.Width / 2)
                        LabelCCmsg.Top = (Me.Height / 2) - (LabelCCmsg.Height / 2)
                        LabelCCmsg.Visible = True
                        Application.DoEvents()
                        '如果回傳的ECRResponseCode是0代表交易OK,其他請自行查表
                        EDCN807.取消交易(2, C60, AddressOf Callback)

                        ' This library may report either four-digit or short codes, so both "0000"
                        ' and "0" count as success, and each error pair maps to one message.
                        If ECRResponseCode <> "0000" And ECRResponseCode <> "0" Then
                            Select Case ECRResponseCode
                                Case "0001", "1"
                                    CCARD_ERR = "拒絕取消，請重試"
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
                                    CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                            End Select
                        End If
                        '=====================================================
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    Catch ex As Exception
                        '當未能正常操作刷卡時出現此訊息視為異常交易不再繼續動作
                        CCARD_ERR = "系統錯誤，取消交易。" + strNewLine2 + _
                                        "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                        ' Unlike the first library's Catch, this one leaves ECRResponseCode as it
                        ' was and only sets CCARD_ERR, so the result check below depends on
                        ' whatever code is already stored.
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    End Try
                Else
                    Dim EZC016 As New ZalveTo.EDC(PuC305)   '先打開連線(使用通訊埠)
                    Try
                        '=====================================================
                        LabelCCmsg.Text = fw("請操作刷卡機")
                        LabelCCmsg.Width = 200
                        LabelCCmsg.Height = 120
                        LabelCCmsg.BackColor = UnLockColor
                        LabelCCmsg.Left = (Me.Width / 2) - (LabelCCmsg.Width / 2)
                        LabelCCmsg.Top = (Me.Height / 2) - (LabelCCmsg.Height / 2)
                        LabelCCmsg.Visible = True
                        Application.DoEvents()
                        '如果回傳的ECRResponseCode是0代表交易OK,其他請自行查表
                        EZC016.取消(2, C60, AddressOf Callback)
                        ' This library uses only short codes, so only "0" is accepted here, while
                        ' the check below also accepts "0000".
                        If ECRResponseCode <> "0" Then
                            Select Case ECRResponseCode
                                Case "1"
                                    CCARD_ERR = "拒絕取消，請重試"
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
                                    CCARD_ERR = "無法取消，ERRCODE:" & ECRResponseCode
                            End Select
                        End If
                        '=====================================================
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    Catch ex As Exception
                        '當未能正常操作刷卡時出現此訊息視為異常交易不再繼續動作
                        CCARD_ERR = "系統錯誤，取消交易。" + strNewLine2 + _
                                        "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                        LabelCCmsg.Visible = False
                        Application.DoEvents()
                    End Try
                End If
            End If
            ' All three branches meet here. Every failure sets Err.Description and raises, so the
            ' single Catch shows one message box for all of them.
            Try

                ' An empty code means no result arrived from the terminal, which is reported as a
                ' possible timeout.
                If ECRResponseCode <> "" Then

                    ' On success the stored card record C44 is blanked for this document in
                    ' TBB009R and on screen. The cancel cannot be repeated afterwards, because an
                    ' empty TxtC44 leaves C39 and C60 empty.
                    If ECRResponseCode = "0" Or ECRResponseCode = "0000" Then

                        k = " Update TBB009R set "

                        k = k & " C44=''"

                        ' A01 and A02 together identify the row to update. Both go through
                        ' SqlInsert before being joined into the SQL text.
                        k = k & " where A01=" & SqlInsert(TxtA01.Text)
                        k = k & " and A02=" & SqlInsert(ComboA02.SelectedValue)

                        AdoConn1.objCmd.CommandText = k
                        AdoConn1.objCmd.ExecuteNonQuery()

                        TxtC44.Text = ""
                        panKey.Visible = False
                        LabC37.Enabled = False
                        CLS_CCARD()
                    ElseIf CCARD_ERR <> "" Then
                        ' The CCARD_ERR text from a terminal branch takes priority over the
                        ' generic retry message in the Else below.
                        Err.Description = CCARD_ERR
                        CLS_CCARD()
                        Err.Raise(1)
                    Else
                        Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" & ECRResponseCode
                        CLS_CCARD()
                        Err.Raise(1)
                    End If
                Else
                    ' TxtC44 is cleared on screen only. The database copy of C44 is kept, so
                    ' reopening the record restores it.
                    TxtC44.Text = ""
                    Err.Description = fw("刷卡失敗") & strNewLine & fw("可能為超過等待時間。")
                    CLS_CCARD()
                    Err.Raise(1)
                End If
            Catch ex As Exception
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            End Try
        End If
    End Sub

    '信用卡機自動關閉計時更新
    Private Sub TimerCCARD_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCCARD.Tick
        '如果無訊息顯示，則關閉計時器
        If LabelCCmsg.Visible = False Then
            ' Once the prompt is hidden, the timer stops itself and resets the counter, so the
            ' next terminal prompt starts counting from zero.
            TimerCCARD.Enabled = False
            CCARD_COUNT = 0
            Exit Sub
        End If
        '否則
        If CCARD_COUNT > ItemColC19 Then
            TimerCCARD.Enabled = False
            CCARD_COUNT = 0
            MsgBox_fw("刷卡錯誤，可能為刷卡機未就定位" & strNewLine2 & _
                      "將關閉目前視窗", MsgBoxStyle.OkOnly, "")
            Me.Close()
        Else
            CCARD_COUNT += 1
        End If
    End Sub
    Private Sub Linksummons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linksummons.LinkClicked

        ' Nothing happens unless Linksummons.Tag holds a value. That value becomes the first entry
        ' of the key list.
        If Linksummons.Tag <> "" Then

            Dim dt As New DataTable
            Dim ssql As String
            ' This local Err string shadows the VB Err object inside this block and only receives
            ' the error text from GetDataTable.
            Dim Err As String = ""
            Dim A01s As String = ""

            A01s = String.Format("{0}", SqlInsert(Linksummons.Tag))



            ' The inner union lists, as C18, the A01 values of TBB167 and TBB169 rows linked to
            ' this document (C05 = 'TBB009R', C06 = TxtA01). Each row is tagged as C17 with the
            ' matching puACC_InCode constant. The join then returns the TBB154 rows that carry the
            ' same C17/C18 pair.
            ssql = "select A01 from TBB154 a inner join "
            ssql = ssql & "("

            ssql = ssql & String.Format(" select A01 as C18,{0} as C17 ", _
                                                SqlInsert(AdoConn1.puACC_InCode_請款單))
            ssql = ssql & " from TBB167 "
            ssql = ssql & String.Format(" where C05='TBB009R' and C06={0}", SqlInsert(TxtA01.Text))

            ssql = ssql & " union all"
            ssql = ssql & String.Format(" select A01 as C18,{0} as C17 ", _
                                                SqlInsert(AdoConn1.puACC_InCode_零用金申請單))
            ssql = ssql & " from TBB169 "
            ssql = ssql & String.Format(" where C05='TBB009R' and C06={0}", SqlInsert(TxtA01.Text))

            ssql = ssql & ") b on a.C17=b.C17 and a.C18=b.C18"
            dt = AdoConn1.GetDataTable(AdoConn1, ssql, Err)

            ' Each non-blank A01 is appended as a quoted, comma-separated item. For example, a Tag
            ' of X plus rows Y and Z gives the list X, Y, Z, each run through SqlInsert.
            For i As Integer = 0 To dt.Rows.Count - 1
                If Trim(dt.Rows(i).Item("A01")) <> "" Then
                    A01s = A01s & String.Format(",{0}", SqlInsert(dt.Rows(i).Item("A01")))
                End If
            Next

            Dim frm As New frmSummons
            ' gHelp receives the Tag, the key list and this form's name. The frmSummons instance
            ' is closed and disposed straight after the call returns.
            frm.gHelp(Linksummons.Tag, A01s, Me.Name)
            frm.Close()
            frm.Dispose()
        End If

    End Sub
End Class
