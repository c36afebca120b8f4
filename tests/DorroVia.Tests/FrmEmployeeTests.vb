Imports Xunit
Imports DorroVia

' The staff screen frmEmployee: its Load, joined to the form, runs; without a database it reports the error and closes.
Public Class FrmEmployeeTests
    <Fact>
    Public Sub Staff_screen_load_runs_when_the_form_loads()
        Using f As New frmEmployee, closer As New DialogCloser
            GetType(Form).GetMethod("OnLoad", Flags).Invoke(f, New Object() {EventArgs.Empty})
            Assert.Contains("員工資料", f.Text)
        End Using
    End Sub
End Class
