' Checks numeric entry in the quantity and unit-price columns of two detail grids, gvP and gvS,
' and keeps their layout in step with the form's size. Each grid has two handlers. CellValidating
' rejects text that Fun_App.IsNumeric_X refuses, and CellValueChanged sets a non-numeric cell in
' the backing table (dtP or dtS) to 0 and then calls sub_計算 to refresh the three total labels
' through suball. All four handlers do nothing while the shared myDataFlag is 0.
Partial Public Class frmQuotationEnInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pixel gap subtracted from btnAdd.Left to size both grids; for example, btnAdd.Left 800 gives
    ''' grids 780 wide.
    ''' </summary>
    Const ItemColC16 As Integer = 20

    Private Sub gvP_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvP.CellValidating
        Dim MyStr As String
        If myDataFlag = 0 Then Return
        ' Empty text passes so a cell can be cleared; CellValueChanged then stores 0 for it.
        If e.FormattedValue.ToString.Length = 0 Then Return
        Select Case e.ColumnIndex
            Case dtp_商品數量
                '檢查錄入數字
                If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then
                    MyStr = Fun_frmAuto.fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    gvP.Rows(e.RowIndex).ErrorText = MyStr
                    ' Cancel keeps the user in the cell, and CancelEdit drops the typed text,
                    ' before the message is shown.
                    e.Cancel = True
                    gvP.CancelEdit()
                    Fun_Days.MsgBox_fw(MyStr, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            ' No Exit Sub is needed here because this is the last case.
            Case dtp_商品單價 '單價跟金額
                '檢查錄入數字
                If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then
                    MyStr = Fun_frmAuto.fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    gvP.Rows(e.RowIndex).ErrorText = MyStr
                    e.Cancel = True
                    gvP.CancelEdit()
                    Fun_Days.MsgBox_fw(MyStr, MsgBoxStyle.OkOnly, "")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same checks as gvP_CellValidating, applied to the service quantity and price columns.
    ''' </summary>
    Private Sub gvS_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvS.CellValidating
        Dim MyStr As String
        If myDataFlag = 0 Then Return
        If e.FormattedValue.ToString.Length = 0 Then Return

        Select Case e.ColumnIndex
            Case dts_服務數量
                '檢查錄入數字
                If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then
                    MyStr = Fun_frmAuto.fw("錯誤!!數量，請輸入數值，勿輸入全形字體。")
                    gvS.Rows(e.RowIndex).ErrorText = MyStr
                    e.Cancel = True
                    gvS.CancelEdit()
                    Fun_Days.MsgBox_fw(MyStr, MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If
            Case dts_服務單價 '單價跟金額
                '檢查錄入數字
                If Fun_App.IsNumeric_X(e.FormattedValue.ToString) = False Then
                    MyStr = Fun_frmAuto.fw("錯誤!!單價，請輸入數值，勿輸入全形字體。")
                    gvS.Rows(e.RowIndex).ErrorText = MyStr
                    e.Cancel = True
                    gvS.CancelEdit()
                    Fun_Days.MsgBox_fw(MyStr, MsgBoxStyle.OkOnly, "")
                End If
        End Select
    End Sub

    Private Sub gvP_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvP.CellValueChanged
        If myDataFlag = 0 Then Return
        Select Case e.ColumnIndex
            Case dtp_商品數量, dtp_商品單價
                ' Indexes dtP with the grid's row index, so grid row order must match dtP row
                ' order. A DBNull cell is not numeric and becomes 0, so totals never see blanks.
                If Not IsNumeric(dtP.Rows(e.RowIndex).Item(dtp_商品數量)) Then
                    dtP.Rows(e.RowIndex).Item(dtp_商品數量) = 0
                End If
                If Not IsNumeric(dtP.Rows(e.RowIndex).Item(dtp_商品單價)) Then
                    dtP.Rows(e.RowIndex).Item(dtp_商品單價) = 0
                End If
                Call sub_計算()
        End Select
    End Sub

    Private Sub gvS_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvS.CellValueChanged
        If myDataFlag = 0 Then Return
        Select Case e.ColumnIndex
            Case dts_服務數量, dts_服務單價
                ' Same zero-filling as gvP_CellValueChanged, on dtS.
                If Not IsNumeric(dtS.Rows(e.RowIndex).Item(dts_服務數量)) Then
                    dtS.Rows(e.RowIndex).Item(dts_服務數量) = 0
                End If
                If Not IsNumeric(dtS.Rows(e.RowIndex).Item(dts_服務單價)) Then
                    dtS.Rows(e.RowIndex).Item(dts_服務單價) = 0
                End If

                Call sub_計算()
        End Select
    End Sub

    Private Sub sub_計算()
        Try
            Dim rSum1 As Double = 0
            Dim rSum2 As Double = 0
            Dim rSum3 As Double = 0
            ' suball fills the three sums by reference. If it throws, the exception is swallowed
            ' and the labels keep their earlier text.
            Call suball(rSum1, rSum2, rSum3)
            Labelorder.Text = rSum1.ToString
            Labelpro.Text = rSum2.ToString
            Labelmoney.Text = rSum3.ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmCustOrderInput_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Return
        ' The first resize only records the size, so the initial shrink does not trigger a
        ' re-layout.
        If PrevResizeX = 0 Then '因為第一次進入視窗時，Me.WindowState = FormWindowState.Normal 會使得視窗大小縮小
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            Call Fun_frmAuto.SubAutoFromX(Me, PrevResizeX)

            '調整 groupBox2 的X軸高度
            GroupBox2.Height = Me.Size.Height - (GroupBox1.Top + GroupBox1.Height + 50)
            '調整 明細的表格寬度
            gvOrder.Width = GroupBox2.Width - 10
            gvP.Width = btnAdd.Left - ItemColC16
            gvS.Width = btnAdd.Left - ItemColC16
            '計算 明細有兩個表格或一個表格
            If gvS.Visible = False Then
                gvP.Height = GroupBox2.Height - gvP.Top - 10
            Else
                ' For example, with GroupBox2.Height 600 and gvP.Top 20, each grid gets
                ' (600-20-15)/2 = 282.5, stored as 282. gvS then starts at 20+282+1 = 303.
                gvP.Height = (GroupBox2.Height - gvP.Top - 15) / 2
                gvS.Height = (GroupBox2.Height - gvP.Top - 15) / 2
                gvS.Top = gvP.Top + gvP.Height + 1
            End If
        End If

        ' Runs on every non-minimized resize, including the first, to keep the loading panel
        ' centred over the order grid.
        PanLoad.Top = gvOrder.Top + 100
        PanLoad.Left = Me.Width / 3
    End Sub
End Class
