''' <summary>What the small pick-list dialogs share: the rows (or a table passed in) in DataGridView1, 確定 (cmdOK) and 關閉 (cmdClose).</summary>
Public Class frmPickList
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Protected lReturn As Boolean = False

    ''' <summary>
    ''' Shows the rows for the document or value in a1 (a table that is passed is shown as it is)
    ''' and returns True when the user confirms; a1 then gets the picked row's first column.
    ''' </summary>
    Public Function gHelp(Optional ByRef a1 As Object = Nothing, Optional ByRef a2 As Object = Nothing, Optional ByRef a3 As Object = Nothing, Optional ByRef a4 As Object = Nothing, Optional ByRef a5 As Object = Nothing, Optional ByRef a6 As Object = Nothing, Optional ByRef a7 As Object = Nothing, Optional ByRef a8 As Object = Nothing, Optional ByRef a9 As Object = Nothing, Optional ByRef a10 As Object = Nothing, Optional ByRef a11 As Object = Nothing) As Boolean
        lReturn = False
        If TypeOf a1 Is DataTable Then
            DataGridView1.DataSource = a1
        Else
            ShowData(a1 & "")
        End If
        Me.ShowDialog()
        If lReturn Then lReturn = Confirmed(a1)
        If lReturn AndAlso Not TypeOf a1 Is DataTable AndAlso DataGridView1.CurrentRow IsNot Nothing Then a1 = DataGridView1.CurrentRow.Cells(0).Value & ""
        Return lReturn
    End Function

    Protected Overridable Sub ShowData(ByVal strA01 As String)
        Dim mydt As New DataTable
        mydt.Columns.Add("A01")
        If strA01 <> "" Then mydt.Rows.Add(strA01)
        DataGridView1.DataSource = mydt
    End Sub

    ''' <summary>The rows selected in grid dg (several with Ctrl or Shift), in the grid's order; the current row when none is selected.</summary>
    Friend Shared Function PickedRows(ByVal dg As DataGridView) As DataRow()
        Dim rows As List(Of DataGridViewRow) = dg.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Selected OrElse r.Cells.Cast(Of DataGridViewCell).Any(Function(c) c.Selected)).ToList
        If rows.Count = 0 AndAlso dg.CurrentRow IsNot Nothing Then rows.Add(dg.CurrentRow)
        Return rows.Where(Function(r) TypeOf r.DataBoundItem Is DataRowView).Select(Function(r) CType(r.DataBoundItem, DataRowView).Row).ToArray
    End Function

    ''' <summary>The rows of sql (values as parameters); an empty table, after the error is shown, when the database can't be read.</summary>
    Friend Shared Function LoadRows(ByVal owner As Form, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Try
            Return SqlP_Table(AdoConn1, sql, values)
        Catch ex As Exception
            ShowMsg(owner, ex, Err, "")
            Return New DataTable
        End Try
    End Function

    ''' <summary>
    ''' The multi-select filters (據點, 商品分類, 顧客分類): shows the codes and names (A01, C01) of table, several may be selected,
    ''' and on 確定 returns them in aRet as "code|@|name", the form Fun_App10's g*_Prnfrom split; False when none is picked.
    ''' </summary>
    Protected Function PickCodeNames(ByRef aRet() As String, ByVal table As String) As Boolean
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        If Not gHelp(LoadRows(Me, "select A01,C01 from " & table & " order by A01")) Then Return False
        aRet = PickedRows(DataGridView1).Select(Function(r) Trim(r(0) & "") & "|@|" & Trim(r(1) & "")).ToArray
        Return aRet.Length > 0
    End Function

    ''' <summary>
    ''' The query pickers (顧客, 卡券, POS 查詢): binds grid dg to the rows of sql (values as parameters), the columns titled by
    ''' heads(1..) where given (index 0 unused, as their callers fill them).
    ''' </summary>
    Friend Shared Function ShowQuery(ByVal owner As Form, ByVal dg As DataGridView, ByVal sql As String, ByVal heads() As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As DataTable = LoadRows(owner, sql, values)
        dg.DataSource = dt
        For i As Integer = 1 To If(heads Is Nothing, 0, Math.Min(UBound(heads), dg.Columns.Count))
            If Trim(heads(i) & "") <> "" Then dg.Columns(i - 1).HeaderText = heads(i)
        Next
        Return dt
    End Function

    ''' <summary>The picked row of grid dg into aRet(1..), its columns in order (index 0 unused); False when no row is picked.</summary>
    Friend Shared Function PickToArray(ByVal dg As DataGridView, ByRef aRet() As String) As Boolean
        Dim rows As DataRow() = PickedRows(dg)
        If rows.Length = 0 Then Return False
        Dim n As Integer = rows(0).Table.Columns.Count
        If aRet Is Nothing OrElse UBound(aRet) < n Then ReDim Preserve aRet(n)
        For i As Integer = 1 To n
            aRet(i) = Trim(rows(0)(i - 1) & "")
        Next
        Return True
    End Function

    ''' <summary>
    ''' The small code tables kept on a grid (片語, 架位): the rows of table (code keyCol, text textCol; with scopeCol, those whose
    ''' scopeCol is scope) are keyed in DataGridView1; on 確定 a row without a code gets the next one (the highest number + 1, as
    ''' long as the codes are; with a scope, the highest of the whole table, whose key the code is alone) and the rows replace the
    ''' stored ones, which the caller reloads.
    ''' </summary>
    Protected Sub EditCodeTable(ByVal table As String, ByVal keyCol As String, ByVal textCol As String, Optional ByVal scopeCol As String = "", Optional ByVal scope As String = "")
        Dim w As String = If(scopeCol = "", "", " where " & scopeCol & "=?")
        Dim dt As DataTable = If(scopeCol = "", LoadRows(Me, "select " & keyCol & "," & textCol & " from " & table & " order by " & keyCol),
                                                LoadRows(Me, "select " & keyCol & "," & textCol & " from " & table & w & " order by " & keyCol, scope))
        If dt.Columns.Count = 0 Then dt.Columns.Add(keyCol) : dt.Columns.Add(textCol)
        For Each c As DataColumn In dt.Columns : c.ReadOnly = False : Next
        DataGridView1.ReadOnly = False
        DataGridView1.AllowUserToAddRows = True
        DataGridView1.AllowUserToDeleteRows = True
        If Not gHelp(dt) Then Return
        DataGridView1.EndEdit()
        Dim kept As DataRow() = dt.Select("", "", DataViewRowState.CurrentRows).Where(Function(r) Trim(r(textCol) & "") <> "").ToArray
        Dim width As Integer = kept.Select(Function(r) Len(Trim(r(keyCol) & ""))).DefaultIfEmpty(3).Max
        Dim codes As IEnumerable(Of DataRow) = kept
        If scopeCol <> "" AndAlso kept.Any(Function(x) Trim(x(keyCol) & "") = "") Then codes = codes.Concat(LoadRows(Me, "select " & keyCol & " from " & table).Rows.Cast(Of DataRow))
        Dim nextNo As Long = codes.Select(Function(r) CLng(Val(Trim(r(keyCol) & "")))).DefaultIfEmpty(0).Max
        For Each r As DataRow In kept.Where(Function(x) Trim(x(keyCol) & "") = "")
            nextNo += 1
            r(keyCol) = If(dt.Columns(keyCol).DataType Is GetType(String), AddZero(nextNo.ToString, width), CObj(nextNo))
        Next
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            If scopeCol = "" Then SqlExecP(AdoConn1, "delete from " & table) Else SqlExecP(AdoConn1, "delete from " & table & w, scope)
            For Each r As DataRow In kept
                If scopeCol = "" Then
                    SqlExecP(AdoConn1, "insert into " & table & " (" & keyCol & "," & textCol & ") values (?,?)", Trim(r(keyCol) & ""), Trim(r(textCol) & ""))
                Else
                    SqlExecP(AdoConn1, "insert into " & table & " (" & keyCol & "," & textCol & "," & scopeCol & ") values (?,?,?)", r(keyCol), Trim(r(textCol) & ""), scope)
                End If
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            Try
                AdoConn1.objCmd.Transaction.Rollback()
            Catch
            End Try
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

    ''' <summary>What 確定 does with a1 before gHelp returns; False when it could not be done.</summary>
    Protected Overridable Function Confirmed(ByVal a1 As Object) As Boolean
        Return True
    End Function

    Friend WithEvents PrintDocument1 As New System.Drawing.Printing.PrintDocument
    ''' <summary>The text of the page being printed.</summary>
    Protected prPrintStr As String = ""
    Private pages As New List(Of String)

    ''' <summary>
    ''' One address label for each row in the view of dt, a page each (as a label printer takes them), through the program's
    ''' print route on the default printer. Each of lines is a label line: the values of the columns it names (space-separated)
    ''' that dt holds. False when nothing was printed.
    ''' </summary>
    Protected Function PrintLabels(ByVal dt As DataTable, ByVal ParamArray lines() As String) As Boolean
        Return PrintPages((From r As DataRowView In dt.DefaultView
                           Select String.Join(vbCrLf, From l In lines
                                                      Let v = String.Join(" ", From c In l.Split(" "c) Where dt.Columns.Contains(c) AndAlso Trim(r(c) & "") <> "" Select Trim(r(c) & ""))
                                                      Where v <> "" Select v)).ToList)
    End Function

    ''' <summary>Prints texts, a page each, through the program's print route on the default printer; False when nothing was printed.</summary>
    Protected Function PrintPages(ByVal texts As List(Of String)) As Boolean
        pages = texts.Where(Function(x) x.Trim <> "").ToList
        If pages.Count = 0 Then Return False
        PrintDocument1.DocumentName = Text
        Return PrintDocument_print(PrintDocument1)
    End Function

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        prPrintStr = pages(0) : pages.RemoveAt(0)
        PrintDocument1_Sub(sender, e, prPrintStr, Nothing, Me)
        e.HasMorePages = pages.Count > 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        lReturn = True
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
