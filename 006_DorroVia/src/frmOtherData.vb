''' <summary>
''' 進貨其他資料: the other vendors' expenses (TBB167, C08 the amount) that this receipt spreads on its goods (TBB014T). To
''' edit, the expenses of the warehouse not taken by another receipt (C11 blank) are offered, the receipt's own ones ticked;
''' the ticked ones become the receipt's TBB014T rows (C01 the expense, C02 its amount, C06 TBB167), saved with the receipt.
''' </summary>
Public Class frmOtherData
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>Edits dt (the receipt's TBB014T rows) for receipt cNo of warehouse cWh; bView only shows them. True when dt was changed.</summary>
    Public Function gHelp(ByRef dt As DataTable, ByVal cNo As String, ByVal cWh As String, ByVal bView As Boolean) As Boolean
        lReturn = False
        Dim mine As List(Of String) = dt.AsEnumerable.Select(Function(r) Trim(r("C01") & "")).ToList
        Dim offer As DataTable = SqlTableP(AdoConn1, "select A01 as 單號,C01 as 日期,C02 as 廠商,C03 as 備註,C08 as 金額 from TBB167 where C04=? and " &
            Ft_IIF_Isnull("C11", "''") & "='' order by A01", cWh & "")
        For Each no As String In mine.Where(Function(x) offer.Select("單號=" & SqlInsert(x, False)).Length = 0)
            offer.Merge(SqlTableP(AdoConn1, "select A01 as 單號,C01 as 日期,C02 as 廠商,C03 as 備註,C08 as 金額 from TBB167 where A01=?", no))
        Next
        If bView Then
            For Each r As DataRow In offer.Select()
                If Not mine.Contains(Trim(r("單號") & "")) Then offer.Rows.Remove(r)
            Next
        End If
        ShowRows(offer)
        For Each r As DataRow In offer.Rows
            r("CK") = mine.Contains(Trim(r("單號") & ""))
        Next
        DataGridView1.ReadOnly = bView : ButtonOK.Visible = Not bView
        ShowDialog()
        If lReturn Then pri_Take(dt, cNo)
        Return lReturn
    End Function

    ''' <summary>The ticked expenses as dt's rows, numbered 1, 2, .. in A03.</summary>
    Private Sub pri_Take(ByVal dt As DataTable, ByVal cNo As String)
        dt.Rows.Clear()
        Dim seq As Integer = 0
        For Each r As DataRow In Rows.Select("CK=True")
            Dim n As DataRow = dt.NewRow
            seq += 1
            For Each v In {New With {.c = "A01", .x = CObj(cNo)}, New With {.c = "A02", .x = CObj("A")}, New With {.c = "A03", .x = CObj(seq)}, New With {.c = "C01", .x = CObj(Trim(r("單號") & ""))},
                           New With {.c = "C02", .x = CObj(CDBL_X(r("金額")))}, New With {.c = "C03", .x = CObj(0)}, New With {.c = "C04", .x = CObj(0)}, New With {.c = "C05", .x = CObj("")}, New With {.c = "C06", .x = CObj("TBB167")}}
                If dt.Columns.Contains(v.c) Then n(v.c) = v.x
            Next
            dt.Rows.Add(n)
        Next
    End Sub
End Class
