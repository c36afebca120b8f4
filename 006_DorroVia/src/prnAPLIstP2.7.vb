' Lists documents in a grid and opens the matching form for a clicked row. A click in column 2
' picks a form by the row's classType and passes it the row's 單號; a click in column 5 picks
' frmCusomer or frmSupplier by the row's 代號區分 flag. A separate mouse-click handler highlights one
' row at a time, keeping that row's index in the shared Bold_index field (-1 when none), so both
' click handlers act on the same row. Resizing rescales the form once width drifts past 10 pixels
' and keeps the grid filling the window, and two link labels toggle sort direction and a caption.
Partial Public Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header clicks (row index below 0) are ignored. Cell values are read from CurrentRow rather
    ''' than e.RowIndex, and any exception simply ends the click with nothing opened.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex >= 0 Then
            Try
                Select Case e.ColumnIndex
                    Case 2
                        ' A blank classType or 單號 opens nothing.
                        If Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("classType").Value) = "" Then Exit Sub
                        If Fun_App10.Trim(Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("單號").Value)) = "" Then Exit Sub
                        Dim my_classType, my_code As String
                        my_classType = Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("classType").Value)
                        my_code = Fun_App10.Trim(Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("單號").Value))
                        ' Each case builds a form, hands the number to its gHelp entry, then
                        ' closes and disposes it. A classType matching no case does nothing.
                        Select Case my_classType
                            Case my_進貨
                                Dim my_frm As New frmItemReceived
                                Call my_frm.gHelp(my_code, False)
                                my_frm.Close()
                                my_frm.Dispose()
                            Case my_進貨退回
                                Dim my_frm As New frmItemReturn
                                Call my_frm.gHelp(my_code, False, "")
                                my_frm.Close()
                                my_frm.Dispose()

                            Case my_銷售退回
                                Dim my_frm As New frmReturnSale
                                ' This case and the next two set Owner to this form before the
                                ' call. The first two cases do not.
                                my_frm.Owner = Me
                                ' Unlike the other cases, the number goes through
                                ' Fun_Days.SqlInsert(my_code, False) before it is passed.
                                Call my_frm.gHelpInA01(Fun_Days.SqlInsert(my_code, False))
                                my_frm.Close()
                                my_frm.Dispose()
                            Case my_請款單
                                Dim my_frm As New frmPayment
                                my_frm.Owner = Me
                                Call my_frm.gHelp(my_code, False, "", False)
                                my_frm.Close()
                                my_frm.Dispose()
                            Case my_採購預付
                                Dim my_frm As New frmPurchase
                                my_frm.Owner = Me
                                Call my_frm.gHelp(my_code, False, "")
                                my_frm.Close()
                                my_frm.Dispose()
                        End Select

                    Case 5
                        If Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號").Value) = "" Then Exit Sub
                        ' Flag "0" selects frmCusomer and "1" selects frmSupplier. Any other flag
                        ' value opens nothing. Only the frmCusomer call passes a second, empty
                        ' argument.
                        If Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號區分").Value) = "0" Then
                            Dim My_Frm As New frmCusomer
                            Call My_Frm.gHelp_Show(Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號").Value), "")
                            My_Frm.Close()
                        ElseIf Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號區分").Value) = "1" Then

                            Dim My_Frm As New frmSupplier
                            Call My_Frm.gHelp_Show(Fun_App10.Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號").Value))
                            My_Frm.Close()
                        End If


                End Select
                Exit Sub
            Catch Ex As Exception
                ' Errors from a lookup or a form call are swallowed here.
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Nothing runs while minimized. The first call, with PrevResizeX at 0, only records the
    ''' baseline size. Later calls rescale through SubAutoFromX only when width moved more than 10
    ''' pixels: 800 to 805 is skipped, 800 to 820 rescales.
    ''' </summary>
    Private Sub prnAPLIstP2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width 'Form寬
                PrevResizeY = Me.Size.Height 'Form高
            Else
                If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                    SubAutoFromX(Me, PrevResizeX)
                End If
            End If
            ' Grid fills the form minus margins. For example, a 1000x600 form with the grid top at
            ' 50 gives a 985x510 grid.
            DataGridView1.Width = Me.Width - 15
            DataGridView1.Height = Me.Height - (DataGridView1.Top) - 40
        End If
    End Sub

    ''' <summary>
    ''' Columns 3 onward carry the highlight. Column 2's back color is treated as the row's normal
    ''' color when restoring.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If e.RowIndex >= 0 Then
                Try
                ' Clicking a different row first restores the previously highlighted row.
                If Bold_index <> -1 Then
                    If Bold_index <> e.RowIndex Then
                        Dim i As Integer
                        For i = 3 To DataGridView1.ColumnCount - 1
                            DataGridView1.Rows(Bold_index).Cells(i).Style.BackColor = DataGridView1.Rows(Bold_index).Cells(2).Style.BackColor
                            DataGridView1.Rows(Bold_index).Cells(i).Style.SelectionBackColor = DataGridView1.Rows(Bold_index).Cells(2).Style.BackColor
                        Next
                    End If
                End If
                    ' Color.Empty reports its Name as "0", so an unset or white cell 3 counts as
                    ' not highlighted. Such a row gets GColor and becomes Bold_index.
                    If DataGridView1.Rows(e.RowIndex).Cells(3).Style.BackColor.Name = "0" Or DataGridView1.Rows(e.RowIndex).Cells(3).Style.BackColor.Name.ToLower = "white" Then

                        Dim i As Integer
                        For i = 3 To DataGridView1.ColumnCount - 1
                            DataGridView1.Rows(e.RowIndex).Cells(i).Style.BackColor = Fun_Days.GColor
                            DataGridView1.Rows(e.RowIndex).Cells(i).Style.SelectionBackColor = Fun_Days.GColor
                        Next
                        Bold_index = e.RowIndex
                    Else
                        If DataGridView1.Rows(e.RowIndex).Cells(3).Style.BackColor = Fun_Days.GColor Then
                            ' Clicking the highlighted row again clears it, except in columns 2
                            ' and 5. Those clicks open forms, so the highlight stays.
                            If e.ColumnIndex = 2 Or e.ColumnIndex = 5 Then
                            Else
                                Dim i As Integer
                                For i = 3 To DataGridView1.ColumnCount - 1
                                    DataGridView1.Rows(e.RowIndex).Cells(i).Style.BackColor = DataGridView1.Rows(e.RowIndex).Cells(2).Style.BackColor
                                    DataGridView1.Rows(e.RowIndex).Cells(i).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).Cells(2).Style.BackColor
                                Next
                                Bold_index = -1
                            End If
                        Else
                            ' A cell 3 in any other color is also repainted with GColor and
                            ' becomes the highlighted row.
                            Dim i As Integer
                            For i = 3 To DataGridView1.ColumnCount - 1
                                DataGridView1.Rows(e.RowIndex).Cells(i).Style.BackColor = Fun_Days.GColor
                                DataGridView1.Rows(e.RowIndex).Cells(i).Style.SelectionBackColor = Fun_Days.GColor
                            Next
                            Bold_index = e.RowIndex
                        End If
                    End If
                Catch ex As Exception
                End Try
        End If
    End Sub

    Private Sub lkSort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked
        ' An unset Tag (Nothing) equals "" in VB comparison, so the first click switches to "
        ' Desc". The label text is passed through Fun_frmAuto.fw.
        If lkSort.Tag = "" Then
            lkSort.Tag = " Desc"
            lkSort.Text = Fun_frmAuto.fw("排序方式Z~A")
        Else
            lkSort.Tag = ""
            lkSort.Text = Fun_frmAuto.fw("排序方式A~Z")
        End If
    End Sub

    Private Sub LinkLabel2_Click(sender As Object, e As EventArgs) Handles LinkLabel2.Click
        ' Any text other than "顧客代碼" is replaced with "顧客代碼", so the label alternates between the
        ' two captions.
        If LinkLabel2.Text = "顧客代碼" Then
            LinkLabel2.Text = "顧客"
        Else
            LinkLabel2.Text = "顧客代碼"
        End If
    End Sub
End Class
