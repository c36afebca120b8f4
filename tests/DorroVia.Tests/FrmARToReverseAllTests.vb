' Builds each source table of frmARToReverseAll with Source and clicks its links through the
' single handler LinkLabel1_LinkClicked. That handler tells the links apart by the sender passed
' to it, and the asserts show that each link changes only its own tab's rows. The last test needs
' no connection: it checks which table and column fun_收款沖帳欄 gives for the other-income code.
Imports Xunit
Imports DorroVia

' 整批收款 (frmARToReverseAll): the 全選/取消 links of its source tabs, through the form's own handlers, and what each kind of line collects; no database.
Public Class FrmARToReverseAllTests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    Private Shared Function Source(ByVal f As Form, ByVal table As String, ByVal grid As String, ByVal ParamArray cols() As String) As DataTable
        Dim t As DataTable = CType(f.GetType().GetField(table, Flags).GetValue(f), DataTable)
        For Each c As String In cols
            t.Columns.Add(c)
        Next
        ' Each row starts with an empty SV (unticked); the first row fills its other columns with
        ' "100", the second with "50".
        t.Rows.Add(New Object() {""}.Concat(cols.Skip(1).Select(Function(c) CObj("100"))).ToArray)
        t.Rows.Add(New Object() {""}.Concat(cols.Skip(1).Select(Function(c) CObj("50"))).ToArray)
        CType(f.Controls.Find(grid, True)(0), DataGridView).DataSource = t
        Return t
    End Function
    Private Shared Sub Link(ByVal f As Form, ByVal name As String)
        ' Every link goes through LinkLabel1_LinkClicked, so the link control found by name is
        ' passed as sender to pick the tab.
        f.GetType().GetMethod("LinkLabel1_LinkClicked", Flags).Invoke(f, New Object() {f.Controls.Find(name, True)(0), Nothing})
    End Sub

    <Fact>
    Public Sub Select_all_and_cancel_tick_the_rows_of_their_own_tab()
        Using f As New frmARToReverseAll
            Dim sales As DataTable = Source(f, "mydt", "DGV1", "SV", "A01", "C01", "C37", "C38", "C04N", "Amt", "InAmt")
            Dim returns As DataTable = Source(f, "mydt4", "DGV4", "SV", "A01", "C01", "Amt")
            Link(f, "LinkLabel1")
            Assert.All(sales.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("V", r("SV")))
            ' Ticking the sales tab must leave the returns tab unticked.
            Assert.All(returns.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("", r("SV")))
            Link(f, "LinkLabel4")
            Assert.All(returns.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("V", r("SV")))
            Link(f, "LinkLabel2")
            Assert.All(sales.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("", r("SV")))
            Link(f, "LinkLabel3")
            Assert.All(returns.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("", r("SV")))
        End Using
    End Sub

    <Fact>
    Public Sub An_other_income_collected_is_raised_on_its_slip()
        ' What the receivables lists take as owed is TBB171's C08 less C09.
        Dim db As New EZTSlogic.ClassDB("")
        Assert.Equal({"TBB171", "C09"}, Fun_App10.fun_收款沖帳欄(db, db.puAllPay_InCode_其他收入))
    End Sub
End Class
