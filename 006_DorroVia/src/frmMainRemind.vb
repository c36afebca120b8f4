' Shows a modal summary of stored-value reminders, one row per identity category, built from a
' detail table handed in by the caller. gHelp copies that table into mydt2 before ShowDialog, and
' this order matters because the Load handler creates the four columns of mydt1 and then calls
' ShowGrid, which reads mydt2. For each category, ShowGrid counts the rows whose balance is below
' their reminder amount and the rows whose reminder date has passed. Clicking one of those counts
' runs the same filter again and passes the matching customer codes to frmCusomerQuest3.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DorroVia.Fun_App10
Imports DorroVia.Fun_Public
Imports System.Web
Imports System.Security.Cryptography

Public Class frmMainRemind
    Private myInfileFlag As String = ""
    Private myFromName As String = ""
    ''' <summary>
    ''' Summary table bound to the grid, filled only by ShowGrid.
    ''' </summary>
    Private mydt1 As New DataTable
    ''' <summary>
    ''' Detail rows from the caller, read by ShowGrid and again by each cell click.
    ''' </summary>
    Private mydt2 As New DataTable

    ''' <summary>
    ''' Indexes follow the order in which Load adds the columns to mydt1, so grid column N is mydt1
    ''' column N.
    ''' </summary>
    Private Const Col身份類別 As Integer = 0
    Private Const Col身份名稱 As Integer = 1
    Private Const Col餘額提醒 As Integer = 2
    Private Const Col到期提醒 As Integer = 3

    ''' <summary>
    ''' Returns True once the dialog closes; returns False if the copy or the dialog throws, for
    ''' example when dtRemind is Nothing.
    ''' </summary>
    Public Function gHelp(ByVal dtRemind As DataTable) As Boolean
        Try
            mydt2 = dtRemind.Copy
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub frmCustOrderSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ""
        Me.Text = IIf(titletype, "[" + Name + "]", "") & fw("儲值提醒")

        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        Try
            ms_ttf(Me, "微軟正黑體")
            ' Columns added by name alone are String columns, so the counts stored later are held
            ' as text.
            mydt1.Columns.Add("身份類別")
            mydt1.Columns.Add("身份名稱")
            mydt1.Columns.Add("餘額提醒")
            mydt1.Columns.Add("到期提醒")
            ShowGrid()
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub


    '顯示grid & 初始化

    Private Sub ShowGrid()
        Dim strMyFilter As String = ""
        ' Grouping and ordering by the raw 身份類別 value decides the order of the summary rows.
        Dim objResult = mydt2.AsEnumerable.GroupBy(Function(x) x("身份類別")).OrderBy(Function(x) x.Key)
        Dim Count As Integer = 0

        For Each objGroup In objResult
            '剩餘金額> 0 


            Dim strtemp1 As String = ""
            Dim CheckResult = From x In mydt2 Where x("身份類別").ToString.Trim = objGroup.Key.ToString.Trim
            For Each r In CheckResult

                ' strtemp1 is reset for each group, so the first row of a category enters this
                ' branch; a category that trims to an empty string matches strtemp1 at once and
                ' goes to Else.
                If strtemp1 <> Trim(r("身份類別").ToString & "") Then
                    strtemp1 = Trim(r("身份類別").ToString & "")
                    ' Counts rows with a positive reminder amount above the balance: amount 500
                    ' and balance 320 gives 180 > 0, so it counts; balance 600 gives -100, so it
                    ' does not. Non-numeric text makes Convert.ToDecimal throw, and Load's Try
                    ' then shows the message.
                    Dim CheckResultMoney = From x In mydt2 Where x("身份類別").ToString.Trim = strtemp1 And Convert.ToDecimal(x("剩餘提醒金額").ToString.Trim) - Convert.ToDecimal(x("儲值餘額").ToString) > 0 And Convert.ToDecimal(x("剩餘提醒金額").ToString.Trim) > 0
                    ' Plain string comparison, so the order is only right when stored dates use
                    ' the same zero-padded yyyy/MM/dd form; empty dates are excluded because they
                    ' would sort before any date.
                    Dim CheckResultTime = From x In mydt2 Where x("身份類別").ToString.Trim = strtemp1 And x("儲值提醒日").ToString.Trim < Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) And x("儲值提醒日").ToString.Trim <> ""
                    ' Categories with no money hit and no date hit get no summary row.
                    If CheckResultMoney.Count > 0 Or CheckResultTime.Count > 0 Then
                        Dim trNewRow1 As DataRow = mydt1.NewRow
                        trNewRow1("身份類別") = r("身份類別")
                        trNewRow1("身份名稱") = r("身份名稱")
                        trNewRow1("餘額提醒") = CheckResultMoney.Count
                        trNewRow1("到期提醒") = CheckResultTime.Count
                        mydt1.Rows.Add(trNewRow1)
                    End If
                Else '相同分類下 只一筆
                    ' Count is declared outside both loops, so this branch adds a row at most once
                    ' per ShowGrid call.
                    If Count = 0 Then
                        Dim CheckResultMoney = From x In mydt2 Where x("身份類別").ToString.Trim = strtemp1 And Convert.ToDecimal(x("剩餘提醒金額").ToString.Trim) - Convert.ToDecimal(x("儲值餘額").ToString) > 0 And Convert.ToDecimal(x("剩餘提醒金額").ToString.Trim) > 0
                        Dim CheckResultTime = From x In mydt2 Where x("身份類別").ToString.Trim = strtemp1 And x("儲值提醒日").ToString.Trim < Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) And x("儲值提醒日").ToString.Trim <> ""
                        If CheckResultMoney.Count > 0 Or CheckResultTime.Count > 0 Then
                            Dim trNewRow1 As DataRow = mydt1.NewRow
                            trNewRow1("身份類別") = r("身份類別")
                            trNewRow1("身份名稱") = r("身份名稱")
                            trNewRow1("餘額提醒") = CheckResultMoney.Count
                            trNewRow1("到期提醒") = CheckResultTime.Count
                            mydt1.Rows.Add(trNewRow1)
                        End If
                        Count += 1

                    End If


                End If





            Next

        Next

        DataGridView1.DataSource = mydt1
        DataGridView1.ReadOnly = True
        With DataGridView1
            .RowHeadersWidth = 25      'Grid 的標題欄的欄寬
            '設定行的高度
            .ColumnHeadersHeight = 30
            '改變首列欄寬
            .RowHeadersWidth = 25
            Dim PageWidth As Short = 0
            PageWidth = Int(DataGridView1.Width / 4)
            For index As Integer = 0 To .ColumnCount - 1
                ' Sizes each column to its content; sorting is turned off so grid row indexes stay
                ' equal to mydt1 row indexes, which the click handler depends on.
                .Columns(index).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(index).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' The category stays in mydt1 while hidden, because the click handler filters mydt2
            ' with it.
            .Columns(Col身份類別).Visible = False
        End With


    End Sub


    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Dim i = e.RowIndex

    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter

    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave

    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Clears any row error left from validation once the cell passes.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If e.FormattedValue.ToString().Length = 0 Then
            Exit Sub
        End If

        Dim number = e.ColumnIndex
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Negative row indexes belong to the header and are ignored.
        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex >= 0 Then

        End If

    End Sub

    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress

        Dim number = DataGridView1.CurrentCell.ColumnIndex

    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, keeps the grid from showing its default error
    ''' dialog.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Only real data rows react; which column was clicked picks the filter.
        If e.RowIndex >= 0 AndAlso DataGridView1.RowCount > 0 Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                Dim strmycuscode As String = ""
                Select Case e.ColumnIndex
                    Case Col餘額提醒
                        ' Repeats the money filter from ShowGrid for the clicked row's hidden
                        ' category, so the list matches the count shown.
                        Dim CheckResult = From x In mydt2 Where x("身份類別").ToString.Trim = mydt1.Rows(e.RowIndex).Item("身份類別").ToString.Trim And Convert.ToDecimal(x("剩餘提醒金額").ToString.Trim) - Convert.ToDecimal(x("儲值餘額").ToString) > 0 And Convert.ToDecimal(x("剩餘提醒金額").ToString.Trim) > 0

                        If CheckResult.Count > 0 Then
                            For Each r In CheckResult
                                ' Codes A1 and B2 build "'A1','B2',", and the trailing comma is
                                ' then cut to give "'A1','B2'".
                                strmycuscode += "'" & r("客戶代號").ToString.Trim & "',"
                            Next
                            If strmycuscode.Length > 0 Then
                                strmycuscode = strmycuscode.Substring(0, strmycuscode.Length - 1)
                            End If
                            Dim gf As New frmCusomerQuest3
                            gf.Owner = Me
                            ' Opens the customer form with the quoted code list; Exit Sub stops
                            ' the Select here.
                            gf.gHelp(strmycuscode)
                            Exit Sub
                        End If
                    Case Col到期提醒
                        ' Repeats the overdue-date filter from ShowGrid for the clicked category.
                        Dim CheckResult = From x In mydt2 Where x("身份類別").ToString.Trim = mydt1.Rows(e.RowIndex).Item("身份類別").ToString.Trim And x("儲值提醒日").ToString.Trim < Now.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) And x("儲值提醒日").ToString.Trim <> ""
                        If CheckResult.Count > 0 Then
                            For Each r In CheckResult
                                ' These codes are joined without Trim, unlike the money branch
                                ' above.
                                strmycuscode += "'" + r("客戶代號") + "',"
                            Next
                            If strmycuscode.Length > 0 Then
                                strmycuscode = strmycuscode.Substring(0, strmycuscode.Length - 1)
                            End If
                            Dim gf As New frmCusomerQuest3
                            gf.Owner = Me
                            gf.gHelp(strmycuscode)
                        End If

                End Select
            End If
        End If
    End Sub


End Class
