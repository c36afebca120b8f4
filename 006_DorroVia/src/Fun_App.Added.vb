Imports Microsoft.Win32
Imports System.IO
Imports System.Text.RegularExpressions
Partial Module Fun_App
    Public prn_hdot As Integer = 0            '列印金額小數位
    Public mail_list As DataTable = SenderList() '寄件清單 (TBBEMAILSET: A01 信箱, C02 密碼, C07, C03-C05), loaded at the start
    Public key_shift As Boolean = False       'Shift 多選中
    Public key_tb As New DataTable            '按鍵對照 (C01 鍵值)
    Public Pub_comppu_user As Boolean = False '付費企業用戶

    ''' <summary>The sender list's columns, the ones the start loads from TBBEMAILSET and frmSMailSales fills for the store's address.</summary>
    Private Function SenderList() As DataTable
        Dim t As New DataTable
        For Each c As String In {"A01", "C02", "C07", "C03", "C04", "C05"} : t.Columns.Add(c) : Next
        Return t
    End Function

    ''' <summary>Text to a number; a blank, Nothing or anything not numeric gives 0.</summary>
    Public Function CDBL_X(ByVal INSER As Object) As Double
        Dim s As String = (INSER & "").Trim
        Return If(IsNumeric(s), Convert.ToDouble(s), 0)
    End Function
    Public Function CINT_X(ByVal INSER As Object) As Integer
        Return CInt(CDBL_X(INSER))
    End Function
    Public Function DEC_X(ByVal INSER As Object) As Decimal
        Return CDec(CDBL_X(INSER))
    End Function
    Public Function IsNumeric_X(ByVal INSER As Object) As Boolean
        Return IsNumeric((INSER & "").Trim)
    End Function

    ''' <summary>Shows a message on a label (visible when bolShow) and paints it at once.</summary>
    Public Sub Show_Label(ByVal lbl As Control, ByVal msg As String, ByVal bolShow As Boolean)
        If lbl Is Nothing Then Exit Sub
        lbl.Text = fw(msg) : lbl.Visible = bolShow : lbl.Refresh()
    End Sub

    ''' <summary>
    ''' The rights of the signed-in user on a screen, given back in the four flags; the buttons
    ''' given follow them. Each right stands as given unless the rights table TBA002R has a row
    ''' for this user and screen.
    ''' </summary>
    Public Sub EZ_POWER(ByVal formID As String, Optional ByRef bAdd As Boolean = True, Optional ByRef bEdit As Boolean = True, Optional ByRef bDel As Boolean = True, Optional ByRef bQry As Boolean = True,
                        Optional ByVal cAdd As Object = Nothing, Optional ByVal cEdit As Object = Nothing, Optional ByVal cDel As Object = Nothing, Optional ByVal cQry As Object = Nothing, Optional ByVal bolSet As Boolean = True)
        bAdd = True : bEdit = True : bDel = True : bQry = True
        Dim dt As DataTable = MLogin.Pub_權限(formID)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            With dt.Rows(0)
                bAdd = .Item("C01") & "" = "Y" : bEdit = .Item("C02") & "" = "Y" : bDel = .Item("C03") & "" = "Y" : bQry = .Item("C04") & "" = "Y"
            End With
        End If
        If Not bolSet Then Exit Sub
        If cAdd IsNot Nothing Then cAdd.Enabled = bAdd
        If cEdit IsNot Nothing Then cEdit.Enabled = bEdit
        If cDel IsNot Nothing Then cDel.Enabled = bDel
        If cQry IsNot Nothing Then cQry.Enabled = bQry
    End Sub
    ''' <summary>F8: tells the screen's name and code and the user's rights on it.</summary>
    Public Sub Power_show(ByVal frm As Form, Optional ByVal bolShow As Boolean = True, Optional ByVal formID As String = "")
        If Not bolShow Then Exit Sub
        Dim a, e, d, q As Boolean
        EZ_POWER(formID, a, e, d, q, , , , , False)
        MsgBox(frm.Name & " [" & formID & "]" & vbCrLf & fw("新增") & ":" & a & " " & fw("修改") & ":" & e & " " & fw("刪除") & ":" & d & " " & fw("查詢") & ":" & q, , frm.Text)
    End Sub

    ''' <summary>Finds a customer (TBA037) by code, phone or name; True with its code and name when found.</summary>
    Public Function sub_Get_Cusid(ByVal cKey As String, ByRef cID As String, ByRef cName As String) As Boolean
        cID = "" : cName = ""
        If cKey.Trim = "" Then Return False
        Dim dt As DataTable = Fun_Days.AdoConn1.GetDataTable(String.Format("select top 1 A01,C01 from TBA037 where A01={0} or C03={0} or C01={0}", SqlInsert(cKey)), "")
        If dt.Rows.Count = 0 Then Return False
        cID = Trim(dt.Rows(0)("A01") & "") : cName = Trim(dt.Rows(0)("C01") & "")
        Return True
    End Function

    ''' <summary>Shows the link or the label of a field, the other hidden.</summary>
    Public Sub ch_label_link(ByVal lbl As Control, ByVal lnk As Control, ByVal bolLink As Boolean)
        lbl.Visible = Not bolLink : lnk.Visible = bolLink
    End Sub
    ''' <summary>Enables or disables the named controls of a form (names split by commas).</summary>
    Public Sub Label_imp(ByVal frm As Form, ByVal names As String, ByVal bolEnabled As Boolean)
        For Each n As String In names.Split(","c)
            For Each c As Control In frm.Controls.Find(n.Trim, True)
                c.Enabled = bolEnabled
            Next
        Next
    End Sub
    ''' <summary>Width and height of the working area of the screen.</summary>
    Public Sub get_WH(ByRef w As Integer, ByRef h As Integer)
        w = Screen.PrimaryScreen.WorkingArea.Width : h = Screen.PrimaryScreen.WorkingArea.Height
    End Sub
    ''' <summary>True when cHouse is a warehouse of TBA007WH.</summary>
    Public Function ck_tba007wh(ByVal cHouse As String) As Boolean
        Return Fun_GetData(Fun_Days.AdoConn1, "select top 1 A01 from TBA007WH where A01=" & SqlInsert(cHouse), False) <> ""
    End Function
    ''' <summary>True when the account is one of the program's own employee accounts (TBA002).</summary>
    Public Function ck_inside_account(ByVal cUser As String) As Boolean
        Return Fun_GetData(Fun_Days.AdoConn1, "select top 1 A01 from TBA002 where A01=" & SqlInsert(cUser), False) <> ""
    End Function
    ''' <summary>True when a program whose display name holds cName is installed.</summary>
    Public Function get_program_install(ByVal cName As String) As Boolean
        For Each root As String In {"SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", "SOFTWARE\WOW6432Node\Microsoft\Windows\CurrentVersion\Uninstall"}
            Try
                Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(root)
                    If k Is Nothing Then Continue For
                    For Each s As String In k.GetSubKeyNames
                        If (k.OpenSubKey(s).GetValue("DisplayName") & "").ToLower.Contains(cName.ToLower) Then Return True
                    Next
                End Using
            Catch ex As Exception
            End Try
        Next
        Return False
    End Function
    ''' <summary>The machine's system id kept in PubMS_SysKEY.</summary>
    Public Function get_sysid() As String
        Return Fun_Days.PubMS_SysKEY
    End Function

    ''' <summary>Next number of column col of table tb: max+1, zero-filled to len digits.</summary>
    Public Function Get_Number(ByVal tb As String, ByVal col As String, ByVal len As Integer, ByRef DB As EZTSlogic.ClassDB) As String
        Return AddZero((CDBL_X(Fun_GetData(DB, String.Format("select max({0}) from {1}", col, tb), False)) + 1).ToString, len)
    End Function
    ''' <summary>Selects in the grid the row the record set's current position points at.</summary>
    Public Sub rs_now(ByVal gv As DataGridView, ByVal rs As BindingSource)
        Try
            Dim i As Integer = rs.Position
            If i >= 0 AndAlso i < gv.Rows.Count Then gv.CurrentCell = gv.Rows(i).Cells(gv.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>Loads item pictures (Image\Item+code) of column keyCol into image column picCol, h pixels high.</summary>
    Public Sub grid_load_pic(ByVal gv As DataGridView, ByVal dt As DataTable, ByVal picCol As Object, ByVal h As Integer, ByVal keyCol As String)
        For Each r As DataGridViewRow In gv.Rows
            Dim f As String = Apppath & "\Image\Item" & Trim(r.Cells(keyCol).Value & "")
            If IO.File.Exists(f) Then
                Using img As Image = Image.FromFile(f)
                    r.Cells(picCol).Value = New Bitmap(img, Math.Max(1, img.Width * h \ Math.Max(1, img.Height)), h)
                End Using
                r.Height = Math.Max(r.Height, h)
            End If
        Next
    End Sub
    ''' <summary>Fills the salesperson combo from TBA002, with a blank first line when bolBlank.</summary>
    Public Sub setComboC05Value(ByVal cb As ComboBox, Optional ByVal bolBlank As Boolean = False)
        Dim dt As DataTable = Fun_Days.AdoConn1.GetDataTable("select A01,C01 from TBA002 order by A01", "")
        If bolBlank Then dt.Rows.InsertAt(dt.NewRow, 0)
        cb.DisplayMember = "C01" : cb.ValueMember = "A01" : cb.DataSource = dt
    End Sub
    ''' <summary>v as a percent of base with sign added ("" when base is 0): ZeroSpace(25,100,"%") gives "25%".</summary>
    Public Function ZeroSpace(ByVal v As Double, ByVal base As Double, ByVal sign As String) As String
        If v = 0 Then Return ""
        Return Math.Round(v / base * 100, 2).ToString & sign
    End Function
    ''' <summary>Points left on the SMS account (TBA001.C60).</summary>
    Public Function get_sm_count() As Integer
        Return CINT_X(Fun_GetData(Fun_Days.AdoConn1, "select C60 from TBA001", False))
    End Function
    ''' <summary>Ends every process of that name.</summary>
    Public Sub Kill_process(ByVal process_id As String)
        For Each p As Process In Process.GetProcessesByName(process_id)
            Try
                p.Kill()
            Catch ex As Exception
            End Try
        Next
    End Sub


    ''' <summary>setCol of the Excel import forms: the layout saved for the form (A01 = its name), the start row from TBA169.C04
    ''' and the column letter (C04) of each field named in TBA170.C02 (sA, sB ... MaxColMsgErr), set into the form's own fields.</summary>
    Public Function fun_ExcelColSet(ByVal frm As Form, ByRef refMessage As String, ByVal strColMax As String, ByRef intY As Integer) As Boolean
        Const flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.IgnoreCase
        Dim t As Type = frm.GetType(), f As Reflection.FieldInfo
        Try
            For Each f In t.GetFields(flags)
                If f.FieldType Is GetType(String) AndAlso (f.Name Like "s[A-Z]" OrElse f.Name = "sAA") Then f.SetValue(frm, "")
            Next
            t.GetField("MaxColMsgErr", flags).SetValue(frm, strColMax)
            Dim strY As String = SqlP_Get(AdoConn1, "select C04 from TBA169 where A01=?", frm.Name)
            If IsNumeric(strY) Then intY = CInt(strY)
            Dim dt As DataTable = SqlP_Table(AdoConn1, "select C02,C04 from TBA170 where A01=? order by A03", frm.Name)
            If dt.Rows.Count = 0 Then Err.Raise(1, , fw("自訂格式請定義"))
            For Each r As DataRow In dt.Rows
                f = t.GetField(Trim(r("C02") & ""), flags)
                If f IsNot Nothing Then f.SetValue(frm, Trim(r("C04") & "").ToUpper)
            Next
            Return True
        Catch ex As Exception
            refMessage = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>Points of the customer in TBB152 (C01 earned, C04 valid until, C05 points, C06 used, C07 expired): with bolAll the
    ''' whole balance of the movements, else what can be used on byDay (earned before it, not yet expired).</summary>
    Public Sub fun_get紅利積點(ByVal byCust As String, ByVal byDay As String, ByVal bolAll As Boolean, ByRef rPoints As String)
        Dim sql As String = "select sum(C05-C06-C07) from TBB152 where C03=?"
        If bolAll Then
            rPoints = CDBL_X(SqlP_Get(AdoConn1, sql, byCust.Trim)).ToString
        Else
            rPoints = CDBL_X(SqlP_Get(AdoConn1, sql & " and C01<? and (C04='' or C04>=?)", byCust.Trim, byDay.Trim, byDay.Trim)).ToString
        End If
    End Sub

    ''' <summary>The SQL text on one line with single spaces, so its FROM can be found.</summary>
    Public Function Pub_SQL_FROM(ByVal strSql As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(strSql, "\s+", " ").Trim
    End Function

    ''' <summary>The original value of the record being changed and the change text, handed to funLog (o_d, logstr).</summary>
    Public pub_od As String = "", P_logCH As String = ""

    ''' <summary>Name of the card type code that the multi-payment terminal returns (EPayEDC.CardTypeEnum).</summary>
    Public Sub EZ_EPAY_TYPE(ByVal cardid As String, ByRef cardname As String)
        cardname = If([Enum].GetName(GetType(EPayEDC.CardTypeEnum), CINT_X(cardid)), "")
    End Sub

    ''' <summary>"(c1 like '%v%' or c2 like '%v%' or c3 like '%v%')": the value found in any of the three columns.</summary>
    Public Function Ft_Like_OR3(ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal value As Object) As String
        Return "(" & Ft_Like("", c1, value).Trim & Ft_Like("or", c2, value) & Ft_Like("or", c3, value) & ")"
    End Function

    ''' <summary>A date kept as text (yyyy/MM/dd) as a Date, for comparing; blank or unreadable text gives Date.MinValue.</summary>
    Public Function Sql2Date(ByVal v As Object) As Date
        Dim d As Date
        Date.TryParse(v & "", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d)
        Return d.Date
    End Function

    ''' <summary>subShowData of the record screens: every TxtXnn, ComboXnn and CheckXnn control inside parent shows column Xnn
    ''' of the record (a check box is ticked by "Y"); with no record (Nothing) they are cleared.</summary>
    Public Sub pub_ShowRecord(ByVal parent As Control, ByVal row As DataRowView)
        For Each c As Control In parent.Controls
            Dim col As String = System.Text.RegularExpressions.Regex.Match(c.Name, "^(?:Txt|Combo|Check)([AC]\d+)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value
            If col <> "" AndAlso (row Is Nothing OrElse row.Row.Table.Columns.Contains(col)) Then
                Dim v As String = If(row Is Nothing, "", Trim(row(col) & ""))
                If TypeOf c Is ComboBox Then
                    If v = "" Then CType(c, ComboBox).SelectedIndex = -1 Else CType(c, ComboBox).SelectedValue = v
                ElseIf TypeOf c Is CheckBox Then
                    CType(c, CheckBox).Checked = (v = "Y")
                Else
                    c.Text = v
                End If
            ElseIf c.HasChildren Then
                pub_ShowRecord(c, row)
            End If
        Next
    End Sub

    ''' <summary>The store of a document is chosen only while the document is added (flag 1); otherwise the combo stays locked.</summary>
    Public Sub unlock_combo_hw_set(ByVal cb As ComboBox, ByVal flag As Integer)
        cb.Enabled = (flag = 1)
        cb.BackColor = If(cb.Enabled, UnLockColor, LockColor)
    End Sub
    ''' <summary>The staff member of a document may be changed while it is added or edited (flag 1 or 2), whatever its store (cbWh).</summary>
    Public Sub unlock_combo_staff_set(ByVal cbStaff As ComboBox, ByVal cbWh As ComboBox, ByVal flag As Integer)
        cbStaff.Enabled = (flag <> 0)
        cbStaff.BackColor = If(cbStaff.Enabled, UnLockColor, LockColor)
    End Sub

    ''' <summary>Turns the cells of column colName into buttons (bolBtn), or back into text cells; called while the grid binds.</summary>
    Public Sub dg_type_to_btn(ByVal dg As DataGridView, ByVal colName As String, ByVal bolBtn As Boolean)
        If Not dg.Columns.Contains(colName) Then Exit Sub
        For Each r As DataGridViewRow In dg.Rows
            Dim c As DataGridViewCell = r.Cells(colName)
            If bolBtn AndAlso Not TypeOf c Is DataGridViewButtonCell Then
                r.Cells(colName) = New DataGridViewButtonCell With {.Value = c.Value}
            ElseIf Not bolBtn AndAlso Not TypeOf c Is DataGridViewTextBoxCell Then
                r.Cells(colName) = New DataGridViewTextBoxCell With {.Value = c.Value}
            End If
        Next
    End Sub

    ''' <summary>Keeps the picture chosen for a document: the file srcPath compressed to FILE_NAME (on SQL Server also kept in ImageTable
    ''' under key); an empty picture box deletes FILE_NAME.</summary>
    Public Sub SavePic(ByVal pic As PictureBox, ByVal srcPath As String, ByVal FILE_NAME As String, ByVal key As String)
        If pic.Image Is Nothing OrElse srcPath.Trim = "" Then
            If IO.File.Exists(FILE_NAME) Then IO.File.Delete(FILE_NAME)
            Exit Sub
        End If
        If Not IO.File.Exists(srcPath) OrElse fun_ImgCh(srcPath, FILE_NAME) Then Exit Sub
        If fun_ImageZip(srcPath, FILE_NAME & "Temp", True) Then
            If PubDBType = "MSSQL" Then fun_fileUp("A", key, FILE_NAME & "Temp", FILE_NAME)
            IO.File.Copy(FILE_NAME & "Temp", FILE_NAME, True)
            IO.File.Delete(FILE_NAME & "Temp")
        End If
    End Sub

    ''' <summary>Writes two lines (20 characters each) to the customer display on serial port PuC227, after clearing it unless bolNoClear; rErr gets a failure.</summary>
    Public Sub POSLCD_PRINT(ByRef rErr As String, ByVal line1 As String, ByVal line2 As String, Optional ByVal bolNoClear As Boolean = False)
        rErr = ""
        Try
            Using sp As New IO.Ports.SerialPort(PuC227.Trim, 9600)
                sp.Encoding = Text.Encoding.GetEncoding(950)
                sp.Open()
                If Not bolNoClear Then sp.Write(Chr(12))
                sp.Write(Strings.Left(line1 & Space(20), 20) & vbCr & vbLf & Strings.Left(line2 & Space(20), 20))
            End Using
        Catch ex As Exception
            rErr = ex.Message
        End Try
    End Sub
    ''' <summary>The customer display's resting screen: the store's name and a welcome.</summary>
    Public Sub show_lcd_first(ByRef rErr As String)
        POSLCD_PRINT(rErr, PuStoreName, fw("歡迎光臨"))
    End Sub

    ''' <summary>
    ''' The points a document earns its customer, kept in TBB152 as a batch of its own number (A01, the key that TBB153 uses draw on) for the
    ''' document (C02, that prnPointEditDiff joins on) and source (C11), so a sale and a return of one number stay apart: the old row goes,
    ''' and unless leDelete a new one is written for byPoints (earned on byDay, expiring on fun_積點到期日, nothing used yet).
    ''' </summary>
    Public Sub fun_AD_TBB152(ByRef DB As EZTSlogic.ClassDB, ByVal byA01 As String, ByVal byDay As String, ByVal byCust As String, ByVal byPoints As String, ByVal bySource As String, ByVal leDelete As Boolean)
        SqlP_Exec(DB, "delete from TBB152 where C02=? and C11=?", byA01.Trim, bySource)
        If leDelete OrElse byCust.Trim = "" OrElse CDBL_X(byPoints) = 0 Then Exit Sub
        SqlP_Exec(DB, "insert into TBB152 (A01,C01,C02,C03,C04,C05,C06,C07,C11) values (?,?,?,?,?,?,0,0,?)", NumberMY(DB, "TBB152", "A01", byDay.Trim), byDay.Trim, byA01.Trim, byCust.Trim, fun_積點到期日(byDay), CDBL_X(byPoints), bySource)
    End Sub
    ''' <summary>The expiry day (TBB152.C04) of points earned on byDay: 累計點數有效期限 (PuC804) months later, 2999/12/31 while it is 0, as
    ''' the rebate (TBB150.C04) takes PuC726; the start-up zeroes points whose C04 has come.</summary>
    Public Function fun_積點到期日(ByVal byDay As String) As String
        If CDBL_X(PuC804) = 0 Then Return "2999/12/31"
        Return DateAdd(DateInterval.Month, CDbl(PuC804), CDate(byDay.Trim)).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' SamMoney of the sale and order screens (controls found on frm by name): up1 sums the services (dt2.C03; those with a deduction
    ''' code C17 also into TxtC14) and items (dt3.C04) into TxtC11/TxtC10 and the total TxtC15 with discount TxtC35 and fee TxtC36;
    ''' mid1 splits the tax (custax); down1 gives the amount due TxtC13. Stored value (TxtC25) can't pay for prepaid tickets (dt3.C10).
    ''' </summary>
    Public Sub pub_SamMoney(ByVal frm As Form, ByVal dt2 As DataTable, ByVal dt3 As DataTable, ByVal up1 As Boolean, ByVal mid1 As Boolean, ByVal down1 As Boolean, ByVal custax As Action)
        Dim t = Function(n As String) As Control
                    Dim f() As Control = frm.Controls.Find(n, True)
                    Return If(f.Length = 0, New TextBox, f(0))
                End Function
        Dim v = Function(n As String) CDBL_X(t(n).Text)
        For Each n As String In {"TxtC26", "TxtC12", "TxtC35", "TxtC36", "txtC46", "TxtC25"}
            If Not IsNumeric(t(n).Text) Then t(n).Text = "0"
        Next
        If v("TxtC25") > 0 AndAlso dt3.Columns.Contains("C10") AndAlso dt3.AsEnumerable().Any(Function(r) Trim(r("C10") & "") <> "") Then
            t("TxtC25").Text = "0"
            MsgBox_fw(fw("購買回數券，不可與儲值抵扣共同一起使用。"))
        End If
        If up1 Then
            Dim svc As Double = dt2.AsEnumerable().Sum(Function(r) CDBL_X(r("C03")))
            Dim ded As Double = dt2.AsEnumerable().Where(Function(r) dt2.Columns.Contains("C17") AndAlso Trim(r("C17") & "") <> "").Sum(Function(r) CDBL_X(r("C03")))
            t("TxtC10").Text = FormatRound(RoundS(dt3.AsEnumerable().Sum(Function(r) CDBL_X(r("C04"))), intRound), False, False)
            t("TxtC11").Text = FormatRound(RoundS(svc, intRound), False, False)
            t("TxtC14").Text = FormatRound(RoundS(ded, intRound), False, False)
            t("TxtC15").Text = FormatRound(RoundS(v("TxtC10") + v("TxtC11") + v("TxtC35") + v("TxtC36"), intRound), False, False)
            t("Txttax1").Text = t("TxtC15").Text : t("Txttax2").Text = "0" : t("Txttax3").Text = t("TxtC15").Text
            If v("TxtC25") > v("TxtC15") Then t("TxtC25").Text = t("TxtC15").Text
        End If
        If mid1 AndAlso custax IsNot Nothing Then custax()
        If down1 Then
            Dim due As Double = v("TxtC26") + v("TxtC15") + If(PuC21 = "A", 0, v("Txttax2")) - v("TxtC12") - v("TxtC25") - v("TxtC14")
            t("TxtC13").Text = If(v("Txttax1") + v("Txttax2") + v("TxtC26") = 0, "0", FormatRound(due, False, False))
        End If
        t("txtC46P").Text = FormatRound(v("Txttax3") - v("txtC46"), False, False)
    End Sub

    ''' <summary>Log kind of a goods receipt (funLog).</summary>
    Public pufunLog_進貨單 As String = "1"
    ''' <summary>The item categories (TBA013) as value column colValue and text column colText, matching byWhere, ordered by byOrder (default C02,A01).</summary>
    Public Function get_combo_TBA013_ItemTypeTSQL(ByVal byWhere As String, ByVal colValue As String, ByVal colText As String, ByVal byOrder As String) As String
        Return "select A01 as [" & colValue & "],rtrim(A01)+' '+C01 as [" & colText & "] from TBA013" &
            If(byWhere.Trim = "", "", " where " & byWhere) & " order by " & If(byOrder.Trim = "", "C02,A01", byOrder)
    End Function

    ''' <summary>Sets setting col of this computer's own row of TBA001USER (system key, computer, serial, program; no warehouse), adding the row when missing.</summary>
    Public Function UpTBA001USER_notWH(ByVal col As String, ByVal value As Object, ByVal bolNumeric As Boolean) As Boolean
        Dim k() As Object = {PubMS_SysKEY, My.Computer.Name, PubMS_SerNumber, PubMS_ProId}
        Try
            Dim v As Object = If(bolNumeric, CObj(CDBL_X(value)), CObj(value & ""))
            If SqlExecP(AdoConn1, "update TBA001USER set " & col & "=? where A01=? and A02=? and A03=? and A04=?", v, k(0), k(1), k(2), k(3)) = 0 Then
                SqlExecP(AdoConn1, "insert into TBA001USER(A01,A02,A03,A04," & col & ") values(?,?,?,?,?)", k(0), k(1), k(2), k(3), v)
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>Opens the label printing for the items of dt: code colItem, name colName, count colQty; shelf places from warehouse whid.</summary>
    Public Sub pri_datatable_item_itemname_qty(ByVal dt As DataTable, ByVal colItem As String, ByVal colName As String, ByVal colQty As String, Optional ByVal whid As String = "")
        Dim t As New DataTable
        t.Columns.Add("A01") : t.Columns.Add("C01") : t.Columns.Add("Qty", GetType(Double))
        For Each r As DataRow In dt.Rows
            If r.RowState <> DataRowState.Deleted AndAlso Trim(r(colItem) & "") <> "" Then t.Rows.Add(Trim(r(colItem) & ""), r(colName) & "", CDBL_X(r(colQty)))
        Next
        If t.Rows.Count = 0 Then Exit Sub
        Using f As New frmLabel
            f.gHelp(t, whid)
        End Using
    End Sub
    ''' <summary>Products for the batch screens (frmItemAddBatch, frmItemAddBatch_EZ), in the grid's columns: kw in the code or name,
    ''' category cat, supplier supp (TBA006Item), barcode bc; Qty is the stock of all sites (TBB005); 失效 C27 as the grid's
    ''' check box holds it ("1"/"0"), and the category and purchase unit also as C02/C08 and as C12/C32, where each screen's 匯出修改 reads them.</summary>
    Public Function pri_ItemBatchTable(ByVal kw As String, ByVal cat As String, ByVal supp As String, ByVal bc As String, ByVal bolByName As Boolean) As DataTable
        Dim w As String = "", v As New List(Of Object)
        If kw.Trim <> "" Then w &= " and (a.A01 like ? or a.C01 like ?)" : v.Add("%" & kw.Trim & "%") : v.Add("%" & kw.Trim & "%")
        If cat.Trim <> "" Then w &= " and a.C04=?" : v.Add(cat.Trim)
        If supp.Trim <> "" Then w &= " and a.A01 in (select A02 from TBA006Item where A01=?)" : v.Add(supp.Trim)
        If bc.Trim <> "" Then w &= " and a.C30=?" : v.Add(bc.Trim)
        Dim dt As DataTable = SqlTableP(AdoConn1, "select 0 as CK,a.A01,a.C01,a.C04,a.C07,a.C58,a.C30,a.C09,a.C05,a.C06," &
            Ft_IIF_Isnull("(select sum(x.C01) from TBB005 x where x.A01=a.A01)", "0") & " as Qty,a.C34,a.C48,a.C59," & Ft_IIF("a.C27='Y'", "'1'", "'0'") & " as C27,0 as num1,'' as s1,'' as s2,'' as o1,'' as o2," &
            "a.C56,a.C37,a.C36,a.C38,a.C31,a.C04 as C02,a.C58 as C08,a.C04 as C12,a.C58 as C32 from TBA011 a where 1=1" & w & " order by " & If(bolByName, "a.C01,a.A01", "a.A01"), v.ToArray)
        For Each c As DataColumn In dt.Columns : c.ReadOnly = False : Next
        Return dt
    End Function
    ''' <summary>As SubGridToExlcel2, with progress on pb: the titles go on sheet row intTitleRow (1 = first), the grid's rows from intRowStart under them.</summary>
    Public Sub SubGridToExlcel3(ByVal strFile As String, ByVal dg As DataGridView, ByVal pb As ProgressBar, ByVal bolAllCols As Boolean, ByVal intTitleRow As Integer, ByVal intRowStart As Integer)
        Try
            Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook()
            pb.Minimum = 0 : pb.Maximum = Math.Max(dg.Rows.Count, 1) : pb.Value = 0
            GridToSheet(wb.CreateSheet(), dg, bolAllCols, Math.Max(intTitleRow - 1, 0), intRowStart, pb)
            If strFile.Trim = "" OrElse IO.File.Exists(strFile) Then strFile = Apppath & String.Format("\TEMP\{0}.xlsx", Format(Now, "yyyyMMddHHmmssfff"))
            Using fs As New IO.FileStream(strFile, IO.FileMode.Create)
                wb.Write(fs)
            End Using
            Process.Start(strFile)
        Catch ex As Exception
            MsgBox_fw(ex.Message)
        End Try
    End Sub
    ''' <summary>The customer's total spending (TBA037.C35): sales (TBB009) less returns (TBB009R); tb names the document that changed it.</summary>
    Public Sub Pub_CustomerTypeEdit(ByRef DB As EZTSlogic.ClassDB, ByVal cust As String, ByVal tb As String, ByVal x As String)
        If cust.Trim = "" Then Exit Sub
        Dim sale As Double = CDBL_X(SqlValueP(DB, "select sum(C15) from TBB009 where C04=?", cust.Trim))
        SqlExecP(DB, "update TBA037 set C35=? where A01=?", sale - CDBL_X(SqlValueP(DB, "select sum(C15) from TBB009R where C04=?", cust.Trim)), cust.Trim)
    End Sub
    ''' <summary>The stored value sale no pays with (TBB151: A01 sale, C01 day, C03 customer, C04 amount), taken off the customer's
    ''' balance (TBB144.C02); an earlier record of the sale is given back first, and leDelete only gives it back.</summary>
    Public Sub fun_ADEDDD_TBB151(ByRef DB As EZTSlogic.ClassDB, ByVal no As String, ByVal day As String, ByVal cust As String, ByVal amt As String, ByVal leDelete As Boolean)
        For Each r As DataRow In SqlTableP(DB, "select C03,C04 from TBB151 where A01=?", no.Trim).Rows
            SqlExecP(DB, "update TBB144 set C02=C02+? where A01=? and A02='A'", CDBL_X(r("C04")), Trim(r("C03") & ""))
        Next
        SqlExecP(DB, "delete from TBB151 where A01=?", no.Trim)
        If leDelete OrElse cust.Trim = "" OrElse CDBL_X(amt) = 0 Then Exit Sub
        SqlExecP(DB, "insert into TBB151 (A01,C01,C03,C04) values (?,?,?,?)", no.Trim, day.Trim, cust.Trim, CDBL_X(amt))
        SqlExecP(DB, "update TBB144 set C02=C02-? where A01=? and A02='A'", CDBL_X(amt), cust.Trim)
    End Sub

    ''' <summary>The quoted system IDs of this customer, as the IN list of the credit and review queries.</summary>
    Public pin_a04_string As String = ""

    ''' <summary>Logs the filters a report ran with (form name, its title, "label:value|..." text) in the change log.</summary>
    Public Sub ReportSearch(ByVal strForm As String, ByVal strTitle As String, ByVal strCondition As String)
        funLog(strTitle, strForm, 0, 0, fw("查詢:") & strCondition, "")
    End Sub

    ''' <summary>
    ''' Writes the grid's visible columns (every column when bolAllCols) from row intRowStart on into a
    ''' new sheet and opens it; strFile names the workbook, or a stamped file under TEMP when blank.
    ''' </summary>
    Public Sub SubGridToExlcel2(ByVal strFile As String, ByVal dg As DataGridView, ByVal bolAllCols As Boolean, ByVal intRowStart As Integer, Optional ByVal bolShowErr As Boolean = True)
        Try
            Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
            GridToSheet(wb.CreateSheet(), dg, bolAllCols, 0, intRowStart, Nothing)
            If strFile.Trim = "" OrElse IO.File.Exists(strFile) Then strFile = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
            Using fs As New IO.FileStream(IO.Path.ChangeExtension(strFile, ".xls"), IO.FileMode.Create)
                wb.Write(fs)
                strFile = fs.Name
            End Using
            Process.Start(strFile)
        Catch ex As Exception
            If bolShowErr Then MsgBox_fw(ex.Message)
        End Try
    End Sub

    ''' <summary>The grid's visible columns (every column when bolAllCols) in display order: their titles on sheet row titleRow, the grid's
    ''' rows from intRowStart under them (numbers as numbers); pb, when given, counts the rows.</summary>
    Private Sub GridToSheet(ByVal sh As NPOI.SS.UserModel.ISheet, ByVal dg As DataGridView, ByVal bolAllCols As Boolean, ByVal titleRow As Integer, ByVal intRowStart As Integer, ByVal pb As ProgressBar)
        Dim cols = dg.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) bolAllCols OrElse c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
        Dim r As NPOI.SS.UserModel.IRow = sh.CreateRow(titleRow)
        For j As Integer = 0 To cols.Count - 1 : r.CreateCell(j).SetCellValue(cols(j).HeaderText) : Next
        For i As Integer = Math.Max(intRowStart, 0) To dg.Rows.Count - 1
            If pb IsNot Nothing Then pb.Value = i + 1
            If dg.Rows(i).IsNewRow Then Continue For
            r = sh.CreateRow(sh.LastRowNum + 1)
            For j As Integer = 0 To cols.Count - 1
                Dim v As Object = dg.Rows(i).Cells(cols(j).Index).Value
                If TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Integer Then r.CreateCell(j).SetCellValue(CDbl(v)) Else r.CreateCell(j).SetCellValue(Convert.ToString(v))
            Next
        Next
    End Sub

    ''' <summary>Sets setting column col of the settings table TBA001.</summary>
    Public Function UpTBA001(ByVal col As String, ByVal value As Object, ByVal bolNumeric As Boolean) As Boolean
        Return Exec_Sql(AdoConn1, "update TBA001 set " & col & "=" & SqlInsert(value, bolNumeric), 0, False)
    End Function

    ''' <summary>Counts one more use of output cKey in the ini file ([INOUT]); nCount gets the new total.</summary>
    Public Sub ini_inout(ByVal cKey As String, ByRef nCount As Integer)
        Dim v As Object = 0
        ini_rw("INOUT", cKey, v)
        nCount = CINT_X(v) + 1
        ini_rw("INOUT", cKey, nCount, True)
    End Sub

    ''' <summary>
    ''' Gives the first and last document date (C01) and the count of table tb; after a search
    ''' (bolFound) the form's title tells how many of them dt holds. bolRecount counts again,
    ''' strWhere limits the count, strTitle replaces the title.
    ''' </summary>
    Public Sub Read_DataCount(ByVal tb As String, ByRef sDay As String, ByRef eDay As String, ByRef nCount As Integer, ByVal frm As Form, ByVal dt As DataTable, Optional ByVal bolFound As Boolean = False,
                              Optional ByVal bolRecount As Boolean = False, Optional ByVal strWhere As String = "", Optional ByVal strTitle As String = "")
        Try
            If Not bolFound OrElse bolRecount OrElse sDay = "" Then
                Dim t As DataTable = SqlTableP(AdoConn1, "select min(C01),max(C01),count(*) from " & tb & If(strWhere.Trim = "", "", " where " & strWhere))
                sDay = t.Rows(0)(0) & "" : eDay = t.Rows(0)(1) & "" : nCount = CINT_X(t.Rows(0)(2))
            End If
            Dim s As String = frm.Text
            If s.Contains("  (") Then s = s.Substring(0, s.IndexOf("  ("))
            frm.Text = If(strTitle = "", s, strTitle) & "  (" & sDay & "~" & eDay & fw(" 共") & nCount & fw("筆") & If(bolFound, fw(" 查詢:") & dt.Rows.Count & fw("筆"), "") & ")"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Puts the cursor in column colName of the grid's last row (the entry row), ready to type an item.</summary>
    Public Sub set_salegrid_first_into(ByVal dg As DataGridView, ByVal colName As String)
        If dg.Rows.Count = 0 OrElse Not dg.Columns.Contains(colName) OrElse Not dg.Columns(colName).Visible Then Exit Sub
        dg.CurrentCell = dg.Rows(dg.Rows.Count - 1).Cells(colName)
        dg.Focus()
    End Sub

    ''' <summary>Opens the remote-support program that ships beside the program.</summary>
    Public Sub fun_AnyDesk_Start()
        Try
            Process.Start(IO.Path.Combine(Apppath, "AnyDesk.exe"))
        Catch ex As Exception
            MsgBox_fw(fw("找不到遠端支援程式:") & IO.Path.Combine(Apppath, "AnyDesk.exe"))
        End Try
    End Sub

    ''' <summary>Today as yyyyMMdd, for file names.</summary>
    Public Function Cdays2() As String
        Return Now.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>The time as HHmmss, for the masked time boxes (mask 00:00:00).</summary>
    Public Function Ctime2() As String
        Return Now.ToString("HHmmss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>How many different values column col holds in dt (rCount); 1 or less means every line has the same one.</summary>
    Public Sub datatable_group(ByVal dt As DataTable, ByRef rCount As Integer, ByVal col As String)
        rCount = dt.AsEnumerable().Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) Trim(r(col) & "")).Distinct().Count()
    End Sub
    ''' <summary>fun_get稅額計算 with the amounts rounded to digits decimals (PuC748) instead of whole dollars.</summary>
    Public Sub fun_get稅額計算_9Q(ByRef datax As String, ByRef datax1 As String, ByRef datax2 As String, ByVal TRamt As Object,
                              ByVal fiAmt As Object, ByVal fi As Object, ByRef flagRoundADD As Boolean, ByVal digits As Object)
        Dim rate As Double = CDBL_X(PuC20), total As Double = CDBL_X(TRamt), taxable As Double = total - If(CINT_X(fi) > 0, CDBL_X(fiAmt), 0)
        Dim exact As Double = taxable * rate / (1 + rate)
        Dim tax As Double = Fun_App10.FRd_9Q(exact, CINT_X(digits))
        flagRoundADD = tax <> exact
        datax = Fun_App10.FRd_9Q(total - tax, CINT_X(digits)).ToString : datax1 = tax.ToString : datax2 = total.ToString
    End Sub
    ''' <summary>checkExl of the quotation import forms. Reads the first sheet of filename from row startRow on; cols(0..25) are the
    ''' column letters the form's Combo1..Combo26 chose ("" = not imported) for 訂購日期 .. 折扣, 訂單備註, 商品代碼/數量/單價,
    ''' 服務代碼/單價/數量, 物流方式 .. 預計出貨日. Rows of one 訂購日期 + 訂購人 + 行動電話 make one order of dtO, their items go to dtP
    ''' and their services to dtS. An unknown item or service writes its error in the column after the sheet's data and counts
    ''' in nErr, the other rows in nRight. rY is the first blank row; False when the start row is blank.</summary>
    Public Function pub_報價單Excel檢查(ByVal filename As String, ByVal startRow As Integer, ByVal cols() As String, ByVal dtO As DataTable, ByVal dtP As DataTable,
                                  ByVal dtS As DataTable, ByRef rY As Integer, ByRef nErr As Integer, ByRef nRight As Integer) As Boolean
        Dim oCols() As String = {"訂購日期", "訂購人", "訂購人行動電話", "訂購人電話", "收件人", "收件人行動電話", "收件人電話", "郵遞區號", "收件地址", "服務員", "訂金", "運費", "折扣", "訂單備註",
            "", "", "", "", "", "", "物流方式", "統一編號", "發票抬頭", "顧客付款方式", "收件人EMail", "預計出貨日"}
        PubOpenExcelApplication(X1)
        PubOpenExcel(X1, filename, False, "")
        Dim ws As Object = X1.Worksheets(1)
        Dim errCol As String = GetExcelCol(ws.UsedRange.Columns.Count + 1)
        Dim y As Integer = Math.Max(startRow, 1), v(25) As String
        Do
            For i As Integer = 0 To 25
                v(i) = If(cols(i) & "" = "", "", Trim(CStr(ws.Range(cols(i) & y).Value & "")))
            Next
            If v(0) = "" AndAlso v(1) = "" Then Exit Do
            Dim key As String = v(0) & "|" & v(1) & "|" & v(2), o As DataRow = Nothing
            For Each r As DataRow In dtO.Rows
                If r("訂購日期") & "|" & r("訂購人") & "|" & r("訂購人行動電話") = key Then o = r : Exit For
            Next
            If o Is Nothing Then
                o = dtO.NewRow : o("DL") = "DL" : o("編號") = (dtO.Rows.Count + 1).ToString
                For i As Integer = 0 To 25
                    If oCols(i) <> "" Then o(oCols(i)) = If(dtO.Columns(oCols(i)).DataType Is GetType(Double), CObj(CDBL_X(v(i))), v(i))
                Next
                dtO.Rows.Add(o)
            End If
            Dim msg As String = ""
            If v(14) <> "" Then
                Dim nm As String = SqlP_Get(AdoConn1, "select C01 from TBA011 where A01=?", v(14))
                If nm = "" Then msg &= fw("商品代碼不存在: ") & v(14) & " "
                dtP.Rows.Add("DL", o("編號"), (dtP.Select("編號='" & o("編號") & "'").Length + 1).ToString, v(14), nm, CDBL_X(v(15)), CDBL_X(v(16)))
            End If
            If v(17) <> "" Then
                Dim nm As String = SqlP_Get(AdoConn1, "select C01 from TBA015 where A01=?", v(17))
                If nm = "" Then msg &= fw("服務代碼不存在: ") & v(17)
                dtS.Rows.Add("DL", o("編號"), (dtS.Select("編號='" & o("編號") & "'").Length + 1).ToString, v(17), nm, CDBL_X(v(18)), CDBL_X(v(19)))
            End If
            ws.Range(errCol & y).Value = msg
            If msg = "" Then nRight += 1 Else nErr += 1
            y += 1
        Loop
        rY = y
        Return y > Math.Max(startRow, 1)
    End Function
    ''' <summary>Locks/UnLocks of the record screens: every TxtXnn box and ComboXnn list inside parent read-only (a list disabled)
    ''' in LockColor when bolLock, else editable in UnLockColor.</summary>
    Public Sub pub_LockInputs(ByVal parent As Control, ByVal bolLock As Boolean)
        For Each c As Control In parent.Controls
            If System.Text.RegularExpressions.Regex.IsMatch(c.Name, "^(Txt|Combo)[AC]\d+$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                If TypeOf c Is TextBox Then CType(c, TextBox).ReadOnly = bolLock Else c.Enabled = Not bolLock
                c.BackColor = If(bolLock, LockColor, UnLockColor)
            ElseIf c.HasChildren Then
                pub_LockInputs(c, bolLock)
            End If
        Next
    End Sub

    ''' <summary>SetButtons2 of the record screens: in browse mode (bVal) the tool bar's moves are enabled and its commands shown;
    ''' in input mode only 存檔 (cmdUpdate), 取消 (cmdCancel) and the line commands (cmdPAdd, cmdsercut, cmdprocut).
    ''' 查詢/複製 (Cquest, Ccopy) show only WithQuest, 選取 (CSelect) only WithSelect.</summary>
    Public Sub pub_SetButtons2(ByVal frm As Control, ByVal bVal As Boolean, ByVal WithQuest As Boolean, ByVal WithSelect As Boolean)
        For Each c As Control In frm.Controls
            If c.HasChildren AndAlso Not TypeOf c Is ToolStrip Then pub_SetButtons2(c, bVal, WithQuest, WithSelect)
        Next
        For Each ts As ToolStrip In frm.Controls.OfType(Of ToolStrip)()
            For Each it As ToolStripItem In ts.Items
                Select Case it.Name
                    Case "cmdFirst", "cmdPrevious", "cmdNext", "cmdLast" : it.Enabled = bVal
                    Case "cmdUpdate", "cmdCancel", "cmdPAdd", "cmdsercut", "cmdprocut" : it.Visible = Not bVal
                    Case "Cquest", "Ccopy" : it.Visible = bVal AndAlso WithQuest
                    Case "CSelect" : it.Visible = bVal AndAlso WithSelect
                    Case Else : If TypeOf it Is ToolStripButton Then it.Visible = bVal
                End Select
            Next
        Next
    End Sub

    ''' <summary>DtillUpdate of the record screens: the lines of document A01 (and A02 when the table has it) in table tb are
    ''' replaced by the rows of dt whose keyCol is filled, numbered A03 = 1, 2 ...; each column of tb takes dt's column of the
    ''' same name, 0 or "" where dt has none. Returns the number of lines written.</summary>
    Public Function pub_DtillWrite(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal A01 As String, ByVal A02 As String, ByVal dt As DataTable, ByVal keyCol As String) As Integer
        Dim cols As DataColumnCollection = SqlP_Table(DB, "select * from " & tb & " where 1=0").Columns
        Dim hasA02 As Boolean = cols.Contains("A02")
        If hasA02 Then SqlP_Exec(DB, "delete from " & tb & " where A01=? and A02=?", A01, A02) Else SqlP_Exec(DB, "delete from " & tb & " where A01=?", A01)
        Dim names As New List(Of String), n As Integer = 0
        For Each c As DataColumn In cols
            names.Add(c.ColumnName)
        Next
        Dim sql As String = "insert into " & tb & " (" & String.Join(",", names) & ") values (" & String.Join(",", names.Select(Function(x) "?")) & ")"
        For Each r As DataRow In dt.Rows
            If r.RowState = DataRowState.Deleted OrElse Trim(r(keyCol) & "") = "" Then Continue For
            n += 1
            Dim v As New List(Of Object)
            For Each c As DataColumn In cols
                Select Case c.ColumnName.ToUpper
                    Case "A01" : v.Add(A01)
                    Case "A02" : v.Add(A02)
                    Case "A03" : v.Add(n)
                    Case Else
                        Dim x As Object = If(dt.Columns.Contains(c.ColumnName), r(c.ColumnName), DBNull.Value)
                        If IsDBNull(x) OrElse (c.DataType IsNot GetType(String) AndAlso Not IsNumeric(x)) Then x = If(c.DataType Is GetType(String), "", CObj(0))
                        v.Add(x)
                End Select
            Next
            SqlP_Exec(DB, sql, v.ToArray)
        Next
        Return n
    End Function
    ''' <summary>ShowGrid of the Shopee wallet screens (frmQuotationToOD1/OD2): each wallet row shows what is still unpaid on its
    ''' EZ sale (TBB009 C15 - C38) and the batch receipt (TBB101) that took it; the rows are unticked.</summary>
    Public Function pub_錢包對帳_ShowGrid(ByVal gv As DataGridView, ByVal dt As DataTable, ByRef rErr As String) As Boolean
        Try
            For Each r As DataRow In dt.Rows
                Dim sale As String = Trim(r("EZ銷售單號") & "")
                r("SValue") = ""
                If sale = "" Then Continue For
                r("未收款金額") = CDBL_X(SqlP_Get(AdoConn1, "select C15-" & Ft_IIF_Isnull("C38", "0") & " from TBB009 where A01=?", sale))
                r("EZ收款單") = SqlP_Get(AdoConn1, "select max(A01) from TBB101 where C01=?", sale)
            Next
            gv.DataSource = dt
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>pri_sum of the Shopee wallet screens: lbl shows the count and wallet amount (錢包入帳金額) of the ticked rows of dt.</summary>
    Public Sub pub_錢包對帳_Sum(ByVal dt As DataTable, ByVal lbl As Label)
        Dim rows = dt.AsEnumerable().Where(Function(r) r("SValue") & "" = "V")
        lbl.Text = fw("選取筆數:") & rows.Count & "  " & fw("金額:") & FormatRound(rows.Sum(Function(r) CDBL_X(r("錢包入帳金額"))))
    End Sub
    ''' <summary>pri_支出費用/pri_收入費用 of the Shopee wallet screens: a wallet row short of its EZ amount (蝦皮費用 ≤ -1) is an
    ''' expense, one over it (≥ 1) an income, booked under account code (TBA012) with name into the batch receipt's fee lines
    ''' (TBB102Temp/TBB013Temp, or TBB102UnTemp/TBB013UnTemp for an income) that sb queues; dec adds the amount.</summary>
    Public Function pub_錢包對帳_費用(ByVal bolIncome As Boolean, ByVal code As String, ByVal name As String, ByVal row As DataRow,
                                ByRef leOthOK As Boolean, ByRef dec As Decimal, ByVal sb As System.Text.StringBuilder, ByRef rErr As String) As Boolean
        leOthOK = False
        Dim fee As Decimal = DEC_X(row("蝦皮費用"))
        If (bolIncome AndAlso fee < 1) OrElse (Not bolIncome AndAlso fee > -1) Then Return True
        Try
            Dim amt As Decimal = Math.Abs(fee), un As String = If(bolIncome, "Un", "")
            dec += amt
            sb.AppendLine("Insert into " & Ft_TableTemp("TBB102" & un & "Temp") & " Values(''," & SqlInsert(code) & "," & SqlInsert(amt, True) & "," & SqlInsert(name) & ",'','')")
            sb.AppendLine("insert into " & Ft_TableTemp("TBB013" & un & "Temp") & " (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09) values ('','A',1," &
                          SqlInsert(code) & "," & SqlInsert(name) & "," & SqlInsert(amt, True) & ",'','N','','','','')")
            leOthOK = True
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>The source tabs of the batch receipt and payment screens (frmARToReverseAll, frmAPToReverseAll): dt becomes the rows of
    ''' sql (its columns in the positions the grid constants and SamMoney read) and dg shows it.</summary>
    Public Sub pub_整批收付_Bind(ByVal dt As DataTable, ByVal dg As DataGridView, ByVal sql As String, ByVal ParamArray values() As Object)
        dt.Clear()
        dt.Merge(SqlP_Table(AdoConn1, sql, values), False, MissingSchemaAction.Add)
        dg.DataSource = dt
    End Sub
    ''' <summary>The filter of a source tab of those screens: store column wh (when given) = the store chosen in cbWh, date column day
    ''' (when given) within dL..dR (when both are dates), keyword kw in the number colNo or the name colName; values gets the parameters.</summary>
    Public Function pub_整批收付_Where(ByVal wh As String, ByVal cbWh As ComboBox, ByVal day As String, ByVal dL As String, ByVal dR As String, ByVal kw As String,
                                  ByVal colNo As String, ByVal colName As String, ByVal values As List(Of Object)) As String
        Dim w As String = ""
        If wh <> "" AndAlso (cbWh.SelectedValue & "").Trim <> "" Then w &= " and " & wh & "=?" : values.Add(cbWh.SelectedValue & "")
        If day <> "" AndAlso IsDate(dL) AndAlso IsDate(dR) Then w &= " and " & day & " between ? and ?" : values.Add(dL.Trim) : values.Add(dR.Trim)
        If kw.Trim <> "" Then w &= " and (" & colNo & " like ? or " & colName & " like ?)" : values.Add("%" & kw.Trim & "%") : values.Add("%" & kw.Trim & "%")
        Return w
    End Function
    ''' <summary>An input grid of those screens with the columns cols (amounts, and C01 after an account A02, as numbers), left with one
    ''' blank row (first column the delete button "DL"), or none when bolEmpty.</summary>
    Public Sub pub_整批收付_Blank(ByVal dt As DataTable, ByVal dg As DataGridView, ByVal bolEmpty As Boolean, ByVal ParamArray cols() As String)
        If dt.Columns.Count = 0 Then
            For Each c As String In cols
                dt.Columns.Add(c, If({"C11", "defC11", "C37", "C08", "C09", "defC09"}.Contains(c) OrElse (c = "C01" AndAlso cols(1) = "A02"), GetType(Double), GetType(String)))
            Next
        End If
        dt.Clear()
        If Not bolEmpty Then
            Dim r As DataRow = dt.NewRow
            For Each c As DataColumn In dt.Columns
                r(c) = If(c.DataType Is GetType(Double), CObj(0), "")
            Next
            r(0) = "DL"
            dt.Rows.Add(r)
        End If
        dg.DataSource = dt
    End Sub
    ''' <summary>After a cell of an item grid is entered, the cursor goes on to the next visible, editable cell of the row.</summary>
    Public Sub fun_datagirdview_EnterNext(ByVal gv As DataGridView, ByVal col As Integer, ByVal row As Integer)
        For c As Integer = col + 1 To gv.ColumnCount - 1
            If gv.Columns(c).Visible AndAlso Not gv.Columns(c).ReadOnly Then
                gv.BeginInvoke(New Action(Sub() If row < gv.RowCount Then gv.CurrentCell = gv.Rows(row).Cells(c)))
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>CLSTXT of the order and foreign quotation import screens (frmQuotationInput has its own): clears every control of type
    ''' ctrlname directly on p1.</summary>
    Public Function CLSTXT(ByRef p1 As Panel, ByVal ctrlname As String) As Boolean
        For Each ctrl As Control In p1.Controls
            If ctrl.GetType.Name = ctrlname Then ctrl.Text = ""
        Next
        Return True
    End Function
    ''' <summary>pri_ColMap of the sheet import screens (items, customers, suppliers): with 自訂 ticked (ck shown and checked) the sheet
    ''' letters saved for tbname in TBA129 (A02 field, C03 letter) take the place of m's standard ones.</summary>
    Public Sub pub_CustomColMap(ByVal m As Dictionary(Of String, String), ByVal ck As CheckBox, ByVal tbname As String)
        If Not (ck.Visible AndAlso ck.Checked) Then Exit Sub
        For Each r As DataRow In SqlTableP(AdoConn1, "select A02,C03 from TBA129 where A01=?", tbname).Rows
            If m.ContainsKey(Trim(r("A02") & "")) AndAlso Trim(r("C03") & "") <> "" Then m(Trim(r("A02") & "")) = Trim(r("C03") & "").ToUpper
        Next
    End Sub
    ''' <summary>ShowData of the pick lists (frmQuestList, frmACCodeSelect, frmACCodeSEL2, frmBank, frmBankTranSaction): dt becomes a
    ''' new table of the rows of tSql, which dg shows.</summary>
    Public Sub pub_QuestFill(ByRef dt As DataTable, ByVal dg As DataGridView, ByVal tSql As String)
        dt = New DataTable
        AdoConn1.objCmd.CommandText = tSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt)
        dg.DataSource = dt
    End Sub
    ''' <summary>GetRow of the pick lists: aRet(1..n) gets column 0..n-1 of dg's current row; index 0 stays unused.</summary>
    Public Sub pub_QuestRow(ByVal dg As DataGridView, ByRef aRet() As String)
        ReDim aRet(dg.ColumnCount)
        For i As Integer = 0 To dg.ColumnCount - 1
            aRet(i + 1) = dg.CurrentRow.Cells(i).Value & ""
        Next
    End Sub
    ''' <summary>The rows of sql (values as its ? parameters) in dt, in place of dt's rows, columns added as needed.</summary>
    Public Sub pub_FillLines(ByVal dt As DataTable, ByVal sql As String, ByVal ParamArray values() As Object)
        dt.Clear()
        dt.Merge(SqlP_Table(AdoConn1, sql, values), False, MissingSchemaAction.Add)
    End Sub
    ''' <summary>The services of document A01/A02 in tb (TBB180 repair, TBB185 lease) in dt, in the grid's column order (ColXX) as
    ''' frmCustOrder's ShowGrid1 gives an order's, each with the pick-material mark pub_點選用料 (C43).</summary>
    Public Sub pub_ServiceLines(ByVal dt As DataTable, ByVal tb As String, ByVal A01 As String, ByVal A02 As String)
        pub_FillLines(dt, "select 'DL' as G1D,rtrim(a.C01) as C01,b.C01 as C01Name,a.C02,a.C03,a.C07,a.C09,a.C10,a.C15,c.C01 as C15Name,a.C17,a.C04," &
            Ft_IIF("d.C27=''", "d.C02", "d.C27") & " as C04Name,a.C18,a.C19,a.C20,a.C21,a.C22,a.C23,a.A03,a.C14 as G1Flag,b.C02 as DefAmt,? as C43" &
            " from (((" & tb & " a left join TBA015 b on a.C01=b.A01) left join TBA151 c on a.C15=c.A01) left join TBA007 d on a.C04=d.A01)" &
            " where a.A01=? and a.A02=? order by a.C20,a.A03", pub_點選用料, A01, A02)
    End Sub
    ''' <summary>An empty service list (svc) or item list (items) of the repair and lease screens gets one blank line: "DL", "" or 0
    ''' (the image column left empty), 100 % discount (C07, C06) and today's time (C20, C13), and a service a count of 1 (C22).</summary>
    Public Sub pub_BlankLines(ByVal svc As DataTable, ByVal items As DataTable)
        For Each dt As DataTable In {svc, items}
            If dt.Rows.Count > 0 Then Continue For
            Dim r As DataRow = dt.NewRow
            For Each c As DataColumn In dt.Columns
                If c.ColumnName <> "G2Image" Then r(c) = If(c.DataType Is GetType(String), CObj(""), CObj(0))
            Next
            r(0) = "DL"
            If dt Is svc Then r("C07") = 100 : r("C20") = ctime4(0, "") : r("C22") = 1 Else r("C06") = 100 : r("C13") = ctime4(0, "")
            dt.Rows.Add(r)
        Next
    End Sub
    ''' <summary>The lines of purchase document A01/A02 in tb (TBB023 order, TBB023L requisition) as the purchase screens' grid
    ''' shows them: item, purchase unit (TBA115) and its size, stock unit (TBA105), quantity C03, price C04, amount C05, C06, the
    ''' stock at warehouse wh (Qty) and the flag.</summary>
    Public Sub pub_PurLines(ByVal dt As DataTable, ByVal tb As String, ByVal A01 As String, ByVal A02 As String, ByVal wh As String)
        pub_FillLines(dt, "select 'DL' as G1D," & Ft_ImageCol() & " as G1Image,a.C01,b.C01 as C01Name,a.C02,0 as PurQty," & Ft_IIF_Isnull("g.C01", "''") & " as UnitPur,0 as PurQtyMod," &
            Ft_IIF_Isnull("k.C01", "''") & " as Unit,a.C03,a.C04,a.C05,a.C06," & Ft_IIF_Isnull("c.C01", "0") & " as Qty," & Ft_IIF_Isnull("g.C04", "1") & " as UnitQty," &
            Ft_IIF_Isnull("a.C07", "''") & " as Flag,a.A03 from ((((" & tb & " a left join TBA011 b on a.C01=b.A01) left join (select A01,sum(C01) as C01 from TBB005 where A03=? group by A01) c on a.C01=c.A01)" &
            " left join TBA105 k on b.C07=k.A01) left join TBA115 g on b.C58=g.A01) where a.A01=? and a.A02=? order by a.A03", wh, A01.Trim, A02)
    End Sub

    ''' <summary>A purchase line after an edit: its quantity C03 or price C04 (byQty) gives the amount C05 and the packs and loose
    ''' units (PurQty, PurQtyMod of UnitQty each); its packs and loose units give the quantity and the amount.</summary>
    Public Sub pub_PurLineChanged(ByVal r As DataRow, ByVal byQty As Boolean)
        Dim unitQty As Double = Math.Max(CDBL_X(r("UnitQty")), 1)
        If byQty Then
            r("PurQty") = Fix(CDBL_X(r("C03")) / unitQty)
            r("PurQtyMod") = CDBL_X(r("C03")) - CDBL_X(r("PurQty")) * unitQty
        Else
            r("C03") = RoundS(Fix(CDBL_X(r("PurQty"))) * unitQty + CDBL_X(r("PurQtyMod")), intRound)
        End If
        r("C05") = RoundS(CDBL_X(r("C03")) * CDBL_X(r("C04")), intRound)
    End Sub

    ''' <summary>The purchase screens' totals: prosum the line amounts (C05) of dt, the tax (txtTax, recalculated at PuC725 when
    ''' tax is charged) and allsum, shown in txtTotal.</summary>
    Public Sub pub_PurTotal(ByVal dt As DataTable, ByVal txtTax As TextBox, ByVal txtTotal As TextBox, ByRef prosum As Double, ByRef allsum As Double)
        prosum = 0
        For Each r As DataRow In dt.Rows
            If r.RowState <> DataRowState.Deleted Then prosum += CDBL_X(r("C05"))
        Next
        If CDBL_X(txtTax.Text) <> 0 Then txtTax.Text = FormatRound(RoundS(prosum * PuC725, intRound), False, False)
        allsum = prosum + CDBL_X(txtTax.Text)
        txtTotal.Text = FormatRound(allsum, False, False)
    End Sub

    ''' <summary>show_should of the purchase orders: the payment state of the order on LabelPAY1 (text and Tag) from the deposit asked
    ''' (TBB022 C25) and what is paid (C29), as the receipt's deposit link reads them: 未付款, 訂金未付清 尚餘 n, or 已付款 n.</summary>
    Public Sub pub_應付狀態(ByVal lbl As Control, ByVal deposit As Object, ByVal paid As Object)
        Dim p As Double = CDBL_X(paid), d As Double = CDBL_X(deposit)
        lbl.Tag = If(p <= 0 AndAlso d <= 0, fw("未付款"), If(p < d, fw("訂金未付清 尚餘") & " " & FormatRound(d - p), fw("已付款") & " " & FormatRound(p)))
        lbl.Text = lbl.Tag
    End Sub
    ''' <summary>Adds item code as a line of the purchase grid table dt: qty in the item's unit at price (the item's last purchase
    ''' price, TBA011 C05, when 0), its purchase unit (TBA115) and the stock at warehouse wh. False when the item is not there.</summary>
    Public Function pub_PurLineAdd(ByVal dt As DataTable, ByVal code As String, ByVal wh As String, ByVal qty As Double, ByVal price As Double, Optional ByVal C06 As Double = 0) As Boolean
        Dim it As DataTable = SqlP_Table(AdoConn1, "select a.A01,a.C01,a.C05," & Ft_IIF_Isnull("k.C01", "''") & " as Unit," & Ft_IIF_Isnull("g.C01", "''") & " as UnitPur," &
            Ft_IIF_Isnull("g.C04", "1") & " as UnitQty,(select sum(C01) from TBB005 where A01=a.A01 and A03=?) as Qty from (TBA011 a left join TBA105 k on a.C07=k.A01) left join TBA115 g on a.C58=g.A01 where a.A01=?",
            wh, code.Trim)
        If it.Rows.Count = 0 Then Return False
        Dim s As DataRow = it.Rows(0), r As DataRow = dt.NewRow
        If price = 0 Then price = CDBL_X(s("C05"))
        r("G1D") = "DL" : r("C01") = Trim(s("A01") & "") : r("C01Name") = Trim(s("C01") & "")
        r("C02") = Trim(s("Unit") & "") : r("Unit") = r("C02") : r("UnitPur") = Trim(s("UnitPur") & "") : r("UnitQty") = Math.Max(CDBL_X(s("UnitQty")), 1)
        r("C03") = qty : r("C04") = price : r("C05") = RoundS(qty * price, intRound) : r("C06") = C06
        r("PurQty") = 0 : r("PurQtyMod") = 0 : r("Qty") = CDBL_X(s("Qty")) : r("Flag") = "" : r("A03") = 0
        dt.Rows.Add(r)
        Return True
    End Function
    ''' <summary>ShowGrid of the transfer screens (frmTransferMaster TBB108, frmTransferMaster1 TBB110): the lines of transfer A01 of tb, editable,
    ''' in the columns the grid binds and DtillUpdate reads by position (G1Image second); A01 "" gives an empty table.</summary>
    Public Function pub_TransferLines(ByVal tb As String, ByVal A01 As String) As DataTable
        Dim dt As DataTable = SqlTableP(AdoConn1, "select 'DL' as G1D,a.C01 as C01,b.C01 as C01Name,0 as MC02,0 as MC03,a.C02 as C02,'' as outLoca,'' as inLoca,a.C03 as C03," &
            Ft_IIF_Isnull("x.C01", "''") & " as Unit,'' as 批號,'' as 有效日,'' as GS3,'' as GS4,'' as 批號2,'' as 有效日2,'' as btnR,b.C51 as 組合品,a.A02 as A02" &
            " from ((" & tb & " a left join TBA011 b on a.C01=b.A01) left join TBA105 x on b.C07=x.A01) where a.A01=? order by a.A02", A01)
        dt.Columns.Add("G1Image", GetType(Object)).SetOrdinal(1)
        For Each c As DataColumn In dt.Columns
            c.ReadOnly = False
        Next
        Return dt
    End Function
    ''' <summary>pri_組合商品_批號_有效日 of the transfer screens: the component item of a combination item (parent) moved by batch.
    ''' For each batch of lots (TBB005GS rows A04..A07 with stock C01, soonest first) a line of qty's share goes to tbTemp
    ''' (A01, sno, item, quantity, C04 "", C05 parent) and its batch row to tbGS (out warehouse, batch keys, quantity, in
    ''' warehouse), numbered on from sno; the last batch takes what is left.</summary>
    Public Function pub_組合商品_批號(ByVal tbTemp As String, ByVal tbGS As String, ByVal A01 As String, ByVal lots As DataTable, ByVal item As String, ByVal parent As String,
                                 ByVal outWH As String, ByVal inWH As String, ByRef sno As Integer, ByVal qty As Double, ByVal sb As System.Text.StringBuilder, ByRef rErr As String) As Boolean
        Try
            Dim rest As Double = qty
            For i As Integer = 0 To lots.Rows.Count - 1
                If rest <= 0 Then Exit For
                Dim r As DataRow = lots.Rows(i)
                Dim take As Double = If(i = lots.Rows.Count - 1, rest, Math.Min(rest, CDBL_X(r("C01"))))
                sb.AppendLine("insert into " & Ft_TableTemp(tbTemp) & " (A01,A02,C01,C02,C03,C04,C05) values (" & SqlInsert(A01) & "," & SqlInsert(sno, True) & "," &
                              SqlInsert(item) & "," & SqlInsert(take, True) & ",'',''," & SqlInsert(parent) & ")")
                sb.AppendLine("insert into " & tbGS & " (A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) values (" & SqlInsert(A01) & "," & SqlInsert(sno, True) & "," &
                              SqlInsert(item) & "," & SqlInsert(outWH) & "," & SqlInsert(r("A04") & "") & "," & SqlInsert(r("A05") & "") & "," & SqlInsert(r("A06") & "") & "," &
                              SqlInsert(r("A07") & "") & "," & SqlInsert(take, True) & ",0," & SqlInsert(inWH) & ",'','')")
                rest -= take
                sno += 1
            Next
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>ini_write_ALL/ini_read_ALL of the settings screens: the chosen value of every ComboXnn list and TxtXnn box of frm kept
    ''' in this computer's ini under section (key = the control's name), or read back for the controls the ini holds.</summary>
    Public Sub pub_ini_Settings(ByVal parent As Control, ByVal section As String, ByVal bolWrite As Boolean)
        For Each c As Control In parent.Controls
            If System.Text.RegularExpressions.Regex.IsMatch(c.Name, "^(Txt|Combo)C\d+$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Dim cb As ComboBox = TryCast(c, ComboBox)
                Dim v As String = If(cb IsNot Nothing, cb.SelectedValue & "", c.Text)
                If bolWrite Then
                    ini_rw(section, c.Name, v, True, True)
                ElseIf ini_rw(section, c.Name, v, False, True) AndAlso v <> "" Then
                    If cb IsNot Nothing Then cb.SelectedValue = v Else c.Text = v
                End If
            ElseIf c.HasChildren Then
                pub_ini_Settings(c, section, bolWrite)
            End If
        Next
    End Sub

    ''' <summary>UP_TBA001WH/UP_TBA001USER/UP_TBA001M of the settings screen: an update of table tb (rows where) setting each of its
    ''' columns that frm shows as ComboXnn / TxtXnn / CheckXnn (a box ticked is "Y") to the value shown, queued on sb.</summary>
    Public Sub pub_UpSettings(ByVal frm As Form, ByVal tb As String, ByVal where As String, ByVal sb As System.Text.StringBuilder)
        Dim sets As New List(Of String)
        For Each col As DataColumn In SqlP_Table(AdoConn1, "select * from " & tb & " where 1=0").Columns
            If Not col.ColumnName Like "C*" Then Continue For
            Dim f() As Control = frm.Controls.Find("Combo" & col.ColumnName, True)
            If f.Length = 0 Then f = frm.Controls.Find("Txt" & col.ColumnName, True)
            If f.Length = 0 Then f = frm.Controls.Find("Check" & col.ColumnName, True)
            If f.Length = 0 Then Continue For
            Dim v As Object = If(TypeOf f(0) Is ComboBox, CType(f(0), ComboBox).SelectedValue, If(TypeOf f(0) Is CheckBox, If(CType(f(0), CheckBox).Checked, "Y", "N"), f(0).Text))
            sets.Add(col.ColumnName & "=" & SqlInsert(v & "", col.DataType IsNot GetType(String)))
        Next
        If sets.Count > 0 Then sb.AppendLine("update " & tb & " set " & String.Join(",", sets) & If(where = "", "", " where " & where))
    End Sub

    ''' <summary>pri_get_uptbcol of the column-widening update (SQL Server): the definitions of all columns of table tb as they stand
    ''' (rCol, each ending in a comma) with the columns col1..col3 widened to nchar(size), and their names (rSel); False with rErr
    ''' when the table has no columns.</summary>
    Public Function pub_get_uptbcol(ByVal tb As String, ByVal size As String, ByVal col1 As String, ByVal col2 As String, ByVal col3 As String,
                                    ByRef rSel As String, ByRef rCol As String, ByRef rErr As String) As Boolean
        Dim dt As DataTable = SqlP_Table(AdoConn1, "select COLUMN_NAME,DATA_TYPE,CHARACTER_MAXIMUM_LENGTH,NUMERIC_PRECISION,NUMERIC_SCALE,IS_NULLABLE from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME=? order by ORDINAL_POSITION", tb)
        If dt.Rows.Count = 0 Then rErr = fw("資料表不存在:") & tb : Return False
        Dim cols As New System.Text.StringBuilder, names As New List(Of String)
        For Each r As DataRow In dt.Rows
            Dim n As String = r("COLUMN_NAME") & "", t As String = r("DATA_TYPE") & ""
            If {col1, col2, col3}.Contains(n) Then
                t = "[nchar](" & size & ")"
            ElseIf t = "decimal" OrElse t = "numeric" Then
                t = "[" & t & "](" & r("NUMERIC_PRECISION") & ", " & r("NUMERIC_SCALE") & ")"
            ElseIf Not IsDBNull(r("CHARACTER_MAXIMUM_LENGTH")) Then
                t = "[" & t & "](" & If(CINT_X(r("CHARACTER_MAXIMUM_LENGTH")) < 0, "max", r("CHARACTER_MAXIMUM_LENGTH") & "") & ")"
            Else
                t = "[" & t & "]"
            End If
            cols.Append("[" & n & "] " & t & If(r("IS_NULLABLE") & "" = "NO", " NOT NULL,", " NULL,"))
            names.Add(n)
        Next
        rCol = cols.ToString : rSel = String.Join(",", names)
        Return True
    End Function
    ''' <summary>The rows of dt as an Excel sheet (title in the first row, column names as headers) saved under TEMP and opened.</summary>
    Public Sub pub_DtToExcel(ByVal dt As DataTable, ByVal title As String)
        Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
        Dim sh As NPOI.SS.UserModel.ISheet = wb.CreateSheet()
        sh.CreateRow(0).CreateCell(0).SetCellValue(title)
        Dim r As NPOI.SS.UserModel.IRow = sh.CreateRow(1)
        For j As Integer = 0 To dt.Columns.Count - 1
            r.CreateCell(j).SetCellValue(dt.Columns(j).ColumnName)
        Next
        For Each d As DataRow In dt.Rows
            r = sh.CreateRow(sh.LastRowNum + 1)
            For j As Integer = 0 To dt.Columns.Count - 1
                If IsNumeric(d(j)) AndAlso dt.Columns(j).DataType IsNot GetType(String) Then r.CreateCell(j).SetCellValue(CDbl(d(j))) Else r.CreateCell(j).SetCellValue(Convert.ToString(d(j)))
            Next
        Next
        Dim f As String = Apppath & String.Format("\TEMP\{0}.xls", Format(Now, "yyyyMMddHHmmssfff"))
        Using fs As New IO.FileStream(f, IO.FileMode.Create)
            wb.Write(fs)
        End Using
        Process.Start(f)
    End Sub
    ''' <summary>PrintSql of the daily and monthly business reports: the working table sumHand5 (Sno, Dsno, Code, CodeName, Ins, Outs,
    ''' Flag) of book A02 between day1 and day2 (and the times tL..tR when given) in warehouse wh (all when blank): sales (TBB009 C15)
    ''' and sales returns (TBB009R C15), then each income (TBB012 C02 "1") and expense ("0") account of TBB013.</summary>
    Public Sub pub_PrintSql_sumHand5(ByRef DB As EZTSlogic.ClassDB, ByVal A02 As String, ByVal day1 As String, ByVal day2 As String, ByVal wh As String,
                                     Optional ByVal tL As String = "", Optional ByVal tR As String = "")
        Dim w As Func(Of String, String, String, String) = Function(a, whCol, tCol) " where " & a & ".A02=" & SqlInsert(A02) & " and " & a & ".C01 between " & SqlInsert(day1) & " and " & SqlInsert(day2) &
            If(wh.Trim = "", "", " and " & a & "." & whCol & "=" & SqlInsert(wh)) & If(tL = "", "", " and " & a & "." & tCol & " between " & SqlInsert(tL) & " and " & SqlInsert(tR))
        Exec_Sql(DB, "Drop table " & Ft_TableTemp("sumHand5"), 0, False, "")
        Exec_Sql(DB, "select '1' as Sno,'1' as Dsno,'4111' as Code," & SqlInsert(fw("銷貨收入")) & " as CodeName," & Ft_IIF_Isnull("sum(s.C15)", "0") & " as Ins,0 as Outs,'' as Flag into " &
                 Ft_TableTemp("sumHand5") & " from TBB009 s" & w("s", "C43", "C02"), 0, False, "")
        Exec_Sql(DB, "insert into " & Ft_TableTemp("sumHand5") & " select '2','1','4171'," & SqlInsert(fw("銷貨退回")) & ",0," & Ft_IIF_Isnull("sum(s.C15)", "0") & ",'' from TBB009R s" & w("s", "C43", "C02"), 0, False, "")
        Exec_Sql(DB, "insert into " & Ft_TableTemp("sumHand5") & " select '3',b.C01,b.C01,max(c.C01),sum(" & Ft_IIF("a.C02='1'", "b.C03", "0") & "),sum(" & Ft_IIF("a.C02='0'", "b.C03", "0") & "),''" &
                 " from ((TBB012 a inner join TBB013 b on a.A01=b.A01 and a.A02=b.A02) left join TBA012 c on b.C01=c.A01)" & w("a", "C19", "C12") & " group by b.C01", 0, False, "")
    End Sub
    ''' <summary>
    ''' The heading of a page of the daily and monthly business reports (prnDaySaleSumX, prnMathSaleSumX) on sheet X1 at row nRow: shop name, title, the days (and hours) and page nPage,
    ''' then the column heads of the lines (序號 A-C, 科目 D-G, 入金 H-I, 出金 J-K, 備註 L to cCol). nRow moves below it,
    ''' nPage on by one, nLines (rows used on the page) restarts with the heading's rows and bFirst turns off. False with the error in rErr.
    ''' </summary>
    Public Function salehead1(ByVal wh As Object, ByVal frm As Form, ByRef rErr As String, ByRef nRow As Integer, ByVal nCols As Integer, ByVal shop As String,
                               ByVal title As String, ByRef nPage As Integer, ByRef buf As String, ByRef sql As String, ByRef tb1 As DataTable, ByRef tb2 As DataTable,
                               ByRef s1 As String, ByRef s2 As String, ByRef n1 As Double, ByRef n2 As Double, ByVal cCol As String, ByRef nLines As Integer,
                               ByRef bFirst As Boolean, ByVal day1 As String, ByVal day2 As String, ByVal time1 As String, ByVal time2 As String) As Boolean
        Try
            Dsp_cell(X1, 1, nRow, nCols, nRow, shop, "", 0, "", 14, True, True, 0, False, "", False, -4108)
            Dsp_cell(X1, 1, nRow + 1, nCols, nRow + 1, title, "", 0, "", 12, True, True, 0, False, "", False, -4108)
            buf = fw("日期:") & day1 & If(day2 <> "" AndAlso day2 <> day1, " ~ " & day2, "") & If(time1 <> "", "  " & time1 & " ~ " & time2, "")
            Dsp_cell(X1, 1, nRow + 2, 11, nRow + 2, buf, "L", 0, "", 10, False, True, 0, False, "", False, -4108)
            Dsp_cell(X1, 12, nRow + 2, nCols, nRow + 2, fw("頁次:") & nPage, "R", 0, "", 10, False, True, 0, False, "", False, -4108)
            Dim heads() As Object = {1, 3, "序號", 4, 7, "科目", 8, 9, "入金", 10, 11, "出金", 12, nCols, "備註"}
            For k As Integer = 0 To heads.Length - 1 Step 3
                Dsp_cell(X1, heads(k), nRow + 3, heads(k + 1), nRow + 3, fw(heads(k + 2)), "", 0, "", 10, True, True, 0, False, "", False, -4108)
            Next
            nRow += 4
            Excel_boder_line(X1, "A", nRow, cCol, nRow, 1, 2, 8)
            nLines = 4 : nPage += 1 : bFirst = False
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>CreateTemp of the item order reports (prnItemOrderMoth, prnItemOrderDl_SP): per item the quantity ordered (TBB011L) on the
    ''' orders (TBB009L, dated C53) the screen's filters pick (TxtDay1..TxtDay2, store ComboC63, state ComboC45, printed ComboC44,
    ''' salesperson ComboEmp, customer TxtC, item TxtItem), with its stock and what is being bought in that store (TBB005), into
    ''' prnItemOrderMoth (商品代碼, 商品名稱, 條碼, 訂單數量, 目前庫存, 差額, 單位, 單價, 折扣, 金額, 配組, 採購未到).</summary>
    Public Sub pub_ItemOrderTemp(ByRef DB As EZTSlogic.ClassDB, ByVal frm As Form)
        Dim c As Func(Of String, String) = Function(n)
                                               Dim f() As Control = frm.Controls.Find(n, True)
                                               If f.Length = 0 Then Return ""
                                               Return Trim(If(TypeOf f(0) Is ComboBox, CType(f(0), ComboBox).SelectedValue & "", f(0).Text))
                                           End Function
        Dim wh As String = c("ComboC63")
        Dim w As String = " where s.C53 between " & SqlInsert(c("TxtDay1")) & " and " & SqlInsert(c("TxtDay2"))
        For Each f In {New With {.col = "s.C63", .v = wh}, New With {.col = "s.C45", .v = c("ComboC45")}, New With {.col = "s.C44", .v = c("ComboC44")},
                       New With {.col = "s.C05", .v = c("ComboEmp")}, New With {.col = "s.C04", .v = c("TxtC")}, New With {.col = "b.C01", .v = c("TxtItem")}}
            If f.v <> "" Then w &= " and " & f.col & "=" & SqlInsert(f.v)
        Next
        Dim stock As String = "(select A01,sum(C01) as C01,sum(C04) as C04 from TBB005" & If(wh = "", "", " where A03=" & SqlInsert(wh)) & " group by A01)"
        Exec_Sql(DB, "select b.C01 as 商品代碼,max(i.C01) as 商品名稱,max(i.C30) as 條碼,sum(b.C02) as 訂單數量," & Ft_IIF_Isnull("max(k.C01)", "0") & " as 目前庫存," &
            Ft_IIF_Isnull("max(k.C01)", "0") & "-sum(b.C02) as 差額,max(" & Ft_IIF_Isnull("u.C01", "''") & ") as 單位,max(b.C03) as 單價,max(b.C06) as 折扣,sum(b.C04) as 金額,'' as 配組," &
            Ft_IIF_Isnull("max(k.C04)", "0") & " as 採購未到 into " & Ft_Tb("prnItemOrderMoth") &
            " from (((TBB009L s inner join TBB011L b on s.A01=b.A01 and s.A02=b.A02) left join TBA011 i on b.C01=i.A01) left join TBA105 u on i.C07=u.A01) left join " & stock & " k on b.C01=k.A01" &
            w & " group by b.C01", 0, False, "")
    End Sub

    ''' <summary>getprndt of the item order reports: the items of the work table pub_ItemOrderTemp built (one row an item), those short
    ''' or not as qty (ComboQty) asks when the report shows the difference (state, ComboC45, not "3"); False with the error in rErr.</summary>
    Public Function pub_ItemOrderPrnDt(ByVal state As String, ByVal qty As String, ByRef dt As DataTable, ByRef rErr As String) As Boolean
        Try
            Dim w As String = ""
            If state <> "3" Then
                Select Case Trim(qty)
                    Case "0" : w = " where 差額<0"
                    Case "1" : w = " where 差額>=0"
                    Case "2" : w = " where 差額=0"
                End Select
            End If
            dt = AdoConn1.GetDataTable(AdoConn1, "select 商品代碼,商品名稱,條碼,訂單數量,目前庫存,差額,單位,單價,折扣,金額,配組,採購未到 from " & Ft_Tb("prnItemOrderMoth") & w & " order by 商品代碼,配組", rErr)
            Return rErr = ""
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function

    Public Pub_TestMode As Boolean = True            '試用模式: hisys.dll turns it off at the start
    Public Pub_Ver As String = "單機版"              'name of the Access edition in the messages about moving to the enterprise edition
    Public Pub_access_havedata As Boolean = False    'the Access database holds sales, customers or items (frmMain.access_havedata)
    Public Pub_use_barcode As Boolean = False        '使用條碼掃描輸入
    Public pub_size_color As Boolean = False         '使用尺寸色碼
    Public Pub_USE_XYZ012 As Boolean = False, Pub_USE_XYZ013 As Boolean = False     'paid modules XYZ012/XYZ013 in use
    Public XYZ012_SHOWMSG As Boolean = True, XYZ013_SHOWMSG As Boolean = True        'their messages shown
    Public Pub_PAY00002 As Boolean = False           'a card payment (00002) checks CheckBoxPAY1 (整批收款)
    Public pub_add1 As Boolean, pub_edit1 As Boolean, pub_del1 As Boolean, pub_qry1 As Boolean, pub_exe1 As Boolean   'rights EZ_POWER gives the open screen
    Public Ck_C22 As Boolean = False                 'TBB010_C22 has passed once

    '--- SQL with OLE DB ? parameters, taken in order; a value of Nothing goes as "" (Fun_SqlP's routines run them) ---
    Private Function SqlP_Values(ByVal values() As Object) As Object()
        Return values.Select(Function(x) If(x, CObj(""))).ToArray
    End Function
    ''' <summary>The rows of sql.</summary>
    Public Function SqlP_Table(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return SqlTableP(DB, sql, SqlP_Values(values))
    End Function
    ''' <summary>First column of the first row of sql, "" for none.</summary>
    Public Function SqlP_Get(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray values() As Object) As String
        Return SqlValueP(DB, sql, SqlP_Values(values)).Trim
    End Function
    ''' <summary>Runs sql; the rows touched.</summary>
    Public Function SqlP_Exec(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return SqlExecP(DB, sql, SqlP_Values(values))
    End Function

    ''' <summary>A number as SQL text rounded to n decimals; not numeric gives 0.</summary>
    Public Function Sqlnume_9Q(ByVal value As Object, ByVal n As Integer) As String
        Return SqlInsert(FRd_9Q(value, n).ToString(Globalization.CultureInfo.InvariantCulture), True)
    End Function

    ''' <summary>A search keyword is either empty (all rows) or at least 2 characters.</summary>
    Public Function chk_PW_W(ByVal txt As Control) As Boolean
        Dim s As String = txt.Text.Trim
        Return s = "" OrElse s.Length >= 2
    End Function

    ''' <summary>Name (TBA007.C02) of employee id.</summary>
    Public Function GetEmpIDName(ByVal id As String) As String
        If id.Trim = "" Then Return ""
        Return SqlP_Get(Fun_Days.AdoConn1, "select C02 from TBA007 where A01=?", id.Trim)
    End Function
    ''' <summary>Name (TBA106.C01) of warehouse id.</summary>
    Public Function get_house_name(ByVal id As String) As String
        Return SqlP_Get(Fun_Days.AdoConn1, "select C01 from TBA106 where A01=?", id.Trim)
    End Function
    ''' <summary>Name (TBA140.C01) of account code.</summary>
    Public Function get_會計科目名稱(ByRef DB As EZTSlogic.ClassDB, ByVal code As String) As String
        Return SqlP_Get(DB, "select C01 from TBA140 where A01=?", code.Trim)
    End Function

    ''' <summary>True when picture dest already holds the same file as src, so nothing need be copied.</summary>
    Public Function fun_ImgCh(ByVal src As String, ByVal dest As String) As Boolean
        Try
            If src.Trim = "" OrElse Not File.Exists(src) OrElse Not File.Exists(dest) Then Return False
            If String.Equals(Path.GetFullPath(src), Path.GetFullPath(dest), StringComparison.OrdinalIgnoreCase) Then Return True
            Dim a As Byte() = File.ReadAllBytes(src), b As Byte() = File.ReadAllBytes(dest)
            Return a.Length = b.Length AndAlso a.SequenceEqual(b)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Service lines with no quantity (C22 0 or blank) count 1, in dt and in TBB010/TBB010L.
    ''' rResult is "OK" when done, else the error.
    ''' </summary>
    Public Function TBB010_C22(ByRef dt As DataTable, ByRef rResult As String, ByRef DB As EZTSlogic.ClassDB) As Boolean
        Try
            If dt IsNot Nothing AndAlso dt.Columns.Contains("C22") Then
                For Each r As DataRow In dt.Rows
                    If r.RowState <> DataRowState.Deleted AndAlso CDBL_X(r("C22")) = 0 Then r("C22") = 1
                Next
            End If
            For Each tb As String In {"TBB010", "TBB010L"}
                Exec_SqlMSAC(DB, "update " & tb & " set C22=1 where " & Ft_IIF_Isnull("C22", "0") & "=0")
            Next
            rResult = "OK"
            Return True
        Catch ex As Exception
            rResult = ex.Message
            Return False
        End Try
    End Function

    ' Members of Fun_App that its pieces and the sale and receipt forms call.
    ' Sale lines: services (type A, mydt2: C01 code, C02 price, C03 amount, C07 %, C18 remark, C19 set, C22 quantity) and
    ' products (type B, mydt3: C01 item, C02 quantity, C03 price, C04 amount, C06 %, C11 remark, C12 set); DefAmt is the list price.
    Private Function SaleCol(ByVal type1 As String, ByVal what As String) As String
        Dim a() As String = {"price", "amount", "pct", "memo", "set", "qty"}
        Return If(type1 = "A", {"C02", "C03", "C07", "C18", "C19", "C22"}, {"C03", "C04", "C06", "C11", "C12", "C02"})(Array.IndexOf(a, what))
    End Function
    ''' <summary>Amount of a sale line: price x quantity x % / 100, rounded.</summary>
    Private Sub SaleLineAmount(ByVal type1 As String, ByVal r As DataRow)
        r(SaleCol(type1, "amount")) = RoundS(CDBL_X(r(SaleCol(type1, "price"))) * CDBL_X(r(SaleCol(type1, "qty"))) * CDBL_X(r(SaleCol(type1, "pct"))) / 100, If(type1 = "A", intRound, intRound_金額))
    End Sub

    ''' <summary>
    ''' After lines change: row index (-1 all) of detail tbd of type1. A line whose remark holds flagText (an offer tag such as
    ''' pub_價別 or pub_持卡), or with resetAll any line an offer of price kind or card set, goes back to its list price at 100 %
    ''' so the offers can be applied again. A line edited by hand (bEdit) is tagged pub_手動折扣 while its price or % differs
    ''' from the list. True when a line was touched.
    ''' </summary>
    Public Function offtoTBop(ByVal type1 As String, ByRef tbd As DataTable, ByVal By倉庫代號 As String, ByVal bEdit As Boolean, ByVal index As Integer,
                              Optional ByVal resetAll As Boolean = False, Optional ByVal byTag As Boolean = False, Optional ByVal flagText As String = "") As Boolean
        If tbd Is Nothing OrElse index >= tbd.Rows.Count Then Return False
        Dim memo As String = SaleCol(type1, "memo"), touched As Boolean = index >= 0
        For i As Integer = If(index < 0, 0, index) To If(index < 0, tbd.Rows.Count - 1, index)
            Dim r As DataRow = tbd.Rows(i), m As String = r(memo) & ""
            If Trim(r("C01") & "") = "" Then Continue For
            Dim offer As Boolean = (flagText <> "" AndAlso InStr_fw(m, flagText) <> 0) OrElse
                (resetAll AndAlso (InStr_fw(m, pub_價別) <> 0 OrElse InStr_fw(m, pub_持卡) <> 0))
            If offer AndAlso tbd.Columns.Contains("DefAmt") Then
                r(SaleCol(type1, "price")) = r("DefAmt") : r(SaleCol(type1, "pct")) = "100" : r(memo) = ""
                If tbd.Columns.Contains("DisType") AndAlso Trim(r("DisType") & "") = "K" Then r("DisType") = ""
                SaleLineAmount(type1, r)
                touched = True
            ElseIf bEdit AndAlso index >= 0 AndAlso InStr_fw(m, pub_贈品) = 0 AndAlso InStr_fw(m, pub_加購品) = 0 Then
                Dim byHand As Boolean = CDBL_X(r(SaleCol(type1, "pct"))) <> 100 OrElse
                    (tbd.Columns.Contains("DefAmt") AndAlso CDBL_X(r(SaleCol(type1, "price"))) <> CDBL_X(r("DefAmt")))
                If byHand Then
                    r(memo) = pub_手動折扣
                ElseIf InStr_fw(m, pub_手動折扣) <> 0 Then
                    r(memo) = ""
                End If
            End If
        Next
        Return touched
    End Function

    ''' <summary>Offers of the customer's price kind (TBA037.C42) on the services (loadtb1) and products (loadtb2) of the sale.</summary>
    Public Function offtableKind(ByVal loadtb1 As Boolean, ByVal loadtb2 As Boolean, ByRef TxtC04 As TextBox, ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByVal By倉庫代號 As String) As Boolean
        If TxtC04.Text.Trim = "" Then Return False
        Dim userkind As String = SqlP_Get(AdoConn1, "select C42 from TBA037 where A01=?", TxtC04.Text.Trim)
        If userkind = "" Then Return False
        Dim done As Boolean = False
        For Each t As Object() In {New Object() {loadtb1, "A", mydt2}, New Object() {loadtb2, "B", mydt3}}
            Dim dimid As String = "", tboff As New DataTable, tbd As DataTable = t(2)
            If t(0) AndAlso Kindoffid(tbd, dimid) AndAlso KindofftoTB(t(1), userkind, tboff, dimid) Then done = Kindofftable(t(1), tboff, tbd, By倉庫代號) Or done
        Next
        Return done
    End Function

    ''' <summary>
    ''' Marks, while a document is being edited (flag not 0), the product lines whose quantity is above the stock of column
    ''' colInv (read from dt when given, else from the grid), in the item and name cells; bOne does the current line only.
    ''' </summary>
    Public Sub STKCOLOR(ByVal flag As Integer, ByVal colC01 As Integer, ByVal colName As Integer, ByVal colQty As Integer, ByVal colInv As Integer,
                        ByRef dg As DataGridView, ByRef formx As Form, Optional ByVal bOne As Boolean = False, Optional ByRef dt As DataTable = Nothing)
        If dg.CurrentRow Is Nothing AndAlso bOne Then Return
        Dim g As DataGridView = dg, t As DataTable = dt
        For i As Integer = If(bOne, dg.CurrentRow.Index, 0) To If(bOne, dg.CurrentRow.Index, dg.Rows.Count - 1)
            Dim v = Function(c As Integer) If(t IsNot Nothing AndAlso i < t.Rows.Count, t.Rows(i)(c), g.Rows(i).Cells(c).Value)
            Dim shortOf As Boolean = flag <> 0 AndAlso Trim(v(colC01) & "") <> "" AndAlso CDBL_X(v(colQty)) > CDBL_X(v(colInv))
            For Each c As Integer In {colC01, colName}
                dg.Rows(i).Cells(c).Style.BackColor = If(shortOf, Alertcolor, Color.Empty)
            Next
        Next
    End Sub

    ''' <summary>The columns that update statement logstr changes against the row before (O_TB), as "col:old→new" for the log.</summary>
    Public Sub EDIT_SQL(ByVal logstr As String, ByRef strLog As String, ByVal O_TB As DataTable, ByVal str_ProductCode As String)
        strLog = ""
        If O_TB Is Nothing OrElse O_TB.Rows.Count = 0 Then Return
        Dim s As Integer = logstr.IndexOf(" set ", StringComparison.OrdinalIgnoreCase), w As Integer = logstr.LastIndexOf(" where ", StringComparison.OrdinalIgnoreCase)
        If s < 0 Then Return
        For Each m As Match In Regex.Matches(logstr.Substring(s + 5, If(w > s, w, logstr.Length) - s - 5), "(\w+)\s*=\s*('(?:[^']|'')*'|[^,]*)")
            Dim col As String = m.Groups(1).Value, nv As String = m.Groups(2).Value.Trim
            If nv.StartsWith("'") Then nv = nv.Substring(1, nv.Length - 2).Replace("''", "'")
            If O_TB.Columns.Contains(col) AndAlso Trim(O_TB.Rows(0)(col) & "") <> nv.Trim AndAlso
                Not (IsNumeric(O_TB.Rows(0)(col)) AndAlso IsNumeric(nv) AndAlso CDBL_X(O_TB.Rows(0)(col)) = CDBL_X(nv)) Then
                strLog &= If(strLog = "", str_ProductCode & " ", " ") & col & ":" & Trim(O_TB.Rows(0)(col) & "") & "→" & nv.Trim
            End If
        Next
    End Sub

    ''' <summary>Access form of the stock join: TBB005 of the site that document no1 of table tb names (column col, else its usual one).</summary>
    Public Function Ft_Acc_TBB5單號(ByVal tb As String, ByVal no1 As String, ByVal col As String) As String
        If col = "" Then col = If(tb = "TBB009", "C43", If(tb = "TBB018", "C11", "C13"))
        Return "(select * from TBB005 where A03=(select " & col & " from " & tb & " where A01=" & SqlInsert(no1, False) & "))"
    End Function

    ''' <summary>"" when receipt A01 may still be changed or removed, else why not (a payment TBB101AP holds it).</summary>
    Public Function ChackDataDelete_AppItemInOut(ByVal formName As String, ByVal A01 As String, ByVal A02 As Object, ByVal payText As String) As String
        If A01.Trim = "" OrElse A01 = fw("自動編號") OrElse A01 = "自動編號" Then Return ""
        Dim pay As String = SqlP_Get(AdoConn1, "select A01 from TBB101AP where C01=?", A01.Trim)
        Return If(pay = "", "", fw("此單已有付款單:") & pay & " " & payText & vbCrLf2 & fw("無法修改.刪除,請先刪除付款單。"))
    End Function

    '--- 配對折扣 (paired sets, TBA011PrX: A01 set, A02 member, A03 D service/B product, C01 price (C03 B) or %, C04 quantity) ---
    ''' <summary>Lines without a list price keep their present one as it.</summary>
    Private Function comp_set2(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef msgx As String) As Boolean
        For Each t As Object() In {New Object() {"A", mydt2}, New Object() {"B", mydt3}}
            For Each r As DataRow In CType(t(1), DataTable).Rows
                If CDBL_X(r("DefAmt")) = 0 Then r("DefAmt") = CDBL_X(r(SaleCol(t(0), "price")))
            Next
        Next
        Return True
    End Function
    Private Function CompFree(ByVal type1 As String, ByVal r As DataRow) As Boolean
        Dim cols() As String = If(type1 = "A", {"C19", "C18", "C15"}, {"C17", "C12", "C11", "C10"})
        Return Trim(r("C01") & "") <> "" AndAlso cols.All(Function(c) Trim(r(c) & "") = "")
    End Function
    ''' <summary>Free lines of one item at one price and % are joined into one, so the sets are matched on whole quantities.</summary>
    Private Function comp_add_set1(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef msgx As String) As Boolean
        For Each t As Object() In {New Object() {"A", mydt2}, New Object() {"B", mydt3}}
            Dim tb As DataTable = t(1), type1 As String = t(0), seen As New Dictionary(Of String, DataRow)
            For i As Integer = tb.Rows.Count - 1 To 0 Step -1
                Dim r As DataRow = tb.Rows(i)
                If Not CompFree(type1, r) Then Continue For
                Dim k As String = Trim(r("C01") & "") & "|" & CDBL_X(r(SaleCol(type1, "price"))) & "|" & CDBL_X(r(SaleCol(type1, "pct")))
                If seen.ContainsKey(k) Then
                    r(SaleCol(type1, "qty")) = CDBL_X(r(SaleCol(type1, "qty"))) + CDBL_X(seen(k)(SaleCol(type1, "qty")))
                    SaleLineAmount(type1, r)
                    tb.Rows.Remove(seen(k))
                End If
                seen(k) = r
            Next
        Next
        Return True
    End Function
    ''' <summary>
    ''' Each set of comp is formed as many whole times (prono: prono1 set, times1 times) as the free lines allow; the lines used
    ''' take the set's price, its tag and name, and a line used in part is split.
    ''' </summary>
    Private Function comp_set3(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comp As DataTable, ByRef prono As DataTable, ByRef msgx As String,
                               ByRef ComboC05 As ComboBox, ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView, ByVal ItemColImage As Integer,
                               ByVal By倉庫代號 As String, ByVal bydec匯率 As Decimal) As Boolean
        Dim dtA As DataTable = mydt2, dtB As DataTable = mydt3
        For Each setId As String In comp.AsEnumerable.Select(Function(x) Trim(x("A01") & "")).Distinct.ToList
            Dim members() As DataRow = comp.Select("A01='" & setId.Replace("'", "''") & "'")
            Dim Lines = Function(m As DataRow) If(Trim(m("A03") & "") = "D", dtA, dtB).AsEnumerable.Where(
                Function(r) CompFree(If(Trim(m("A03") & "") = "D", "A", "B"), r) AndAlso Trim(r("C01") & "") = Trim(m("A02") & "")).ToList
            Dim Need = Function(m As DataRow) Math.Max(1, CDBL_X(m("C04")))
            Dim times As Double = members.Min(Function(m) Math.Floor(Lines(m).Sum(Function(r) CDBL_X(r(SaleCol(If(Trim(m("A03") & "") = "D", "A", "B"), "qty")))) / Need(m)))
            If times < 1 Then Continue For
            prono.Rows.Add(setId, times.ToString)
            For Each m As DataRow In members
                Dim type1 As String = If(Trim(m("A03") & "") = "D", "A", "B"), left As Double = Need(m) * times
                For Each r As DataRow In Lines(m)
                    If left <= 0 Then Exit For
                    Dim q As Double = CDBL_X(r(SaleCol(type1, "qty")))
                    If q > left Then
                        Dim rest As DataRow = r.Table.NewRow
                        rest.ItemArray = r.ItemArray
                        rest(SaleCol(type1, "qty")) = q - left
                        SaleLineAmount(type1, rest)
                        r.Table.Rows.InsertAt(rest, r.Table.Rows.IndexOf(r) + 1)
                        q = left
                    End If
                    left -= q
                    r(SaleCol(type1, "qty")) = q
                    r(SaleCol(type1, "price")) = If(Trim(m("C03") & "") = "B", CDBL_X(m("C01")), RoundS(CDBL_X(r("DefAmt")) * CDBL_X(m("C01")) / 100, PuC748))
                    r(SaleCol(type1, "pct")) = "100"
                    r(SaleCol(type1, "set")) = setId
                    r(SaleCol(type1, "memo")) = pub_配對折扣 & "[" & Trim(m("name") & "") & "]"
                    SaleLineAmount(type1, r)
                Next
                m("bingo1") = times : m("bingo2") = "Y"
            Next
        Next
        Return True
    End Function
    ''' <summary>msgx tells which sets were formed and how often.</summary>
    Private Function comp_set5(ByRef mydt2 As DataTable, ByRef mydt3 As DataTable, ByRef comp As DataTable, ByRef msgx As String) As Boolean
        msgx = String.Join(vbCrLf, comp.Select("bingo2='Y'").Select(Function(m) Trim(m("name") & "") & " x" & m("bingo1")).Distinct)
        Return True
    End Function

    '--- receipts (TBB014 head: C02 supplier, C18 site; TBB015 lines: C01 item, C04 quantity, C05 price) ---
    ''' <summary>A receipt may be taken back for saving again or removal only while no payment holds it.</summary>
    Public Function ItemInCanCelUp(ByVal formName As String, ByVal no As String, ByVal store As Object, ByRef errMsg As String) As Boolean
        errMsg = ChackDataDelete_AppItemInOut(formName, no, store, "")
        Return errMsg = ""
    End Function
    ''' <summary>The supplier's items (TBA006Item: A01 supplier, A02 item, C01 last price) take the lines of receipt no.</summary>
    Public Function ItemInUpdate(ByVal formName As String, ByVal wh As String, ByVal no As String, ByVal store As Object, ByVal day As String, ByVal supplier As String,
                                 ByRef errMsg As String, Optional ByVal taxFlag As String = "", Optional ByVal memo As String = "") As Boolean
        Try
            For Each r As DataRow In SqlP_Table(AdoConn1, "select C01,max(C05) from TBB015 where A01=? group by C01", no).Rows
                If SqlP_Exec(AdoConn1, "update TBA006Item set C01=? where A01=? and A02=?", CDBL_X(r(1)), supplier.Trim, Trim(r(0) & "")) = 0 Then
                    SqlP_Exec(AdoConn1, "insert into TBA006Item (A01,A02,C01) values (?,?,?)", supplier.Trim, Trim(r(0) & ""), CDBL_X(r(1)))
                End If
            Next
            Return True
        Catch ex As Exception
            errMsg = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Whether changing (mode pub_Update) or removing document no of tb (TBB014 receipt, TBB107 transfer) would take the stock
    ''' of the site its goods went into below zero; msg names the items, "" when none. True once checked.
    ''' </summary>
    Public Function fun_CkStackedit(ByRef DB As EZTSlogic.ClassDB, ByVal tb As String, ByVal no As String, ByVal mode As String, ByRef msg As String,
                                    Optional ByVal logKind As String = "") As Boolean
        msg = ""
        Dim sql As String = If(tb = "TBB107", "select b.C01,sum(b.C02) as Q,a.C03 as WH from TBB107 a inner join TBB108 b on a.A01=b.A01 where a.A01=? group by b.C01,a.C03",
                                               "select b.C01,sum(b.C04) as Q,a.C18 as WH from TBB014 a inner join TBB015 b on a.A01=b.A01 where a.A01=? group by b.C01,a.C18")
        Try
            For Each r As DataRow In SqlP_Table(DB, sql, no).Rows
                Dim stock As Double = CDBL_X(SqlP_Get(DB, "select sum(C01) from TBB005 where A01=? and A03=?", Trim(r("C01") & ""), Trim(r("WH") & "")))
                If stock < CDBL_X(r("Q")) Then msg &= Trim(r("C01") & "") & fw(" 庫存:") & stock & fw(" 單據數量:") & CDBL_X(r("Q")) & vbCrLf
            Next
            If msg <> "" Then msg = fw("庫存不足，無法") & If(mode = pub_Update, fw("修改"), fw("刪除")) & ":" & vbCrLf & msg
            Return True
        Catch ex As Exception
            msg = ex.Message
            Return False
        End Try
    End Function
End Module
