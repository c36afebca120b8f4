Partial Public Class frmCustOrderOpen

    ''' <summary>A grid value that doesn't fit its column is dropped without the grid's own error box.</summary>
    Private Sub Grids_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError, DataGridView3.DataError
        e.ThrowException = False
    End Sub

    Dim PrevResizeX As Long = 0

    Private Sub frmCustOrderOpen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype = True, "[" & Name & "]", "") & Text
        DataGridView2.AutoGenerateColumns = False : DataGridView2.DataSource = mydt2
        DataGridView3.AutoGenerateColumns = False : DataGridView3.DataSource = mydt3
    End Sub

    Private Sub frmCustOrderOpen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Size.Width
        ElseIf Math.Abs(PrevResizeX - Size.Width) > 10 Then
            SubAutoFromX(Me, PrevResizeX)
        End If
    End Sub

    ''' <summary>Double-clicking a column header enlarges the item grid to the form, or puts it back, as the service grid does.</summary>
    Private Sub DataGridView2_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.ColumnHeaderMouseDoubleClick
        DataGridView2.BringToFront()
        If DataGridView2.Location.Y = 0 Then
            reGVitem(DataGridView2, Label26.Location.Y + 50, Me.Size.Width - 10, Me.Size.Height - (Label26.Location.Y + 50 + 35), PuImageHight, ItemColImage, False)
        Else
            reGVitem(DataGridView2, 0, Me.Size.Width - 10, Me.Size.Height - 35, PuBigImageHight, ItemColImage, True)
        End If
    End Sub

    ''' <summary>The item pictures, when they are shown.</summary>
    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView2.DataBindingComplete
        DataGridView2.Columns(ItemColImage).Visible = PubItemImageShow
        If PubItemImageShow Then grid_load_pic(DataGridView2, mydt2, ItemColImage, PuImageHight, "C01")
    End Sub

    ''' <summary>選取: a click marks the line for the split ("V"), or unmarks it.</summary>
    Private Sub Grids_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick, DataGridView3.CellClick
        Dim gv As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 OrElse gv.Columns(e.ColumnIndex).DataPropertyName <> "SValue" Then Exit Sub
        Dim r As DataRowView = TryCast(gv.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If r IsNot Nothing Then r("SValue") = If(Trim(r("SValue") & "") = "V", "", "V")
    End Sub

    ''' <summary>拆單數量: the quantity of the line that goes to the new order; a line with one is marked.</summary>
    Private Sub Grids_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick, DataGridView3.CellContentClick
        Dim gv As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 OrElse gv.Columns(e.ColumnIndex).DataPropertyName <> "NewQty" Then Exit Sub
        Dim r As DataRowView = TryCast(gv.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If r Is Nothing Then Exit Sub
        Dim s As String = InputBox(fw("請輸入拆單數量") & " (" & Trim(r("C01Name") & "") & ")", Me.Text, CDBL_X(r("C02")).ToString)
        If s.Trim = "" Then Exit Sub
        If Not IsNumeric(s) OrElse CDBL_X(s) < 0 OrElse CDBL_X(s) > CDBL_X(r("C02")) Then MsgBox_fw(fw("錯誤!!拆單數量不可超過訂單量。"), MsgBoxStyle.OkOnly, "") : Exit Sub
        r("NewQty") = CDBL_X(s)
        r("SValue") = If(CDBL_X(s) > 0, "V", "")
    End Sub

    ''' <summary>A double click on a line's picture shows it large.</summary>
    Private Sub Grids_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentDoubleClick, DataGridView3.CellContentDoubleClick
        Dim gv As DataGridView = CType(sender, DataGridView)
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 Then Exit Sub
        Dim r As DataRowView = TryCast(gv.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If r Is Nothing Then Exit Sub
        Dim f As String = Apppath & "\Image\Item" & Trim(r("C01") & "")
        If My.Computer.FileSystem.FileExists(f) Then frmLoadImage.gHelp(f)
    End Sub

End Class
