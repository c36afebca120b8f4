Partial Module Fun_App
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
    ''' The points a document earns its customer, kept in TBB152 under the document's number (A01) and source (C11): the old row goes,
    ''' and unless leDelete a new one is written for byPoints (earned on byDay, no expiry, nothing used yet).
    ''' </summary>
    Public Sub fun_AD_TBB152(ByRef DB As EZTSlogic.ClassDB, ByVal byA01 As String, ByVal byDay As String, ByVal byCust As String, ByVal byPoints As String, ByVal bySource As String, ByVal leDelete As Boolean)
        SqlP_Exec(DB, "delete from TBB152 where A01=? and C11=?", byA01.Trim, bySource)
        If leDelete OrElse byCust.Trim = "" OrElse CDBL_X(byPoints) = 0 Then Exit Sub
        SqlP_Exec(DB, "insert into TBB152 (A01,C01,C03,C04,C05,C06,C07,C11) values (?,?,?,'',?,0,0,?)", byA01.Trim, byDay.Trim, byCust.Trim, CDBL_X(byPoints), bySource)
    End Sub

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
End Module
