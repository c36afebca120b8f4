''' <summary>Small helpers for the screens' controls.</summary>
Module Fun_AppTooL
    ''' <summary>Widens the drop-down of cb to its longest item, measured with g; True when it had to widen.</summary>
    Public Function fun_comboAutoWith(ByVal g As Graphics, ByVal cb As ComboBox) As Boolean
        Dim w As Integer = cb.Width
        For Each it As Object In cb.Items
            w = Math.Max(w, CInt(g.MeasureString(cb.GetItemText(it), cb.Font).Width) + SystemInformation.VerticalScrollBarWidth)
        Next
        cb.DropDownWidth = w
        Return w > cb.Width
    End Function
End Module
