' Loads the program's settings into module-wide globals. It reads the first row of TBA001 and then
' of TBA001M, forces selected codes into allowed ranges, and applies fixed overrides that
' supersede what was read. It then reads TBA110 through AdoConn1 and picks the numeric grid format
' from intRound and PuC714. The caller's sdtR1 is reused as scratch for every query and is
' emptied, columns included, before the method returns. When TBA001 has no row, the current global
' values are normalized and funInsert_TBA001 and fun_LoadStoreOption run instead. The order
' matters: reads come first, overrides after, and intRound is set before intRound_金額 and
' PubNumericGrid use it.
Imports System.Data.SqlClient
Imports System.Web
Partial Module fun_Update

    ''' <summary>
    ''' Fills the settings globals from the database. sdtR1 is passed ByRef but serves only as a
    ''' work table: each query replaces its rows and columns, and it is cleared and reset at the
    ''' end, so callers should not expect data in it afterwards. Failures in the TBA001 part either
    ''' re-raise to the caller or are reported or swallowed, depending on PubCodeFlag.
    ''' </summary>
    Public Sub fun_LoadOption(ByRef DB As EZTSlogic.ClassDB, ByRef sdtR1 As DataTable)
        Dim S As String
        ' Clear drops the rows and Reset drops the columns, so whatever table the caller passed
        ' in, the Fill below builds TBA001's schema from scratch.
        sdtR1.Clear()
        sdtR1.Reset()
        ' The main connection is opened before DB.objCmd and DB.objAdapt are used for the TBA001
        ' and TBA001M queries. TBA110 later goes through AdoConn1 instead.
        DB.sub_OpenMain()
        ' Ordering by the first column makes Rows(0), the only row read below, the row with the
        ' lowest first-column value when the table holds several.
        S = " select * from TBA001 order by 1"
        DB.objCmd.CommandText = S
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(sdtR1)
        ' With a row present, the globals come from the database. With none, the Else branch
        ' normalizes the values the globals already hold and inserts a default row.
        If sdtR1.Rows.Count > 0 Then
            ' Any exception in this block, such as a column missing from TBA001 or among
            ' C771–C810, skips all remaining reads and overrides and lands in the Catch, which
            ' leaves later globals at their previous values.
            Try
                '1
                PuStoreName = sdtR1.Rows(0).Item("C01") & ""
                '2
                PuStorePhone = sdtR1.Rows(0).Item("C02") & ""
                '3
                PuStoreMail = sdtR1.Rows(0).Item("C03") & ""
                '4
                PuStoreZip = sdtR1.Rows(0).Item("C04") & ""
                '5 
                PuStoreAddess = sdtR1.Rows(0).Item("C05") & ""
                '6 
                PuStoreUser = sdtR1.Rows(0).Item("C06") & ""
                puStorePrSaDef = sdtR1.Rows(0).Item("C07") & ""
                puStoreSaleType = sdtR1.Rows(0).Item("C08") & ""

                '9
                If sdtR1.Rows(0).Item("C09") & "" = "Y" Then
                    PubItemImageShow = True
                Else
                    PubItemImageShow = False
                End If
                PuC10 = sdtR1.Rows(0).Item("C10") & ""
                PuC11 = sdtR1.Rows(0).Item("C11") & ""
                ' Sets the rounding digits used later for intRound_金額 and PubNumericGrid. For
                ' example, C11 "2" gives intRound 2, while "" or "abc" gives intRound 0 and
                ' rewrites PuC11 to "0" so the string and the integer agree.
                If IsNumeric(PuC11) Then
                    intRound = Convert.ToInt32(PuC11)
                Else
                    intRound = 0
                    PuC11 = "0"

                End If
                PuC13 = sdtR1.Rows(0).Item("C13") & ""
                ' Whitelist of codes A–N and Z. The match is case-sensitive, so "a", "X" or "" all
                ' fall to Case Else and become "D".
                Select Case PuC13
                    Case "A"
                    Case "B"
                    Case "C"
                    Case "D"
                    Case "E"
                    Case "F"
                    Case "G"
                    Case "H"
                    Case "I"
                    Case "J"
                    Case "K"
                    Case "L"
                    Case "M"
                    Case "N"
                    Case "Z"
                    Case Else
                        PuC13 = "D"
                End Select
                PuC14 = sdtR1.Rows(0).Item("C14") & ""
                PuC15 = sdtR1.Rows(0).Item("C15") & ""
                PuC16 = sdtR1.Rows(0).Item("C16") & ""
                PuC17 = sdtR1.Rows(0).Item("C17") & ""
                PuC18 = sdtR1.Rows(0).Item("C18") & ""
                PuC19 = sdtR1.Rows(0).Item("C19") & ""
                PuC20 = sdtR1.Rows(0).Item("C20") & ""
                PuC21 = sdtR1.Rows(0).Item("C21") & ""
                PuC22 = sdtR1.Rows(0).Item("C22") & ""
                PuC23 = sdtR1.Rows(0).Item("C23") & ""
                PuC24 = sdtR1.Rows(0).Item("C24") & ""
                ' The test is made on the upper-cased value, but the stored value is not changed.
                ' "a" therefore passes and stays "a", while "x" or "" becomes "B".
                Select Case PuC24.ToUpper
                    Case "A" 'O.K
                    Case "B"
                    Case Else
                        PuC24 = "B"
                End Select
                PuC25 = sdtR1.Rows(0).Item("C25") & ""
                PuC26 = sdtR1.Rows(0).Item("C26") & ""
                PuC27 = sdtR1.Rows(0).Item("C27") & ""
                PuC28 = sdtR1.Rows(0).Item("C28") & ""
                PuC29 = sdtR1.Rows(0).Item("C29") & ""
                PuC30 = sdtR1.Rows(0).Item("C30") & ""
                PuC31 = sdtR1.Rows(0).Item("C31") & ""

                ' Non-numeric text falls back to 0. For example, "" or "N/A" gives 0 and "15" is
                ' kept as "15". IIf evaluates both arms, which is harmless here because both are
                ' plain reads.
                PuC32 = IIf(IsNumeric((sdtR1.Rows(0).Item("C32") & "")), sdtR1.Rows(0).Item("C32") & "", 0)
                PuC33 = IIf(IsNumeric((sdtR1.Rows(0).Item("C33") & "")), sdtR1.Rows(0).Item("C33") & "", 0)

                PuC34 = sdtR1.Rows(0).Item("C34") & ""
                PuC35 = sdtR1.Rows(0).Item("C35") & ""
                PuC36 = sdtR1.Rows(0).Item("C36") & ""
                PuC37 = sdtR1.Rows(0).Item("C37") & ""
                PuC38 = sdtR1.Rows(0).Item("C38") & ""
                PuC39 = sdtR1.Rows(0).Item("C39") & ""
                PuC40 = sdtR1.Rows(0).Item("C40") & ""
                PuC41 = sdtR1.Rows(0).Item("C41") & ""
                PuC42 = sdtR1.Rows(0).Item("C42") & ""
                PuC43 = sdtR1.Rows(0).Item("C43") & ""
                PuC44 = sdtR1.Rows(0).Item("C44") & ""
                PuC45 = sdtR1.Rows(0).Item("C45") & ""
                PuC47 = sdtR1.Rows(0).Item("C47") & ""
                PuC48 = sdtR1.Rows(0).Item("C48") & ""
                PuC49 = sdtR1.Rows(0).Item("C49") & ""
                PuC50 = sdtR1.Rows(0).Item("C50") & ""

                PuC51 = sdtR1.Rows(0).Item("C51") & ""
                PuC52 = sdtR1.Rows(0).Item("C52") & ""
                PuC53 = sdtR1.Rows(0).Item("C53") & ""
                PuC54 = sdtR1.Rows(0).Item("C54") & ""
                PuC55 = sdtR1.Rows(0).Item("C55") & ""

                PuC56 = sdtR1.Rows(0).Item("C56") & ""
                PuC57 = sdtR1.Rows(0).Item("C57") & ""
                PuC58 = sdtR1.Rows(0).Item("C58") & ""
                PuC59 = sdtR1.Rows(0).Item("C59") & ""

                PuC61 = sdtR1.Rows(0).Item("C61") & ""
                PuC62 = sdtR1.Rows(0).Item("C62") & ""
                PuC63 = sdtR1.Rows(0).Item("C63") & ""
                '控制進入待出貨自動確認出貨數量
                PuC64 = sdtR1.Rows(0).Item("C64") & ""
                PuC65 = sdtR1.Rows(0).Item("C65") & ""
                PuC66 = sdtR1.Rows(0).Item("C66") & ""
                PuC67 = sdtR1.Rows(0).Item("C67") & ""
                PuC68 = sdtR1.Rows(0).Item("C68") & ""
                PuC69 = sdtR1.Rows(0).Item("C69") & ""
                PuC70 = sdtR1.Rows(0).Item("C70") & ""

                PuC71 = sdtR1.Rows(0).Item("C71") & ""
                PuC72 = sdtR1.Rows(0).Item("C72") & ""
                PuC73 = sdtR1.Rows(0).Item("C73") & ""
                PuC74 = sdtR1.Rows(0).Item("C74") & ""
                PuC75 = sdtR1.Rows(0).Item("C75") & ""

                PuC76 = sdtR1.Rows(0).Item("C76") & ""
                '發票列印方式
                PuC77 = sdtR1.Rows(0).Item("C77") & ""
                '寄出資料抓取方式
                PuC78 = sdtR1.Rows(0).Item("C78") & ""

                '出貨單補印重新列印
                PuC79 = sdtR1.Rows(0).Item("C79") & ""
                PuC80 = sdtR1.Rows(0).Item("C80") & ""
                PuC81 = sdtR1.Rows(0).Item("C81") & ""
                PuC82 = sdtR1.Rows(0).Item("C82") & ""


                PuC83 = sdtR1.Rows(0).Item("C83") & ""
                PuC84 = sdtR1.Rows(0).Item("C84") & ""
                PuC85 = sdtR1.Rows(0).Item("C85") & ""

                PuC86 = sdtR1.Rows(0).Item("C86") & ""
                PuC87 = sdtR1.Rows(0).Item("C87") & ""
                PuC88 = sdtR1.Rows(0).Item("C88") & ""
                PuC89 = sdtR1.Rows(0).Item("C89") & ""
                PuC90 = sdtR1.Rows(0).Item("C90") & ""
                PuC91 = sdtR1.Rows(0).Item("C91") & ""

                PuC92 = sdtR1.Rows(0).Item("C92") & ""
                PuC93 = sdtR1.Rows(0).Item("C93") & ""
                PuC94 = sdtR1.Rows(0).Item("C94") & ""


                '商品卡拉是否出現影像-同首頁原本
                PuC95 = sdtR1.Rows(0).Item("C95") & ""

                '要不要自動更新
                PuC96 = sdtR1.Rows(0).Item("C96") & ""
                PuC97 = sdtR1.Rows(0).Item("C97") & ""
                '要不要EOC顯示判斷訊息-寶付
                PuC98 = sdtR1.Rows(0).Item("C98") & ""
                PuC99 = sdtR1.Rows(0).Item("C99") & ""

                PuC100 = sdtR1.Rows(0).Item("C100") & ""
                '101顯示自動修正備註內容為 ABC
                PuC101 = sdtR1.Rows(0).Item("C101") & ""

                PuC102 = sdtR1.Rows(0).Item("C102") & ""
                PuC103 = sdtR1.Rows(0).Item("C103") & ""
                PuC104 = sdtR1.Rows(0).Item("C104") & ""
                PuC105 = sdtR1.Rows(0).Item("C105") & ""
                '抓取後銀行帳號
                PuC106 = sdtR1.Rows(0).Item("C106") & ""
                '密碼寄送方式
                PuC107 = sdtR1.Rows(0).Item("C107") & ""
                PuC108 = sdtR1.Rows(0).Item("C108") & ""
                PuC109 = sdtR1.Rows(0).Item("C109") & ""
                PuC110 = sdtR1.Rows(0).Item("C110") & ""
                PuC111 = sdtR1.Rows(0).Item("C111") & ""
                PuC112 = sdtR1.Rows(0).Item("C112") & ""
                PuC113 = sdtR1.Rows(0).Item("C113") & ""
                PuC114 = sdtR1.Rows(0).Item("C114") & ""
                PuC115 = sdtR1.Rows(0).Item("C115") & ""
                PuC116 = sdtR1.Rows(0).Item("C116") & ""

                PuC117 = sdtR1.Rows(0).Item("C117") & ""
                PuC118 = sdtR1.Rows(0).Item("C118") & ""
                PuC119 = sdtR1.Rows(0).Item("C119") & ""
                PuC120 = sdtR1.Rows(0).Item("C120") & ""
                PuC121 = sdtR1.Rows(0).Item("C121") & ""

                PuC122 = sdtR1.Rows(0).Item("C122") & ""
                PuC123 = sdtR1.Rows(0).Item("C123") & ""
                PuC124 = sdtR1.Rows(0).Item("C124") & ""
                PuC125 = sdtR1.Rows(0).Item("C125") & ""
                PuC126 = sdtR1.Rows(0).Item("C126") & ""

                PuC127 = sdtR1.Rows(0).Item("C127") & ""
                PuC128 = sdtR1.Rows(0).Item("C128") & ""
                PuC129 = sdtR1.Rows(0).Item("C129") & ""

                PuC130 = sdtR1.Rows(0).Item("C130") & ""
                PuC131 = sdtR1.Rows(0).Item("C131") & ""
                PuC132 = sdtR1.Rows(0).Item("C132") & ""
                PuC133 = sdtR1.Rows(0).Item("C133") & ""
                PuC134 = sdtR1.Rows(0).Item("C134") & ""

                PuC135 = sdtR1.Rows(0).Item("C135") & ""
                PuC136 = sdtR1.Rows(0).Item("C136") & ""
                PuC137 = sdtR1.Rows(0).Item("C137") & ""
                PuC138 = sdtR1.Rows(0).Item("C138") & ""
                PuC139 = sdtR1.Rows(0).Item("C139") & ""

                PuC140 = sdtR1.Rows(0).Item("C140") & ""
                PuC141 = sdtR1.Rows(0).Item("C141") & ""
                PuC142 = sdtR1.Rows(0).Item("C142") & ""

                PuC700 = sdtR1.Rows(0).Item("C700") & ""
                PuC701 = sdtR1.Rows(0).Item("C701") & ""
                PuC702 = sdtR1.Rows(0).Item("C702") & ""
                PuC703 = sdtR1.Rows(0).Item("C703") & ""
                PuC704 = sdtR1.Rows(0).Item("C704") & ""


                PuC705 = sdtR1.Rows(0).Item("C705") & ""
                PuC706 = sdtR1.Rows(0).Item("C706") & ""
                PuC707 = sdtR1.Rows(0).Item("C707") & ""
                PuC708 = sdtR1.Rows(0).Item("C708") & ""
                PuC709 = sdtR1.Rows(0).Item("C709") & ""

                PuC710 = sdtR1.Rows(0).Item("C710") & ""
                PuC711 = sdtR1.Rows(0).Item("C711") & ""
                PuC712 = sdtR1.Rows(0).Item("C712") & ""
                PuC713 = sdtR1.Rows(0).Item("C713") & ""
                PuC714 = sdtR1.Rows(0).Item("C714") & ""


                PuC715 = sdtR1.Rows(0).Item("C715") & ""
                PuC716 = sdtR1.Rows(0).Item("C716") & ""
                PuC717 = sdtR1.Rows(0).Item("C717") & ""
                PuC718 = sdtR1.Rows(0).Item("C718") & ""
                PuC719 = sdtR1.Rows(0).Item("C719") & ""
                PuC720 = sdtR1.Rows(0).Item("C720") & ""
                PuC721 = sdtR1.Rows(0).Item("C721") & ""
                PuC722 = sdtR1.Rows(0).Item("C722") & ""
                PuC723 = sdtR1.Rows(0).Item("C723") & ""
                PuC724 = sdtR1.Rows(0).Item("C724") & ""
                PuC725 = sdtR1.Rows(0).Item("C725") & ""
                PuC726 = sdtR1.Rows(0).Item("C726") & ""
                PuC727 = sdtR1.Rows(0).Item("C727") & ""
                PuC728 = sdtR1.Rows(0).Item("C728") & ""
                PuC729 = sdtR1.Rows(0).Item("C729") & ""
                PuC730 = sdtR1.Rows(0).Item("C730") & ""
                PuC731 = sdtR1.Rows(0).Item("C731") & ""
                PuC732 = sdtR1.Rows(0).Item("C732") & ""
                PuC733 = sdtR1.Rows(0).Item("C733") & ""
                PuC734 = sdtR1.Rows(0).Item("C734") & ""
                PuC735 = sdtR1.Rows(0).Item("C735") & ""
                PuC736 = sdtR1.Rows(0).Item("C736") & ""
                PuC737 = sdtR1.Rows(0).Item("C737") & ""
                PuC738 = sdtR1.Rows(0).Item("C738") & ""
                '-匯入
                PuC739 = sdtR1.Rows(0).Item("C739") & ""
                '01-個人入帳清單
                PuC740 = sdtR1.Rows(0).Item("C740") & ""
                '02-轉入類型
                PuC741 = sdtR1.Rows(0).Item("C741") & ""
                PuC742 = sdtR1.Rows(0).Item("C742") & ""
                PuC743 = sdtR1.Rows(0).Item("C743") & ""
                PuC744 = sdtR1.Rows(0).Item("C744") & ""
                PuC745 = sdtR1.Rows(0).Item("C745") & ""
                PuC746 = sdtR1.Rows(0).Item("C746") & ""
                PuC747 = sdtR1.Rows(0).Item("C747") & ""
                PuC748 = CINT_X((sdtR1.Rows(0).Item("C748") & ""))
                PuC749 = sdtR1.Rows(0).Item("C749") & ""

                PuC750 = sdtR1.Rows(0).Item("C750") & ""
                PuC751 = sdtR1.Rows(0).Item("C751") & ""
                PuC752 = sdtR1.Rows(0).Item("C752") & ""
                PuC753 = sdtR1.Rows(0).Item("C753") & ""
                PuC754 = sdtR1.Rows(0).Item("C754") & ""
                PuC755 = sdtR1.Rows(0).Item("C755") & ""
                PuC756 = sdtR1.Rows(0).Item("C756") & ""
                PuC757 = sdtR1.Rows(0).Item("C757") & ""
                PuC758 = sdtR1.Rows(0).Item("C758") & ""
                PuC759 = sdtR1.Rows(0).Item("C759") & ""

                PuC760 = sdtR1.Rows(0).Item("C760") & ""
                PuC761 = sdtR1.Rows(0).Item("C761") & ""
                PuC762 = sdtR1.Rows(0).Item("C762") & ""
                PuC763 = sdtR1.Rows(0).Item("C763") & ""
                PuC764 = sdtR1.Rows(0).Item("C764") & ""

                PuC765 = sdtR1.Rows(0).Item("C765") & ""
                PuC766 = sdtR1.Rows(0).Item("C766") & ""
                PuC767 = sdtR1.Rows(0).Item("C767") & ""
                PuC768 = sdtR1.Rows(0).Item("C768") & ""
                PuC769 = sdtR1.Rows(0).Item("C769") & ""


                PuC770 = sdtR1.Rows(0).Item("C770") & ""

                Dim s1 As String = ""

                ' ini_rw is called with s1 as its output. Only when it returns True is s1
                ' examined. Otherwise the four PDF globals keep whatever values they held before
                ' this call.
                If Fun_Days.ini_rw("frmDSInvoiceSet", "ComboPDFType", s1, False, True) = True Then


                    ' Trimming lets an ini value such as " 64 " still match the "64" case.
                    s1 = Fun_App10.Trim(s1)

                    ' Only "64" selects the 64-bit program name, executable path and install
                    ' folder. Any other value, including "32" or an empty string, selects the
                    ' 32-bit reader settings. PuCPDF位元 records which of the two was chosen.
                    Select Case s1
                        Case "64"
                            '要讀入
                            PuCPDF位元 = "64"
                            puCPDFexeName = "Acrobat.exe"
                            puCPDFfine = "C:\Program Files\Adobe\Acrobat DC\Acrobat\Acrobat.exe"
                            pucFDFfineNot = "C:\Program Files\Adobe\Acrobat DC"
                        Case Else
                            '要讀入
                            PuCPDF位元 = "32"
                            puCPDFexeName = "AcroRd32.exe"
                            puCPDFfine = "C:\Program Files (x86)\Adobe\Acrobat Reader DC\Reader\AcroRd32.exe"
                            pucFDFfineNot = "C:\Program Files (x86)\Adobe\Acrobat Reader DC"
                    End Select
                End If


                ' The table is emptied and its schema dropped again so the TBA001M fill gets its
                ' own columns, and Rows(0) below refers to TBA001M rather than to leftover TBA001
                ' data.
                sdtR1.Clear()
                sdtR1.Reset()
                S = " select * from TBA001M "
                DB.objCmd.CommandText = S
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(sdtR1)
                ' When TBA001M has no row, none of PuC771 onward is assigned from it.
                ' funInsert_TBA001M is called instead, and the overrides below still run on the
                ' existing values.
                If sdtR1.Rows.Count > 0 Then
                    PuC771 = sdtR1.Rows(0).Item("C771") & ""
                    PuC772 = sdtR1.Rows(0).Item("C772") & ""
                    PuC773 = sdtR1.Rows(0).Item("C773") & ""
                    PuC774 = sdtR1.Rows(0).Item("C774") & ""
                    PuC775 = sdtR1.Rows(0).Item("C775") & ""
                    PuC776 = sdtR1.Rows(0).Item("C776") & ""
                    PuC777 = sdtR1.Rows(0).Item("C777") & ""

                    PuC778 = sdtR1.Rows(0).Item("C778") & ""
                    PuC779 = sdtR1.Rows(0).Item("C779") & ""
                    PuC780 = sdtR1.Rows(0).Item("C780") & ""
                    PuC781 = sdtR1.Rows(0).Item("C781") & ""
                    PuC782 = sdtR1.Rows(0).Item("C782") & ""
                    PuC783 = sdtR1.Rows(0).Item("C783") & ""
                    PuC784 = sdtR1.Rows(0).Item("C784") & ""

                    PuC785 = sdtR1.Rows(0).Item("C785") & ""
                    PuC786 = sdtR1.Rows(0).Item("C786") & ""
                    PuC787 = sdtR1.Rows(0).Item("C787") & ""

                    PuC788 = sdtR1.Rows(0).Item("C788") & ""
                    PuC789 = sdtR1.Rows(0).Item("C789") & ""
                    PuC790 = sdtR1.Rows(0).Item("C790") & ""
                    PuC791 = sdtR1.Rows(0).Item("C791") & ""
                    PuC792 = sdtR1.Rows(0).Item("C792") & ""
                    PuC793 = sdtR1.Rows(0).Item("C793") & ""
                    PuC794 = sdtR1.Rows(0).Item("C794") & ""
                    PuC795 = sdtR1.Rows(0).Item("C795") & ""
                    PuC796 = sdtR1.Rows(0).Item("C796") & ""
                    '配合攜碼
                    PuC797 = sdtR1.Rows(0).Item("C797") & ""
                    PuC798 = sdtR1.Rows(0).Item("C798") & ""
                    PuC799 = sdtR1.Rows(0).Item("C799") & ""
                    PuC800 = sdtR1.Rows(0).Item("C800") & ""
                    PuC801 = sdtR1.Rows(0).Item("C801") & ""
                    PuC802 = sdtR1.Rows(0).Item("C802") & ""

                    PuC803 = sdtR1.Rows(0).Item("C803") & ""
                    PuC804 = sdtR1.Rows(0).Item("C804") & ""
                    PuC805 = sdtR1.Rows(0).Item("C805") & ""


                    PuC806 = sdtR1.Rows(0).Item("C806") & ""

                    PuC807 = sdtR1.Rows(0).Item("C807") & ""
                    PuC808 = sdtR1.Rows(0).Item("C808") & ""
                    PuC809 = sdtR1.Rows(0).Item("C809") & ""
                    PuC810 = sdtR1.Rows(0).Item("C810") & ""


                    ' This inner Try has an empty Catch. If a column from C811 on is missing, the
                    ' read stops at that column, the globals already assigned keep their new
                    ' values, the rest keep their old ones, and control continues to the overrides
                    ' without any message.
                    Try
                        '下階段要讀  
                        PuC811 = sdtR1.Rows(0).Item("C811") & ""
                        PuC812 = sdtR1.Rows(0).Item("C812") & ""
                        PuC813 = sdtR1.Rows(0).Item("C813") & ""
                        PuC814 = sdtR1.Rows(0).Item("C814") & ""
                        PuC815 = sdtR1.Rows(0).Item("C815") & ""
                        PuC816 = sdtR1.Rows(0).Item("C816") & ""
                        '蝦皮
                        PuC817 = sdtR1.Rows(0).Item("C817") & ""
                        '蝦皮
                        PuC818 = sdtR1.Rows(0).Item("C818") & ""
                        '蝦皮
                        PuC819 = sdtR1.Rows(0).Item("C819") & ""
                        '蝦皮 KEY值 
                        PuC820 = sdtR1.Rows(0).Item("C820") & ""
                        '蝦皮 金鑰
                        PuC821 = sdtR1.Rows(0).Item("C821") & ""
                        '蝦皮自動命名相關
                        PuC822 = sdtR1.Rows(0).Item("C822") & ""
                        PuC823 = sdtR1.Rows(0).Item("C823") & ""
                        PuC824 = sdtR1.Rows(0).Item("C824") & ""
                        PuC825 = sdtR1.Rows(0).Item("C825") & ""
                        PuC826 = sdtR1.Rows(0).Item("C826") & ""
                        PuC827 = sdtR1.Rows(0).Item("C827") & ""
                        PuC828 = sdtR1.Rows(0).Item("C828") & ""
                        PuC829 = sdtR1.Rows(0).Item("C829") & ""
                        PuC830 = sdtR1.Rows(0).Item("C830") & ""
                        '雅虎dataE每日量
                        PuC831 = sdtR1.Rows(0).Item("C831") & ""
                        PuC832 = sdtR1.Rows(0).Item("C832") & ""
                        PuC833 = sdtR1.Rows(0).Item("C833") & ""
                        PuC834 = sdtR1.Rows(0).Item("C834") & ""
                        PuC835 = sdtR1.Rows(0).Item("C835") & ""
                        PuC836 = sdtR1.Rows(0).Item("C836") & ""
                        PuC837 = sdtR1.Rows(0).Item("C837") & ""
                        PuC838 = sdtR1.Rows(0).Item("C838") & ""
                        PuC839 = sdtR1.Rows(0).Item("C839") & ""
                        PuC840 = sdtR1.Rows(0).Item("C840") & ""
                        PuC841 = sdtR1.Rows(0).Item("C841") & ""
                        PuC842 = sdtR1.Rows(0).Item("C842") & ""
                        '項目金鑰EZTOOL
                        PuC843 = sdtR1.Rows(0).Item("C843") & ""
                        PuC844 = sdtR1.Rows(0).Item("C844") & ""
                        PuC845 = sdtR1.Rows(0).Item("C845") & ""
                        PuC846 = sdtR1.Rows(0).Item("C846") & ""
                        PuC847 = sdtR1.Rows(0).Item("C847") & ""
                        PuC848 = sdtR1.Rows(0).Item("C848") & ""
                        PuC849 = sdtR1.Rows(0).Item("C849") & ""
                        PuC850 = sdtR1.Rows(0).Item("C850") & ""
                        PuC851 = sdtR1.Rows(0).Item("C851") & ""
                        PuC852 = sdtR1.Rows(0).Item("C852") & ""
                        PuC853 = sdtR1.Rows(0).Item("C853") & ""

                        PuC854 = sdtR1.Rows(0).Item("C854") & ""
                        PuC855 = sdtR1.Rows(0).Item("C855") & ""
                        PuC856 = sdtR1.Rows(0).Item("C856") & ""
                        PuC857 = sdtR1.Rows(0).Item("C857") & ""
                        PuC858 = sdtR1.Rows(0).Item("C858") & ""
                        PuC859 = sdtR1.Rows(0).Item("C859") & ""
                        PuC860 = sdtR1.Rows(0).Item("C860") & ""


                        ' IndexOf gives -1 for a missing column, so a table without C861 takes the
                        ' Else path. There only PuC861 is set, as a copy of PuC855, and
                        ' PuC862–PuC870 keep their previous values.
                        If sdtR1.Columns.IndexOf("C861") > 0 Then
                            PuC861 = sdtR1.Rows(0).Item("C861") & ""
                            PuC862 = sdtR1.Rows(0).Item("C862") & ""
                            PuC863 = sdtR1.Rows(0).Item("C863") & ""
                            PuC864 = sdtR1.Rows(0).Item("C864") & ""
                            PuC865 = sdtR1.Rows(0).Item("C865") & ""
                            PuC866 = sdtR1.Rows(0).Item("C866") & ""
                            PuC867 = sdtR1.Rows(0).Item("C867") & ""
                            PuC868 = sdtR1.Rows(0).Item("C868") & ""
                            PuC869 = sdtR1.Rows(0).Item("C869") & ""
                            PuC870 = sdtR1.Rows(0).Item("C870") & ""
                        Else
                            PuC861 = PuC855
                        End If
                        '拆單後有收件人姓名改收件人
                        PuC871 = sdtR1.Rows(0).Item("C871") & ""
                        PuC872 = sdtR1.Rows(0).Item("C872") & ""
                        PuC873 = sdtR1.Rows(0).Item("C873") & ""
                        PuC874 = sdtR1.Rows(0).Item("C874") & ""
                        PuC875 = sdtR1.Rows(0).Item("C875") & ""
                        PuC876 = sdtR1.Rows(0).Item("C876") & ""
                        PuC877 = sdtR1.Rows(0).Item("C877") & ""
                        PuC878 = sdtR1.Rows(0).Item("C878") & ""
                        PuC879 = sdtR1.Rows(0).Item("C879") & ""
                        PuC880 = sdtR1.Rows(0).Item("C880") & ""
                        PuC881 = sdtR1.Rows(0).Item("C881") & ""
                        PuC882 = sdtR1.Rows(0).Item("C882") & ""
                        PuC883 = sdtR1.Rows(0).Item("C883") & ""
                        PuC884 = sdtR1.Rows(0).Item("C884") & ""
                        PuC885 = sdtR1.Rows(0).Item("C885") & ""
                        PuC886 = sdtR1.Rows(0).Item("C886") & ""
                        PuC887 = sdtR1.Rows(0).Item("C887") & ""
                        PuC888 = sdtR1.Rows(0).Item("C888") & ""
                        PuC889 = sdtR1.Rows(0).Item("C889") & ""
                        PuC890 = sdtR1.Rows(0).Item("C890") & ""

                        PuC891 = sdtR1.Rows(0).Item("C891") & ""
                        PuC892 = sdtR1.Rows(0).Item("C892") & ""
                        PuC893 = sdtR1.Rows(0).Item("C893") & ""
                        PuC894 = sdtR1.Rows(0).Item("C894") & ""
                        PuC895 = sdtR1.Rows(0).Item("C895") & ""
                        PuC896 = sdtR1.Rows(0).Item("C896") & ""
                        PuC897 = sdtR1.Rows(0).Item("C897") & ""
                        PuC898 = sdtR1.Rows(0).Item("C898") & ""
                        PuC899 = sdtR1.Rows(0).Item("C899") & ""
                        PuC900 = sdtR1.Rows(0).Item("C900") & ""

                        PuC901 = sdtR1.Rows(0).Item("C901") & ""
                        PuC902 = sdtR1.Rows(0).Item("C902") & ""
                        PuC903 = sdtR1.Rows(0).Item("C903") & ""
                        PuC904 = sdtR1.Rows(0).Item("C904") & ""
                        PuC905 = sdtR1.Rows(0).Item("C905") & ""


                        PuC906 = sdtR1.Rows(0).Item("C906") & ""
                        PuC907 = sdtR1.Rows(0).Item("C907") & ""
                        PuC908 = sdtR1.Rows(0).Item("C908") & ""
                        PuC909 = sdtR1.Rows(0).Item("C909") & ""
                        PuC910 = sdtR1.Rows(0).Item("C910") & ""

                        PuC911 = sdtR1.Rows(0).Item("C911") & ""
                        PuC912 = sdtR1.Rows(0).Item("C912") & ""
                        PuC913 = sdtR1.Rows(0).Item("C913") & ""
                        PuC914 = sdtR1.Rows(0).Item("C914") & ""
                        PuC915 = sdtR1.Rows(0).Item("C915") & ""

                        PuC916 = sdtR1.Rows(0).Item("C916") & ""


                        PuC917 = sdtR1.Rows(0).Item("C917") & ""
                        PuC918 = sdtR1.Rows(0).Item("C918") & ""
                        PuC919 = sdtR1.Rows(0).Item("C919") & ""
                        PuC920 = sdtR1.Rows(0).Item("C920") & ""

                        PuC921 = sdtR1.Rows(0).Item("C921") & ""
                        PuC922 = sdtR1.Rows(0).Item("C922") & ""
                        '圖片資料匯入儲存路徑
                        PuC923 = sdtR1.Rows(0).Item("C923") & ""

                        PuC924 = sdtR1.Rows(0).Item("C924") & ""
                        PuC925 = sdtR1.Rows(0).Item("C925") & ""
                        PuC926 = sdtR1.Rows(0).Item("C926") & ""
                        '商品明細-賣場單號 835
                        PuC927 = sdtR1.Rows(0).Item("C927") & ""
                        PuC928 = sdtR1.Rows(0).Item("C928") & ""
                        PuC929 = sdtR1.Rows(0).Item("C929") & ""

                        PuC930 = sdtR1.Rows(0).Item("C930") & ""
                        PuC931 = sdtR1.Rows(0).Item("C931") & ""
                        PuC932 = sdtR1.Rows(0).Item("C932") & ""
                        PuC933 = sdtR1.Rows(0).Item("C933") & ""
                        PuC934 = sdtR1.Rows(0).Item("C934") & ""


                        PuC935 = sdtR1.Rows(0).Item("C935") & ""
                        PuC936 = sdtR1.Rows(0).Item("C936") & ""
                        PuC937 = sdtR1.Rows(0).Item("C937") & ""
                        PuC938 = sdtR1.Rows(0).Item("C938") & ""
                        PuC939 = sdtR1.Rows(0).Item("C939") & ""


                        PuC940 = sdtR1.Rows(0).Item("C940") & ""

                        PuC941 = sdtR1.Rows(0).Item("C941") & ""
                        PuC942 = sdtR1.Rows(0).Item("C942") & ""
                        PuC943 = sdtR1.Rows(0).Item("C943") & ""
                        PuC944 = sdtR1.Rows(0).Item("C944") & ""
                        PuC945 = sdtR1.Rows(0).Item("C945") & ""


                        PuC946 = sdtR1.Rows(0).Item("C946") & ""
                        PuC947 = sdtR1.Rows(0).Item("C947") & ""
                        PuC948 = sdtR1.Rows(0).Item("C948") & ""
                        PuC949 = sdtR1.Rows(0).Item("C949") & ""
                        PuC950 = sdtR1.Rows(0).Item("C950") & ""

                        PuC951 = sdtR1.Rows(0).Item("C951") & ""
                        PuC952 = sdtR1.Rows(0).Item("C952") & ""
                        PuC953 = sdtR1.Rows(0).Item("C953") & ""
                        PuC954 = sdtR1.Rows(0).Item("C954") & ""
                        PuC955 = sdtR1.Rows(0).Item("C955") & ""


                        PuC956 = sdtR1.Rows(0).Item("C956") & ""
                        PuC957 = sdtR1.Rows(0).Item("C957") & ""
                        PuC958 = sdtR1.Rows(0).Item("C958") & ""
                        PuC959 = sdtR1.Rows(0).Item("C959") & ""
                        PuC960 = sdtR1.Rows(0).Item("C960") & ""
                    Catch ex As Exception
                    End Try
                Else
                    funInsert_TBA001M(DB)
                End If
                ' Rows and schema are dropped once TBA001M has been read, so the later TBA110 fill
                ' starts from an empty table.
                sdtR1.Clear()
                sdtR1.Reset()

                ' PuC26 is promoted from "B" to "A" when PuC107 is "A". The next check does the
                ' same for PuC766. Values of PuC26 other than "B" are left as they are.
                If PuC107 = "A" And PuC26 = "B" Then
                    PuC26 = "A"
                End If

                If PuC766 = "A" And PuC26 = "B" Then
                    PuC26 = "A"
                End If

                If pub_E蝦皮_EZ帳號狀態 = True Then
                    pub_shopee_API_OK = True
                Else
                    pub_shopee_API_OK = False
                    Select Case PuC960
                        Case "A", "C"
                            pub_shopee_API_OK = True
                        Case Else
                            pub_shopee_API_OK = True
                    End Select
                End If

                ' This fixed value overrides whatever C871 held.
                PuC871 = "A"
                ' Only when PuC730 converts to zero through CDBL_X is it replaced, by the Length
                ' of what Fun_GetData returns for the first A01 of TBA011 read through AdoConn1.
                ' If that call returns "ABC123", PuC730 becomes 6.
                If CDBL_X(PuC730) = 0 Then
                    S = ""
                    S = "select top 1 A01 from TBA011"
                    PuC730 = Fun_GetData(AdoConn1, S, False).Length
                End If
                ' Store-level options load after both settings tables. The assignments that follow
                ' in this block run after it, so for the globals they set they are the final
                ' values.
                fun_LoadStoreOption(DB)

                ' The return value of ini_rw is not checked, so PuCBIG is validated whatever it
                ' holds. "A" to "E" are copied to pubfontSizeflag, and any other value, such as
                ' "", "F" or a lower-case "a", gives "B".
                ini_rw("EZTooL_BIG", "BIG", PuCBIG, False, True)
                Select Case PuCBIG
                    Case "A", "B", "C", "D", "E"
                        pubfontSizeflag = PuCBIG
                    Case Else
                        pubfontSizeflag = "B"
                End Select

                ' From here to the end of the Try, several settings are forced regardless of the
                ' database: PuC918, PuC845 and its copy on DB, PuC874, PuC882 and PuC803 are fixed
                ' and PuC927 is set to "A". Edits to those columns therefore have no effect after
                ' loading.
                PuC918 = "B"
                ' The amount rounding takes PuC950 when it is numeric and otherwise inherits
                ' intRound. For example, PuC950 "" with intRound 2 gives intRound_金額 2 and
                ' rewrites PuC950 to "2", so the string and the integer stay consistent.
                If IsNumeric(PuC950) = True Then
                    intRound_金額 = CINT_X(PuC950)
                Else
                    intRound_金額 = intRound
                    PuC950 = intRound.ToString
                End If

                '自動產生出貨日期大於等於9:30表次日-無K金
                PuC845 = "B"
                ' The DB object carries its own copy of this flag, and it is set alongside the
                ' module global so both hold the same value.
                DB.PuC845 = "B"
                PuC874 = "B"
                PuC882 = "B"
                '商品明細-賣場單號 835 == PuC927是否自動帶出來-自動複製
                PuC927 = "A"
                ' Both codes must be "A". PuC841 "A" with PuC842 "B" gives False. The flag is
                ' written to the DB object and to the module-level publeB5GS together so they
                ' never differ after loading.
                If PuC841 = "A" And PuC842 = "A" Then
                    DB.PubleB5GS = True
                    publeB5GS = True
                Else
                    DB.PubleB5GS = False
                    publeB5GS = False
                End If
                PuC803 = "0"
                ' PuC925 "A" and PuC924 "A" each force the same four settings, so either one alone
                ' is enough. Because they run after the earlier PuC26 promotions, PuC26 ends up
                ' "A" in these cases whatever C26 held.
                If PuC925 = "A" Then
                    PuC26 = "A"
                    PuC156 = "A"
                    PuC110 = "B"
                    PuC129 = "A"
                End If
                If PuC924 = "A" Then
                    PuC26 = "A"
                    PuC156 = "A"
                    PuC110 = "B"
                    PuC129 = "A"
                End If
                ' PuC877 values "A" and "C" force PuC26 and PuC108 to "A". Other values leave both
                ' unchanged.
                Select Case PuC877
                    Case "A", "C"
                        '==開啟蝦皮-自動寄信
                        PuC26 = "A"
                        '==更新時忽略未執行完的寄信-每次寄前刷新-送出+取消品項
                        PuC108 = "A"
                End Select
                ' Only PuC836 "A" keeps the PuC945 read from the database. Any other value,
                ' including "", forces PuC945 to "B".
                Select Case PuC836
                    Case "A"

                    Case Else
                        PuC945 = "B"
                End Select
                ' PuC703 is forced to "B" unless PuC956 is exactly "A".
                If PuC956 <> "A" Then
                    PuC703 = "B"
                End If
                ' A PuC909 that CDBL_X converts to zero or a negative number, such as "0" or "-3",
                ' is raised to "1", so later users see a positive value.
                If CDBL_X(PuC909) <= 0 Then
                    PuC909 = "1"
                End If
            Catch ex As Exception
                ' When PubCodeFlag is False, the error is raised to the caller as number 1. That
                ' ends this method, so TBA110 and the grid format are not loaded. When it is True,
                ' a warning box reports missing setting columns, and execution continues with the
                ' TBA110 read using whatever globals were set before the failure.
                If PubCodeFlag = False Then
                    Err.Description = Err.Description
                    Err.Raise(1)
                Else

                    MsgBox_fw("注意!!因版本差異，系統設定有缺欄位，公司測試版訊息。", MsgBoxStyle.OkOnly, "")
                End If
            End Try
        Else
            ' No TBA001 row exists, so nothing is read. The values the globals already hold are
            ' brought into the same ranges as in the read path before the default row is inserted.
            ' intRound is not recalculated here and keeps its prior value for the grid format
            ' below.
            Try
                ' Same normalizations as in the read path: PuC11 must be numeric, PuC13 must be
                ' A–N or Z (otherwise "D"), PuC24 must upper-case to A or B (otherwise "B"), and
                ' PuC32 and PuC33 become "0" unless numeric.
                If IsNumeric(PuC11) = False Then
                    PuC11 = "0"
                End If

                Select Case PuC13
                    Case "A"
                    Case "B"
                    Case "C"
                    Case "D"
                    Case "E"
                    Case "F"
                    Case "G"
                    Case "H"
                    Case "I"
                    Case "J"
                    Case "K"
                    Case "L"
                    Case "M"
                    Case "N"
                    Case "Z"
                    Case Else
                        PuC13 = "D"
                End Select
                Select Case PuC24.ToUpper
                    Case "A" 'O.K
                    Case "B"
                    Case Else
                        PuC24 = "B"
                End Select
                PuC32 = IIf(IsNumeric((PuC32 & "")) = True, (PuC32 & ""), "0")
                PuC33 = IIf(IsNumeric((PuC33 & "")) = True, (PuC33 & ""), "0")

                ' The default TBA001 row is inserted first, and store options load only after it.
                funInsert_TBA001(DB)
                fun_LoadStoreOption(DB)
            Catch ex As Exception
                ' With PubCodeFlag False, a failure here is re-raised to the caller as error 1.
                ' With it True, the failure is swallowed without any message, unlike the read
                ' path, and loading continues with TBA110.
                If PubCodeFlag = False Then
                    Err.Description = Err.Description
                    Err.Raise(1)
                End If

            End Try


        End If

        ' TBA110 is queried through AdoConn1, not DB. It runs on every path that reaches this
        ' point, including after a reported or swallowed failure above.
        S = " Select * from TBA110 "
        'A01-公司代號
        '03-顯示在標題上0
        '04-SA代號-0
        AdoConn1.objCmd.CommandText = S
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(sdtR1)


        If sdtR1.Rows.Count > 0 Then
            ' Only Rows(0) of TBA110 is used, and only when the table has a row. Otherwise the
            ' Pub_TBA110 globals keep their earlier values.
            Pub_TBA110C01 = sdtR1.Rows(0).Item("C01")
            Pub_TBA110C02 = sdtR1.Rows(0).Item("C02")
            Pub_TBA110C03 = sdtR1.Rows(0).Item("C03")
            Pub_TBA110C04 = sdtR1.Rows(0).Item("C04")
            Pub_TBA110C05 = sdtR1.Rows(0).Item("C05")
            Pub_TBA110C06 = sdtR1.Rows(0).Item("C06")
            Pub_TBA110C07 = sdtR1.Rows(0).Item("C07")
            Pub_TBA110C08 = sdtR1.Rows(0).Item("C08")
            Pub_TBA110C09 = sdtR1.Rows(0).Item("C09")
            Pub_TBA110C10 = sdtR1.Rows(0).Item("C10")
            Pub_TBA110C11 = sdtR1.Rows(0).Item("C11")
            ' C12 is the only TBA110 value trimmed, so surrounding spaces in it are dropped before
            ' later comparisons.
            Pub_TBA110C12 = Fun_App10.Trim(sdtR1.Rows(0).Item("C12"))
            Pub_TBA110C13 = sdtR1.Rows(0).Item("C13")
            ' C05, C06, C07, C09, C10 and C11 must be numeric. Anything else, such as "" or "abc",
            ' becomes "0", while "12" is kept.
            If IsNumeric(Pub_TBA110C05) = False Then
                Pub_TBA110C05 = "0"
            End If
            If IsNumeric(Pub_TBA110C06) = False Then
                Pub_TBA110C06 = "0"
            End If
            If IsNumeric(Pub_TBA110C07) = False Then
                Pub_TBA110C07 = "0"
            End If
            If IsNumeric(Pub_TBA110C09) = False Then
                Pub_TBA110C09 = "0"
            End If
            If IsNumeric(Pub_TBA110C10) = False Then
                Pub_TBA110C10 = "0"
            End If
            If IsNumeric(Pub_TBA110C11) = False Then
                Pub_TBA110C11 = "0"
            End If
        End If

        ' PuC714 "B" selects formats that always show intRound decimal places. For example,
        ' intRound 2 formats 1234.5 as "1,234.50". Otherwise "#" places show only the digits
        ' needed, so the same value shows as "1,234.5". intRound values outside 0–4 fall back to
        ' two places in either style.
        If PuC714 = "B" Then
            Select Case intRound
                Case 0

                    PubNumericGrid = "##,##0"
                Case 1

                    PubNumericGrid = "##,##0.0"
                Case 2

                    PubNumericGrid = "##,##0.00"
                Case 3
                    PubNumericGrid = "##,##0.000"
                Case 4
                    PubNumericGrid = "##,##0.0000"
                Case Else
                    PubNumericGrid = "##,##0.00"
            End Select
        Else
            ' With optional places, intRound 3 gives "##,##0.###", so 1234.5 shows as "1,234.5"
            ' and 1234.5678 shows as "1,234.568".
            Select Case intRound
                Case 0

                    PubNumericGrid = "##,##0"
                Case 1

                    PubNumericGrid = "##,##0.#"
                Case 2

                    PubNumericGrid = "##,##0.##"
                Case 3
                    PubNumericGrid = "##,##0.###"
                Case 4
                    PubNumericGrid = "##,##0.####"
                Case Else
                    PubNumericGrid = "##,##0.##"
            End Select
        End If




        ' The caller's table is left empty and without columns, whatever path led here.
        sdtR1.Clear()
        sdtR1.Reset()

    End Sub


End Module
