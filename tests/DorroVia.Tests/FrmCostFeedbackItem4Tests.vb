' Checks the estimate item picker without a database. Its private choice and target tables are set
' by reflection and its OK handler runs; only ticked choices may then be in the target table.
Imports Xunit
Imports DorroVia

' The estimate's item picker frmCostFeedbackItem4 (frmCostFeedback5's 項目 column): the ticked items come back in nowDT; no database is needed.
Public Class FrmCostFeedbackItem4Tests
    <Fact>
    Public Sub Ticked_items_come_back_with_the_columns_the_estimate_adds()
        Using f As New frmCostFeedbackItem4
            Dim nowDT As New DataTable, choices As DataTable = Lines("代碼", "類型", "項目代碼", "項目名稱")
            ' The tick column is moved to ordinal 0, so each row added below starts with its
            ' Boolean tick before the four text values.
            choices.Columns.Add("選", GetType(Boolean)).SetOrdinal(0)
            choices.Rows.Add(False, "AP001", "商品", "P001", "洗髮精") : choices.Rows.Add(True, "BH", "商品分類", "H", "美髮")
            f.GetType().GetField("myChoices", Flags).SetValue(f, choices)
            f.GetType().GetField("myTarget", Flags).SetValue(f, nowDT)
            Run(f, "ButtonOK_Click", Nothing, EventArgs.Empty)
            Assert.True(CBool(Field(f, "lReturn")))
            Dim r As DataRow = nowDT.Rows.Cast(Of DataRow).Single
            ' Only the first letter of 代碼 is compared. The ticked choice's code was BH, so the
            ' test pins the leading B and not the whole text.
            Assert.Equal({"B", "商品分類", "H", "美髮"}, {CStr(r("代碼")).Substring(0, 1), CStr(r("類型")), CStr(r("項目代碼")), CStr(r("項目名稱"))})
        End Using
    End Sub
End Class
