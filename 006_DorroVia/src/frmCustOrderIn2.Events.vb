Partial Public Class frmCustOrderIn2

    ''' <summary>
    ''' When the date box filters on the shipping date (ckDateL tag "B"), its caption follows the
    ''' chosen status: waiting orders by their shipping date, shipped ones by the day they shipped.
    ''' </summary>
    Private Sub ComboC45_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC45.SelectionChangeCommitted
        If ckDateL.Tag = "B" Then
            ckDate.Text = IIf(Trim(ComboC45.SelectedValue & "") = "1", fw("出貨日期"), fw("已出貨日"))
        End If
    End Sub

    ''' <summary>The X button of the panOut panel closes that panel.</summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        panOut.Visible = False
    End Sub

    ''' <summary>The X button of the panOut1 panel closes that panel (Button2_Click closes the form for Cancel).</summary>
    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        panOut1.Visible = False
    End Sub

End Class
