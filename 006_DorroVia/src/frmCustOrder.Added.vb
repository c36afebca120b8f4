Partial Public Class frmCustOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the order form modally on one order, as frmCustOrderDelete.gHelp does, with the
    ''' listing's where clause; main_del and oprefdtill_Item_Edit carry back whether the order was
    ''' deleted and whether its items changed.
    ''' </summary>
    Public Function gHelp(ByVal ByCustOrderID As String, Optional ByVal bolEdit As Boolean = True, Optional ByVal boldel As Boolean = False, Optional ByRef main_del As Boolean = False, Optional ByRef oprefdtill_Item_Edit As Boolean = False, Optional ByVal edit_state As Boolean = False, Optional ByVal byA01indata As String = "", Optional ByVal by_whereTSQL As String = "") As Boolean
        mydtill_Item_Edit = False
        PrileByCustOK = False
        myleHp = True
        myA01indata = byA01indata
        my_whereTSQL = by_whereTSQL
        PriByCustOrderID = ByCustOrderID
        PribolEdit = bolEdit
        PribolDel = boldel
        edit_state1 = edit_state
        ShowDialog()
        main_del = xdel
        oprefdtill_Item_Edit = mydtill_Item_Edit
        Return PrileByCustOK
    End Function

    ''' <summary>
    ''' Opens the form straight on a new order (my_autoadd).
    ''' </summary>
    Public Function gHelp_add() As Boolean
        Try
            my_autoadd = True
            ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Class
