' Builds an invoice-record report as an Excel workbook from the date, keyword, status,
' invoice-type, tax-ID and location filters chosen on the form. Load fills the filter combos and
' defaults the range to the current month of Cdays. Button1 drops and rebuilds a temp table
' through CreateTemp, reads tax-exempt sums for the sales numbers CreateTemp returns, and sorts
' the temp rows. It then writes a header block, one line per invoice, a subtotal line at every
' change of date, and closing normal and void totals. The workbook is saved under Apppath\TEMP,
' opened, and the temp table is dropped in Finally whether or not the run succeeded.
Imports EZTDLL

Public Class prnInvoiceRec
    Dim cPrnNum As String
    Const nMaxLine As Integer = 32

    ''' <summary>
    ''' Releases the form's resources as soon as it closes, so the next opening creates a fresh
    ''' instance.
    ''' </summary>
    Private Sub prnInvoiceRec_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking either date box opens the date picker and writes back the chosen date; the
    ''' same call serves TxtDay2 below.
    ''' </summary>
    Private Sub TxtDay1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        Me.TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        Me.TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub prnInvoiceRec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is true the form name is shown in brackets before the title, which helps
        ' identify the screen.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & "發票紀錄表"
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)

        ' The store combo lists A01 as the value and A01+C01 as the text, and starts on "A";
        ' CreateTemp receives its value as rStore.
        ComboLists(ComboStore, "Select A01 as cNo,A01+C01 as cText from TBA004", "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ComboStore.SelectedValue = "A"
        ' Sets the range to the whole month of Cdays: the start is forced to day 01, and the end
        ' adds one month and subtracts one day, so a 30-day month ends on the 30th.
        Me.TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        Me.TxtDay2.Text = FormatDay(DateAdd("d", -1, DateAdd("m", 1, CDate(TxtDay1.Text))), "yyyy/MM/dd")

        ' Status filter: "" means no filter, "Y" normal and "N" void. CreateTemp compares these
        ' values directly with a.C10.
        Dim nValue(0 To 2), nText(0 To 2) As String
        nValue(0) = "" : nText(0) = "不區分"
        nValue(1) = "Y" : nText(1) = "正常"
        nValue(2) = "N" : nText(2) = "作廢"
        ComboListsNotDB(ComboC10, nValue, nText)

        ' Tax-ID filter: "Y" keeps rows whose a.C03 is not empty, "N" keeps rows where it is
        ' empty, and "" keeps both.
        ReDim nValue(0 To 2), nText(0 To 2)
        nValue(0) = "" : nText(0) = "不區分"
        nValue(1) = "Y" : nText(1) = "有開立統一編號"
        nValue(2) = "N" : nText(2) = "未開立統一編號"
        ComboListsNotDB(ComboBox2, nValue, nText)

        ' The list of invoice types depends on PuC153. Each value maps to a C16 code in
        ' CreateTemp, for example "C" (handwritten) to 0.
        If PuC153 = "A" Then
            ReDim nValue(0 To 2), nText(0 To 2)
            nValue(0) = "" : nText(0) = "不區分"
            nValue(1) = "D" : nText(1) = "大陸增值稅發票"
            nValue(2) = "C" : nText(2) = "手開發票"
            ComboListsNotDB(ComboC111, nValue, nText)
        Else
            Dim rValue(0 To 5), rText(0 To 5) As String
            rValue(0) = "" : rText(0) = "不區分"
            rValue(1) = "A" : rText(1) = "二聯電子收銀機發票"
            rValue(2) = "B" : rText(2) = "三聯電子收銀機發票"
            rValue(3) = "C" : rText(3) = "手開發票"
            rValue(4) = "F" : rText(4) = "電子發票"
            rValue(5) = "H" : rText(5) = "光貿電子發票(Amego)"
            ComboListsNotDB(ComboC111, rValue, rText)
        End If

        ' Preselects the type from PuC111. A value that is in neither list, such as "E", leaves
        ' SelectedIndex at -1 and falls back to "" (all types).
        ComboC111.SelectedValue = PuC111
        If ComboC111.SelectedIndex < 0 Then ComboC111.SelectedValue = ""
        '判斷發票類別
        If PuC111 = "E" Or PuC111 = "F" Then
            Dim nValue1(0 To 2), nText1(0 To 2) As String
            nValue1(0) = "A" : nText1(0) = "依銷單號碼"
            nValue1(1) = "B" : nText1(1) = "依發票開立順序"
            nValue1(2) = "C" : nText1(2) = "依發票號碼"

            ComboListsNotDB(ComboBox1, nValue1, nText1)
        Else
            Dim nValue1(0 To 1), nText1(0 To 1) As String
            nValue1(0) = "A" : nText1(0) = "依銷單號碼"
            nValue1(1) = "B" : nText1(1) = "依發票開立順序"
            ComboListsNotDB(ComboBox1, nValue1, nText1)
        End If
        ComboBox1.SelectedValue = "A"

        ' Date boxes get the selection color and the other filters the unlocked color; both colors
        ' are shared settings.
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        TxtKW.BackColor = UnLockColor
        ComboC10.BackColor = UnLockColor
        ComboC111.BackColor = UnLockColor
        ComboBox1.BackColor = UnLockColor
        ComboBox2.BackColor = UnLockColor

        ' Adds one extra leading warehouse entry built from "" and pub_全據點. Throughout the report
        ' a SelectedValue of "" means no location filter and an extra 據點 column.
        Dim arrItems7(0 To 0), arrValues7(0 To 0) As String
        arrItems7(0) = "" : arrValues7(0) = pub_全據點
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL(""), "", arrItems7, arrValues7, LabWarehouse, Nothing, Nothing, Nothing)
        ' Runs the type-change handler once by hand, so CkInv, TxtC04L and the sort list match the
        ' preselected type before the user changes anything.
        ComboC111_SelectionChangeCommitted(ComboC111, System.EventArgs.Empty)

        ms_ttf(Me, "微軟正黑體")
    End Sub

    ''' <summary>
    ''' Creates the temp table prnInvoiceRec with SELECT INTO from TBINVO, then appends the TBB173
    ''' rows, applying the same filters to both. It returns in refs_in_銷售單號 a comma-joined list of
    ''' the non-empty 銷單單號 values. Only the TBINVO part fills that column, so only its sales numbers
    ''' are listed. The table must not exist beforehand, which is why Button1 drops it first.
    ''' </summary>
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB, ByVal rStore As String, ByVal rDaysL As String, ByVal rDaysR As String, ByRef refs_in_銷售單號 As String)
        refs_in_銷售單號 = ""
        ' 帳單編號 is '無銷售' when C17 is blank, otherwise C17. '-刪' is appended when no TBB009 row has
        ' A01 equal to C17, so a number with no matching TBB009 row shows with that suffix.
        Dim nStr As String = " select " & Ft_IIF("rtrim(a.C17)=''", "'無銷售'", "a.C17") & " + " & Ft_IIF("(select count(x.A01) from TBB009 x where x.A01 = a.C17) > 0", "''", "'-刪'") & " as 帳單編號"
        nStr &= ",a.C01+' '+ a.C12 as 開立時間,a.C02 as 買受人,a.C03 as 統一編號,"
        nStr &= " a.C06 as 銷售額,a.C07 as 營業稅,a.C06+a.C07 as 含稅總計,a.C14 as 發票張數"
        nStr &= ",a.C10 as 狀態,b.C01 as 據點,a.C16 as 聯式," & Ft_IIF_Isnull("a.C19", "''") & " as 發票號碼,a.C09 as 發票備註"
        ' SELECT INTO takes column types from this first query, so a 20-space literal gives 折讓單號
        ' enough width for the C21 values inserted later from TBB173.
        nStr &= String.Format(",{0} as 折讓單號", "'" & Space(20) & "'")  '給預設長度
        nStr &= ",a.C24 as 折讓金額"
        ' C23 is copied twice, as C23 and as 作廢原因. The invoice-number logic in Button1 reads C23,
        ' and the report remark reads 作廢原因.
        nStr &= ",a.A01,a.C17,a.C19,a.C23,a.C17 as 銷單單號,a.C27 As 作廢時間,a.C23 as 作廢原因"
        ' The joins reach TBA037 through TBB009.C04, so the keyword search can also match d.C02.
        nStr &= " into " & Ft_Tb("prnInvoiceRec") & " from (((TBINVO a left join TBA106 b On a.C18=b.A01)"
        nStr &= " left join TBB009 c On a.C17=c.A01)"
        nStr &= " left join TBA037 d On c.C04=d.A01)"
        nStr &= " where 1=1 "
        ' With a keyword and LinkLabel2.Tag "A", no date limit is applied at all. Any other tag
        ' limits the keyword search to issue dates (C01) within the range.
        If TxtKW.Text.Trim <> "" Then
            If LinkLabel2.Tag = "A" Then
                nStr &= Ft_Like(" And(", "a.C02", TxtKW.Text)
                nStr &= Ft_Like("Or", "a.C03", TxtKW.Text)
                nStr &= Ft_Like("Or", "a.C17", TxtKW.Text)   '銷售單號
                nStr &= Ft_Like("Or", "d.C02", TxtKW.Text)
                nStr &= ")"
            Else
                nStr &= " And a.C01 between " & SqlInsert(rDaysL, False) & " And " & SqlInsert(rDaysR, False) & ""
                nStr &= Ft_Like(" And(", "a.C02", TxtKW.Text)
                nStr &= Ft_Like("Or", "a.C03", TxtKW.Text)
                nStr &= Ft_Like("Or", "a.C17", TxtKW.Text)
                nStr &= Ft_Like("Or", "d.C02", TxtKW.Text)
                nStr &= ")"
            End If
        Else
            ' Without a keyword, lkDayL.Tag "N" filters on C26, the void date, instead of the
            ' issue date C01. This switch affects only the TBINVO part.
            If lkDayL.Tag = "N" Then
                nStr &= " And a.C26 between " & SqlInsert(rDaysL, False) & " And " & SqlInsert(rDaysR, False) & ""
            Else
                nStr &= " And a.C01 between " & SqlInsert(rDaysL, False) & " And " & SqlInsert(rDaysR, False) & ""
            End If
        End If

        ' The status value goes straight into the SQL as a.C10, so it must stay one of the codes
        ' set in Load.
        If ComboC10.SelectedValue.ToString.Trim <> "" Then
            nStr &= " and a.C10='" & ComboC10.SelectedValue & "'"
        End If

        If ComboBox2.SelectedValue.ToString.Trim <> "" Then
            If ComboBox2.SelectedValue.ToString.Trim = "Y" Then
                nStr &= " and a.C03<>''"
            Else
                nStr &= " and a.C03=''"
            End If
        End If

        ' Maps the chosen type to the C16 code: A=2, B=3, C=0, D=4, E and F=5, H=6. A blank type
        ' adds no condition.
        Select Case Trim(ComboC111.SelectedValue & "")
            Case "A"
                nStr &= " and a.C16=2"
            Case "B"
                nStr &= " and a.C16=3"
            Case "C"   '手開發票
                nStr &= " and a.C16=0"
            Case "D"
                nStr &= " and a.C16=4"
            Case "E", "F"
                nStr &= " and a.C16=5"
            Case "H"
                nStr &= " and a.C16=6"
        End Select

        ' A blank warehouse value means every location; otherwise rows are limited to a.C18 equal
        ' to the chosen code.
        If ComboWarehouse.SelectedValue <> "" Then nStr &= " and a.C18='" & ComboWarehouse.SelectedValue & "'"

        ' Runs the SELECT INTO on the shared command object of AdoConn1. Any failure here
        ' propagates to Button1's handler.
        AdoConn1.objCmd.CommandText = nStr
        AdoConn1.objCmd.ExecuteNonQuery()

        '銷售轉入======================================================
        nStr = " insert into " & Ft_Tb("prnInvoiceRec")
        ' The TBB173 rows use C17 with the same '-刪' test but without the '無銷售' substitution.
        ' Their 銷單單號, void time and reason are left empty, so they never enter the returned list.
        nStr &= " select a.C17 + " & Ft_IIF("(select count(x.A01) from TBB009 x where x.A01 = a.C17) > 0", "''", "'-刪'") & " as 帳單編號"
        nStr &= ",a.C01+' '+ a.C12 as 開立時間,a.C02 as 買受人,a.C03 as 統一編號,"
        nStr &= " a.C06 as 銷售額,a.C07 as 營業稅,a.C06+a.C07 as 含稅總計,a.C14 as 發票張數"
        nStr &= ",a.C10 as 狀態,b.C01 as 據點,a.C16 as 聯式,a.C19 as 發票號碼,a.C09 as 發票備註"
        ' Only this part fills 折讓單號, from C21. The report prints it for rows whose status is "X".
        nStr &= ",a.C21 as 折讓單號"
        nStr &= ",a.C24 as 折讓金額"
        nStr &= ",a.A01,a.C17,a.C19,'' as C23,'' as 銷單單號,'' as 作廢時間,'' as 作廢原因"
        nStr &= " from (((TBB173 a left join TBA106 b on a.C18=b.A01 )"
        nStr &= " left join TBB009 c on a.C17=c.A01)"
        nStr &= " left join TBA037 d on c.C04=d.A01)"
        nStr &= " where 1=1 "
        ' The keyword handling mirrors the TBINVO part. Without a keyword, though, the range
        ' always applies to C01, whatever lkDayL says.
        If TxtKW.Text.Trim <> "" Then
            If LinkLabel2.Tag = "A" Then
                nStr &= Ft_Like(" And(", "a.C02", TxtKW.Text)
                nStr &= Ft_Like("or", "a.C03", TxtKW.Text)
                nStr &= Ft_Like("or", "a.C17", TxtKW.Text)
                nStr &= Ft_Like("or", "d.C02", TxtKW.Text)
                nStr &= ")"
            Else
                nStr &= " And a.C01 between " & SqlInsert(rDaysL, False) & " And " & SqlInsert(rDaysR, False) & ""
                nStr &= Ft_Like(" And(", "a.C02", TxtKW.Text)
                nStr &= Ft_Like("or", "a.C03", TxtKW.Text)
                nStr &= Ft_Like("or", "a.C17", TxtKW.Text)
                nStr &= Ft_Like("or", "d.C02", TxtKW.Text)
                nStr &= ")"
            End If
        Else
            nStr &= " And a.C01 between " & SqlInsert(rDaysL, False) & " And " & SqlInsert(rDaysR, False) & ""
        End If

        ' The status filter is translated for TBB173: choosing "N" keeps its C10='Y' rows, and
        ' choosing "Y" keeps its C10='X' rows, which the report labels 折讓.
        If ComboC10.SelectedValue.ToString.Trim <> "" Then
            If ComboC10.SelectedValue.ToString.Trim = "N" Then
                nStr &= " And a.C10='Y'"
            Else
                nStr &= " and a.C10='X'"
            End If

        End If

        If ComboBox2.SelectedValue.ToString.Trim <> "" Then
            If ComboBox2.SelectedValue.ToString.Trim = "Y" Then
                nStr &= " and a.C03<>''"
            Else
                nStr &= " and a.C03=''"
            End If
        End If

        ' Same type-to-C16 mapping as above, so both parts of the table agree on the invoice type.
        Select Case Trim(ComboC111.SelectedValue & "")
            Case "A"
                nStr &= " and a.C16=2"
            Case "B"
                nStr &= " and a.C16=3"
            Case "C"   '手開發票
                nStr &= " and a.C16=0"
            Case "D"
                nStr &= " and a.C16=4"
            Case "E", "F"
                nStr &= " and a.C16=5"
            Case "H"
                nStr &= " and a.C16=6"
        End Select
        If ComboWarehouse.SelectedValue <> "" Then nStr &= " and a.C18='" & ComboWarehouse.SelectedValue & "'"

        AdoConn1.objCmd.CommandText = nStr
        AdoConn1.objCmd.ExecuteNonQuery()

        Dim dt As New DataTable
        Dim sSql, sErr As String
        sSql = ""
        sErr = ""
        ' Reads back the non-empty 銷單單號 values and joins them, each passed through SqlInsert, with
        ' commas. Button1 puts the result inside IN(...). No rows gives "".
        nStr = " select 銷單單號 from " & Ft_Tb("prnInvoiceRec") & " where 銷單單號<>''"
        dt = AdoConn1.GetDataTable(AdoConn1, nStr, sErr)

        For kk As Integer = 0 To dt.Rows.Count - 1
            If sSql.Trim = "" Then
                sSql &= String.Format("{0}", SqlInsert(dt.Rows(kk)("銷單單號") & "", False))
            Else
                sSql &= String.Format(",{0}", SqlInsert(dt.Rows(kk)("銷單單號") & "", False))
            End If
        Next
        refs_in_銷售單號 = sSql
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    ''' <summary>
    ''' Pressing Enter in the keyword box tries to resolve the keyword to a TBA006 entry.
    ''' </summary>
    Private Sub TxtC02_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKW.KeyPress
        If e.KeyChar = vbCr Then
            getC02Data(TxtKW.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the first TBA006 row whose A01, C01 or C02 matches the keyword. On a match the box
    ''' gets A01 and Label3 gets C02. No match clears Label3 but keeps the typed text, and a failed
    ''' query changes nothing.
    ''' </summary>
    Private Sub getC02Data(ByVal strKW As String)
        '更新買受人
        Dim dt As New DataTable
        Dim strSQL As String = ""
        strSQL = "select top 1 a.A01,a.C02 from " & _
                 " TBA006 a  where "
        strSQL &= Ft_Like("", "a.A01", strKW)
        strSQL &= Ft_Like("or", "a.C01", strKW)
        strSQL &= Ft_Like("or", "a.C02", strKW)
        If Fun_GetData(AdoConn1, strSQL, dt, False) Then
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Me.TxtKW.Text = dt.Rows(0).Item(0).ToString
                    Me.Label3.Text = dt.Rows(0).Item(1).ToString
                Else
                    Me.Label3.Text = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The help picker returns fields joined by "|_|". The first goes into the keyword box and the
    ''' second into Label3, and an empty return clears both.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKW.DoubleClick
        Dim reStr As String = GetHelp("3", "COL2", "", "", "", "", True, Nothing, "", "")
        If reStr.Trim <> "" Then
            Dim arrTmp() As String = Split(reStr, "|_|")
            Me.TxtKW.Text = arrTmp(0)
            Me.Label3.Text = arrTmp(1)
        Else
            Me.TxtKW.Text = ""
            Me.Label3.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens prnInvoiceInput owned by this form, runs its gHelp, then closes it. Any settings it
    ''' saves are read elsewhere.
    ''' </summary>
    Private Sub TxtC04L_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TxtC04L.LinkClicked
        Dim nForm As New prnInvoiceInput
        nForm.Owner = Me
        nForm.gHelp()
        nForm.Close()
    End Sub

    ''' <summary>
    ''' Toggles lkSort.Tag between "" and " Desc". Button1 appends the tag to every ORDER BY key, so
    ''' the whole sort flips direction.
    ''' </summary>
    Private Sub lkSort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc" : lkSort.Text = fw("排序Z~A")
        Else
            lkSort.Tag = "" : lkSort.Text = fw("排序A~Z")
        End If
    End Sub

    ''' <summary>
    ''' Produces the report. The steps are: drop and rebuild the temp table, fetch tax-exempt sums,
    ''' read the sorted rows, and count normal and void invoices. It then builds the workbook row by
    ''' row while keeping daily and overall totals, and saves and opens the file. Errors raised with
    ''' Err.Raise go to ShowMsg, and Finally always cleans up.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim nTmpTable As New DataTable
        Dim rTitle, rDay, xStr1, Dtit As String
        Dim aXu1 As Double = 0   '折讓總計
        Dim aDeduction As Double = 0   '當日折讓
        Dim l0Tax As Double = 0   '作廢免稅額
        ' Only slots 4 and 5 are read. Slot 4 is the first sheet row, counted from 1, that may
        ' receive generated invoice numbers, and slot 5 caps the last such row.
        Dim Excel_File(0 To 6) As String

        ' An off-screen ListBox used as a list of serial numbers to skip within the current track.
        ' It, together with cSerial and kk, keeps its state from one report row to the next, so
        ' numbering continues across invoices.
        Dim LbPrint As New ListBox

        Dim cSerial As String = ""
        Dim checkStartSerial As Boolean = False
        Dim SerialStart As String = ""
        Dim SerialBefore1 As String = ""
        Dim pb_非數字 As String = ""
        Dim fCancel As String

        Dim fSerial, fSerialEnd, fSerial0 As Integer
        Dim dtBB As New DataTable '統一發票設定資料檔
        Dim StrSql As New System.Text.StringBuilder
        Dim sErr As String = ""
        Dim kk As Integer = 0
        Dim Lint As Integer = 0
        Dim checkSerial As Boolean = False
        Dim jj As Integer


        Try
            ' With CkInv checked, loads the TBB114 tracks whose C09=1, ordered by C10. Lint is
            ' their count, and kk walks through them as numbers run out.
            If CkInv.Checked Then
                StrSql.Clear()
                StrSql.AppendLine("select * from TBB114 where C09=1 order by C10")
                dtBB = AdoConn1.GetDataTable(AdoConn1, StrSql.ToString, sErr)
                Lint = dtBB.Rows.Count
                ' Setting slot 4 to "6" enables generated numbers from sheet row index 5, the
                ' first data row after the five header rows at 0–4.
                Excel_File(4) = "6"            '要顯示電子發票的欄位
            End If

            ' Hides both buttons during the run so it cannot be started twice or the form closed
            ' mid-export. Finally restores them.
            Button1.Visible = False : Button2.Visible = False : ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            cPrnNum = FormatData()
            Dtit = ""
            ' TIT_AD fills Dtit with text about the chosen warehouse, which is appended to the
            ' title.
            TIT_AD(ComboWarehouse, Dtit)

            If ComboC111.SelectedValue = "" Then
                rTitle = "《 發票記錄表 》" & Dtit
            Else
                rTitle = "《 " & ComboC111.Text & "發票記錄表 》" & Dtit
            End If

            fCancel = ""
            Dim dtInvTB006 As New DataTable
            ' Drops any leftover temp table first, because CreateTemp uses SELECT INTO, which
            ' needs the table to be absent.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnInvoiceRec"), 0, False, "")
            CreateTemp(AdoConn1, ComboStore.SelectedValue, TxtDay1.Text, TxtDay2.Text, fCancel)

            ' With no sales numbers, the query keeps its shape but uses WHERE 1=0. dtInvTB006 then
            ' has the right columns and no rows, and every tax-exempt lookup sums to 0.
            If fCancel.Trim = "" Then
                xStr1 = " select b.A01 as 銷單單號"
                xStr1 &= ",sum(" & Ft_IIF_Isnull("b.C04", "0") & ") as 免稅額 "   '免稅額
                xStr1 &= " from (TBB011 b "
                xStr1 &= " left join TBA011 c on b.C01=c.A01)"
                xStr1 &= " where 1=0"
                xStr1 &= " group by b.A01"
            Else
                ' Sums TBB011.C04 per sales number, counting only items whose TBA011 record has
                ' C59 = 'Y'.
                xStr1 = " select b.A01 as 銷單單號"
                xStr1 &= ",sum(" & Ft_IIF_Isnull("b.C04", "0") & ") as 免稅額 "   '免稅額
                xStr1 &= " from (TBB011 b "
                xStr1 &= " left join TBA011 c on b.C01=c.A01)"
                xStr1 &= String.Format(" where b.A01 in({0})", fCancel)
                xStr1 &= " and c.C59 ='Y' "
                xStr1 &= " group by b.A01"
            End If
            dtInvTB006 = AdoConn1.GetDataTable(AdoConn1, xStr1, sErr)
            If sErr.Trim <> "" Then
                Err.Description = sErr
                Err.Raise(1)
            End If

            ' rDay first holds the company name for the top line. Later the same variable carries
            ' each daily subtotal text.
            rDay = IIf(PuStoreName.Trim = "", "請至[設定]輸入公司名稱", PuStoreName.Trim)
            xStr1 = " Select * from " & Ft_TableTemp("prnInvoiceRec") & " a"
            ' A orders by C17 then A01, B by A01 then C17, and C by C19 then A01. Any other value
            ' leaves the rows unsorted.
            Select Case ComboBox1.SelectedValue.ToString.Trim
                Case "A"
                    xStr1 &= " order by a.C17 " & lkSort.Tag & " ,a.A01 " & lkSort.Tag
                Case "B"
                    xStr1 &= " order by a.A01 " & lkSort.Tag & " ,a.C17 " & lkSort.Tag
                Case "C"
                    xStr1 &= " order by a.C19 " & lkSort.Tag & " ,a.A01 " & lkSort.Tag
            End Select

            AdoConn1.objCmd.CommandText = xStr1
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(nTmpTable)

            ' For types C, F, H and for all types, 張數 in the totals is a count of rows with an
            ' invoice number, split into Y and N. Other types sum 發票張數 instead.
            Select Case ComboC111.SelectedValue
                Case "C", "F", "", "H"
                    '正常張數
                    fSerial = nTmpTable.AsEnumerable.Count(Function(row) row.Field(Of String)("狀態") = "Y" AndAlso row.Field(Of String)("發票號碼") <> "")
                    '作廢張數
                    fSerialEnd = nTmpTable.AsEnumerable.Count(Function(row) row.Field(Of String)("狀態") = "N" AndAlso row.Field(Of String)("發票號碼") <> "")
            End Select

            '資料載入完成
            If nTmpTable.Rows.Count > 0 Then
                ' One step per data row, plus one spare, so the bar never reaches its maximum
                ' before the file is written.
                ProgressBar1.Maximum = nTmpTable.Rows.Count + 1 : ProgressBar1.Value = 0
                Try
                    Dim workBook As NPOI.HSSF.UserModel.HSSFWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook()
                    Dim ms As New System.IO.MemoryStream
                    Dim rSheet As NPOI.HSSF.UserModel.HSSFSheet
                    Dim rDataFmt As NPOI.HSSF.UserModel.HSSFDataFormat
                    Dim rFont1, rFont2, rFont3, rFont4, rFont5, rFont6, rFont7 As NPOI.SS.UserModel.IFont
                    Dim rCellStyle1, rCellStyle2, rCellStyle3, rCellStyle4, rCellStyle5, rCellStyle6, rCellStyle7, rCellStyle8, rCellStyle9, rCellStyle10, rCellStyle11 As NPOI.HSSF.UserModel.HSSFCellStyle
                    Dim rColCount, rRowCount, c06 As Integer
                    Dim rFit As Boolean

                    Dim fRow_End As NPOI.HSSF.UserModel.HSSFRow
                    Dim fCell As NPOI.HSSF.UserModel.HSSFCell
                    Dim bxData() As Byte
                    Dim fname1 As String
                    '新增 Workbook , Worksheet
                    rSheet = workBook.CreateSheet()

                    ' The data format object turns the FormatData() pattern into an index for each
                    ' numeric style.
                    rDataFmt = workBook.CreateDataFormat
                    workBook.CreateDataFormat()

                    '標題
                    rFont1 = workBook.CreateFont : fun_excel_font(rFont1, 14, True, 0)
                    '子標題
                    rFont2 = workBook.CreateFont : fun_excel_font(rFont2, 12, True, 0)
                    '首行_文字(必用)
                    rFont3 = workBook.CreateFont : fun_excel_font(rFont3, 12, False, 0)
                    '首行_文字(必用)
                    rFont4 = workBook.CreateFont : fun_excel_font(rFont4, 12, False, 0)
                    '內容
                    rFont5 = workBook.CreateFont : fun_excel_font(rFont5, 10, False, 0)
                    '首行_數字_紅字
                    rFont6 = workBook.CreateFont : fun_excel_font(rFont6, 12, True, 0)
                    rFont6.Color = NPOI.HSSF.Util.HSSFColor.RED.index
                    '首行_數字(其他)_紅字
                    rFont7 = workBook.CreateFont : fun_excel_font(rFont7, 12, False, 0)
                    rFont7.Color = NPOI.HSSF.Util.HSSFColor.RED.index

                    '內容_粗體
                    Dim rFont8 As NPOI.SS.UserModel.IFont = workBook.CreateFont
                    fun_excel_font(rFont8, 10, True, 0)

                    '內容_紅字
                    Dim rFont9 As NPOI.SS.UserModel.IFont = workBook.CreateFont
                    fun_excel_font(rFont9, 10, False, 0)
                    rFont9.Color = NPOI.HSSF.Util.HSSFColor.RED.index

                    '內容_粗體_紅字
                    Dim rFont10 As NPOI.SS.UserModel.IFont = workBook.CreateFont
                    fun_excel_font(rFont10, 10, True, 0)
                    rFont10.Color = NPOI.HSSF.Util.HSSFColor.RED.index

                    ' Styles 1 and 2 are for the title lines. 3 is for column headers, 4 for daily
                    ' subtotal rows, and 5 and 6 for normal text and numbers. 7 and 8 are for the
                    ' final totals, 9 for red allowance text, and 10 and 11 for text and numbers
                    ' on non-normal rows.
                    rCellStyle1 = workBook.CreateCellStyle
                    rCellStyle1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    rCellStyle1.SetFont(rFont1)

                    rCellStyle2 = workBook.CreateCellStyle
                    rCellStyle2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle2.SetFont(rFont2)

                    Dim s As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    s.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    s.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    s.DataFormat = rDataFmt.GetFormat(FormatData())
                    s.SetFont(rFont2)

                    Dim s00 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    s00.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    s00.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    s00.SetFont(rFont2)

                    Dim s0 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    s0.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    s0.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    s0.DataFormat = rDataFmt.GetFormat(FormatData())
                    s0.SetFont(rFont2)

                    Dim sC As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    sC.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    sC.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    sC.SetFont(rFont2)

                    Dim rCellStyle2R1 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle2R1.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle2R1.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle2R1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle2R1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle2R1.SetFont(rFont8)

                    Dim sC0 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    sC0.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    sC0.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    sC0.SetFont(rFont2)

                    Dim rCellStyle2R0 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle2R0.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle2R0.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle2R0.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle2R0.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle2R0.SetFont(rFont8)

                    '欄位標題
                    rCellStyle3 = workBook.CreateCellStyle
                    rCellStyle3.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    rCellStyle3.SetFont(rFont8)

                    Dim rCellStyle3R As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle3R.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3R.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3R.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3R.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3R.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle3R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle3R.SetFont(rFont1)

                    Dim rCellStyle3L As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle3L.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3L.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle3L.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle3L.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle3L.SetFont(rFont2)

                    '每日小計
                    rCellStyle4 = workBook.CreateCellStyle
                    rCellStyle4.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle4.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle4.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle4.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    rCellStyle4.SetFont(rFont5)

                    Dim rCellStyle4L As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle4L.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle4L.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle4L.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle4L.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle4L.SetFont(rFont8)

                    '內容_文字
                    rCellStyle5 = workBook.CreateCellStyle
                    rCellStyle5.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle5.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle5.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle5.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle5.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle5.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle5.SetFont(rFont5)

                    '內容_數字
                    rCellStyle6 = workBook.CreateCellStyle
                    rCellStyle6.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle6.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle6.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle6.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle6.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle6.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle6.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle6.SetFont(rFont5)

                    '總計_文字
                    rCellStyle7 = workBook.CreateCellStyle
                    rCellStyle7.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle7.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle7.SetFont(rFont5)

                    '總計_數字
                    rCellStyle8 = workBook.CreateCellStyle
                    rCellStyle8.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle8.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle8.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle8.SetFont(rFont5)

                    '總計_折讓_紅字
                    rCellStyle9 = workBook.CreateCellStyle
                    rCellStyle9.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle9.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle9.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle9.SetFont(rFont9)

                    '內容_文字_紅字
                    rCellStyle10 = workBook.CreateCellStyle
                    rCellStyle10.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle10.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle10.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle10.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle10.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle10.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle10.SetFont(rFont9)

                    Dim rCellStyle12 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle12.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    rCellStyle12.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle12.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle12.SetFont(rFont5)

                    Dim rCellStyle13 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle13.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    rCellStyle13.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle13.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle13.SetFont(rFont9)

                    Dim rCellStyle14 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle14.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    rCellStyle14.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle14.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle14.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle14.SetFont(rFont5)

                    Dim rCellStyle15 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle15.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    rCellStyle15.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle15.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle15.SetFont(rFont5)

                    Dim rCellStyle16 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    rCellStyle16.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle16.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle16.SetFont(rFont9)

                    Dim rCellStyle17 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle17.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle17.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle17.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle17.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle17.SetFont(rFont8)

                    Dim rCellStyle16R As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16R.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle16R.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle16R.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16R.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    rCellStyle16R.SetFont(rFont8)

                    Dim rCellStyle16C As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16C.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle16C.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle16C.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16C.Alignment = NPOI.SS.UserModel.HorizontalAlignment.CENTER
                    rCellStyle16C.SetFont(rFont5)

                    Dim rCellStyle16I As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16I.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle16I.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16I.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle16I.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle16I.SetFont(rFont3)

                    Dim rCellStyle16I0 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16I0.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.BOTTOM
                    rCellStyle16I0.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle16I0.SetFont(rFont3)

                    Dim rCellStyle16I1 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16I1.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16I1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle16I1.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle16I1.SetFont(rFont8)

                    Dim rCellStyle16I2 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16I2.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle16I2.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16I2.Alignment = NPOI.SS.UserModel.HorizontalAlignment.LEFT
                    rCellStyle16I2.SetFont(rFont3)

                    Dim rCellStyle16I3 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16I3.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle16I3.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16I3.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle16I3.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle16I3.SetFont(rFont8)

                    Dim rCellStyle16I4 As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16I4.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle16I4.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16I4.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle16I4.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle16I4.SetFont(rFont10)

                    '內容_數字(非正常)
                    rCellStyle11 = workBook.CreateCellStyle
                    rCellStyle11.BorderTop = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle11.BorderBottom = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle11.BorderLeft = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle11.BorderRight = NPOI.SS.UserModel.BorderStyle.THIN
                    rCellStyle11.BorderBottom = NPOI.SS.UserModel.BorderStyle.HAIR
                    rCellStyle11.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle11.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle11.DataFormat = rDataFmt.GetFormat(FormatData())
                    rCellStyle11.SetFont(rFont5)

                    Dim rCellStyle16zz As NPOI.HSSF.UserModel.HSSFCellStyle = workBook.CreateCellStyle
                    rCellStyle16zz.VerticalAlignment = NPOI.SS.UserModel.VerticalAlignment.CENTER
                    rCellStyle16zz.Alignment = NPOI.SS.UserModel.HorizontalAlignment.RIGHT
                    rCellStyle16zz.SetFont(rFont5)

                    ' Decides the last fixed column index. Base 9 ends at 狀態; a blank type adds 種類
                    ' at 10, and a blank warehouse adds 據點. For example, type "" and warehouse ""
                    ' give 11, CkInv makes it 12 (invoice number), and the remark goes in 13.
                    c06 = 1 : rRowCount = 0
                    '判斷是否需要顯示發票號碼,規則放在最後第2個欄位
                    rColCount = 9
                    If ComboC111.SelectedValue.ToString.Trim = "" Then
                        rColCount = 10
                        If ComboWarehouse.SelectedValue.ToString.Trim = "" Then
                            rColCount = 11
                        End If
                    Else
                        If ComboWarehouse.SelectedValue.ToString.Trim = "" Then
                            rColCount = 10
                        End If
                    End If

                    If CkInv.Checked Then rColCount = rColCount + 1
                    ' rRowCount is the index of the next sheet row, and fRow_End is always the row
                    ' currently being filled.
                    fRow_End = rSheet.CreateRow(rRowCount)
                    rFit = True

                    ' Xu1–Xu3, x10 and lTax total the normal rows. Xx1, Xx2, xS1, xS2 and l0Tax
                    ' total the void rows. The t* variables and aDeduction hold the current day
                    ' and are reset after each subtotal line.
                    Dim Xu1 As Double = 0
                    Dim Xu2 As Double = 0
                    Dim Xu3 As Double = 0
                    Dim x10 As Double = 0
                    Dim Xx1 As Double = 0   '作廢總計
                    Dim Xx2 As Double = 0
                    Dim xS1 As Double = 0
                    Dim xS2 As Double = 0
                    Dim tAmuont As Double = 0   '當日小計
                    Dim tTaxAmount As Double = 0
                    Dim tTAmount As Double = 0
                    Dim lTax As Double = 0   '正常免稅額

                    For jj = 0 To nTmpTable.Rows.Count - 1
                        ' rFit is true only on the first pass, so the five header rows are written
                        ' once at the top. The report has no page breaks.
                        If rFit Then
                            fCell = fRow_End.CreateCell(0)
                            fCell.CellStyle = rCellStyle1
                            fCell.SetCellValue(rDay)
                            ' Merges the title row across all report columns so the text can be
                            ' centred over the table.
                            setCellDataType(rSheet, rRowCount, 0, rRowCount, rColCount)
                            rRowCount = rRowCount + 1

                            fRow_End = rSheet.CreateRow(rRowCount)
                            fCell = fRow_End.CreateCell(0)
                            fCell.CellStyle = rCellStyle1
                            fCell.SetCellValue(rTitle)
                            setCellDataType(rSheet, rRowCount, 0, rRowCount, rColCount)
                            rRowCount = rRowCount + 1

                            fRow_End = rSheet.CreateRow(rRowCount)
                            fname1 = "列印日期:" & Cdays
                            fCell = fRow_End.CreateCell(0)
                            fCell.CellStyle = rCellStyle2
                            fCell.SetCellValue(fname1)
                            rRowCount = rRowCount + 1

                            fRow_End = rSheet.CreateRow(rRowCount)
                            ' The date range is shown only when there is no keyword. With a
                            ' keyword the line starts empty and shows only the status and tax-ID
                            ' filters. The full-width space separates the parts.
                            If TxtKW.Text = "" Then
                                fname1 = "日期區間:" & TxtDay1.Text & " ~ " & TxtDay2.Text & ChrW(12288)
                            Else
                                fname1 = ""
                            End If

                            If ComboC10.SelectedValue.ToString.Trim <> "" Then
                                fname1 &= "狀態:" & IIf(ComboC10.SelectedValue.ToString.Trim = "Y", "正常", "作廢")
                            End If

                            If ComboBox2.SelectedValue.ToString.Trim <> "" Then
                                fname1 &= "開立統一編號:" & IIf(ComboBox2.SelectedValue.ToString.Trim = "Y", "有", "無")
                            End If
                            fCell = fRow_End.CreateCell(0)
                            fCell.CellStyle = rCellStyle2
                            fCell.SetCellValue(fname1)

                            setCellDataType(rSheet, rRowCount, 0, rRowCount, rColCount)
                            rRowCount = rRowCount + 1
                            fRow_End = rSheet.CreateRow(rRowCount)

                            ' Column headers. Columns 0–9 are fixed, and 10 and 11 depend on the
                            ' type and warehouse filters, in the same way rColCount was worked
                            ' out.
                            fCell = fRow_End.CreateCell(0) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("銷售單號"))
                            fCell = fRow_End.CreateCell(1) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("開立時間"))
                            fCell = fRow_End.CreateCell(2) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("買受人"))
                            fCell = fRow_End.CreateCell(3) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("統一編號"))
                            fCell = fRow_End.CreateCell(4) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("銷售額"))
                            fCell = fRow_End.CreateCell(5) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("免稅額"))
                            fCell = fRow_End.CreateCell(6) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("營業稅"))
                            fCell = fRow_End.CreateCell(7) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("總計"))
                            fCell = fRow_End.CreateCell(8) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("張數"))
                            fCell = fRow_End.CreateCell(9) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("狀態"))

                            If ComboC111.SelectedValue.ToString.Trim = "" Then
                                fCell = fRow_End.CreateCell(10) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("種類"))
                                If ComboWarehouse.SelectedValue.ToString.Trim = "" Then
                                    fCell = fRow_End.CreateCell(11) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("據點"))
                                End If
                            Else
                                If ComboWarehouse.SelectedValue.ToString.Trim = "" Then
                                    fCell = fRow_End.CreateCell(10) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("據點"))
                                End If
                            End If

                            If CkInv.Checked Then
                                fCell = fRow_End.CreateCell(rColCount) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("發票號碼"))
                            End If
                            ' The remark column always comes last at rColCount + 1, after the
                            ' optional invoice-number column.
                            fCell = fRow_End.CreateCell(rColCount + 1) : fCell.CellStyle = rCellStyle3 : fCell.SetCellValue(fw("發票備註"))

                            rRowCount = rRowCount + 1
                            fRow_End = rSheet.CreateRow(rRowCount)
                            c06 = c06 + 1
                            fSerial0 = 7 : rFit = False
                        End If

                        '======================================

                        If jj > 0 Then
                            ' Each row first settles the previous row's share of the daily totals.
                            ' If both rows have the same date, the previous row's amounts are
                            ' added: sales, tax and total for "Y", the allowance for "X", nothing
                            ' for void rows.
                            If Format(Trim(nTmpTable.Rows(jj - 1)("開立時間") & ""), "Short Date") = Format(Trim(nTmpTable.Rows(jj)("開立時間") & ""), "Short Date") Then
                                If Trim(nTmpTable.Rows(jj - 1)("狀態") & "") = "Y" Then
                                    tAmuont += nTmpTable.Rows(jj - 1)("銷售額") & ""
                                    tTaxAmount += nTmpTable.Rows(jj - 1)("營業稅") & ""
                                    tTAmount += nTmpTable.Rows(jj - 1)("含稅總計") & ""
                                ElseIf Trim(nTmpTable.Rows(jj - 1)("狀態") & "") = "X" Then
                                    aDeduction = aDeduction + CDBL_X(nTmpTable.Rows(jj - 1)("折讓金額") & "")
                                End If
                            Else
                                ' The date changed, so the previous row is added and its day's
                                ' subtotal line is written before the current row. For example,
                                ' rows of one day at 100 and 200 followed by a row of the next day
                                ' produce a line with 未稅額：300 before the new day starts.
                                If Trim(nTmpTable.Rows(jj - 1)("狀態") & "") = "Y" Then
                                    tAmuont += nTmpTable.Rows(jj - 1)("銷售額") & ""
                                    tTaxAmount += nTmpTable.Rows(jj - 1)("營業稅") & ""
                                    tTAmount += nTmpTable.Rows(jj - 1)("含稅總計") & ""
                                    rDay = Trim(Strings.Left(nTmpTable.Rows(jj - 1)("開立時間"), 10) & "") & "未稅額：" & tAmuont & " 稅額：" & tTaxAmount & " 含稅額：" & FormatRound(tTAmount, False, False) & prn_折讓金額(aDeduction.ToString)
                                    ' Every cell of the subtotal row is created and styled before
                                    ' merging, so the borders cover the whole merged width.
                                    For ii As Integer = 0 To rColCount + 1
                                        fCell = fRow_End.CreateCell(ii)
                                        fCell.CellStyle = rCellStyle4
                                    Next

                                    fCell = fRow_End.GetCell(0)
                                    fCell.SetCellValue(rDay)
                                    setCellDataType(rSheet, rRowCount, 0, rRowCount, rColCount + 1)     '合併儲存格，為了塞總計
                                    rRowCount = rRowCount + 1
                                    fRow_End = rSheet.CreateRow(rRowCount)
                                    tAmuont = 0 : tTaxAmount = 0 : tTAmount = 0 : aDeduction = 0
                                Else
                                    If Trim(nTmpTable.Rows(jj - 1)("狀態") & "") = "X" Then
                                        aDeduction = aDeduction + CDBL_X(nTmpTable.Rows(jj - 1)("折讓金額") & "")
                                    End If
                                    rDay = Trim(Strings.Left(nTmpTable.Rows(jj - 1)("開立時間"), 10) & "") & "未稅額：" & tAmuont & " 稅額：" & tTaxAmount & " 含稅額：" & FormatRound(tTAmount, False, False) & prn_折讓金額(aDeduction.ToString)
                                    For ii As Integer = 0 To rColCount + 1
                                        fCell = fRow_End.CreateCell(ii)
                                        fCell.CellStyle = rCellStyle4
                                    Next
                                    fCell = fRow_End.GetCell(0)
                                    fCell.SetCellValue(rDay)
                                    setCellDataType(rSheet, rRowCount, 0, rRowCount, rColCount + 1)
                                    rRowCount = rRowCount + 1
                                    fRow_End = rSheet.CreateRow(rRowCount)
                                    tAmuont = 0 : tTaxAmount = 0 : tTAmount = 0 : aDeduction = 0
                                End If

                            End If
                        End If

                        ' For each of the first four columns, non-normal rows ("N" or "X") use the
                        ' red text style so they stand out.
                        fCell = fRow_End.CreateCell(0)
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle10
                        Else
                            fCell.CellStyle = rCellStyle5
                        End If
                        fCell.SetCellValue(Trim(nTmpTable.Rows(jj)("帳單編號") & ""))

                        fCell = fRow_End.CreateCell(1)

                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle10
                        Else
                            fCell.CellStyle = rCellStyle5
                        End If
                        fCell.SetCellValue(Trim(nTmpTable.Rows(jj)("開立時間") & ""))

                        fCell = fRow_End.CreateCell(2)
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle10
                        Else
                            fCell.CellStyle = rCellStyle5
                        End If
                        fCell.SetCellValue(Trim(nTmpTable.Rows(jj)("買受人") & ""))

                        fCell = fRow_End.CreateCell(3)
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle10
                        Else
                            fCell.CellStyle = rCellStyle5
                        End If
                        fCell.SetCellValue(Trim(nTmpTable.Rows(jj)("統一編號") & ""))

                        ' Amount cells use the numeric styles. Non-normal rows get style 11, whose
                        ' bottom border ends up as a hairline.
                        fCell = fRow_End.CreateCell(4)
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle11
                        Else
                            fCell.CellStyle = rCellStyle6
                        End If
                        fCell.SetCellValue(FormatRound(nTmpTable.Rows(jj)("銷售額") & "", False, False))

                        ' Matches the row's trimmed 帳單編號 with 銷單單號 in dtInvTB006. A number with a
                        ' '-刪' suffix or '無銷售' finds no match and shows 0.
                        Dim tmp免稅額 As Decimal
                        tmp免稅額 = (From x In dtInvTB006.AsEnumerable Where Fun_App10.Trim(x("銷單單號") & "") = Fun_App10.Trim(nTmpTable.Rows(jj)("帳單編號") & "")).Sum(Function(y) Convert.ToDecimal(y("免稅額")))

                        fCell = fRow_End.CreateCell(5)
                        fCell.CellStyle = rCellStyle6
                        fCell.SetCellValue(FormatRound(tmp免稅額, False, False))
                        '-----------------------------------------------------------------
                        fCell = fRow_End.CreateCell(6)
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle11
                        Else
                            fCell.CellStyle = rCellStyle6
                        End If
                        fCell.SetCellValue(FormatRound(nTmpTable.Rows(jj)("營業稅") & "", False, False))

                        '-----------------------------------------
                        fCell = fRow_End.CreateCell(7)
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle11
                        Else
                            fCell.CellStyle = rCellStyle6
                        End If
                        fCell.SetCellValue(FormatRound(nTmpTable.Rows(jj)("含稅總計") & "", False, False))

                        fCell = fRow_End.CreateCell(8)
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle11
                        Else
                            fCell.CellStyle = rCellStyle6
                        End If
                        fCell.SetCellValue(FormatRound(nTmpTable.Rows(jj)("發票張數") & "", False, False))

                        fCell = fRow_End.CreateCell(9)
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") <> "Y" Then
                            fCell.CellStyle = rCellStyle10
                        Else
                            fCell.CellStyle = rCellStyle5
                        End If

                        ' "Y" leaves the status cell blank, "X" shows 折讓, and any other status
                        ' shows 作廢.
                        Select Case Trim(nTmpTable.Rows(jj)("狀態") & "")
                            Case "Y"
                            Case "X"
                                fCell.SetCellValue("折讓")
                            Case Else
                                fCell.SetCellValue("作廢")
                        End Select


                        ' 種類 is shown only when all types are listed. The C16 code from 聯式 maps
                        ' back to a label with the same codes as the SQL filter (2, 3, 4, 5, 6,
                        ' 0).
                        If ComboC111.SelectedValue.ToString.Trim = "" Then
                            fCell = fRow_End.CreateCell(10) : fCell.CellStyle = rCellStyle5
                            xStr1 = ""
                            Select Case Fun_App10.Trim(CInt(nTmpTable.Rows(jj)("聯式") & "")).ToString
                                Case "2" : xStr1 = "二聯"
                                Case "3" : xStr1 = "三聯"
                                Case "4" : xStr1 = "增值"
                                Case "5" : xStr1 = "電子"
                                Case "6" : xStr1 = "光貿電子"
                                Case "0" : xStr1 = "手開"
                            End Select
                            fCell.SetCellValue(xStr1)

                            ' 據點 appears only when no single location was chosen. Its column is 11
                            ' or 10 depending on whether 種類 is present.
                            If ComboWarehouse.SelectedValue.ToString.Trim = "" Then
                                fCell = fRow_End.CreateCell(11)
                                fCell.CellStyle = rCellStyle5
                                fCell.SetCellValue(Fun_App10.Trim(nTmpTable.Rows(jj)("據點") & ""))
                            End If

                        Else  '單一種類發票取消顯示欄位
                            If ComboWarehouse.SelectedValue.ToString.Trim = "" Then
                                fCell = fRow_End.CreateCell(10)
                                fCell.CellStyle = rCellStyle5
                                fCell.SetCellValue(Fun_App10.Trim(nTmpTable.Rows(jj)("據點") & ""))
                            End If
                        End If

                        ' SerialStart collects this row's generated invoice numbers, so it starts
                        ' empty on every row.
                        SerialStart = ""
                        fCell = fRow_End.CreateCell(rColCount + 1) : fCell.CellStyle = rCellStyle5
                        ' Remark column: normal rows show 發票備註, allowance rows the allowance
                        ' number and amount before it, and void rows the void time plus the reason
                        ' when one exists.
                        Select Case Trim(nTmpTable.Rows(jj)("狀態") & "")
                            Case "Y" : fCell.SetCellValue(nTmpTable.Rows(jj)("發票備註") & "")
                            Case "X"
                                fname1 = "折讓單號:" & Fun_App10.Trim(nTmpTable.Rows(jj)("折讓單號")) & " 折讓金額:" & FormatRound(nTmpTable.Rows(jj)("折讓金額"), False, False) & nTmpTable.Rows(jj)("發票備註") & ""
                                fCell.SetCellValue(fname1)
                            Case Else
                                If Fun_App10.Trim(nTmpTable.Rows(jj)("作廢原因")) <> "" Then
                                    fCell.SetCellValue(nTmpTable.Rows(jj)("發票備註") & "  作廢時間:" & Fun_App10.Trim(nTmpTable.Rows(jj)("作廢時間") & "") & "  作廢原因:" & Fun_App10.Trim(nTmpTable.Rows(jj)("作廢原因") & ""))
                                Else
                                    fCell.SetCellValue(nTmpTable.Rows(jj)("發票備註") & "  作廢時間:" & Fun_App10.Trim(nTmpTable.Rows(jj)("作廢時間") & ""))
                                End If
                        End Select

                        '發票號碼
                        If CkInv.Checked Then
                            ' With CkInv, types C, F and H print the stored invoice number. All
                            ' other types generate numbers from the TBB114 tracks.
                            Select Case Fun_App10.Trim(ComboC111.SelectedValue)
                                Case "C", "F", "H" '手開統一發票及電子發票
                                    fCell = fRow_End.CreateCell(rColCount) : fCell.CellStyle = rCellStyle5
                                    fCell.SetCellValue(Fun_App10.Trim(nTmpTable.Rows(jj)("發票號碼") & ""))   '發票號碼
                                Case Else
                                    If dtBB.Rows.Count > 0 Then
                                        ' Numbers are generated only from row index 5 onward, per
                                        ' Excel_File(4). Rows before that get no invoice cell.
                                        If Excel_File(4).Trim <> "" AndAlso rRowCount >= Convert.ToInt32(Excel_File(4)) - 1 Then
                                            ' One pass per sheet in 發票張數. kky is an Object loop
                                            ' variable so that it can be stepped back below when a
                                            ' track runs out before giving a number.
                                            For kky As Object = 1 To nTmpTable.Rows(jj)("發票張數")
                                                If kk < Lint Then
                                                    ' When no serial is active, the next track starts at
                                                    ' its C02. Its C05 text is split on commas, and
                                                    ' "a~b" or "a-b" entries are expanded into every
                                                    ' integer between them. Entries are compared as
                                                    ' text, so a range like "101~102" yields "101" and
                                                    ' "102".
                                                    If cSerial = "" Then
                                                        cSerial = dtBB.AsEnumerable.ElementAtOrDefault(kk)("C02").ToString.Trim
                                                        LbPrint.Items.Clear()
                                                        If dtBB.AsEnumerable.ElementAtOrDefault(kk)("C05").ToString <> "" Then
                                                            Dim rowstmp As String() = dtBB.AsEnumerable.ElementAtOrDefault(kk)("C05").ToString.Split(","c)
                                                            For icnt As Integer = 0 To UBound(rowstmp)
                                                                If rowstmp(icnt).IndexOf(",") > 0 Then
                                                                    Dim strs1() As String = rowstmp(icnt).Split(","c)  '逗號區隔
                                                                    For jcnt As Integer = 0 To UBound(strs1)
                                                                        LbPrint.Items.Add(strs1(jcnt))
                                                                    Next

                                                                ElseIf rowstmp(icnt).IndexOf("~") > 0 Then
                                                                    Dim SerialArray = rowstmp(icnt).Split("~"c)
                                                                    Dim SerialStart1 As Integer = Convert.ToInt32(SerialArray(0))
                                                                    Dim SerialStart2 As Integer = Convert.ToInt32(SerialArray(1))
                                                                    For Sb1 As Integer = SerialStart1 To SerialStart2
                                                                        LbPrint.Items.Add(Sb1.ToString)
                                                                    Next
                                                                ElseIf rowstmp(icnt).IndexOf("-") > 0 Then '一段發票號碼

                                                                    Dim SerialArray = rowstmp(icnt).Split("-"c)
                                                                    Dim SerialStart1 As Integer = Convert.ToInt32(SerialArray(0))
                                                                    Dim SerialStart2 As Integer = Convert.ToInt32(SerialArray(1))
                                                                    For Sb1 As Integer = SerialStart1 To SerialStart2
                                                                        LbPrint.Items.Add(Sb1.ToString)
                                                                    Next
                                                                Else
                                                                    LbPrint.Items.Add(rowstmp(icnt))
                                                                End If
                                                            Next
                                                        End If

                                                    End If
                                                    ' Skips forward past every number found in the skip
                                                    ' list. For example, C02 "100" with C05 "101~102"
                                                    ' uses 100 first, then moves 101 → 102 → 103 for the
                                                    ' next sheet.
                                                    If Convert.ToInt32(cSerial) <= Convert.ToInt32(dtBB.AsEnumerable.ElementAtOrDefault(kk)("C03").ToString) Then
                                                        Do Until checkStartSerial
                                                            If LbPrint.Items.IndexOf(cSerial) = -1 Then
                                                                checkStartSerial = True
                                                            Else
                                                                cSerial = (Convert.ToInt32(cSerial) + 1).ToString
                                                            End If
                                                        Loop
                                                    End If

                                                    If cSerial <= Convert.ToInt32(dtBB.AsEnumerable.ElementAtOrDefault(kk)("C03").ToString) Then
                                                        ' Rows sharing a non-empty C23 share one number. The
                                                        ' first such row takes and advances the serial, and
                                                        ' later rows with the same C23 reuse SerialBefore1
                                                        ' without consuming a number.
                                                        If nTmpTable.Rows(jj)("C23").ToString <> "" Then
                                                            If pb_非數字 <> nTmpTable.Rows(jj)("C23").ToString Then
                                                                SerialStart = SerialStart & dtBB.AsEnumerable.ElementAtOrDefault(kk)("C01").ToString.Trim & cSerial.ToString.PadLeft(dtBB.AsEnumerable.ElementAtOrDefault(kk)("C02").ToString.Trim.Length, "0"c) & ","
                                                                SerialBefore1 = SerialStart
                                                                pb_非數字 = nTmpTable.Rows(jj)("C23").ToString.Trim
                                                                cSerial = (Convert.ToInt32(cSerial) + 1).ToString
                                                            Else
                                                                If pb_非數字 = nTmpTable.Rows(jj)("C23").ToString.Trim Then
                                                                    SerialStart = SerialBefore1
                                                                End If
                                                            End If
                                                        Else
                                                            ' The number is the track's C01 prefix plus the
                                                            ' serial left-padded with zeros to the length of
                                                            ' C02, followed by a comma that is trimmed later.
                                                            SerialStart = SerialStart & dtBB.AsEnumerable.ElementAtOrDefault(kk)("C01").ToString.Trim & cSerial.ToString.PadLeft(dtBB.AsEnumerable.ElementAtOrDefault(kk)("C02").ToString.Trim.Length, "0"c) & ","
                                                            cSerial = (Convert.ToInt32(cSerial) + 1).ToString
                                                        End If
                                                        checkSerial = True
                                                    End If

                                                    ' Past the track's C03, the next track is used. If
                                                    ' this pass produced no number, kky is stepped back
                                                    ' so that the same sheet is tried on the new track.
                                                    If cSerial > Convert.ToInt32(dtBB.AsEnumerable.ElementAtOrDefault(kk)("C03").ToString) Then
                                                        kk = kk + 1
                                                        cSerial = ""   '字軌已印完
                                                        If checkSerial = False Then
                                                            kky = kky - 1
                                                        End If
                                                    End If
                                                    ' Both flags are cleared for the next sheet, so the
                                                    ' skip check and the "number given" test start over.
                                                    checkStartSerial = False
                                                    checkSerial = False
                                                End If
                                            Next

                                            ' Drops the trailing comma. The cell is written unless
                                            ' Excel_File(5) holds a limit that this row index
                                            ' exceeds.
                                            If SerialStart <> "" Then
                                                SerialStart = SerialStart.Substring(0, SerialStart.ToString.Length - 1)
                                                If Excel_File(5) <> "" Then
                                                    If rRowCount <= Convert.ToInt32(Excel_File(5)) - 1 Then   '控制列印張數
                                                        fCell = fRow_End.CreateCell(rColCount) : fCell.CellStyle = rCellStyle5
                                                        fCell.SetCellValue(SerialStart)   '發票號碼
                                                    End If
                                                Else
                                                    fCell = fRow_End.CreateCell(rColCount) : fCell.CellStyle = rCellStyle5
                                                    fCell.SetCellValue(SerialStart)   '發票號碼
                                                End If
                                            Else
                                                ' With no number generated, an empty styled cell
                                                ' keeps the bordered grid continuous.
                                                fCell = fRow_End.CreateCell(rColCount) : fCell.CellStyle = rCellStyle5
                                            End If
                                        End If
                                    Else
                                        fCell = fRow_End.CreateCell(rColCount) : fCell.CellStyle = rCellStyle5
                                    End If
                            End Select
                        End If

                        ' Overall totals: "Y" rows go to the normal totals and their exempt sum,
                        ' "X" rows only to the allowance total, and every other status to the void
                        ' totals.
                        If Trim(nTmpTable.Rows(jj)("狀態") & "") = "Y" Then
                            Xu1 = Xu1 + nTmpTable.Rows(jj)("銷售額") & ""
                            Xu2 = Xu2 + nTmpTable.Rows(jj)("營業稅") & ""
                            Xu3 = Xu3 + nTmpTable.Rows(jj)("含稅總計") & ""
                            x10 = x10 + nTmpTable.Rows(jj)("發票張數") & ""
                            lTax = lTax + (From x In dtInvTB006.AsEnumerable Where Fun_App10.Trim(x("銷單單號") & "") = Fun_App10.Trim(nTmpTable.Rows(jj)("帳單編號") & "")).Sum(Function(y) Convert.ToDecimal(y("免稅額")))
                        ElseIf Trim(nTmpTable.Rows(jj)("狀態") & "") = "X" Then
                            aXu1 = aXu1 + CDBL_X(nTmpTable.Rows(jj)("折讓金額") & "")
                        Else
                            Xx1 = Xx1 + nTmpTable.Rows(jj)("銷售額") & ""   '作廢總計
                            Xx2 = Xx2 + nTmpTable.Rows(jj)("營業稅") & ""   '作廢總計
                            xS1 = xS1 + nTmpTable.Rows(jj)("含稅總計") & ""   '作廢總計
                            xS2 = xS2 + nTmpTable.Rows(jj)("發票張數") & ""   '作廢總計

                            l0Tax = l0Tax + (From x In dtInvTB006.AsEnumerable Where Fun_App10.Trim(x("銷單單號") & "") = Fun_App10.Trim(nTmpTable.Rows(jj)("帳單編號") & "")).Sum(Function(y) Convert.ToDecimal(y("免稅額")))


                        End If

                        ' The last row has no next row to trigger its subtotal, so its own amounts
                        ' are added and the final daily line is written here. With a single row
                        ' (jj = 0) that line covers just this row.
                        If jj = nTmpTable.Rows.Count - 1 Then
                            If jj = 0 Then
                                If Trim(nTmpTable.Rows(jj)("狀態") & "") = "Y" Then
                                    tAmuont += nTmpTable.Rows(jj)("銷售額") & ""
                                    tTaxAmount += nTmpTable.Rows(jj)("營業稅") & ""
                                    tTAmount += nTmpTable.Rows(jj)("含稅總計") & ""
                                End If
                                If Trim(nTmpTable.Rows(jj)("狀態") & "") = "X" Then
                                    aDeduction = aDeduction + CDBL_X(nTmpTable.Rows(jj)("折讓金額") & "")
                                End If
                                rDay = Trim(Strings.Left(nTmpTable.Rows(jj)("開立時間"), 10) & "") & "未稅額：" & FormatRound(tAmuont, False, False) & " 稅額：" & FormatRound(tTaxAmount, False, False) & " 含稅額：" & FormatRound(tTAmount, False, False) & prn_折讓金額(aDeduction.ToString)

                                rRowCount = rRowCount + 1
                                fRow_End = rSheet.CreateRow(rRowCount)
                                For ii As Integer = 0 To rColCount + 1
                                    fCell = fRow_End.CreateCell(ii)
                                    fCell.CellStyle = rCellStyle4
                                Next

                                fCell = fRow_End.GetCell(0)
                                fCell.SetCellValue(rDay)
                                setCellDataType(rSheet, rRowCount, 0, rRowCount, rColCount + 1)
                                tAmuont = 0 : tTaxAmount = 0 : tTAmount = 0 : aDeduction = 0

                            Else
                                If Trim(nTmpTable.Rows(jj)("狀態") & "") = "Y" Then
                                    tAmuont += nTmpTable.Rows(jj)("銷售額") & ""
                                    tTaxAmount += nTmpTable.Rows(jj)("營業稅") & ""
                                    tTAmount += nTmpTable.Rows(jj)("含稅總計") & ""
                                End If

                                If Trim(nTmpTable.Rows(jj)("狀態") & "") = "X" Then
                                    aDeduction = aDeduction + CDBL_X(nTmpTable.Rows(jj)("折讓金額") & "")
                                End If
                                rDay = Trim(Strings.Left(nTmpTable.Rows(jj)("開立時間"), 10) & "") & "未稅額：" & FormatRound(tAmuont, False, False) & " 稅額：" & FormatRound(tTaxAmount, False, False) & " 含稅額：" & FormatRound(tTAmount, False, False) & prn_折讓金額(aDeduction.ToString)

                                rRowCount = rRowCount + 1
                                fRow_End = rSheet.CreateRow(rRowCount)
                                For ii As Integer = 0 To rColCount + 1
                                    fCell = fRow_End.CreateCell(ii)
                                    fCell.CellStyle = rCellStyle4
                                Next
                                fCell = fRow_End.GetCell(0)
                                fCell.SetCellValue(rDay)
                                setCellDataType(rSheet, rRowCount, 0, rRowCount, rColCount + 1)
                                tAmuont = 0 : tTaxAmount = 0 : tTAmount = 0 : aDeduction = 0
                            End If
                        End If

                        ' Moves to a fresh row for the next invoice. After the last invoice this
                        ' row receives the normal totals.
                        fSerial0 = fSerial0 + 1
                        rRowCount = rRowCount + 1
                        fRow_End = rSheet.CreateRow(rRowCount)

                        ProgressBar1.Value = ProgressBar1.Value + 1

                        ' After the last invoice, writes the normal totals line and then the void
                        ' totals line below it. The allowance total appears in column 9 only when
                        ' it is non-zero.
                        If jj = nTmpTable.Rows.Count - 1 Then
                            fCell = fRow_End.CreateCell(0) : fCell.CellStyle = rCellStyle7 : fCell.SetCellValue("正常總計：")
                            fCell = fRow_End.CreateCell(4) : fCell.CellStyle = rCellStyle8 : fCell.SetCellValue(FormatRound(Xu1, False, False))
                            fCell = fRow_End.CreateCell(5) : fCell.CellStyle = rCellStyle8 : fCell.SetCellValue(FormatRound(lTax, False, False))
                            fCell = fRow_End.CreateCell(6) : fCell.CellStyle = rCellStyle8 : fCell.SetCellValue(FormatRound(Xu2, False, False))
                            fCell = fRow_End.CreateCell(7) : fCell.CellStyle = rCellStyle8 : fCell.SetCellValue(FormatRound(Xu3, False, False))
                            fCell = fRow_End.CreateCell(8) : fCell.CellStyle = rCellStyle8
                            ' 張數 uses the counts taken before the loop for types C, F, H and all
                            ' types, and the summed 發票張數 otherwise, mirroring the earlier Select.
                            Select Case ComboC111.SelectedValue
                                Case "C", "F", "", "H"
                                    fCell.SetCellValue(FormatRound(fSerial, False, False))
                                Case Else
                                    fCell.SetCellValue(FormatRound(x10, False, False))

                            End Select
                            '可以增加其他列顯示,如折讓
                            If aXu1 <> 0 Then
                                xStr1 = "(折讓金額:" + FormatRound(aXu1, False, False) + ")"
                                fCell = fRow_End.CreateCell(9) : fCell.CellStyle = rCellStyle9 : fCell.SetCellValue(xStr1)
                            End If

                            rRowCount = rRowCount + 1
                            fRow_End = rSheet.CreateRow(rRowCount)
                            fCell = fRow_End.CreateCell(0) : fCell.CellStyle = rCellStyle7 : fCell.SetCellValue("作廢總計：")
                            fCell = fRow_End.CreateCell(4) : fCell.CellStyle = rCellStyle8 : fCell.SetCellValue(FormatRound(Xx1, False, False))
                            fCell = fRow_End.CreateCell(5) : fCell.CellStyle = rCellStyle8 : fCell.SetCellValue(FormatRound(l0Tax, False, False))
                            fCell = fRow_End.CreateCell(6) : fCell.CellStyle = rCellStyle8 : fCell.SetCellValue(FormatRound(Xx2, False, False))
                            fCell = fRow_End.CreateCell(7) : fCell.CellStyle = rCellStyle8 : fCell.SetCellValue(FormatRound(xS1, False, False))
                            fCell = fRow_End.CreateCell(8) : fCell.CellStyle = rCellStyle8
                            Select Case ComboC111.SelectedValue
                                Case "C", "F", "", "H"
                                    fCell.SetCellValue(FormatRound(fSerialEnd, False, False))
                                Case Else
                                    fCell.SetCellValue(FormatRound(xS2, False, False))

                            End Select
                        End If
                    Next

                    ' Print setup: portrait, centred horizontally, 100% scale, 0.3 margins.
                    ' FitWidth and FitHeight are set, but FitToPage is off.
                    rSheet.PrintSetup.PaperSize = 9
                    rSheet.PrintSetup.Landscape = False

                    rSheet.VerticallyCenter = False        '垂直置中
                    rSheet.HorizontallyCenter = True          '水平置中
                    rSheet.PrintSetup.FitWidth = 1        '為頁寬 1
                    rSheet.PrintSetup.FitHeight = 1
                    rSheet.FitToPage = False
                    rSheet.PrintSetup.Scale = 100
                    rSheet.DisplayGridlines = True
                    rSheet.IsPrintGridlines = False
                    rSheet.SetMargin(NPOI.SS.UserModel.MarginType.TopMargin, 0.3)  '上
                    rSheet.SetMargin(NPOI.SS.UserModel.MarginType.LeftMargin, 0.3)  '左
                    rSheet.SetMargin(NPOI.SS.UserModel.MarginType.RightMargin, 0.3)  '右
                    rSheet.SetMargin(NPOI.SS.UserModel.MarginType.BottomMargin, 0.3) '下

                    ' NPOI column widths are in 1/256 of a character, so 256 * 6 is six
                    ' characters. Every column gets this default first, and the named columns are
                    ' then widened.
                    For ji As Integer = 0 To rColCount
                        rSheet.SetColumnWidth(ji, 256 * 6)
                    Next

                    rSheet.SetColumnWidth(0, 256 * 12) '銷售單號
                    rSheet.SetColumnWidth(1, 256 * 15) '開立時間
                    rSheet.SetColumnWidth(2, 256 * 19) '買受人
                    rSheet.SetColumnWidth(3, 256 * 10) '統一編號
                    rSheet.SetColumnWidth(4, 256 * 12) '銷售額
                    ' When PuC771 is "B", the width of 0 hides the 免稅額 column, while its values
                    ' are still written.
                    If PuC771 = "B" Then
                        rSheet.SetColumnWidth(5, 0)    '當選擇不含免稅額時，隱藏免稅額欄位不顯示
                    Else
                        rSheet.SetColumnWidth(5, 256 * 10) '免稅額
                    End If
                    rSheet.SetColumnWidth(6, 256 * 10) '營業稅
                    rSheet.SetColumnWidth(7, 256 * 11) '總計
                    rSheet.SetColumnWidth(8, 256 * 9) '張數
                    rSheet.SetColumnWidth(9, 256 * 8) '狀態
                    If ComboC111.SelectedValue.ToString.Trim = "" Then
                        rSheet.SetColumnWidth(10, 256 * 6) '種類
                        If ComboWarehouse.SelectedValue.ToString.Trim = "" Then
                            rSheet.SetColumnWidth(11, 256 * 12) '據點
                        End If
                    Else
                        If ComboWarehouse.SelectedValue.ToString.Trim = "" Then
                            rSheet.SetColumnWidth(10, 256 * 12) '據點

                        End If
                    End If

                    ' The optional invoice-number column and the wide remark column are sized from
                    ' rColCount so they follow the same layout as the header.
                    If CkInv.Checked Then
                        rSheet.SetColumnWidth(rColCount, 256 * 12) '發票號碼
                    End If
                    rSheet.SetColumnWidth(rColCount + 1, 256 * 60) '發票備註

                    ' Serialises the workbook to memory and writes the bytes to a file under
                    ' Apppath\TEMP. The timestamp down to milliseconds keeps each run's file name
                    ' distinct.
                    workBook.Write(ms)
                    ms.Flush()
                    ms.Position = 0
                    bxData = ms.ToArray()
                    fname1 = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))    '儲存路徑
                    Dim fs1 As New System.IO.FileStream(fname1, System.IO.FileMode.Create)
                    fs1.Write(bxData, 0, bxData.Length)
                    fs1.Flush()
                    fs1.Close()

                    ' Opens the saved file through pub_open_prnExcel. A false result raises its
                    ' error text into the outer handler.
                    If Not pub_open_prnExcel(X1, fname1, sErr) Then Err.Description = sErr : Err.Raise(1)

                Catch ex As Exception
                    ' Any error while building or saving the workbook is raised again, so it
                    ' reaches the single message display in the outer Catch.
                    Err.Description = Err.Description : Err.Raise(1)
                End Try
            Else
                ' An empty temp table is reported through the same error path, so the user sees
                ' 無符合資料 and Finally still cleans up.
                Err.Description = "無符合資料 !!" : Err.Raise(1)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", True)
        Finally
            ' Drops the temp table and restores the buttons on every exit, whether successful or
            ' not, so the next run starts clean.
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("prnInvoiceRec"), 0, False, "")
            Button1.Visible = True : Button2.Visible = True : ProgressBar1.Visible = False
            nTmpTable.Dispose() : GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the allowance suffix for a daily subtotal line: "" for a zero amount or for text
    ''' CDBL_X cannot handle, otherwise " 折讓金額：" with the rounded amount.
    ''' </summary>
    Private Function prn_折讓金額(ByVal by_折讓金額 As String) As String
        Try
            If CDBL_X(by_折讓金額) = 0 Then Return ""

            Return " 折讓金額：" & FormatRound(by_折讓金額, False, False)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Sets up the form for the chosen type. C, E, F and H force CkInv on and hide CkInv and
    ''' TxtC04L, because their invoice numbers come from stored data. Other types hide nothing and
    ''' let the user choose.
    ''' </summary>
    Private Sub ComboC111_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC111.SelectionChangeCommitted
        Select Case Fun_App10.Trim(ComboC111.SelectedValue)
            Case "C", "E", "F", "H"
                CkInv.Checked = True : TxtC04L.Visible = False : CkInv.Visible = False
                ' Types other than C in that group also get the third sort option, by invoice
                ' number, which Button1 maps to ORDER BY a.C19.
                If Fun_App10.Trim(ComboC111.SelectedValue) <> "C" Then
                    Dim nValue1(2), nText1(2) As String
                    nValue1(0) = "A" : nText1(0) = "依銷單號碼"
                    nValue1(1) = "B" : nText1(1) = "依發票開立順序"
                    nValue1(2) = "C" : nText1(2) = "依發票號碼"
                    ComboListsNotDB(ComboBox1, nValue1, nText1)
                End If
            Case Else
                ' Any other type, including all types, turns CkInv off, shows the setup link, and
                ' limits sorting to the two basic orders.
                CkInv.Checked = False : TxtC04L.Visible = True : CkInv.Visible = True
                Dim nValue1(1), nText1(1) As String
                nValue1(0) = "A" : nText1(0) = "依銷單號碼"
                nValue1(1) = "B" : nText1(1) = "依發票開立順序"
                ComboListsNotDB(ComboBox1, nValue1, nText1)
        End Select
    End Sub

    ''' <summary>
    ''' Toggles the keyword mode read by CreateTemp. "A" searches all dates, and "B" searches only
    ''' within the chosen date range.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If LinkLabel2.Tag = "A" Then
            LinkLabel2.Tag = "B" : LinkLabel2.Text = fw("關鍵字")
        Else
            LinkLabel2.Tag = "A" : LinkLabel2.Text = fw("關鍵字(全部日期)")
        End If
    End Sub


    ''' <summary>
    ''' Switches the date range between issue date and void date. Choosing void date also sets the
    ''' status filter to void, and switching back clears it.
    ''' </summary>
    Private Sub lkDayL_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkDayL.LinkClicked
        If lkDayL.Tag = "" Then
            lkDayL.Tag = "N" : lkDayL.Text = fw("作廢日期起") : Label2.Text = fw("作廢日期迄") : ComboC10.SelectedValue = "N"
        Else
            lkDayL.Tag = "" : lkDayL.Text = fw("開立日期起") : Label2.Text = fw("開立日期迄") : ComboC10.SelectedValue = ""
        End If
    End Sub
End Class
