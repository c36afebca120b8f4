''' <summary>
''' 匯入 of 多元折扣 (frmCostFeedback5): the sheet that its 匯出 (frmCostFeedback5DataOut) writes (row 2 the titles, from row 3
''' one line a promotion item: A 代碼, B 名稱, C 起日, D 迄日, E 失效, F 類別代號, G 項目代號, H 組數). Each promotion of the
''' screen's kind (TBA160.C14) that the sheet names gets its name, dates and 失效 (C11) back, and its items (TBA164) are
''' those of the sheet, each keeping its 紅藍標 (C05); a code that is not such a promotion is listed and left.
''' </summary>
Public Class frmItemInput6
    Public Sub New()
        InitializeComponent()
        FirstRow = 3
        Fields = {"A01", "C01", "C02", "C03", "C11", "B01", "B02", "B03"}
        BlankZeroFields = {"B03"}
    End Sub

    ''' <summary>Dates must be dates; 失效 is kept as Y or blank, as the screen stores it.</summary>
    Protected Overrides Function CheckLine(ByVal r As DataRow) As String
        For Each c As String In {"C02", "C03"}
            If r(c) & "" <> "" AndAlso Not IsDate(r(c)) Then Return fw("日期格式錯誤。")
        Next
        r("C11") = If(UCase(r("C11") & "") = "Y", "Y", "")
        Return ""
    End Function

    ''' <summary>On 確定 the promotions read are written in one transaction.</summary>
    Private Sub frmItemInput6_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not lReturn Then Exit Sub
        Dim kind As String = If(PuC957 = "B", "", "F"), unknown As New List(Of String)
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            For Each g In Lines.Rows.Cast(Of DataRow).GroupBy(Function(x) x("A01") & "")
                Dim h As DataRow = g.First
                If SqlP_Exec(AdoConn1, "update TBA160 set C01=?,C02=?,C03=?,C11=? where A01=? and C14=?", h("C01") & "", h("C02") & "", h("C03") & "", h("C11") & "", g.Key, kind) = 0 Then unknown.Add(g.Key) : Continue For
                Dim old As DataTable = SqlP_Table(AdoConn1, "select C01,C02,C05 from TBA164 where A01=?", g.Key)
                SqlP_Exec(AdoConn1, "delete from TBA164 where A01=?", g.Key)
                Dim n As Integer = 0
                For Each r As DataRow In g.Where(Function(x) x("B02") & "" <> "")
                    n += 1
                    Dim was As DataRow = old.Rows.Cast(Of DataRow).FirstOrDefault(Function(x) Trim(x("C01") & "") = r("B01") & "" AndAlso Trim(x("C02") & "") = r("B02") & "")
                    SqlP_Exec(AdoConn1, "insert into TBA164 (A01,A02,C01,C02,C03,C04,C05,C06) values (?,?,?,?,?,'',?,0)", g.Key, n, r("B01") & "", r("B02") & "", r("B03") & "", If(was Is Nothing, "", Trim(was("C05") & "")))
                Next
            Next
            AdoConn1.objCmd.Transaction.Commit()
            If unknown.Count > 0 Then MsgBox_fw(fw("查無此代碼:") & String.Join(",", unknown), MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
