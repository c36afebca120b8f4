Partial Public Class prnMathSaleSumX
    Inherits System.Windows.Forms.Form

    ''' <summary>The sums of book A02 between TxtDay1 and TxtDay2 (sumHand5).</summary>
    Private Sub PrintSql(ByRef DB As EZTSlogic.ClassDB, ByVal A02 As String)
        pub_PrintSql_sumHand5(DB, A02, TxtDay1.Text, TxtDay2.Text, ComboWarehouse.SelectedValue & "")
    End Sub

    ''' <summary>
    ''' The heading of a page of the report on sheet X1 at row nRow: shop name, title, the days (and hours) and page nPage,
    ''' then the column heads of the lines (序號 A-C, 科目 D-G, 入金 H-I, 出金 J-K, 備註 L to cCol). nRow moves below it,
    ''' nPage on by one, nLines (rows used on the page) restarts with the heading's rows and bFirst turns off. False with the error in rErr.
    ''' </summary>
    Private Function salehead1(ByVal wh As Object, ByVal frm As Form, ByRef rErr As String, ByRef nRow As Integer, ByVal nCols As Integer, ByVal shop As String,
                               ByVal title As String, ByRef nPage As Integer, ByRef buf As String, ByRef sql As String, ByRef tb1 As DataTable, ByRef tb2 As DataTable,
                               ByRef s1 As String, ByRef s2 As String, ByRef n1 As Double, ByRef n2 As Double, ByVal cCol As String, ByRef nLines As Integer,
                               ByRef bFirst As Boolean, ByVal day1 As String, ByVal day2 As String, ByVal time1 As String, ByVal time2 As String) As Boolean
        Try
            Dsp_cell(X1, 1, nRow, nCols, nRow, shop, "", 0, "", 14, True, True, 0, False, "", False, -4108)
            Dsp_cell(X1, 1, nRow + 1, nCols, nRow + 1, title, "", 0, "", 12, True, True, 0, False, "", False, -4108)
            buf = fw("日期:") & day1 & If(day2 <> "" AndAlso day2 <> day1, " ~ " & day2, "") & If(time1 <> "", "  " & time1 & " ~ " & time2, "")
            Dsp_cell(X1, 1, nRow + 2, 11, nRow + 2, buf, "L", 0, "", 10, False, True, 0, False, "", False, -4108)
            Dsp_cell(X1, 12, nRow + 2, nCols, nRow + 2, fw("頁次:") & nPage, "R", 0, "", 10, False, True, 0, False, "", False, -4108)
            Dim heads() As Object = {1, 3, "序號", 4, 7, "科目", 8, 9, "入金", 10, 11, "出金", 12, nCols, "備註"}
            For k As Integer = 0 To heads.Length - 1 Step 3
                Dsp_cell(X1, heads(k), nRow + 3, heads(k + 1), nRow + 3, fw(heads(k + 2)), "", 0, "", 10, True, True, 0, False, "", False, -4108)
            Next
            nRow += 4
            Excel_boder_line(X1, "A", nRow, cCol, nRow, 1, 2, 8)
            nLines = 4 : nPage += 1 : bFirst = False
            Return True
        Catch ex As Exception
            rErr = ex.Message
            Return False
        End Try
    End Function
End Class
