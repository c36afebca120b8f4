' Fills the option form's combo boxes with their choices, using fixed code/label pairs, the
' installed printer names, the serial port names and two database-backed lists, and then sets a
' default selection on some of the boxes. Two shared string arrays, Selecttext and SelectValue,
' are rebuilt with ReDim for each group of choices. They are filled in parallel, so entry i of
' SelectValue is the stored code for label i of Selecttext, and both are handed to ComboListsNotDB
' for one or more boxes. Global flags PuC109, PuC13, PubDBType and prileC11 decide which boxes are
' shown and which choices some lists offer. Each default selection comes after the call that fills
' its box.
Imports System.Management
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports ZXing
Imports ZXing.Common
Imports EzTooL.PubClass
Imports EzTooL.Fun_App

Partial Public Class FrmOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every choice list on the options form in a single pass and returns nothing. It reads
    ''' the global settings PuC109, PuC13, PubDBType, prileC11, PuWarehouse and PuWarehouseNoLock.
    ''' It writes only to controls on this form. Each SelectedValue it sets is a code taken from the
    ''' list filled just before it. Work runs from top to bottom, so when a box is filled more than
    ''' once, the later call is the last one applied to it.
    ''' </summary>
    Private Sub setcombobox()
        ' Shared parallel arrays for every fixed list. Each ReDim without Preserve allocates new
        ' arrays, so writing the next group's entries never changes the arrays already passed to
        ' earlier ComboListsNotDB calls.
        Dim Selecttext(), SelectValue() As String
        ' Counter used only by the printer loop. It starts at 0 because an Integer local is
        ' zero-initialised, and this method never resets it.
        Dim ig As Integer
        ' Graphics object created from the form. It is passed with the box to each
        ' fun_comboAutoWith call, which happens only after that box's list has been filled.
        Dim d As Drawing.Graphics = Me.CreateGraphics

        '銷售單、銷退單、調撥單分倉庫出貨
        If PuC109 = "B" Then
            ComboWarehouse.Visible = False
            LabWarehouse.Visible = False
            LabWarehouse2.Visible = False
        End If
        ' Unlike most lists here, the warehouse choices come from a database query built by
        ' fun_ComboWarehouseTSQL(""). The preselection of PuWarehouse must follow this call,
        ' because the code has to exist in the list.
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL(""), "", Nothing)
        ComboWarehouse.SelectedValue = PuWarehouse
        ' Whether the user may change the warehouse follows PuWarehouseNoLock directly: True
        ' leaves the box editable and False locks it on PuWarehouse.
        ComboWarehouse.Enabled = PuWarehouseNoLock

        ' ReDim x(1) creates two slots, indexes 0 and 1. Every two-choice group below follows this
        ' pattern, and the meaning of each letter code is local to its group.
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "服務顧客為主"
        SelectValue(1) = "B"
        Selecttext(1) = "販售商品為主"
        ComboListsNotDB(ComboC08, SelectValue, Selecttext)

        '是否啟用批號
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "N"
        Selecttext(0) = "不顯示"
        SelectValue(1) = "Y"
        Selecttext(1) = "顯示"
        ComboListsNotDB(ComboC09, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "固定成本"
        SelectValue(1) = "B"
        Selecttext(1) = "移動平均"
        ComboListsNotDB(ComboC10, SelectValue, Selecttext)

        '庫存狀態
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "顯示庫存數量"
        SelectValue(1) = "B"
        Selecttext(1) = "顯示庫存狀態"
        ComboListsNotDB(ComboC784, SelectValue, Selecttext)

        '數量
        Select Case PubDBType
            Case "MSSQL"
                ' Only under MSSQL does prileC11 narrow the digit choices. When it is True,
                ' ComboC11 and ComboC950 offer 0, 1 or 2 digits. When it is False, they offer 0 to
                ' 4.
                If prileC11 = True Then
                    ReDim Selecttext(2)
                    ReDim SelectValue(2)
                    SelectValue(0) = "0"
                    Selecttext(0) = "0 位數"
                    SelectValue(1) = "1"
                    Selecttext(1) = "1 位數"
                    SelectValue(2) = "2"
                    Selecttext(2) = "2 位數"
                    ComboListsNotDB(ComboC11, SelectValue, Selecttext)
                    ' ComboC950 always receives the same array as ComboC11, so in every branch the
                    ' two boxes offer the same digit range.
                    ComboListsNotDB(ComboC950, SelectValue, Selecttext)
                Else

                    ReDim Selecttext(4)
                    ReDim SelectValue(4)
                    SelectValue(0) = "0"
                    Selecttext(0) = "0 位數"
                    SelectValue(1) = "1"
                    Selecttext(1) = "1 位數"
                    SelectValue(2) = "2"
                    Selecttext(2) = "2 位數"
                    SelectValue(3) = "3"
                    Selecttext(3) = "3 位數"
                    SelectValue(4) = "4"
                    Selecttext(4) = "4 位數"
                    ComboListsNotDB(ComboC11, SelectValue, Selecttext)
                    ComboListsNotDB(ComboC950, SelectValue, Selecttext)
                End If
            ' Any database type other than "MSSQL" gets the full 0 to 4 digit list, whatever
            ' prileC11 holds.
            Case Else
                ReDim Selecttext(4)
                ReDim SelectValue(4)
                SelectValue(0) = "0"
                Selecttext(0) = "0 位數"
                SelectValue(1) = "1"
                Selecttext(1) = "1 位數"
                SelectValue(2) = "2"
                Selecttext(2) = "2 位數"
                SelectValue(3) = "3"
                Selecttext(3) = "3 位數"
                SelectValue(4) = "4"
                Selecttext(4) = "4 位數"
                ComboListsNotDB(ComboC11, SelectValue, Selecttext)
                ComboListsNotDB(ComboC950, SelectValue, Selecttext)
        End Select

        ' ComboC748 and ComboC749 always get 0 to 4 digits, whatever the database type or
        ' prileC11.
        ReDim Selecttext(4)
        ReDim SelectValue(4)
        SelectValue(0) = "0"
        Selecttext(0) = "0 位數"
        SelectValue(1) = "1"
        Selecttext(1) = "1 位數"
        SelectValue(2) = "2"
        Selecttext(2) = "2 位數"
        SelectValue(3) = "3"
        Selecttext(3) = "3 位數"
        SelectValue(4) = "4"
        Selecttext(4) = "4 位數"
        ComboListsNotDB(ComboC748, SelectValue, Selecttext)
        ComboListsNotDB(ComboC749, SelectValue, Selecttext)

        '單號自動取號
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "Y"
        Selecttext(0) = "自動產生"
        SelectValue(1) = "N"
        Selecttext(1) = "手動產生"
        ComboListsNotDB(ComboC12, SelectValue, Selecttext)

        ' Only a PuC13 value of "A" adds the "A" choice (A4 service) at index 0, giving eight
        ' entries. Any other PuC13 value, for example "B", gives seven entries that start with "B"
        ' (7.8 cm thermal), so "A" cannot be chosen there.
        If PuC13 = "A" Then
            ReDim Selecttext(7)
            ReDim SelectValue(7)
            SelectValue(0) = "A"
            Selecttext(0) = "A4 服務業"
            SelectValue(1) = "B"
            Selecttext(1) = "熱感式 7.8 cm"
            SelectValue(2) = "C"
            Selecttext(2) = "熱感式 5.8 cm"
            SelectValue(3) = "D"
            Selecttext(3) = "A4點陣 整張"
            SelectValue(4) = "E"
            Selecttext(4) = "A4點陣 自訂高度/中一刀"
            SelectValue(5) = "F"
            Selecttext(5) = "列印至Excel A4"
            SelectValue(6) = "Z"
            Selecttext(6) = "自訂Excel套印"
            SelectValue(7) = "X"
            Selecttext(7) = "A6出單機標籤貼紙"
        Else
            ReDim Selecttext(6)
            ReDim SelectValue(6)
            SelectValue(0) = "B"
            Selecttext(0) = "熱感式 7.8 cm"
            SelectValue(1) = "C"
            Selecttext(1) = "熱感式 5.8 cm"
            SelectValue(2) = "D"
            Selecttext(2) = "A4點陣 整張"
            SelectValue(3) = "E"
            Selecttext(3) = "A4點陣 自訂高度/中一刀"
            SelectValue(4) = "F"
            Selecttext(4) = "列印至Excel A4"
            SelectValue(5) = "Z"
            Selecttext(5) = "自訂Excel套印"
            SelectValue(6) = "X"
            Selecttext(6) = "A6出單機標籤貼紙"
        End If
        ComboListsNotDB(ComboC13, SelectValue, Selecttext)

        '取得印表機名稱
        Try
            ' Sizes both arrays from the installed printer count. With no printers, Count - 1 is
            ' -1, and ReDim x(-1) yields empty arrays, so the loop body never runs and the five
            ' boxes receive empty lists.
            ReDim Selecttext(Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1)
            ReDim SelectValue(Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1)
            ' Each printer name serves as both code and label. ig advances once per name, so after
            ' the loop it equals Count; with three printers, slots 0, 1 and 2 are filled.
            For Each Prt As String In Drawing.Printing.PrinterSettings.InstalledPrinters
                SelectValue(ig) = Prt
                Selecttext(ig) = Prt
                ig = ig + 1
            Next
            ' The same printer list feeds five boxes. These calls sit inside the Try, so an
            ' exception from any of them also goes to the handler below.
            ComboListsNotDB(ComboC14, SelectValue, Selecttext)
            ComboListsNotDB(ComboC70, SelectValue, Selecttext)
            ComboListsNotDB(ComboC71, SelectValue, Selecttext)
            ComboListsNotDB(ComboC392, SelectValue, Selecttext)
            ComboListsNotDB(ComboC345, SelectValue, Selecttext)

        Catch ex As Exception
            ' A failure while listing printers, or in any of the five fills above, lands here. The
            ' message adds Err.Description after strNewLine2, and the method then goes on to the
            ' groups that follow, so the rest of the form is still filled.
            MsgBox_fw("無法讀取您的印表機，請檢查您作業系統裡面印表機管理是否正常" & strNewLine2 & Err.Description)
        End Try


        '編號模式
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "自動編碼"
        SelectValue(1) = "B"
        Selecttext(1) = "自行輸入"
        ComboListsNotDB(ComboC15, SelectValue, Selecttext)
        ComboListsNotDB(ComboC16, SelectValue, Selecttext)
        ComboListsNotDB(ComboC17, SelectValue, Selecttext)
        ComboListsNotDB(ComboC18, SelectValue, Selecttext)

        '使用狀況
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "使用"
        SelectValue(1) = "B"
        Selecttext(1) = "不使用"
        ComboListsNotDB(ComboC19, SelectValue, Selecttext)
        ComboListsNotDB(ComboC22, SelectValue, Selecttext)
        ComboListsNotDB(ComboC26, SelectValue, Selecttext)
        ComboListsNotDB(ComboC51, SelectValue, Selecttext)
        ComboListsNotDB(ComboC101, SelectValue, Selecttext)
        ComboListsNotDB(ComboC104, SelectValue, Selecttext)
        ComboListsNotDB(ComboC105, SelectValue, Selecttext)
        ComboListsNotDB(ComboC107, SelectValue, Selecttext)
        ComboListsNotDB(ComboC108, SelectValue, Selecttext)
        ComboListsNotDB(ComboC118, SelectValue, Selecttext)
        ComboListsNotDB(ComboC121, SelectValue, Selecttext)
        ComboListsNotDB(ComboC151, SelectValue, Selecttext)
        ComboListsNotDB(ComboC156, SelectValue, Selecttext)
        ComboListsNotDB(ComboC703, SelectValue, Selecttext)
        ComboListsNotDB(ComboC704, SelectValue, Selecttext)
        ComboListsNotDB(ComboC707, SelectValue, Selecttext)
        ComboListsNotDB(ComboC708, SelectValue, Selecttext)
        ComboListsNotDB(ComboC167, SelectValue, Selecttext)
        ComboListsNotDB(ComboC231, SelectValue, Selecttext)
        ComboListsNotDB(ComboC766, SelectValue, Selecttext)
        ComboListsNotDB(ComboC764, SelectValue, Selecttext)
        ComboListsNotDB(ComboC776, SelectValue, Selecttext)
        ComboListsNotDB(ComboC777, SelectValue, Selecttext)
        ComboListsNotDB(ComboC778, SelectValue, Selecttext)
        ComboListsNotDB(ComboC280, SelectValue, Selecttext)
        ComboListsNotDB(ComboC260, SelectValue, Selecttext)
        ComboListsNotDB(ComboC261, SelectValue, Selecttext)
        ComboListsNotDB(ComboC263, SelectValue, Selecttext)
        ComboListsNotDB(ComboC836, SelectValue, Selecttext)
        ComboListsNotDB(ComboC837, SelectValue, Selecttext)
        ComboListsNotDB(ComboC330, SelectValue, Selecttext)
        ComboListsNotDB(ComboC328, SelectValue, Selecttext)
        ComboListsNotDB(ComboC875, SelectValue, Selecttext)
        ComboListsNotDB(ComboC876, SelectValue, Selecttext)
        ComboListsNotDB(ComboC877, SelectValue, Selecttext)
        ComboListsNotDB(ComboC878, SelectValue, Selecttext)
        ComboListsNotDB(ComboC924, SelectValue, Selecttext)
        ComboListsNotDB(ComboC925, SelectValue, Selecttext)
        ComboListsNotDB(ComboC926, SelectValue, Selecttext)
        ComboListsNotDB(ComboC958, SelectValue, Selecttext)

        ' This list offers only the codes B and C; no A entry exists, so "B" (預設) is the first
        ' choice.
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "預設"
        SelectValue(1) = "C"
        Selecttext(1) = "自行申請(開發者帳號)"
        ComboListsNotDB(ComboC960, SelectValue, Selecttext)
        ' The box and the form's Graphics are passed to fun_comboAutoWith after the list exists.
        ' The same pairing is repeated for ComboC921, C920, C943, C944, C959 and C883.
        fun_comboAutoWith(d, ComboC960)

        ' Codes are listed A, C, B, so the display follows array index rather than letter order.
        ' "B" (不使用) shows last, even though it sorts before "C".
        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "使用格式一"
        SelectValue(1) = "C"
        Selecttext(1) = "使用格式二"
        SelectValue(2) = "B"
        Selecttext(2) = "不使用"
        ComboListsNotDB(ComboC321, SelectValue, Selecttext)

        '商品自動加工
        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "在銷售時，庫存不足自動加工"
        SelectValue(1) = "C"
        Selecttext(1) = "在銷售時，一律自動加工"
        SelectValue(2) = "B"
        Selecttext(2) = "不使用"
        ComboListsNotDB(ComboC921, SelectValue, Selecttext)
        fun_comboAutoWith(d, ComboC921)

        '現貨庫存資料是否依照單據日統計庫存數量
        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "使用"
        SelectValue(1) = "C"
        Selecttext(1) = "使用(只有蝦皮訂單)"
        SelectValue(2) = "B"
        Selecttext(2) = "不使用"
        ComboListsNotDB(ComboC877, SelectValue, Selecttext)

        ' Five price-floor choices use the codes A, C, D, E and B. The two blocking rules (A, C)
        ' come before the two warning rules (D, E), and B (no limit) comes last.
        ReDim Selecttext(4)
        ReDim SelectValue(4)
        SelectValue(0) = "A"
        Selecttext(0) = "不得低於員工價"
        SelectValue(1) = "C"
        Selecttext(1) = "不得低於平均成本"
        SelectValue(2) = "D"
        Selecttext(2) = "提醒低於員工價"
        SelectValue(3) = "E"
        Selecttext(3) = "提醒低於平均成本"
        SelectValue(4) = "B"
        Selecttext(4) = "不限制"
        ComboListsNotDB(ComboC879, SelectValue, Selecttext)

        '語系
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "简体中文"
        SelectValue(1) = "B"
        Selecttext(1) = "繁體中文"
        ComboListsNotDB(ComboC153, SelectValue, Selecttext)

        '行長度設定
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "自動換行"
        SelectValue(1) = "B"
        Selecttext(1) = "維持原狀"
        ComboListsNotDB(ComboC264, SelectValue, Selecttext)

        ' Separate arrays are used only for ComboC274, which leaves the shared arrays untouched.
        ' The first entry is "B" (common items only), followed by A and C.
        Dim MainSearchValue(), MainSearchText() As String
        ReDim MainSearchValue(2)
        ReDim MainSearchText(2)
        MainSearchValue(0) = "B"
        MainSearchText(0) = "僅常用商品"
        MainSearchValue(1) = "A"
        MainSearchText(1) = "常用、POS輸入"
        MainSearchValue(2) = "C"
        MainSearchText(2) = "常用、所有銷售輸入"
        ComboListsNotDB(ComboC274, MainSearchValue, MainSearchText)


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "提醒"
        SelectValue(1) = "B"
        Selecttext(1) = "不提醒"
        ComboListsNotDB(ComboC779, SelectValue, Selecttext)
        ComboListsNotDB(ComboC780, SelectValue, Selecttext)
        ComboListsNotDB(ComboC781, SelectValue, Selecttext)
        ComboListsNotDB(ComboC782, SelectValue, Selecttext)
        ComboListsNotDB(ComboC783, SelectValue, Selecttext)

        ' These defaults must follow the fills above. ComboC280 comes from the 使用 group, so "B"
        ' means 不使用. ComboC779 to ComboC783 come from the reminder group, so "B" means 不提醒.
        ComboC280.SelectedValue = "B"
        ComboC779.SelectedValue = "B"
        ComboC780.SelectedValue = "B"
        ComboC781.SelectedValue = "B"
        ComboC782.SelectedValue = "B"
        ComboC783.SelectedValue = "B"

        '行事曆未出貨訂單設定
        ReDim Selecttext(9)
        ReDim SelectValue(9)
        SelectValue(0) = "0"
        Selecttext(0) = "今日新訂單"
        SelectValue(1) = "_7"
        Selecttext(1) = "7 日內未出"
        SelectValue(2) = "_14"
        Selecttext(2) = "14 日內未出"
        SelectValue(3) = "99"
        Selecttext(3) = "【今日】預計出貨"
        SelectValue(4) = "88"
        Selecttext(4) = "【超過】預計出貨"
        SelectValue(5) = "1"
        Selecttext(5) = "1 個月內未出"
        SelectValue(6) = "2"
        Selecttext(6) = "2 個月內未出"
        SelectValue(7) = "3"
        Selecttext(7) = "3 個月內未出"
        SelectValue(8) = "12"
        Selecttext(8) = "1 年內未出"
        SelectValue(9) = ""
        Selecttext(9) = "全部未出訂單"
        ComboListsNotDB(ComboC779Type, SelectValue, Selecttext) '行事曆未出單訂單單據


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "自訂格式"
        SelectValue(1) = "B"
        Selecttext(1) = "內建格式"
        ComboListsNotDB(ComboC794, SelectValue, Selecttext) '儲值會員列印

        ' No ReDim comes first, so these six boxes reuse the custom or built-in format list given
        ' to ComboC794, with A for 自訂格式 and B for 內建格式.
        ComboListsNotDB(ComboC795, SelectValue, Selecttext) '警示會員列印
        ComboListsNotDB(ComboC798, SelectValue, Selecttext) '停用會員列印
        ComboListsNotDB(ComboC796, SelectValue, Selecttext) '警示主會員列印
        ComboListsNotDB(ComboC797, SelectValue, Selecttext) '停用主會員列印
        ComboListsNotDB(ComboC941, SelectValue, Selecttext)  '警示會員列印和帳款彙總
        ComboListsNotDB(ComboC942, SelectValue, Selecttext)  '警示主會員列印和帳款彙總

        ' The card-reader codes are A, B and D; no "C" is offered, so a stored "C" would match
        ' none of these choices.
        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "不使用"
        SelectValue(1) = "B"
        Selecttext(1) = "條碼卡"
        SelectValue(2) = "D"
        Selecttext(2) = "非接觸式卡"
        ComboListsNotDB(ComboC705, SelectValue, Selecttext) 'RFID讀卡機


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "多個"
        SelectValue(1) = "B"
        Selecttext(1) = "單一"
        ComboListsNotDB(ComboC109, SelectValue, Selecttext) '出貨倉庫設定


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "關閉"
        SelectValue(1) = "B"
        Selecttext(1) = "使用"
        ComboListsNotDB(ComboC140, SelectValue, Selecttext)
        ComboListsNotDB(ComboC141, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "不預帶"
        SelectValue(1) = "A"
        Selecttext(1) = "預帶"
        ComboListsNotDB(ComboC123, SelectValue, Selecttext)

        '商品異動欄位
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "分開顯示"
        SelectValue(1) = "A"
        Selecttext(1) = "自動加總"
        ComboListsNotDB(ComboC203, SelectValue, Selecttext)

        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "直接列印"
        SelectValue(1) = "B"
        Selecttext(1) = "不列印"
        SelectValue(2) = "C"
        Selecttext(2) = "選擇開立方式"
        ComboListsNotDB(ComboC120, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "無販售服務"
        SelectValue(1) = "B"
        Selecttext(1) = "販售服務"
        ComboListsNotDB(ComboC110, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "小數點"
        SelectValue(1) = "B"
        Selecttext(1) = "整數"
        ComboListsNotDB(ComboC700, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "較常日後拿到款項"
        SelectValue(1) = "A"
        Selecttext(1) = "較常當場拿到現金"
        ComboListsNotDB(ComboC103, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "N"
        Selecttext(0) = "不使用"
        SelectValue(1) = "Y"
        Selecttext(1) = "使用"
        ComboListsNotDB(ComboC29, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "含稅"
        SelectValue(1) = "B"
        Selecttext(1) = "未稅"
        ComboListsNotDB(ComboC21, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "有免稅商品"
        SelectValue(1) = "B"
        Selecttext(1) = "沒有免稅商品"
        ComboListsNotDB(ComboC771, SelectValue, Selecttext)

        ' Preset to "B", meaning no tax-exempt goods, as soon as its list exists.
        ComboC771.SelectedValue = "B"

        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "一律帶打單人員"
        SelectValue(1) = "B"
        Selecttext(1) = "顧客所屬服務員"
        SelectValue(2) = "C"
        Selecttext(2) = "不預帶"
        ComboListsNotDB(ComboC327, SelectValue, Selecttext)
        ' The default "B" selects the customer's own service staff, which sits at index 1, so the
        ' box is positioned by code rather than by index.
        ComboC327.SelectedValue = "B"

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "允許,無庫存可交易"
        SelectValue(1) = "B"
        Selecttext(1) = "不允許"
        ComboListsNotDB(ComboC24, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "現金"
        SelectValue(1) = "B"
        Selecttext(1) = "非現金"
        ComboListsNotDB(ComboC46, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "N"
        Selecttext(0) = "不列印"
        SelectValue(1) = "Y"
        Selecttext(1) = "列印"
        ComboListsNotDB(ComboC30, SelectValue, Selecttext)
        ComboListsNotDB(ComboC31, SelectValue, Selecttext)

        ' PuC13 decides whether the product-name field offers "B" (商品代碼). For example, "A" gives
        ' three choices (N, Y, A), while "B" or "C" gives four. The And here evaluates both
        ' comparisons, which is harmless for plain string tests.
        If PuC13 <> "B" And PuC13 <> "C" Then
            ReDim Selecttext(2)
            ReDim SelectValue(2)
            SelectValue(0) = "N"
            Selecttext(0) = "商品名稱"
            SelectValue(1) = "Y"
            Selecttext(1) = "代碼+名稱"
            SelectValue(2) = "A"
            Selecttext(2) = "條碼+名稱"
            ComboListsNotDB(ComboC43, SelectValue, Selecttext)
        Else
            ReDim Selecttext(3)
            ReDim SelectValue(3)
            SelectValue(0) = "N"
            Selecttext(0) = "商品名稱"
            SelectValue(1) = "Y"
            Selecttext(1) = "代碼+名稱"
            SelectValue(2) = "A"
            Selecttext(2) = "條碼+名稱"
            SelectValue(3) = "B"
            Selecttext(3) = "商品代碼"
            ComboListsNotDB(ComboC43, SelectValue, Selecttext)
        End If

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "不列印"
        SelectValue(1) = "B"
        Selecttext(1) = "列印"
        ComboListsNotDB(ComboC47, SelectValue, Selecttext)

        ' ComboC59, C171, C10 and C325 reuse this list without a ReDim, where A means 不列印 and B
        ' means 列印.
        ComboListsNotDB(ComboC59, SelectValue, Selecttext)

        ComboListsNotDB(ComboC171, SelectValue, Selecttext)

        ComboListsNotDB(ComboC10, SelectValue, Selecttext)
        ComboListsNotDB(ComboC325, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "不列印"
        SelectValue(1) = "A"
        Selecttext(1) = "列印"
        ' This group reverses the letters, with B for 不列印 and A for 列印. ComboC38 through ComboC402
        ' below reuse it, so a stored "A" means print here but no print for the ComboC47 group
        ' above.
        ComboListsNotDB(ComboC25, SelectValue, Selecttext)

        ComboListsNotDB(ComboC38, SelectValue, Selecttext)

        ComboListsNotDB(ComboC102, SelectValue, Selecttext)

        ComboListsNotDB(ComboC119, SelectValue, Selecttext)
        ComboListsNotDB(ComboC143, SelectValue, Selecttext) 'POS收銀員打開後自動清單

        ComboListsNotDB(ComboC158, SelectValue, Selecttext)
        ComboListsNotDB(ComboC159, SelectValue, Selecttext)
        ComboListsNotDB(ComboC172, SelectValue, Selecttext)

        ComboListsNotDB(ComboC239, SelectValue, Selecttext)
        ComboListsNotDB(ComboC240, SelectValue, Selecttext)
        ' ComboC330 was also filled in the 使用 group above, and this later call is the last fill
        ' applied to it.
        ComboListsNotDB(ComboC330, SelectValue, Selecttext) '貨單銷售列印出要出貨人員簽收

        ComboListsNotDB(ComboC402, SelectValue, Selecttext)

        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "B"
        Selecttext(0) = "公司名稱"
        SelectValue(1) = "A"
        Selecttext(1) = "據點名稱"
        SelectValue(2) = "C"
        Selecttext(2) = "公司+據點"
        ComboListsNotDB(ComboC255, SelectValue, Selecttext)


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "不列印"
        SelectValue(1) = "A"
        Selecttext(1) = "列印序號"
        ComboListsNotDB(ComboC242, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "跳行"
        SelectValue(1) = "B"
        Selecttext(1) = "截斷"
        ComboListsNotDB(ComboC206, SelectValue, Selecttext)

        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "中"
        SelectValue(1) = "B"
        Selecttext(1) = "小"
        SelectValue(2) = "C"
        Selecttext(2) = "大"
        ComboListsNotDB(ComboC207, SelectValue, Selecttext)

        ' Fourteen entries, indexes 0 to 13. Code "0" is labelled 預設, and codes "30" to "42" each
        ' show their own number as the label.
        ReDim Selecttext(13)
        ReDim SelectValue(13)
        SelectValue(0) = "0"
        Selecttext(0) = "預設"
        SelectValue(1) = "30"
        Selecttext(1) = "30"
        SelectValue(2) = "31"
        Selecttext(2) = "31"
        SelectValue(3) = "32"
        Selecttext(3) = "32"
        SelectValue(4) = "33"
        Selecttext(4) = "33"
        SelectValue(5) = "34"
        Selecttext(5) = "34"
        SelectValue(6) = "35"
        Selecttext(6) = "35"
        SelectValue(7) = "36"
        Selecttext(7) = "36"
        SelectValue(8) = "37"
        Selecttext(8) = "37"
        SelectValue(9) = "38"
        Selecttext(9) = "38"
        SelectValue(10) = "39"
        Selecttext(10) = "39"
        SelectValue(11) = "40"
        Selecttext(11) = "40"
        SelectValue(12) = "41"
        Selecttext(12) = "41"
        SelectValue(13) = "42"
        Selecttext(13) = "42"
        ComboListsNotDB(ComboC179, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "預覽列印"
        SelectValue(1) = "A"
        Selecttext(1) = "直接列印"
        ComboListsNotDB(ComboC244, SelectValue, Selecttext)

        '含稅單價
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "稅額內含、外加不可切換"
        SelectValue(1) = "A"
        Selecttext(1) = "稅額內含、外加可切換"
        ComboListsNotDB(ComboC259, SelectValue, Selecttext)

        ' Document-number patterns: A is year and month plus a six-digit serial, and B is year,
        ' month and day plus a four-digit serial.
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "年月+ 6碼流水號"
        SelectValue(1) = "B"
        Selecttext(1) = "年月日+ 4碼流水號"
        ComboListsNotDB(ComboC36, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "Y"
        Selecttext(0) = "記錄"
        SelectValue(1) = "N"
        Selecttext(1) = "不記錄"
        ComboListsNotDB(ComboC41, SelectValue, Selecttext)


        ' Codes A, B and C stand for 1, 2 and 3 units. The three picture settings that follow
        ' (ComboC55, C56, C57) each match one of these counts.
        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "1 部"
        SelectValue(1) = "B"
        Selecttext(1) = "2 部"
        SelectValue(2) = "C"
        Selecttext(2) = "3 部"
        ComboListsNotDB(ComboC53, SelectValue, Selecttext)



        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "顯示商品圖"
        SelectValue(1) = "B"
        Selecttext(1) = "不顯示商品圖"
        ComboListsNotDB(ComboC55, SelectValue, Selecttext) '商品銷售日報僅一部時，是否顯示商品圖片

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "顯示商品圖"
        SelectValue(1) = "B"
        Selecttext(1) = "不顯示商品圖"
        ComboListsNotDB(ComboC56, SelectValue, Selecttext) '商品銷售日報，有兩部時，是否顯示商品圖片

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "顯示商品圖"
        SelectValue(1) = "B"
        Selecttext(1) = "不顯示商品圖"
        ComboListsNotDB(ComboC57, SelectValue, Selecttext) '商品銷售日報，有三部時，是否顯示商品圖片

        '銷售日報設定是否顯示總筆數和金額
        ReDim Selecttext(3)
        ReDim SelectValue(3)
        SelectValue(0) = "A"
        Selecttext(0) = "全顯示"
        SelectValue(1) = "B"
        Selecttext(1) = "僅總價"
        SelectValue(2) = "C"
        Selecttext(2) = "不顯示"
        SelectValue(3) = "D"
        Selecttext(3) = "不顯示稅額"
        ComboListsNotDB(ComboC58, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "顯示"
        SelectValue(1) = "B"
        Selecttext(1) = "不顯示"
        ComboListsNotDB(ComboC773, SelectValue, Selecttext) '銷售人員出勤時數統計表 是否顯示註記為"不給資料" 的人員
        ComboListsNotDB(ComboC774, SelectValue, Selecttext) '銷售人員出勤時數統計表 是否顯示註記為"不計算薪資" 的人員
        ComboListsNotDB(ComboC775, SelectValue, Selecttext) '出勤時數統計


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "一律當場收款"
        SelectValue(1) = "B"
        Selecttext(1) = "多種支付方式"
        ComboListsNotDB(ComboC60, SelectValue, Selecttext)

        ' Four cost methods. A is the latest purchase price, B the weighted average, C the moving
        ' weighted average, and D the latest purchase price including allocated charges and
        ' discounts.
        ReDim Selecttext(3)
        ReDim SelectValue(3)
        SelectValue(0) = "A"
        Selecttext(0) = "最新進價為成本"
        SelectValue(1) = "B"
        Selecttext(1) = "加權平均法"
        SelectValue(2) = "C"
        Selecttext(2) = "移動加權平均法"
        SelectValue(3) = "D"
        Selecttext(3) = "最新進價成本(含分攤費用折扣)"
        ComboListsNotDB(ComboC116, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "依商品代碼排列"
        SelectValue(1) = "B"
        Selecttext(1) = "依商品輸入順序"
        ComboListsNotDB(ComboC117, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "不使用千分位"
        SelectValue(1) = "B"
        Selecttext(1) = "使用千分位"
        ComboListsNotDB(ComboC144, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "開啟POS"
        SelectValue(1) = "B"
        Selecttext(1) = "不開啟POS"
        ComboListsNotDB(ComboC145, SelectValue, Selecttext)


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "維持原訂單號碼"
        SelectValue(1) = "B"
        Selecttext(1) = "產生新單號"
        ComboListsNotDB(ComboC701, SelectValue, Selecttext) '再進貨時訂單號碼處理方式      

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "列印明細"
        SelectValue(1) = "B"
        Selecttext(1) = "列印商品"
        ComboListsNotDB(ComboC160, SelectValue, Selecttext) '訂單審核時的輸出內容

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "不使用"
        SelectValue(1) = "B"
        Selecttext(1) = "使用"
        ComboListsNotDB(ComboC162, SelectValue, Selecttext) '網路訂單搬轉傳票的功能

        ' ComboC237 reuses the C162 list, where A means 不使用 and B means 使用.
        ComboListsNotDB(ComboC237, SelectValue, Selecttext)

        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "自行編碼"
        SelectValue(1) = "B"
        Selecttext(1) = "顧客代碼"
        SelectValue(2) = "C"
        Selecttext(2) = "不列印"
        ComboListsNotDB(ComboC166, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "一般字體"
        SelectValue(1) = "B"
        Selecttext(1) = "條碼識別"
        ComboListsNotDB(ComboC168, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "E-Mail通知"
        SelectValue(1) = "A"
        Selecttext(1) = "E-Mail+簡訊"
        ComboListsNotDB(ComboC198, SelectValue, Selecttext) '權限變更時通知方式設定

        ' ComboC199 reuses the notification list just built for ComboC198, where B is e-mail only
        ' and A is e-mail plus SMS.
        ComboListsNotDB(ComboC199, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "一律當場付款"
        SelectValue(1) = "B"
        Selecttext(1) = "日後付款"
        ComboListsNotDB(ComboC710, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "計算業績"
        SelectValue(1) = "A"
        Selecttext(1) = "不計算業績"
        ComboListsNotDB(ComboC712, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "顯示小數位數"
        SelectValue(1) = "A"
        Selecttext(1) = "去除小數尾數多餘的零"
        ComboListsNotDB(ComboC714, SelectValue, Selecttext) '商品規格不等於0.00時的顯示（採購單 銷售單時）

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "一律相同"
        SelectValue(1) = "A"
        Selecttext(1) = "允許不同"
        ComboListsNotDB(ComboC715, SelectValue, Selecttext) '貨單銷售之服務，在貸單銷售之員工設定，是否必須相同

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "一律等於"
        SelectValue(1) = "A"
        Selecttext(1) = "允許不等於"
        ComboListsNotDB(ComboC756, SelectValue, Selecttext) '貨單銷售之服務，在貸單銷售之員工設定，是否必須等於數量欄

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "必須輸入"
        SelectValue(1) = "A"
        Selecttext(1) = "可不輸入"
        ComboListsNotDB(ComboC757, SelectValue, Selecttext)


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "不記錄"
        SelectValue(1) = "A"
        Selecttext(1) = "記錄"
        ComboListsNotDB(ComboC758, SelectValue, Selecttext) '每日檔記錄處理方式

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "保留小數位"
        SelectValue(1) = "A"
        Selecttext(1) = "4捨5入到整數"
        ComboListsNotDB(ComboC762, SelectValue, Selecttext) '商品銷售排行表中數量排行是否顯示小數位
        ComboListsNotDB(ComboC768, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "不使用"
        SelectValue(1) = "A"
        Selecttext(1) = "使用"
        ComboListsNotDB(ComboC772, SelectValue, Selecttext)

        ' Eight more boxes reuse the ComboC772 list without a ReDim, where B means 不使用 and A means
        ' 使用.
        ComboListsNotDB(ComboC840, SelectValue, Selecttext) '銷售管理輸入時，更改名稱時，是否自動更新下方的名稱
        ComboListsNotDB(ComboC841, SelectValue, Selecttext) '採購管理輸入時，更改名稱時，是否自動更新下方的名稱
        ComboListsNotDB(ComboC842, SelectValue, Selecttext) '訂單管理輸入時，更改名稱時，是否自動更新下方的名稱
        ComboListsNotDB(ComboC843, SelectValue, Selecttext)
        ComboListsNotDB(ComboC844, SelectValue, Selecttext) '其他入庫管理輸入時，更改名稱時，是否自動更新下方的名稱
        ComboListsNotDB(ComboC845, SelectValue, Selecttext) '其他支出管理輸入時，更改名稱時，是否自動更新下方的名稱
        ComboListsNotDB(ComboC882, SelectValue, Selecttext)
        ComboListsNotDB(ComboC884, SelectValue, Selecttext)
        ComboListsNotDB(ComboC930, SelectValue, Selecttext) '進貨單帶入入庫日期


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "(未入庫不顯示)商品異動明細表"
        SelectValue(1) = "A"
        Selecttext(1) = "(未入庫顯示)商品異動明細表"
        ComboListsNotDB(ComboC920, SelectValue, Selecttext)
        fun_comboAutoWith(d, ComboC920)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "只放單一架位"
        SelectValue(1) = "A"
        Selecttext(1) = "可放不同架位"
        ComboListsNotDB(ComboC929, SelectValue, Selecttext)

        '商品資料管理 規格符號掛在哪一邊的設定
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "第一個符號【_】後為規格"
        SelectValue(1) = "A"
        Selecttext(1) = "最後個符號【_】後為規格"
        ' ComboC886 and ComboC887 share one list. B takes the spec after the first underscore in a
        ' name and A after the last one.
        ComboListsNotDB(ComboC886, SelectValue, Selecttext)
        ComboListsNotDB(ComboC887, SelectValue, Selecttext)

        '二聯收銀發票機
        ReDim Selecttext(3)
        ReDim SelectValue(3)
        SelectValue(0) = "B"
        Selecttext(0) = "不使用"
        SelectValue(1) = "A"
        Selecttext(1) = "串接在二聯收銀發票機上"
        SelectValue(2) = "C"
        Selecttext(2) = "串接在電腦上"
        SelectValue(3) = "D"
        Selecttext(3) = "串接在感熱式出單機上"
        ComboListsNotDB(ComboC157, SelectValue, Selecttext)

        ' Both arrays are replaced by the results of two separate calls, so their earlier ReDim
        ' sizes no longer matter. With no serial ports, both arrays come back empty and ComboC227
        ' and ComboC83 get no choices.
        Selecttext = SerialPort.GetPortNames() '列出所有可用的COM
        SelectValue = SerialPort.GetPortNames()

        ComboListsNotDB(ComboC227, SelectValue, Selecttext) 'COM PORT參數設定
        ComboListsNotDB(ComboC83, SelectValue, Selecttext)

        ' A database list built from TBB009AC, returning A01 as the code and C01 as the label,
        ' with the code produced by SqlInsert("00000") excluded from the results.
        ComboLists(ComboC216, "select A01 as cNo,C01 as cText from TBB009AC where A01 not in(" & SqlInsert("00000") & ")", "TextClear", Nothing)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "寄送EMail通知"
        SelectValue(1) = "A"
        Selecttext(1) = "不通知"
        ComboListsNotDB(ComboC210, SelectValue, Selecttext)
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "正常字體"
        SelectValue(1) = "A"
        Selecttext(1) = "跑馬燈"
        ComboListsNotDB(ComboC232, SelectValue, Selecttext)
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "不提醒"
        SelectValue(1) = "A"
        Selecttext(1) = "提醒"
        ComboListsNotDB(ComboC235, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "提醒"
        SelectValue(1) = "A"
        Selecttext(1) = "不提醒"
        ' Here B means remind and A means don't remind, which is the reverse of ComboC235 just
        ' above, where B means 不提醒.
        ComboListsNotDB(ComboC889, SelectValue, Selecttext) '銷售出貨確認後，銷貨單異動資料是否提醒廠商或顧客收款
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "不代入"
        SelectValue(1) = "A"
        Selecttext(1) = "自動代入"
        ComboListsNotDB(ComboC238, SelectValue, Selecttext)
        ' ComboC262 reuses ComboC238's list, where B means don't fill in and A means fill in
        ' automatically.
        ComboListsNotDB(ComboC262, SelectValue, Selecttext)


        '訂單銷售查是否顯示本據點所有訂單
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "本據點訂單"
        SelectValue(1) = "A"
        Selecttext(1) = "全據點訂單"
        ComboListsNotDB(ComboC236, SelectValue, Selecttext)

        '商品資料管理輸入時，負庫存的商品顯示黃色字型
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "否"
        SelectValue(1) = "A"
        Selecttext(1) = "是"
        ComboListsNotDB(ComboC767, SelectValue, Selecttext)

        ' Four sort orders with the codes B, A, C, D, so input order (B) is listed first.
        ReDim Selecttext(3)
        ReDim SelectValue(3)
        SelectValue(0) = "B"
        Selecttext(0) = "依輸入順序"
        SelectValue(1) = "A"
        Selecttext(1) = "依商品名稱"
        SelectValue(2) = "C"
        Selecttext(2) = "依商品代碼"
        SelectValue(3) = "D"
        Selecttext(3) = "依規格排序"
        ComboListsNotDB(ComboC785, SelectValue, Selecttext)

        '商品資料管理 商品列表-小輸入方式-預設值
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "預設"
        SelectValue(1) = "A"
        Selecttext(1) = "插入點選項下方"
        ComboListsNotDB(ComboC943, SelectValue, Selecttext)
        fun_comboAutoWith(d, ComboC943)


        '商品資料管理 商品列表-新增行數-預設值   
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "預設"
        SelectValue(1) = "A"
        Selecttext(1) = "插入點選項下方"
        ' ComboC944 gets a fresh array with the same two entries as ComboC943, so the two boxes
        ' share content but not arrays.
        ComboListsNotDB(ComboC944, SelectValue, Selecttext)
        fun_comboAutoWith(d, ComboC944)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "預設"
        SelectValue(1) = "A"
        Selecttext(1) = "費用科目方式"
        ComboListsNotDB(ComboC945, SelectValue, Selecttext)

        ReDim Selecttext(3)
        ReDim SelectValue(3)
        SelectValue(0) = "B"
        Selecttext(0) = "不檢查"
        SelectValue(1) = "A"
        Selecttext(1) = "同廠商單號時,發票號碼不重複"
        SelectValue(2) = "C"
        Selecttext(2) = "廠商單號和發票號碼一律檢查"
        SelectValue(3) = "D"
        Selecttext(3) = "只檢查發票號碼不重複"
        ' Four duplicate-check modes for general expense slips, listed as B (no check), A, C and
        ' D.
        ComboListsNotDB(ComboC959, SelectValue, Selecttext) '一般費用單設定 檢查設定
        fun_comboAutoWith(d, ComboC959)

        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "A"
        Selecttext(0) = "代入上次售價(僅銷單)"
        SelectValue(1) = "C"
        Selecttext(1) = "代入上次售價(報價,訂單,銷單)"
        SelectValue(2) = "B"
        Selecttext(2) = "代入正常售價"
        ComboListsNotDB(ComboC787, SelectValue, Selecttext)
        ' Preset to "B" (normal selling price), which is the last of the three entries.
        ComboC787.SelectedValue = "B"

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "串接自架官網"
        SelectValue(1) = "B"
        Selecttext(1) = "不串接"
        ComboListsNotDB(ComboC788, SelectValue, Selecttext)

        ReDim Selecttext(4)
        ReDim SelectValue(4)
        SelectValue(0) = "A"
        Selecttext(0) = "大"
        SelectValue(1) = "B"
        Selecttext(1) = "自動"
        SelectValue(2) = "C"
        Selecttext(2) = "中"
        SelectValue(3) = "D"
        Selecttext(3) = "小"
        SelectValue(4) = "E"
        Selecttext(4) = "最小"
        ComboListsNotDB(ComboBIG, SelectValue, Selecttext)
        ' The default "B" is the second entry, labelled 自動, which is why it is chosen by code.
        ComboBIG.SelectedValue = "B"

        ' The slots are assigned out of order: index 1 receives code "B" (5 days) only after index
        ' 5. The list still shows by index as A (no fill), B (5 days), C (last record), D (1 day),
        ' E (2 days), F (3 days), G (10 days) and H (30 days).
        ReDim Selecttext(7)
        ReDim SelectValue(7)
        SelectValue(0) = "A"
        Selecttext(0) = "不預帶"
        SelectValue(2) = "C"
        Selecttext(2) = "最後一筆資料"
        SelectValue(3) = "D"
        Selecttext(3) = "1天內的資料"
        SelectValue(4) = "E"
        Selecttext(4) = "2天內的資料"
        SelectValue(5) = "F"
        Selecttext(5) = "3天內的資料"
        SelectValue(1) = "B"
        Selecttext(1) = "5天內的資料"
        SelectValue(6) = "G"
        Selecttext(6) = "10天內的資料"
        SelectValue(7) = "H"
        Selecttext(7) = "30天內的資料"
        ComboListsNotDB(ComboC839, SelectValue, Selecttext)
        ' The default "B" selects the 5-day entry at index 1.
        ComboC839.SelectedValue = "B"


        ' The same layout as ComboC839, including "B" at index 1, with two more slots for I (60
        ' days) and J (90 days), giving indexes 0 to 9. This method sets no default for it.
        ReDim Selecttext(9)
        ReDim SelectValue(9)
        SelectValue(0) = "A"
        Selecttext(0) = "不預帶"
        SelectValue(2) = "C"
        Selecttext(2) = "最後一筆資料"
        SelectValue(3) = "D"
        Selecttext(3) = "1天內的資料"
        SelectValue(4) = "E"
        Selecttext(4) = "2天內的資料"
        SelectValue(5) = "F"
        Selecttext(5) = "3天內的資料"
        SelectValue(1) = "B"
        Selecttext(1) = "5天內的資料"
        SelectValue(6) = "G"
        Selecttext(6) = "10天內的資料"
        SelectValue(7) = "H"
        Selecttext(7) = "30天內的資料"
        SelectValue(8) = "I"
        Selecttext(8) = "60天內的資料"
        SelectValue(9) = "J"
        Selecttext(9) = "90天內的資料"
        ComboListsNotDB(ComboC888, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "印出"
        SelectValue(1) = "A"
        Selecttext(1) = "不印"
        ComboListsNotDB(ComboC362, SelectValue, Selecttext)

        ReDim Selecttext(2)
        ReDim SelectValue(2)
        SelectValue(0) = "B"
        Selecttext(0) = "系統預設"
        SelectValue(1) = "A"
        Selecttext(1) = "銷售當時成本(成本實際異動日)"
        SelectValue(2) = "C"
        Selecttext(2) = "銷售當時成本(成本單據日期)"
        ComboListsNotDB(ComboC883, SelectValue, Selecttext)
        ' The default "B" (system default) is set before the width call. Codes A and C choose the
        ' cost at time of sale, dated either by the actual cost-change date or by the document
        ' date.
        ComboC883.SelectedValue = "B"
        fun_comboAutoWith(d, ComboC883)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "系統預設"
        SelectValue(1) = "A"
        Selecttext(1) = "單擊選擇"
        ComboListsNotDB(ComboC9001, SelectValue, Selecttext)
        ComboC9001.SelectedValue = "B"

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "啟動物流+取物流單號"
        SelectValue(1) = "A"
        Selecttext(1) = "僅取得物流單號"
        ' B starts logistics and fetches the tracking number, while A only fetches the number.
        ComboListsNotDB(ComboC885, SelectValue, Selecttext)

        '儲值會員-儲值號碼
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "A"
        Selecttext(0) = "儲值號碼自動代入(建議)"
        SelectValue(1) = "B"
        Selecttext(1) = "儲值號碼手動輸入"
        ComboListsNotDB(ComboC161, SelectValue, Selecttext)

        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "自行交寄"
        SelectValue(1) = "A"
        Selecttext(1) = "蝦皮交寄"
        ComboListsNotDB(ComboC317, SelectValue, Selecttext)
        ' ComboC317, C318 and C319 share one list, where B is self-dispatch and A is dispatch
        ' through Shopee.
        ComboListsNotDB(ComboC318, SelectValue, Selecttext)
        ComboListsNotDB(ComboC319, SelectValue, Selecttext)


        '商品資料管理 商品清單欄位選擇 訂貨商品功能
        ReDim Selecttext(3)
        ReDim SelectValue(3)
        SelectValue(0) = "Y"
        ' Labels here are looked up at run time rather than written in. Each call passes the group
        ' key "C48" and the same letter used as the code, so the codes stay fixed while the
        ' wording comes from Fun_App.pub_getTBA011_Name.
        Selecttext(0) = Fun_App.pub_getTBA011_Name("C48", "Y")
        SelectValue(1) = "N"
        Selecttext(1) = Fun_App.pub_getTBA011_Name("C48", "N")
        SelectValue(2) = "E"
        Selecttext(2) = Fun_App.pub_getTBA011_Name("C48", "E")
        SelectValue(3) = "D"
        Selecttext(3) = Fun_App.pub_getTBA011_Name("C48", "D")
        ComboListsNotDB(ComboC954, SelectValue, Selecttext)


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "N"
        ' Same lookup as above, using the group key "C56" for the two codes N and Y.
        Selecttext(0) = Fun_App.pub_getTBA011_Name("C56", "N")
        SelectValue(1) = "Y"
        Selecttext(1) = Fun_App.pub_getTBA011_Name("C56", "Y")
        ComboListsNotDB(ComboC955, SelectValue, Selecttext)

        '銷售資料寫回採購資料產生法 
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "廠商費用不拋轉"
        SelectValue(1) = "A"
        Selecttext(1) = "廠商費用拋轉其他支出"
        ' B keeps supplier charges from being carried over, while A carries them over as other
        ' expenses.
        ComboListsNotDB(ComboC952, SelectValue, Selecttext)

        ComboC9001.SelectedValue = "B"

        '商品資料管理 商品列表-條碼編號自動變更設定              
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "可以修改"
        SelectValue(1) = "A"
        Selecttext(1) = "不可修改"
        ComboListsNotDB(ComboC951, SelectValue, Selecttext)
        ' Preset to "B", meaning the barcode number may still be edited.
        ComboC951.SelectedValue = "B"

        '商品資料管理 商品列表-條碼編號自動變更設定              
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "可變更"
        SelectValue(1) = "A"
        Selecttext(1) = "不可變更"
        ComboListsNotDB(ComboC949, SelectValue, Selecttext)
        ' Preset to "B", meaning the value may be changed, even though the comment repeats the
        ' barcode heading from above.
        ComboC949.SelectedValue = "B"

        '蝦皮商品資料對應同商品的方式
        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "根據蝦皮API來源"
        SelectValue(1) = "A"
        Selecttext(1) = "相同商品合併"
        ComboListsNotDB(ComboC890, SelectValue, Selecttext)
        ' Preset to "B", which matches Shopee items by their API source. A merges identical
        ' products.
        ComboC890.SelectedValue = "B"


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "不預代"
        SelectValue(1) = "A"
        Selecttext(1) = "預代"
        ComboListsNotDB(ComboC919, SelectValue, Selecttext)
        ' Preset to "B" (不預代), so nothing is pre-filled unless the user chooses A.
        ComboC919.SelectedValue = "B"


        ReDim Selecttext(1)
        ReDim SelectValue(1)
        SelectValue(0) = "B"
        Selecttext(0) = "手動代入"
        SelectValue(1) = "A"
        Selecttext(1) = "自動代入"
        ComboListsNotDB(ComboC947, SelectValue, Selecttext)
        ComboListsNotDB(ComboC948, SelectValue, Selecttext)

        ' Both boxes share one list and are preset to "B", manual fill-in, which is the first
        ' entry.
        ComboC947.SelectedValue = "B"
        ComboC948.SelectedValue = "B"


    End Sub


End Class
