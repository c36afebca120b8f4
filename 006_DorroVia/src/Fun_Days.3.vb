' Gathers settings and writes them to the database, and provides small helper routines.
' ini_wellcome runs each setting through ini_rw under the "wellcome" section and keeps the
' module-level Pu value when the result is blank. It then writes the merged values to TBA001 and
' to the TBA001WH row of the current warehouse, both in one transaction. fun_GetOptionValue fills
' option globals from the "HAIRClassOption" section of the file at Apppath\puMyININame, using
' fixed defaults for blank entries. The other functions stand alone: a localized weekday name,
' text between two markers, starting a companion executable unless it is already running, a
' 0x-prefixed hex string and a byte count.
Imports System.Security.Cryptography
Imports System.Text

Partial Module Fun_Days
    ''' <summary>
    ''' Returns True only when both updates have run and the transaction has committed. Every Pu
    ''' global touched here may change even on failure, because each one is reassigned before the
    ''' database work starts.
    ''' </summary>
    Function ini_wellcome() As Boolean
        Dim ymemo As String = ""
        Dim puStoreSaleType2, PubItemImageShow2, C11, C13, C19, C21, C22, C714, C24, C26, C36, C15 As String
        Dim C52, C51, C56, C57, C29, C107, C108, C109, C110 As String
        Dim C118, C121, C140, C141, C151, C156, C162, C715, C703, C705, C707, C712, C753, C754, C755, C756, C701 As String
        Dim C161, C116 As String
        Try
            ' The transaction is attached to the shared command object, so both ExecuteNonQuery
            ' calls below belong to it. Commit and Rollback also reach it through
            ' objCmd.Transaction.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            ' Pattern used for every setting: copy the current global into a local, hand it to
            ' ini_rw, then adopt the result only if it is not blank. For example, "" or "  " after
            ' ini_rw leaves the global as it was, while "X" replaces it.
            puStoreSaleType2 = puStoreSaleType
            ini_rw("wellcome", "strC08", puStoreSaleType2, False, True)
            puStoreSaleType = IIf(puStoreSaleType2.Trim = "", puStoreSaleType, puStoreSaleType2)
            ' This one starts from "N" rather than from the global, and its blank fallback comes
            ' from the Boolean PubItemImageShow. The Boolean itself is never reassigned here. Only
            ' the "Y"/"N" string goes into C09.
            PubItemImageShow2 = "N"
            ini_rw("wellcome", "strC09", PubItemImageShow2, False, True)
            If PubItemImageShow2.Trim = "" Then
                If PubItemImageShow Then
                    PubItemImageShow2 = "Y"
                Else
                    PubItemImageShow2 = "N"
                End If
            End If
            C11 = PuC11
            ini_rw("wellcome", "strC11", C11, False, True)
            PuC11 = IIf(C11.Trim = "", PuC11, C11)
            C19 = PuC19
            ini_rw("wellcome", "strC19", C19, False, True)
            PuC19 = IIf(C19.Trim = "", PuC19, C19)
            C21 = PuC21
            ini_rw("wellcome", "strC21", C21, False, True)
            PuC21 = IIf(C21.Trim = "", PuC21, C21)
            C22 = PuC22
            ini_rw("wellcome", "strC22", C22, False, True)
            PuC22 = IIf(C22.Trim = "", PuC22, C22)
            C24 = PuC24
            ini_rw("wellcome", "strC24", C24, False, True)
            PuC24 = IIf(C24.Trim = "", PuC24, C24)
            C714 = PuC714
            ini_rw("wellcome", "strC714", C714, False, True)
            PuC714 = IIf(C714.Trim = "", PuC714, C714)
            C26 = PuC26
            ini_rw("wellcome", "strC26", C26, False, True)
            PuC26 = IIf(C26.Trim = "", PuC26, C26)
            C15 = PuC15
            ini_rw("wellcome", "strC15", C15, False, True)
            PuC15 = IIf(C15.Trim = "", PuC15, C15)
            C107 = PuC107
            ini_rw("wellcome", "strC107", C107, False, True)
            PuC107 = IIf(C107.Trim = "", PuC107, C107)
            C108 = PuC108
            ini_rw("wellcome", "strC108", C108, False, True)
            PuC108 = IIf(C108.Trim = "", PuC108, C108)
            C109 = PuC109
            ini_rw("wellcome", "strC109", C109, False, True)
            PuC109 = IIf(C109.Trim = "", PuC109, C109)
            C703 = PuC703
            ini_rw("wellcome", "strC703", C703, False, True)
            PuC703 = IIf(C703.Trim = "", PuC703, C703)
            C705 = PuC705
            ini_rw("wellcome", "strC705", C705, False, True)
            PuC705 = IIf(C705.Trim = "", PuC705, C705)
            C707 = PuC707
            ini_rw("wellcome", "strC707", C707, False, True)
            PuC707 = IIf(C707.Trim = "", PuC707, C707)
            C712 = PuC712
            ini_rw("wellcome", "strC712", C712, False, True)
            PuC712 = IIf(C712.Trim = "", PuC712, C712)
            C753 = PuC753
            ini_rw("wellcome", "strC753", C753, False, True)
            PuC753 = IIf(C753.Trim = "", PuC753, C753)
            C754 = PuC754
            ini_rw("wellcome", "strC754", C754, False, True)
            PuC754 = IIf(C754.Trim = "", PuC754, C754)
            C755 = PuC755
            ini_rw("wellcome", "strC755", C755, False, True)
            PuC755 = IIf(C755.Trim = "", PuC755, C755)
            C756 = PuC756
            ini_rw("wellcome", "strC756", C756, False, True)
            PuC756 = IIf(C756.Trim = "", PuC756, C756)
            C701 = PuC701
            ini_rw("wellcome", "strC701", C701, False, True)
            PuC701 = IIf(C701.Trim = "", PuC701, C701)
            C36 = PuC36
            ini_rw("wellcome", "strC36", C36, False, True)
            PuC36 = IIf(C36.Trim = "", PuC36, C36)
            C52 = PuC52
            ini_rw("wellcome", "strC52", C52, False, True)
            PuC52 = IIf(C52.Trim = "", PuC52, C52)
            C51 = PuC51
            ini_rw("wellcome", "strC51", C51, False, True)
            PuC51 = IIf(C51.Trim = "", PuC51, C51)
            C56 = PuC56
            ini_rw("wellcome", "strC56", C56, False, True)
            PuC56 = IIf(C56.Trim = "", PuC56, C56)
            C57 = PuC57
            ini_rw("wellcome", "strC57", C57, False, True)
            PuC57 = IIf(C57.Trim = "", PuC57, C57)
            C29 = PuC29
            ini_rw("wellcome", "strC29", C29, False, True)
            PuC29 = IIf(C29.Trim = "", PuC29, C29)

            ' No WHERE clause is added, so the SET applies to every row of TBA001.
            ymemo = " Update TBA001 Set "
            ' Placeholders {0}–{15} are filled through SqlInsert. C60 always gets the fixed value
            ' "B". The text columns from C36 on are spliced straight into the format string, with
            ' each single quote doubled, so O'Neil is stored from 'O''Neil'.
            ymemo = ymemo & String.Format("C08={0},C09={1},C11={2},C19={3},C21={4},C22={5},C24={6},C26={7},C60={8},C107={9},C108={10},C109={11},C703={12},C705={13},C707={14},C712={15},C36='" & (PuC36 & "").Replace("'", "''") & "',C52='" & (PuC52 & "").Replace("'", "''") & "',C56='" & (PuC56 & "").Replace("'", "''") & "',C57='" & (PuC57 & "").Replace("'", "''") & "',C29='" & (PuC29 & "").Replace("'", "''") & "',C701='" & (PuC701 & "").Replace("'", "''") & "',C753='" & (PuC753 & "").Replace("'", "''") & "',C754='" & (PuC754 & "").Replace("'", "''") & "',C755='" & (PuC755 & "").Replace("'", "''") & "'", SqlInsert(puStoreSaleType & "", False), SqlInsert(PubItemImageShow2 & "", False), SqlInsert(PuC11 & "", False), SqlInsert(PuC19 & "", False), SqlInsert(PuC21 & "", False), SqlInsert(PuC22 & "", False), SqlInsert(PuC24 & "", False), SqlInsert(PuC26 & "", False), SqlInsert("B", False), SqlInsert(PuC107 & "", False), SqlInsert(PuC108 & "", False), SqlInsert(PuC109 & "", False), SqlInsert(PuC703 & "", False), SqlInsert(PuC705 & "", False), SqlInsert(PuC707 & "", False), SqlInsert(PuC712 & "", False))
            ' TBA001 is updated before the second group of settings is read. An error after this
            ' point still rolls the first update back, because it is in the same transaction.
            AdoConn1.objCmd.CommandText = ymemo
            AdoConn1.objCmd.ExecuteNonQuery()

            '銷售憑證連續編_發票章頭 4 300141 125
            C13 = PuC13
            ini_rw("wellcome", "strC13", C13, False, True)
            PuC13 = IIf(C13.Trim = "", PuC13, C13)
            '銷售憑證連續編_發票章尾 109 300270 125
            C110 = PuC110
            ini_rw("wellcome", "strC110", C110, False, True)
            PuC110 = IIf(C110.Trim = "", PuC110, C110)
            '客戶 116 300277 121
            C118 = PuC118
            ini_rw("wellcome", "strC118", C118, False, True)
            PuC118 = IIf(C118.Trim = "", PuC118, C118)
            '供應商 121 300282 121
            C121 = PuC121
            ini_rw("wellcome", "strC121", C121, False, True)
            PuC121 = IIf(C121.Trim = "", PuC121, C121)
            '營收人員 129 300290 125
            C140 = PuC140
            ini_rw("wellcome", "strC140", C140, False, True)
            PuC140 = IIf(C140.Trim = "", PuC140, C140)
            '成本人員 130 300291 125
            C141 = PuC141
            ini_rw("wellcome", "strC141", C141, False, True)
            PuC141 = IIf(C141.Trim = "", PuC141, C141)
            '廠牌 131 300292 121
            C151 = PuC151
            ini_rw("wellcome", "strC151", C151, False, True)
            PuC151 = IIf(C151.Trim = "", PuC151, C151)
            '庫別 138 300300 143
            C156 = PuC156
            ini_rw("wellcome", "strC156", C156, False, True)
            PuC156 = IIf(C156.Trim = "", PuC156, C156)
            '書別 145 30 0307
            C162 = PuC162
            ini_rw("wellcome", "strC162", C162, False, True)
            PuC162 = IIf(C162.Trim = "", PuC162, C162)
            '採購憑證連續編_入庫單備註 147 300309 211
            C715 = PuC715
            ini_rw("wellcome", "strC715", C715, False, True)
            PuC715 = IIf(C715.Trim = "", PuC715, C715)
            'C161 供應商出貨標註
            C161 = PuC161
            ini_rw("wellcome", "strC161", C161, False, True)
            PuC161 = IIf(C161.Trim = "", PuC161, C161)
            ' Same blank-keeps-global rule as above for the values that go to TBA001WH.
            C116 = PuC116
            ini_rw("wellcome", "strC116", C116, False, True)
            PuC116 = IIf(C116.Trim = "", PuC116, C116)
            ymemo = " Update TBA001WH Set "
            ' C13 to C162 go through SqlInsert. C161 is quoted inline with single quotes doubled,
            ' the same way as the TBA001 text columns.
            ymemo = ymemo & String.Format("C13={0},C110={1},C118={2},C121={3},C140={4},C141={5},C151={6},C156={7},C162={8},C161='" & (PuC161 & "").Replace("'", "''") & "'", SqlInsert(PuC13 & "", False), SqlInsert(PuC110 & "", False), SqlInsert(PuC118 & "", False), SqlInsert(PuC121 & "", False), SqlInsert(PuC140 & "", False), SqlInsert(PuC141 & "", False), SqlInsert(PuC151 & "", False), SqlInsert(PuC156 & "", False), SqlInsert(PuC162 & "", False))
            ' Only the TBA001WH row whose A01 matches PuWarehouse is changed. If no row matches,
            ' the statement affects nothing and the commit still happens.
            ymemo = ymemo & " where A01='" & (PuWarehouse & "").Replace("'", "''") & "'"
            AdoConn1.objCmd.CommandText = ymemo
            AdoConn1.objCmd.ExecuteNonQuery()
            ' Reached only after both statements have succeeded. Any exception skips it and goes
            ' to the Rollback below.
            AdoConn1.objCmd.Transaction.Commit()
            ini_wellcome = True
        Catch ex As Exception
            ' Undoes both database updates. The globals reassigned earlier in the Try keep their
            ' new values.
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ' The error text is built by ErrStr from the exception and the Err object, then shown
            ' through MsgBox_fw with an OK button.
            MsgBox_fw(ErrStr(ex, Err, False), MsgBoxStyle.OkOnly, "")
            ini_wellcome = False
        End Try
    End Function
    ''' <summary>
    ''' Returns "" for any text IsDate rejects, so callers can pass unchecked input.
    ''' </summary>
    Function funWeekday(ByVal strDay As String) As String
        If IsDate(strDay) Then
            ' With FirstDayOfWeek.Sunday, Weekday returns 1 for Sunday through 7 for Saturday.
            ' Each value maps to a LanguageText id, for example a Wednesday date gives 4 and looks
            ' up "1419".
            Select Case Weekday(CDate(strDay), FirstDayOfWeek.Sunday)
                Case 1
                    funWeekday = MBastIn.LanguageText("1423", "")
                Case 2
                    funWeekday = MBastIn.LanguageText("1417", "")
                Case 3
                    funWeekday = MBastIn.LanguageText("1418", "")
                Case 4
                    funWeekday = MBastIn.LanguageText("1419", "")
                Case 5
                    funWeekday = MBastIn.LanguageText("1420", "")
                Case 6
                    funWeekday = MBastIn.LanguageText("1421", "")
                Case 7
                    funWeekday = MBastIn.LanguageText("1422", "")
                Case Else
                    funWeekday = ""
            End Select
        Else
            funWeekday = ""
        End If
    End Function 'Sun=星期日:1423  Mon=星期一:1417  Tues=星期二:1418  Wed=星期三:1419  Thurs=星期四:1420  Fri=星期五:1421  Sat=星期六:1422
    ''' <summary>
    ''' Returns the text strictly between the first occurrence of str1 and the first occurrence of
    ''' str2 in sou1.
    ''' </summary>
    Function CH_MID(ByRef sou1 As String, ByVal str1 As String, ByVal str2 As String) As String
        Dim C As Integer = 0
        Dim e As Integer = 0
        Dim Ans As String = ""
        C = sou1.IndexOf(str1)
        e = sou1.IndexOf(str2)
        ' The gap is 0 or 1 when the markers are adjacent or coincide, and the result is then
        ' empty. Example: in "ab" with "a" and "b", C=0 and e=1, which gives "".
        If Math.Abs(e - C) <= 1 Then
            Ans = ""
        Else
            ' The start is C+1, so exactly one character is skipped after the index of str1.
            ' Example: "x[ab]y" with "[" and "]" gives C=1 and e=4, so Substring(2, 2) = "ab".
            Ans = sou1.Substring((C + 1), (e - C - 1))
        End If
        CH_MID = Ans
    End Function
    ''' <summary>
    ''' Returns a user-facing message when a process with this name already exists. Otherwise it
    ''' returns "", whether or not a launch was attempted or succeeded.
    ''' </summary>
    Public Function prvfunLoadExe(ByVal rExeName As String, Optional ByVal cBVFlag As String = "") As String
        ' GetProcessesByName compares against process names without the ".exe" extension, so
        ' rExeName is given in that form.
        If System.Diagnostics.Process.GetProcessesByName(rExeName).Length >= 1 Then
            prvfunLoadExe = "程式:" & rExeName & " 已經啟動!!" & strNewLine2 & "PS.可找尋程式是否縮小在右下角。"
        Else
            Try
                Dim chkflag As Boolean = False
                ' The match ignores case because both sides are uppercased. A name not listed
                ' below starts nothing and still returns "".
                Select Case rExeName.ToUpper
                    Case "ELRALIO".ToUpper
                        Try
                            ' First tries the quoted full path under Apppath; the quotes keep a
                            ' path containing spaces intact. Style 4 is AppWinStyle.NormalNoFocus,
                            ' so the window opens without taking focus.
                            Shell("""" & Fun_Days.Apppath & "\ELRALIO.exe""", 4)
                            chkflag = True
                        Catch ex As Exception
                            chkflag = False
                        End Try
                        ' The fallback passes the bare name, which Shell resolves through the
                        ' system search path.
                        If chkflag = False Then
                            Try
                                Shell("ELRALIO ", 4)
                                chkflag = True
                            Catch ex As Exception
                                chkflag = False
                            End Try
                        End If
                    Case "EZTOOLOPTION".ToUpper
                        Try
                            ' cBVFlag is passed as a command-line argument in both attempts. When
                            ' it is empty, only a trailing space is added.
                            Shell("""" & Fun_Days.Apppath & "\EZTOOLOPTION.exe"" " & cBVFlag, 4)
                            chkflag = True
                        Catch ex As Exception
                            chkflag = False
                        End Try
                        If chkflag = False Then
                            Try
                                Shell("EZTOOLOPTION " & cBVFlag, 4)
                                chkflag = True
                            Catch ex As Exception
                                chkflag = False
                            End Try
                        End If
                    Case "DorroViaCuUp".ToUpper
                        Try
                            ' Path.Combine builds the same Apppath-based path that the other cases
                            ' build by concatenation.
                            Shell("""" & IO.Path.Combine(Fun_Days.Apppath, "DorroViaCuUp.exe") & """", 4)
                            chkflag = True
                        Catch ex As Exception
                            chkflag = False
                        End Try
                        If chkflag = False Then
                            Try
                                Shell("DorroViaCuUp ", 4)
                                chkflag = True
                            Catch ex As Exception
                                chkflag = False
                            End Try
                        End If
                    Case "EZCuSys".ToUpper
                        Try
                            ' Only the bare-name form is tried, with PubLoginID followed by
                            ' "/+/END" as the argument. Any failure is ignored.
                            Shell(String.Format("EZCuSys {0}/+/END", PubLoginID), 4)
                        Catch ex As Exception

                        End Try
                End Select
            Catch ex As Exception

            End Try
            prvfunLoadExe = ""
        End If

    End Function
    ''' <summary>
    ''' Each lookup reads a key from the "HAIRClassOption" section of the file at
    ''' Apppath\puMyININame.
    ''' </summary>
    Sub fun_GetOptionValue()
        Dim vptmp As String

        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "100")
        ' puEmpMax becomes 10 only for a numeric value whose Int is 10, so "10" or "10.7" gives
        ' 10. Anything else, including non-numeric text, gives 20.
        If IsNumeric(vptmp) Then
            If Int(vptmp) = 10 Then
                puEmpMax = 10
            Else
                puEmpMax = 20
            End If
        Else
            puEmpMax = 20
        End If

        ' Each group reads its name key first. When that is blank, all three globals get fixed
        ' defaults and the help and type keys are not read at all. Otherwise help and type come
        ' from the keys one and two higher, here "202" and "203".
        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "201")
        If vptmp.Trim = "" Then
            puASName = "S" : puASHelp = "未定義" : puASType = "A"
        Else
            puASName = vptmp
            puASHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "202")
            puASType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "203")
        End If
        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "211")
        If vptmp.Trim = "" Then
            puACName = "C" : puACHelp = "未定義" : puACType = "A"
        Else
            puACName = vptmp
            puACHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "212")
            puACType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "213")
        End If

        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "221")
        If vptmp.Trim = "" Then
            ' This default group takes its help text from Fun_frmAuto.fw instead of the fixed
            ' string used by the other groups.
            puAPName = "P" : puAPHelp = Fun_frmAuto.fw("[!a-z][!0-9][!A-Z]") : puAPType = "A"
        Else
            puAPName = vptmp
            puAPHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "222")
            puAPType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "223")
        End If

        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "231")
        If vptmp.Trim = "" Then
            puAAName = "?" : puAAHelp = "未定義" : puAAType = "A"
        Else
            puAAName = vptmp
            puAAHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "232")
            puAAType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "233")
        End If

        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "241")
        If vptmp.Trim = "" Then
            puABName = "?" : puABHelp = "未定義" : puABType = "A"
        Else
            puABName = vptmp
            puABHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "242")
            puABType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "243")
        End If

        ' Groups keyed from 301 upward default their type to "E", while the 2xx groups above
        ' default it to "A".
        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "301")
        If vptmp.Trim = "" Then
            puESName = "S" : puESHelp = "未定義" : puESType = "E"
        Else
            puESName = vptmp
            puESHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "302")
            puESType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "303")
        End If

        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "311")
        If vptmp.Trim = "" Then
            puEPName = "P" : puEPHelp = "未定義" : puEPType = "E"
        Else
            puEPName = vptmp
            puEPHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "312")
            puEPType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "313")
        End If

        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "321")
        If vptmp.Trim = "" Then
            puETName = "T" : puETHelp = "未定義" : puETType = "E"
        Else
            puETName = vptmp
            puETHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "322")
            puETType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "323")
        End If

        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "331")
        If vptmp.Trim = "" Then
            puEDName = "?" : puEDHelp = "未定義" : puEDType = "E"
        Else
            puEDName = vptmp
            puEDHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "332")
            puEDType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "333")
        End If

        vptmp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "341")
        If vptmp.Trim = "" Then
            puEEName = "?" : puEEHelp = "未定義" : puEEType = "E"
        Else
            puEEName = vptmp
            puEEHelp = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "342")
            puEEType = fun_Module1.Ini_Key_get(Fun_Days.Apppath & "\" & puMyININame, "HAIRClassOption", "343")
        End If

    End Sub
    ''' <summary>
    ''' Writes "0x" followed by two lowercase hex digits for each of the first Length bytes. For
    ''' example, {10, 255} with Length 2 gives "0x0aff", and Length 0 gives just "0x". Length must
    ''' not exceed the array size, or the index goes out of range.
    ''' </summary>
    Function ByteArrayToHexString(ByVal bytearray() As Byte, ByVal Length As Integer) As String
        Dim builder1 = New StringBuilder("0x")
        Dim index = 0

        Do While (index < Length)
            builder1.Append(String.Format("{0:x2}", bytearray((index))))
            index = (index + 1)
        Loop
        ByteArrayToHexString = builder1.ToString
    End Function
    ''' <summary>
    ''' Counts bytes, not characters, under Encoding.Default. A character outside single-byte range
    ''' can therefore count as more than one, and the total depends on the default encoding of the
    ''' running platform.
    ''' </summary>
    Function ByteCount(ByVal instr As String) As Integer
        Dim byteString() As Byte
        byteString = System.Text.Encoding.Default.GetBytes(instr)
        ByteCount = byteString.Length
    End Function
End Module
