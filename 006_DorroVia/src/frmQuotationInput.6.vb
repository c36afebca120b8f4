' Supports a quotation input form in two ways: it recalculates money fields from the detail tables
' mydt2 and mydt3, and it keeps two stored settings in sync with the screen. SamMoney totals the
' item amounts, calls custax for the tax split, and works out the cash due. The three parts run in
' that order, and each part reads text boxes filled by the earlier ones. The settings are
' warehouse field C122 and a 27-value comma-separated string C732. Each is cached in PuC122 or
' PuC732 so the database is written only when the value changes, and subShowdata and the Combo
' handler read and write C732 in the same field order.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Web.HttpServerUtility
Imports System.Web
Imports System.Web.Util
Imports EZTDLL.AdoConn1
Imports EZInvoice.ClsGoogle
Imports Google.Apis

Partial Public Class frmQuotationInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each flag turns on one stage: up1 rebuilds the totals, mid1 runs the tax split, down1 works
    ''' out cash due. Skipping a stage leaves its text boxes as they were, so a later stage uses the
    ''' old values. Any input box that is not numeric is first reset to "0", so the CDbl calls below
    ''' do not throw.
    ''' </summary>
    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)

        If Not IsNumeric(TxtC26.Text) Then TxtC26.Text = "0" '其它費用
        If Not IsNumeric(TxtC12.Text) Then TxtC12.Text = "0" '已付訂金
        If Not IsNumeric(TxtC35.Text) Then TxtC35.Text = "0" '貴賓卡優惠
        If Not IsNumeric(TxtC36.Text) Then TxtC36.Text = "0" '折扣金額或比數
        If Not IsNumeric(txtC46.Text) Then txtC46.Text = "0" '消費分紅
        ' A positive stored-value amount is cleared, with a message, if mydt3 has any row with a
        ' non-empty C10.
        If Not IsNumeric(TxtC25.Text) Then '儲值金額
            TxtC25.Text = "0"
        Else
            mydt3.DefaultView.RowFilter = "C10<>''"
            If mydt3.DefaultView.Count <> 0 Then
                If CDbl(TxtC25.Text) > 0 Then
                    TxtC25.Text = "0"
                    MsgBox_fw("購買回數券，不可與儲值抵扣共同一起使用。", MsgBoxStyle.OkOnly, "")
                End If
            End If
            ' Clears the row filter so that code reading mydt3.DefaultView later sees every row
            ' again.
            mydt3.DefaultView.RowFilter = ""
        End If
        If up1 Then
            '-----------------------------------------算TxtC15
            TxtC10.Text = 0
            TxtC11.Text = 0
            TxtC15.Text = 0
            Txttax1.Text = 0
            Txttax2.Text = 0
            Txttax3.Text = 0
            txtC46P.Text = 0

            Dim i As Integer
            Dim aa, bb, cc As Double
            ' aa adds column 4 of every numeric mydt2 row. bb adds only the rows whose column 10
            ' is filled in, and those amounts are rounded row by row. cc adds column 6 of every
            ' numeric mydt3 row.
            For i = 0 To mydt2.Rows.Count - 1
                If IsNumeric(mydt2.Rows(i).Item(4).ToString) Then
                    aa = aa + mydt2.Rows(i).Item(4)
                    If Trim(mydt2.Rows(i).Item(10).ToString) <> "" Then bb = bb + CDBL_X(FormatRound(mydt2.Rows(i).Item(4), False, False))
                End If
            Next
            For i = 0 To mydt3.Rows.Count - 1
                If IsNumeric(mydt3.Rows(i).Item(6).ToString) Then
                    cc = cc + CDBL_X(FormatRound(mydt3.Rows(i).Item(6), False, False))
                End If
            Next

            TxtC10.Text = FormatRound(RoundS(cc, intRound), False, False)
            TxtC11.Text = FormatRound(RoundS(aa, intRound), False, False)
            ' TxtC14 is set only here. custax and the cash formula later subtract it, so it must
            ' already hold a number when up1 is False.
            TxtC14.Text = FormatRound(RoundS(bb, intRound), False, False)


            ' Example: C10=300, C11=800, C35=-50, C36=-50 gives TxtC15 = 1000. C35 and C36 are
            ' added as typed, so a discount lowers the total only when it is entered as a negative
            ' number.
            TxtC15.Text = CDbl(TxtC10.Text) + CDbl(TxtC11.Text) + CDbl(TxtC35.Text) + CDbl(TxtC36.Text)
            TxtC15.Text = FormatRound(RoundS(TxtC15.Text, intRound), False, False)

            ' These are placeholder tax values for when mid1 is False. In that case the whole
            ' total counts as the first and third tax figures, and the second is 0.
            Txttax1.Text = TxtC15.Text
            Txttax2.Text = "0"
            Txttax3.Text = TxtC15.Text
            ' Limits the stored-value deduction to the order total. For example, C25=1200 with
            ' C15=1000 becomes 1000.
            If CDbl(TxtC25.Text) > CDbl(TxtC15.Text) Then
                TxtC25.Text = TxtC15.Text
            End If
            '-------------------------------
        End If
        If mid1 Then
            custax()
        End If
        If down1 Then
            '-----------------------------------1p應繳現金
            If PuC21 = "A" Then
                ' Example with PuC21 = "A": C26=100, C15=1000, C12=200, C25=300, C14=0 gives
                ' 100+1000-200-300-0 = 600. For any other PuC21, Txttax2 is added as well.
                TxtC13.Text = CDbl(TxtC26.Text) + CDbl(TxtC15.Text) - CDbl(TxtC12.Text) - CDbl(IIf(IsNumeric(TxtC25.Text), TxtC25.Text, 0)) - CDbl(IIf(IsNumeric(TxtC14.Text), TxtC14.Text, 0))
            Else
                TxtC13.Text = CDbl(TxtC26.Text) + CDbl(TxtC15.Text) + CDbl(Txttax2.Text) - CDbl(TxtC12.Text) - CDbl(IIf(IsNumeric(TxtC25.Text), TxtC25.Text, 0)) - CDbl(IIf(IsNumeric(TxtC14.Text), TxtC14.Text, 0))
            End If
            ' If tax1, tax2 and the other charges add up to zero, cash due is forced to "0". IIf
            ' evaluates both branches, so FormatRound runs either way.
            TxtC13.Text = IIf(CDbl(Txttax1.Text) + CDbl(Txttax2.Text) + CDbl(TxtC26.Text) = 0, "0", FormatRound(TxtC13.Text, False, False))
            '-------------------------------
        End If
        ' This line runs whatever the flags are. Example: Txttax3=1000 and C46=50 gives txtC46P =
        ' 950, which overwrites the 0 set in the up1 stage.
        txtC46P.Text = FormatRound(CDbl(Txttax3.Text) - CDbl(txtC46.Text), False, False)
    End Sub


    Private Sub custax() '計算做完後、拆成兩筆
        Dim a1 As String = (Convert.ToDouble(TxtC15.Text) - Convert.ToDouble(TxtC14.Text)).ToString
        Dim a2 As String = "", a3 As String = "", a4 As String = ""
        Dim b1 As String = (From x In mydt3 Where x("free").ToString.Trim = "Y" Select Convert.ToDecimal(x("C04"))).Sum.ToString
        Call fun_get稅額計算(a2, a3, a4, a1, b1, "0", False)
        Txttax1.Text = FormatRound(a2, False, False)
        Txttax2.Text = FormatRound(a3, False, False)
        Txttax3.Text = FormatRound(a4, False, False)
    End Sub

    ''' <summary>
    ''' Looks only at the panel's direct child controls and compares the runtime type name exactly.
    ''' If a matching control is not a TextBox, the cast fails and the result is False, but boxes
    ''' already cleared stay cleared.
    ''' </summary>
    Public Function CLSTXT(ByRef p1 As Panel, ctrlname As String) As Boolean
        Try
            For Each ctrl As Control In p1.Controls
                If ctrl.GetType.Name = ctrlname Then
                    CType(ctrl, TextBox).Text = ""
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' A True result means only that the lookup ran. msgx is empty when no TBB009L row matches all
    ''' four values, and holds a duplicate warning otherwise. On an exception the result is False
    ''' and msgx holds the error text. The warning shows the date, name and mobile number, but not
    ''' the phone.
    ''' </summary>
    Public Function findorder(date1 As String, name1 As String, cell1 As String, phone1 As String, ByRef msgx As String) As Boolean
        Dim sr1 As String = ""
        Try
            sr1 = " select top 1 A01 from TBB009L where C01=" & SqlInsert(date1, False) & " and C49=" & SqlInsert(name1, False) & " and C50=" & SqlInsert(cell1, False) & " and C51=" & SqlInsert(phone1, False)
            If Fun_GetData(AdoConn1, sr1, False) = "" Then msgx = "" Else msgx = fw("日期: " & date1 & "  姓名: " & name1 & "  手機: " & cell1 & strNewLine & strNewLine & "已有訂單，可能為重覆匯入訂單")
            Return True
        Catch ex As Exception
            Err.Description = Err.Description
            msgx = fw(Err.Description) : Return False
        End Try
    End Function

    Private Sub ComboC122_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC122.SelectionChangeCommitted
        Dim sr1 As String
        Dim C122 As String = ""
        If ComboC122.SelectedValue = Nothing Then
            C122 = ""
        Else
            C122 = ComboC122.SelectedValue.ToString.Trim
        End If

        ' An empty selection is never saved. Comparing with PuC122 avoids an UPDATE when the same
        ' value is picked again.
        If C122 <> "" And PuC122 <> C122 Then
            sr1 = " Update TBA001WH Set "
            sr1 += String.Format("C122={0}", SqlInsert(C122, False))
            ' The warehouse key is quoted by doubling its apostrophes, and the C122 value goes
            ' through SqlInsert.
            sr1 &= " where A01='" & Replace(PuWarehouse, "'", "''") & "'"
            AdoConn1.objCmd.CommandText = sr1
            AdoConn1.objCmd.ExecuteNonQuery()
            PuC122 = C122
        Else
        End If

    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        MsgBox_fw("【合併成一訂單】" & strNewLine2 &
                  "只要系統判斷是相同訂購人，不管何時訂購，一律合併成一張訂單；適用於減少貨運成本 (一般適用)。" & strNewLine2 & strNewLine2 &
                  "【視為不同訂單】" & strNewLine2 &
                  "系統須判斷 訂購人 、 訂購日期 皆相同，才會合併成一張訂單；不同訂購日期的訂單，會被拆成另一張訂單。", MsgBoxStyle.OkOnly, "")
    End Sub

    Private Sub lkStyle2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lkStyle2.LinkClicked
        panExcel.Visible = True
    End Sub

    ''' <summary>
    ''' Hides the settings panel, then calls the combo handler so the current selections are checked
    ''' and saved.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        panExcel.Visible = False
        Combo1_SelectionChangeCommitted(Combo1, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Loads the C732 setting into the combos. Position 0 goes to ComboC732 through CInt, which
    ''' throws if that value is not numeric. Positions 1 to 26 go to Combo1 to Combo26. Values past
    ''' position 26 are ignored, and combos without a value keep their current selection.
    ''' </summary>
    Private Sub subShowdata()
        If PuC732 = "" Then
            ComboC732.SelectedValue = "2"
            Combo1.SelectedValue = "A"
            Combo2.SelectedValue = "B"
            Combo3.SelectedValue = "C"
            Combo4.SelectedValue = "D"
            Combo5.SelectedValue = "E"
            Combo6.SelectedValue = "F"
            Combo7.SelectedValue = "G"
            Combo8.SelectedValue = "H"
            Combo9.SelectedValue = "I"
            Combo10.SelectedValue = "J"
            Combo11.SelectedValue = "K"
            Combo12.SelectedValue = "L"
            Combo13.SelectedValue = "M"
            Combo14.SelectedValue = "N"
            Combo15.SelectedValue = "O"
            Combo16.SelectedValue = "P"
            Combo17.SelectedValue = "Q"
            Combo18.SelectedValue = "R"
            Combo19.SelectedValue = "S"
            Combo20.SelectedValue = "T"
            Combo21.SelectedValue = "U"
            Combo22.SelectedValue = "V"
            Combo23.SelectedValue = "W"
            Combo24.SelectedValue = "X"
            Combo25.SelectedValue = "Y"
            Combo26.SelectedValue = "Z"

            ' Saves the defaults right away, which here gives "2,A,B,…,Z".
            Combo1_SelectionChangeCommitted(Combo1, EventArgs.Empty)
            Exit Sub
        End If
        Dim array1() As String = Split(PuC732, ",")
        For i As Integer = 0 To UBound(array1)
            Select Case i
                Case 0 : ComboC732.SelectedValue = CInt(array1(i))
                Case 1 : Combo1.SelectedValue = array1(i)
                Case 2 : Combo2.SelectedValue = array1(i)
                Case 3 : Combo3.SelectedValue = array1(i)
                Case 4 : Combo4.SelectedValue = array1(i)
                Case 5 : Combo5.SelectedValue = array1(i)
                Case 6 : Combo6.SelectedValue = array1(i)
                Case 7 : Combo7.SelectedValue = array1(i)
                Case 8 : Combo8.SelectedValue = array1(i)
                Case 9 : Combo9.SelectedValue = array1(i)
                Case 10 : Combo10.SelectedValue = array1(i)
                Case 11 : Combo11.SelectedValue = array1(i)
                Case 12 : Combo12.SelectedValue = array1(i)
                Case 13 : Combo13.SelectedValue = array1(i)
                Case 14 : Combo14.SelectedValue = array1(i)
                Case 15 : Combo15.SelectedValue = array1(i)
                Case 16 : Combo16.SelectedValue = array1(i)
                Case 17 : Combo17.SelectedValue = array1(i)
                Case 18 : Combo18.SelectedValue = array1(i)
                Case 19 : Combo19.SelectedValue = array1(i)
                Case 20 : Combo20.SelectedValue = array1(i)
                Case 21 : Combo21.SelectedValue = array1(i)
                Case 22 : Combo22.SelectedValue = array1(i)
                Case 23 : Combo23.SelectedValue = array1(i)
                Case 24 : Combo24.SelectedValue = array1(i)
                Case 25 : Combo25.SelectedValue = array1(i)
                Case 26 : Combo26.SelectedValue = array1(i)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Combo1 must have a value. If it is empty, the user gets a message, Combo1 is reset to "A",
    ''' and nothing is saved. Otherwise the 27 selections are joined in the same order subShowdata
    ''' splits them. UpTBA001 is called only when the result differs from the cached PuC732.
    ''' </summary>
    Private Sub Combo1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Combo1.SelectionChangeCommitted _
                                                    , Combo2.SelectionChangeCommitted, Combo3.SelectionChangeCommitted, Combo4.SelectionChangeCommitted, Combo5.SelectionChangeCommitted _
                                                    , Combo6.SelectionChangeCommitted, Combo7.SelectionChangeCommitted, Combo8.SelectionChangeCommitted, Combo9.SelectionChangeCommitted _
                                                    , Combo10.SelectionChangeCommitted, Combo11.SelectionChangeCommitted, Combo12.SelectionChangeCommitted, Combo13.SelectionChangeCommitted _
                                                    , Combo14.SelectionChangeCommitted, Combo15.SelectionChangeCommitted, Combo16.SelectionChangeCommitted, Combo17.SelectionChangeCommitted _
                                                    , Combo18.SelectionChangeCommitted, Combo19.SelectionChangeCommitted, Combo20.SelectionChangeCommitted, Combo21.SelectionChangeCommitted _
                                                    , Combo22.SelectionChangeCommitted, Combo23.SelectionChangeCommitted, Combo24.SelectionChangeCommitted, Combo25.SelectionChangeCommitted _
                                                    , Combo26.SelectionChangeCommitted, ComboC732.SelectionChangeCommitted
        If Combo1.SelectedValue = "" Then
            MsgBox_fw("訂單日期一定要輸入", MsgBoxStyle.OkOnly, "")
            Combo1.SelectedValue = "A"
            Return
        End If
        Dim C732 As String = ""
        C732 = ComboC732.SelectedValue & "," & Combo1.SelectedValue & "," & Combo2.SelectedValue & "," & Combo3.SelectedValue & "," & Combo4.SelectedValue & "," & Combo5.SelectedValue _
             & "," & Combo6.SelectedValue & "," & Combo7.SelectedValue & "," & Combo8.SelectedValue & "," & Combo9.SelectedValue & "," & Combo10.SelectedValue & "," & Combo11.SelectedValue _
             & "," & Combo12.SelectedValue & "," & Combo13.SelectedValue & "," & Combo14.SelectedValue & "," & Combo15.SelectedValue & "," & Combo16.SelectedValue & "," & Combo17.SelectedValue _
             & "," & Combo18.SelectedValue & "," & Combo19.SelectedValue & "," & Combo20.SelectedValue & "," & Combo21.SelectedValue & "," & Combo22.SelectedValue & "," & Combo23.SelectedValue _
             & "," & Combo24.SelectedValue & "," & Combo25.SelectedValue & "," & Combo26.SelectedValue

        If C732 <> PuC732 Then
            Call UpTBA001("C732", C732, False)
            PuC732 = C732
        Else
        End If

    End Sub

    Private Sub LinkLabOption_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabOption.LinkClicked
        Dim frm = New frmCustOrderSet() With {.Owner = Me}
        ' When gHelp returns True, the combos are reloaded from PuC732.
        If frm.gHelp("TBB009L", Name, "") Then subShowdata()
    End Sub
End Class
