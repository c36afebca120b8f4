Partial Public Class frmItemAddBatch_EZ

    ''' <summary>Fills the filters and the grid's choice columns as frmItem does for the same item fields, and the sort with the saved PuC137.</summary>
    Private Sub frmItemAddBatch_EZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = IIf(Fun_Days.titletype = True, "[" & Name & "]", "") & Text
        Me.Icon = MBastIn.AppFromIcon()
        Dim sC04 As String = "Select A01 as cNo,rtrim(A01)+' '+C01 as cText From TBA013 order by C02,A01"
        ComboLists(ComboC04, sC04, "AddSpace")
        ComboLists(C04, sC04, "TextClear")
        ComboLists(C07, "Select A01 as cNo,C01 as cText From TBA105", "TextClear")
        ComboLists(C58, "Select A01 as cNo,C01 as cText From TBA115", "TextClear")
        ComboListsNotDB(C48, {"Y", "N", "E", "D"}, {pub_getTBA011_Name("C48", "Y"), pub_getTBA011_Name("C48", "N"), pub_getTBA011_Name("C48", "E"), pub_getTBA011_Name("C48", "D")})
        ComboListsNotDB(C56, {"N", "Y"}, {pub_getTBA011_Name("C56", "N"), pub_getTBA011_Name("C56", "Y")})
        ComboListsNotDB(C59, {"N", "Y"}, {fw("應稅商品"), fw("免稅商品")})
        ComboListsNotDB(ComboC35, {"N", "Y"}, {"N", "Y"})
        ComboListsNotDB(ComboC137, {"A", "B"}, {fw("代號"), fw("名稱")})
        ComboC137.SelectedValue = PuC137
        Panelx.Visible = pub_size_color
        Call EZ_POWER("1004", , , , , Nothing, btnUpdate, btnDelAll, btnQry)  'the item master's rights (frmItem.myFromID)
        Fun_frmAuto.SetFontSize(Me)
    End Sub

    Private Sub frmItemAddBatch_EZ_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt.Dispose()
        Me.Dispose()
    End Sub

    Private Sub frmItemAddBatch_EZ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        Fun_frmAuto.SubAutoFromX(Me, PrevResizeX, PrevResizeY)
    End Sub

    Private Sub btnQry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQry.Click
        Call ShowGrid(0)
    End Sub

    ''' <summary>Enter in the keyword box runs the query.</summary>
    Private Sub TxtC01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtC01.KeyPress
        If e.KeyChar = Chr(13) Then Call ShowGrid(0)
    End Sub

    ''' <summary>Writes the ticked rows (sub2), keeping the current row as btnDelAll does.</summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If DataGridView4.RowCount = 0 Then
            MsgBox_fw(fw("沒有任何資料可修改"))
            Exit Sub
        End If
        If MsgBox_fw(fw("確認是否要修改?"), MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        P1 = DataGridView4.CurrentRow.Index
        Call sub2()
    End Sub

    ''' <summary>Ticks or clears every row, coloured as a single tick in CellContentClick.</summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        DataGridView4.EndEdit()
        Dim c As Color = IIf(CheckBox1.Checked, Color.Navy, Color.Black)
        For i As Integer = 0 To mydt.Rows.Count - 1
            mydt.Rows(i)(0) = IIf(CheckBox1.Checked, 1, 0)
            If i < DataGridView4.RowCount Then
                DataGridView4.Rows(i).DefaultCellStyle.ForeColor = c
                DataGridView4.Rows(i).DefaultCellStyle.SelectionForeColor = c
            End If
        Next
    End Sub

    ''' <summary>The clicked row becomes the single item (txtA01) whose picture picup_sql replaces; its stored picture is shown.</summary>
    Private Sub DataGridView4_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellClick
        If e.RowIndex < 0 OrElse e.RowIndex >= DataGridView4.RowCount Then Exit Sub
        txtA01.Text = (DataGridView4.Rows(e.RowIndex).Cells(1).Value & "").Trim
        Dim sPath As String = ""
        Fun_App3.load_pic(sPath, PictureBox1, Fun_Days.Apppath & "\Image\Item" & txtA01.Text)
        txtPhoto.Text = sPath
    End Sub

End Class
