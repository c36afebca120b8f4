' Drives the kind-restriction tick list without a database. The scheme's table starts with K1, so
' ShowTicks must tick that choice. After the ticks change, OK must leave the table holding only
' the ticked kinds.
Imports Xunit
Imports DorroVia

' The scheme's kind restriction frmCostFeedbackMan (限制身份 of frmCostFeedback2): the tick list filling the scheme's tb2; no database is needed.
Public Class FrmCostFeedbackManTests
    <Fact>
    Public Sub Ticked_kinds_become_the_rows_of_the_schemes_table()
        Using f As New frmCostFeedbackMan
            Dim tb2 As DataTable = Lines("代碼"), choices As DataTable = Lines("代碼", "名稱")
            tb2.Rows.Add("K1")
            choices.Columns.Add("選", GetType(Boolean)).SetOrdinal(0)
            choices.Rows.Add(False, "K1", "VIP") : choices.Rows.Add(False, "K2", "員工") : choices.Rows.Add(False, "K3", "一般")
            ' The three private fields are set through reflection from name/value pairs, so the
            ' list, the target table and the edit flag are in place before ShowTicks runs.
            For Each v In {New Object() {"myChoices", choices}, New Object() {"myTarget", tb2}, New Object() {"myEdit", True}}
                f.GetType().GetField(CStr(v(0)), Flags).SetValue(f, v(1))
            Next
            ShowTicks(f.DataGridView1, choices, tb2, True)
            Assert.True(CBool(choices.Rows(0)("選")))
            choices.Rows(0)("選") = False : choices.Rows(2)("選") = True
            Run(f, "ButtonOK_Click", Nothing, EventArgs.Empty)
            ' K1 was unticked and K3 ticked, so the table keeps K3 only: the rows it had before
            ' are dropped, not kept beside the new ones.
            Assert.Equal({"K3"}, tb2.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("代碼"))).ToArray)
        End Using
    End Sub
End Class
