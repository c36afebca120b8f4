''' <summary>
''' Shows a modal lookup grid filled from a caller-supplied query and lets the user narrow it by
''' keyword and status, then hands the double-clicked row back to the caller. gHelp loads and binds
''' the data, opens the dialog and, once it closes, copies the chosen row and the last applied
''' filters into the caller's arrays. The double-click handler sets the selection flag and the bound
''' position that gHelp reads afterwards. Button1_Click, also triggered by Enter in the keyword box
''' and by a committed status change, reloads the grid with the filtered query.
''' </summary>
Public Class frmWarehouseQuest
    Dim lReturn As Boolean = False, aReturn() As String
    Dim cRDayL As String, cRDayR As String, strKW As String, strC08 As String, cRStore As String
    Dim mydt As New DataTable

    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal rStore As String) As Boolean
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & cHname
        cRStore = rStore
        Try
            mydt.Clear()
            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            With mydt
                .PrimaryKey = New DataColumn() {mydt.Columns.Item("A01")} '主鍵
            End With

            Me.myRS.DataSource = mydt
            Me.myRS.ResetBindings(False)

            DataGridView1.Width = Me.Width - 10
            DataGridView1.Height = Me.Height - DataGridView1.Top - 35 'Windows任務列
            DataGridView1.DataSource = Me.myRS.DataSource

            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor '在控制項上顯示"選取的儲存格"時的背景顏色

            With DataGridView1
                ' Headers come from cFname starting at index 1, so with UBound(cFname) = 4, grid
                ' columns 0–3 get cFname(1)–cFname(4), and columns 2 and 3 are then hidden.
                Dim nW As Short = RoundS(.Width / UBound(cFname), 0)
                For i As Integer = 0 To UBound(cFname) - 1
                    .Columns(i).HeaderText = cFname(i + 1) '這個東西是調整 datagrid的HeaderText 
                    .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    If i = 2 OrElse i = 3 Then .Columns(i).Visible = False
                Next
            End With
            Me.ShowDialog()

            ' The flag is set only by a double-click on a data row, so closing the dialog any
            ' other way returns False and leaves aRet and aSelFlag untouched.
            If lReturn Then
                For i As Integer = 0 To UBound(aRet) - 1
                    ' aRet is 1-based like cFname: aRet(1) receives the first column of the row at
                    ' myRS.Position.
                    aRet(i + 1) = myRS.Current(i) & ""
                Next
                ' These hold the filters from the last search that found rows, or the form's
                ' initial values if no search succeeded.
                aSelFlag(1) = strC08
                aSelFlag(2) = strKW
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            mydt.Dispose()
            MyBase.Dispose()
        End Try
        Return lReturn
    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.RowCount > 0 Then
            If e.RowIndex >= 0 Then
                ' Moving the binding position is what makes myRS.Current in gHelp point at the
                ' clicked row.
                myRS.Position = e.RowIndex
                lReturn = True
            End If
            ' Double-clicking the header row still closes the dialog, but without marking a
            ' selection.
            Me.Close()
        End If
    End Sub

    Private Sub frmItemReturnQuest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        Dim AryItem(2) As String, AryValue(2) As String
        AryValue(0) = "" : AryItem(0) = "不區分"
        AryValue(1) = "N" : AryItem(1) = "作用中"
        AryValue(2) = "Y" : AryItem(2) = "已失效"
        ComboListsNotDB(ComboC08, AryValue, AryItem)

        ' Records the starting filters so gHelp has values to return even if the user never
        ' searches.
        strKW = txtKW.Text : strC08 = ComboC08.SelectedValue
        txtKW.BackColor = UnLockColor
        ComboC08.BackColor = UnLockColor
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strSQL1 As String, strSQL2 As String
        ' A top 1 probe using the same filters as the full query checks that at least one row
        ' matches first.
        strSQL1 = " Select top 1 a.A01"
        strSQL2 = " From TBA106 a "
        strSQL2 &= " left join TBA037 b on a.C02=b.A01 "
        strSQL2 &= " where 1=1"
        '據點狀態
        If ComboC08.SelectedValue <> "" Then strSQL2 &= " and a.C08='" & ComboC08.SelectedValue & "'"
        '關鍵字
        If txtKW.Text.Trim <> "" Then
            ' The first call is passed "And(" and the last one has ")" appended, so the four
            ' alternatives form one OR group that is ANDed with the status filter.
            strSQL2 &= Ft_Like("And(", "a.A01", txtKW.Text)
            strSQL2 &= Ft_Like("or", "a.C01", txtKW.Text)
            strSQL2 &= Ft_Like("or", "b.A01", txtKW.Text)
            strSQL2 &= Ft_Like("or", "b.C02", txtKW.Text) & ")"
        End If
        strSQL2 &= " order by 1 "

        AdoConn1.objCmd.CommandText = strSQL1 & strSQL2
        If CStr(AdoConn1.objCmd.ExecuteScalar) Is Nothing Then
            ' When nothing matches, the message is shown and the grid and saved filters stay as
            ' they were.
            MsgBox_fw(LanguageText(1297, ""), MsgBoxStyle.OkOnly, LanguageText(1298, "")) : Exit Sub
        End If

        strKW = txtKW.Text : strC08 = ComboC08.SelectedValue
        mydt.Clear()

        ' Only the select list changes, and strSQL2 is reused, so the reload applies exactly the
        ' filters the probe tested.
        strSQL1 = " Select a.A01,a.C01,a.C02," & Ft_IIF_Isnull("b.C02", "''") & " as BC02 "

        AdoConn1.objCmd.CommandText = strSQL1 & strSQL2
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

        AdoConn1.objAdapt.Fill(mydt)
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
    End Sub

    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        If e.KeyChar = Chr(13) Then Call Button1_Click(Button1, System.EventArgs.Empty)
    End Sub

    Private Sub ComboC08_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC08.SelectionChangeCommitted
        Call Button1_Click(Button1, System.EventArgs.Empty)
    End Sub

End Class
