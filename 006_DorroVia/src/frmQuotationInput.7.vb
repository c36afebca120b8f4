' Keeps the quotation form's service totals and layout current. Editing quantity or unit price in
' gvS turns non-numeric values into 0, then sub_計算 shows the three results from suball in the
' labels. Resizing lays out the grids against GroupBox2 and btnAdd.
Partial Public Class frmQuotationInput
    Inherits System.Windows.Forms.Form

#Region " InitializeComponent "

    ''' <summary>
    ''' Gap kept between the right edge of gvP and gvS and btnAdd.
    ''' </summary>
    Private Const ItemColC16 As Integer = 20

    Private Sub gvS_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvS.CellValueChanged
        ' While myDataFlag is 0, cell edits do not recalculate.
        If myDataFlag = 0 Then Exit Sub
        Dim intColumnIndex As Integer = e.ColumnIndex
        If intColumnIndex = dts_服務數量 OrElse intColumnIndex = dts_服務單價 Then
            ' Blank or text cells become 0, so suball gets numbers.
            If Not IsNumeric(dtS.Rows(e.RowIndex)(dts_服務數量)) Then
                dtS.Rows(e.RowIndex)(dts_服務數量) = 0
            End If
            If Not IsNumeric(dtS.Rows(e.RowIndex)(dts_服務單價)) Then
                dtS.Rows(e.RowIndex)(dts_服務單價) = 0
            End If
            sub_計算()
        End If
    End Sub

    Private Sub sub_計算()
        Try
            Dim dcount As Double = 0, dpro As Double = 0, dmoney As Double = 0
            ' Any exception from here on is swallowed, and the labels that were not yet set keep
            ' their old text.
            suball(dcount, dpro, dmoney)
            Labelorder.Text = dcount.ToString
            Labelpro.Text = dpro.ToString
            Labelmoney.Text = dmoney.ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmCustOrderInput_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize only records a baseline. Layout changes only when the width moves more
        ' than 10 pixels from it.
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        ElseIf Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
            Fun_frmAuto.SubAutoFromX(Me, PrevResizeX)
            GroupBox2.Height = Me.Size.Height - (GroupBox1.Top + GroupBox1.Height + 50)
            gvOrder.Width = GroupBox2.Width - 10
            gvP.Width = btnAdd.Left - ItemColC16
            gvS.Width = btnAdd.Left - ItemColC16
            If gvS.Visible = False Then
                gvP.Height = GroupBox2.Height - gvP.Top - 10
            Else
                ' Splits the height evenly, e.g. 415 - 20 - 15 = 380 gives 190 each.
                gvP.Height = (GroupBox2.Height - gvP.Top - 15) / 2
                gvS.Height = (GroupBox2.Height - gvP.Top - 15) / 2
                gvS.Top = gvP.Top + gvP.Height + 1
            End If
        End If
        ' Runs on every resize that is not minimized, even under the threshold.
        PanLoad.Top = gvOrder.Top + 100
        PanLoad.Left = Me.Width / 3
    End Sub

#End Region

End Class
