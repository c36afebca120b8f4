' Shared UI and error-handling helpers for several forms. FindSubControl walks a control tree and
' sets input-method modes. InStr_fw and MsgBox_fw pass search patterns and dialog text through fw.
' ShowMsg (which shows a message) and ErrStr (which returns one) both match the ErrObject
' description against known phrases, turn it into user guidance, may reopen AdoConn1 after a
' connection failure, and add a restart note when PcnMinDBNo is above PcnMinNo. The two DIMSUB
' overloads lay out payment radio buttons and their panels in one column, then reflow that column
' around the selected button.
Imports MManageAddOn
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DorroVia.Fun_NPOI
Imports DorroVia.Fun_App
Imports DorroVia.MPub
Imports EZTSlogic.Bislogic

Partial Module Fun_Days


    ''' <summary>
    ''' Recursion goes only into children whose Name is not blank, and only leaf controls (no
    ''' children) are changed, so containers keep their own ImeMode. On a leaf, a case-insensitive
    ''' match of its type name with ctrlname sets mod1. A match of its Name in the comma-separated
    ''' ctrlnameno list then sets mod2. Because mod2 is applied second, a name match wins. Example:
    ''' ctrlname "textbox" and ctrlnameno "txtA,txtB" give leaf TextBox txtB mod2 and other
    ''' TextBoxes mod1.
    ''' </summary>
    Private Sub FindSubControl(ByVal Ctl As Control, ByVal ctrlname As String, ByVal mod1 As ImeMode, ByVal ctrlnameno As String, ByVal mod2 As ImeMode) 'this routine is used to change input method
        Dim mm23 As Control
        If Ctl.Controls.Count > 0 Then
            For Each mm23 In Ctl.Controls
                If mm23.Name.Trim <> "" Then
                    Call FindSubControl(mm23, ctrlname, mod1, ctrlnameno, mod2)
                End If
            Next
        Else
            ' An empty ctrlnameno splits into one empty entry, which the loop below treats as "no
            ' names". Entries are compared untrimmed.
            Dim ctrl1() As String = ctrlnameno.Split(",")
            Dim u21 As Integer
            If Ctl.GetType().Name.ToString().ToLower = ctrlname.ToLower Then
                Ctl.ImeMode = mod1
            End If
            For u21 = 0 To UBound(ctrl1)
                ' Only the first entry is tested for emptiness, so a list starting with a comma
                ' checks no names at all.
                If ctrl1(0) = "" Then Exit For
                If ctrl1(u21).ToLower = Ctl.Name.ToLower Then
                    Ctl.ImeMode = mod2
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the 1-based position of str2 in str1, retrying with fw(str2) when the literal text
    ''' is absent, and 0 when neither form occurs. Callers test the result against 0. The return
    ''' type is undeclared, so the Integer comes back as Object.
    ''' </summary>
    Public Function InStr_fw(ByVal str1 As String, ByVal str2 As String) '主要作繁體字與簡體字的比對 系統訊息會因windows系統不同而有不同語系 
        Dim intRETITEM As Integer
        intRETITEM = InStr(str1, str2)
        If intRETITEM <= 0 Then
            intRETITEM = InStr(str1, fw(str2))
        End If
        Return intRETITEM
    End Function

    ''' <summary>
    ''' Only OkCancel, YesNoCancel and YesNo are kept. Any other style, including one combined with
    ''' icon flags, shows OkOnly. Both the text and a non-empty title go through fw, and an empty
    ''' title leaves the title argument out. The MsgBox result is returned as Object.
    ''' </summary>
    Public Function MsgBox_fw(ByVal str1 As String, Optional ByVal msgstyle1 As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal msgtit As String = "")
        Dim intRETITEM
        Select Case msgstyle1
            Case MsgBoxStyle.OkCancel
                If msgtit = "" Then
                    intRETITEM = MsgBox(fw(str1), MsgBoxStyle.OkCancel)
                Else
                    intRETITEM = MsgBox(fw(str1), MsgBoxStyle.OkCancel, fw(msgtit))
                End If
            Case MsgBoxStyle.YesNoCancel
                If msgtit = "" Then
                    intRETITEM = MsgBox(fw(str1), MsgBoxStyle.YesNoCancel)
                Else
                    intRETITEM = MsgBox(fw(str1), MsgBoxStyle.YesNoCancel, fw(msgtit))
                End If
            Case MsgBoxStyle.YesNo
                If msgtit = "" Then
                    intRETITEM = MsgBox(fw(str1), MsgBoxStyle.YesNo)
                Else
                    intRETITEM = MsgBox(fw(str1), MsgBoxStyle.YesNo, fw(msgtit))
                End If
            Case Else
                If msgtit = "" Then
                    intRETITEM = MsgBox(fw(str1), MsgBoxStyle.OkOnly)
                Else
                    intRETITEM = MsgBox(fw(str1), MsgBoxStyle.OkOnly, fw(msgtit))
                End If
        End Select
        Return intRETITEM
    End Function
    Public Sub ShowMsg(ByRef formx As Form, ByRef ex1 As Exception, Optional ByRef ERR1 As ErrObject = Nothing, Optional ByRef codeline As String = "", Optional ByVal excel_err As Boolean = False)
        '【此sub與ERRSTR同,此sub為下新的啟動時會有錯誤者規劃在此sub,其他則規劃在ERRSTR】
        If ERR1 Is Nothing Then ERR1 = Err()
        Dim strTemp As String = ERR1.Description
        ' The description is normalized by pu_codingUnite before any phrase matching. ErrStr skips
        ' this step.
        strTemp = New EZTSlogic.Bislogic().pu_codingUnite(strTemp)
        Dim strMesg As String = ""
        ' Branches are tested in order and the first match wins, so connection phrases (including
        ' the plain word "Connection") take priority over the other cases.
        If InStr_fw(strTemp, "連線目前的狀態已關閉") <> 0 Or InStr_fw(strTemp, "一般網路錯誤") <> 0 Or InStr_fw(strTemp, "搜尋指定的伺服器/執行個體時發生錯誤") <> 0 Or InStr_fw(strTemp, "連接目前的狀態已關閉") <> 0 Or InStr_fw(strTemp, "在傳送要求至伺服器時發生傳輸層級的錯誤") <> 0 Or InStr_fw(strTemp, "發送請求時發生傳輸級錯誤") Or InStr_fw(strTemp, "Connection") Or InStr_fw(strTemp, "連接的當前狀態為已關閉") <> 0 Then 'Scenario 1
            strMesg = "您的電腦【無法上網】或可能有【網路斷斷續續】的情況，請勿使用訊號不良的3G上網或無線網路。" & vbCrLf2 & _
                        "若您是無線網路，請盡量靠近無線基地台提高您的無線訊號；或連絡您的電腦網路維修人員處理。" & vbCrLf2 & _
                        "原始錯誤碼:" & ERR1.Description

            ' Open reports failure text through strERRMEG, and an empty result afterwards counts
            ' as a successful reconnect. Any exception from Close or Open is treated like a failed
            ' reconnect.
            Dim strERRMEG As String = ""
            Try ' to close , open tdb 
                AdoConn1.Close()
                AdoConn1.Open(strERRMEG)
                If strERRMEG.Trim = "" Then 'no error
                    strMesg = "剛剛發生網路瞬斷，您所執行的動作無效" & vbCrLf2 & "請再執行一次"
                    ' ERR1.Description is overwritten here, so every later use of ERR1.Description
                    ' in this method, and the caller's ErrObject, sees this text instead of the
                    ' original.
                    ERR1.Description = "剛剛發生網路瞬斷，您所執行的動作無效" & vbCrLf2 & "請再執行一次"
                Else
                    strMesg = "剛剛發生網路中斷,【自動連線失敗】,請檢查網路是否連線"
                    ERR1.Description = "剛剛發生網路中斷,【自動連線失敗】,請檢查網路是否連線"
                End If
            Catch ex As Exception
                strMesg = "剛剛發生網路中斷,【自動連線失敗】,請檢查網路是否連線"
                ERR1.Description = "剛剛發生網路中斷,【自動連線失敗】,請檢查網路是否連線"
            End Try
        ElseIf InStr_fw(strTemp, "不是一個有效的書") <> 0 Then
            strMesg = "發生原因" & vbCrLf2 & _
             "1.可能電腦硬碟儲存資料的部份損壞，或是由電腦內其他惡意軟體或病毒導至硬碟資料錯亂。" & vbCrLf2 & _
             "2.在使用途中，亂開啟或異動安裝目錄內的任何檔案。" & strNewLine2 & _
             "3.在使用途中，發生電源中斷或硬碟中斷而造成寫入中斷，進而造成資料錯亂。" & vbCrLf2 & _
             "解決方式:" & vbCrLf2 & _
             "請參考【官網】【快速上手】【試用版資料備份】 將資料還原。" & vbCrLf2 & _
             "原始錯誤碼:" & ERR1.Description
        ElseIf InStr_fw(strTemp, pub_使用更新查詢) <> 0 Then
            strMesg = "您的WINDOWS登入帳號沒有操作EzTooL安裝目錄的權限" & vbCrLf2 & _
                        "請在安裝目錄按【滑鼠右鍵】【內容】【安全性】將【Everyone】的權限設為【完全控制】" & vbCrLf2 & _
                        "原始錯誤碼:" & ERR1.Description
        ElseIf InStr_fw(strTemp, "primary key") <> 0 Or InStr_fw(strTemp, "Primary Key") <> 0 Then
            strMesg = "請檢查一下您所輸入的【代碼】是否已建立過，而造成重覆。" & vbCrLf2 & _
                        "原始錯誤碼:" & ERR1.Description
        ElseIf InStr_fw(strTemp, "埠已經關閉") <> 0 Then
            strMesg = "請檢查一下電腦RS-232接孔是否有將連接線正確插入，或有鬆脫接觸不良的情況。" & vbCrLf2 & _
                        "如果有鬆脫或接觸不良的情況，請更換接孔或清理接孔並拔掉重新插入。" & vbCrLf2 & _
                        "原始錯誤碼:" & ERR1.Description
        Else
            strMesg = ERR1.Description
        End If
        ' For any error number other than 1, the tailored text is replaced by ERR1.Description.
        ' The freshly created dbtmp always has zero rows, so this replacement happens in both
        ' branches. Only number 1 keeps the guidance built above, although a connection failure
        ' still shows its rewritten description.
        If ERR1.Number <> 1 Then
            If Pub_PayUser = False And PubACCESS_BUG = False Then
                strMesg = ERR1.Description
            Else
                Dim dbtmp As New DataTable()
                If dbtmp.Rows.Count <= 0 Then strMesg = ERR1.Description
            End If
        End If
        ' The last four characters of the stack trace are passed back through the ByRef codeline
        ' for debugging.
        codeline = Right(ex1.StackTrace.ToString(), 4) '除錯時用的行數
        ' When the database number is higher than the program number, a note asking the user to
        ' restart is appended to whichever message was chosen.
        If CDBL_X(PcnMinDBNo) > CDBL_X(PcnMinNo) Then
            strMesg = strMesg & vbCrLf2 & "程式版本:" & PcnMinNo & vbCrLf2 & "資料庫版本:" & PcnMinDBNo & vbCrLf2 & _
             "【注意】" & vbCrLf2 & "您的資料庫已更新，但系統未更新；請將您的系統關閉後重開。" & vbCrLf2 & _
             "避免出現異常訊息。"
        End If
        If strMesg <> "" Then
            ' strMesg goes through fw here and again inside MsgBox_fw.
            MsgBox_fw(fw(strMesg))
            ' A message that mentions Excel in any letter case, or contains "0x80", ends every
            ' running process named EXCEL. This happens after the dialog closes.
            If InStr_fw(strMesg.ToUpper, "EXCEL") <> 0 Or InStr_fw(strMesg, "0x80") <> 0 Then
                Dim procName As Process
                Dim p As Process() = Process.GetProcesses
                For Each procName In p
                    If procName.ProcessName.ToUpper = "EXCEL" Or procName.ProcessName.ToUpper = "EXCEL.EXE" Then procName.Kill()
                Next
                ' Only after Excel has been closed is frmOFFIntall shown modally, for messages
                ' containing 208D5.
                If InStr_fw(strMesg, "208D5") <> 0 Then
                    Dim aaa123 As New frmOFFIntall()
                    aaa123.ShowDialog()
                End If
            End If
            ' strMesg is uppercased but pub_使用更新查詢 is not, so this matches only when that value is
            ' already uppercase-compatible. Explorer then opens with Apppath selected.
            If InStr_fw(strMesg.ToUpper, pub_使用更新查詢) <> 0 Then
                System.Diagnostics.Process.Start("explorer.exe", "/select, " + Apppath) '開啟檔案總管    
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the same kind of guidance as ShowMsg but returns it instead of showing it. Unlike
    ''' ShowMsg, it does not normalize the description, rewrite ERR1.Description, end Excel
    ''' processes or revert to the raw text by error number. If the reconnect fails, the generic
    ''' network text is kept and the exception is swallowed.
    ''' </summary>
    Public Function ErrStr(ByRef ex1 As Exception, ByRef ERR1 As ErrObject, Optional ByVal code1 As Boolean = False) As String
        Dim strRetTemp As String
        Dim strMesg As String = ""
        Dim strTemp As String = ERR1.Description
        If InStr_fw(strTemp, "連線目前的狀態已關閉") <> 0 Or InStr_fw(strTemp, "一般網路錯誤") <> 0 Or InStr_fw(strTemp, "搜尋指定的伺服器/執行個體時發生錯誤") <> 0 Or InStr_fw(strTemp, "連接目前的狀態已關閉") <> 0 Or InStr_fw(strTemp, "在傳送要求至伺服器時發生傳輸層級的錯誤") <> 0 Or InStr_fw(strTemp, "發送請求時發生傳輸級錯誤") Or InStr_fw(strTemp, "Connection") Or InStr_fw(strTemp, "連接的當前狀態為已關閉") <> 0 Then 'Scenario 1
            strMesg = "您的電腦【無法上網】或可能有【網路斷斷續續】的情況，請勿使用訊號不良的3G上網或無線網路。" & vbCrLf2 & _
                        "若您是無線網路，請盡量靠近無線基地台提高您的無線訊號；或連絡您的電腦網路維修人員處理。" & vbCrLf2 & _
                        "原始錯誤碼:" & ERR1.Description

            Dim strERRMEG As String = ""
            Try ' to close , open tdb 
                AdoConn1.Close()
                AdoConn1.Open(strERRMEG)
                ' Only a successful reopen replaces the network guidance with the "try again"
                ' text.
                If strERRMEG.Trim = "" Then 'no error
                    strMesg = "剛剛發生網路瞬斷，您所執行的動作無效" & vbCrLf2 & "請再執行一次"
                End If
            Catch ex As Exception
            End Try
        ElseIf InStr_fw(ERR1.Description, "不是一個有效的書") <> 0 Then
            strMesg = "發生原因" & strNewLine2 & _
                      "1.可能電腦硬碟儲存資料的部份損壞，或是由電腦內其他惡意軟體或病毒導至硬碟資料錯亂。" & strNewLine2 & _
                      "2.在使用途中，亂開啟或異動安裝目錄內的任何檔案。" & strNewLine2 & _
                      "3.在使用途中，發生電源中斷或硬碟中斷而造成寫入中斷，進而造成資料錯亂。" & strNewLine2 & _
                      "解決方式:" & strNewLine2 & _
                      "請參考【官網】【快速上手】【試用版資料備份】 將資料還原。" & strNewLine2 & _
                      "原始錯誤碼:" & ERR1.Description
        ElseIf InStr_fw(ERR1.Description, "Connection") <> 0 Then
            strMesg = "您的網路連線有中斷現象，您須重新開啟本系統。" & vbCrLf2 & _
                      "如果一直發生此問題，請檢查網路訊號是否非常的不良，或是網路頻寬過低。" & vbCrLf2 & _
                      "若您使用WIFI，請勿將WIFI基地台放離EzTooL太遠。" & vbCrLf2 & _
                      "原始錯誤碼:" & ERR1.Description
        ElseIf InStr_fw(ERR1.Description, pub_使用更新查詢) <> 0 Then
            strMesg = "您的WINDOWS登入帳號沒有操作EzTooL安裝目錄的權限" & strNewLine2 & _
                      "請在安裝目錄按【滑鼠右鍵】【內容】【安全性】將【Everyone】的權限設為【完全控制】" & strNewLine2 & _
                      "原始錯誤碼:" & ERR1.Description
        ElseIf InStr_fw(ERR1.Description, "primary key") <> 0 Or InStr_fw(ERR1.Description, "Primary Key") <> 0 Then
            strMesg = "請檢查一下您所輸入的【代碼】是否已建立過，而造成重覆。" & vbCrLf2 & _
                      "原始錯誤碼:" & ERR1.Description
        ElseIf InStr_fw(ERR1.Description, "埠已經關閉") <> 0 Then
            strMesg = "請檢查一下電腦RS-232接孔(通常是二聯發票機接孔)是否有將連接線正確插入，或有鬆脫接觸不良的情況。" & vbCrLf2 & _
                      "如果有鬆脫或接觸不良的情況，請更換接孔或清理接孔並拔掉重新插入。" & vbCrLf2 & _
                      "原始錯誤碼:" & ERR1.Description
        Else
            strMesg = ERR1.Description
        End If
        ' Here an Excel mention or 208D5 shows frmOFFIntall directly, without closing any process.
        If InStr_fw(strMesg.ToUpper, "EXCEL") <> 0 Or InStr_fw(strMesg, "208D5") <> 0 Then
            Dim aaa123 As New frmOFFIntall()
            aaa123.ShowDialog()
        End If
        If InStr_fw(strMesg.ToUpper, pub_使用更新查詢) <> 0 Then
            System.Diagnostics.Process.Start("explorer.exe", "/select, " + Apppath) '開啟檔案總管  
        End If
        If CDBL_X(PcnMinDBNo) > CDBL_X(PcnMinNo) Then
            strMesg = strMesg & strNewLine2 & "程式版本:" & PcnMinNo & strNewLine2 & "資料庫版本:" & PcnMinDBNo & strNewLine2 & _
             "【注意】" & strNewLine2 & "您的資料庫已更新，但系統未更新；請將您的系統關閉後重開。" & strNewLine2 & _
             "避免出現異常訊息。"
        End If
        ' With code1 set, a separator is appended, built by ReStr from "-" and the CLEN of the
        ' original description. After it come "other:" and the last four stack-trace characters.
        If code1 = True Then
            strRetTemp = strMesg & strNewLine & strNewLine & ReStr("-", CLEN(ERR1.Description)) & strNewLine & "other:" & Right(ex1.StackTrace.ToString(), 4) '除錯時用的行數
        Else
            strRetTemp = strMesg
        End If
        Return strRetTemp
    End Function
    ''' <summary>
    ''' Lighter overload with a single check. The InStr_fw position is used as a Boolean, so any
    ''' non-zero position counts as a match. Any other description is returned unchanged.
    ''' </summary>
    Public Function ErrStr(ByRef ERR1 As ErrObject) As String
        Dim ReturnErr As String = ""
        If InStr_fw(ERR1.Description, "Connection") Then
            ReturnErr = "您的電腦【無法上網】或可能有【網路斷斷續續】的情況，勿使用品質不佳的3G上網或無線網路。" & strNewLine & strNewLine & _
                             "若您使用WIFI，請勿將WIFI基地台放離EzTooL太遠。" & vbCrLf2 & _
                            "請連絡您的電腦網路維修人員，如果確定網路可通暢上網而繼續出現此問題，" & strNewLine & strNewLine & _
                            "請洽詢EzTooL，我們會派員服務。"
        Else
            ReturnErr = ERR1.Description
        End If
        Return ReturnErr
    End Function
    ''' <summary>
    ''' Puts the payment column in its default stacked state. ButtonS1 goes at Left 13, and each
    ''' later button sits directly under the one before (Top = previous Top + Height). Each panel
    ''' starts at its own button's Left, directly under that button. Example: ButtonS1 at Top 20
    ''' with Height 25 puts ButtonS2 at 45 and PanelS1 also at 45. The two-argument overload later
    ''' moves buttons down past a panel.
    ''' </summary>
    Public Sub DIMSUB(ByRef Formx As Form)
        'dim 再下面在預設位置,且連動其他子按鍵
        Dim rdS1Cash, rdS2CreditCard, rdS3CardNo, rdS4UnionPay, rdS5ALIPay As RadioButton
        rdS1Cash = Nothing
        rdS2CreditCard = Nothing
        rdS3CardNo = Nothing
        rdS4UnionPay = Nothing
        rdS5ALIPay = Nothing
        Dim Panel1, Panel2, Panel3, Panel4, Panel5 As Panel
        Panel1 = Nothing
        Panel2 = Nothing
        Panel3 = Nothing
        Panel4 = Nothing
        Panel5 = Nothing
        Dim ckChangeCheck, ckNoTaxCheck, ckYearCheck As CheckBox
        ckChangeCheck = Nothing
        ckNoTaxCheck = Nothing
        ckYearCheck = Nothing
        ' The layout lines below need the buttons and panels set here, so Formx.Name must be one
        ' of these four forms. frmMarketingMain is the only one that also supplies ButtonS4 and
        ' PanelS4.
        Select Case Formx.Name
            Case "frmMainprnSale2"
                With CType(Formx, frmMainprnSale2)
                    rdS1Cash = .ButtonS1
                    rdS2CreditCard = .ButtonS2
                    rdS3CardNo = .ButtonS3
                    Panel1 = .PanelS1
                    Panel2 = .PanelS2
                    Panel3 = .PanelS3
                End With
            Case "frmMarketingMain"
                With CType(Formx, frmMarketingMain)
                    rdS1Cash = .ButtonS1
                    rdS2CreditCard = .ButtonS2
                    rdS3CardNo = .ButtonS3
                    rdS4UnionPay = .ButtonS4
                    Panel1 = .PanelS1
                    Panel2 = .PanelS2
                    Panel3 = .PanelS3
                    Panel4 = .PanelS4
                End With
            Case "frmConver2"
                With CType(Formx, frmConver2)
                    rdS1Cash = .ButtonS1
                    rdS2CreditCard = .ButtonS2
                    rdS3CardNo = .ButtonS3
                    Panel1 = .PanelS1
                    Panel2 = .PanelS2
                    Panel3 = .PanelS3
                End With
            Case "frmMainSalesOff"
                With CType(Formx, frmMainSalesOff)
                    rdS1Cash = .ButtonS1
                    rdS2CreditCard = .ButtonS2
                    rdS3CardNo = .ButtonS3
                    Panel1 = .PanelS1
                    Panel2 = .PanelS2
                    Panel3 = .PanelS3
                End With
        End Select
        ' Every other position is derived from ButtonS1's Top and Height, so ButtonS1 must already
        ' have its final Top before this runs.
        rdS1Cash.Left = 13
        If Formx.Name = "FrmOption" Then ckChangeCheck.Left = 110
        rdS2CreditCard.Left = rdS1Cash.Left
        rdS2CreditCard.Top = rdS1Cash.Top + rdS1Cash.Height
        rdS3CardNo.Left = rdS2CreditCard.Left
        rdS3CardNo.Top = rdS2CreditCard.Top + rdS2CreditCard.Height
        If Formx.Name = "FrmOption" Then
            rdS4UnionPay.Left = rdS3CardNo.Left
            rdS4UnionPay.Top = rdS3CardNo.Top + rdS3CardNo.Height
            rdS5ALIPay.Left = rdS4UnionPay.Left
            rdS5ALIPay.Top = rdS4UnionPay.Top + rdS4UnionPay.Height
        End If
        ' Panels are placed after all buttons because each panel's Top depends on its button's
        ' final Top.
        Panel1.Left = rdS1Cash.Left
        Panel1.Top = rdS1Cash.Top + rdS1Cash.Height
        Panel2.Left = rdS2CreditCard.Left
        Panel2.Top = rdS2CreditCard.Top + rdS2CreditCard.Height
        Panel3.Left = rdS3CardNo.Left
        Panel3.Top = rdS3CardNo.Top + rdS3CardNo.Height
        If Formx.Name = "FrmOption" Then
            Panel4.Left = rdS4UnionPay.Left
            Panel4.Top = rdS4UnionPay.Top + rdS4UnionPay.Height
            Panel5.Left = rdS5ALIPay.Left
            Panel5.Top = rdS5ALIPay.Top + rdS5ALIPay.Height
            'Option
            ckChangeCheck.Top = rdS2CreditCard.Top
            ckNoTaxCheck.Top = rdS3CardNo.Top
            ckYearCheck.Top = rdS4UnionPay.Top
            ckNoTaxCheck.Left = ckChangeCheck.Left
            ckYearCheck.Left = ckChangeCheck.Left
        End If
    End Sub
    ''' <summary>
    ''' Reflows the column after ck1 is chosen, so the buttons after ck1 move below ck1's panel
    ''' while the buttons before it stay stacked. Example: PanelS1 at Top 45 with Height 60 and
    ''' ButtonS1 chosen puts ButtonS2 at 105 and ButtonS3 at 105 + 25 = 130. Panel positions are
    ''' left unchanged except PanelS4. They come from the other overload, which must run first.
    ''' </summary>
    Public Sub DIMSUB(ByRef Formx As Form, ByRef ck1 As RadioButton)
        'dim 再下面在預設位置,且連動其他子按鍵
        Dim rdS1Cash, rdS2CreditCard, rdS3CardNo, rdS4UnionPay As RadioButton
        rdS1Cash = Nothing
        rdS2CreditCard = Nothing
        rdS3CardNo = Nothing
        rdS4UnionPay = Nothing
        Dim Panel1, Panel2, Panel3, Panel4 As Panel
        Panel1 = Nothing
        Panel2 = Nothing
        Panel3 = Nothing
        Panel4 = Nothing
        ' Unlike the other overload, frmMainprnSale2 here also supplies ButtonS4 and PanelS4, and
        ' frmMainSalesOff is not listed.
        Select Case Formx.Name
            Case "frmMarketingMain"
                With CType(Formx, frmMarketingMain)
                    rdS1Cash = .ButtonS1
                    rdS2CreditCard = .ButtonS2
                    rdS3CardNo = .ButtonS3
                    rdS4UnionPay = .ButtonS4
                    Panel1 = .PanelS1
                    Panel2 = .PanelS2
                    Panel3 = .PanelS3
                    Panel4 = .PanelS4
                End With
            Case "frmMainprnSale2"
                With CType(Formx, frmMainprnSale2)
                    rdS1Cash = .ButtonS1
                    rdS2CreditCard = .ButtonS2
                    rdS3CardNo = .ButtonS3
                    rdS4UnionPay = .ButtonS4
                    Panel1 = .PanelS1
                    Panel2 = .PanelS2
                    Panel3 = .PanelS3
                    Panel4 = .PanelS4
                End With
            Case "frmConver2"
                With CType(Formx, frmConver2)
                    rdS1Cash = .ButtonS1
                    rdS2CreditCard = .ButtonS2
                    rdS3CardNo = .ButtonS3
                    Panel1 = .PanelS1
                    Panel2 = .PanelS2
                    Panel3 = .PanelS3
                End With
        End Select
        ' A ck1 name not listed below leaves the layout unchanged.
        Select Case ck1.Name
            Case "ButtonS1"
                rdS2CreditCard.Top = Panel1.Top + Panel1.Height
                rdS3CardNo.Top = rdS2CreditCard.Top + rdS2CreditCard.Height
                ' The fourth button is moved only on the two forms that supply ButtonS4. On
                ' frmConver2, rdS4UnionPay stays Nothing.
                If Formx.Name = "frmMainprnSale2" Or Formx.Name = "frmMarketingMain" Then
                    rdS4UnionPay.Left = rdS3CardNo.Left
                    rdS4UnionPay.Top = rdS3CardNo.Top + rdS3CardNo.Height
                End If
            Case "ButtonS2"
                rdS2CreditCard.Left = rdS1Cash.Left
                rdS2CreditCard.Top = rdS1Cash.Top + rdS1Cash.Height
                ' ButtonS3 goes under PanelS2 instead of under ButtonS2, which makes room for the
                ' open credit-card panel.
                rdS3CardNo.Left = Panel2.Left
                rdS3CardNo.Top = Panel2.Top + Panel2.Height
                If Formx.Name = "frmMainprnSale2" Or Formx.Name = "frmMarketingMain" Then
                    rdS4UnionPay.Left = rdS3CardNo.Left
                    rdS4UnionPay.Top = rdS3CardNo.Top + rdS3CardNo.Height
                End If
            Case "ButtonS3"
                rdS2CreditCard.Left = rdS1Cash.Left
                rdS2CreditCard.Top = rdS1Cash.Top + rdS1Cash.Height
                rdS3CardNo.Left = rdS2CreditCard.Left
                rdS3CardNo.Top = rdS2CreditCard.Top + rdS2CreditCard.Height
                If Formx.Name = "frmMainprnSale2" Or Formx.Name = "frmMarketingMain" Then
                    ' ButtonS4 goes under PanelS3, so the card-number panel has room.
                    rdS4UnionPay.Left = Panel3.Left
                    rdS4UnionPay.Top = Panel3.Top + Panel3.Height
                End If
            Case "ButtonS4"
                rdS2CreditCard.Left = rdS1Cash.Left
                rdS2CreditCard.Top = rdS1Cash.Top + rdS1Cash.Height
                rdS3CardNo.Left = rdS2CreditCard.Left
                rdS3CardNo.Top = rdS2CreditCard.Top + rdS2CreditCard.Height
                If Formx.Name = "frmMainprnSale2" Or Formx.Name = "frmMarketingMain" Then
                    rdS4UnionPay.Left = rdS3CardNo.Left
                    rdS4UnionPay.Top = rdS3CardNo.Top + rdS3CardNo.Height
                    ' PanelS4 is the only panel this overload moves, placing it directly under
                    ' ButtonS4.
                    Panel4.Left = rdS4UnionPay.Left
                    Panel4.Top = rdS4UnionPay.Top + rdS4UnionPay.Height
                End If
            ' ButtonS5 restores the plain stacked order for buttons two to four, the same as
            ' having no panel open.
            Case "ButtonS5"
                rdS2CreditCard.Left = rdS1Cash.Left
                rdS2CreditCard.Top = rdS1Cash.Top + rdS1Cash.Height
                rdS3CardNo.Left = rdS2CreditCard.Left
                rdS3CardNo.Top = rdS2CreditCard.Top + rdS2CreditCard.Height
                If Formx.Name = "frmMainprnSale2" Or Formx.Name = "frmMarketingMain" Then
                    rdS4UnionPay.Left = rdS3CardNo.Left
                    rdS4UnionPay.Top = rdS3CardNo.Top + rdS3CardNo.Height
                End If
        End Select
    End Sub

End Module
