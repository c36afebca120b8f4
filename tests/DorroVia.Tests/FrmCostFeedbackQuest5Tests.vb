' Checks the discount-rule search with kind F and keyword 夏. Answer must return the row under the
' cursor and a condition string whose from, where and order parts Fun_App10 splits back out. The
' where keeps the kind, an empty C11, and a like on both code and name.
Imports Xunit
Imports DorroVia

' The discount-rule search frmCostFeedbackQuest5 (查詢 of frmCostFeedback5): the picked rule and the list's from/where/order; no database is needed.
Public Class FrmCostFeedbackQuest5Tests
    <Fact>
    Public Sub Picked_rule_and_the_lists_where_come_back_for_the_rule_screen()
        Using f As New frmCostFeedbackQuest5
            Dim dt As DataTable = CType(Field(f, "mydt"), DataTable)
            dt.Columns.Add("A01") : dt.Columns.Add("C01")
            dt.Rows.Add("R001", "夏季") : dt.Rows.Add("R002", "夏日")
            f.GetType().GetField("myKind", Flags).SetValue(f, "F")
            f.DataGridView1.DataSource = dt
            f.txtKW.Text = "夏"
            f.Show()
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
            ' args(2) starts empty and Answer writes the whole condition string into it; args(0)
            ' receives the picked row with its code at index 0.
            Dim args() As Object = {Nothing, Nothing, ""}
            Run(f, "Answer", args)
            Assert.Equal("R002", CType(args(0), String())(0))
            Dim cWhere As String = CStr(args(2))
            Assert.Equal(" from TBA160 a", Fun_App10.Pub_SetWhereStr_from(cWhere).TrimEnd)
            Assert.Equal(" where a.C14='F' and a.C11='' and ( a.A01 like '%夏%' or a.C01 like '%夏%')", Fun_App10.Pub_SetWhereStr_where(cWhere))
            Assert.Equal(" order by a.A01", Fun_App10.Pub_SetWhereStr_order(cWhere))
        End Using
    End Sub
End Class
