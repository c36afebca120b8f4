''' <summary>Small helpers for the screens' controls.</summary>
Module Fun_AppTooL
    ''' <summary>Widens the drop-down of cb to its longest item, measured with g.</summary>
    Public Sub fun_comboAutoWith(ByVal g As Graphics, ByVal cb As ComboBox)
        Dim w As Integer = cb.Width
        For Each it As Object In cb.Items
            w = Math.Max(w, CInt(g.MeasureString(cb.GetItemText(it), cb.Font).Width) + SystemInformation.VerticalScrollBarWidth)
        Next
        cb.DropDownWidth = w
    End Sub
End Module
