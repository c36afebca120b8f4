' Saves the customer currently being added or edited on the form, in one click handler. It fills a
' missing name from contact fields and checks the e-invoice carrier code, both locally and through
' an online check. It then validates every field, collecting the messages and raising them in one
' error. Inside one transaction it writes the card row and the customer row, asks about duplicates
' and writes a log; a second transaction stores or removes the photo file. Finally it reloads the
' list and returns the form to browse mode (myDataFlag = 0). Every failure is raised through Err
' and ends up in one outer handler that shows the message.
Imports System.Web.HttpUtility
Imports MessagingToolkit.QRCode.Codec
Imports System.Security.Cryptography
Imports JalroTor
Imports ShopeeSdk_New

Partial Public Class frmCusomer
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' myDataFlag chooses the path: 1 inserts a new TBA037 row and may generate A01, and 2 updates
    ''' the row whose A01 is on screen. The outer Try/Finally hides the status label AA03 however
    ''' the save ends.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim Err_str As String
        Dim mysSql As String = ""
        Dim mycount As String
        Dim serr As String = ""

        ' AA03Name keeps the "saving" text so the Finally of the carrier check can put it back
        ' after showing its own progress message. DoEvents lets the label repaint before the slow
        ' work starts.
        AA03Name = fw("存檔中..........")
        AA03.Text = AA03Name
        AA03.Visible = True
        Me.LabelMSG.Visible = False

        Application.DoEvents()
        Try

            Try
                ' When the name is empty it is taken from the first non-empty field in this order:
                ' mobile one (C08), e-mail (C14), mobile two (C09), phone (C07), English name
                ' (C03). If all are empty the name stays empty and the check below rejects the
                ' save.
                If TxtC02.Text.Trim = "" Then
                    If TxtC08.Text.Trim <> "" Then
                        TxtC02.Text = TxtC08.Text.Trim
                    Else
                        If TxtC14.Text.Trim <> "" Then
                            TxtC02.Text = TxtC14.Text.Trim
                        Else
                            If TxtC09.Text.Trim <> "" Then
                                TxtC02.Text = TxtC09.Text.Trim
                            Else
                                If TxtC07.Text.Trim <> "" Then
                                    TxtC02.Text = TxtC07.Text.Trim
                                Else
                                    If TxtC03.Text.Trim <> "" Then
                                        TxtC02.Text = TxtC03.Text.Trim
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' The carrier code is only checked and kept while its box is visible; a hidden box
                ' is blanked so no stale code is saved.
                If TxtC59.Visible = True Then
                    If TxtC59.Text.Trim <> "" Then
                        ' The code is stored upper-cased. It must start with "/" and be exactly 8
                        ' characters long, for example "/ABC1234". Any other length falls to the
                        ' Else branch with the same message as a missing "/".
                        TxtC59.Text = TxtC59.Text.Trim.ToUpper
                        If Strings.Left(TxtC59.Text.Trim, 1) <> "/" Then
                            Err.Description = "請輸入正確的『手機載具號碼』!!"
                            Err.Raise(1)
                        End If
                        If TxtC59.Text.Trim.Length = 8 Then
                            For GI As Integer = 1 To TxtC59.Text.Length
                                If CLEN(Mid(TxtC59.Text.Trim, GI, 1)) = 2 Then
                                    Err.Description = "『手機載具號碼』不可輸入全形數字。"
                                    Err.Raise(1)
                                End If
                            Next
                            ' Online check of the carrier code, run only after the local format
                            ' checks pass; the warning text it returns in serr becomes the error
                            ' message.
                            AA03.Text = "連線國稅局檢查,手機載具碼是否正確...請稍後"
                            Application.DoEvents()
                            Try

                            
                                If Not fun_ckCode_EInv(PuWarehouse, TxtC59.Text.Trim, "", serr) Then
                                    Err.Description = serr
                                    Err.Raise(1)
                                End If
                            Catch ex As Exception
                                Err.Description = Err.Description
                                Err.Raise(1)
                            Finally
                                AA03.Text = AA03Name

                                Application.DoEvents()
                            End Try
                        Else
                            Err.Description = "請輸入正確的『手機載具號碼』!!"
                            Err.Raise(1)
                        End If

                    End If
                Else
                    TxtC59.Text = ""
                End If

                ' The name is the only field that is required outright; this runs after the
                ' fallback above has had its chance to fill it.
                If Fun_App10.Trim(TxtC02.Text) = "" Then
                    Err.Description = "錯誤!!請至少輸入顧客姓名"
                    Err.Raise(1)
                End If

                ' ChackFun.upDatafineName gets the current mode and returns the code to use, which
                ' is then trimmed before numbering or checking.
                TxtA01.Text = ChackFun.upDatafineName(TxtA01.Text, myDataFlag)
                TxtA01.Text = Fun_App10.Trim(TxtA01.Text)

                If myDataFlag = 1 Then
                    ' With PuC16 "A", new customers are numbered automatically. The query pads the
                    ' last 12 characters of each code with zeros so text order matches number
                    ' order: "99" becomes "000000000099" and sorts below "000000000100". That way
                    ' the top row holds the highest number.
                    If PuC16 = "A" Then
                        mysSql = "select Top 1 A01 from TBA037 where 1=1 and " & Ft_Isnumeric("A01", True) & " order by right('000000000000'+rtrim(right(A01,12)),12) desc"
                        mycount = Fun_GetData(AdoConn1, mysSql, False)
                        ' An empty table (no row returned) starts the sequence at "00001".
                        If mycount.Trim = "" Then
                            TxtA01.Text = "00001"
                        Else
                            Dim XLen As Integer = 12
                            Dim Ni As Integer = 0
                            Dim PLen As Integer = mycount.Trim.Length
                            ' The last 12 characters of the highest code plus 1 give the next
                            ' number, padded to the width of the old code. For example, "00042"
                            ' gives 43 and width 5, which is written as "00043".
                            TxtA01.Text = AddZero(Strings.Right(mycount.Trim, XLen - Ni) + 1, PLen - Ni)
                        End If
                    Else
                        ' Codes typed by hand in add mode may not be numeric. This keeps them out
                        ' of the numeric range that the auto-number query reads.
                        If IsNumeric(TxtA01.Text.Trim) Then
                            Err.Description = "自行編碼「顧客代碼」不可編碼為數值。"
                            Err.Raise(1)
                        End If
                    End If
                End If

                ' With PuC161 "A", an empty card number defaults to the customer code.
                If TxtC01.Text.Trim = "" And PuC161 = "A" Then TxtC01.Text = TxtA01.Text.Trim


                Err_str = ChackFun.ChackData(TxtA01.Text, "顧客代碼", 12, True)
                Err_str = Err_str & ChackFun.ChackDatafineName(TxtA01.Text, "顧客代碼", myDataFlag)
                Err_str = Err_str & ChackFun.ChackData(TxtC01.Text, "卡號", 20, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC02.Text, "顧客名稱", 100, True)
                Err_str = Err_str & ChackFun.ChackData(TxtC03.Text, "英文名稱", 100, False)
                ' The birthday mask is cleaned the same way here as when it is saved. An untouched
                ' mask "____/__/__" becomes empty, and an unknown year such as "____/03/15"
                ' becomes "9999/03/15", so a month and day can be stored without a year.
                Err_str = Err_str & ChackFun.ChackDay(TxtC04.Text.Replace("____/__/__", "").Replace("____/", "9999/"), "生日", False)
                Err_str = Err_str & ChackFun.ChackData(TxtC07.Text, "電話", 20, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC08.Text, "行動電話一", 20, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC09.Text, "行動電話二", 20, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC14.Text, "電子郵件", 50, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC15.Text, "收件地址", 200, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC17.Text, "資料卡", 12, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC19.Text, "傳真", 20, False)

                Err_str = Err_str & ChackFun.ChackData(TxtC20.Text, "備註", 1000, False)

                Err_str = Err_str & ChackFun.ChackData(TxtC40.Text, "備註一", 200, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC41.Text, "備註二", 400, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC22.Text, "身分證號", 20, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC23.Text, "介紹人", 16, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC31.Text, "收件地址郵遞區號", G7來源, False)

                Err_str = Err_str & ChackFun.ChackData(TxtC36.Text, "會員卡號", 20, False)
                Err_str = Err_str & ChackFun.ChackData(TxtC37.Text, "貴賓卡號", 20, False)
                Err_str = Err_str & ChackFun.ChackDay(TxtC38.Text, "會員有效日", False)
                Err_str = Err_str & ChackFun.ChackDay(TxtC39.Text, "貴賓有效日", False)

                Err_str = Err_str & ChackFun.ChackData(txtC43.Text, "統一編號", 20, False)
                Err_str = Err_str & ChackFun.ChackData(txtC44.Text, "發票抬頭", 100, False)

                Err_str = Err_str & ChackFun.ChackData(txtC46.Text, "聯絡地址郵遞區號", G7來源, False)
                Err_str = Err_str & ChackFun.ChackData(txtC47.Text, "聯絡地址", 255, False)


                ' The card, member-card and VIP-card numbers are upper-cased after the checks, so
                ' both the insert and the update store the upper-case form.
                TxtC01.Text = TxtC01.Text.ToUpper
                TxtC36.Text = TxtC36.Text.ToUpper
                TxtC37.Text = TxtC37.Text.ToUpper


                ' Mobile numbers must be numeric only when adding; the full-width check applies in
                ' both modes. Exit For limits it to one message per field.
                If Fun_App10.Trim(TxtC08.Text) <> "" Then
                    If myDataFlag = 1 Then
                        If Not IsNumeric(TxtC08.Text) Then
                            Err_str = Err_str & "錯誤!!行動電話請輸入 例如: 0925126900 中間請勿有符號!!"
                        End If
                    End If

                    For GI As Integer = 1 To TxtC08.Text.Length
                        If Fun_Days.CLEN(Mid(TxtC08.Text.Trim, GI, 1)) = 2 Then
                            Err_str = Err_str & "行動電話一，不可輸入全形數字。"
                            Exit For
                        End If
                    Next
                End If

                If Fun_App10.Trim(TxtC09.Text) <> "" Then
                    If myDataFlag = 1 Then
                        If Not IsNumeric(TxtC09.Text) Then
                            Err_str = Err_str & "錯誤!!行動電話請輸入 例如: 0925126900 中間請勿有符號!!"
                        End If
                    End If

                    For GI As Integer = 1 To TxtC09.Text.Length
                        If Fun_Days.CLEN(Mid(TxtC09.Text.Trim, GI, 1)) = 2 Then
                            Err_str = Err_str & "行動電話二，不可輸入全形數字。"
                            Exit For
                        End If
                    Next
                End If

                ' An empty Err_str means every field check passed; otherwise the collected text
                ' becomes the error message.
                If Not (Err_str = "") Then
                    Err.Description = Err_str
                    Err.Raise(1)
                End If
                ' The tax ID (C43) is checked by fun_chack_isRocInvoice only when filled in, and
                ' the message it returns is shown.
                If txtC43.Text.Trim <> "" Then
                    If Not fun_chack_isRocInvoice(txtC43.Text.Trim, serr) Then
                        Err.Description = serr
                        Err.Raise(1)
                    End If
                End If

                ' A referrer is given by card number. It must not be the customer's own card and
                ' must match the C01 of an existing TBA037 row.
                If TxtC23.Text.Trim <> "" Then
                    If TxtC23.Text.Trim = TxtC01.Text.Trim Then
                        Err.Description = "錯誤!!「介紹人」預付卡號不可與自己卡號相同。"
                        Err.Raise(1)
                    Else
                        mysSql = "select A01 from TBA037 where C01 =" & SqlInsert(TxtC23.Text, False) & ""
                        If Fun_GetData(AdoConn1, mysSql, False).Trim = "" Then
                            Err.Description = "錯誤!!「介紹人」預付卡號不存在。"
                            Err.Raise(1)
                        End If
                    End If
                End If

                Try


                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                    ' The card row in TBB144 gets the customer name, and its C04 is cleared,
                    ' before the customer row is written.
                    If Fun_App10.Trim(TxtC01.Text) <> "" Then
                        mysSql = " Update TBB144 set C01=" & SqlInsert(TxtC02.Text, False) & ",C04=''  where A01=" & SqlInsert(TxtC01.Text, False)
                        AdoConn1.objCmd.CommandText = mysSql
                        AdoConn1.objCmd.ExecuteNonQuery()
                    End If

                    Dim strsql1 As String

                    ' The column list has 63 entries (A01, C01–C61, C65). The VALUES list below
                    ' must keep exactly the same order and count, with "" or 0 filling the columns
                    ' the form does not edit.
                    strsql1 = "A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,"
                    strsql1 = strsql1 & "C15,C16,C17,C18,C19,C20,C21,C22,C23,C24,C25,C26,C27,C28,C29,"
                    strsql1 = strsql1 & "C30,C31,C32,C33,C34,C35,C36,C37,C38,C39,C40,C41,C42,C43,C44,"
                    strsql1 = strsql1 & "C45,C46,C47,C48,C49,C50,C51,C52,C53,C54,C55,C56,C57,C58,C59,"
                    strsql1 = strsql1 & "C60,C61,C65"

                    If myDataFlag = 1 Then
                            TxtA01.Text = UCase(TxtA01.Text)
                            mysSql = " insert into TBA037 (" & strsql1 & ") values ("
                            mysSql = mysSql & SqlInsert(TxtA01.Text, False) & ","
                            mysSql = mysSql & SqlInsert(TxtC01.Text, False) & ","
                            mysSql = mysSql & SqlInsert(TxtC02.Text.Trim, False) & ","
                            mysSql = mysSql & SqlInsert(RTrim(TxtC03.Text), False) & ","
                            mysSql = mysSql & SqlInsert(TxtC04.Text.Replace("____/__/__", "").Replace("____/", "9999/"), False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","
                            mysSql = mysSql & SqlInsert(ComboC06.SelectedValue, False) & ","
                            mysSql = mysSql & SqlInsert(TxtC07.Text, False) & ","
                            mysSql = mysSql & SqlInsert(TxtC08.Text, False) & ","
                            mysSql = mysSql & SqlInsert(TxtC09.Text, False) & ","

                            mysSql = mysSql & SqlInsert("", False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","

                            mysSql = mysSql & SqlInsert(TxtC14.Text, False) & ","
                            mysSql = mysSql & SqlInsert(TxtC15.Text, False) & ","

                            mysSql = mysSql & SqlInsert("", False) & ","

                            mysSql = mysSql & SqlInsert(TxtC17.Text, False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","

                            mysSql = mysSql & SqlInsert(TxtC19.Text, False) & ","
                            mysSql = mysSql & SqlInsert(TxtC20.Text, False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","
                            mysSql = mysSql & SqlInsert(TxtC22.Text, False) & ","
                            mysSql = mysSql & SqlInsert(TxtC23.Text, False) & ","
                            mysSql = mysSql & SqlInsert(ComboC24.SelectedValue, False) & ","  '姓名六大屬性
                            mysSql = mysSql & SqlInsert("", False) & ","
                            ' C26 and C27 both get Cdays on insert, and C52/C53 both get ctime5.
                            ' The update writes only C27, C53 and C55, so C26, C52 and C54 keep
                            ' the values written when the row was created.
                            mysSql = mysSql & SqlInsert(Cdays, False) & ","
                            mysSql = mysSql & SqlInsert(Cdays, False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","
                            mysSql = mysSql & SqlInsert("", False) & ","

                            mysSql = mysSql & SqlInsert(TxtC31.Text, False) & ","  '地址郵遞區號
                            mysSql = mysSql & SqlInsert(ComboC32.SelectedValue, False) & "" & ","  '縣市鄉鎮(區)
                            mysSql = mysSql & SqlInsert(Cdays, False) & "" & ","
                            mysSql = mysSql & SqlInsert("", False) & "" & ","
                            mysSql = mysSql & SqlInsert(0, True) & "" & ","  '不印抬頭
                            mysSql = mysSql & SqlInsert(TxtC36.Text, False) & "" & ","
                            mysSql = mysSql & SqlInsert(TxtC37.Text, False) & "" & ","
                            mysSql = mysSql & SqlInsert(TxtC38.Text, False) & "" & ","
                            mysSql = mysSql & SqlInsert(TxtC39.Text, False) & "" & ","
                            mysSql = mysSql & SqlInsert(TxtC40.Text, False) & "" & ","
                            mysSql = mysSql & SqlInsert(TxtC41.Text, False) & ","
                            mysSql = mysSql & SqlInsert(ComboC42.SelectedValue, False) & ","


                            mysSql = mysSql & SqlInsert(txtC43.Text, False) & ","
                            mysSql = mysSql & SqlInsert(txtC44.Text, False) & ","

                            mysSql = mysSql & SqlInsert("", False) & ","   '不加入別的公司

                            mysSql = mysSql & SqlInsert(txtC46.Text, False) & ","
                            mysSql = mysSql & SqlInsert(txtC47.Text, False) & ","


                            mysSql = mysSql & String.Format("{0},", SqlInsert("0", True))
                            mysSql = mysSql & String.Format("{0},", SqlInsert("0", True))
                            mysSql = mysSql & String.Format("{0},", SqlInsert(ComboC50.SelectedValue, True))  '客戶別
                            mysSql = mysSql & String.Format("{0},", SqlInsert("0", True))
                            mysSql = mysSql & String.Format("{0},", SqlInsert(ctime5, False))
                            mysSql = mysSql & String.Format("{0},", SqlInsert(ctime5, False))
                            mysSql = mysSql & String.Format("{0},", SqlInsert(strUserName, False))
                            mysSql = mysSql & String.Format("{0},", SqlInsert(strUserName, False))

                            mysSql = mysSql & String.Format("{0},", SqlInsert("", False))
                            mysSql = mysSql & String.Format("{0},", SqlInsert(ComboC57.SelectedValue, False))
                            mysSql = mysSql & String.Format("{0},", SqlInsert("", False))
                            mysSql = mysSql & String.Format("{0},", SqlInsert(TxtC59.Text, False))
                            mysSql = mysSql & String.Format("{0},", SqlInsert("", False))
                            mysSql = mysSql & String.Format("{0},", SqlInsert(ComboC61.SelectedValue, False))
                            mysSql = mysSql & String.Format("{0})", SqlInsert(ComboC65.SelectedValue, False))
                    End If

                    ' The update leaves C05, C10–C13, C16, C18, C21, C25, C26, C28–C30, C33, C35,
                    ' C45, C48, C49, C51, C52, C54, C56, C58 and C60 as they are, but always
                    ' blanks C34.
                    If myDataFlag = 2 Then
                            mysSql = " Update TBA037 set C01=" & SqlInsert(TxtC01.Text, False) & ","

                            mysSql = mysSql & "C02=" & SqlInsert(TxtC02.Text, False) & ","

                            mysSql = mysSql & "C03=" & SqlInsert(TxtC03.Text, False) & ","
                            mysSql = mysSql & "C04=" & SqlInsert(TxtC04.Text.Replace("____/__/__", "").Replace("____/", "9999/"), False) & ","
                            mysSql = mysSql & "C06=" & SqlInsert(ComboC06.SelectedValue, False) & ","
                            mysSql = mysSql & "C07=" & SqlInsert(TxtC07.Text, False) & ","
                            mysSql = mysSql & "C08=" & SqlInsert(TxtC08.Text, False) & ","
                            mysSql = mysSql & "C09=" & SqlInsert(TxtC09.Text, False) & ","

                            mysSql = mysSql & "C14=" & SqlInsert(TxtC14.Text, False) & ","
                            mysSql = mysSql & "C15=" & SqlInsert(TxtC15.Text, False) & ","

                            mysSql = mysSql & "C17=" & SqlInsert(TxtC17.Text, False) & ","

                            mysSql = mysSql & "C19=" & SqlInsert(TxtC19.Text, False) & ","
                            mysSql = mysSql & "C20=" & SqlInsert(TxtC20.Text, False) & ","
                            mysSql = mysSql & "C22=" & SqlInsert(TxtC22.Text, False) & ","
                            mysSql = mysSql & "C23=" & SqlInsert(TxtC23.Text, False) & ","
                            mysSql = mysSql & "C24=" & SqlInsert(ComboC24.SelectedValue, False) & ","  '姓名六大屬性
                            mysSql = mysSql & "C27=" & SqlInsert(Cdays, False) & ","

                            mysSql = mysSql & "C31=" & SqlInsert(TxtC31.Text, False) & ","  '地址郵遞區號
                            mysSql = mysSql & "C32=" & SqlInsert(ComboC32.SelectedValue, False) & ","  '郵遞區號名稱
                            mysSql = mysSql & "C34=" & SqlInsert("", False) & ","
                            mysSql = mysSql & "C36=" & SqlInsert(TxtC36.Text, False) & ","
                            mysSql = mysSql & "C37=" & SqlInsert(TxtC37.Text, False) & ","
                            mysSql = mysSql & "C38=" & SqlInsert(TxtC38.Text, False) & ","
                            mysSql = mysSql & "C39=" & SqlInsert(TxtC39.Text, False) & ","
                            mysSql = mysSql & "C40=" & SqlInsert(TxtC40.Text, False) & ","
                            mysSql = mysSql & "C41=" & SqlInsert(TxtC41.Text, False) & ","
                            mysSql = mysSql & "C42=" & SqlInsert(ComboC42.SelectedValue, False) & ","

                            mysSql = mysSql & "C43=" & SqlInsert(txtC43.Text, False) & ","
                            mysSql = mysSql & "C44=" & SqlInsert(txtC44.Text, False) & ","

                            mysSql = mysSql & "C46=" & SqlInsert(txtC46.Text, False) & ","
                            mysSql = mysSql & "C47=" & SqlInsert(txtC47.Text, False) & ","



                            mysSql = mysSql & "C50=" & SqlInsert(ComboC50.SelectedValue, True) & ","  '客戶別
                            mysSql = mysSql & "C53=" & SqlInsert(ctime5, False) & ","
                            mysSql = mysSql & "C55=" & SqlInsert(strUserName, False) & ","

                            mysSql = mysSql & "C57=" & SqlInsert(ComboC57.SelectedValue, False) & ","

                            mysSql = mysSql & "C59=" & SqlInsert(TxtC59.Text, False) & ","  '載具項目
                            mysSql = mysSql & "C61=" & SqlInsert(ComboC61.SelectedValue, False) & ","
                            mysSql = mysSql & "C65=" & SqlInsert(ComboC65.SelectedValue, False)
                            mysSql = mysSql & " where A01=" & SqlInsert(TxtA01.Text, False)
                    End If

                    ' A single execute runs whichever statement the mode built above.
                    AdoConn1.objCmd.CommandText = mysSql
                    AdoConn1.objCmd.ExecuteNonQuery()

                    ' The duplicate counts run after the row is written, inside the transaction,
                    ' so the saved row counts itself. A count above 1 means some other row shares
                    ' the value; for example, a name already used once gives 2. Answering No
                    ' raises an error, and the rollback then undoes the write.
                    If TxtC02.Text.Trim <> "" Then
                        mysSql = " select count(*) From TBA037 where C02=" & SqlInsert(TxtC02.Text, False) & ""
                        mycount = Fun_GetData(AdoConn1, mysSql, False)
                        If Not IsNumeric(mycount) Then mycount = "0"
                        If CDbl(mycount) > 1 Then
                            If CStr(MsgBox_fw(fw("警告!!此姓名已建立過!!") & mycount & fw("筆姓名為:") & TxtC02.Text.Trim & fw("，是否存檔!!"), MsgBoxStyle.YesNo, "")) = MsgBoxResult.No Then
                                Err.Description = "取消存檔!!姓名重複!! "
                                Err.Raise(1)
                            End If
                        End If
                    End If

                    If TxtC15.Text.Trim <> "" Then
                        mysSql = " select count(*) From TBA037 where C15=" & SqlInsert(TxtC15.Text, False) & ""
                        mycount = Fun_GetData(AdoConn1, mysSql, False)
                        If Not IsNumeric(mycount) Then mycount = "0"
                        If CDbl(mycount) > 1 Then
                            If CStr(MsgBox_fw(fw("警告!!此地址已建立過!!") & mycount & fw("筆地址為:") & TxtC15.Text.Trim & fw("，是否存檔!!"), MsgBoxStyle.YesNo, "")) = MsgBoxResult.No Then
                                Err.Description = "取消存檔!!地址重複!!"
                                Err.Raise(1)
                            End If
                        End If
                    End If
                    If TxtC14.Text.Trim <> "" Then
                        mysSql = " select count(*) From TBA037 where C14=" & SqlInsert(TxtC14.Text, False) & ""
                        mycount = Fun_GetData(AdoConn1, mysSql, False)
                        If Not IsNumeric(mycount) Then mycount = "0"
                        If CDbl(mycount) > 1 Then
                            If CStr(MsgBox_fw(fw("警告!!此電子郵件已建立過!!") & mycount & fw("筆電子郵件為:") & TxtC14.Text.Trim & fw("，是否存檔!!"), MsgBoxStyle.YesNo, "")) = MsgBoxResult.No Then
                                Err.Description = "取消存檔!!電子郵件重複!!"
                                Err.Raise(1)
                            End If
                        End If
                    End If
                    If TxtC07.Text.Trim <> "" Then
                        mysSql = " select count(*) From TBA037 where C07=" & SqlInsert(TxtC07.Text, False) & ""
                        mycount = Fun_GetData(AdoConn1, mysSql, False)
                        If Not IsNumeric(mycount) Then mycount = "0"
                        If CDbl(mycount) > 1 Then
                            If CStr(MsgBox_fw(fw("警告!!此電話已建立過!!") & mycount & fw("筆電話為:") & TxtC07.Text.Trim & fw("，是否存檔!!"), MsgBoxStyle.YesNo, "")) = MsgBoxResult.No Then
                                Err.Description = "取消存檔!!電話重複!!"
                                Err.Raise(1)
                            End If
                        End If
                    End If
                    ' Mobile numbers are matched against both mobile columns, so a number stored
                    ' as one customer's second mobile still counts as a duplicate of another
                    ' customer's first mobile.
                    If TxtC08.Text.Trim <> "" Then
                        mysSql = " select count(*) From TBA037 where C08=" & SqlInsert(TxtC08.Text, False) & " or C09=" & SqlInsert(TxtC08.Text, False) & ""
                        mycount = Fun_GetData(AdoConn1, mysSql, False)
                        If Not IsNumeric(mycount) Then mycount = "0"
                        If CDbl(mycount) > 1 Then
                            If CStr(MsgBox_fw(fw("警告!!此手機(一)已建立過!!") & mycount & fw("筆手機為:") & TxtC08.Text.Trim & fw("，是否存檔!!"), MsgBoxStyle.YesNo, "")) = MsgBoxResult.No Then
                                Err.Description = "取消存檔!!行動電話重複!!"
                                Err.Raise(1)
                            End If
                        End If
                    End If
                    If TxtC09.Text.Trim <> "" Then
                        mysSql = " select count(*) From TBA037 where C09=" & SqlInsert(TxtC09.Text, False) & " or C08=" & SqlInsert(TxtC09.Text, False) & ""
                        mycount = Fun_GetData(AdoConn1, mysSql, False)
                        If Not IsNumeric(mycount) Then mycount = "0"
                        If CDbl(mycount) > 1 Then
                            If CStr(MsgBox_fw(fw("警告!!此手機(二)已建立過!!") & mycount & fw("筆手機為:") & TxtC09.Text.Trim & fw("，是否存檔!!"), MsgBoxStyle.YesNo, "")) = MsgBoxResult.No Then
                                Err.Description = "取消存檔!!行動電話重複!!"
                                Err.Raise(1)
                            End If
                        End If
                    End If
                    ' myCuID is only set for new customers, and only once every duplicate prompt
                    ' has been accepted.
                    If myDataFlag = 1 Then myCuID = TxtA01.Text

                    ' A card number with no TBB144 row of type 'A' gets one here, with empty or
                    ' zero placeholder values.
                    If Fun_App10.Trim(TxtC01.Text) <> "" Then
                        mysSql = " select A01 From TBB144  where A01=" & SqlInsert(TxtC01.Text, False) & " and A02='A'"
                        If Fun_GetData(AdoConn1, mysSql, False).Trim = "" Then
                            mysSql = " Insert into TBB144 (A01,A02,C01,C02,C03,C04,C05,C06) Values("

                            mysSql = mysSql & SqlInsert(TxtC01.Text, False) & ","
                            mysSql = mysSql & SqlInsert("A", False) & ","
                            mysSql = mysSql & "'',0,'','',0,'')"

                            AdoConn1.objCmd.CommandText = mysSql
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If


                    ' Logging needs PuC41 "Y". Adds are logged as "A|name" only when
                    ' Pub_le額外紀錄_雲市集 is set, while edits are always logged as "E|name" together
                    ' with the flags from get_EditFlag.
                    If PuC41 = "Y" Then
                        If myDataFlag = 1 Then
                            If Pub_le額外紀錄_雲市集 Then
                                Call funLog(pufunLog_顧客, "", 0, 0, "A|" & TxtC02.Text.Trim, "", "", "", "", Nothing, "")
                            End If
                        Else
                            Dim SEditFlag As String = ""
                            Call get_EditFlag(SEditFlag)
                            Call funLog(pufunLog_顧客, "", 0, 0, "E|" & TxtC02.Text.Trim, "", "", SEditFlag, "", Nothing, "")
                        End If
                    End If

                    ' Pub_Free_Sellp runs after all writes and before Commit, so a failure in it
                    ' also reaches the rollback.
                    Call Pub_Free_Sellp(AdoConn1)

                    AdoConn1.objCmd.Transaction.Commit()

                Catch ex As Exception
                    AdoConn1.objCmd.Transaction.Rollback()
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try


                ' The photo is handled in its own transaction after the customer row is already
                ' committed. An error here is only shown and does not stop the refresh below.
                Try


                    AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
                    ' The image is stored as a file with no extension, named after the code; code
                    ' "00043" gives Apppath\Image\Cusomer00043.
                    Dim Imgfile As String = Apppath & "\Image" & "\Cusomer" & TxtA01.Text.Trim
                    Dim LoadFileName1 As String = txtPhoto.Text.Trim
                    ' The picture box is emptied before the image file is replaced or deleted.
                    PictureBox1.Image = Nothing
                    If txtPhoto.Text.Trim <> "" Then
                        If My.Computer.FileSystem.FileExists(txtPhoto.Text.Trim) Then
                            ' Work is done only when fun_ImgCh returns False and fun_ImageZip
                            ' writes the "Temp" copy. The Temp file is uploaded only for the MSSQL
                            ' database type, then copied over the final name and removed.
                            If Not fun_ImgCh(LoadFileName1, Imgfile) AndAlso fun_ImageZip(LoadFileName1, Imgfile & "Temp", True) Then

                                Dim myType As String = PubDBType
                                Select Case myType
                                    Case "MSSQL"
                                        fun_fileUp("A", "Cusomer" & TxtA01.Text.Trim, Imgfile & "Temp", Imgfile)
                                End Select

                                My.Computer.FileSystem.CopyFile(Imgfile & "Temp", Imgfile, True)
                                My.Computer.FileSystem.DeleteFile(Imgfile & "Temp")
                            End If
                        End If
                    Else
                        If My.Computer.FileSystem.FileExists(Imgfile) Then
                            My.Computer.FileSystem.DeleteFile(Imgfile)
                        End If
                    End If

                    AdoConn1.objCmd.Transaction.Commit()

                Catch ex As Exception
                    AdoConn1.objCmd.Transaction.Rollback()

                    ShowMsg(Me, ex, Err, "", False)
                End Try


                ' After an add the list is reloaded with the current filter, plus an OR on the new
                ' code, so the new customer appears even when the filter would exclude it. After
                ' an edit the existing list is kept.
                If myDataFlag <> 2 Then
                    mydt.Clear()
                    mycnStr = " Select A01 from TBA037 " & SetWhereStr()
                    mycnStr &= " or (A01=" & SqlInsert(TxtA01.Text, False) & ") order by 1"

                    AdoConn1.objCmd.CommandText = mycnStr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(mydt)

                    ' Setting the primary key on A01 gives the reloaded table the key that the
                    ' Find on A01 below looks up.
                    mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}
                    myRS.DataSource = mydt
                    myRS.ResetBindings(False)
                End If

                myRS.Position = myRS.Find("A01", TxtA01.Text)

                subShowData(True)
                Locks()
                SetButtons2(True, True, False, False)
                ' Resetting myDataFlag to 0 returns the form to browse mode; it is only reached
                ' when the save succeeded.
                myDataFlag = 0

                rs_now(DataGridView1, myRS)
            Catch ex As Exception
                ' A database error whose text contains "索引" is shown as a duplicate customer code,
                ' with advice to search for the existing code first.
                If InStr_fw(Err.Description, "索引") <> 0 Then Err.Description = "顧客代碼:" & TxtA01.Text.Trim & "重覆。" & strNewLine2 & "請用【查詢】檢查顧客資料內是否已有 " & TxtA01.Text.Trim & strNewLine2 & "可將原本已存在的顧客刪除，再進行編輯。"
                ShowMsg(Me, ex, Err, "", False)
            End Try
        Finally
            ' Runs after success and after every error path, so the saving label never stays on
            ' screen.
            AA03.Visible = False

            Application.DoEvents()
        End Try

    End Sub

End Class
