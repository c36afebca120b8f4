' Shows a modal list of stock-image web addresses for one product, one row per record read from
' TBA106, with cells to open or copy each address. gHelp stores the incoming code and name in
' fields before showing the form, because the Load handler reads them. Load fills mydt from
' TBA106, derives the product key from separators in the code and name, then builds a display
' table bound to the grid. The click handler reads the address back from grid column 1 and relies
' on grid rows keeping mydt's row order.
Imports System.Text

Public Class frmItemGroupHttp
    Dim mydt As New DataTable
    Dim ItemCodeIn As String = ""
    Dim ItemNameIn As String = ""
    ''' <summary>
    ''' Returns True once the dialog closes, and False only if ShowDialog throws.
    ''' </summary>
    Public Function gHelp(ByVal ItemCode As String, ByVal ItemName As String) As Boolean
        ItemCodeIn = ItemCode
        ItemNameIn = ItemName
        Try
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub frmItemGroupHttp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & fw("組合商品據點庫存圖網址")
        SetFontSize(Me)

        Dim SqlStr As New StringBuilder
        Dim ItemName As String = ""
        Dim ilen(3) As Integer
        Dim dt As New DataTable
        Dim DR As DataRow
        dt.Columns.Add("據點")
        dt.Columns.Add("網址")
        dt.Columns.Add("查看")
        dt.Columns.Add("複製")

        SqlStr.Clear()
        SqlStr.AppendLine("select A01,C01")
        SqlStr.AppendLine("from TBA106")

        mydt.Clear()
        AdoConn1.objCmd.CommandText = SqlStr.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)

        ' Each entry is the first position of "_" or "-" in the code or name, or -1 when absent.
        ilen(0) = ItemCodeIn.IndexOf("_")
        ilen(1) = ItemNameIn.IndexOf("_")
        ilen(2) = ItemCodeIn.IndexOf("-")
        ilen(3) = ItemNameIn.IndexOf("-")

        Dim ilenmax As Integer = -1
        For i As Integer = 0 To UBound(ilen)
            If ilen(i) > ilenmax Then
                ilenmax = ilen(i)
            End If
        Next
        ' Cases are tested in order, so a tie between positions favours the name over the code and
        ' "_" over "-". Example: code "AB_12" and name "Shirt-Red" give {2,-1,-1,5}, so the
        ' maximum is 5, which is ilen(3), and the key becomes "Shirt-". Code "AB_12" with name "X"
        ' gives a maximum of 2, which is ilen(0), and the key becomes "AB_12[_]".
        Select Case ilenmax
            Case -1
                ItemName = ItemNameIn
            Case ilen(1)
                ItemName = ItemNameIn & "[_]"
                ItemName = ItemNameIn.Substring(0, ItemNameIn.IndexOf("_")) & "[_]"
            Case ilen(3)
                ItemName = ItemNameIn & "-"
                ItemName = ItemNameIn.Substring(0, ItemNameIn.IndexOf("-")) & "-"
            Case ilen(0)
                ItemName = ItemCodeIn & "[_]"
            Case ilen(2)
                ItemName = ItemCodeIn & "-"
            Case Else
                ItemName = ItemNameIn
        End Select
        Dim Quest_Str As String = ""
        ' One address per TBA106 row. A01 goes into the query string and C01 is the displayed
        ' label, and each value passes through EnCode.
        For Each SrcRow As DataRow In mydt.Rows
            '庫存圖
            Quest_Str = pubhttpRpMain & "3WebImage.ashx?" & String.Format("A01={0}&A02={1}&A03={2}" _
                                                                          , EnCode(PubMSCompUser) _
                                                                          , EnCode(ItemName) _
                                                                          , EnCode(SrcRow("A01")))
            DR = dt.NewRow
            DR(0) = SrcRow("C01").ToString & ""
            DR(1) = Quest_Str
            DR(2) = fw("查看")
            DR(3) = fw("複製")
            dt.Rows.Add(DR)
        Next
        DataGridView1.DataSource = dt
        With DataGridView1
            .RowHeadersWidth = 25
            ' Sorting is disabled so grid row indexes stay aligned with mydt rows, which the click
            ' handler indexes directly.
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                If i = 1 Then
                    .Columns(i).Width = 300
                Else
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                End If
            Next
        End With

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
    End Sub

    Private Sub DataGridView1_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellLeave
    End Sub

    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated
        ' Clears any error marker on the row once a cell passes validation.
        DataGridView1.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Ignores clicks when the grid is empty, when no row is current, or when the only row has
        ' a blank A01.
        If DataGridView1.RowCount <= 0 OrElse DataGridView1.CurrentCell.RowIndex < 0 _
        OrElse (mydt.Rows.Count = 1 And mydt.Rows(DataGridView1.CurrentRow.Index)(0).ToString.Trim = "") Then
            Exit Sub
        End If

        ' Column 2 opens the address from column 1 through GetWeb. Column 3 copies that address to
        ' the clipboard and confirms it.
        Select Case e.ColumnIndex
            Case 2
                GetWeb(DataGridView1(1, e.RowIndex).Value & "", False)
            Case 3
                My.Computer.Clipboard.SetText(DataGridView1(1, e.RowIndex).Value & "")
                MsgBox_fw("複製網址成功", MsgBoxStyle.OkOnly, "")
        End Select
    End Sub
End Class
