' The shipping order (出貨順序, TBB009L.C52) of orders: its standard list.
Partial Module Fun_App9
    Private ReadOnly 出貨順序No() As String = {"1", "2", "3", "4", "5"}
    Private ReadOnly 出貨順序Text() As String = {"1.急件", "2.優先", "3.一般", "4.延後", "5.暫不出貨"}
    ''' <summary>Fills the list of shipping orders; bolAll puts "all" (blank) first.</summary>
    Public Sub fun_出貨順序公版(ByRef cbo As ComboBox, ByVal bolAll As Boolean)
        ComboListsNotDB(cbo, If(bolAll, {""}.Concat(出貨順序No).ToArray, 出貨順序No), If(bolAll, {"不區分"}.Concat(出貨順序Text).ToArray, 出貨順序Text))
    End Sub
    Public Sub fun_出貨順序公版(ByRef col As DataGridViewComboBoxColumn, ByVal bolAll As Boolean)
        ComboListsNotDB(col, 出貨順序No, 出貨順序Text)
    End Sub
    ''' <summary>SQL of an order's shipping order (table alias prefix), "3" (一般) when none is set.</summary>
    Public Function fun_出貨順序公版(ByVal prefix As String) As String
        Return Ft_IIF("rtrim(" & prefix & "C52)=''", "'3'", "rtrim(" & prefix & "C52)")
    End Function
End Module
