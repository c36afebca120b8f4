' Tests the scheme search form through its private list table. One test fills mydt, shows the list
' and asks Answer for the row under the cursor. The other checks that gHelp clears rows left from
' an earlier use. Answer writes into the two arrays passed to it: the picked row from index 1, and
' the keyword and void flag from index 2.
Imports Xunit
Imports DorroVia

' The scheme search frmCostFeedbackQuest2 (查詢 of frmCostFeedback2, used through its default instance): what it hands back for the scheme list, and a later use starting afresh; no database is needed.
Public Class FrmCostFeedbackQuest2Tests
    <Fact>
    Public Sub Picked_scheme_comes_back_with_the_keyword_and_the_void_flag()
        Using f As New frmCostFeedbackQuest2
            Dim dt As DataTable = CType(Field(f, "mydt"), DataTable)
            For Each c As String In {"A01", "C01", "C24"}
                dt.Columns.Add(c)
            Next
            dt.Rows.Add("A0001", "滿千送百", "100") : dt.Rows.Add("A0002", "週年慶", "200")
            Run(f, "ShowList", New Object() {New String() {"", "代碼", "名稱", "折抵金額"}})
            f.Show()
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
            f.GetType().GetField("strKW", Flags).SetValue(f, "週年")
            ' Answer fills the arrays it is given, four slots for the row and five for the search
            ' state; index 0 of the row array is not checked.
            Dim args() As Object = {New String(3) {}, New String(4) {}}
            Run(f, "Answer", args)
            Assert.Equal({"A0002", "週年慶", "200"}, CType(args(0), String()).Skip(1).ToArray)
            Assert.Equal({"週年", "N"}, CType(args(1), String()).Skip(2).Take(2).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub A_second_use_starts_with_no_rows_and_no_pick()
        Using f As New frmCostFeedbackQuest2, closer As New DialogCloser
            ' lReturn is set True first, so gHelp answering False shows that a result from before
            ' is not carried over.
            f.GetType().GetField("lReturn", Flags).SetValue(f, True)
            CType(Field(f, "mydt"), DataTable).Columns.Add("A01") : CType(Field(f, "mydt"), DataTable).Rows.Add("A0001")
            Assert.False(f.gHelp("", "select A01,C01,C24 from TBA112", {"", "代碼"}, {0, 0}, New String(3) {}, New String(4) {}, ""))
            Assert.Equal(0, CType(Field(f, "mydt"), DataTable).Rows.Count)
        End Using
    End Sub
End Class
