' Part of the Fun_App module: helpers that record change-log rows, check record timestamps, turn
' log codes into display names, write one accounting voucher line, and adjust DataGridView columns
' and row colours. The database helpers build SQL text by concatenation. Values go through
' SqlInsert, or through Replace for doubled quotes, and the statements run on the shared AdoConn1
' connection and its objCmd command. funLog writes TBC001 only when the PuC41 setting is "Y". The
' pufunLog_ fields near the end hold the codes that funLogStr compares against. The grid helpers
' only change column and row display properties.
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports ShopeeSdkV2
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Math
Imports JalroTor
Imports ZalveTo
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports System.Web.HttpUtility
Imports LineSDK
Imports NPOI.HSSF.Util
Imports NPOI.HPSF
Imports ShopeeSDK
Imports System.Linq
Imports System.Xml.Linq
Imports System.Collections.Generic
Imports BarcodeLib
Imports MySharpZip
Imports SYRALIA
Imports JalraVik
Imports System.Management
Imports Aspose.Pdf
Imports Aspose.Pdf.Text
Imports System.Security.Cryptography
Imports EInvOAuth
Imports SyvoVio
Imports PrintTools


Partial Module Fun_App

  Public Function funLog_CHK_DELETE(time1 As String, hw1 As String, ByRef re1 As String) As Boolean

    ' An empty timestamp skips the database check and reports True.
    If time1 = "" Then
      Return True
    End If

    Dim Smsg As String

    ' Without a hw1 key, the query looks for the latest C28 across the whole table; with a key, it
    ' checks only rows whose A01 matches. Quotes are doubled so the values stay inside the SQL
    ' literals.
    If hw1 = "" Then
      Smsg = " Select max(a.C28) as time1 from TBA001WH a"
      Smsg = Smsg & " where a.C28" & " > '" + Replace(time1, "'", "''") + "'"
    Else
      Smsg = " Select a.C28 as time1 from TBA001WH a"
      Smsg = Smsg & " where a.A01 ='" + Replace(hw1, "'", "''") + "' and a.C28 > '" + Replace(time1, "'", "''") + "'"
    End If


    Dim strTempC28 As String
    strTempC28 = Fun_GetData(AdoConn1, Smsg)
    ' Whatever the query returned goes back through re1, so the caller gets the later timestamp
    ' that was found.
    re1 = strTempC28

    ' A non-empty result means a C28 later than time1 was found, and the method reports False;
    ' otherwise it reports True.
    If strTempC28 <> "" Then
      Return False
    Else
      Return True
    End If
  End Function

  '寫入異動記錄
  Public Function funLog(strClass As String, strNo As String, intNumBef As Double, intNumAf As Double, strAction As String, Optional whid As String = "", Optional o_d As String = "",
                         Optional byFlag As String = "", Optional logstr As String = "", Optional ByRef O_TB As DataTable = Nothing, Optional str_ProductCode As String = "") As Boolean
    Dim msg1 As String = ""
    Dim msg2 As String = ""
    Dim createdate As String

    Try
      ' Logging is switched off unless PuC41 is "Y". In that case the method returns False without
      ' writing anything.
      If PuC41 <> "Y" Then Return False
      Dim stra As String = ""

      '記錄進入時間
      createdate = ctime4()

      ' The values are appended in column order: A01 date, C01 class, C02 number, C03 value after,
      ' C04 user, C05 action text, C06 value before, C07 warehouse, C08 entry time.
      msg1 = " Insert into TBC001 (A01,C01,C02,C03,C04,C05,C06,C07,C08) Values("
      msg1 = msg1 & Ft_getdate() + ","
      msg1 = msg1 & SqlInsert(strClass, False) + ","
      msg1 = msg1 & SqlInsert(strNo, False) + ","
      msg1 = msg1 & SqlInsert(intNumAf, True) + ","
      msg1 = msg1 & SqlInsert(strUserName, False) + ","
      stra = ""
      Dim strLog As String = ""
      If logstr <> "" Then
        EDIT_SQL(logstr, strLog, O_TB, str_ProductCode)
      End If


      If o_d = "" Then
        If strAction.Trim() <> "" Then
          ' Quotes are stripped rather than escaped, and the text is cut to the 255-character
          ' limit used for the action column.
          stra = Microsoft.VisualBasic.Left(strAction.Replace("'", ""), 255)
        End If
        ' The first two characters are treated as a prefix. If the processed log text already
        ' contains the rest of the action, the log text replaces it under that prefix; otherwise
        ' it is appended after a full-width semicolon. Example: action "新增ABC" with log text
        ' containing "ABC" gives "新增" plus the log text. An action shorter than two characters
        ' makes Remove throw, and the Catch then returns False.
        If strLog <> "" Then
          Dim str1 As String = stra.Remove(0, 2)
          Dim str2 As String = stra.Substring(0, 2)
          If InStr(strLog, str1) Then
            stra = str2 + strLog
          Else
            stra = stra + "；" + strLog
          End If
        End If
        ' byFlag is appended last and the whole text is cut to 255 again, so a long log text can
        ' push the flag out.
        stra = Microsoft.VisualBasic.Left(stra + byFlag, 255)
        msg1 = msg1 + $"{SqlInsert(stra, False)},"
      Else
        If strAction.Trim() <> "" Then
          ' When an original value o_d is given, it is formatted and appended in parentheses after
          ' the action.
          stra = Microsoft.VisualBasic.Left(strAction.Replace("'", "") & fw(" (原始:") & FormatRound(o_d, False, False) & ")", 255)
        End If
        If strLog <> "" Then
          stra = stra + "；" + strLog
        End If
        stra = Microsoft.VisualBasic.Left(stra + byFlag, 255)
        msg1 = msg1 + SqlInsert(stra, False) + ","
      End If
      msg1 = msg1 + SqlInsert(intNumBef, True) + ","
      msg1 = msg1 + SqlInsert(whid.Trim(), False) + ","
      msg1 = msg1 + SqlInsert(createdate, False) + ")"
      AdoConn1.objCmd.CommandText = msg1
      AdoConn1.objCmd.ExecuteNonQuery()
      Return True
    Catch ex As Exception
      Return False
    End Try

  End Function

  Public Function funLogADD_Day(ByVal by單據日期 As String) As String

    Try
      Dim stra As String = ""
      Dim Days1 As Integer = 0
      ' Text that does not parse as a date returns an empty string.
      If IsDate(by單據日期) = True Then
        ' The gap is absolute, so dates in the future are counted too. Example: a date five days
        ' away gives Days1 = 5, which is over 2, so the note says "距今超過4日" (Days1 - 1).
        Days1 = CInt(Math.Abs(DateDiff(DateInterval.Day, Convert.ToDateTime(by單據日期), Today)))
        If Days1 > 2 Then
          stra = fw(" 單據日期:") & by單據日期
          stra = stra & fw(" 距今超過") & CInt(Days1 - 1).ToString & fw("日")
        Else
          stra = ""
        End If
      End If
      Return stra
    Catch ex As Exception
      Return ""
    End Try
  End Function
  '顯示交易記錄
  Public Function funLogStr(instr1 As String, Optional ByRef form1 As Form = Nothing) As String
    ' A form, when given, overrides the code: its caption after the first "]" is returned, so "[X]
    ' 進貨單" yields " 進貨單" with its leading space kept.
    If form1 IsNot Nothing Then
      If InStr(form1.Text, "]") > 0 Then
        Return form1.Text.Remove(0, form1.Text.IndexOf("]") + 1)
      Else

        Return form1.Text
      End If
    Else
      ' Cases are tested from top to bottom, so a pufunLog_ field holding the same value as a
      ' later literal code wins. For example, pufunLog_POS交班表 is checked before "6". Unknown codes
      ' return an empty string.
      Select Case instr1
        Case "1"
          Return "進貨單"
        Case "2"
          Return "進貨退回"
        Case "3"
          Return "商品出庫"
        Case "4"
          Return "商品入庫"
        Case "5"
          ' Code "5" is named from settings: puStoreSaleType "A" takes priority over PuC26 "A".
          If puStoreSaleType = "A" Then
            Return "營業收入"
          ElseIf PuC26 = "A" Then
            Return "銷售出貨"
          Else
            Return "銷售交易"
          End If
        Case pufunLog_POS交班表
          Return "POS交班表"
        Case pufunLog_銷售出貨單價稽核
          Return "銷售出貨單價稽核"
        Case "6"
          Return "銷售退回"
        Case "7"
          Return "庫存調整"
        Case "8"
          Return "訂單"
        Case "9"
          Return "業外收支"
        Case "A" '加工入庫
          Return "加工入庫"
        Case "B"
          Return "報價單"
        Case pufunLog_國外報價單
          Return "國外報價單"
        Case "C"
          Return "儲值餘額修改"
        Case "D"
          Return "回數券設定"
        Case pufunLog_回數券餘額修改
          Return "回數券餘額修改"
        Case pufunLog_顧客
          Return "顧客"
        Case "G"
          Return "員工"
        Case "H"
          Return "商品"
        Case "I"
          Return "廠商"
        Case "J"
          Return "使用者"
        Case "K"
          Return "廠商擁有商品設定"
        Case "L"
          Return "回數券"
        Case "M"
          Return "儲值"
        Case pufunLog_調撥單
          Return "調撥單"
        Case pufunLog_調撥申請單
          Return "調撥申請單"
        Case "O"
          Return "據點"
        Case "P"
          Return "貨運物流"
        Case pufunLog_傳票
          Return "傳票"
        Case pufunLog_過帳月結
          Return "過帳月結"
        Case pufunLog_銀行往來
          Return "銀行往來"
        Case pufunLog_應收票據
          Return "應收票據"
        Case pufunLog_應付票據
          Return "應付票據"
        Case pufunLog_其他收入
          Return "其他收支(其他收入)"
        Case pufunLog_總務申購單
          Return "其他收支(申購單)"
        Case pufunLog_零用金申請單
          Return "其他收支(零用金支出)"
        Case pufunLog_請款單
          Return "其他收支(其他支出)"
        Case "frmACB", "frmACS"
          Return "會計科目"
        Case pufunLog_組裝單
          Return "加工單"
        Case pufunLog_BOM表
          Return "BOM表"
        Case pufunLog_預付貨款單
          Return "預付貨款單"
        Case pufunLog_預收貨款單
          Return "預收貨款單"
        Case pufunLog_維修單
          Return "維修單"
        Case pufunLog_租借單
          Return "租借單"
        Case "frmBOMItemReceived"
          Return "加工入庫單"
        Case "frmBOMMaterialOut"
          Return "加工領料單"
        Case "frmPurchase0"
          Return "進貨申購單"
        Case Else
          Return ""
      End Select
    End If

  End Function

  '### GRID隱藏欄位與顏色設定 ###   
  Public Sub service_use_ch_color(ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView, Optional ch_g1 As Boolean = True)
    Try
      Dim ch As Boolean = True
      ' Colouring runs only when grid1 has both G1Flag and C20 columns and grid2 has G2Flag;
      ' otherwise nothing changes.
      If DataGridView1.Columns.Contains("G1Flag") = False Then ch = False
      If DataGridView1.Columns.Contains("C20") = False Then ch = False

      If DataGridView2.Columns.Contains("G2Flag") = False Then ch = False

      If ch Then
        Dim xy As Integer = 0
        For i1 As Integer = 0 To DataGridView1.Rows.Count - 1

          ' Only grid1 rows whose G1Flag contains the pub_服務用料X marker are processed.
          If InStr(DataGridView1.Rows(i1).Cells("G1Flag").Value & "", pub_服務用料X) Then

            If ch_g1 Then
              ' xy counts only the coloured rows and cycles through 18 colours. Example: the 19th
              ' marked row wraps back to color_ary(0).
              DataGridView1.Rows(i1).DefaultCellStyle.BackColor = color_ary(xy Mod 18)
              DataGridView1.Rows(i1).DefaultCellStyle.SelectionBackColor = color_ary(xy Mod 18)
              xy = xy + 1
            End If
            ' Each grid2 row whose G2Flag contains the grid1 row's C20 copies that row's colours.
            ' When ch_g1 is False, grid2 copies whatever colours grid1 already had.
            For i2 As Integer = 0 To DataGridView2.Rows.Count - 1
              If InStr(DataGridView2.Rows(i2).Cells("G2Flag").Value & "", DataGridView1.Rows(i1).Cells("C20").Value & "") Then
                DataGridView2.Rows(i2).DefaultCellStyle.BackColor = DataGridView1.Rows(i1).DefaultCellStyle.BackColor
                DataGridView2.Rows(i2).DefaultCellStyle.SelectionBackColor = DataGridView1.Rows(i1).DefaultCellStyle.SelectionBackColor
              End If
            Next


          End If
        Next

      End If


    Catch ex As Exception
      ' Errors are shown only in debug mode; otherwise they are silently ignored.
      If pubdebug Then MsgBox(pubdebugMsg + Err.Description)
    End Try
  End Sub

  Private Sub UPDATEDETAIL(byFromName As String, byA01 As String, byA02 As String, by日期 As String, by廠商代號 As String, ByRef cNoOther As String, intRow As String, ByRef cOPM As String, ByRef dimcash As String)
    '加工成本會計資料
    '傳票類別 
    '從 申 請 單 進貨單
    '傳票日期 by日期
    '傳票號碼 經計變數
    Dim msgS As String
    Dim msgS2 As String
    'C02 顧客代號by單號	C03 來源類別by SOURCEID	C04 來源單號by A01	C05 -by日期=入帳日	
    'C06 摘要CN	              C07 帳目編號PuCodeAc1106	    
    'C08 入帳金額 0	           C09 借貸方'

    Dim funFileds As String = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09"

    ' Twelve values follow in column order: voucher number, date, line number, account code,
    ' summary, amount, an empty field, the cash flag, then four empty fields.
    msgS = " insert into TBB013 (" + funFileds + ") values ("
    msgS = msgS + SqlInsert(cNoOther, False) + ","  '餘額 會計的下一筆號碼 傳票號碼
    If byFromName = "frmItemReceived" Or byFromName = "frmItemReceived2" Then
      msgS = msgS + SqlInsert(byA02, False) + ","  '單據日期 </ A02
    Else
      msgS = msgS + SqlInsert(byA02, False) + ","  '單據日期 </ A02
    End If
    msgS = msgS + SqlInsert(intRow, True) + ","
    If intRow = "1" Then
      If byFromName = "frmItemReceived" Or byFromName = "frmItemReceived2" Then
        msgS = msgS + SqlInsert(PuCodeAc5101, False) + "," '商品  帳號
      Else
        msgS = msgS + SqlInsert(PuCodeAc5301, False) + "," '商品(進貨退回)  帳號
      End If
    ElseIf intRow = "2" Then
      msgS = msgS + SqlInsert(PuCodeAc5202, False) + ","
    ElseIf intRow = "3" Then
      msgS = msgS + SqlInsert(PuCodeAc7402, False) + ","
    Else
      msgS = msgS + SqlInsert(PuCodeAc5A91, False) + ","
    End If
    ' This comparison ignores case, unlike the earlier form-name checks. The summary is payment or
    ' refund wording plus the amount, document number and the vendor's TBA006 C02 value.
    If (byFromName.ToLower = "frmItemReceived".ToLower) Or (byFromName.ToLower = "frmItemReceived2".ToLower) Then
      msgS2 = "進貨付款日:" + by日期 + " $" + FormatRound(cOPM) + Space(1) + "單號:" + byA01 + Space(1)
      msgS2 = msgS2 & Fun_GetData(AdoConn1, " select rtrim(C02) From TBA006 Where A01=" + SqlInsert(by廠商代號) & "")
    Else
      msgS2 = "進貨退回收款日:" + by日期 + " $" + FormatRound(cOPM) + Space(1) + "單號:" + byA01 + Space(1)
      msgS2 = msgS2 & Fun_GetData(AdoConn1, " select rtrim(C02) From TBA006 Where A01=" & SqlInsert(by廠商代號) & "")
    End If
    msgS = msgS + SqlInsert(msgS2, False) + ","
    'by單號		' C02    摘要		 msgs2

    '入帳金額 C08
    msgS = msgS + SqlInsert(cOPM, True) + ","

    msgS = msgS + SqlInsert("", False) + "," '付款日期	

    ' A dimcash of "Y" writes "Y". Any other value reaches the constant selector, which always
    ' takes the "B" branch and writes "N".
    If dimcash = "Y" Then
      msgS = msgS + SqlInsert("Y", False) + ","
    Else
      Select Case "B"
        Case "B" '會計帳目	"所有"
          msgS = msgS + SqlInsert("N", False) + ","
        Case "A" '會計帳目(僅現金)	"僅現金"
          msgS = msgS + SqlInsert("Y", False) + ","
      End Select
    End If
    msgS = msgS + SqlInsert("", False) + ","
    msgS = msgS + SqlInsert("", False) + ","
    msgS = msgS + SqlInsert("", False) + ","
    msgS = msgS + SqlInsert("", False) + ")"
    AdoConn1.objCmd.CommandText = msgS
    AdoConn1.objCmd.ExecuteNonQuery()
  End Sub

  ''' <summary>
  ''' Codes compared by funLogStr. As String fields they hold Nothing until assigned.
  ''' </summary>
  Public pufunLog_銷售出貨單價稽核 As String
  Public pufunLog_POS交班表 As String
  Public pufunLog_回數券餘額修改 As String
  Public pufunLog_顧客 As String
  Public pufunLog_調撥單 As String
  Public pufunLog_調撥申請單 As String
  Public pufunLog_國外報價單 As String
  Public pufunLog_傳票 As String
  Public pufunLog_過帳月結 As String
  Public pufunLog_銀行往來 As String
  Public pufunLog_應收票據 As String
  Public pufunLog_應付票據 As String
  Public pufunLog_其他收入 As String
  Public pufunLog_總務申購單 As String
  Public pufunLog_零用金申請單 As String
  Public pufunLog_請款單 As String
  Public pufunLog_組裝單 As String
  Public pufunLog_BOM表 As String
  Public pufunLog_預付貨款單 As String
  Public pufunLog_預收貨款單 As String
  Public pufunLog_維修單 As String
  Public pufunLog_租借單 As String

  Public Sub grid_VIS_C0X(ByRef gv As DataGridView, Optional vistxt As String = "")

    For i1 As Integer = 0 To gv.ColumnCount - 1
      ' With vistxt given, only the column whose trimmed header equals fw(vistxt) is hidden, and
      ' the default C/hw rules are skipped.
      If vistxt <> "" Then
        If gv.Columns(i1).HeaderText.Trim = fw(vistxt) Then
          gv.Columns(i1).Visible = False
        End If
      Else
        ' Headers starting with "C" are hidden. Headers starting with "hw" in any case are renamed
        ' to the location label and are also hidden when PuC109 is "B".
        If Left(gv.Columns(i1).HeaderText, 1) = "C" Then   '隱藏特殊欄位
          gv.Columns(i1).Visible = False
        End If
        If Left(gv.Columns(i1).HeaderText, 2).ToLower = "hw" Then
          gv.Columns(i1).HeaderText = fw("據點")
          If PuC109 = "B" Then gv.Columns(i1).Visible = False
        End If
      End If
    Next
  End Sub

  Public Sub grid_format_number(ByRef gv As DataGridView, number1 As String, number1_int As Boolean, Optional format_Alignment As Boolean = False) '欄位有小數點則顯示
    ' number1 is a comma list of column indexes (number1_int True) or column names, e.g. "3,5"
    ' formats columns 3 and 5. An empty list does nothing. A bad index or name throws to the
    ' caller, since nothing here catches it.
    Dim str_ary() As String = Split(number1, ",")
    If number1 <> "" Then
      For i = 0 To UBound(str_ary)
        If number1_int = True Then
          gv.Columns(Convert.ToInt32(str_ary(i))).DefaultCellStyle.Format = PubNumericGrid
          If format_Alignment Then gv.Columns(Convert.ToInt32(str_ary(i))).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Else
          gv.Columns(str_ary(i)).DefaultCellStyle.Format = PubNumericGrid
          If format_Alignment Then gv.Columns(str_ary(i)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
      Next
    End If
  End Sub
End Module
