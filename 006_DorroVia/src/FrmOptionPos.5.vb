' Fills the option form's combo boxes with their choice lists. Each fixed list is a pair of
' arrays: sa1 holds the stored codes and sb1 the display labels at the same index, and both go to
' ComboListsNotDB. The warehouse and payment-method combos are loaded through ComboLists from SQL
' text, and the printer and serial-port lists come from the local machine. Globals read before the
' call shape some lists: PuC109 hides the warehouse, PuC13 changes the form-layout and item-name
' options, and PubDBType with prileC11 sets the decimal-place range. The few combos whose
' selection is set here are selected only after their own fill, from a Pu global or a fixed code.
Imports System.Drawing.Printing
Imports System.IO.Ports

Partial Public Class FrmOptionPos
    Inherits Form

    ''' <summary>
    ''' Builds every list in one pass. Before each group, sa1 and sb1 are reassigned with New
    ''' instead of having their elements overwritten, so arrays already passed to earlier combos are
    ''' never modified by later groups.
    ''' </summary>
    Private Sub setcombobox()

        ''庫別 WH01A
        If PuC109 = "B" Then ' 販售商品為主
            ComboWarehouse.Visible = False
            LabWarehouse.Visible = False

        End If
        ' The warehouse list comes from SQL text built by fun_ComboWarehouseTSQL, and PuWarehouse
        ' is selected only after the fill, when its code is already in the list.
        ComboLists(Me.ComboWarehouse, fun_ComboTSQL.fun_ComboWarehouseTSQL, "")
        ComboWarehouse.SelectedValue = PuWarehouse
        ' PuWarehouseNoLock decides whether the user may change the warehouse; when it is False
        ' the combo shows the selection but is locked.
        ComboWarehouse.Enabled = PuWarehouseNoLock



        ''自動開銷售單 C08
        Dim sa1 As String() = New String(1) {}
        ' sa1(n) is the code that is stored and sb1(n) is its label. Every group below keeps the
        ' two arrays the same length with matching positions; a shift in one array would pair a
        ' label with the wrong code.
        Dim sb1 As String() = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "服務顧客為主"
        sa1(1) = "B"
        sb1(1) = "販售商品為主"
        ' ComboC08 stores A (serving customers) or B (selling goods).
        ComboListsNotDB(Me.ComboC08, sa1, sb1)

        ''金額小數位 

        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "0"
        sb1(0) = "0 位數"
        sa1(1) = "1"
        sb1(1) = "1 位數"
        sa1(2) = "2"
        sb1(2) = "2 位數"
        ComboListsNotDB(Me.ComboC11, sa1, sb1)

        ' When PuC13 is "A", an extra code A (A4 service layout) takes index 0 and the other seven
        ' options move down one place. The codes B to X are the same in both branches, so a saved
        ' value should be matched by code, not by index.
        If PuC13 = "A" Then
            '' Excel 表單設定
            sa1 = New String(7) {}

            sb1 = New String(7) {}
            sa1(0) = "A"
            sb1(0) = "A4 服務業"
            sa1(1) = "B"
            sb1(1) = "熱感式 7.8 cm"
            sa1(2) = "C"
            sb1(2) = "熱感式 5.8 cm"
            sa1(3) = "D"
            sb1(3) = "A4 整張/點陣"
            sa1(4) = "E"
            sb1(4) = "A4 自訂高度/中一刀/點陣"
            sa1(5) = "F"
            sb1(5) = "列印至Excel A4"
            sa1(6) = "Z"
            sb1(6) = "自訂Excel 列印"
            sa1(7) = "X"
            sb1(7) = "A6出單機標籤貼紙"
        Else
            '' Excel 表單設定
            sa1 = New String(6) {}

            sb1 = New String(6) {}
            sa1(0) = "B"
            sb1(0) = "熱感式 7.8 cm"
            sa1(1) = "C"
            sb1(1) = "熱感式 5.8 cm"
            sa1(2) = "D"
            sb1(2) = "A4 整張/點陣"
            sa1(3) = "E"
            sb1(3) = "A4 自訂高度/中一刀/點陣"
            sa1(4) = "F"
            sb1(4) = "列印至Excel A4"
            sa1(5) = "Z"
            sb1(5) = "自訂Excel 列印"
            sa1(6) = "X"
            sb1(6) = "A6出單機標籤貼紙"
        End If

        ' ComboC13 receives whichever layout list the PuC13 test chose, with eight entries for "A"
        ' and seven otherwise.
        ComboListsNotDB(Me.ComboC13, sa1, sb1)

        sa1 = New String(2) {}
        sb1 = New String(2) {}
        sa1(0) = "B"
        sb1(0) = "B.熱感式 7.8 cm"
        sa1(1) = "C"
        sb1(1) = "C.熱感式 5.8 cm"
        sa1(2) = "D"
        sb1(2) = "D.熱感標籤貼紙機"
        ' The four thermal-printer combos (C130, C374, C375, C376) share one B/C/D list: 7.8 cm,
        ' 5.8 cm, or label printer.
        ComboListsNotDB(Me.ComboC130, sa1, sb1)
        ComboListsNotDB(Me.ComboC374, sa1, sb1)
        ComboListsNotDB(Me.ComboC375, sa1, sb1)
        ComboListsNotDB(Me.ComboC376, sa1, sb1)


        ' This block runs after the earlier ComboC11 fill and refills ComboC11 on every path, so
        ' the list chosen here is the one that remains. Under MSSQL with prileC11 True, both
        ' ComboC11 and ComboC950 offer 0 to 2 decimal places; any other case, MSSQL without
        ' prileC11 or any other PubDBType, offers 0 to 4.
        Select Case PubDBType
            Case "MSSQL"

                ' With prileC11 True, for example, the arrays have 3 entries (indices 0 to 2) with
                ' codes "0", "1" and "2".
                If prileC11 Then
                    sa1 = New String(2) {}

                    sb1 = New String(2) {}
                    sa1(0) = "0"
                    sb1(0) = "0 位數"
                    sa1(1) = "1"
                    sb1(1) = "1 位數"
                    sa1(2) = "2"
                    sb1(2) = "2 位數"
                    ComboListsNotDB(Me.ComboC11, sa1, sb1)
                    ComboListsNotDB(Me.ComboC950, sa1, sb1)
                Else
                    sa1 = New String(4) {}

                    sb1 = New String(4) {}
                    sa1(0) = "0"
                    sb1(0) = "0 位數"
                    sa1(1) = "1"
                    sb1(1) = "1 位數"
                    sa1(2) = "2"
                    sb1(2) = "2 位數"
                    sa1(3) = "3"
                    sb1(3) = "3 位數"
                    sa1(4) = "4"
                    sb1(4) = "4 位數"
                    ComboListsNotDB(Me.ComboC11, sa1, sb1)
                    ComboListsNotDB(Me.ComboC950, sa1, sb1)
                End If

            Case Else
                sa1 = New String(4) {}

                sb1 = New String(4) {}
                sa1(0) = "0"
                sb1(0) = "0 位數"
                sa1(1) = "1"
                sb1(1) = "1 位數"
                sa1(2) = "2"
                sb1(2) = "2 位數"
                sa1(3) = "3"
                sb1(3) = "3 位數"
                sa1(4) = "4"
                sb1(4) = "4 位數"
                ComboListsNotDB(Me.ComboC11, sa1, sb1)
                ComboListsNotDB(Me.ComboC950, sa1, sb1)
        End Select


        ' i is declared outside the Try and starts at the Integer default of 0, so it can serve as
        ' the printer index. The A70 loops near the end reuse it, and each For reassigns its
        ' starting value.
        Dim i As Integer
        Try

            '創建印表機相關 
            sa1 = New String(PrinterSettings.InstalledPrinters.Count - 1) {}

            ' Both arrays are sized from InstalledPrinters.Count. With no printers, New String(-1)
            ' {} yields empty arrays and the printer combos get empty lists. Each printer name is
            ' both code and label, so a saved choice is the printer name itself.
            sb1 = New String(PrinterSettings.InstalledPrinters.Count - 1) {}

            Dim strItemp As String


            ' Names are stored in the order the collection enumerates them, and i advances once
            ' per name, so the last index is Count - 1 and fits the arrays exactly.
            For Each strItemp In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                sa1(i) = strItemp
                sb1(i) = strItemp
                i += 1
            Next strItemp

            ''標準收費A4 列印插件
            ComboListsNotDB(Me.ComboC14, sa1, sb1)
            '201610101001 出單機自動切
            ComboListsNotDB(Me.ComboC70, sa1, sb1)
            ' One printer list is shared by every printer-choice combo: C14, C70, C71, C345, C79
            ' to C81, C386 to C388 and C392.
            ComboListsNotDB(Me.ComboC71, sa1, sb1)
            ComboListsNotDB(Me.ComboC345, sa1, sb1)
            '出單機自動切
            ComboListsNotDB(Me.ComboC79, sa1, sb1)
            ComboListsNotDB(Me.ComboC80, sa1, sb1)
            ComboListsNotDB(Me.ComboC81, sa1, sb1)

            '加購收據
            ComboListsNotDB(Me.ComboC386, sa1, sb1)
            ComboListsNotDB(Me.ComboC387, sa1, sb1)
            ComboListsNotDB(Me.ComboC388, sa1, sb1)

            '庫存轉出單號-出單機
            ComboListsNotDB(Me.ComboC392, sa1, sb1)

        Catch ex As Exception
            ' Any exception in the printer block shows a message with Err.Description appended,
            ' and the printer combos after the point of failure are not filled. Execution then
            ' continues, so the remaining lists are still built.
            MsgBox_fw("無法讀取您的印表機，請檢查您作業系統裡面印表機管理是否正常" + strNewLine2 + Err.Description)
        End Try


        ''**開啟錢櫃開啟 
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "使用"
        sa1(1) = "B"
        sb1(1) = "不使用"
        ' A means use and B means do not use here. This same list is shared by ComboC19 through
        ' ComboC320 in the calls that follow.
        ComboListsNotDB(Me.ComboC19, sa1, sb1)

        ComboListsNotDB(Me.ComboC22, sa1, sb1)
        ComboListsNotDB(Me.ComboC104, sa1, sb1)
        ComboListsNotDB(Me.ComboC125, sa1, sb1)
        ComboListsNotDB(Me.ComboC129, sa1, sb1)
        ComboListsNotDB(Me.ComboC204, sa1, sb1)
        ComboListsNotDB(Me.ComboC133, sa1, sb1)
        ComboListsNotDB(Me.ComboC142, sa1, sb1)
        ComboListsNotDB(Me.ComboC151, sa1, sb1)
        ComboListsNotDB(Me.ComboC703, sa1, sb1)
        '後台
        ComboListsNotDB(Me.ComboC707, sa1, sb1)
        ComboListsNotDB(Me.ComboC231, sa1, sb1)
        ComboListsNotDB(Me.ComboC251, sa1, sb1)
        ComboListsNotDB(Me.ComboC260, sa1, sb1)
        ComboListsNotDB(Me.ComboC263, sa1, sb1)
        ComboListsNotDB(Me.ComboC316, sa1, sb1)
        ComboListsNotDB(Me.ComboC843, sa1, sb1)
        ComboListsNotDB(Me.ComboC320, sa1, sb1)
        '發票打折使用
        sa1 = New String(2) {}
        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "使用格式一"
        sa1(1) = "C"
        sb1(1) = "使用格式二"
        sa1(2) = "B"
        sb1(2) = "不使用"
        ' ComboC321 has three codes, listed as A, C, B: A and C select format one or two, and B
        ' turns the feature off.
        ComboListsNotDB(Me.ComboC321, sa1, sb1)

        ''C87
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "自動換行"
        sa1(1) = "B"
        sb1(1) = "維持原狀"

        ' ComboC264 stores A (wrap to a new line) or B (keep as is).
        ComboListsNotDB(Me.ComboC264, sa1, sb1)


        ''B199
        Dim saT1 As String() = New String(2) {}
        ' A separate pair, saT1/sbT1, holds this list; the same pair is reassigned later for
        ' ComboC43.
        Dim sbT1 As String() = New String(2) {}

        saT1(0) = "B"
        sbT1(0) = "僅常用商品"
        saT1(1) = "A"
        sbT1(1) = "常用、POS輸入"
        saT1(2) = "C"
        sbT1(2) = "常用、所有銷售輸入"
        ' In array order B (favourites only) comes first, then A (favourites and POS entry), then
        ' C (favourites and all sales entry).
        ComboListsNotDB(Me.ComboC274, saT1, sbT1)


        ''開立發票帶入 B137
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "不使用"
        sa1(1) = "B"
        sb1(1) = "使用"
        ' The letter mapping is reversed from the ComboC19 group: here A means not used and B
        ' means used. What a code means must be read per combo.
        ComboListsNotDB(Me.ComboC237, sa1, sb1)

        'C198
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "可編輯發票"
        sa1(1) = "B"
        sb1(1) = "直接開立發票"

        ' ComboC241 stores A (editable invoice) or B (issue the invoice directly).
        ComboListsNotDB(Me.ComboC241, sa1, sb1)

        '列印發票 C28
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "直接列印"
        sa1(1) = "B"
        sb1(1) = "預覽列印"

        ' ComboC244 stores A (print directly) or B (print preview).
        ComboListsNotDB(Me.ComboC244, sa1, sb1)


        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "分開顯示"
        sa1(1) = "A"
        sb1(1) = "自動加總"

        ' ComboC203 stores B (show separately) or A (sum automatically).
        ComboListsNotDB(Me.ComboC203, sa1, sb1)

        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "關閉"
        sa1(1) = "B"
        sb1(1) = "使用"

        ' For C140 and C141, A means closed and B means used, again the reverse of the ComboC19
        ' group.
        ComboListsNotDB(Me.ComboC140, sa1, sb1)
        ComboListsNotDB(Me.ComboC141, sa1, sb1)


        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "使用"
        sa1(1) = "B"
        sb1(1) = "關閉"

        ' ComboC371 follows the A = used, B = closed mapping.
        ComboListsNotDB(Me.ComboC371, sa1, sb1)

        sa1 = New String(2) {}
        sb1 = New String(2) {}
        sa1(0) = "B"
        sb1(0) = "預設"
        sa1(1) = "A"
        sb1(1) = "12"
        sa1(2) = "C"
        sb1(2) = "14"

        ' Font-size codes do not follow numeric order: B is the default, A is 12 and C is 14.
        ComboListsNotDB(Me.ComboC372, sa1, sb1)

        ''發票管控
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "控管"
        sa1(1) = "B"
        sb1(1) = "不控管"
        ' ComboC121 stores A (controlled) or B (not controlled).
        ComboListsNotDB(Me.ComboC121, sa1, sb1)

        '列印方式
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "不預帶"
        sa1(1) = "A"
        sb1(1) = "預帶"
        ' ComboC123 stores B (not prefilled) or A (prefilled).
        ComboListsNotDB(Me.ComboC123, sa1, sb1)

        sa1 = New String(2) {}
        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "直接列印"
        sa1(1) = "B"
        sb1(1) = "不列印"
        sa1(2) = "C"
        sb1(2) = "選擇開立方式"

        ' ComboC120 stores A (print directly), B (do not print) or C (choose how to issue).
        ComboListsNotDB(Me.ComboC120, sa1, sb1)


        '是否開立銷售單 C08
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "無販售服務"
        sa1(1) = "B"
        sb1(1) = "販售服務"
        ' ComboC110 stores A (no service sales) or B (service sales).
        ComboListsNotDB(Me.ComboC110, sa1, sb1)

        ''數量有無小數
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "小數點"
        sa1(1) = "B"
        sb1(1) = "整數"
        ' ComboC700 stores A (decimal quantities) or B (whole numbers only).
        ComboListsNotDB(Me.ComboC700, sa1, sb1)

        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "保留小數位"
        sa1(1) = "A"
        sb1(1) = "4捨5入到整數"

        ' ComboC762 stores B (keep decimals) or A (round half up to a whole number).
        ComboListsNotDB(Me.ComboC762, sa1, sb1)

        ''請客後列印 B263
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "不列印"
        sa1(1) = "A"
        sb1(1) = "列印"

        ' A six-combo print group (C25, C38, C102, C119, C143, C172) uses B = do not print and A =
        ' print.
        ComboListsNotDB(Me.ComboC25, sa1, sb1)
        ComboListsNotDB(Me.ComboC38, sa1, sb1)
        ComboListsNotDB(Me.ComboC102, sa1, sb1)
        ComboListsNotDB(Me.ComboC119, sa1, sb1)
        ComboListsNotDB(Me.ComboC143, sa1, sb1)
        ComboListsNotDB(Me.ComboC172, sa1, sb1)

        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "不列印"
        sa1(1) = "A"
        sb1(1) = "列印序號"
        ' ComboC242 stores B (do not print) or A (print the serial number).
        ComboListsNotDB(Me.ComboC242, sa1, sb1)

        ''單價/明細價 A01
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "含稅"
        sa1(1) = "B"
        sb1(1) = "未稅"
        ' ComboC21 stores A (tax included) or B (tax excluded).
        ComboListsNotDB(Me.ComboC21, sa1, sb1)

        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "N"
        sb1(0) = "不列印"
        sa1(1) = "Y"
        sb1(1) = "列印"
        ' C30 and C31 store N or Y instead of letter codes A/B.
        ComboListsNotDB(Me.ComboC30, sa1, sb1)
        ComboListsNotDB(Me.ComboC31, sa1, sb1)


        ''A76 印出品名+ID
        If PuC13 <> "B" And PuC13 <> "C" Then
            ''列印品名 2014/07/09
            saT1 = New String(2) {}
            ' When PuC13 is neither B nor C, three codes are offered (N, Y, A). For B or C a
            ' fourth code B (item code only) is appended. The first three codes are identical on
            ' both paths, so a saved N, Y or A is valid either way, but B exists only under PuC13
            ' B or C.
            sbT1 = New String(2) {}
            saT1(0) = "N"
            sbT1(0) = "商品名稱"
            saT1(1) = "Y"
            sbT1(1) = "代碼+名稱"
            saT1(2) = "A"
            sbT1(2) = "條碼+名稱"
            ComboListsNotDB(Me.ComboC43, saT1, sbT1)
        Else
            ''列印品名 2014/07/09
            saT1 = New String(3) {}
            sbT1 = New String(3) {}
            saT1(0) = "N"
            sbT1(0) = "商品名稱"
            saT1(1) = "Y"
            sbT1(1) = "代碼+名稱"
            saT1(2) = "A"
            sbT1(2) = "條碼+名稱"
            saT1(3) = "B"
            sbT1(3) = "商品代碼"
            ComboListsNotDB(Me.ComboC43, saT1, sbT1)

        End If

        ''列印會員卡號
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "不列印"
        sa1(1) = "B"
        sb1(1) = "列印"
        ' C47, C59 and C171 share A = do not print and B = print, the opposite letter mapping from
        ' the C25 print group.
        ComboListsNotDB(Me.ComboC47, sa1, sb1)

        ComboListsNotDB(Me.ComboC59, sa1, sb1)
        ComboListsNotDB(Me.ComboC171, sa1, sb1)

        ''C31 字串超過欄位顯示寬度時，要跳行顯示或截斷
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "跳行"
        sa1(1) = "B"
        sb1(1) = "截斷"
        ' ComboC206 stores A (wrap) or B (truncate) for text wider than its column.
        ComboListsNotDB(Me.ComboC206, sa1, sb1)

        ''C50 收據單字大小
        sa1 = New String(2) {}
        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "中"
        sa1(1) = "B"
        sb1(1) = "小"
        sa1(2) = "C"
        sb1(2) = "大"
        ' C207 and C209 share the size list A = medium, B = small, C = large.
        ComboListsNotDB(Me.ComboC207, sa1, sb1)
        ComboListsNotDB(Me.ComboC209, sa1, sb1)

        ''預設行距
        sa1 = New String(13) {}
        ' There are 14 entries (indices 0 to 13): code "0" labelled as the default, then 30 to 42
        ' with code and label equal. Adding a value means enlarging both arrays, or assigning the
        ' extra index throws.
        sb1 = New String(13) {}
        sa1(0) = "0"
        sb1(0) = "預設"
        sa1(1) = "30"
        sb1(1) = "30"
        sa1(2) = "31"
        sb1(2) = "31"
        sa1(3) = "32"
        sb1(3) = "32"
        sa1(4) = "33"
        sb1(4) = "33"
        sa1(5) = "34"
        sb1(5) = "34"
        sa1(6) = "35"
        sb1(6) = "35"
        sa1(7) = "36"
        sb1(7) = "36"
        sa1(8) = "37"
        sb1(8) = "37"
        sa1(9) = "38"
        sb1(9) = "38"
        sa1(10) = "39"
        sb1(10) = "39"
        sa1(11) = "40"
        sb1(11) = "40"
        sa1(12) = "41"
        sb1(12) = "41"
        sa1(13) = "42"
        sb1(13) = "42"
        ComboListsNotDB(Me.ComboC179, sa1, sb1)

        '左邊界；上邊界；右邊界；
        sa1 = New String(21) {}
        ' There are 22 entries (indices 0 to 21): "0" for the default and then 10 to 30. C297,
        ' C298 and C299 share the list for the left, top and right margins.
        sb1 = New String(21) {}
        sa1(0) = "0"
        sb1(0) = "預設"
        sa1(1) = "10"
        sb1(1) = "10"
        sa1(2) = "11"
        sb1(2) = "11"
        sa1(3) = "12"
        sb1(3) = "12"
        sa1(4) = "13"
        sb1(4) = "13"
        sa1(5) = "14"
        sb1(5) = "14"
        sa1(6) = "15"
        sb1(6) = "15"
        sa1(7) = "16"
        sb1(7) = "16"
        sa1(8) = "17"
        sb1(8) = "17"
        sa1(9) = "18"
        sb1(9) = "18"
        sa1(10) = "19"
        sb1(10) = "19"
        sa1(11) = "20"
        sb1(11) = "20"
        sa1(12) = "21"
        sb1(12) = "21"
        sa1(13) = "22"
        sb1(13) = "22"
        sa1(14) = "23"
        sb1(14) = "23"
        sa1(15) = "24"
        sb1(15) = "24"
        sa1(16) = "25"
        sb1(16) = "25"
        sa1(17) = "26"
        sb1(17) = "26"
        sa1(18) = "27"
        sb1(18) = "27"
        sa1(19) = "28"
        sb1(19) = "28"
        sa1(20) = "29"
        sb1(20) = "29"
        sa1(21) = "30"
        sb1(21) = "30"

        ComboListsNotDB(Me.ComboC297, sa1, sb1)
        ComboListsNotDB(Me.ComboC298, sa1, sb1)
        ComboListsNotDB(Me.ComboC299, sa1, sb1)


        ''大單列印只印前(%)項，分開列印多張 C563
        sa1 = New String(1) {}
        sb1 = New String(1) {}


        sa1(0) = "A"
        sb1(0) = "是，分開列印"
        sa1(1) = "B"
        sb1(1) = "否，一起列印"

        ' ComboC208 stores A (split into several prints) or B (print together).
        ComboListsNotDB(Me.ComboC208, sa1, sb1)

        sa1 = New String(2) {}
        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "是，分開列印"
        sa1(1) = "B"
        sb1(1) = "否，一起列印"
        sa1(2) = "X"
        sb1(2) = "是，數量分開列印"

        ' Compared with ComboC208, C377 to C379 add a third code X, which splits the print by
        ' quantity.
        ComboListsNotDB(Me.ComboC377, sa1, sb1)
        ComboListsNotDB(Me.ComboC378, sa1, sb1)
        ComboListsNotDB(Me.ComboC379, sa1, sb1)

        ''流水號
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "年月+ 6碼流水號"
        sa1(1) = "B"
        sb1(1) = "年月日+ 4碼流水號"
        ' ComboC36 stores A (year-month plus a 6-digit serial) or B (year-month-day plus a 4-digit
        ' serial).
        ComboListsNotDB(Me.ComboC36, sa1, sb1)

        ''一分鐘下單數量
        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "1 部"
        sa1(1) = "B"
        sb1(1) = "2 部"
        sa1(2) = "C"
        sb1(2) = "3 部"
        ' ComboC53 codes the counts 1 to 3 as A, B and C.
        ComboListsNotDB(Me.ComboC53, sa1, sb1)

        ''自助點餐機列印票數
        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "B"
        sb1(0) = "1 部"
        sa1(1) = "C"
        sb1(1) = "2 部"
        sa1(2) = "D"
        sb1(2) = "3 部"
        ' The same count labels are coded B, C and D for ComboC131, so a given code means a
        ' different count here than in ComboC53.
        ComboListsNotDB(Me.ComboC131, sa1, sb1)

        ''C80
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "顯示商品圖"
        sa1(1) = "B"
        sb1(1) = "不顯示商品圖"
        ComboListsNotDB(Me.ComboC55, sa1, sb1)

        ''C103
        sa1 = New String(3) {}

        sb1 = New String(3) {}
        sa1(0) = "A"
        sb1(0) = "全顯示"
        sa1(1) = "B"
        sb1(1) = "不顯示明細價"
        sa1(2) = "C"
        sb1(2) = "不顯示"
        sa1(3) = "D"
        sb1(3) = "不顯示稅額"
        ' ComboC58 has four codes: A (show all), B (hide line prices), C (hide) and D (hide tax).
        ComboListsNotDB(Me.ComboC58, sa1, sb1)

        ''B284
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "顯示"
        sa1(1) = "B"
        sb1(1) = "不顯示"
        ComboListsNotDB(Me.ComboC134, sa1, sb1)
        ' C134 and C136 share A = show and B = hide.
        ComboListsNotDB(Me.ComboC136, sa1, sb1)


        ''B285
        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "顯示服務員"
        sa1(1) = "B"
        sb1(1) = "不顯示"
        sa1(2) = "C"
        sb1(2) = "顯示打單人員"
        ' ComboC135 stores A (show the server), B (hide) or C (show the order taker).
        ComboListsNotDB(Me.ComboC135, sa1, sb1)

        ''C111
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "一律當場收取現金"
        sa1(1) = "B"
        sb1(1) = "含日後收款"
        ComboListsNotDB(Me.ComboC60, sa1, sb1)

        ''消費商品查詢合併顯示，列印帳單時的排序
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "依商品代碼排列"
        sa1(1) = "B"
        sb1(1) = "依商品輸入順序"
        ComboListsNotDB(Me.ComboC117, sa1, sb1)

        ''發票結帳時間
        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "消費前後皆可"
        sa1(1) = "B"
        sb1(1) = "消費後結帳"
        sa1(2) = "C"
        sb1(2) = "消費前結帳"
        ComboListsNotDB(Me.ComboC124, sa1, sb1)

        ''自動結帳，後關閉位置
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "關閉位置"
        sa1(1) = "A"
        sb1(1) = "保留位置"
        ' ComboC126 stores B (close the seat) or A (keep the seat) after automatic checkout.
        ComboListsNotDB(Me.ComboC126, sa1, sb1)


        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "不收"
        sa1(1) = "A"
        sb1(1) = "收取"
        ComboListsNotDB(Me.ComboC128, sa1, sb1)

        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "打單後不列印"
        sa1(1) = "A"
        sb1(1) = "打單後列印"
        ComboListsNotDB(Me.ComboC132, sa1, sb1)

        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "結帳後不列印"
        sa1(1) = "A"
        sb1(1) = "結帳後列印"
        ComboListsNotDB(Me.ComboC127, sa1, sb1)

        ''數字千分位
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "不使用千分位"
        sa1(1) = "B"
        sb1(1) = "使用千分位"
        ' ComboC144 stores A (no thousands separator) or B (use the separator).
        ComboListsNotDB(Me.ComboC144, sa1, sb1)


        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "使用滑鼠選取"
        sa1(1) = "B"
        sb1(1) = "螢幕鍵盤、條碼"
        ComboListsNotDB(Me.ComboC146, sa1, sb1)

        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "現金結帳時打開"
        sa1(1) = "B"
        sb1(1) = "不打開"
        ComboListsNotDB(Me.ComboC112, sa1, sb1)


        sa1 = New String(3) {}

        sb1 = New String(3) {}
        sa1(0) = "B"
        sb1(0) = "不使用"
        sa1(1) = "A"
        sb1(1) = "串接在二聯發票機上"
        sa1(2) = "C"
        sb1(2) = "串接在電腦上"
        sa1(3) = "D"
        sb1(3) = "串接在感熱出單機上"
        ' There are four codes, with B (unused) first, then A, C and D for the three connection
        ' types.
        ComboListsNotDB(Me.ComboC157, sa1, sb1)

        Dim daveisA() As String = SerialPort.GetPortNames
        ' GetPortNames is called once for the codes and once for the labels, so each array holds
        ' the port names. With no serial ports both are empty and C83 and C227 get empty lists.
        Dim davesB() As String = SerialPort.GetPortNames

        ComboListsNotDB(Me.ComboC83, daveisA, davesB)
        ComboListsNotDB(Me.ComboC227, daveisA, davesB)

        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "列印明細"
        sa1(1) = "B"
        sb1(1) = "列印商品"
        ComboListsNotDB(Me.ComboC160, sa1, sb1)

        '' 會員卡種類
        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "不使用"
        sa1(1) = "B"
        sb1(1) = "條碼卡"
        sa1(2) = "D"
        sb1(2) = "非接觸式卡"
        ' Card types skip code C: the codes are A (none), B (barcode) and D (contactless).
        ComboListsNotDB(Me.ComboC705, sa1, sb1)

        ''請客後列印
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "結帳後列印"
        sa1(1) = "B"
        sb1(1) = "結帳後不列印"
        ComboListsNotDB(Me.ComboC165, sa1, sb1)

        ''會員卡號產生方式 A62
        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "自行編碼"
        sa1(1) = "B"
        sb1(1) = "顧客代碼"
        sa1(2) = "C"
        sb1(2) = "不列印"
        ' ComboC166 stores A (own numbering), B (customer code) or C (do not print).
        ComboListsNotDB(Me.ComboC166, sa1, sb1)

        ''B196
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "一般字體"
        sa1(1) = "B"
        sb1(1) = "條碼識別"
        ComboListsNotDB(Me.ComboC168, sa1, sb1)


        ''C63
        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "B"
        sb1(0) = "公司名稱"
        sa1(1) = "A"
        sb1(1) = "據點名稱"
        sa1(2) = "C"
        sb1(2) = "公司+據點"
        ' ComboC255 lists B (company name), A (site name) and C (both) in array order.
        ComboListsNotDB(Me.ComboC255, sa1, sb1)

        ''C235
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "固定稅額內含、外加"
        sa1(1) = "A"
        sb1(1) = "變動稅額內含、外加"
        ' ComboC259 stores B (fixed tax) or A (variable tax), each covering included and added
        ' tax.
        ComboListsNotDB(Me.ComboC259, sa1, sb1)


        ''被請客的服務員不計算業績 B249
        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "計算業績"
        sa1(1) = "A"
        sb1(1) = "不計算業績"
        ComboListsNotDB(Me.ComboC712, sa1, sb1)

        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "直接點選"
        sa1(1) = "A"
        sb1(1) = "螢幕鍵盤、條碼"
        ComboListsNotDB(Me.ComboC385, sa1, sb1)
        ' The selection comes from PuC385 right after the fill; only the codes B and A exist in
        ' this list.
        Me.ComboC385.SelectedValue = PuC385

        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "不詢問"
        sa1(1) = "A"
        sb1(1) = "詢問"
        ComboListsNotDB(Me.ComboC396, sa1, sb1)
        ' ComboC396 is handled the same way: filled with B (do not ask) and A (ask), then selected
        ' from PuC396.
        Me.ComboC396.SelectedValue = PuC396

        sa1 = New String(1) {}
        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "不顯示"
        sa1(1) = "A"
        sb1(1) = "顯示"
        ComboListsNotDB(Me.ComboC397, sa1, sb1)
        ' ComboC397 is filled with B (hide) and A (show), then selected from PuC397.
        Me.ComboC397.SelectedValue = PuC397


        ''常用收款方式 2015/02/15 增加過濾 費用折讓、員工薪資
        '00004:員工薪資,00000:費用折讓
        ComboLists(Me.ComboC304, "select A01 as cNo,C01 as cText from TBB009AC where A01 not in(" & _
                  SqlInsert("00004") & "," & SqlInsert("00000") & ")", "無常用收款方式")
        ' The query aliases A01 and C01 as cNo and cText and leaves out payment codes 00004 and
        ' 00000, which the existing comment names as salary and expense allowance. PuC304 is
        ' applied after the fill, so it can match only the codes that query returned.
        Me.ComboC304.SelectedValue = PuC304

        '限定收款方式
        ComboLists(Me.ComboC246, "select A01 as cNo,C01 as cText from TBB009AC where A01 not in(" & _
                  SqlInsert("00004") & "," & SqlInsert("00000") & ")", "不限定")
        ' ComboC246 uses the same query as ComboC304 and differs only in the third ComboLists
        ' argument, with PuC246 selected afterwards.
        Me.ComboC246.SelectedValue = PuC246

        '產品序號設定：未設定時是否必須輸入產品序號
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "必須輸入"
        sa1(1) = "A"
        sb1(1) = "可不輸入"

        ' ComboC757 stores B (serial number required) or A (may be left empty).
        ComboListsNotDB(Me.ComboC757, sa1, sb1)

        '預設打單人員
        sa1 = New String(2) {}

        sb1 = New String(2) {}
        sa1(0) = "A"
        sb1(0) = "一律帶打單人員"
        sa1(1) = "B"
        sb1(1) = "顧客所屬服務員"
        sa1(2) = "C"
        sb1(2) = "不預帶"

        ComboListsNotDB(Me.ComboC327, sa1, sb1)
        ' ComboC327 is selected with the fixed code B (the customer's own server), not with a
        ' global.
        Me.ComboC327.SelectedValue = "B"
        'C305
        sa1 = New String(3) {}

        sb1 = New String(3) {}
        sa1(0) = "B"
        sb1(0) = "依輸入順序"
        sa1(1) = "A"
        sb1(1) = "依商品名稱"
        sa1(2) = "C"
        sb1(2) = "依商品代碼"
        sa1(3) = "D"
        sb1(3) = "依規格排序"

        ' ComboC785 offers four sort orders: B (entry order), A (item name), C (item code) and D
        ' (specification).
        ComboListsNotDB(Me.ComboC785, sa1, sb1)

        ''手機是否代入上次售價 B306
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "A"
        sb1(0) = "代入上次售價"
        sa1(1) = "B"
        sb1(1) = "代入正常售價"
        ComboListsNotDB(Me.ComboC787, sa1, sb1)
        ' ComboC787 also starts on the fixed code B, the normal price instead of the last price.
        Me.ComboC787.SelectedValue = "B"


        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "不記錄"
        sa1(1) = "A"
        sb1(1) = "記錄"
        ' ComboC758 stores B (do not record) or A (record).
        ComboListsNotDB(Me.ComboC758, sa1, sb1)


        ''發票打折條號 B323
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "正常字體"
        sa1(1) = "A"
        sb1(1) = "跑馬燈"
        ' ComboC232 stores B (normal font) or A (scrolling text).
        ComboListsNotDB(Me.ComboC232, sa1, sb1)

        ''發票號碼間隔 A70
        Dim rnum As Integer = 0
        ' There are 45 slots: 10 for 0 to 9 plus 35 for 10, 15, and so on up to 180, since (180 -
        ' 10) / 5 + 1 = 35. A wider range or a smaller step needs a larger array, or rnum runs
        ' past index 44.
        sa1 = New String(44) {}

        sb1 = New String(44) {}
        ' rnum, not i, picks the slot, so the two loops fill the array without gaps. Here i equals
        ' rnum for 0 to 9.
        For i = 0 To 9
            sa1(rnum) = Format(i, "0")
            sb1(rnum) = i.ToString
            rnum += 1
        Next
        ' For example, i = 10 goes to rnum 10, i = 15 to rnum 11, and i = 180 to rnum 44, the last
        ' slot. Format(i, "0") gives the plain integer text, such as "15".
        For i = 10 To 180 Step 5
            sa1(rnum) = Format(i, "0")
            sb1(rnum) = i.ToString
            rnum += 1
        Next

        ' Only the label at index 0 changes, to the fw text for "not collected". Its code stays
        ' "0", so a stored 0 still selects this entry.
        sa1(0) = "0"
        sb1(0) = Fun_frmAuto.fw("不收")

        ' C293 and C291 share the same 45-entry interval list.
        ComboListsNotDB(Me.ComboC293, sa1, sb1)
        ComboListsNotDB(Me.ComboC291, sa1, sb1)
        ''91511 pos 售出價格是否可變更 預設:可以變更
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "可以修改"
        sa1(1) = "A"
        sb1(1) = "不可修改"


        ComboListsNotDB(Me.ComboC951, sa1, sb1)
        ' ComboC951 starts on B, which allows the sale price to be changed.
        Me.ComboC951.SelectedValue = "B"
        ''91511 pos 自動開單權限是否檢查 預設:可以變更
        sa1 = New String(1) {}

        sb1 = New String(1) {}
        sa1(0) = "B"
        sb1(0) = "可變更"
        sa1(1) = "A"
        sb1(1) = "不可變更"

        ComboListsNotDB(Me.ComboC949, sa1, sb1)
        ' Unlike ComboC951, ComboC949 takes its selection from the global PuC949, choosing between
        ' B (may change) and A (may not change).
        Me.ComboC949.SelectedValue = PuC949

    End Sub
End Class
