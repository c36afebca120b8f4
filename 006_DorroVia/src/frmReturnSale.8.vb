' Maintains the discount and fee lines of a sales return in the DataTable mydt_折扣費用 and turns them
' into the form's totals and saved records. Two link handlers edit the table: one sets a single
' total-discount row (SC09 blank), the other sets a points-redemption row (SC09 'A'). Both then
' re-sum every SC02, show the negated sum in TxtC35 and call SamMoney. The save function writes
' the table to TBB009RCT and fails unless the saved amounts equal minus TxtC35.
' Sub_BonusPointsFb_Show uses TxtC35 and other totals to fill txtC55 with bonus points.
Imports EZTSlogic

Partial Public Class frmReturnSale
    Inherits System.Windows.Forms.Form

    '0:add
    '1:edit

    Private Sub LinkLabC35_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC35.LinkClicked
        Dim tmpResult As Boolean = False

        ' In add mode (myDataFlag 0) an existing table can only be opened in frmOtherPay with mode
        ' 0, and the sub returns before the totals and SamMoney are refreshed.
        If myDataFlag = 0 Then
            '0:add

            If mydt_折扣費用.Rows.Count > 0 Then
                Dim frm As New frmOtherPay

                tmpResult = frm.gHelp(mydt_折扣費用, 0)
                frm.Close()
                frm.Dispose()
            End If
            Exit Sub
        End If

        '1:edit
        If Fun_Days.PuC945 = "A" Then
            '明細設定
            Dim frm As New frmOtherPay

            ' PuC945 "A" is tested before PuC786, so when both are "A" the full line editor is
            ' used rather than the single-amount prompt.
            tmpResult = frm.gHelp(mydt_折扣費用, 1)
            frm.Close()
            frm.Dispose()

        ElseIf Fun_Days.PuC786 = "A" Then
            '01.總額折扣
            Dim frm As New frmNumeric
            Dim tmpMoney As String = ""

            frm.gHelp(tmpMoney, True, "總額折扣", True, "", -1, "", "")

            ' The sign is dropped, so SC02 always holds a positive discount and only TxtC35
            ' carries the minus sign.
            tmpMoney = Math.Abs(CDBL_X(tmpMoney))
            Dim tmpDtv01() As DataRow

            ' Every blank-SC09 row is zeroed first, so if several exist only the first one found
            ' below carries the amount.
            tmpDtv01 = mydt_折扣費用.Select("SC09=''")
            Dim myIndex01 As Integer

            For myIndex01 = 0 To tmpDtv01.Length - 1
                tmpDtv01(myIndex01)("SC02") = "0"
            Next

            tmpDtv01 = mydt_折扣費用.Select("SC09=''")
            Dim myi01 As Integer = 0
            ' The While loop ends after one pass with Exit While, so it only updates the first row
            ' and sets tmpResult to record that one existed.
            While myi01 < tmpDtv01.Length
                tmpDtv01(myi01)("SC02") = CINT_X(tmpMoney)
                tmpResult = True
                Exit While
            End While

            ' With no total-discount row yet, a new one is added and booked to the sales discount
            ' account, with the account name looked up for display.
            If tmpResult = False Then
                Dim tmpR As DataRow
                tmpR = mydt_折扣費用.NewRow

                tmpR("G2D") = "DL"
                tmpR("SC01") = Fun_Days.AdoConn1.puAC_Ce_銷貨折扣
                tmpR("C01") = get_會計科目名稱(Fun_Days.AdoConn1, Fun_Days.AdoConn1.puAC_Ce_銷貨折扣)
                tmpR("SC02") = CINT_X(tmpMoney)
                tmpR("SC08") = ""
                tmpR("SC09") = ""
                mydt_折扣費用.Rows.Add(tmpR)
            End If
        End If

        '總額折扣累計
        Try
            Dim myTotMoney As Double = 0
            Dim myIndex01 As Integer

            ' The sum covers every row, points row included. For example, SC02 values 100 and 20
            ' give -120 in TxtC35.
            For myIndex01 = 0 To mydt_折扣費用.Rows.Count - 1
                myTotMoney = myTotMoney + CDBL_X(mydt_折扣費用.Rows(myIndex01).Item("SC02"))
            Next
            myTotMoney = myTotMoney * -1

            TxtC35.Text = myTotMoney.ToString

            txtC63.Text = "0"
            Dim myDataRows() As DataRow
            myDataRows = mydt_折扣費用.Select("SC09='A'")          '抵扣積點

            Dim myi01 As Integer = 0
            While myi01 < myDataRows.Length
                Dim tmpdr As DataRow = myDataRows(myi01)

                ' txtC63 takes the first points row's SC02, and txtC70 is that times PuC909. For
                ' example, 20 with PuC909 = 10 gives 200.
                txtC63.Text = CDBL_X(tmpdr("SC02"))

                Exit While
            End While

            txtC70.Text = CDBL_X(Fun_Days.PuC909) * CDBL_X(txtC63.Text)

        Catch ex As Exception
            ' A failed conversion clears the whole table and zeroes the shown fields rather than
            ' leaving partial totals.
            mydt_折扣費用.Clear()
            txtC70.Text = "0"
            txtC63.Text = "0"
            TxtC35.Text = "0"
        End Try

        Call SamMoney(True, True, True)

    End Sub

    ''' <summary>
    ''' Rewrites this document's TBB009RCT lines from mydt_折扣費用 and returns False with the error
    ''' text in referrmsg if any step throws or the amounts do not match TxtC35.
    ''' </summary>
    Private Function pri_總額折扣_費用檔異動(ByRef DB As ClassDB,
                     ByRef referrmsg As String) As Boolean

        Dim msg As String = ""
        Dim mySql As New System.Text.StringBuilder
        Dim insertSQL As String = ""
        Dim seq As Short = 1   '(SC03)

        Try
            Dim myIdx01 As Integer = 1      '(A01)
            Dim myIdx02 As Integer = 2      '(SC01)會計科目  C01
            Dim myIdx03 As Integer = 3      '(SC02) 總額折扣 金額 C04
            Dim myIdx04 As Integer = 4      '(SC09)

            mySql.Clear()
            ' The delete runs at once, before the rows are checked, so the rebuilt rows below
            ' replace every earlier line for this A01.
            msg = " Delete from TBB009RCT where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            mySql.AppendLine(msg)
            If mySql.Length > 0 Then Exec_SqlMSAC(DB, mySql, False, Nothing, Nothing)

            mySql.Clear()
            ' With PuC945 "B" only the delete happens. mySql is still empty at SkipXX_1, so the
            ' function returns True.
            If Fun_Days.PuC945 = "B" Then
                '設定帳務科目
                GoTo SkipXX_1
            End If

            Dim tmpMoney01 As Decimal = 0  '實收金額
            '***************************************************
            '累加所有的送貨事項費用
            '***************************************************
            insertSQL = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"

            For i As Integer = 0 To mydt_折扣費用.Rows.Count - 1
                ' Columns are read by position: 1 is the account code, 2 its name, 3 the amount, 4
                ' the flag. Rows with no code or a zero or non-numeric amount are not saved.
                If Trim(mydt_折扣費用.Rows(i).Item(myIdx01) & "") = "" Then
                    GoTo SkipXX   '無科目代號
                End If

                If IsNumeric(mydt_折扣費用.Rows(i).Item(myIdx03)) = False OrElse
                    CDBL_X(mydt_折扣費用.Rows(i).Item(myIdx03)) = 0 Then
                    GoTo SkipXX   '無金額不儲存
                End If

                ' The TBA012 account upsert goes through AdoConn1.objCmd and executes immediately,
                ' outside the DB batch built in mySql.
                If Fun_Days.PuC836 <> "B" Then
                    '重定會計科目
                    msg = String.Format(" update TBA012 set C01={0}",
                                                 SqlInsert(mydt_折扣費用.Rows(i).Item(myIdx02) & "", False))
                    msg += String.Format(" where A01={0}",
                                              SqlInsert(mydt_折扣費用.Rows(i).Item(myIdx01), False))
                    Fun_Days.AdoConn1.objCmd.CommandText = msg
                    Dim tmpRows As Short = Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()

                    ' If the update touched no row, the account is inserted with fixed default
                    ' flags and Cdays().
                    If tmpRows <= 0 Then
                        msg = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                        msg += String.Format(" values ({0},{1},0,'B','B','Y','C','" _
                                                     & Cdays() & "','B')",
                                                     SqlInsert(mydt_折扣費用.Rows(i).Item(myIdx01), False),
                                                     SqlInsert(mydt_折扣費用.Rows(i).Item(myIdx02), False))
                        Fun_Days.AdoConn1.objCmd.CommandText = msg
                        tmpRows = Fun_Days.AdoConn1.objCmd.ExecuteNonQuery
                    End If
                End If

                msg = " insert into TBB009RCT(" & insertSQL & ") values ("
                msg = msg & SqlInsert(TxtA01.Text, False) & ","
                msg = msg & SqlInsert(ComboA02.SelectedValue, False) & ","
                ' seq only advances for saved rows, so A03 stays 1, 2, 3… even when rows are
                ' skipped.
                msg = msg & SqlInsert(seq, True) & ","
                msg = msg & SqlInsert(mydt_折扣費用.Rows(i).Item(myIdx01) & "", False) & ","
                ' The amount goes into both C02 and C06, with currency NTD and rate 1.
                msg = msg & SqlInsert(mydt_折扣費用.Rows(i).Item(myIdx03) & "", True) & ","
                msg = msg & SqlInsert("NTD", False) & ","
                msg = msg & SqlInsert("1", True) & ","
                msg = msg & SqlInsert("0", True) & ","
                msg = msg & SqlInsert(mydt_折扣費用.Rows(i).Item(myIdx03) & "", True) & ","
                msg = msg & SqlInsert("0", True) & ","
                msg = msg & SqlInsert(mydt_折扣費用.Rows(i).Item(myIdx04) & "", False) & ","
                msg = msg & SqlInsert("", False) & ","
                msg = msg & SqlInsert("", False) & ")"
                mySql.AppendLine(msg)

                tmpMoney01 = tmpMoney01 + CDBL_X(mydt_折扣費用.Rows(i).Item(myIdx03))

                seq = seq + 1
SkipXX:
            Next

            ' TxtC35 is summed from every row but only saved rows are added here. A row with an
            ' amount but no code makes them differ. For example, saved amounts 100 + 20 must meet
            ' TxtC35 = -120.
            If tmpMoney01 <> CDBL_X(TxtC35.Text) * -1 Then    '實收金額
                Err.Description = "資料發生異常!!請重新" & vbCrLf2 & "新增或修改一次。"
                Err.Raise(1)
            End If

SkipXX_1:
            ' The insert batch only reaches the database when the total check passed.
            If mySql.Length > 0 Then Exec_SqlMSAC(DB, mySql, False, Nothing, Nothing)

        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Fills txtC55 with the points this return's spending earns. It shows 0 when total discount is
    ''' off (PuC786 not "A"), no customer is entered, or the calculation yields 0.
    ''' </summary>
    Private Sub Sub_BonusPointsFb_Show()

        Me.txtC55.Text = "0"
        If Fun_Days.PuC786 <> "A" Then
            '不啟用 總額折扣
            Me.txtC55.Text = "0"
            Exit Sub
        End If
        Dim mycust As String = TxtC04.Text.Trim  '顧客代號
        If mycust = "" Then
            '無輸入客戶資料
            Me.txtC55.Text = "0"
            Exit Sub
        End If

        Dim myMoney01 As Double = 0     '消費額
        Dim mySubMoney As Double = 0
        Dim tmpStr01 As String = ""
        Dim tmpStr02 As String = ""

        '消費額 = 公式 扣除折扣金額
        myMoney01 = CDBL_X(TxtC11.Text) +
                        CDBL_X(TxtC10.Text) +
                        CDBL_X(TxtC35.Text) -
                        CDBL_X(TxtC14.Text) -
                        CDBL_X(TxtC25.Text)

        ' Spending is C11 + C10 + C35 − C14 − C25. C35 is negative, so adding it subtracts the
        ' discount. For example, 1000 + 50 − 120 − 0 − 30 = 900 is passed in, and the value left
        ' in mySubMoney is shown.
        sale_消費送點數(TxtC04.Text, myMoney01, mySubMoney,
                                                 tmpStr01, tmpStr02)
        If mySubMoney <> 0 Then
            '要贈送點數
            Me.txtC55.Text = CStr(mySubMoney)
        Else
            '不儲贈送點數
            Me.txtC55.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Points redemption needs a customer. The entered amount becomes the SC02 of the SC09 'A' row,
    ''' then the totals are refreshed the same way as in LinkLabC35_LinkClicked.
    ''' </summary>
    Private Sub LinkLabC70_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC70.LinkClicked


        Dim mymsg As String = ""
        If Trim(TxtC04.Text) = "" Then
            mymsg = "歸還積點，請先選擇顧客，才可歸還積點"
            MsgBox(mymsg)
            Exit Sub
        End If

        Dim frm As New frmNumeric
        Dim tmpMoney As String = ""

        mymsg = "(歸還積點)折抵金額"
        frm.gHelp(tmpMoney, True, mymsg, False, "", -1, "", txtC63.Text)

        ' The entered amount is converted to points by multiplying by PuC909. For example, 30 with
        ' PuC909 = 10 gives 300.
        tmpMoney = CStr(Math.Abs(CINT_X(tmpMoney)) * CINT_X(Fun_Days.PuC909))

        If CDBL_X(tmpMoney) <> 0 AndAlso
            CDBL_X(tmpMoney) < CDBL_X(Fun_Days.PuC909) Then
            mymsg = "歸還積點，不足折抵1元金額。" & Fun_Days.vbCrLf2 &
                                       "折抵1元所需歸還積點 " & PuC909.ToString
            MsgBox(mymsg)
            Exit Sub
        End If

        '最多只能折抵="小於" 該筆銷售退回總金額
        Dim mymoney2 As String = Math.Floor(Math.Abs(CINT_X(tmpMoney)) / CINT_X(PuC909)).ToString  '折抵積點使用點數
        Dim mymoney1 As Double = Convert.ToDouble(Txttax3.Text)      '銷售退回總金額

        ' mymoney2 divides the points back into an amount (300 / 10 = 30), which may not exceed
        ' the return total in Txttax3.
        If Math.Abs(CINT_X(mymoney2)) > mymoney1 Then
            tmpMoney = "0"
            mymsg = "歸還積點，可折抵金額，不可超過該筆銷售退回金額!!"
            MsgBox(mymsg)
            Exit Sub
        End If


        ' txtC70 holds the points (300) and txtC63 the amount they offset (30), matching the
        ' txtC70 = PuC909 × txtC63 rule used in LinkLabC35_LinkClicked.
        txtC70.Text = CStr(Math.Floor((Math.Abs(CINT_X(tmpMoney)) / CINT_X(PuC909))) * CINT_X(PuC909))
        txtC63.Text = Math.Floor((Math.Abs(CINT_X(tmpMoney)) / CINT_X(PuC909))).ToString


        Dim iPointsFB As Boolean = False
        Dim dr2() As DataRow

        ' Same first-row-only pattern as the total discount, applied to the SC09 'A' rows.
        dr2 = mydt_折扣費用.Select("SC09='A'")          '抵扣積點
        Dim myi As Integer
        For myi = 0 To dr2.Length - 1
            dr2(myi)("SC02") = "0"
        Next


        dr2 = mydt_折扣費用.Select("SC09='A'")          '抵扣積點
        myi = 0
        While myi < dr2.Length
            Dim dr As DataRow = dr2(myi)

            dr("SC02") = CINT_X(txtC63.Text)
            dr("SC08") = "歸還積點折扣"

            iPointsFB = True
            Exit While
        End While
        ' A new points row is tagged SC09 'A' so that later lookups in both handlers find it
        ' again.
        If iPointsFB = False Then
            Dim newRowDgv As DataRow = mydt_折扣費用.NewRow
            newRowDgv("G2D") = "DL"
            newRowDgv("SC01") = AdoConn1.puAC_Ce_銷貨折扣_抵扣積點
            newRowDgv("C01") = get_會計科目名稱(AdoConn1, AdoConn1.puAC_Ce_銷貨折扣_抵扣積點)
            newRowDgv("SC02") = Fun_App.CINT_X(txtC63.Text)
            newRowDgv("SC08") = "歸還積點折扣"
            newRowDgv("SC09") = "A"
            mydt_折扣費用.Rows.Add(newRowDgv)
        End If

        '總額折扣累計
        Try
            ' Only TxtC35 is re-derived here, because txtC63 and txtC70 were already set from the
            ' entered amount.
            Dim myTotMoney As Double = 0
            Dim myIndex01 As Integer

            For myIndex01 = 0 To mydt_折扣費用.Rows.Count - 1
                myTotMoney = myTotMoney + CDBL_X(mydt_折扣費用.Rows(myIndex01).Item("SC02"))
            Next
            myTotMoney = myTotMoney * -1

            TxtC35.Text = myTotMoney.ToString

        Catch ex As Exception
            mydt_折扣費用.Clear()
            TxtC35.Text = "0"
        End Try

        Call SamMoney(True, True, True)

    End Sub

End Class
