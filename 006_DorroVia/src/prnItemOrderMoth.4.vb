' Event handlers for a form's filter fields: a date range, customer and item lookups, an employee
' list, a date-type list and a sort-order toggle. Double-clicking a code box opens a lookup and
' fills the code and its name label, or clears both if the lookup is cancelled. Emptying a code
' box also clears its label. Changing ComboC63 reloads ComboEmp, changing ComboC45 rebuilds
' ComboDate's choices, and the sort link keeps its current direction in its own Tag.
Partial Public Class prnItemOrderMoth
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub TxtC_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC.DoubleClick
        Dim cusno() As String = Nothing
        Dim CA() As Double = Nothing
        Dim CAt() As String = Nothing
        Dim CAe() As String = Nothing
        Dim dt As New DataTable
        Dim OkClick As Boolean = False
        Dim txt As String = ""
        Dim tag3 As String = ""
        Dim c1 As Form = Nothing

        ' The arrays start as Nothing, so reading CAt below relies on cusqryhead having filled
        ' them whenever OkClick comes back True.
        Call cusqryhead(cusno, CA, CAt, CAe, OkClick, txt, tag3, c1, Nothing, Nothing, "", False, False, "")

        If OkClick Then
            TxtC.Text = CAt(1)
            LabC.Text = CAt(2)
        Else
            TxtC.Text = ""
            LabC.Text = ""
        End If

    End Sub

    Private Sub TxtItem_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtItem.DoubleClick
        Dim CA() As String = Nothing
        Dim CAt() As String = Nothing
        Dim okclick As Boolean = False
        Dim dt As New DataTable
        Dim c1 As Form = Me
        Dim txt As String = ""
        Dim tag3 As String = ""

        ' Unlike the customer lookup, this passes the form itself as c1, and the selected code and
        ' name are then read from CA rather than CAt.
        Call itemqryhead(CA, CAt, okclick, dt, c1, txt, tag3, False)

        If okclick Then
            TxtItem.Text = CA(1)
            TL.Text = CA(2)
        Else
            TxtItem.Text = ""
            TL.Text = ""
        End If
    End Sub

    Private Sub TxtC_TextChanged(sender As Object, e As System.EventArgs) Handles TxtC.TextChanged
        ' Only clearing the code blanks the name; a typed code does not fill LabC, which only
        ' Enter or a double-click sets.
        If TxtC.Text = "" Then
            LabC.Text = ""
        End If
    End Sub

    Private Sub TxtItem_TextChanged(sender As Object, e As System.EventArgs) Handles TxtItem.TextChanged
        If TxtItem.Text = "" Then
            TL.Text = ""
        End If
    End Sub

    Private Sub ComboC63_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboC63.SelectionChangeCommitted
        ' Refills ComboEmp from a query built from the committed ComboC63 selection.
        ComboLists(ComboEmp, funEmpSql("A", ComboC63, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    Private Sub ComboC45_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboC45.SelectionChangeCommitted
        Dim c(2) As String, c1(2) As String
        ' Values 0 to 2 are kept in both branches, so any reader of ComboDate's value sees the
        ' same keys; only the caption for "1" differs when ComboC45 is "3".
        If ComboC45.SelectedValue = "3" Then
            c(0) = "0" : c1(0) = "訂單日期"
            c(1) = "1" : c1(1) = "實際出貨日"
            c(2) = "2" : c1(2) = "預計到貨日"
        Else
            c(0) = "0" : c1(0) = "訂單日期"
            c(1) = "1" : c1(1) = "預計出貨日"
            c(2) = "2" : c1(2) = "預計到貨日"
        End If
        ComboListsNotDB(ComboDate, c, c1)
    End Sub

    Private Sub TxtC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim cusid As String = ""
            Dim cusna As String = ""
            ' The typed text is replaced only when the lookup returns True with a non-empty id;
            ' otherwise the box and label stay as they were.
            If sub_Get_Cusid(TxtC.Text, cusid, cusna) Then
                If cusid <> "" Then
                    TxtC.Text = cusid
                    LabC.Text = cusna
                End If
            End If
        End If
    End Sub

    Private Sub lkSort_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' An unset Tag compares equal to "" here, so the first click switches to descending.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = fw("排序Z~A")
        Else
            lkSort.Tag = ""
            lkSort.Text = fw("排序A~Z")
        End If
    End Sub

End Class
