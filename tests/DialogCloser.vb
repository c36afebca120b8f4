' Test helper for the Visual Basic tool programs: closes each modal window (message box or dialog)
' that a job opens, and keeps what it said (a message box's text, else the window's title).
Public NotInheritable Class DialogCloser
    Implements IDisposable
    Public ReadOnly Seen As New List(Of String)
    Private WithEvents Tick As New Timer With {.Interval = 200, .Enabled = True}

    ''' <summary>interval: how long (ms) a window stays open before it is closed.</summary>
    Public Sub New(Optional ByVal interval As Integer = 200)
        Tick.Interval = interval
    End Sub

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles Tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not x.IsDisposed).ToList()
            Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)
            Seen.Add(If(text, f.Text))
            f.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Dispose()
    End Sub
End Class
