' Event handlers for a report dialog that prints item order quantities. Date boxes open a picker,
' and the customer and item boxes open lookups. Each lookup fills a code box and the matching name
' label. Two combo boxes rebuild dependent lists when the user commits a choice. The print link
' drops two work tables, recreates them, fetches the report rows and passes them to the printing
' routine. The tables are dropped again afterwards whether or not printing succeeded.
Imports System.Windows.Forms

Partial Public Class prnItemOrderDl_SP
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frmHelp.gHelp(Me.Name, "", "")
    End Sub
    
    Private Sub TxtDay1_Click(sender As Object, e As EventArgs) Handles TxtDay1.Click
        ' The current text is passed in and replaced by whatever SelectDate returns.
        Me.TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_Click(sender As Object, e As EventArgs) Handles TxtDay2.Click
        Me.TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub TxtC_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC.DoubleClick
        Dim AryItem() As String = Nothing
        Dim AryAmt() As Double = Nothing
        Dim Ary2(), Ary3() As String
        Dim dt As New DataTable
        Dim okGo As Boolean = False

        ' The lookup reports its result through the by-reference okGo flag and Ary2; only
        ' positions 1 and 2 of Ary2 are read below.
        Fun_App.cusqryhead(AryItem, AryAmt, Ary2, Ary3, okGo, "", "", Nothing, Nothing, Nothing, "", False, False, "")

        If okGo = True Then
            Me.TxtC.Text = Ary2(1)
            Me.LabC.Text = Ary2(2)
        Else
            ' A cancelled or empty lookup clears both the code and its name rather than keeping
            ' the previous customer.
            Me.TxtC.Text = ""
            Me.LabC.Text = ""

        End If
    End Sub

    Private Sub TxtItem_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtItem.DoubleClick
        Dim Ary2() As String = Nothing
        Dim Ary3() As String = Nothing
        Dim okGo As Boolean = False
        Dim dt As New DataTable

        ' The item lookup follows the same pattern as the customer lookup, filling TxtItem with
        ' the code and TL with the name.
        Fun_App.itemqryhead(Ary2, Ary3, okGo, dt, Me, "", "", False)

        If okGo = True Then
            Me.TxtItem.Text = Ary2(1)
            Me.TL.Text = Ary2(2)
        Else
            Me.TxtItem.Text = ""
            Me.TL.Text = ""
        End If
    End Sub

    Private Sub TxtC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtC.TextChanged
        ' Clearing the code also clears its name label; typing a new code does not refresh the
        ' label, which only the lookup or the Enter key does.
        If Me.TxtC.Text = "" Then
            Me.LabC.Text = ""
        End If
    End Sub

    Private Sub TxtItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtItem.TextChanged
        If Me.TxtItem.Text = "" Then
            Me.TL.Text = ""
        End If

    End Sub

    Private Sub ComboC63_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC63.SelectionChangeCommitted

        ' ComboEmp is rebuilt from a query that takes ComboC63 as an argument, so the employee
        ' list follows the committed selection.
        Fun_Days.ComboLists(Me.ComboEmp, Fun_Days.funEmpSql("A", ComboC63, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

    Private Sub ComboC45_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC45.SelectionChangeCommitted
        Dim AryValue(2), AryText(2) As String

        ' The three values stay 0, 1 and 2 either way; when the value is "3", only the caption of
        ' value 1 changes from estimated to actual ship date.
        If Me.ComboC45.SelectedValue = "3" Then
            AryValue(0) = "0"
            AryText(0) = "訂單日期"

            AryValue(1) = "1"
            AryText(1) = "實際出貨日"

            AryValue(2) = "2"
            AryText(2) = "預計到貨日"
        Else
            AryValue(0) = "0"
            AryText(0) = "訂單日期"

            AryValue(1) = "1"
            AryText(1) = "預計出貨日"

            AryValue(2) = "2"
            AryText(2) = "預計到貨日"

        End If


        Fun_Days.ComboListsNotDB(Me.ComboDate, AryValue, AryText)
    End Sub

    Private Sub TxtC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC.KeyPress
        ' Chr(13) is Enter; the typed text is replaced only when the lookup returns True and a
        ' non-empty code.
        If e.KeyChar = Chr(13) Then
            Dim reg1 As String = ""
            Dim reg2 As String = ""
            If Fun_App.sub_Get_Cusid(Me.TxtC.Text, reg1, reg2) = True Then
                If reg1 <> "" Then
                    Me.TxtC.Text = reg1
                    Me.LabC.Text = reg2
                End If
            End If
        End If
    End Sub

    Private Sub lkSort_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' The Tag toggles between "" and " Desc", and the link caption follows it.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = fw("排序Z~A")
        Else
            lkSort.Tag = ""
            lkSort.Text = fw("排序A~Z")
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked '列印
        Dim dt As New DataTable

        Try

            ' Both tables are dropped before CreateTemp so each print starts from newly created
            ' tables.
            Exec_Sql(AdoConn1, "Drop table " & [Ft_Tb]("prnItemOrderMoth"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & [Ft_Tb]("prnIOM_170921"), 0, False, "")
            Call CreateTemp(AdoConn1)

            Dim restr As String = ""

            ' A failure or an empty result raises an error carrying its message, which skips
            ' printing and goes straight to the handler.
            If getprndt(dt, restr) = False Then
                Err.Description = restr
                Err.Raise(1)
            End If

            If dt.Rows.Count = 0 Then
                Err.Description = "無符合資料 !!"
                Err.Raise(1)
            End If

            If dt.Rows.Count >= 1 Then
                pri_datatable_item_itemname_qty(dt, "商品代碼", "商品名稱", "訂單數量", "")
            End If

        Catch ex As Exception
            ' The message shown is Err.Description, which was set just before each Err.Raise.
            MsgBox(Err.Description)
        Finally
            ' Cleanup runs on both success and error, so the tables do not outlive this print.
            Exec_Sql(AdoConn1, "Drop table " & [Ft_Tb]("prnItemOrderMoth"), 0, False, "")
            Exec_Sql(AdoConn1, "Drop table " & [Ft_Tb]("prnIOM_170921"), 0, False, "")
        End Try
    End Sub
End Class
