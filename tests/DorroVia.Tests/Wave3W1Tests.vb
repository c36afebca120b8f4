Imports Xunit
Imports DorroVia

' Handlers written for FrmOption (events group 1, issue 7), run through the form's own controls; no database is needed.
Public Class Wave3W1Tests
    Private Shared Function Pick(ByVal f As Form, ByVal name As String, ByVal codes() As String, ByVal value As String) As ComboBox
        Dim c As ComboBox = CType(f.Controls.Find(name, True)(0), ComboBox)
        If c.DataSource Is Nothing Then Fun_Days.ComboListsNotDB(c, codes, CType(codes.Clone(), String()))
        c.SelectedValue = value
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        Return c
    End Function

    <Fact>
    Public Sub Settings_without_processing_or_online_sales_close_their_choices()
        Using f As New FrmOption
            Dim abc() As String = {"A", "B", "C"}
            Dim c921 As ComboBox = Pick(f, "ComboC921", abc, "A"), c877 As ComboBox = Pick(f, "ComboC877", abc, "C")
            Pick(f, "ComboC837", abc, "A")
            Assert.True(c921.Enabled)
            Pick(f, "ComboC837", abc, "B")
            Assert.False(c921.Enabled)
            Assert.Equal("B", c921.SelectedValue)
            Pick(f, "ComboC876", abc, "B")
            Assert.False(c877.Enabled)
            Assert.Equal("B", c877.SelectedValue)
            Assert.False(f.Controls.Find("ComboC885", True)(0).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Signature_button_adds_the_sign_line_to_the_footer()
        Using f As New FrmOption
            Dim t As TextBox = CType(f.Controls.Find("txtC76", True)(0), TextBox)
            t.Text = "謝謝惠顧"
            GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls.Find("btnPrnS", True)(0), New Object() {EventArgs.Empty})
            Assert.Equal("謝謝惠顧" & vbCrLf & Fun_frmAuto.fw("簽    收 ______________"), t.Text)
        End Using
    End Sub
End Class
