Imports ElraLio
Imports Xunit

Public Class UpdateTests
    ' The update that frmToolUp's timer starts: without the update server it ends in the program's
    ' offline message (ClassDB's default frmToolUp, the main form when the program runs, may tick too).
    <Fact>
    Public Sub UpdateEndsInTheOfflineMessage()
        Using closer As New DialogCloser, f As New frmToolUp
            GetType(frmToolUp).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
            Assert.NotEmpty(closer.Seen)
            Assert.All(closer.Seen, Sub(m) Assert.Equal(f.offline_msg & " ..c", m))
        End Using
    End Sub
End Class
