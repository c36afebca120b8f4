Imports EZTSlogic
Partial Public Class frmCustOrderInput
    ''' <summary>Fixed layout: the check result goes into the column after the data.</summary>
    Private Sub setdefCol(ByVal strColMax As String)
        MaxColMsgErr = strColMax
    End Sub
    ''' <summary>The saved layout of this form: start row from TBA169, column letters from TBA170.</summary>
    Private Function setCol(ByRef refMessage As String, ByVal strColMax As String, ByRef intY As Integer) As Boolean
        Return fun_ExcelColSet(Me, refMessage, strColMax, intY)
    End Function

    ''' <summary>msgx tells of an order (TBB009L) already there for the same date, orderer, mobile and phone, or with the same own order number (C89).</summary>
    Private Function findorder_220303(ByVal date1 As String, ByVal name1 As String, ByVal cell1 As String, ByVal phone1 As String, ByVal own1 As String, ByRef msgx As String) As Boolean
        Try
            Dim a01 As String = SqlP_Get(AdoConn1, "select top 1 A01 from TBB009L where C01=? and C49=? and C50=? and C51=?", date1, name1, cell1, phone1)
            If a01 = "" AndAlso own1 <> "" Then a01 = SqlP_Get(AdoConn1, "select top 1 A01 from TBB009L where C89=?", own1)
            msgx = If(a01 = "", "", fw("日期: " & date1 & "  姓名: " & name1 & "  手機: " & cell1 & "  訂單編號: " & own1 & strNewLine & "已有訂單" & a01 & "，可能為重覆匯入訂單"))
            Return True
        Catch ex As Exception
            msgx = fw(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>The blank orderer and recipient fields from customer byCust (TBA037: C02 name, C08 mobile, C07 phone, C31 zip, C15 address).</summary>
    Private Function pri_get顧客資料(ByRef DB As ClassDB, ByVal byCust As String, ByRef name1 As String, ByRef cell1 As String, ByRef phone1 As String,
                                  ByRef name2 As String, ByRef cell2 As String, ByRef phone2 As String, ByRef zip2 As String, ByRef addr2 As String, ByRef msg As String) As Boolean
        Dim dt As DataTable = SqlP_Table(DB, "select C02,C08,C07,C31,C15 from TBA037 where A01=?", byCust.Trim)
        If dt.Rows.Count = 0 Then
            msg = "系統內並無建立該顧客代碼:" & byCust
            Return False
        End If
        Dim v = Function(i As Integer) Trim(dt.Rows(0)(i) & "")
        If name1 = "" Then name1 = v(0)
        If cell1 = "" Then cell1 = v(1)
        If phone1 = "" Then phone1 = v(2)
        If name2 = "" Then name2 = v(0)
        If cell2 = "" Then cell2 = v(1)
        If phone2 = "" Then phone2 = v(2)
        If zip2 = "" Then zip2 = v(3)
        If addr2 = "" Then addr2 = v(4)
        Return True
    End Function

    ''' <summary>Totals of the order being imported: services TxtC10, items TxtC11, total TxtC15 with discount and freight, its tax split and the cash due TxtC13.</summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        For Each t As TextBox In {TxtC26, TxtC12, TxtC35, TxtC36, txtC46, TxtC25}
            If Not IsNumeric(t.Text) Then t.Text = "0"
        Next
        If up1 Then
            Dim svc As Double = mydt2.AsEnumerable().Sum(Function(r) CDBL_X(r("C03")))
            Dim itm As Double = mydt3.AsEnumerable().Sum(Function(r) CDBL_X(r("C04")))
            TxtC10.Text = FormatRound(RoundS(itm, intRound), False, False)
            TxtC11.Text = FormatRound(RoundS(svc, intRound), False, False)
            TxtC14.Text = "0"
            TxtC15.Text = FormatRound(RoundS(itm + svc + CDbl(TxtC35.Text) + CDbl(TxtC36.Text), intRound), False, False)
            Txttax1.Text = TxtC15.Text : Txttax2.Text = "0" : Txttax3.Text = TxtC15.Text
            If CDbl(TxtC25.Text) > CDbl(TxtC15.Text) Then TxtC25.Text = TxtC15.Text
        End If
        If mid1 Then
            Dim a2 As String = "", a3 As String = "", a4 As String = ""
            Dim free As String = mydt3.AsEnumerable().Where(Function(x) x.Table.Columns.Contains("free") AndAlso x("free").ToString.Trim = "Y").Sum(Function(x) CDBL_X(x("C04"))).ToString
            fun_get稅額計算(a2, a3, a4, (CDbl(TxtC15.Text) - CDbl(TxtC14.Text)).ToString, free, "0", False)
            Txttax1.Text = FormatRound(a2, False, False) : Txttax2.Text = FormatRound(a3, False, False) : Txttax3.Text = FormatRound(a4, False, False)
        End If
        If down1 Then
            Dim due As Double = CDbl(TxtC26.Text) + CDbl(TxtC15.Text) + If(PuC21 = "A", 0, CDbl(Txttax2.Text)) - CDbl(TxtC12.Text) - CDbl(TxtC25.Text) - CDbl(TxtC14.Text)
            TxtC13.Text = If(CDbl(Txttax1.Text) + CDbl(Txttax2.Text) + CDbl(TxtC26.Text) = 0, "0", FormatRound(due, False, False))
        End If
    End Sub

    ''' <summary>The order header as one row of TBB009L's columns, each from this form's control of the same name (TxtCnn, ComboCnn ...).</summary>
    Private Function pri_訂單表頭(ByRef DB As ClassDB) As DataTable
        Dim dt As DataTable = SqlP_Table(DB, "select * from TBB009L where 1=0")
        Dim r As DataRow = dt.NewRow
        For Each c As DataColumn In dt.Columns
            For Each p As String In {"Txt", "Combo", "Check"}
                Dim f() As Control = Controls.Find(p & c.ColumnName, True)
                If f.Length = 0 Then Continue For
                Dim v As Object = If(TypeOf f(0) Is ComboBox, CType(f(0), ComboBox).SelectedValue, If(TypeOf f(0) Is CheckBox, If(CType(f(0), CheckBox).Checked, "Y", ""), f(0).Text))
                If c.DataType Is GetType(String) Then r(c) = v & "" Else If c.DataType IsNot GetType(Date) Then r(c) = CDBL_X(v)
                Exit For
            Next
        Next
        r("A02") = "A"
        dt.Rows.Add(r)
        Return dt
    End Function

    ''' <summary>Writes the header of a new imported order into TBB009L under a new number (rA01), dated by the order date TxtC01.</summary>
    Private Function OrderIn_訂單主檔up(ByVal frm As Form, ByRef referr As String, ByRef DB As ClassDB, ByVal byFlag As Short, ByVal byMasterID As String, ByVal byA02 As String, ByRef rA01 As String) As Boolean
        Try
            Dim dt As DataTable = pri_訂單表頭(DB), r As DataRow = dt.Rows(0)
            rA01 = NumberMY(DB, "TBB009L", "A01", Cdays())
            r("A01") = rA01 : r("A02") = If(byA02 = "", "A", byA02)
            If Trim(r("C01") & "") = "" Then r("C01") = Cdays()
            If dt.Columns.Contains("C02") Then r("C02") = Format(TimeOfDay, "HH:mm")
            Dim cols = dt.Columns.Cast(Of DataColumn).Where(Function(c) Not IsDBNull(r(c))).ToList
            SqlP_Exec(DB, "insert into TBB009L (" & String.Join(",", cols.Select(Function(c) c.ColumnName)) & ") values (" & String.Join(",", cols.Select(Function(c) "?")) & ")", cols.Select(Function(c) r(c)).ToArray)
            Return True
        Catch ex As Exception
            referr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The lines of the imported order (services dt2, items dt3, combinations dt4) under its number TxtA01, with the header's totals, as the order save writes them.</summary>
    Private Function pub_OrderIn_DtillUpdate_訂單明細up(ByVal frm As Form, ByRef referr As String, ByRef DB As ClassDB, ByVal dt2 As DataTable, ByVal dt3 As DataTable, ByVal dt4 As DataTable, ByVal byFlag As String) As Boolean
        Dim dt As DataTable = pri_訂單表頭(DB), a01 As String = ""
        dt.Rows(0)("A01") = TxtA01.Text.Trim
        Return fun_save_報價單(DB, Name, 2, dt, dt2, dt3, dt4, a01, referr)
    End Function

    ''' <summary>Links the order to its customer (found by name and phone, else created, as for repair tickets) and keeps the phone carrier code on the customer (TBA037.C59).</summary>
    Private Function AddCuID(ByRef formx As Form, ByRef cMsg As String, ByRef DB As ClassDB, ByVal by載具 As String) As Boolean
        If Not 維修單AddCuID(formx, cMsg, DB) Then Return False
        If by載具.Trim <> "" AndAlso TxtC04.Text.Trim <> "" Then SqlP_Exec(DB, "update TBA037 set C59=? where A01=?", by載具.Trim, TxtC04.Text.Trim)
        Return True
    End Function
End Class
