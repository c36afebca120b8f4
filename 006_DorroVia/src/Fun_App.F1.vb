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
End Module
