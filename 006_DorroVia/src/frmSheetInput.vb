Imports NPOI.SS.UserModel
''' <summary>
''' What the sheet imports share: 選擇檔案 reads the first sheet of an .xls/.xlsx file (NPOI) from FirstRow on, one column a
''' field of Fields (A the first), and checks it; the good rows wait in Lines (shown in DataGridView1), the others are listed
''' in ListErr with their sheet row. 確定 returns True once rows were read; with ShowWarehouse the user also picks the
''' warehouse the rows go to (ComboWH).
''' </summary>
Public Class frmSheetInput
    Inherits System.Windows.Forms.Form

    Protected Fields() As String = {}
    Protected NumberFields() As String = {}
    Protected BlankZeroFields() As String = {}
    Protected FirstRow As Integer = 2
    Protected ShowWarehouse As Boolean = False
    Protected lReturn As Boolean = False
    Protected Lines As New DataTable
    Protected Errs As New List(Of String)
    Friend WithEvents TxtFile As New TextBox With {.Name = "TxtFile", .ReadOnly = True, .Location = New Point(12, 12), .Size = New Size(400, 24)}
    Friend WithEvents cmdFile As New Button With {.Name = "cmdFile", .Text = "選擇檔案", .Location = New Point(418, 12), .Size = New Size(100, 24)}
    Friend WithEvents ComboWH As New ComboBox With {.Name = "ComboWH", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(524, 12), .Size = New Size(104, 24), .Visible = False}
    Friend WithEvents DataGridView1 As New DataGridView With {.Name = "DataGridView1", .ReadOnly = True, .AllowUserToAddRows = False, .Location = New Point(12, 42), .Size = New Size(616, 270), .Anchor = CType(15, AnchorStyles)}
    Friend WithEvents ListErr As New ListBox With {.Name = "ListErr", .Location = New Point(12, 318), .Size = New Size(616, 64), .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom}
    Friend WithEvents ButtonOK As New Button With {.Name = "ButtonOK", .Text = "確定", .Location = New Point(12, 388), .Size = New Size(110, 24), .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom}
    Friend WithEvents cmdClose As New Button With {.Name = "cmdClose", .Text = "關閉", .Location = New Point(128, 388), .Size = New Size(110, 24), .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom}

    Public Sub New()
        ClientSize = New Size(640, 420)
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {TxtFile, cmdFile, ComboWH, DataGridView1, ListErr, ButtonOK, cmdClose})
    End Sub

    Private Sub frmSheetInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        If ShowWarehouse Then
            ComboWH.Visible = True
            ComboLists(ComboWH, fun_ComboWarehouseTSQL(""), "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboWH.SelectedValue = PuWarehouse
        End If
    End Sub

    ''' <summary>
    ''' Reads file into Lines: from FirstRow (1-based) on, a row with a blank first cell is skipped; a blank or non-numeric
    ''' cell of NumberFields, a non-numeric one of BlankZeroFields (blank counts 0), or a row that CheckLine refuses, goes
    ''' to Errs instead. True when no row was refused.
    ''' </summary>
    Public Function ReadSheet(ByVal file As String) As Boolean
        Errs.Clear()
        Using fs As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sh As ISheet = WorkbookFactory.Create(fs).GetSheetAt(0)
            ReadTitles(sh)
            Lines = New DataTable
            For Each c As String In Fields
                Lines.Columns.Add(c, GetType(String))
            Next
            For y As Integer = FirstRow - 1 To sh.LastRowNum
                Dim row As IRow = sh.GetRow(y)
                If row Is Nothing Then Continue For
                Dim r As DataRow = Lines.NewRow
                For i As Integer = 0 To Fields.Length - 1
                    Dim cell As ICell = row.GetCell(i)
                    r(i) = If(cell Is Nothing, "", Trim(cell.ToString))
                Next
                If r(0) & "" = "" Then Continue For
                Dim msg As String = ""
                For Each c As String In BlankZeroFields
                    If r(c) & "" = "" Then r(c) = "0"
                Next
                For Each c As String In NumberFields.Concat(BlankZeroFields)
                    If Not IsNumeric_X(r(c) & "") Then msg &= c & fw("不為數字。")
                Next
                If msg = "" Then msg = CheckLine(r)
                If msg = "" Then Lines.Rows.Add(r) Else Errs.Add(String.Format("{0} {1} {2}", y + 1, r(0), msg))
            Next
        End Using
        DataGridView1.DataSource = Lines
        ListErr.Items.Clear()
        ListErr.Items.AddRange(Errs.ToArray)
        Return Errs.Count = 0
    End Function

    ''' <summary>For a sheet whose columns its title row names: sets Fields from that row before the rows are read.</summary>
    Protected Overridable Sub ReadTitles(ByVal sh As ISheet)
    End Sub

    ''' <summary>
    ''' Fields of a sheet whose title row (the one above FirstRow) names a code of table (by its name C01 or code A01) over
    ''' each column after the lead fields: lead, then those codes, an unknown or repeated title as "?" and its column; the
    ''' codes are also the BlankZeroFields.
    ''' </summary>
    Protected Sub TitleFields(ByVal sh As ISheet, ByVal lead() As String, ByVal table As String)
        Dim t As IRow = sh.GetRow(FirstRow - 2)
        Dim f As New List(Of String)(lead)
        For i As Integer = lead.Length To If(t Is Nothing, 0, t.LastCellNum) - 1
            Dim title As String = If(t.GetCell(i) Is Nothing, "", Trim(t.GetCell(i).ToString))
            Dim code As String = If(title = "", "", SqlValueP(AdoConn1, "select A01 from " & table & " where C01=? or A01=?", title, title).Trim)
            f.Add(If(code = "" OrElse f.Contains(code), "?" & i, code))
        Next
        Fields = f.ToArray
        BlankZeroFields = f.Skip(lead.Length).Where(Function(x) Not x.StartsWith("?")).ToArray
    End Sub

    ''' <summary>On 確定 (after TitleFields): write(line, code, value) for each read line's non-zero value under each titled code, in
    ''' one transaction; a blank or 0 value is left as it is.</summary>
    Protected Sub WriteTitledValues(ByVal write As Action(Of DataRow, String, Double))
        If Not lReturn Then Exit Sub
        AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
        Try
            For Each r As DataRow In Lines.Rows
                For Each code As String In BlankZeroFields
                    If CDBL_X(r(code)) <> 0 Then write(r, code, CDBL_X(r(code)))
                Next
            Next
            AdoConn1.objCmd.Transaction.Commit()
        Catch ex As Exception
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    ''' <summary>What is wrong with a read row, "" when it can be imported.</summary>
    Protected Overridable Function CheckLine(ByVal r As DataRow) As String
        Return ""
    End Function

    Private Sub cmdFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        Using d As New OpenFileDialog With {.Filter = "Excel Files(*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*", .RestoreDirectory = True}
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            TxtFile.Text = d.FileName
            Try
                If Not ReadSheet(d.FileName) Then MsgBox_fw("資料來源有誤，請先更正後，再重新匯入!!", MsgBoxStyle.OkOnly, "")
            Catch ex As Exception
                MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            End Try
        End Using
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If Lines.Rows.Count = 0 Then MsgBox_fw("請先選擇檔案", MsgBoxStyle.OkOnly, "") : Exit Sub
        lReturn = True
        Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
