Imports Xunit
Imports DorroVia

' Handlers written for FrmOptionPos and frmBOMMaterialOut (issue 7), run through the forms' own controls; no database is needed.
Public Class Wave3X2Tests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    <Fact>
    Public Sub Pos_signature_button_adds_the_sign_line_to_the_footer()
        Using f As New FrmOptionPos
            Dim t As TextBox = CType(f.Controls.Find("txtC76", True)(0), TextBox)
            t.Text = ""
            GetType(Button).GetMethod("OnClick", Flags).Invoke(f.Controls.Find("btnPrnS", True)(0), New Object() {EventArgs.Empty})
            Assert.Equal(Fun_frmAuto.fw("簽    收 ______________"), t.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Bom_issue_usage_chosen_is_drawn_dark_red_and_the_others_black()
        Using f As New frmBOMMaterialOut
            Dim rb(2) As RadioButton
            For i As Integer = 0 To 2 : rb(i) = CType(f.Controls.Find("rb" & (i + 1), True)(0), RadioButton) : Next
            rb(1).Checked = True
            Assert.Equal(Color.DarkRed, rb(1).ForeColor)
            Assert.Equal(Color.Black, rb(0).ForeColor)
            rb(2).Checked = True
            Assert.Equal(Color.DarkRed, rb(2).ForeColor)
            Assert.Equal(Color.Black, rb(1).ForeColor)
        End Using
    End Sub
End Class
