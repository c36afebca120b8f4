' Sets up and uses the invoice-printer settings form. setcombobox fills each combo box with an
' array of codes and a parallel array of display names, taken from installed printers, serial port
' names or fixed pairs. It then selects the current value from the matching Fun_Days Pu field. The
' test buttons first check that a printer or port is set and run funCheckInfo on a warehouse taken
' from the owner form, then call the test-print functions. btnSet_Click branches on the invoice
' type in ComboC111, writes the chosen settings to the TBA001WHM row for PuWarehouse, and copies
' them into the Pu fields. Whatever the outcome, it then calls fun_Update.sub_電子發票參數設定.
Imports System.IO.Ports
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports DorroVia.Fun_APP2
Imports DorroVia.Fun_App10

Partial Public Class frmDSInvoiceSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' set ComboBox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setcombobox()
        '20150601
        Dim Printer(PrinterSettings.InstalledPrinters.Count - 1) As String '出代碼
        Dim Printer2(PrinterSettings.InstalledPrinters.Count - 1) As String '出名稱
        Dim c As Integer
        ' The same printer name fills both the code and the name array, so the stored value is the
        ' printer name itself. c starts at 0 and ends equal to the printer count.
        For Each pkInstalledPrinters As String In PrinterSettings.InstalledPrinters
            Printer(c) = pkInstalledPrinters
            Printer2(c) = pkInstalledPrinters
            c = c + 1
        Next

        ' Each combo is bound before its SelectedValue is set, because the selection is matched
        ' against the codes just bound.
        Fun_Days.ComboListsNotDB(ComboC73, Printer, Printer2)   '三聯
        ComboC73.SelectedValue = Fun_Days.PuC73


        Fun_Days.ComboListsNotDB(ComboC285, Printer, Printer2)     '二聯
        ComboC285.SelectedValue = Fun_Days.PuC285


        '-----------發票 二聯 ---------------------
        Dim InstalledPrinters1() As String = IO.Ports.SerialPort.GetPortNames  '出代碼
        Dim InstalledPrinters2() As String = IO.Ports.SerialPort.GetPortNames  '出名稱

        Fun_Days.ComboListsNotDB(ComboC74, InstalledPrinters1, InstalledPrinters2)
        ComboC74.SelectedValue = Fun_Days.PuC74

        '----------- 發票機類別------------------
        If Fun_Days.PuC153 = "A" Then   '大陸限定資料
            Dim TAG1(1) As String
            Dim TagName1(1) As String
            TAG1(0) = "D"
            TagName1(0) = "大陸增值稅發票"
            TAG1(1) = "C"
            TagName1(1) = "手開發票"

            Fun_Days.ComboListsNotDB(ComboC111, TAG1, TagName1)

        Else
            Dim TAG1(4) As String
            Dim TagName1(4) As String
            TAG1(0) = "A"
            TagName1(0) = "二聯電子收銀機發票"
            TAG1(1) = "B"
            TagName1(1) = "三聯電子收銀機發票"
            TAG1(2) = "C"
            TagName1(2) = "手開發票"
            TAG1(3) = "H"
            TagName1(3) = "電子發票"
            TAG1(4) = "F"
            TagName1(4) = "客制電子發票"

            Fun_Days.ComboListsNotDB(ComboC111, TAG1, TagName1)
        End If


        ComboC111.SelectedValue = Fun_Days.PuC111


        Dim TAG(1) As String
        Dim TagName(1) As String
        TAG(0) = "A"
        TagName(0) = "有串接錢箱"
        TAG(1) = "B"
        TagName(1) = "無串接錢箱"


        Fun_Days.ComboListsNotDB(ComboC112, TAG, TagName)
        ComboC112.SelectedValue = Fun_Days.PuC112

        '------------ 出票機--------------------------

        Dim TAG2(1) As String
        Dim TagName2(1) As String
        TAG2(0) = "B"
        TagName2(0) = "TP-3688/7688"
        TAG2(1) = "A"
        TagName2(1) = "ESC/POS"


        Fun_Days.ComboListsNotDB(ComboC233, TAG2, TagName2)
        ComboC233.SelectedValue = Fun_Days.PuC233

        '-----------是否顯示小計稅額---------
        Dim CC313(1) As String
        Dim CC313_name(1) As String
        CC313(0) = "B"
        CC313_name(0) = "不顯示稅額"
        CC313(1) = "A"
        CC313_name(1) = "顯示稅額"


        Fun_Days.ComboListsNotDB(ComboC313, CC313, CC313_name)
        ComboC313.SelectedValue = Fun_Days.PuC313

        '-------------品項轉換小數捨位方式-------------
        Dim CC761(1) As String
        Dim CC761_name(1) As String
        CC761(0) = "B"
        CC761_name(0) = "保留小數位"
        CC761(1) = "A"
        CC761_name(1) = "4捨5入到整數"

        Fun_Days.ComboListsNotDB(ComboC761, CC761, CC761_name)
        ComboC761.SelectedValue = Fun_Days.PuC761

        '-----------發票啟動測試 點菜單------------------

        Dim InstalledPrinters2222(PrinterSettings.InstalledPrinters.Count - 1) As String  '出代碼
        Dim InstalledPrinters3333(PrinterSettings.InstalledPrinters.Count - 1) As String   '出名稱
        Dim i2 As Integer

        For Each PrinterDevice As String In PrinterSettings.InstalledPrinters
            InstalledPrinters2222(i2) = PrinterDevice
            InstalledPrinters3333(i2) = PrinterDevice
            i2 = i2 + 1
        Next
        Fun_Days.ComboListsNotDB(ComboBox1, InstalledPrinters2222, InstalledPrinters3333)    '三聯印表機
        ComboBox1.SelectedValue = Fun_Days.PuC73


        Dim CC243(1) As String
        Dim CC243_Name(1) As String
        CC243(0) = "B"
        CC243_Name(0) = "列印"
        CC243(1) = "A"
        CC243_Name(1) = "不列印"

        Fun_Days.ComboListsNotDB(ComboC243, CC243, CC243_Name)
        ComboC243.SelectedValue = Fun_Days.PuC243

        '-----------發票啟動測試 自動開立發票 POS  ---------------------
        If myfromName.ToLower() = "FrmOptionPos".ToLower Then   'POS自動開立發票
            LabC278_277.Text = Fun_frmAuto.fw("POS發票開立習慣")
            LabC278_277S.Text = Fun_frmAuto.fw("POS發票開立習慣")
            ComboC277.Visible = True
            ComboC277S.Visible = True
            ComboC278.Visible = False
            ComboC278S.Visible = False

        Else    '自動開立發票
            LabC278_277.Text = Fun_frmAuto.fw("發票開立習慣")
            LabC278_277S.Text = Fun_frmAuto.fw("發票開立習慣")
            ComboC277.Visible = False
            ComboC277S.Visible = False
            ComboC278.Visible = True
            ComboC278S.Visible = True
        End If

        ' One B/A list is bound to all four combos, so the hidden pair still holds a valid
        ' selection.
        Dim CC278277(1) As String
        Dim CC278277_Name(1) As String
        CC278277(0) = "B"
        CC278277_Name(0) = "感熱紙/載具類"
        CC278277(1) = "A"
        CC278277_Name(1) = "EMail寄送給客戶"
        Fun_Days.ComboListsNotDB(ComboC277, CC278277, CC278277_Name)
        Fun_Days.ComboListsNotDB(ComboC278, CC278277, CC278277_Name)
        '-------2
        Fun_Days.ComboListsNotDB(ComboC277S, CC278277, CC278277_Name)
        Fun_Days.ComboListsNotDB(ComboC278S, CC278277, CC278277_Name)
        '自動開立發票
        ComboC277.SelectedValue = Fun_Days.PuC277
        ComboC278.SelectedValue = Fun_Days.PuC278
        'POS自動開立發票
        ComboC277S.SelectedValue = Fun_Days.PuC277
        ComboC278S.SelectedValue = Fun_Days.PuC278


        Dim CC273(3) As String
        Dim CC273_Name(3) As String
        CC273(0) = "D"
        CC273_Name(0) = "系統直印"
        CC273(1) = "B"
        CC273_Name(1) = "PDF模式一"
        CC273(2) = "C"
        CC273_Name(2) = "PDF模式二"
        CC273(3) = "Z"
        CC273_Name(3) = "預覽列印"

        Fun_Days.ComboListsNotDB(ComboC276, CC273, CC273_Name)
        ComboC276.SelectedValue = Fun_Days.PuC276


        ReDim CC273(2)
        ReDim CC273(2)
        CC273(0) = "B"
        CC273_Name(0) = "不啟動"
        CC273(1) = "A"
        CC273_Name(1) = "A4單張列印"
        CC273(2) = "C"
        CC273_Name(2) = "A5單張列印"

        Fun_Days.ComboListsNotDB(ComboC324, CC273, CC273_Name)
        ComboC324.SelectedValue = Fun_Days.PuC324


        ReDim CC273(3)
        ReDim CC273(3)
        CC273(0) = "B"
        CC273_Name(0) = "預設"
        CC273(1) = "A"
        CC273_Name(1) = "A4格式"
        CC273(2) = "C"
        CC273_Name(2) = "A5格式"
        CC273(3) = "D"
        CC273_Name(3) = "系統直印"

        Fun_Days.ComboListsNotDB(ComboC399, CC273, CC273_Name)
        ComboC399.SelectedValue = Fun_Days.PuC399

        ReDim CC273(2)
        ReDim CC273(2)
        CC273(0) = "B"
        CC273_Name(0) = "預設"
        CC273(1) = "A"
        CC273_Name(1) = "A4格式"
        CC273(2) = "C"
        CC273_Name(2) = "A5格式"

        Fun_Days.ComboListsNotDB(ComboC400, CC273, CC273_Name)
        ComboC400.SelectedValue = Fun_Days.PuC400


        ' Both arrays are reallocated here, so the old entries are gone and each slot is filled
        ' again below.
        ReDim CC273(1)
        ReDim CC273_Name(1)

        'A02 三聯發票機的品名過長時的處理方式
        '.        "A","截斷商品名"
        '.        "B","換行顯示"

        CC273(0) = "B"
        CC273_Name(0) = "換行"
        CC273(1) = "A"
        CC273_Name(1) = "截斷"


        Fun_Days.ComboListsNotDB(ComboC800, CC273, CC273_Name)
        ComboC800.SelectedValue = Fun_Days.PuC800

        ' This one Graphics object is passed to fun_comboAutoWith for every combo from ComboC416
        ' to ComboC423.
        Dim ProductComboX As Graphics = Me.CreateGraphics

        ' The codes are not consecutive: "6" is skipped, so index 5 holds "7" and index 10 holds
        ' "12".
        ReDim CC273(10)
        ReDim CC273_Name(10)
        CC273(0) = "1"
        CC273_Name(0) = "Star mC-Print3"
        CC273(1) = "2"
        CC273_Name(1) = "芯燁XP-Q90EC"
        CC273(2) = "3"
        CC273_Name(2) = "EPSON TM-T82III"
        CC273(3) = "4"
        CC273_Name(3) = "HPRT TP805L"
        CC273(4) = "5"
        CC273_Name(4) = "芯燁XP-P201A"
        CC273(5) = "7"
        CC273_Name(5) = "GM-Q99K"
        CC273(6) = "8"
        CC273_Name(6) = "Star TSP65II"
        CC273(7) = "9"
        CC273_Name(7) = "RONGTA ACE G1-UE"
        CC273(8) = "10"
        CC273_Name(8) = "BIRCH QM3"
        CC273(9) = "11"
        CC273_Name(9) = "WP-T810"
        CC273(10) = "12"
        CC273_Name(10) = "HPRT TP801"

        Fun_Days.ComboListsNotDB(ComboC416, CC273, CC273_Name)
        fun_comboAutoWith(ProductComboX, ComboC416)
        ' This list has no "B" code, so a PuC416 of "B" is changed to "2" before the selection is
        ' set.
        If PuC416 = "B" Then PuC416 = "2"
        ComboC416.SelectedValue = Fun_Days.PuC416

        ReDim CC273(1)
        ReDim CC273_Name(1)
        CC273(0) = "B"
        CC273_Name(0) = "感熱紙"
        CC273(1) = "0"
        CC273_Name(1) = "PDF_A4整張(背面兌獎聯，需雙面列印)"

        ' This list offers "B" and "0". A "B" here, or in ComboC418, makes btnSet_Click require a
        ' printer IP in TxtC395.
        Fun_Days.ComboListsNotDB(ComboC417, CC273, CC273_Name)
        fun_comboAutoWith(ProductComboX, ComboC417)
        ComboC417.SelectedValue = Fun_Days.PuC417

        ReDim CC273(4)
        ReDim CC273_Name(4)
        CC273(0) = "B"
        CC273_Name(0) = "感熱紙"
        CC273(1) = "0"
        CC273_Name(1) = "PDF_A4整張"
        CC273(2) = "1"
        CC273_Name(2) = "PDF_A4(地址 + A5)"
        CC273(3) = "2"
        CC273_Name(3) = "PDF_A4(A5x2)"
        CC273(4) = "3"
        CC273_Name(4) = "PDF_A5"

        Fun_Days.ComboListsNotDB(ComboC418, CC273, CC273_Name)
        fun_comboAutoWith(ProductComboX, ComboC418)
        ComboC418.SelectedValue = Fun_Days.PuC418

        ReDim CC273(2)
        ReDim CC273_Name(2)
        CC273(0) = "0"
        CC273_Name(0) = "PDF_A4整張"
        CC273(1) = "1"
        CC273_Name(1) = "PDF_A4(地址 + A5)"
        CC273(2) = "3"
        CC273_Name(2) = "PDF_A5"

        Fun_Days.ComboListsNotDB(ComboC420, CC273, CC273_Name)
        fun_comboAutoWith(ProductComboX, ComboC420)
        ' The ComboC420 and ComboC421 lists have no "B". A stored "B" becomes "0", the PDF_A4整張
        ' entry.
        If PuC420 = "B" Then PuC420 = "0"
        ComboC420.SelectedValue = Fun_Days.PuC420

        ReDim CC273(3)
        ReDim CC273_Name(3)
        CC273(0) = "0"
        CC273_Name(0) = "PDF_A4整張"
        CC273(1) = "1"
        CC273_Name(1) = "PDF_A4(地址 + A5)"
        CC273(2) = "2"
        CC273_Name(2) = "PDF_A4(A5x2)"
        CC273(3) = "3"
        CC273_Name(3) = "PDF_A5"

        Fun_Days.ComboListsNotDB(ComboC421, CC273, CC273_Name)
        fun_comboAutoWith(ProductComboX, ComboC421)
        If PuC421 = "B" Then PuC421 = "0"
        ComboC421.SelectedValue = Fun_Days.PuC421

        ReDim CC273(1)
        ReDim CC273_Name(1)
        CC273(0) = "A"
        CC273_Name(0) = "啟用"
        CC273(1) = "B"
        CC273_Name(1) = "關閉"

        Fun_Days.ComboListsNotDB(ComboC423, CC273, CC273_Name)
        fun_comboAutoWith(ProductComboX, ComboC423)
        ComboC423.SelectedValue = Fun_Days.PuC423


        '------------------位元與發票識別碼----------------------------

        Dim TAG1_1(1) As String
        Dim TagName1_1(1) As String
        TAG1_1(0) = "32"
        TagName1_1(0) = "32位元"
        TAG1_1(1) = "64"
        TagName1_1(1) = "64位元"
        ' The codes are the strings "32" and "64", so puCPDF位元 must hold one of those to be
        ' selected.
        Fun_Days.ComboListsNotDB(ComboPDFType, TAG1_1, TagName1_1)
        ComboPDFType.SelectedValue = Fun_Days.puCPDF位元


        '--------------------------代碼---------------------------
        TxtC283.Text = Fun_Days.PuC283

        '---------------------------盤點列印載具明細 79

        If Fun_Days.PuC279 = "A" Then
            CKC279.Checked = True
            CKC279S.Checked = True
        Else
            CKC279.Checked = False
            CKC279S.Checked = False
        End If


        '---------------------------單頭選項--------------------------
        '----配送單頭選項設定不顯示配送5欄位 312
        If Fun_Days.PuC312 = "A" Then
            CKC312.Checked = True
        Else
            CKC312.Checked = False
        End If


        ' These texts are saved back trimmed, and only when ComboC111 is "H".
        TxtC393.Text = Fun_Days.PuC393
        TxtC394.Text = Fun_Days.PuC394
        TxtC395.Text = Fun_Days.PuC395


    End Sub

    ''' <summary>
    ''' Returns at the first failure: no port set, funCheckInfo returns a message, or the test print
    ''' fails.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        '測試 2 聯發票

        If Fun_Days.PuC74.Trim = "" Then
            Fun_Days.MsgBox_fw("未設定二聯發票機接孔，無法開立" & strNewLine2 & "請至上方功能列【發票機設定】設定")
            Exit Sub
        End If
        Dim BoolCheck As String = ""
        ' The warehouse comes from ComboWarehouse when the owner is FrmOptionPos or FrmOption.
        ' Otherwise the owner is cast to frmDSInvoice, its own owner to frmDailySale, and ComboC43
        ' is read. Any other owner chain fails the cast.
        If Me.Owner.Name = "FrmOptionPos" Then
            BoolCheck = funCheckInfo(DirectCast(Me.Owner, FrmOptionPos).ComboWarehouse.SelectedValue)
        ElseIf Me.Owner.Name = "FrmOption" Then
            BoolCheck = funCheckInfo(DirectCast(Me.Owner, FrmOption).ComboWarehouse.SelectedValue)
        Else
            BoolCheck = funCheckInfo(CType(CType(Me.Owner, frmDSInvoice).Owner, frmDailySale).ComboC43.SelectedValue)
        End If
        ' A non-empty string from funCheckInfo means the check failed; it is shown as is and the
        ' test is skipped.
        If BoolCheck <> "" Then
            Fun_Days.MsgBox_fw(BoolCheck)
            Exit Sub
        End If

        ' A return of 1 only means the data was sent, so the message asks the user to check the
        ' printout.
        If fun_Test2Invoice() = 1 Then
            Fun_Days.MsgBox_fw("測試 2 聯發票 送出資料成功!" & strNewLine2 & "請檢查您有無正常印出發票" & strNewLine2 & "若正常印出，即可正常使用發票功能。")
        Else
            Fun_Days.MsgBox_fw("測試 2 聯發票 列印失敗!")
        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as Button2_Click, but checks PuC73 (the three-part printer) and calls
    ''' fun_Test3Invoice.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        '測試 3 聯發票

        If Fun_Days.PuC73.Trim = "" Then
            Fun_Days.MsgBox_fw("未設立三聯發票機，無法開立" & strNewLine2 & "請至上方功能列【發票機設定】設定")
            Exit Sub
        End If


        Dim BoolCheck As String = ""
        If Me.Owner.Name = "FrmOptionPos" Then
            BoolCheck = funCheckInfo(DirectCast(Me.Owner, FrmOptionPos).ComboWarehouse.SelectedValue)
        ElseIf Me.Owner.Name = "FrmOption" Then
            BoolCheck = funCheckInfo(DirectCast(Me.Owner, FrmOption).ComboWarehouse.SelectedValue)
        Else
            BoolCheck = funCheckInfo(CType(CType(Me.Owner, frmDSInvoice).Owner, frmDailySale).ComboC43.SelectedValue)
        End If
        If BoolCheck <> "" Then
            Fun_Days.MsgBox_fw(BoolCheck)
            Exit Sub
        End If

        If fun_Test3Invoice() = 1 Then
            Fun_Days.MsgBox_fw("測試 3 聯發票 列印成功!" & strNewLine2 & "您可以正常使用發票功能了。")
        Else
            Fun_Days.MsgBox_fw("測試 3 聯發票 列印失敗!")
        End If
    End Sub

    ''' <summary>
    ''' Runs the VAT test print directly, with no printer or warehouse check first.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If fun_Test4Invoice() = 1 Then
            Fun_Days.MsgBox_fw("測試 增值稅 列印成功!" & strNewLine2 & "您可以正常使用發票功能了。")
        Else
            Fun_Days.MsgBox_fw("測試 增值稅 列印失敗!")
        End If
    End Sub

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click

        ' sub_FormLoadMose(True) is paired with the False call in Finally, so the form state is
        ' restored on every exit path.
        sub_FormLoadMose(True)
        Try
            Dim SqlStr As String = ""
            ' The Select runs on the trimmed code. E and F save only the two check boxes; H
            ' validates and saves the electronic-invoice fields. Any other code skips straight to
            ' Me.Close.
            Select Case fun_App10.Trim(ComboC111.SelectedValue)

                Case "E", "F"
                    ' C279 and C312 each become 'A' when checked and 'B' otherwise, and only the
                    ' row whose A01 equals PuWarehouse is updated.
                    SqlStr = " Update TBA001WHM Set "
                    If CKC279.Checked = True Then
                        SqlStr += "C279='A'"
                    Else
                        SqlStr += "C279='B'"
                    End If
                    If CKC312.Checked = True Then
                        SqlStr += ",C312='A'"
                    Else
                        SqlStr += ",C312='B'"
                    End If

                    SqlStr += " where A01=" & SqlInsert(PuWarehouse)
                    AdoConn1.objCmd.CommandText = SqlStr
                    AdoConn1.objCmd.ExecuteNonQuery()

                    ' The Pu fields change only after ExecuteNonQuery returns. If the update
                    ' throws, the Catch block runs and they keep their old values.
                    If CKC279.Checked = True Then
                        PuC279 = "A"
                    Else
                        PuC279 = "B"
                    End If
                    If CKC312.Checked = True Then
                        PuC312 = "A"
                    Else
                        PuC312 = "B"
                    End If

                Case "H"
                    ' Setting Err.Description and then calling Err.Raise(1) throws into the Catch
                    ' block. ShowMsg then reports the error, Me.Close is skipped, and the form
                    ' stays open for correction.
                    If TxtC393.Text.Trim = "" Then
                        Err.Description = "統編 必須輸入!!"
                        Err.Raise(1)
                    End If
                    If TxtC394.Text.Trim = "" Then
                        Err.Description = "App Key 必須輸入!!"
                        Err.Raise(1)
                    End If

                    ' Thermal printing ("B" in either combo) needs an IP. The text box is trimmed
                    ' in place so the same value is both checked and saved.
                    If (ComboC417.SelectedValue = "B") Or (ComboC418.SelectedValue = "B") Then

                        TxtC395.Text = TxtC395.Text.Trim
                        If TxtC395.Text.Trim = "" Then
                            Err.Description = "感熱紙印發票，請先設置好機器，並填入IP。"
                            Err.Raise(1)
                        ElseIf IsValidIPAddress(TxtC395.Text) = False Then
                            Err.Description = "熱感出單機IP，不是有效的 IP 地址。格式如 192.168.0.100"
                            Err.Raise(1)
                        End If

                    End If

                    ' PuC279 is set from CKC279S before the UPDATE runs. It keeps the new value
                    ' even if the statement fails, unlike the fields set after it.
                    If CKC279S.Checked = True Then
                        PuC279 = "A"
                    Else
                        PuC279 = "B"
                    End If


                    ' Each value goes through SqlInsert. The statement begins with C279, so every
                    ' later column is added with a leading comma.
                    SqlStr = " Update TBA001WHM Set "
                    SqlStr += String.Format(" C279={0}", SqlInsert(PuC279))

                    SqlStr += String.Format(",C393={0}", SqlInsert(TxtC393.Text.Trim))
                    SqlStr += String.Format(",C394={0}", SqlInsert(TxtC394.Text.Trim))
                    SqlStr += String.Format(",C395={0}", SqlInsert(TxtC395.Text.Trim))

                    SqlStr += String.Format(",C416={0}", SqlInsert(ComboC416.SelectedValue))
                    SqlStr += String.Format(",C417={0}", SqlInsert(ComboC417.SelectedValue))
                    SqlStr += String.Format(",C418={0}", SqlInsert(ComboC418.SelectedValue))
                    SqlStr += String.Format(",C420={0}", SqlInsert(ComboC420.SelectedValue))
                    SqlStr += String.Format(",C421={0}", SqlInsert(ComboC421.SelectedValue))

                    SqlStr += String.Format(",C423={0}", SqlInsert(ComboC423.SelectedValue))

                    SqlStr += " where A01=" & SqlInsert(PuWarehouse)
                    AdoConn1.objCmd.CommandText = SqlStr
                    AdoConn1.objCmd.ExecuteNonQuery()

                    PuC393 = TxtC393.Text.Trim
                    PuC394 = TxtC394.Text.Trim
                    PuC395 = TxtC395.Text.Trim

                    PuC416 = ComboC416.SelectedValue
                    PuC417 = ComboC417.SelectedValue
                    PuC418 = ComboC418.SelectedValue
                    PuC420 = ComboC420.SelectedValue
                    PuC421 = ComboC421.SelectedValue
                    PuC423 = ComboC423.SelectedValue
            End Select

            ' Close runs only when no exception occurred, whichever Case branch was taken.
            Me.Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        Finally
            ' Runs after success, after a validation error and after an unmatched code alike.
            fun_Update.sub_電子發票參數設定()
            sub_FormLoadMose(False)
        End Try


    End Sub
    Private Function IsValidIPAddress(ip As String) As Boolean
        Dim pattern As String = "^((25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.){3}(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)$"
        Dim regex As New Regex(pattern)
        Dim match As Match = regex.Match(ip)
        Return match.Success
    End Function

    ''' <summary>
    ''' Returns 1 only when the header was built and PrintDocument1.Print returned without throwing;
    ''' every failure goes through Catch and returns 0.
    ''' </summary>
    Private Function fun_Test3Invoice() As Integer
        fun_Test3Invoice = 0

        Dim PrnInvoiceStr As String = ""
        Try
            Call subGetTbx()

            ' PrnInvoiceStr is read after this call, so the header text built here is what the
            ' test page starts with. A False result is turned into an error through Err.Raise.
            If PrnInvoiceHead(tbx, PrnInvoiceStr, 1) = True Then

                prPrintStr = PrnInvoiceStr & LineS(1) & "測試列印成功" & LineS(1) & "您可以開始使用發票功能" & LineS(1) & "此聯作廢"
                ' The printer is set from PuC73, the saved setting, not from the ComboC73
                ' selection on screen.
                PrintDocument1.PrinterSettings.PrinterName = PuC73
                ' The paper size is changed only when a ComboINV3 name matches one in PaperSizes.
                ' With no match the printer default stays; with several matches the last one wins.
                If ComboINV3.SelectedValue <> "" Then
                    For Each pSize As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                        If pSize.PaperName = ComboINV3.SelectedValue Then
                            PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = pSize
                            PrintDocument1.DefaultPageSettings.PaperSize = pSize
                        End If
                    Next
                End If

                PrintDocument1.Print()

            Else
                Err.Description = "測試列印 3 聯發票失敗"
                Err.Raise(1)
            End If
            ' tbx is cleared only when the print completes; after an exception its rows stay in
            ' place.
            tbx.Rows.Clear()


        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "")
            fun_Test3Invoice = 0
            Exit Function
        End Try


        Return 1
    End Function
End Class
