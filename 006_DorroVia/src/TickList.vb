''' <summary>
''' The tick lists of the cost-feedback screens: the choices of a kind (customer kinds TBA011PrTy, or items: "A" 商品 TBA011,
''' "B" 商品分類 TBA013, the code's first character naming the kind as frmCostFeedback5 keeps it in TBA164; a coupon scheme's
''' items take TBA112ITEM's letters, SchemeItemKinds), shown with a 選 column, and the ticked rows handed into the caller's
''' table (its 代碼 column, plus 類型/項目代碼/項目名稱 for items).
''' </summary>
Module TickList
    Public Function KindChoices(ByRef DB As EZTSlogic.ClassDB) As DataTable
        Return WithTick(SqlP_Table(DB, "select A01 as 代碼,C01 as 名稱 from TBA011PrTy order by A01"))
    End Function

    ''' <summary>The kinds of a coupon scheme's items as TBA112ITEM's reader (frmCostFeedbackPrn) takes them: letter, title, table.</summary>
    Public ReadOnly SchemeItemKinds()() As String = {New String() {"A", "商品類別", "TBA013"}, New String() {"B", "商品", "TBA011"},
                                                      New String() {"C", "服務類別", "TBA014"}, New String() {"D", "服務", "TBA015"}}

    Public Function ItemChoices(ByRef DB As EZTSlogic.ClassDB, Optional ByVal kinds()() As String = Nothing) As DataTable
        Dim dt As New DataTable
        For Each c As String In {"代碼", "類型", "項目代碼", "項目名稱"}
            dt.Columns.Add(c)
        Next
        For Each k As String() In If(kinds, {New String() {"A", "商品", "TBA011"}, New String() {"B", "商品分類", "TBA013"}})
            For Each r As DataRow In SqlP_Table(DB, "select A01,C01 from " & k(2) & " order by A01").Rows
                dt.Rows.Add(k(0) & Trim(r("A01") & ""), fw(k(1)), Trim(r("A01") & ""), Trim(r("C01") & ""))
            Next
        Next
        Return WithTick(dt)
    End Function

    Private Function WithTick(ByVal dt As DataTable) As DataTable
        dt.Columns.Add("選", GetType(Boolean)).SetOrdinal(0)
        For Each r As DataRow In dt.Rows
            r("選") = False
        Next
        Return dt
    End Function

    ''' <summary>Shows the choices in grid, ticked where target already holds the code; only 選 can be changed, and only when editable.</summary>
    Public Sub ShowTicks(ByVal grid As DataGridView, ByVal choices As DataTable, ByVal target As DataTable, ByVal editable As Boolean)
        If target IsNot Nothing AndAlso target.Columns.Contains("代碼") Then
            For Each r As DataRow In choices.Rows
                r("選") = target.Select("代碼='" & (r("代碼") & "").Replace("'", "''") & "'").Length > 0
            Next
        End If
        grid.DataSource = choices
        grid.ReadOnly = Not editable
        For Each c As DataGridViewColumn In grid.Columns
            c.ReadOnly = c.Name <> "選"
        Next
    End Sub

    ''' <summary>target becomes the ticked rows (its columns made from the choices' where it has none).</summary>
    Public Sub TakeTicks(ByVal choices As DataTable, ByVal target As DataTable)
        For Each c As DataColumn In choices.Columns
            If c.ColumnName <> "選" AndAlso Not target.Columns.Contains(c.ColumnName) Then target.Columns.Add(c.ColumnName)
        Next
        target.Rows.Clear()
        For Each r As DataRow In choices.Rows
            If r("選") IsNot DBNull.Value AndAlso CBool(r("選")) Then
                Dim n As DataRow = target.NewRow
                For Each c As DataColumn In target.Columns
                    If choices.Columns.Contains(c.ColumnName) Then n(c.ColumnName) = r(c.ColumnName)
                Next
                target.Rows.Add(n)
            End If
        Next
    End Sub
End Module
