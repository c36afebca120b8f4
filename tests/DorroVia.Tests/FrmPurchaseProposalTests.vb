' Fills frmPurchaseProposal's table with 45 suggestions and pages it with the form's own buttons,
' checking that a page holds twenty rows and that a quantity changed on a page is carried into
' mydt_Insert when the page is left.
Imports Xunit
Imports DorroVia

' The purchase proposal frmPurchaseProposal: its pages of suggestions; its page buttons clicked, no database is needed.
Public Class FrmPurchaseProposalTests
    <Fact>
    Public Sub Proposal_pages_go_by_twenty_and_keep_what_was_changed_on_the_page_left()
        Using f As New frmPurchaseProposal
            Dim dt As DataTable = Field(f, "mydt")
            dt.Columns.Add("A01") : dt.Columns.Add("Qty", GetType(Double))
            For i As Integer = 1 To 45
                dt.Rows.Add("P" & i, i)
            Next
            Run(f, "ShowGrid", False)
            ' The click is raised through Control's protected OnClick, as a user's click would be,
            ' without showing the form.
            Dim click = Sub(name As String) GetType(Control).GetMethod("OnClick", Flags).Invoke(Box(f, name), New Object() {EventArgs.Empty})
            click("ButtonNext")
            Dim page As DataTable = Field(f, "mydt_d")
            ' Page two of 45 rows at twenty a page runs from row 21 to row 40, so from P21 to P40.
            Assert.Equal({"P21", "P40"}, {page.Rows(0)("A01"), page.Rows(19)("A01")})
            page.Rows(0)("Qty") = 99
            click("ButtonPrevious")
            Assert.Equal("P1", CType(Field(f, "mydt_d"), DataTable).Rows(0)("A01"))
            ' The 99 typed on P21 is still found in mydt_Insert after going back to page one.
            Assert.Equal(99.0, CDbl(CType(Field(f, "mydt_Insert"), DataTable).Select("A01='P21'")(0)("Qty")))
        End Using
    End Sub
End Class
