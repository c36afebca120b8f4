' Lists rows in DataGridView1 and opens related forms from them. Clicking a button cell in the 單號
' column opens the document form picked by the row's classType. Clicking one in the 代號名稱 column
' opens a customer or supplier form picked by 代號區分. pri_dg_type_btn turns button cells into text
' cells on rows with a blank number or code, so those rows show no button. Mouse clicks toggle a
' highlight colour across a row, and the shared Bold_index field lets the last highlighted row be
' restored when another row is clicked.
Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form


    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete

    End Sub
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError


    End Sub
    ''' <summary>
    ''' Each row is checked on its own. Where 單號 is blank, that cell becomes a text box cell, but
    ''' only while the column's cell type is still a button cell. A blank 代號 does the same to the
    ''' 代號名稱 cell. Any exception on a row, such as ToString on a Nothing value, is caught, and the
    ''' loop goes on to the next row.
    ''' </summary>
    Private Sub pri_dg_type_btn(ByRef dg As DataGridView)
        'DataGridViewButtonCell
        Dim I As Integer
        For I = 0 To dg.Rows.Count - 1
            Dim aaa As DataGridViewRow = dg.Rows(I)
            Try
                If Trim(dg.Rows(I).Cells("單號").Value.ToString) = "" Then
                    If dg.Columns("單號").CellType.Name = "DataGridViewButtonCell" Then
                        dg("單號", I) = New DataGridViewTextBoxCell
                    End If
                End If
                If Trim(dg.Rows(I).Cells("代號").Value.ToString) = "" Then
                    If dg.Columns("代號名稱").CellType.Name = "DataGridViewButtonCell" Then
                        dg("代號名稱", I) = New DataGridViewTextBoxCell
                    End If
                End If
            Catch ex As Exception
            End Try
        Next I

    End Sub



    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' A header click has RowIndex -1, so it never reaches the column dispatch.
        If e.RowIndex >= 0 Then
            Select Case e.ColumnIndex
                Case Me.CoL單號
                    ' Both classType and 單號 must be non-blank. classType is then matched against
                    ' the my_ constants to choose the form whose help entry point loads MyNo.
                    If Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("classType").Value) <> "" Then
                        If Trim(Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("單號").Value)) <> "" Then
                            Dim classType As String = Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("classType").Value)
                            Dim MyNo As String = Trim(Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("單號").Value))
                            Select Case classType
                                Case my_其他收入
                                    Dim objfrm As New frmOtherDS1
                                    Call objfrm.gHelp(MyNo, False, "", False)
                                    objfrm.Close()
                                    objfrm.Dispose()
                                Case my_訂金
                                    Dim objfrm As New frmCustOrder
                                    Call objfrm.gHelp(MyNo, False, False, False, False, False, "", "")
                                Case my_銷售
                                    Dim objfrm As New frmDailySale
                                    Call objfrm.gHelp(MyNo, False, False, "", "")
                                    objfrm.Close()
                                    objfrm.Dispose()
                                Case my_銷退
                                    ' This branch sets Me as the owner and passes the result of
                                    ' SqlInsert(MyNo, False) instead of the raw number.
                                    Dim _frmReturnSale As New frmReturnSale : _frmReturnSale.Owner = Me
                                    Call _frmReturnSale.gHelpInA01(SqlInsert(MyNo, False))
                                    _frmReturnSale.Close()
                                    _frmReturnSale.Dispose()
                                Case my_進貨退回
                                    Dim objfrm As New frmItemReturn
                                    Call objfrm.gHelp(MyNo, False, "")
                                    objfrm.Close()
                                    objfrm.Dispose()
                            End Select
                        End If
                    End If
                Case Me.CoL代號名稱
                    If Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號").Value) <> "" Then
                        ' A 代號區分 of "0" opens the customer form and "1" opens the supplier form.
                        ' Any other value opens nothing.
                        If Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號區分").Value) = "0" Then
                            Dim objfrm As New frmCusomer
                            Call objfrm.gHelp_Show(Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號").Value), "")
                            objfrm.Close()
                        ElseIf Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號區分").Value) = "1" Then
                            Dim objfrm As New frmSupplier
                            Call objfrm.gHelp_Show(Trim(DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("代號").Value))
                            objfrm.Close()
                        End If
                    End If
            End Select
        End If
    End Sub

    Private Sub prnARListP2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Sizes are skipped while minimized.
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The first resize only records the size. Later ones rescale through SubAutoFromX only
            ' when the width moved more than 10 pixels from PrevResizeX: going from 800 to 805
            ' does nothing, while 800 to 820 rescales.
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
            ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                Call SubAutoFromX(Me, PrevResizeX)
            End If
            ' The grid is then stretched to the form width minus 15, with its bottom edge 40
            ' pixels above the form's bottom.
            Me.DataGridView1.Width = Me.Width - 15
            Me.DataGridView1.Height = (Me.Height - Me.DataGridView1.Top - 40)
        End If
    End Sub
    Private Sub DataGridView1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If e.RowIndex >= 0 Then
            Try

                ' If a different row holds the highlight, its cells from CoL日期 onward get back the
                ' 單號 cell's colour, which serves as that row's base colour.
                If Bold_index <> -1 And Bold_index <> e.RowIndex Then
                    For IKK As Integer = CoL日期 To DataGridView1.ColumnCount - 1
                        DataGridView1.Rows(Bold_index).Cells(IKK).Style.BackColor = DataGridView1.Rows(Bold_index).Cells(CoL單號).Style.BackColor
                        DataGridView1.Rows(Bold_index).Cells(IKK).Style.SelectionBackColor = DataGridView1.Rows(Bold_index).Cells(CoL單號).Style.BackColor
                    Next
                End If
                ' An unset Color reports the Name "0", so a date cell with no explicit colour
                ' counts as not highlighted. The row is painted with Fun_Days.GColor and
                ' remembered in Bold_index.
                If DataGridView1.Rows(e.RowIndex).Cells(CoL日期).Style.BackColor.Name = "0" Or DataGridView1.Rows(e.RowIndex).Cells(CoL日期).Style.BackColor.Name.ToLower = "while" Then
                    For IKK As Integer = CoL日期 To DataGridView1.ColumnCount - 1
                        DataGridView1.Rows(e.RowIndex).Cells(IKK).Style.BackColor = Fun_Days.GColor
                        DataGridView1.Rows(e.RowIndex).Cells(IKK).Style.SelectionBackColor = Fun_Days.GColor
                    Next
                    Bold_index = e.RowIndex
                Else

                    ' Clicking an already highlighted row clears the highlight. Clicks on 單號 or
                    ' 代號名稱 leave it in place, since those cells open forms through
                    ' CellContentClick.
                    If DataGridView1.Rows(e.RowIndex).Cells(CoL日期).Style.BackColor = Fun_Days.GColor Then

                        If e.ColumnIndex = CoL單號 Or e.ColumnIndex = CoL代號名稱 Then
                        Else
                            For IKK As Integer = CoL日期 To DataGridView1.ColumnCount - 1
                                DataGridView1.Rows(e.RowIndex).Cells(IKK).Style.BackColor = DataGridView1.Rows(e.RowIndex).Cells(CoL單號).Style.BackColor
                                DataGridView1.Rows(e.RowIndex).Cells(IKK).Style.SelectionBackColor = DataGridView1.Rows(e.RowIndex).Cells(CoL單號).Style.BackColor
                            Next
                            Bold_index = -1
                        End If
                    Else
                        ' Any other explicit colour also counts as not highlighted, so the row
                        ' gets highlighted.
                        For IKK As Integer = CoL日期 To DataGridView1.ColumnCount - 1
                            DataGridView1.Rows(e.RowIndex).Cells(IKK).Style.BackColor = Fun_Days.GColor
                            DataGridView1.Rows(e.RowIndex).Cells(IKK).Style.SelectionBackColor = Fun_Days.GColor
                        Next
                        Bold_index = e.RowIndex
                    End If
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Tag alternates between an empty string and " Desc", and the label text from fw changes with
    ''' it. The Tag therefore always matches the direction shown.
    ''' </summary>
    Private Sub lkSort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lkSort.LinkClicked

        If Me.lkSort.Tag = "" Then
            Me.lkSort.Tag = " Desc"
            Me.lkSort.Text = fw("排序方式Z~A")

        Else
            Me.lkSort.Tag = ""
            Me.lkSort.Text = fw("排序方式A~Z")
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        ' The caption alternates between the two literal strings, and any other caption is reset
        ' to "顧客代碼".
        If Me.LinkLabel2.Text = "顧客代碼" Then
            Me.LinkLabel2.Text = "顧客"
        Else
            Me.LinkLabel2.Text = "顧客代碼"

        End If

    End Sub
End Class
