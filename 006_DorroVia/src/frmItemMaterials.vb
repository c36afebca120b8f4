''' <summary>
''' 加工設定: the materials an item is made of and the usage of each (TBA167: A01 the item, A02 the material, C01 the usage),
''' which the processing orders (frmBOM) expand and without which they refuse the item. The item screen opens it for its
''' current item, and imports (加工設定批次匯入) and exports (加工BOM表匯出) many items' materials as one sheet, from row 3:
''' A item, B its name, C material, D its name, E usage, F unit.
''' </summary>
Public Class frmItemMaterials
    Private myA01 As String = ""
    Private lSaved As Boolean = False
    Private mydt As New DataTable

    ''' <summary>Shows the materials of item sA01 to edit; True once they are saved.</summary>
    Public Function gHelp(ByVal sA01 As String, ByVal sName As String) As Boolean
        myA01 = sA01
        lblItem.Text = fw("商品") & ": " & sA01 & " " & sName
        mydt = SqlTableP(AdoConn1, "select rtrim(a.A02) as A02,b.C01 as A02N,a.C01,c.C01 as 單位 from ((TBA167 a left join TBA011 b on a.A02=b.A01) left join TBA105 c on b.C07=c.A01) where a.A01=? order by a.A02", sA01)
        DataGridView1.DataSource = mydt
        ShowDialog()
        Return lSaved
    End Function

    Private Sub frmItemMaterials_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        SetFontSize(Me)
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.ReadOnly = c.DataPropertyName <> "C01"
            c.HeaderText = fw(Choose(c.Index + 1, "材料代碼", "材料名稱", "用量", "單位"))
        Next
    End Sub

    ''' <summary>新增材料: the items picked (frmDailySaleSaleCode, as the bundle screen picks its items) join the list with a usage of 1; the item itself and materials already listed are left out.</summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim aRet() As String = Nothing
        If Not frmDailySaleSaleCode.gHelp(aRet, "1", "", False) OrElse aRet Is Nothing Then Exit Sub
        For Each code As String In aRet
            code = Trim(code & "")
            If code = "" OrElse code = myA01 OrElse mydt.Select("A02='" & code.Replace("'", "''") & "'").Length > 0 Then Continue For
            Dim t As DataTable = SqlTableP(AdoConn1, "select a.C01,b.C01 from TBA011 a left join TBA105 b on a.C07=b.A01 where a.A01=?", code)
            If t.Rows.Count > 0 Then mydt.Rows.Add(code, t.Rows(0)(0), 1, t.Rows(0)(1))
        Next
    End Sub

    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If DataGridView1.CurrentRow IsNot Nothing Then mydt.DefaultView(DataGridView1.CurrentRow.Index).Delete()
    End Sub

    ''' <summary>存檔: the list, checked as an import is, becomes the item's materials in place of those it had.</summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DataGridView1.EndEdit()
        Dim dt As DataTable = NewRows()
        For Each r As DataRow In mydt.Select()
            dt.Rows.Add(dt.Rows.Count + 1, myA01, r("A02") & "", r("C01") & "")
        Next
        Dim errs As List(Of String) = MaterialErrors(dt)
        If errs.Count > 0 Then MsgBox_fw(String.Join(vbCrLf, errs), MsgBoxStyle.OkOnly, "") : Exit Sub
        Try
            SaveMaterials({myA01}, dt)
            lSaved = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>The rows saved: Y the sheet row (or line), A01 the item, A02 the material, C01 the usage.</summary>
    Private Shared Function NewRows() As DataTable
        Dim dt As New DataTable
        For Each c As String In {"Y", "A01", "A02", "C01"}
            dt.Columns.Add(c, GetType(String))
        Next
        Return dt
    End Function

    ''' <summary>The sheet's rows from row 3 up to the first one with neither item (A) nor material (C); E is the usage.</summary>
    Friend Shared Function ReadSheet(ByVal file As String) As DataTable
        Dim dt As DataTable = NewRows(), xl As Object = Nothing, strErr As String = ""
        PubOpenExcelApplication(xl)
        Try
            If Not PubOpenExcel(xl, file, False, strErr) Then Throw New Exception(strErr)
            Dim ws As Object = xl.Worksheets(1)
            For row As Integer = 3 To Integer.MaxValue
                Dim v() As String = {Trim(ws.Range("A" & row).Value & ""), Trim(ws.Range("C" & row).Value & ""), Trim(ws.Range("E" & row).Value & "")}
                If v(0) = "" AndAlso v(1) = "" Then Exit For
                dt.Rows.Add(row.ToString, v(0), v(1), v(2))
            Next
        Finally
            xl.Workbooks.Close() : xl.Quit()
        End Try
        Return dt
    End Function

    ''' <summary>What is wrong with each row (by its Y): a blank item or material, an item made of itself, a usage that is not above 0, a material listed twice for one item.</summary>
    Friend Shared Function MaterialErrors(ByVal dt As DataTable) As List(Of String)
        Dim errs As New List(Of String), seen As New HashSet(Of String)
        For Each r As DataRow In dt.Rows
            Dim msg As String = ""
            If r("A01") & "" = "" Then msg &= fw("商品代碼空白。")
            If r("A02") & "" = "" Then msg &= fw("材料代碼空白。")
            If r("A02") & "" <> "" AndAlso r("A02") & "" = r("A01") & "" Then msg &= fw("材料不可為商品本身。")
            If Not IsNumeric_X(r("C01") & "") OrElse CDBL_X(r("C01")) <= 0 Then msg &= fw("用量需大於0。")
            If Not seen.Add(r("A01") & vbTab & r("A02")) Then msg &= fw("材料重複。")
            If msg <> "" Then errs.Add(r("Y") & " " & r("A02") & " " & msg)
        Next
        Return errs
    End Function

    ''' <summary>Items' materials: the rows of dt become the materials of each of items in place of what they had, in one transaction.</summary>
    Friend Shared Sub SaveMaterials(ByVal items As IEnumerable(Of String), ByVal dt As DataTable)
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            For Each a01 As String In items
                SqlExecP(AdoConn1, "delete from TBA167 where A01=?", a01)
            Next
            For Each r As DataRow In dt.Rows
                SqlExecP(AdoConn1, "insert into TBA167 (A01,A02,C01) values (?,?,?)", r("A01") & "", r("A02") & "", CDBL_X(r("C01")))
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch
            AdoConn1.objCmd.Transaction.Rollback()
            Throw
        End Try
    End Sub
End Class
