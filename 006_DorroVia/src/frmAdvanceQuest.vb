''' <summary>What the 預付/預收貨款 queries share (frmAdvancePayQuest on TBB183 with the suppliers TBA006, frmAdvanceRecQuest on TBB187 with
''' the customers TBA037): the date range (TxtC01L/R), 據點 (ComboC03), 方式 (ComboC05) and keyword (txtKW); 查詢 (Button1) lists the
''' documents that match in DataGridView1. 確定 (ButtonOK) or a double click returns the filters in aSend(0..4) (from, to, site, kind,
''' keyword) and the A01 of the picked document in aRet(1).</summary>
Public Class frmAdvanceQuest
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtC01L As New TextBox With {.Name = "TxtC01L", .Location = New Point(12, 12), .Size = New Size(100, 24)}
    Friend WithEvents TxtC01R As New TextBox With {.Name = "TxtC01R", .Location = New Point(118, 12), .Size = New Size(100, 24)}
    Friend WithEvents ComboC03 As New ComboBox With {.Name = "ComboC03", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(224, 12), .Size = New Size(120, 24)}
    Friend WithEvents ComboC05 As New ComboBox With {.Name = "ComboC05", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(350, 12), .Size = New Size(100, 24)}
    Friend WithEvents txtKW As New TextBox With {.Name = "txtKW", .Location = New Point(456, 12), .Size = New Size(100, 24)}
    Friend WithEvents Button1 As New Button With {.Name = "Button1", .Text = "查詢", .Location = New Point(562, 12), .Size = New Size(66, 24)}
    Friend WithEvents ButtonOK As New Button With {.Name = "ButtonOK", .Text = "確定", .Location = New Point(12, 386), .Size = New Size(110, 24), .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom}
    Friend WithEvents DataGridView1 As New DataGridView With {.Name = "DataGridView1", .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
                                                              .Location = New Point(12, 42), .Size = New Size(616, 336), .Anchor = CType(15, AnchorStyles)}
    Protected lReturn As Boolean = False
    Protected mydt As New DataTable
    ''' <summary>The document table and the table of the names its C02 points at.</summary>
    Protected myTable As String = "", myNameTable As String = ""
    ''' <summary>The caller's own condition on the documents (a, b), added to every search.</summary>
    Private myFilter As String = ""

    Public Sub New()
        ClientSize = New Size(640, 420)
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {TxtC01L, TxtC01R, ComboC03, ComboC05, txtKW, Button1, DataGridView1, ButtonOK})
    End Sub

    Protected Function pri_Quest(ByVal cStore As Object, ByVal cFilter As String, ByRef aSend() As String, ByRef aRet() As String) As Boolean
        lReturn = False
        myFilter = cFilter & ""
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        ' The caller's own list (the reminders) is not cut to a date range.
        If myFilter = "" Then
            TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays())), "yyyy/MM/dd")
            TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays())), "yyyy/MM/dd")
        End If
        ComboListsNotDB(ComboC05, New String() {"", "A", "B", "C"}, New String() {"不區分", "現金支付", "匯款支付", "票據支付"})
        ComboC05.SelectedValue = ""
        Try
            ComboLists(ComboC03, fun_ComboWarehouseTSQL(""), "add", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboC03.SelectedValue = cStore & ""
            ' A list the caller narrowed (the reminders) shows at once.
            If myFilter <> "" Then pri_Show()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
        ShowDialog()
        If lReturn Then
            aSend = New String() {TxtC01L.Text.Trim, TxtC01R.Text.Trim, ComboC03.SelectedValue & "", ComboC05.SelectedValue & "", txtKW.Text.Trim}
            aRet = New String() {"", If(DataGridView1.CurrentRow Is Nothing, "", DataGridView1.CurrentRow.Cells("A01").Value & "")}
        End If
        Return lReturn
    End Function

    ''' <summary>The documents within the filters (the range only when both ends are given), newest first.</summary>
    Private Sub pri_Show()
        Dim v As New List(Of Object)
        Dim sql As String = "select a.A01,a.C01,a.C02," & Ft_IIF_Isnull("b.C01", "''") & " as C02Name,a.C03,a.C05,a.C06,a.C29 from " & myTable &
            " a left join " & myNameTable & " b on a.C02=b.A01 where 1=1"
        If TxtC01L.Text.Trim <> "" And TxtC01R.Text.Trim <> "" Then sql &= " and a.C01 between ? and ?" : v.Add(TxtC01L.Text.Trim) : v.Add(TxtC01R.Text.Trim)
        If (ComboC03.SelectedValue & "").Trim <> "" Then sql &= " and a.C03=?" : v.Add(ComboC03.SelectedValue & "")
        If (ComboC05.SelectedValue & "").Trim <> "" Then sql &= " and a.C05=?" : v.Add(ComboC05.SelectedValue & "")
        If txtKW.Text.Trim <> "" Then
            sql &= " and (a.A01 like ? or a.C29 like ? or b.A01 like ? or b.C01 like ?)"
            For i As Integer = 1 To 4
                v.Add("%" & txtKW.Text.Trim & "%")
            Next
        End If
        mydt = SqlP_Table(AdoConn1, sql & myFilter & " order by a.C01 desc,a.A01 desc", v.ToArray)
        DataGridView1.DataSource = mydt
        Dim head() As String = {"單號", "日期", "代號", "名稱", "據點", "方式", "金額", "備註"}
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).HeaderText = head(i)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            pri_Show()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        lReturn = True
        Close()
    End Sub

    Private Sub TxtC01L_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01L.DoubleClick
        TxtC01L.Text = ShowHelp.SelectDate(TxtC01L.Text, "", False, False, False)
    End Sub

    Private Sub TxtC01R_DoubleClick(sender As Object, e As EventArgs) Handles TxtC01R.DoubleClick
        TxtC01R.Text = ShowHelp.SelectDate(TxtC01R.Text, "", False, False, False)
    End Sub
End Class
