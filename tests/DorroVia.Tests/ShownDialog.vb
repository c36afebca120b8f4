' Acts on a dialog while a job shows it, as the user would pick in it: the window of type T gets the action once it is shown and
' alone; any other modal window met before or while it is open (an error box: the database is absent) is closed.
Friend Module ShownDialog
    Friend Sub OnShown(Of T As Form)(ByVal act As Action(Of T))
        Dim tick As New Timer With {.Interval = 150}, acted As T = Nothing
        AddHandler tick.Tick, Sub()
                                  Dim open As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                  If acted IsNot Nothing AndAlso Not open.Contains(acted) Then tick.Stop() : tick.Dispose() : Return
                                  For Each f As Form In open
                                      If acted Is Nothing AndAlso TypeOf f Is T Then
                                          ' The boxes of its own Load (the database is absent) are closed first.
                                          If open.Any(Function(x) Not TypeOf x Is T) Then Continue For
                                          acted = CType(f, T)
                                          act(acted)
                                          Return
                                      End If
                                      If f IsNot acted Then f.Close()
                                  Next
                              End Sub
        tick.Start()
    End Sub

    ''' <summary>Shows rows in the dialog's grid DataGridView1, selects the rows listed and presses its button ok.</summary>
    Friend Sub PickRows(ByVal f As Form, ByVal rows As DataTable, ByVal ok As String, ByVal ParamArray picked() As Integer)
        Dim g As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
        g.DataSource = rows
        g.ClearSelection()
        For Each i As Integer In picked
            g.Rows(i).Selected = True
        Next
        Ctl(Of Button)(f, ok).PerformClick()
    End Sub

    ''' <summary>A table of text columns with the rows given, one array a row.</summary>
    Friend Function Rows(ByVal cols As String(), ByVal ParamArray values()() As String) As DataTable
        Dim dt As DataTable = Lines(cols)
        For Each v As String() In values
            dt.Rows.Add(v)
        Next
        Return dt
    End Function
End Module
