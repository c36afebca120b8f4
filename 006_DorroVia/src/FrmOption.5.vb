' Validates and saves the option form when Button1 is clicked. The handler first checks or
' normalizes the field values in a fixed order, and a failing check shows a message and exits
' before the save transaction starts. Inside one transaction it then deletes and rebuilds the
' TBA001 row from combo values, text boxes and Pu-prefixed values. UP_TBA001M, UP_TBA001WH and
' UP_TBA001USER receive the same StringBuilder, and Exec_SqlMSAC runs the resulting batch. The
' logo file is then refreshed or removed and options are reloaded before commit, after which
' settings are written out and the form may close depending on PuC109 and the owner form.
#Region "Imports"

Imports System.Text


#End Region


Partial Public Class FrmOption
    Inherits Form

    ''' <summary>
    ''' Runs the whole save. The order of checks decides which message appears first and which
    ''' values are already rewritten in the controls when a later check exits, because
    ''' normalizations such as defaults and clamps stay on the form even if the save is abandoned.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' SQLSEL collects every statement of the save batch and i_Sql builds one statement at a
        ' time. A is only handed to fun_LoadOption after the batch runs and is disposed after
        ' commit.
        Dim SQLSEL As New StringBuilder, i_Sql As String
        Dim A As New DataTable

        '20150803若未使用會計，且為啟用會計時，提示。
        If Trim(ComboC836.SelectedValue) = "A" Then
            ' This query is used only for a warning. A non-blank result, meaning one of the three
            ' listed A01 keys has an empty C06, shows the reminder, and the save still continues.
            SQLSEL.Clear()
            SQLSEL.AppendLine("select A01 from TBB009AC ")
            SQLSEL.AppendLine(" where A01 in(" & SqlInsert("00001") & "," & SqlInsert("00002") & "," & SqlInsert("00003") & ")")
            SQLSEL.AppendLine("and C06=''")
            If Trim(AdoConn1.GetData(AdoConn1, SQLSEL.ToString)) <> "" Then
                MsgBox_fw("有設置啟用【會計系統】 稍後請至主頁面" & vbCrLf2 & "【會計系統】【基本設定】【銷售收款方式 對應 會計科目】" & vbCrLf2 & "設定對應的會計科目。", vbOKOnly)
            End If
            ' Empties the builder so the accounting query text cannot leak into the save batch
            ' assembled later.
            SQLSEL.Clear()
        End If
        '20150803明細

        txtC37.Text = txtC37.Text.Trim()
        ' The length is checked after trimming, so "12345678 " becomes "12345678" and passes,
        ' while nine digits are rejected.
        If txtC37.Text.Length > 8 Then
            MsgBox_fw("【統一編號】字數不得超過 8 個字")
            Exit Sub
        End If

        ' This text is not trimmed, so its line breaks count toward the 1900-character limit.
        If txtC76.Text.Length > 1900 Then
            MsgBox_fw("【列印、硬體設備】【銷售單據列印】【列印內容設定】【頁尾加印】字數不得超過1900個字")
            Exit Sub
        End If

        ' Only the combination where all three platforms are "B" is rejected. Any single non-"B"
        ' value lets the save go on.
        If ComboC773.SelectedValue.ToString.Trim = "B" And ComboC774.SelectedValue.ToString.Trim = "B" And ComboC775.SelectedValue.ToString.Trim = "B" Then
            MsgBox_fw("網路平台顯示需至少一個使用")
            Exit Sub
        End If

        ' Values below 1 are forced to "1", so "0" becomes "1". Other values are rewritten in
        ' CINT_X's integer form, so " 3 " is stored as "3".
        If CINT_X(txtC910.Text.Trim) < 1 Then
            txtC910.Text = "1"

        Else
            txtC910.Text = CStr(CINT_X(txtC910.Text.Trim))
        End If

        ' Blank or non-numeric input falls back to "2". Numeric input is kept exactly as typed,
        ' with no range check.
        If txtC801.Text.Trim = "" Then
            txtC801.Text = "2"
        ElseIf Not IsNumeric(txtC801.Text.Trim) Then
            txtC801.Text = "2"
        End If

        ' Same rule with default "5", so "abc" becomes "5" and "7" stays "7".
        If txtC802.Text.Trim = "" Then
            txtC802.Text = "5"
        ElseIf Not IsNumeric(txtC802.Text.Trim) Then
            txtC802.Text = "5"
        End If

        ' Blank stock-level labels get default text through fw, so the three label columns written
        ' later are never saved empty.
        If txtC738.Text.Trim = "" Then
            txtC738.Text = fw("庫存不足")
        End If
        If txtC739.Text.Trim = "" Then
            txtC739.Text = fw("庫存稀少")
        End If
        If txtC740.Text.Trim = "" Then
            txtC740.Text = fw("庫存充足")
        End If


        ' When C22 is not "A", C140 and C141 are forced to "A". Separately, C110 = "A" forces C141
        ' to "A", so C141 can be overridden by either rule.
        If ComboC22.SelectedValue.ToString.Trim <> "A" Then
            ComboC140.SelectedValue = "A"
            ComboC141.SelectedValue = "A"
        End If

        If ComboC110.SelectedValue.ToString.Trim = "A" Then
            ComboC141.SelectedValue = "A"
        End If


        ' C19 = "B" forces C21 to "B". The same condition later also forces C771 to "B".
        If ComboC19.SelectedValue = "B" Then
            ComboC21.SelectedValue = "B"
        End If

        ' For print mode "F", a numeric row count must be between 19 and 54, but only when the
        ' form has no owner. With an owner the numeric value is not range-checked here.
        If ComboC13.SelectedValue = "F" Then
            If IsNumeric(txtC44.Text) Then
                If Me.Owner Is Nothing Then
                    If CDbl(txtC44.Text) < 19 Then
                        MsgBox_fw("銷售單列印選擇【F.列印至Excel A4】" & strNewLine2 & "每頁商品列印數不得小於 19")
                        Exit Sub
                    ElseIf CDbl(txtC44.Text) > 54 Then
                        MsgBox_fw("銷售單列印選擇【F.列印至Excel A4】" & strNewLine2 & "每頁商品列印數不得大於 54")
                        Exit Sub
                    End If
                End If
            Else
                ' For non-numeric input the count is clamped to the range 8 to 54.
                If CDbl(txtC44.Text) < 8 Then
                    txtC44.Text = "8"
                End If
                If CDbl(txtC44.Text) > 54 Then
                    txtC44.Text = "54"
                End If
            End If

        End If
        ' Company name and Email are mandatory only when the form is opened by an owner other than
        ' frmWellcome. With no owner this check is skipped.
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name <> "frmWellcome" Then
                If TxtA01.Text.Trim = "" Or TxtC04.Text.Trim = "" Then
                    MsgBox_fw("【基礎設定】【基本資料】請至少輸入【公司名稱】、【Email】。")
                    Exit Sub
                End If
            End If
        End If

        ' Print modes "A" and "E" only set a lower bound of 3 rows per page, and non-numeric input
        ' passes both checks.
        If ComboC13.SelectedValue = "A" Then
            If IsNumeric(txtC44.Text) Then
                If CDbl(txtC44.Text) < 3 Then
                    MsgBox_fw("銷售單列印選擇【A.A4 服務業】" & strNewLine2 & "每頁商品列印數不得小於 3")
                    Exit Sub
                End If
            End If
        End If

        If ComboC13.SelectedValue = "E" Then
            If IsNumeric(txtC44.Text) Then
                If CDbl(txtC44.Text) < 3 Then
                    MsgBox_fw("銷售單列印選擇【E.A4 自訂高度/中一刀/點陣】" & strNewLine2 & "每頁商品列印數不得小於 3")
                    Exit Sub
                End If
            End If
        End If

        ' Logo size limits are 185 wide and 60 high. Non-numeric values are not rejected here and
        ' are written as they are.
        If IsNumeric(txtC90.Text) Then
            If CDbl(txtC90.Text) > 185 Then
                MsgBox_fw("LOGO 長(X) 不得大於 185 像素")
                Exit Sub
            End If
        End If

        If IsNumeric(txtC91.Text) Then
            If CDbl(txtC91.Text) > 60 Then
                MsgBox_fw("LOGO 高(Y) 不得大於 60 像素")
                Exit Sub
            End If
        End If


        '================================================================
        '20131218 增加Email防呆
        If (TxtC04.Text = "" Or CheckEmailTXT(TxtC04.Text) = False) AndAlso Fun_GetData(AdoConn1, "select count(*) as count1 from TBA002") <> "0" Then
            ' Reached when the Email is blank or fails CheckEmailTXT and TBA002 has at least one
            ' row. AndAlso means the count query runs only when the Email is bad.
            MsgBox_fw("您有設定帳號，請勿將Email填錯或無填。")
            Exit Sub
        End If


        '================================================================
        If Not PubDBType = "ACCESS" Then
            ' The mobile-number rules apply only outside ACCESS and only when TBA002 has rows. The
            ' same count query is run again here.
            If Fun_GetData(AdoConn1, "select count(*) as count1 from TBA002") <> "0" Then

                If txtC61.Text = "" Then
                    MsgBox_fw("您有設定帳號，請輸入行動電話。")
                    Exit Sub
                ElseIf txtC61.Text <> "" Then
                    If IsNumeric(txtC61.Text) = False Then
                        MsgBox_fw("您有設定帳號，行動電話 請輸入 例如: 0912345678 中間請勿有符號!!")
                        Exit Sub

                    Else
                        ' Every character is tested with CLEN. A result of 2 is treated as a
                        ' full-width digit, which IsNumeric would otherwise accept.
                        For k = 1 To txtC61.Text.Length
                            If CLEN(Mid(txtC61.Text.Trim, k, 1)) = 2 Then
                                MsgBox_fw("您有設定帳號，行動電話 不可輸入全形數字。")
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
        End If
        ' Both booking values must be numeric before the CDbl conversions in the range check
        ' below.
        If IsNumeric(TxtC32.Text) = False Or IsNumeric(TxtC33.Text) = False Then
            MsgBox_fw("預約設定錯誤。")
            Exit Sub
        End If

        If IsNumeric(TxtC20.Text) = False Then
            MsgBox_fw("稅率設定錯誤，請使用小數點。例: 0.05")
            Exit Sub
        End If

        ' The interval must be at least 5 and the day span at most 30. For example, 3 and 30 is
        ' rejected, and 5 and 31 is rejected.
        If CDbl(TxtC32.Text) < 5 Or CDbl(TxtC33.Text) > 30 Then
            MsgBox_fw("預約設定天數超過30天或間隔小於5分鐘")
            Exit Sub
        End If
        ' CDate throws on text it cannot parse, and the Catch turns that into the date-format
        ' message. An end date earlier than the start date is reported separately.
        Try
            If CDate(TxtC35.Text) < CDate(TxtC34.Text) Then
                MsgBox_fw("日期區間錯誤")
                Exit Sub
            End If
        Catch fw As Exception
            MsgBox_fw("日期格式錯誤")
            Exit Sub
        End Try

        ' Negative day counts are rejected, while blank or non-numeric input silently becomes "0".
        If IsNumeric(txtC173.Text) Then
            If CDbl(txtC173.Text) < 0 Then
                MsgBox_fw("訂單訂購到出貨預計天數，不得小於0日")
                Exit Sub
            End If
        Else
            txtC173.Text = "0"
        End If

        If IsNumeric(txtC296.Text) Then
            If CDbl(txtC296.Text) < 0 Then
                MsgBox_fw("採購到貨,預計天數，不得小於0日")
                Exit Sub
            End If
        Else
            txtC296.Text = "0"
        End If

        ' Multi-unit mode "B" is guarded against existing data. The updates in this block run on
        ' the connection at once, before the save transaction begins further down, so a later
        ' failed check does not undo them.
        If ComboC109.SelectedValue = "B" Then
            Dim dtTB As New DataTable

            '20130130 以前啟用多單位後，單商品再設定多單位，當數據運算會用到+1，仍會有誤差，原因不詳，只能暫用多單位一旦設定銷售後，就不得再多單位
            i_Sql = "select distinct C63 AS C63 from TBB009L where C45='1'"
            AdoConn1.objCmd.CommandText = i_Sql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtTB)
            i_Sql = "select count(*) from TBA106 where A01<>'10010' and C08='N'"
            ' Both conditions are required: TBB009L must have C45 = '1' rows, and at least one
            ' site other than 10010 must have C08 = 'N'.
            If dtTB.Rows.Count > 0 And CDBL_X(Fun_GetData(AdoConn1, i_Sql)) > 0 Then
                ' Answering Yes sets site 10010 to C08 = 'N' and every other site to 'Y', then
                ' sets C715 to "B". Answering No reverts C109 to "A" and replays its change
                ' handler so dependent controls follow, and the save continues with "A".
                If CStr(MsgBox_fw("注意!" & vbCrLf2 & "其他據點已有訂單、銷售資料，無法變更。" & vbCrLf2 & "如仍需變更會將其他據點失效，是否確定變更?" & vbCrLf2 & "【是】失效其他據點 【否】取消變更", vbYesNo)) = vbYes Then
                    i_Sql = "Update TBA106 set C08='N'"
                    i_Sql += " where A01='10010'"
                    AdoConn1.objCmd.CommandText = i_Sql
                    AdoConn1.objCmd.ExecuteNonQuery()
                    i_Sql = "Update TBA106 set C08='Y'"
                    i_Sql += " where A01<>'10010'"
                    AdoConn1.objCmd.CommandText = i_Sql
                    AdoConn1.objCmd.ExecuteNonQuery()
                    ComboC715.SelectedValue = "B"
                Else
                    ComboC109.SelectedValue = "A"
                    ComboC109_SelectionChangeCommitted(ComboC109, System.EventArgs.Empty)
                End If
            Else
                ' When there is no conflicting data, C715 is simply set to "B" alongside
                ' multi-unit mode.
                ComboC715.SelectedValue = "B"
            End If

        End If

        ' A backup address is required only when ckC709 is checked. The checkbox itself is saved
        ' later as "A" or "B".
        If ckC709.Checked = True Then
            If txtC717.Text = "" Then
                MsgBox_fw("請先設定備份E-mail信箱")
                Exit Sub
            ElseIf CheckEmailTXT(txtC717.Text.Trim) = False Then
                MsgBox_fw("您的備份E-mail格式錯誤")
                Exit Sub
            End If
        End If

        Try
            ' Modes "F", "Z" and "X" skip every printer check below.
            Select Case ComboC13.SelectedValue
                Case "F", "Z", "X"
                Case Else
                    ' With no owner, or with owner frmAutoSetting, a missing first printer falls
                    ' back to PrintDocument1's default printer. If reading the default printer
                    ' throws, the user is sent to the printer tab and the save stops.
                    If Me.Owner Is Nothing Then
                        If Trim(ComboC14.SelectedValue) = "" And PuC14 = "" Then
                            Try
                                ComboC14.SelectedValue = PrintDocument1.PrinterSettings.PrinterName
                                PuC14 = PrintDocument1.PrinterSettings.PrinterName
                            Catch ex As Exception
                                MsgBox_fw("請在【列印、硬體設備】【銷售單據列印】設定銷售單列印機器，第一印表機，勿空白。")
                                TabControl5.SelectedIndex = 4
                                TabControl4.SelectedIndex = 0
                                Exit Sub
                            End Try
                        End If
                    ElseIf Me.Owner.Name = "frmAutoSetting" Then
                        If Trim(ComboC14.SelectedValue) = "" And PuC14 = "" Then
                            Try
                                ComboC14.SelectedValue = PrintDocument1.PrinterSettings.PrinterName
                                PuC14 = PrintDocument1.PrinterSettings.PrinterName
                            Catch ex As Exception
                                MsgBox_fw("請在【列印、硬體設備】【銷售單據列印】設定銷售單列印機器，第一印表機，勿空白。")
                                TabControl5.SelectedIndex = 4
                                TabControl4.SelectedIndex = 0
                                Exit Sub
                            End Try
                        End If
                    ElseIf Me.Owner.Name = "frmMain" Then
                        ' Owned by frmMain, there is no fallback, so a blank first printer stops
                        ' the save. Other owners skip the first-printer check entirely.
                        If Trim(ComboC14.SelectedValue) = "" And PuC14 = "" Then
                            MsgBox_fw("請在【列印、硬體設備】【銷售單據列印】設定銷售單列印機器，第一印表機，勿空白。")
                            TabControl5.SelectedIndex = 4
                            TabControl4.SelectedIndex = 0
                            Exit Sub
                        End If
                    End If
                    ' C53 = "B" requires a second printer and "C" requires a second and a third. A
                    ' stored Pu value counts as set even when the combo is blank.
                    Select Case ComboC53.SelectedValue
                        Case "B"
                            If Trim(ComboC70.SelectedValue) = "" And PuC70 = "" Then
                                MsgBox_fw("請在【銷售單列印】設定銷售單列印機器，第二印表機，勿空白。")
                                Exit Sub
                            End If
                        Case "C"
                            If Trim(ComboC70.SelectedValue) = "" And PuC70 = "" Then
                                MsgBox_fw("請在【銷售單列印】設定銷售單列印機器，第二印表機，勿空白。")
                                Exit Sub
                            End If

                            If Trim(ComboC71.SelectedValue) = "" And PuC71 = "" Then
                                MsgBox_fw("請在【銷售單列印】設定銷售單列印機器，第三印表機，勿空白。")
                                Exit Sub
                            End If
                    End Select

            End Select

            ' Logistics (C108 = "A") depends on orders (C26 = "A"), so any other C26 value blocks
            ' the save.
            If ComboC26.SelectedValue <> "A" AndAlso ComboC108.SelectedValue = "A" Then
                MsgBox_fw("【基本功能使用】【銷售類】【物流貨運】設定為使用，必需先將【訂單】設定為使用")
                Exit Sub
            End If

            If Not IsNumeric(TxtC20.Text) Then
                TxtC20.Text = "0"
            End If

            ' C60 = "B" forces C46 to "B" and C12 to "Y" before they are written.
            If ComboC60.SelectedValue = "B" Then
                ComboC46.SelectedValue = "B"

                ComboC12.SelectedValue = "Y"

            End If

            If ComboC19.SelectedValue & "" = "B" Then
                ComboC771.SelectedValue = "B"
            End If

            ' Normalizes C803 through CINT_X so the saved text is in integer form.
            TxtC803.Text = CINT_X(TxtC803.Text)

            ' Label printing modes "A" and "C" need a label printer selected in C345.
            If (Trim(ComboC321.SelectedValue) = "A" Or Trim(ComboC321.SelectedValue) = "C") AndAlso Trim(ComboC345.SelectedValue) = "" Then
                MsgBox_fw("【列印、硬體設備】【銷售單據列印】【商品標籤同步列印】" & vbCrLf2 & "設定為使用，標籤印表機，勿空白")
                Exit Sub
            End If


            ' Detail decimals may not exceed value decimals. For example, C950 = 4 with C11 = 2
            ' resets C950 to 2 and exits, so the user must press save again.
            If CINT_X(ComboC950.SelectedValue) > CINT_X(ComboC11.SelectedValue) Then
                MsgBox_fw("明細金額小數位 不可大於 數值小數位")
                ComboC950.SelectedValue = ComboC11.SelectedValue

                Exit Sub
            End If
            Try
                ' Starts the transaction on objCmd. The Catch below rolls it back and commit
                ' happens only after the options reload.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                SQLSEL.Clear()
                ' TBA001 holds the options as one row that is deleted and reinserted. The insert
                ' lists no column names, so every value must stay in table column order, and
                ' adding a column means adding a value at the matching position.
                i_Sql = "Delete From TBA001 "
                SQLSEL.AppendLine(i_Sql)

                i_Sql = " insert into TBA001 values("
                i_Sql += SqlInsert(TxtA01.Text.Trim) & ","
                i_Sql += SqlInsert(TxtC03.Text.Trim) & ","
                i_Sql += SqlInsert(TxtC04.Text.Trim) & ","
                i_Sql += SqlInsert(TxtC01.Text.Trim) & ","
                i_Sql += SqlInsert(TxtC02.Text.Trim) & ","
                i_Sql += SqlInsert(TxtC05.Text.Trim) & ","
                ' The checkbox is stored as "Y" when checked and as an empty value otherwise.
                If CheckBoxC07.Checked = True Then
                    i_Sql += SqlInsert("Y") & ","
                Else
                    i_Sql += SqlInsert("") & ","
                End If

                i_Sql += SqlInsert(ComboC08.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC09.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC10.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC11.SelectedValue & "") & ","

                i_Sql += SqlInsert(ComboC12.SelectedValue & "") & ","

                i_Sql += SqlInsert(ComboC13.SelectedValue & "") & ","


                ' A blank first-printer combo falls back to the stored PuC14, which the fallback
                ' above may just have filled.
                If Trim(ComboC14.SelectedValue) = "" Then
                    i_Sql += SqlInsert(PuC14.Trim & "") & ","
                Else
                    i_Sql += SqlInsert(ComboC14.SelectedValue & "") & ","

                End If

                i_Sql += SqlInsert(ComboC15.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC16.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC17.SelectedValue & "") & ","

                i_Sql += SqlInsert(ComboC18.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC19.SelectedValue & "") & ","

                ' The tax rate text is appended as a bare literal without SqlInsert. It has
                ' already passed the IsNumeric check.
                i_Sql += TxtC20.Text & ","
                i_Sql += SqlInsert(ComboC21.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC22.SelectedValue & "") & ","
                i_Sql += SqlInsert(txtC23.Text.Trim) & ","
                i_Sql += SqlInsert(ComboC24.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC25.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC26.SelectedValue & "") & ","
                i_Sql += SqlInsert(txtC27.Text.Trim) & ","
                i_Sql += SqlInsert(PuC28) & ","
                i_Sql += SqlInsert(ComboC29.SelectedValue) & ","
                i_Sql += SqlInsert(ComboC30.SelectedValue) & ","
                i_Sql += SqlInsert(ComboC31.SelectedValue & "") & ","
                i_Sql += SqlInsert(TxtC32.Text.Trim, True) & ","
                i_Sql += SqlInsert(TxtC33.Text.Trim, True) & ","
                i_Sql += SqlInsert(TxtC34.Text.Trim & "") & ","
                i_Sql += SqlInsert(TxtC35.Text.Trim & "") & ","
                i_Sql += SqlInsert(ComboC36.SelectedValue & "") & ","

                i_Sql += SqlInsert(txtC37.Text.Trim & "") & ","
                i_Sql += SqlInsert(ComboC38.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC39 & "") & ","
                i_Sql += SqlInsert(PuC40) & ","
                i_Sql += SqlInsert(ComboC41.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC42, True) & ","
                i_Sql += SqlInsert(ComboC43.SelectedValue & "") & ","
                i_Sql += SqlInsert(txtC44.Text.Trim, True) & ","
                i_Sql += SqlInsert(PuC45) & ","
                i_Sql += SqlInsert(ComboC46.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC47.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC48) & ","
                i_Sql += SqlInsert(PuC49) & ","
                i_Sql += SqlInsert(PuC50) & ","
                i_Sql += SqlInsert(ComboC51.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC52) & ","
                i_Sql += SqlInsert(ComboC53.SelectedValue) & ","
                i_Sql += SqlInsert(txtC54.Text.Trim) & ","
                i_Sql += SqlInsert(ComboC55.SelectedValue) & ","
                i_Sql += SqlInsert(ComboC56.SelectedValue) & ","
                i_Sql += SqlInsert(ComboC57.SelectedValue) & ","
                i_Sql += SqlInsert(ComboC58.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC59.SelectedValue) & ","
                i_Sql += SqlInsert(ComboC60.SelectedValue) & ","


                i_Sql += SqlInsert(txtC61.Text.Trim) & ","
                i_Sql += SqlInsert(txtC62.Text.Trim) & ","
                i_Sql += SqlInsert(PuC63) & ","
                i_Sql += SqlInsert(PuC64) & ","
                i_Sql += SqlInsert(PuC65) & ","
                i_Sql += SqlInsert(PuC66) & ","
                i_Sql += SqlInsert(txtC67.Text.Trim) & ","
                i_Sql += SqlInsert(PuC68) & ","
                i_Sql += SqlInsert(PuC69) & ","

                ' Second and third printers use the same fallback to PuC70 and PuC71 when their
                ' combos are blank.
                If Trim(ComboC70.SelectedValue) = "" Then
                    i_Sql += SqlInsert(PuC70.Trim) & ","
                Else
                    i_Sql += SqlInsert(ComboC70.SelectedValue) & ","
                End If
                If Trim(ComboC71.SelectedValue) = "" Then
                    i_Sql += SqlInsert(PuC71.Trim) & ","
                Else
                    i_Sql += SqlInsert(ComboC71.SelectedValue) & ","
                End If

                i_Sql += SqlInsert(txtC72.Text.Trim) & ","
                i_Sql += SqlInsert(PuC73) & ","
                i_Sql += SqlInsert(PuC74) & ","
                i_Sql += SqlInsert(PuC75) & ","
                ' For ACCESS only, when the footer contains a CRLF, every LF is removed and every
                ' CR is then expanded to CRLF. For example "a\r\nb\nc" becomes "a\rbc" and then
                ' "a\r\nbc", so a lone LF disappears.
                If PubDBType = "ACCESS" Then
                    If InStr(txtC76.Text, vbCrLf) <> 0 And (InStr(txtC76.Text, vbLf) <> 0) Then
                        txtC76.Text = txtC76.Text.Replace(vbLf, "")
                        txtC76.Text = txtC76.Text.Replace(vbCr, vbCrLf)

                    End If
                End If

                i_Sql += SqlInsert(txtC76.Text) & ","
                i_Sql += SqlInsert(PuC77) & ","
                i_Sql += SqlInsert(PuC78) & ","
                i_Sql += SqlInsert(PuC79) & ","
                i_Sql += SqlInsert(PuC80) & ","
                i_Sql += SqlInsert(PuC81) & ","
                i_Sql += SqlInsert(PuC82) & ","
                i_Sql += SqlInsert(ComboC83.SelectedValue) & ","
                i_Sql += SqlInsert(PuC84) & ","
                i_Sql += SqlInsert(PuC85) & ","
                i_Sql += SqlInsert(PuC86) & ","
                i_Sql += SqlInsert(PuC87) & ","
                i_Sql += SqlInsert(PuC88) & ","
                i_Sql += SqlInsert(PuC89) & ","
                i_Sql += SqlInsert(txtC90.Text.Trim, True) & ","
                i_Sql += SqlInsert(txtC91.Text.Trim, True) & ","
                i_Sql += SqlInsert(PuC92, True) & ","
                i_Sql += SqlInsert(PuC93, True) & ","
                i_Sql += SqlInsert(PuC94, True) & ","
                i_Sql += SqlInsert(PuC95, True) & ","
                i_Sql += SqlInsert(PuC96, True) & ","
                i_Sql += SqlInsert(PuC97, True) & ","
                i_Sql += SqlInsert(PuC98, True) & ","
                i_Sql += SqlInsert(PuC99, True) & ","
                i_Sql += SqlInsert(txtC100.Text.Trim) & ","
                i_Sql += SqlInsert(ComboC101.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC102.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC103.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC104.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC105.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC106) & ","
                i_Sql += SqlInsert(ComboC107.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC108.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC109.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC110.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC111) & ","
                i_Sql += SqlInsert(PuC112) & ","
                i_Sql += SqlInsert(PuC113) & ","
                i_Sql += SqlInsert(PuC114) & ","
                i_Sql += SqlInsert(PuC115) & ","
                i_Sql += SqlInsert(ComboC116.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC117.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC118.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC119.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC120.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC121.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC122) & ","
                i_Sql += SqlInsert(ComboC123.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC124) & ","
                i_Sql += SqlInsert(PuC125) & ","
                i_Sql += SqlInsert(PuC126) & ","
                i_Sql += SqlInsert(PuC127) & ","
                i_Sql += SqlInsert(PuC128) & ","
                i_Sql += SqlInsert(PuC129) & ","
                i_Sql += SqlInsert(PuC130) & ","
                i_Sql += SqlInsert(PuC131) & ","
                i_Sql += SqlInsert(PuC132) & ","
                i_Sql += SqlInsert(PuC133) & ","
                i_Sql += SqlInsert(PuC134) & ","

                i_Sql += SqlInsert(PuC135) & ","
                i_Sql += SqlInsert(PuC136) & ","
                i_Sql += SqlInsert(PuC137) & ","
                i_Sql += SqlInsert(PuC138) & ","
                i_Sql += SqlInsert(PuC139) & ","


                i_Sql += SqlInsert(ComboC140.SelectedValue) & ","
                i_Sql += SqlInsert(ComboC141.SelectedValue) & ","
                i_Sql += SqlInsert(PuC142) & ","


                i_Sql += SqlInsert(ComboC700.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC701.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC702) & ","
                i_Sql += SqlInsert(ComboC703.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC704.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC705.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC706) & ","
                i_Sql += SqlInsert(ComboC707.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC708.SelectedValue & "") & ","
                ' The backup checkbox becomes "A" when checked and "B" otherwise.
                i_Sql += SqlInsert(IIf(ckC709.Checked = True, "A", "B")) & ","
                i_Sql += SqlInsert(ComboC710.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC711) & ","
                i_Sql += SqlInsert(ComboC712.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC713) & ","
                i_Sql += SqlInsert(ComboC714.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC715.SelectedValue & "") & ","
                i_Sql += SqlInsert(txtC716.Text) & ","

                i_Sql += SqlInsert(txtC717.Text) & ","
                i_Sql += SqlInsert(PuC718) & ","
                '20120921
                i_Sql += SqlInsert(PuC719) & ","
                i_Sql += SqlInsert(PuC720) & ","
                i_Sql += SqlInsert(PuC721) & ","
                i_Sql += SqlInsert(PuC722) & ","
                i_Sql += SqlInsert(PuC723) & ","
                i_Sql += SqlInsert(PuC724) & ","


                ' Formatting with the invariant culture keeps a period as the decimal separator
                ' whatever the machine locale, so 1.5 is written as 1.5 and not 1,5.
                i_Sql += CDBL_X(txtC725.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                i_Sql += SqlInsert(PuC726, True) & ","
                i_Sql += SqlInsert(PuC727, True) & ","

                i_Sql += SqlInsert(PuC728, True) & ","
                i_Sql += SqlInsert(PuC729, True) & ","
                i_Sql += SqlInsert(PuC730, True) & ","
                i_Sql += SqlInsert(PuC731) & ","

                i_Sql += SqlInsert(PuC732) & ","
                i_Sql += SqlInsert(PuC733) & ","
                i_Sql += SqlInsert(PuC734) & ","
                i_Sql += SqlInsert(PuC735) & ","
                i_Sql += SqlInsert(PuC736) & ","
                i_Sql += SqlInsert(PuC737) & ","

                i_Sql += SqlInsert(txtC738.Text) & ","
                i_Sql += SqlInsert(txtC739.Text) & ","
                i_Sql += SqlInsert(txtC740.Text) & ","
                i_Sql += SqlInsert(txtC741.Text) & ","
                i_Sql += SqlInsert(PuC742) & ","
                i_Sql += SqlInsert(PuC743) & ","
                i_Sql += SqlInsert(PuC744) & ","

                i_Sql += SqlInsert(PuC745, True) & ","
                i_Sql += SqlInsert(PuC746, True) & ","
                i_Sql += SqlInsert(PuC747, True) & ","

                i_Sql += SqlInsert(ComboC748.SelectedValue & "", True) & ","
                i_Sql += SqlInsert(ComboC749.SelectedValue & "", True) & ","
                i_Sql += SqlInsert(PuC750, True) & ","

                i_Sql += SqlInsert(PuC751) & ","
                i_Sql += SqlInsert(PuC752) & ","
                i_Sql += SqlInsert(PuC753) & ","
                i_Sql += SqlInsert(PuC754) & ","
                i_Sql += SqlInsert(PuC755) & ","

                i_Sql += SqlInsert(ComboC756.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC757.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC758.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC759) & ","

                i_Sql += SqlInsert(PuC760) & ","
                i_Sql += SqlInsert(PuC761) & ","
                i_Sql += SqlInsert(ComboC762.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC763) & ","
                i_Sql += SqlInsert(ComboC764.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC765) & ","
                i_Sql += SqlInsert(ComboC766.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC767.SelectedValue & "") & ","
                i_Sql += SqlInsert(ComboC768.SelectedValue & "") & ","
                i_Sql += SqlInsert(PuC769) & ","

                ' The last value closes the VALUES list, and the complete insert joins the delete
                ' in the batch.
                i_Sql += SqlInsert(PuC770) & ")"
                SQLSEL.AppendLine(i_Sql)
                '===========================================================
                '參數設定另有存檔程式區域
                '===========================================================
                i_Sql = ""
                ' i_Sql is reset and the same SQLSEL builder is passed on, so whatever these
                ' helpers contribute runs in the same Exec_SqlMSAC call inside the open
                ' transaction.
                Call UP_TBA001M(SQLSEL, i_Sql)
                '===========================================================
                '倉別設定存檔程式區域
                '===========================================================
                Call UP_TBA001WH(SQLSEL, i_Sql)
                '-------------------------------------------------------------
                Call UP_TBA001USER(SQLSEL, i_Sql)
                '---------------------------------------------------------------------------------------
                If ComboBIG.SelectedValue & "" <> PuCBIG Then
                    ' A font size change is written to the ini file at once, before the batch
                    ' runs. SHOW_BIG makes the Finally block ask for a restart even if the save
                    ' then fails.
                    ini_rw("EZTooL_BIG", "BIG", ComboBIG.SelectedValue & "", True, True)
                    PuCBIG = ComboBIG.SelectedValue
                    pubfontSizeflag = PuCBIG
                    SHOW_BIG = True
                End If
                ' Runs the accumulated delete, insert and helper statements in one call.
                Exec_SqlMSAC(AdoConn1, SQLSEL, False, Nothing, Nothing)
                ' This flag is set only after the batch has run without throwing.
                prleFromOK = True
                ' 顯示LOGO
                Dim jpgFILE As String = ""
                Dim prf1 As String = ""
                ' The logo is kept under the Image folder of Apppath, using the file name held in
                ' PuIMGLOG_001.
                jpgFILE = Apppath & "\Image\" & "" & PuIMGLOG_001
                prf1 = prtxtPhoto

                ' A chosen photo that exists is compressed to a "Temp" file and copied over the
                ' logo only when fun_ImgCh returns False and compression succeeds. For MSSQL the
                ' temp file is also passed to fun_fileUp. A blank photo path deletes any existing
                ' logo, and a path to a missing file changes nothing.
                If prtxtPhoto.Trim <> "" Then
                    If My.Computer.FileSystem.FileExists(prtxtPhoto) Then
                        If fun_ImgCh(prf1, jpgFILE) = False Then
                            If (fun_ImageZip(prf1, jpgFILE & "Temp", True)) = True Then
                                Select Case PubDBType
                                    Case "MSSQL"
                                        fun_fileUp("A", PuIMGLOG_001, jpgFILE & "Temp", jpgFILE)
                                End Select
                                My.Computer.FileSystem.CopyFile(jpgFILE & "Temp", jpgFILE, True)
                                My.Computer.FileSystem.DeleteFile(jpgFILE & "Temp")
                            End If
                        End If
                    End If
                Else
                    If My.Computer.FileSystem.FileExists(jpgFILE) Then
                        My.Computer.FileSystem.DeleteFile(jpgFILE)
                    End If

                End If

                ' Options are reloaded into A before commit, so a failure while loading still
                ' rolls the save back.
                Call fun_Update.fun_LoadOption(AdoConn1, A)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                ' After rollback, Err.Raise sends control to the outer Catch, which shows
                ' Err.Description with the save-failed text.
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Raise(1)
            End Try
            ' ini_write_ALL runs only after a successful commit.
            A.Dispose()
            ini_write_ALL()

            ' When PuC109 is not "A" the form closes immediately. Otherwise Button2 is relabelled
            ' and the user is asked whether to close, except when the owner is frmWellcome, which
            ' closes without asking.
            If PuC109 <> "A" Then
                Me.Close()
            Else
                Button2.Text = fw("關閉")
                If Me.Owner Is Nothing Then
                    If MsgBox_fw("存檔成功。" & strNewLine2 & "是否關閉視窗?", vbYesNo) = vbYes Then
                        Me.Close()
                    End If
                Else

                    If Me.Owner.Name = "frmWellcome" Then
                        Me.Close()
                    Else
                        If MsgBox_fw("存檔成功。" & strNewLine2 & "是否關閉視窗?", vbYesNo) = vbYes Then
                            Me.Close()
                        End If
                    End If
                End If
            End If
            ' Exit Sub here still runs the Finally block, as do the early exits inside this Try.
            Exit Sub
        Catch ex As Exception
            MsgBox_fw(Err.Description & " 存檔失敗!!")
            Exit Sub
        Finally
            ' SHOW_BIG is set only when the font size changed, so the restart notice appears once
            ' and the flag is cleared for the next save.
            If SHOW_BIG Then
                SHOW_BIG = False
                MsgBox_fw("您有調整字體，請重新啟動系統更新字體")
            End If
        End Try
    End Sub


End Class
