' Reads a quotation Excel import and keeps the state around it. The column layout is a start row
' plus one Excel column letter for each of Combo1..Combo26, stored comma-separated in PuC732.
' subShowdata loads that layout into the combos. checkExl reads the same combos, in the order
' ExcelCombos gives, to parse the file into dtO, dtP and dtS. findorder looks for an existing
' quotation with the same date and customer. SamMoney recalculates the totals, tax and amount due
' from mydt2, mydt3 and the amount text boxes.
Partial Public Class frmQuotationEnInput
    Inherits System.Windows.Forms.Form

    ''' <summary>Reads the Excel file into the preview orders, items and services by the columns chosen in Combo1..Combo26.</summary>
    Private Sub checkExl(ByVal filename As String)
        Try
            ' The column letters go in Combo1..Combo26 order, and & "" turns an unset selection
            ' into "". If this order no longer matches ExcelCombos, fields are read from the wrong
            ' columns.
            END1 = pub_報價單Excel檢查(filename, CINT_X(ComboC732.SelectedValue), (From c In ExcelCombos() Select c.SelectedValue & "").ToArray, dtO, dtP, dtS, Y, intErr, intRight)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            ' An exception is treated as a failed check, so END1 never keeps a stale True.
            END1 = False
        End Try
        ' Messages 1 to 3 are shown whether the check passed or failed.
        showmsg1(1) : showmsg1(2) : showmsg1(3)
    End Sub
    Private Function ExcelCombos() As ComboBox()
        ' Entry i is Combo(i+1), and both checkExl and subShowdata rely on this order.
        Return {Combo1, Combo2, Combo3, Combo4, Combo5, Combo6, Combo7, Combo8, Combo9, Combo10, Combo11, Combo12, Combo13,
                Combo14, Combo15, Combo16, Combo17, Combo18, Combo19, Combo20, Combo21, Combo22, Combo23, Combo24, Combo25, Combo26}
    End Function

    ''' <summary>The saved column layout (PuC732: start row, then the letters of Combo1..Combo26); columns A..Z from row 2 when none is saved.</summary>
    Private Sub subShowdata()
        ' With nothing saved, the string "2,A,B,…,Z" splits into 27 entries, so a(0) = "2" and
        ' a(1) = "A".
        Dim a() As String = If(PuC732 = "", ("2," & String.Join(",", Enumerable.Range(0, 26).Select(Function(i) Chr(65 + i)))).Split(","c), PuC732.Split(","c))
        ComboC732.SelectedValue = a(0)
        Dim cb() As ComboBox = ExcelCombos()
        ' A shorter saved layout fills only the first combos and leaves the rest unchanged. For
        ' example, "3,B,C" sets only Combo1 = B and Combo2 = C. Any fields beyond 26 are ignored.
        For i As Integer = 1 To Math.Min(UBound(a), 26)
            cb(i - 1).SelectedValue = a(i)
        Next
    End Sub

    ''' <summary>msgx tells when a quotation of the same day and customer is already there (a likely repeated import); False when the check failed.</summary>
    Public Function findorder(ByVal date1 As String, ByVal name1 As String, ByVal cell1 As String, ByVal phone1 As String, ByRef msgx As String) As Boolean
        Try
            msgx = ""
            ' Any non-empty A01 that matches all four fields counts as an existing quotation.
            If SqlP_Get(AdoConn1, "select A01 from TBB009Q where C01=? and C49=? and C50=? and C51=?", date1, name1, cell1, phone1) <> "" Then
                msgx = fw("日期: " & date1 & "  姓名: " & name1 & "  手機: " & cell1 & strNewLine & strNewLine & "已有報價單，可能為重覆匯入")
            End If
            ' True only means the query ran; the caller must check msgx to find out whether a
            ' match exists.
            Return True
        Catch ex As Exception
            msgx = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Totals of the quotation being built: services (mydt2 C03), items (mydt3 C04), tax and the amount due.</summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        For Each t As TextBox In {TxtC12, TxtC25, TxtC26, TxtC35, TxtC36, txtC46}
            ' Each field is reset to "0" here so the later CDbl calls on these boxes cannot throw
            ' on blank or non-numeric text.
            If Not IsNumeric(t.Text) Then t.Text = "0"
        Next
        If up1 Then
            ' Example: services of 100 (C10 set) and 50, items of 200, C35 = 10 and C36 = 0 give
            ' C10 = 200, C11 = 150, C14 = 100 and C15 = 360.
            Dim aa As Double = 0, bb As Double = 0, cc As Double = 0
            For Each r As DataRow In mydt2.Rows
                aa += CDBL_X(r("C03"))
                If Trim(r("C10") & "") <> "" Then bb += CDBL_X(r("C03"))
            Next
            For Each r As DataRow In mydt3.Rows
                cc += CDBL_X(r("C04"))
            Next
            TxtC10.Text = FormatRound(cc, False, False)
            TxtC11.Text = FormatRound(aa, False, False)
            TxtC14.Text = FormatRound(bb, False, False)
            TxtC15.Text = FormatRound(cc + aa + CDbl(TxtC35.Text) + CDbl(TxtC36.Text), False, False)
            ' These are only placeholders (total, no tax, total); the mid1 step overwrites them.
            Txttax1.Text = TxtC15.Text : Txttax2.Text = "0" : Txttax3.Text = TxtC15.Text
            If CDbl(TxtC25.Text) > CDbl(TxtC15.Text) Then TxtC25.Text = TxtC15.Text
        End If
        If mid1 Then
            Dim a2 As String = "", a3 As String = "", a4 As String = ""
            Dim free = mydt3.AsEnumerable().Where(Function(x) x("free").ToString.Trim = "Y")
            ' The taxable base is the total minus the C10-marked services, and items flagged "Y"
            ' as free are passed as their own sum and count.
            fun_get稅額計算(a2, a3, a4, CDBL_X(TxtC15.Text) - CDBL_X(TxtC14.Text), free.Sum(Function(x) CDBL_X(x("C04"))), free.Count, False)
            Txttax1.Text = FormatRound(a2, False, False) : Txttax2.Text = FormatRound(a3, False, False) : Txttax3.Text = FormatRound(a4, False, False)
        End If
        If down1 Then
            Dim due As Double = CDbl(TxtC26.Text) + CDbl(TxtC15.Text) - CDbl(TxtC12.Text) - CDbl(TxtC25.Text) - CDBL_X(TxtC14.Text)
            ' Tax is added to the amount due for every PuC21 value except "A".
            If PuC21 <> "A" Then due += CDBL_X(Txttax2.Text)
            TxtC13.Text = FormatRound(due, False, False)
        End If
        ' This runs whatever flags were passed.
        txtC46P.Text = FormatRound(CDBL_X(Txttax3.Text) - CDbl(txtC46.Text), False, False)
    End Sub
End Class
