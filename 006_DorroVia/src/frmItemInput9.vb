''' <summary>
''' 匯入修改 of the batch item screen: the sheet that its 匯出修改 wrote (row 1 the hints, row 2 the titles, from row 3 the
''' items: A code, B name, C category, D unit, E purchase unit (code or name), F barcode, G price, H purchase price, I staff
''' price, J 採購建議, K 免稅, L 失效 Y/N, M 補貨/安全存量計算, N 補貨點, O 安全存量, P 備註) written over the items in TBA011.
''' </summary>
Public Class frmItemInput9
    Public Sub New()
        InitializeComponent()
        Fields = {"A01", "C01", "C04", "C07", "C58", "C30", "C09", "C05", "C06", "C48", "C59", "C27", "C56", "C37", "C36", "C38"}
        NumberFields = {"C09", "C05", "C06", "C37", "C36"} : FirstRow = 3
    End Sub

    ''' <summary>A name is needed, and a category, unit or purchase unit must be known (its code is kept).</summary>
    Protected Overrides Function CheckLine(ByVal r As DataRow) As String
        If r("C01") & "" = "" Then Return fw("商品名稱不可空白。")
        For Each t In {New With {.c = "C04", .tb = "TBA013"}, New With {.c = "C07", .tb = "TBA105"}, New With {.c = "C58", .tb = "TBA115"}}
            If r(t.c) & "" = "" Then Continue For
            Dim code As String = SqlValueP(AdoConn1, "select A01 from " & t.tb & " where A01=? or C01=?", r(t.c) & "", r(t.c) & "").Trim
            If code = "" Then Return t.c & fw("不存在。")
            r(t.c) = code
        Next
        r("C27") = If((r("C27") & "").ToUpper = "Y", "Y", "")
        Return ""
    End Function

    ''' <summary>Writes the rows read over their items in one transaction; leQuery is True when items were changed.</summary>
    Public Function g_Help(ByRef leQuery As Boolean) As Boolean
        lReturn = False
        ShowDialog()
        If Not lReturn Then Return False
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
        Try
            Dim sets As String = String.Join(",", Fields.Skip(1).Select(Function(c) c & "=?"))
            For Each r As DataRow In Lines.Rows
                Dim vals As New List(Of Object)
                For Each c As String In Fields.Skip(1)
                    vals.Add(If(NumberFields.Contains(c), CObj(CDBL_X(r(c))), CObj(r(c) & "")))
                Next
                vals.Add(r("A01") & "")
                SqlExecP(AdoConn1, "update TBA011 set " & sets & " where A01=?", vals.ToArray)
            Next
            AdoConn1.objCmd.Transaction.Commit()
            leQuery = Lines.Rows.Count > 0
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            Return False
        End Try
        Return True
    End Function
End Class
