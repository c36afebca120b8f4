' Helpers for one Partial Module: they filter product tables by a number parsed out of text, run
' the customer and item lookup dialogs, and seed empty grid tables with one default row. They also
' count open purchase orders for a reminder message, and check whether two paired-discount item
' sets overlap. The overlap check works on a CK column. comp_ck_comp1 copies the current set into
' tb1 with CK "N". comp_ck_comp3 then walks the other sets in tb2, using comp_ck_cls_tb to reset
' marks and comp_ck_comp4 to test whether every row is marked.
Imports System.Drawing.Printing
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Drawing2D
Imports System.Text.Encoding

Partial Module Fun_App
    ''' <summary>
    ''' Shared caption for column 5 of the customer lookup, read by cusqryhead. It must be set
    ''' before that call; otherwise the caption is empty.
    ''' </summary>
    Public Pub_ValueCard_name As String

    ''' <summary>
    ''' 依條件 type 過濾
    ''' </summary>
    ''' <param name="colname">A01,C01,C09,Qty</param>
    Public Sub pro_find_data(ByRef tb1 As DataTable, colname As String, bt1 As String, bt2 As String)
        Dim i As Integer
        ' Only when both bounds are numeric is anything done; otherwise tb1 is left untouched. The
        ' table must already have a num1 column to receive the parsed value.
        If IsNumeric(bt1) And IsNumeric(bt2) Then
            For i = 0 To tb1.Rows.Count - 1
                ' A01 parses digits from 商品代碼 and C01 parses digits or dots from 商品名稱. C09 takes
                ' 售價 directly, and Qty allows digits, dot and minus in 庫存. Any other colname
                ' leaves num1 as it was, but the filter below still runs.
                Select Case colname
                    Case "A01"
                        tb1.Rows(i).Item("num1") = CDBL_X(str_findnum(tb1.Rows(i).Item("商品代碼").ToString, "A01"))

                    Case "C01"
                        tb1.Rows(i).Item("num1") = CDBL_X(str_findnum(tb1.Rows(i).Item("商品名稱").ToString, "C01"))
                    Case "C09"
                        tb1.Rows(i).Item("num1") = CDBL_X(tb1.Rows(i).Item("售價"))
                    Case "Qty"
                        tb1.Rows(i).Item("num1") = CDBL_X(str_findnum(tb1.Rows(i).Item("庫存").ToString, "Qty"))
                End Select

            Next
            ' The bounds are pasted straight into the filter. With bt1 "10" and bt2 "20" it reads
            ' "num1 >= 10 and num1 <=20", and both ends are inclusive.
            tb1.DefaultView.RowFilter = "num1 >= " & bt1 & " and num1 <=" & bt2
            tb1.DefaultView.Sort = "num1"
            ' tb1 is ByRef, so the caller's variable now points at a new, sorted, filtered table
            ' rather than the original.
            tb1 = tb1.DefaultView.ToTable.Copy
        End If
    End Sub

    ''' <summary>
    ''' Returns the last run of allowed characters in ostr, or "" if that run is not numeric. For
    ''' example, "AB12C34" with A01 gives "34", and "qty-2.5pcs" with Qty gives "-2.5".
    ''' </summary>
    Private Function str_findnum(ostr As String, colname As String) As String
        Dim i As Integer
        Dim c() As Char = ostr.ToCharArray()
        Dim lastuu As String = ""
        Dim startj As Boolean = False
        ' Scanning starts at the last character and each match is prepended, so the run keeps its
        ' order. An empty string gives UBound -1, so the loop never runs and "" is returned.
        i = UBound(c)
        Do While i >= 0

            Select Case colname
                Case "Qty"
                    ' Non-matching characters before the run starts are skipped. The first
                    ' non-matching character after the run has started ends the scan.
                    If IsNumeric(c(i)) Or CStr(c(i)) = "." Or CStr(c(i)) = "-" Then
                        lastuu = c(i).ToString + lastuu
                        startj = True
                        GoTo c1
                    Else
                        If startj Then
                            GoTo exitdo
                        Else
                            GoTo c1
                        End If
                    End If
                Case "C01", "C09"
                    If IsNumeric(c(i)) Or CStr(c(i)) = "." Then
                        lastuu = c(i).ToString + lastuu
                        startj = True
                        GoTo c1
                    Else
                        If startj Then
                            GoTo exitdo
                        Else
                            GoTo c1
                        End If

                    End If
            End Select

            ' This digits-only block runs for colnames not handled above, such as A01, because
            ' those cases jump to c1 and never reach it.
            If IsNumeric(c(i)) Then
                lastuu = c(i).ToString + lastuu
                startj = True
            Else
                If startj Then
                    GoTo exitdo
                End If
            End If
c1:
            i -= 1
        Loop

exitdo:
        ' A run like "1.2.3" is collected whole but is not numeric, so "" is returned.
        If IsNumeric(lastuu) Then
            str_findnum = lastuu
        Else
            str_findnum = ""
        End If

    End Function
    Public Sub vip_show(ByRef cFlag2 As String, ByRef lblLate As Label, ByRef sdtR1 As DataTable, ByRef TxtC04 As TextBox, ByRef formx As Form)
        ' An empty TxtC04 clears the warning label and leaves cFlag2 unchanged. Otherwise sdtR1
        ' must have at least one row.
        If TxtC04.Text.Trim = "" Then
            lblLate.Text = "" '清掉
            Exit Sub
        End If

        lblLate.Text = ""
        '顯示會員期限
        If Trim(sdtR1.Rows(0).Item("C36")) <> "" Or Trim(sdtR1.Rows(0).Item("C38")) <> "" Then
            ' cFlag2 is appended to and never reset here, so the caller decides where the text
            ' starts.
            cFlag2 = cFlag2 & fw("(會員) ") & Trim(sdtR1.Rows(0).Item("C36")) & Space(2) & Trim(sdtR1.Rows(0).Item("C38")) & Space(2)

            Try
                ' The member warning shows only when C38 converts to a date earlier than Cdays().
                If System.Convert.ToDateTime(sdtR1.Rows(0).Item("C38")) < Cdays() Then
                    lblLate.Visible = True
                    lblLate.Text = fw("會員卡過期")
                End If
            Catch ex As Exception
                ' A C38 that does not convert to a date clears the label instead of raising an
                ' error.
                lblLate.Text = ""
            End Try

        End If
        '貴賓
        If Trim(sdtR1.Rows(0).Item("C37")) <> "" Or Trim(sdtR1.Rows(0).Item("C39")) <> "" Then
            ' The VIP block runs independently of the member block, so both card texts can be
            ' appended.
            cFlag2 = cFlag2 & fw("(貴賓) ") & Trim(sdtR1.Rows(0).Item("C37")) & Space(2) & Trim(sdtR1.Rows(0).Item("C39")) & Space(2)
            Try
                If System.Convert.ToDateTime(sdtR1.Rows(0).Item("C39")) < Cdays() Then
                    ' If the member warning is already showing, the VIP warning is appended after
                    ' a comma, giving both messages in one label.
                    If lblLate.Text = "" Then
                        lblLate.Visible = True
                        lblLate.Text = fw("貴賓卡過期")
                    Else
                        lblLate.Visible = True
                        lblLate.Text = fw(lblLate.Text & "，貴賓卡過期")
                    End If
                End If
            Catch ex As Exception
                ' A C39 that fails conversion clears the label, including any member warning set
                ' above.
                lblLate.Text = ""
            End Try

        End If

    End Sub

    Public Sub itemqryhead(ByRef aRet() As String,
                           ByRef aSelFlag() As String,
                           ByRef lRet As Boolean,
                           ByRef tb_r As DataTable,
                           ByRef formx As Form,
                           Optional ByRef tx1 As String = "",
                           Optional ByRef tx2 As String = "",
                           Optional ByVal cshowC51 As Boolean = False)
        ' ReDim without Preserve discards whatever the caller passed, so the arrays always come
        ' back sized 7 and 5.
        ReDim aRet(6)
        ReDim aSelFlag(4)
        aRet(1) = ""
        aRet(2) = ""
        aRet(3) = ""

        Dim ff As New frmItemQuest
        ff.Owner = formx
        ' The dialog fills aRet and aSelFlag and reports through lRet. It is closed and disposed
        ' straight after the call.
        lRet = ff.gHelp(aRet, aSelFlag, tb_r, tx1, tx2, cshowC51)
        ff.Close()
        ff.Dispose()
    End Sub
    Public Sub cusqryhead(ByRef cFname() As String, ByRef leColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByRef lRet As Boolean, ByRef cHname As String, ByRef cnStr As String,
                          Optional ByRef owner1 As Form = Nothing,
                          Optional ByVal aLikeColName() As String = Nothing,
                          Optional ByVal aLikeColValue() As String = Nothing,
                           Optional ByVal key_word As String = "",
                          Optional ByVal opt_le_cardnumeric As Boolean = False,
                           Optional ByVal opt_le_餘額提醒欄位 As Boolean = False,
                           Optional CustomerNum As String = "")
        ' Captions and widths use indexes 1 to 11, matching the 11 columns of the SELECT below in
        ' order. For example, 顧客代碼 is A01 and 付款方式 is C57.
        cHname = fw("顧客") & MBastIn.LanguageText("1298", "")
        ReDim cFname(11)
        ReDim leColLen(11)
        ReDim aRet(11)
        ReDim aSelFlag(25)
        cFname(1) = fw("顧客代碼")
        ' The string "1.5" is converted to the Double 1.5 on assignment, so column 1 is one and a
        ' half times the default width.
        leColLen(1) = "1.5"
        cFname(2) = fw("顧客名稱")
        leColLen(2) = "1"
        cFname(3) = fw("行動電話")
        leColLen(3) = "1"
        cFname(4) = fw("住宅(電)")
        leColLen(4) = "1"
        cFname(5) = Pub_ValueCard_name & ""
        leColLen(5) = "1"
        cFname(6) = fw("生日")
        leColLen(6) = "1"
        cFname(7) = fw("服務員")
        leColLen(7) = "1"
        cFname(8) = fw("自行編號")
        leColLen(8) = "1"
        cFname(9) = fw("累計消費")
        leColLen(9) = "1"
        cFname(10) = fw("累計消費次")
        leColLen(10) = "1"
        cFname(11) = fw("付款方式")
        leColLen(11) = "1"

        ' 累計消費 is C35 rounded to intRound digits. 累計消費次 is the constant 0.
        cnStr = " Select A01,C02,C08,C07,C01,C04,C24,C17,round(C35," & intRound & ") as 累計消費 "
        cnStr &= ",0 as 累計消費次,C57  "
        cnStr &= " from TBA037 "
        ' Each name in aLikeColName is paired with the value at the same index, so aLikeColValue
        ' must be at least as long. The conditions are ANDed, each as a contains-match, e.g. C02
        ' like '%Lee%'.
        If aLikeColName IsNot Nothing And aLikeColValue IsNot Nothing Then
            cnStr = cnStr & " where 1=1 "
            For i As Integer = 0 To aLikeColName.Length - 1
                cnStr &= " and " & aLikeColName(i) & " like " & SqlInsert("%" & aLikeColValue(i) & "%", False)
            Next
        Else
            ' With no search arrays the condition 1=0 returns no rows, so the dialog opens empty.
            cnStr = cnStr & " where 1=0 "
        End If
        Dim ff As New frmCusomerQuest
        If owner1 Is Nothing Then
            ff.Owner = Nothing
        Else
            ff.Owner = owner1
        End If
        sub_FormLoadMose(False)
        ' The dialog gets the caption, SQL and column layout and fills aRet and aSelFlag. Its
        ' Boolean result goes to lRet.
        lRet = ff.gHelp(cHname, cnStr, cFname, leColLen, aRet, aSelFlag,
                        aLikeColName, aLikeColValue, key_word, opt_le_cardnumeric, opt_le_餘額提醒欄位, CustomerNum)

    End Sub

    '要顯示的 dg2 欄位  
    Public Sub mydt2_new(ByRef mydt2 As DataTable)
        ' A row is added only when the table is empty, so the grid always has one blank line to
        ' edit. The table must already define every column named here.
        If mydt2.Rows.Count <= 0 Then
            Dim jjrow As DataRow = mydt2.NewRow
            jjrow("G1D") = "DL"
            jjrow("C01") = ""
            jjrow("C01Name") = ""
            jjrow("C02") = 0
            jjrow("C03") = 0
            ' C07 starts at 100 and C22 at 1. C20 takes the value of Fun_Days.ctime4(0, "").
            jjrow("C07") = 100
            jjrow("C09") = ""
            jjrow("C10") = ""
            jjrow("C15") = "" '期間起
            jjrow("C15Name") = ""
            jjrow("C17") = ""
            jjrow("C04") = ""
            jjrow("C04Name") = ""
            jjrow("C18") = ""
            jjrow("C19") = ""
            jjrow("C20") = Fun_Days.ctime4(0, "") '期間迄
            jjrow("C21") = 0
            jjrow("C22") = 1
            jjrow("C23") = 0
            jjrow("A03") = 0
            jjrow("G1Flag") = ""
            jjrow("DefAmt") = 0
            mydt2.Rows.Add(jjrow)
        End If
    End Sub

    Public Sub mydt3_new(ByRef mydt3 As DataTable)

        ' As in mydt2_new, an empty table gets exactly one default row, with C06 at 100 and C13
        ' from Fun_Days.ctime4.
        If mydt3.Rows.Count <= 0 Then
            Dim jjrow As DataRow = mydt3.NewRow
            jjrow("G2D") = "DL"
            jjrow("G2Image") = Nothing
            jjrow("C01") = ""
            jjrow("C01Name") = ""

            jjrow("C02") = 0
            jjrow("Unit") = ""
            jjrow("C03") = 0
            jjrow("C04") = 0
            jjrow("C06") = 100
            jjrow("C07") = ""
            jjrow("C08") = ""
            jjrow("C10") = ""
            jjrow("C05") = "" '期間起
            jjrow("C05Name") = ""
            jjrow("kindid") = ""
            jjrow("staffp") = 0
            jjrow("C11") = ""
            jjrow("C12") = ""
            jjrow("C13") = Fun_Days.ctime4(0, "") '期間迄
            jjrow("C14") = 0
            jjrow("C15") = 0
            jjrow("C16") = 0
            jjrow("A03") = 0
            jjrow("G2Flag") = ""
            jjrow("C17") = ""
            jjrow("C17List") = ""
            jjrow("inv") = 0
            jjrow("ord") = 0
            jjrow("pur") = 0
            jjrow("DefAmt") = 0
            jjrow("C19") = ""
            jjrow("C20") = ""
            jjrow("C21") = ""
            jjrow("C22") = ""
            jjrow("C23") = ""
            jjrow("C24") = 0
            jjrow("C25") = 0


            mydt3.Rows.Add(jjrow)
        End If
    End Sub
    ''' <summary>
    ''' pur_int returns the sum of three order counts, and refmsg the reminder text. False means an
    ''' exception occurred, and the outputs then hold whatever was counted before it.
    ''' </summary>
    Public Function show_tbb022(ByRef pur_int As Integer, ByRef refmsg As String) As Boolean
        Dim mstrsql As String = ""
        Dim bb1 As New DataTable
        Dim uu4 As String = ""
        Dim ckDate_flag As Boolean = False
        Dim Combomonth As String = "", Combomonth1 As String = ""
        Dim tempint2 As Integer = 0
        Dim cmsg As String = ""
        Dim d1, d2 As String

        d1 = Cdays()
        pur_int = 0
        refmsg = ""
        Try
            ' If ckDate has never been stored, defaults are written first: Combomonth "3",
            ' Combomonth1 empty and ckDate True. The settings are then read back.
            ini_rw("frmItemList13", "ckDate", uu4, False, True)
            If uu4.Trim = "" Then
                ini_rw("frmItemList13", "Combomonth", "3", True, True)
                ini_rw("frmItemList13", "Combomonth1", "", True, True)
                ini_rw("frmItemList13", "ckDate", True, True, True)
            End If
            ini_rw("frmItemList13", "ckDate", ckDate_flag, False, True)
            ini_rw("frmItemList13", "Combomonth", Combomonth, False, True)
            ini_rw("frmItemList13", "Combomonth1", Combomonth1, False, True)

            cmsg = " {0} 張採購單未到貨"
            ' With Combomonth set, d2 starts three months before Cdays() and is passed with d1 and
            ' the Combomonth count to month_between. Without it, the range starts at 2000/01/01.
            If Combomonth <> "" Then
                d2 = FormatDay(DateAdd(DateInterval.Month, -3, CDate(Cdays)), "yyyy/MM/dd")
                month_between(Cdays(), CInt(CDBL_X(Combomonth)), d2, d1, True)
            Else
                d2 = "2000/01/01"
            End If

            mstrsql = " select distinct a.A01"
            mstrsql &= " from TBB022 a inner join TBB023 b on a.A01=b.A01 and a.A02=b.A02 "
            ' An order is counted once, via distinct A01, if any detail line has C06 below C03 and
            ' the header's C06 is not 'Y'.
            mstrsql &= " where b.C06 < b.C03  and a.C06 <> 'Y' "
            mstrsql &= " and a.C01  between '" & d2 & "' and  '" & d1 & "'"
            ' The warehouse filters narrow every query the same way: an IN list when
            ' PuWarehouse_InWhId_sql is set, and a single warehouse when PuC109 is "B".
            If Trim(PuWarehouse_InWhId_sql) <> "" Then
                mstrsql &= " and a.C09 In(" & PuWarehouse_InWhId_sql & ")"
            End If
            If PuC109 = "B" Then
                mstrsql &= String.Format(" and a.C09='" & PuWarehouse & "'")
            End If

            bb1.Clear()
            If Fun_GetData(AdoConn1, mstrsql, bb1, False) Then
                tempint2 = bb1.Rows.Count
            Else
                tempint2 = 0
            End If
            ' A zero count or a failed query leaves this part of the message empty. For example, 2
            ' orders give " 2 張採購單未到貨".
            If tempint2 = 0 Then
                cmsg = ""
            Else
                cmsg = String.Format(cmsg, tempint2)
            End If

            pur_int += tempint2
            refmsg = refmsg & cmsg

            '----------------------------------------
            Dim tempint_今天 As Integer = 0
            Dim tempint_昨天 As Integer = 0
            cmsg = "預計到貨(今日:{0} 超過:{1})"
            ' Both bounds are today's date in invariant yyyy/MM/dd, so this query counts orders
            ' whose C21 is exactly today.
            d2 = Now().ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            d1 = Now().ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)

            mstrsql = " select distinct a.A01"
            mstrsql &= " from TBB022 a inner join TBB023 b on a.A01=b.A01 and a.A02=b.A02 "
            mstrsql &= " where b.C06 < b.C03  and a.C06 <> 'Y' "
            mstrsql &= " and a.C21  between '" & d2 & "' and  '" & d1 & "'"
            If Trim(PuWarehouse_InWhId_sql) <> "" Then
                mstrsql &= " and a.C09 In(" & PuWarehouse_InWhId_sql & ")"
            End If
            If PuC109 = "B" Then
                mstrsql &= String.Format(" and a.C09='" & PuWarehouse & "'")
            End If

            bb1.Clear()
            If Fun_GetData(AdoConn1, mstrsql, bb1, False) Then
                tempint_今天 = bb1.Rows.Count
            Else
                tempint_今天 = 0
            End If

            ' The overdue range runs from 2000/01/01 to the day before Cdays().
            d2 = "2000/01/01"
            d1 = FormatDay(DateAdd(DateInterval.Day, -1, CDate(Cdays)), "yyyy/MM/dd")

            mstrsql = " select distinct a.A01"
            mstrsql &= " from TBB022 a inner join TBB023 b on a.A01=b.A01 and a.A02=b.A02 "
            mstrsql &= " where b.C06 < b.C03  and a.C06 <> 'Y' "
            mstrsql &= " and a.C21  between '" & d2 & "' and  '" & d1 & "'"
            If Trim(PuWarehouse_InWhId_sql) <> "" Then
                mstrsql &= " and a.C09 In(" & PuWarehouse_InWhId_sql & ")"
            End If
            If PuC109 = "B" Then
                mstrsql &= String.Format(" and a.C09='" & PuWarehouse & "'")
            End If

            bb1.Clear()
            If Fun_GetData(AdoConn1, mstrsql, bb1, False) Then
                tempint_昨天 = bb1.Rows.Count
            Else
                tempint_昨天 = 0
            End If
            cmsg = String.Format(cmsg, tempint_今天, tempint_昨天)
            pur_int += tempint_今天 + tempint_昨天
            ' The second line is added only when there is an expected or overdue order. For
            ' example, counts 2, 1 and 3 give pur_int 6. Orders matching more than one query are
            ' counted once per query.
            If tempint_今天 <> 0 Or tempint_昨天 <> 0 Then
                refmsg &= vbCrLf & cmsg
            End If
            '----------------------------------------
        Catch ex As Exception
            show_tbb022 = False
            Exit Function

        End Try
        show_tbb022 = True
    End Function

    Public Function show_tbb009L(date1 As String, date2 As String) As Boolean
        Dim mstrsql As String = ""
        mstrsql = " Select Top 1 a.A01"
        mstrsql &= " From TBB009L a "
        mstrsql &= " where a.C45='1' "
        mstrsql &= " and a.C01 between " & SqlInsert(date1, False) & " and " & SqlInsert(date2, False) & ""


        ' Top 1 is enough because only whether a row exists matters. A blank result means no
        ' TBB009L row with C45='1' has C01 between date1 and date2.
        If Fun_GetData(AdoConn1, mstrsql, False).Trim = "" Then
            show_tbb009L = False
        Else
            show_tbb009L = True
        End If
    End Function

    ''' <summary>
    ''' Resets every row to "N" so a new comparison starts with nothing marked.
    ''' </summary>
    Private Sub comp_ck_cls_tb(ByRef tbx As DataTable)
        Dim i As Integer
        For i = 0 To tbx.Rows.Count - 1
            tbx.Rows(i)("CK") = "N"
        Next
    End Sub

    Private Function comp_ck_comp4(ByRef tbx As DataTable) As Boolean
        ' True when no row still has CK='N'. An empty table also gives True.
        tbx.DefaultView.RowFilter = "CK='N'"
        If tbx.DefaultView.Count = 0 Then
            ' The filter is cleared in both branches so other code reading DefaultView sees all
            ' rows.
            tbx.DefaultView.RowFilter = ""
            comp_ck_comp4 = True
        Else
            tbx.DefaultView.RowFilter = ""
            comp_ck_comp4 = False
        End If
    End Function

    ''' <summary>
    ''' tb1 holds the current set (nowA01) and tb2 the rows of other codes. The groups in tb2 must
    ''' be contiguous by A01, because tb1's marks are reset only when A01 changes. Both tables need
    ''' CK starting at "N".
    ''' </summary>
    Public Function comp_ck_comp3(ByRef tb1 As DataTable, ByRef tb2 As DataTable, nowA01 As String, ByRef msgx As String) As Boolean
        Dim i, j As Integer
        Dim cmpA01 As String = ""
        Try
            ' With no other codes there is nothing to overlap, so the check passes.
            If tb2.Rows.Count = 0 Then Return True

            cmpA01 = tb2.Rows(0).Item("A01").ToString.Trim
            For i = 0 To tb2.Rows.Count - 1
                If cmpA01 <> tb2.Rows(i).Item("A01").ToString.Trim Then
                    comp_ck_cls_tb(tb1)
                    cmpA01 = tb2.Rows(i).Item("A01").ToString.Trim
                End If
                ' Rows match on both A02 and A03, and a match marks both rows. For example, if tb1
                ' holds (P,1) and (P,2) and code X lists both, tb1 is fully marked after X's
                ' second row.
                For j = 0 To tb1.Rows.Count - 1
                    If tb2.Rows(i).Item("A02").ToString.Trim = tb1.Rows(j).Item("A02").ToString.Trim And
                        tb2.Rows(i).Item("A03").ToString.Trim = tb1.Rows(j).Item("A03").ToString.Trim Then
                        tb2.Rows(i).Item("CK") = "Y"
                        tb1.Rows(j).Item("CK") = "Y"
                    End If
                Next
                ' Every item of the current set appears in the other code, so both would be
                ' reached in one sale and saving is refused.
                If comp_ck_comp4(tb1) Then
                    msgx = fw("目前與【") & pub_配對折扣 & fw("代碼:") & tb2.Rows(i).Item("A01").ToString.Trim & fw("】內所含的 商品 或 服務 重疊。") & vbCrLf2 &
                                 fw("會造成交易時同時達標2個") & pub_配對折扣 & "【" & nowA01 & fw("】及【") & tb2.Rows(i).Item("A01").ToString.Trim & "】。" & vbCrLf2 &
                                 fw("無法更新存檔。")
                    Return False
                End If

                ' Marks in tb2 are never reset, so this is true only once every row of tb2 has
                ' matched.
                If comp_ck_comp4(tb2) Then
                    msgx = fw("與【") & pub_配對折扣 & fw("代碼:") & tb2.Rows(i).Item("A01").ToString.Trim & fw("】內所含的 商品 或 服務 重疊。") & vbCrLf2 &
                                 fw("會造成交易時同時達標2個") & pub_配對折扣 & "【" & nowA01 & "】及【" & tb2.Rows(i).Item("A01").ToString.Trim & "】。" & vbCrLf2 &
                                 fw("無法更新存檔。")

                    Return False
                End If
            Next
        Catch ex As Exception
            msgx = Err.Description

            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Appends one tb1 row per mydt2 row with A01 blank and CK "N", ready for comp_ck_comp3.
    ''' Existing tb1 rows are kept.
    ''' </summary>
    Public Function comp_ck_comp1(ByRef mydt2 As DataTable, ByRef tb1 As DataTable, ByRef msgx As String) As Boolean
        'return true:ok
        Dim i As Integer
        Try
            For i = 0 To mydt2.Rows.Count - 1
                Dim jjrow As DataRow = tb1.NewRow
                jjrow("A01") = ""
                jjrow("A02") = mydt2.Rows(i).Item("A02")
                jjrow("A03") = mydt2.Rows(i).Item("A03")
                jjrow("CK") = "N"
                tb1.Rows.Add(jjrow)
            Next

        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try

        Return True
    End Function


    End Module
