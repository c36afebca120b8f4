' Builds a payables report from the database and writes it into an Excel workbook. subPrn1 picks
' one of two queries by rbC02: rows from TBB014 joined to TBA006, optionally combined with negated
' return rows from TBB016, or otherwise rows from TBB009R joined to TBA037. Both queries are
' filtered by date range, keyword, code, warehouse and a positive-amount test. The DataTable
' result is then written through the shared X1 Excel object as header lines, column headings, one
' line per record and a totals line. The buttons are hidden for the run and restored whatever the
' outcome.
Partial Public Class prnAPLIst
    Inherits System.Windows.Forms.Form

 Private Sub subPrn1()
  Dim cSQL As String
  Dim adoTmp As New DataTable
  ' Only indices 5 to 7 are used, matching Excel columns 5 to 7 (payable, paid, unpaid).
  Dim sumAmt(8) As Double
  Dim SqlMain As New System.Text.StringBuilder()  '主要SQL語法集

  Dim i As Integer, j As Integer, K As Integer
  Dim cTitle As String, cSheet1 As String, cExcelEndCol As String, X1_Count As Integer
  Dim lExcel_First As Boolean, cCustName As String

  Try
   ' The outer Finally makes these controls visible again and hides the progress bar, even when an
   ' error is raised.
   Button1.Visible = False : Button2.Visible = False : LinkLabel1.Visible = False
   ProgressBar1.Visible = True : ProgressBar1.Value = 0
   cPrnNum = Fun_Days.FormatData()

   Dim cTit02 As String = ""
   Call Fun_Print.TIT_AD(ComboWarehouse, cTit02)
   Dim cTi01 As String = ""
   ' rbC04 only chooses the title word. The query branch below is chosen by rbC02, not by this
   ' button.
   If rbC04.Checked = True Then
    cTi01 = Fun_frmAuto.fw("顧客")
   Else
    cTi01 = Fun_frmAuto.fw("廠商")
   End If
   cTitle = cTi01 & Fun_frmAuto.fw("《 應付帳款表 》") & cTit02

   Call CreateTemp(Fun_Days.AdoConn1)
   ' IIf evaluates both arguments. The stored name is used only when it is not blank after
   ' trimming; otherwise a prompt text is shown in its place.
   cCustName = IIf(Fun_Days.PuStoreName.Trim() = "", Fun_frmAuto.fw("請至[設定]輸入公司名稱"), Fun_Days.PuStoreName.Trim())
   If rbC02.Checked = True Then
    cSQL = " Select a.A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C02N,"
    cSQL = cSQL + "a.C16,a.C17,(a.C16-a.C17) as Balance,"
    cSQL = cSQL + Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") + "+" + Ft_IIF("rtrim(b.C06)=''", "''", "b.C06") + " as cellphone,a.C09 as Ps ,'1' as cType"
    cSQL = cSQL + " from TBB014 a left join TBA006 b on a.C02=b.A01"
    ' BETWEEN includes both the first and the last day of the range.
    cSQL += " where a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text, False)
    cSQL += " and " & Fun_Days.SqlInsert(TxtDay2.Text, False) & ""
    ' The keyword terms are OR-ed inside one pair of brackets, opened by " And(" and closed below,
    ' so a keyword match cannot bypass the date filter.
    If txtKW.Text.Trim <> "" Then
     cSQL = cSQL + Ft_Like(" And(", "b.C01", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "b.C02", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "b.C05", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "b.C06", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "b.C07", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "a.A01", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "a.C09", txtKW.Text)
     cSQL = cSQL + ")"
    End If
    ' The supplier code is matched exactly here, while the other branch matches the customer code
    ' through Ft_Like.
    If txtC02.Text.Trim <> "" Then cSQL = cSQL + String.Format("and a.C02 ={0}", Fun_Days.SqlInsert(txtC02.Text.Trim & "", False))
    If Fun_App10.Trim(ComboWarehouse.SelectedValue & "") <> "" Then cSQL = cSQL + String.Format("and a.C18 ={0}", Fun_Days.SqlInsert(ComboWarehouse.SelectedValue & "", False))
    ' Unless cKprn0 is checked, only rows with a positive payable amount (C16) are listed.
    If cKprn0.Checked = False Then cSQL = cSQL + " and a.C16 > 0 "
    SqlMain.AppendLine(cSQL)

    ' Return rows negate C11 and C12 so they reduce the totals. For C11=100 and C12=30 the row
    ' shows -100, -30, and a Balance of 30-100 = -70.
    If CheckBox1.Checked = True Then
     SqlMain.AppendLine("union all")
     cSQL = " Select a.A01,a.C01,a.C02,'['+rtrim(a.C02)+']'+b.C02 as C02N,"
     ' In a UNION ALL the column names come from the first SELECT, so these negated values are
     ' read later as C16 and C17.
     cSQL = cSQL + "-a.C11,-a.C12,(a.C12-a.C11) as Balance,"
     cSQL = cSQL + Ft_IIF("rtrim(b.C05)=''", "''", "b.C05+' '") + "+" + Ft_IIF("rtrim(b.C06)=''", "''", "b.C06") + " as cellphone,a.C08 as Ps,'2' as cType"
     cSQL = cSQL + " from TBB016 a left join TBA006 b on a.C02=b.A01"
     cSQL += " where a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text, False)
     cSQL += " and " & Fun_Days.SqlInsert(TxtDay2.Text, False) & ""
     If txtKW.Text.Trim <> "" Then
      cSQL = cSQL + Ft_Like(" And(", "b.C01", txtKW.Text)
      cSQL = cSQL + Ft_Like("or", "b.C02", txtKW.Text)
      cSQL = cSQL + Ft_Like("or", "b.C05", txtKW.Text)
      cSQL = cSQL + Ft_Like("or", "b.C06", txtKW.Text)
      cSQL = cSQL + Ft_Like("or", "b.C07", txtKW.Text)
      cSQL = cSQL + Ft_Like("or", "a.A01", txtKW.Text)
      cSQL = cSQL + Ft_Like("or", "a.C08", txtKW.Text)
      cSQL = cSQL + ")"
     End If
     If txtC02.Text.Trim <> "" Then cSQL = cSQL + String.Format("and a.C02 ={0}", Fun_Days.SqlInsert(txtC02.Text.Trim & "", False))
     If Fun_App10.Trim(ComboWarehouse.SelectedValue & "") <> "" Then cSQL = cSQL + String.Format("and a.C13 ={0}", Fun_Days.SqlInsert(ComboWarehouse.SelectedValue & "", False))
     If cKprn0.Checked = False Then cSQL = cSQL + " and a.C11 > 0 "
     SqlMain.AppendLine(cSQL)
    End If
    ' The ordinal positions sort the whole union by date (C01) and then by document number (A01).
    SqlMain.AppendLine("order by 2,1")

   Else
    ' C37 and C38 are aliased to C16 and C17, and the code column gets the C02N label, so the
    ' Excel loop reads the same names in both branches. An empty cType means no "(returned)"
    ' suffix is added.
    cSQL = " Select a.A01,a.C01,a.C04,'['+rtrim(a.C04)+']'+b.C02 as C02N,a.C37 as C16,a.C38 as C17,(a.C37-a.C38) as Balance,"
    cSQL = cSQL + Ft_IIF("rtrim(b.C07)=''", "''", "b.C07+' '") + "+" + Ft_IIF("rtrim(b.C08)=''", "''", "b.C08") + " as cellphone,a.C03 as Ps,'' as cType"
    cSQL = cSQL + " from (TBB009R a left join TBA037 b on a.C04=b.A01)"
    cSQL += " where a.C01 between " & Fun_Days.SqlInsert(TxtDay1.Text, False)
    cSQL += " and " & Fun_Days.SqlInsert(TxtDay2.Text, False) & ""
    If txtKW.Text.Trim <> "" Then
     cSQL = cSQL + Ft_Like(" And(", "b.C02", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "b.C03", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "b.C07", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "b.C08", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "b.C09", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "a.A01", txtKW.Text)
     cSQL = cSQL + Ft_Like("or", "a.C03", txtKW.Text)
     cSQL = cSQL + ")"
    End If
    If txtC04.Text.Trim <> "" Then cSQL = cSQL + Ft_Like("and", "a.C04", txtC04.Text)
    If Fun_App10.Trim(ComboWarehouse.SelectedValue & "") <> "" Then cSQL = cSQL + String.Format("and a.C43 ={0}", Fun_Days.SqlInsert(ComboWarehouse.SelectedValue & "", False))
    If cKprn0.Checked = False Then cSQL = cSQL + " and a.C37 > 0 "
    cSQL = cSQL + " order by a.C01,a.A01"
    SqlMain.AppendLine(cSQL)
   End If

   ' The shared command and adapter on AdoConn1 are reused, and the SQL text replaces any earlier
   ' command text.
   Fun_Days.AdoConn1.objCmd.CommandText = SqlMain.ToString    ' 執行SQL敘述 
   Fun_Days.AdoConn1.objAdapt.SelectCommand = Fun_Days.AdoConn1.objCmd
   Fun_Days.AdoConn1.objAdapt.Fill(adoTmp)

   ' With no rows, the raised error goes straight to the outer Catch for the message, so Excel is
   ' never opened.
   If adoTmp.Rows.Count <= 0 Then
    Err.Description = "無符合資料 !!" : Err.Raise(1)
   End If

   ' The maximum is the row count plus one and each row adds one, so the bar never goes past its
   ' maximum.
   ProgressBar1.Maximum = adoTmp.Rows.Count + 1 : ProgressBar1.Value = 0

   Try

    Call PubOpenExcelApplication(X1)
    ' The template opens hidden while it is filled. The inner Finally shows it and releases the
    ' COM reference.
    Call PubOpenExcel(X1, Apppath & "\Excel\book2.xlsx", False, "")
    X1.Visible = False

    sumAmt(5) = 0.0 : sumAmt(6) = 0.0 : sumAmt(7) = 0.0
    ' K is the current sheet row. j starts at 7 to fix the last bordered column and is passed to
    ' Dsp_cell as the end of each header line.
    X1_Count = 1 : K = 1 : j = 7
    lExcel_First = True
    cExcelEndCol = GetExcelCol(j)
    X1.Columns.Delete()
    X1.Columns.Font.Size = 10
    X1.Columns(GetExcelCol(1) + ":" + GetExcelCol(1)).ColumnWidth = 17
    X1.Columns(GetExcelCol(2) + ":" + GetExcelCol(2)).ColumnWidth = 8
    X1.Columns(GetExcelCol(3) + ":" + GetExcelCol(3)).ColumnWidth = 12
    X1.Columns(GetExcelCol(4) + ":" + GetExcelCol(4)).ColumnWidth = 20
    X1.Columns(GetExcelCol(5) + ":" + GetExcelCol(7)).ColumnWidth = 9
    ' Columns A to Z are set to text format before writing, so Excel keeps the values exactly as
    ' written instead of converting them.
    X1.Columns("A:Z").NumberFormatLocal = "@"

    ' The header block runs only on the first pass because lExcel_First is cleared at its end.
    ' Since empty results were already rejected, a header is always written.
    For i = 0 To adoTmp.Rows.Count - 1

     ''''''開頭標題''''''
     If lExcel_First = True Then
      Call Dsp_cell(X1, 1, K, j, K, cCustName, "", 0, "", 14, False, True, 0, False, "", False, -4108)
      K = K + 1
      Call Dsp_cell(X1, 1, K, j, K, cTitle$, "", 0, "", 14, False, True, 0, False, "", False, -4108)
      K = K + 1

      ' When PuC109 is "B", the warehouse name is left out of the print-date line.
      If PuC109 = "B" Then
       cSheet1 = Fun_frmAuto.fw("列印日期:") & Fun_Days.Cdays()
      Else
       cSheet1 = Fun_frmAuto.fw("列印日期:") & Fun_Days.Cdays() & Fun_frmAuto.fw(" 據點:") & ComboWarehouse.Text
      End If
      Call Dsp_cell(X1, 1, K, j, K, cSheet1, "L", 0, "", 12, False, True, 0, False, "", False, -4108)
      K = K + 1
      Dim cTxt01 As String = ""
      ' Each filter actually used is appended to the date-range line with a leading separator.
      ' Filters that were not used add nothing.
      If txtC02.Text.Trim = "" Then
       cTxt01 += "" & ""
      Else
       cTxt01 += "" & Fun_frmAuto.fw("，廠商: [") & txtC02.Text.Trim & "] " & LabC02.Text.Trim & ""
      End If
      If txtC04.Text.Trim = "" Then
       cTxt01 += "" & ""
      Else
       cTxt01 += "" & Fun_frmAuto.fw("，顧客: [") & txtC04.Text.Trim & "] " & LabC04.Text.Trim & ""
      End If
      If txtKW.Text.Trim = "" Then
       cTxt01 += "" & ""
      Else
       cTxt01 += "" & Fun_frmAuto.fw("，關鍵字: ") & txtKW.Text.Trim & ""
      End If
      cSheet1 = Fun_frmAuto.fw("日期區間:") & TxtDay1.Text & "~" & TxtDay2.Text & cTxt01
      Call Dsp_cell(X1, 1, K, j, K, cSheet1, "L", 0, "", 12, False, True, 0, False, "", False, -4108)

      Call Excel_boder_line(X1, "A", K, cExcelEndCol, K, -4119, -4138, 9)
      K = K + 1

      If rbC02.Checked = True Then
       If CheckBox1.Checked = True Then
        X1.Cells(K, 1) = Fun_frmAuto.fw("進/退貨單號")
       Else
        X1.Cells(K, 1) = Fun_frmAuto.fw("進貨單號")
       End If
       X1.Cells(K, 3) = Fun_frmAuto.fw("廠商名稱")
      Else
       X1.Cells(K, 1) = Fun_frmAuto.fw("銷退單號")
       X1.Cells(K, 3) = Fun_frmAuto.fw("顧客名稱")
      End If
      X1.Cells(K, 2) = Fun_frmAuto.fw("日期")
      X1.Cells(K, 4) = Fun_frmAuto.fw("聯絡資料")
      X1.Cells(K, 5) = Fun_frmAuto.fw("應付帳款")
      X1.Cells(K, 6) = Fun_frmAuto.fw("已付帳款")
      X1.Cells(K, 7) = Fun_frmAuto.fw("未付帳款")

      Call Excel_boder_line(X1, "A", K, cExcelEndCol, K, -4119, -4138, 9)
      X1.Range(GetExcelCol(1) & K & ":" & GetExcelCol(7) & K).HorizontalAlignment = -4108
      X1.Range(GetExcelCol(1) & K & ":" & GetExcelCol(7) & K).Font.Bold = True
      X1.Range(GetExcelCol(1) & K & ":" & GetExcelCol(7) & K).Font.Size = 10

      K = K + 1 : X1_Count = X1_Count + 1 : j = 5

      lExcel_First = False
     End If

     ' cType "2" marks rows from the returns query, and their document number gets a returned
     ' suffix.
     If adoTmp.Rows(i).Item("cType") = "2" Then
      X1.Cells(K, 1) = adoTmp.Rows(i).Item("A01") & Fun_frmAuto.fw("(退回)")
     Else
      X1.Cells(K, 1) = adoTmp.Rows(i).Item("A01")
     End If
     X1.Cells(K, 2) = adoTmp.Rows(i).Item("C01")
     X1.Cells(K, 3) = adoTmp.Rows(i).Item("C02N")
     X1.Cells(K, 4) = adoTmp.Rows(i).Item("cellphone")
     ' Appending "" turns a database null into an empty string before CDBL_X converts it.
     X1.Cells(K, 5) = Fun_Days.FormatRound(CDBL_X(adoTmp.Rows(i).Item("C16") & ""), False, False)
     X1.Cells(K, 6) = Fun_Days.FormatRound(CDBL_X(adoTmp.Rows(i).Item("C17") & ""), False, False)
     X1.Cells(K, 7) = Fun_Days.FormatRound(CDBL_X(adoTmp.Rows(i).Item("Balance") & ""), False, False)
     ' The remark goes into column 8, outside the bordered range that ends at column 7.
     If (ckPrnPs.Checked = True) Then
      X1.Cells(K, 8) = adoTmp.Rows(i).Item("Ps")
     End If
     X1.Cells(K, 5).HorizontalAlignment = -4152
     X1.Cells(K, 6).HorizontalAlignment = -4152
     X1.Cells(K, 7).HorizontalAlignment = -4152

     ' The totals add the raw values, not the formatted strings, so rounding is applied once in
     ' the totals line.
     sumAmt(5) += CDBL_X(adoTmp.Rows(i).Item("C16") & "")
     sumAmt(6) += CDBL_X(adoTmp.Rows(i).Item("C17") & "")
     sumAmt(7) += CDBL_X(adoTmp.Rows(i).Item("Balance") & "")
     X1.Range("A" & K & ":" & "Z" & K).Font.Size = 10
     Call Excel_boder_line(X1, "A", K, cExcelEndCol, K, -4142, 1, 9)
     j = j + 1 : K = K + 1
     ProgressBar1.Value = ProgressBar1.Value + 1

    Next i

    ' K already points one row past the last detail line, so the totals sit directly under the
    ' data.
    Call Excel_boder_line(X1, "A", K, cExcelEndCol, K, 1, 2, 8)
    X1.Cells(K, 4) = Fun_frmAuto.fw("合  計 :")
    X1.Cells(K, 5) = Fun_Days.FormatRound(sumAmt(5), False, False)
    X1.Cells(K, 6) = Fun_Days.FormatRound(sumAmt(6), False, False)
    X1.Cells(K, 7) = Fun_Days.FormatRound(sumAmt(7), False, False)
    X1.Cells(K, 5).HorizontalAlignment = -4152
    X1.Cells(K, 6).HorizontalAlignment = -4152
    X1.Cells(K, 7).HorizontalAlignment = -4152
    X1.Range("B" & K & ":" & "J" & K).Font.Size = 10

    X1.Cells(1, 1).Select()  ' Excel 焦點重新置入 (A1)
   Catch ex As Exception
    ' The error is raised again so that the outer Catch reports it. The inner Finally still shows
    ' Excel and releases X1 first.
    Err.Description = Err.Description : Err.Raise(1)
   Finally
    X1.Visible = True
    Runtime.InteropServices.Marshal.ReleaseComObject(X1)
   End Try

  Catch ex As Exception
   ShowMsg(Me, ex, Err, "", True)
  Finally
   Button1.Visible = True : Button2.Visible = True
   LinkLabel1.Visible = True : ProgressBar1.Visible = False
   ' The DataTable is disposed on every path, success or failure.
   adoTmp.Dispose() : GC.Collect()
  End Try
 End Sub


End Class
