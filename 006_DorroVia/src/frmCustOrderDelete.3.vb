' Shows the form modally. gHelp first loads the order ID and mode flags into form fields, then
' hands back what the dialog set, through its ByRef parameters and its return value.
Partial Class frmCustOrderDelete
    Inherits System.Windows.Forms.Form

    '<-- '----2016/04/29資料集--------

    Public Function gHelp(ByVal ByCustOrderID As String, Optional ByVal bolEdit As Boolean = True, Optional ByVal boldel As Boolean = False, Optional ByRef main_del As Boolean = False, Optional ByRef oprefdtill_Item_Edit As Boolean = False, Optional ByVal edit_state As Boolean = False, Optional ByVal byA01indata As String = "") As Boolean
        ' These are reset first so that results from an earlier showing are not returned.
        mydtill_Item_Edit = False
        PrileByCustOK = False
        myleHp = True
        myA01indata = byA01indata
        PriByCustOrderID = ByCustOrderID
        PribolEdit = bolEdit
        PribolDel = boldel
        edit_state1 = edit_state
        ShowDialog()
        main_del = xdel
        oprefdtill_Item_Edit = mydtill_Item_Edit
        Return PrileByCustOK
    End Function

    Public Function gHelp_add() As Boolean
        Try
            my_autoadd = True
            ShowDialog()
        Catch ex As Exception
            ' Only an exception from showing gives False; otherwise the result is True whatever
            ' the user did.
            Return False
        End Try
        Return True
    End Function
End Class
