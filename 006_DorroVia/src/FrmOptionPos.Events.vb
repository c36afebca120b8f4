Partial Public Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    ''' <summary>Whether services are sold (C110) is asked only in the goods-first mode (C08 "B"); service-first always sells them.</summary>
    Private Sub ComboC08_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC08.SelectionChangeCommitted
        lblC110.Visible = (ComboC08.SelectedValue & "" = "B")
        ComboC110.Visible = lblC110.Visible
    End Sub

    ''' <summary>No services sold (C110 "A") leaves no use for tickets (C141), as the save of FrmOption sets.</summary>
    Private Sub ComboC110_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC110.SelectionChangeCommitted
        Call ComboC22_SelectionChangeCommitted(ComboC22, EventArgs.Empty)
    End Sub

    ''' <summary>The tax rate and whether prices include tax are asked only when sales tax is used (C19 "A").</summary>
    Private Sub ComboC19_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC19.SelectionChangeCommitted
        Select Case ComboC19.SelectedValue & ""
            Case "A", "B"
                TL20.Visible = (ComboC19.SelectedValue & "" = "A")
                TL21.Visible = TL20.Visible
                TxtC20.Visible = TL20.Visible
                ComboC21.Visible = TL20.Visible
        End Select
    End Sub

    ''' <summary>Stored value (C140) and tickets (C141) need prepayment (C22 "A"); without it both are closed ("A"), tickets also
    ''' without services (C110 "A").</summary>
    Private Sub ComboC22_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC22.SelectionChangeCommitted
        ComboC140.Enabled = (ComboC22.SelectedValue & "" = "A")
        ComboC141.Enabled = ComboC140.Enabled AndAlso ComboC110.SelectedValue & "" <> "A"
        If Not ComboC140.Enabled Then ComboC140.SelectedValue = "A"
        If Not ComboC141.Enabled Then ComboC141.SelectedValue = "A"
        Call ComboC140_SelectionChangeCommitted(ComboC140, EventArgs.Empty)
        Call ComboC141_SelectionChangeCommitted(ComboC141, EventArgs.Empty)
    End Sub

    ''' <summary>The stored-value reward (C707) and invoice (C165) apply only with stored value in use (C140 "B").</summary>
    Private Sub ComboC140_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC140.SelectionChangeCommitted
        Dim b As Boolean = (ComboC140.SelectedValue & "" = "B")
        lblC707.Visible = b : ComboC707.Visible = b
        lblC165.Visible = b : ComboC165.Visible = b
        Call ComboC707_SelectionChangeCommitted(ComboC707, EventArgs.Empty)
    End Sub

    ''' <summary>How tickets are deducted (C712) and their monthly use (C843) apply only with tickets in use (C141 "B").</summary>
    Private Sub ComboC141_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC141.SelectionChangeCommitted
        Dim b As Boolean = (ComboC141.SelectedValue & "" = "B")
        lblC712.Visible = b : ComboC712.Visible = b
        LblC843.Visible = b : ComboC843.Visible = b
    End Sub

    ''' <summary>The reward plans are set up only when the stored-value reward is shown and used (C707 "A").</summary>
    Private Sub ComboC707_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC707.SelectionChangeCommitted
        lkC707.Visible = ComboC707.Visible AndAlso ComboC707.SelectedValue & "" = "A"
    End Sub

    ''' <summary>Combined items are set up only when they are used (C703 "A").</summary>
    Private Sub ComboC703_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC703.SelectionChangeCommitted
        lkC703.Visible = (ComboC703.SelectedValue & "" = "A")
    End Sub

    ''' <summary>Invoices (C237 "B" 使用): how they print (C120), open (C241) and their settings link show only then.</summary>
    Private Sub ComboC237_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC237.SelectionChangeCommitted
        Dim b As Boolean = (ComboC237.SelectedValue & "" = "B")
        LabelC120.Visible = b : ComboC120.Visible = b : LinkLabelINV.Visible = b
        Label87.Visible = b : ComboC241.Visible = b
        If b Then
            Call ComboC120_SelectionChangeCommitted(ComboC120, EventArgs.Empty)
        Else
            ComboC320.Visible = False
            LabC320.Visible = False
        End If
    End Sub

    ''' <summary>The mobile-carrier scan (C320) depends on C120 too, so the C241 rule runs again.</summary>
    Private Sub ComboC120_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC120.SelectionChangeCommitted
        Call ComboC241_SelectionChangeCommitted(ComboC241, EventArgs.Empty)
    End Sub

    ''' <summary>The seat settings (PanelBK) and the seat set-up link apply only with seats controlled (C121 "A").</summary>
    Private Sub ComboC121_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC121.SelectionChangeCommitted
        PanelBK.Visible = (ComboC121.SelectedValue & "" = "A")
        LinkC121.Visible = PanelBK.Visible
    End Sub

    ''' <summary>The default time limit (C93), the warning before it (C92) and its mark (C142) apply only with a time limit (C125 "A").</summary>
    Private Sub ComboC125_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC125.SelectionChangeCommitted
        Dim b As Boolean = (ComboC125.SelectedValue & "" = "A")
        lblC93a.Visible = b : txtC93.Visible = b : lblC93b.Visible = b
        lblC92a.Visible = b : txtC92.Visible = b : lblC92b.Visible = b
        lblC142.Visible = b : ComboC142.Visible = b
    End Sub

    ''' <summary>The service charge rate (C94) is asked only when a service charge is taken (C128 "A").</summary>
    Private Sub ComboC128_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC128.SelectionChangeCommitted
        lblC94a.Visible = (ComboC128.SelectedValue & "" = "A")
        txtC94.Visible = lblC94a.Visible
    End Sub

    ''' <summary>One slip per item (C208) is a choice of the receipt formats B and C; labels (D) print through the label layout.</summary>
    Private Sub ComboC130_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC130.SelectionChangeCommitted
        LabelC208.Visible = (ComboC130.SelectedValue & "" <> "D")
        ComboC208.Visible = LabelC208.Visible
    End Sub

    ''' <summary>Service print-outs one to three: the label format (D) takes the characters a line (C297-C299), the receipt formats
    ''' one slip per item (C377-C379).</summary>
    Private Sub ComboC374_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC374.SelectionChangeCommitted
        pri_ServicePrnSet(ComboC374, LabC297, ComboC297, Label37, ComboC377)
    End Sub
    Private Sub ComboC375_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC375.SelectionChangeCommitted
        pri_ServicePrnSet(ComboC375, LabC298, ComboC298, Label42, ComboC378)
    End Sub
    Private Sub ComboC376_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC376.SelectionChangeCommitted
        pri_ServicePrnSet(ComboC376, LabC299, ComboC299, Label53, ComboC379)
    End Sub
    Private Sub pri_ServicePrnSet(ByVal cFormat As ComboBox, ByVal lLine As Label, ByVal cLine As ComboBox, ByVal lEach As Label, ByVal cEach As ComboBox)
        Dim d As Boolean = (cFormat.SelectedValue & "" = "D")
        lLine.Visible = d : cLine.Visible = d
        lEach.Visible = Not d : cEach.Visible = Not d
    End Sub

    ''' <summary>Cash drawer (C157): B none; A on the invoice printer (its test), C on a COM port of this computer (port and test),
    ''' D on the receipt printer (C392); opening at payment (C112) whenever one is used.</summary>
    Private Sub ComboC157_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC157.SelectionChangeCommitted
        Dim v As String = ComboC157.SelectedValue & ""
        BtnC74.Visible = (v = "A")
        lblC83.Visible = (v = "C") : ComboC83.Visible = (v = "C") : BtnC83.Visible = (v = "C")
        LabelC392.Visible = (v = "D") : ComboC392.Visible = (v = "D")
        lblC112.Visible = (v <> "B") : ComboC112.Visible = (v <> "B")
    End Sub

    ''' <summary>The customer display's port and texts (panC231) apply only when one is used (C231 "A").</summary>
    Private Sub ComboC231_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC231.SelectionChangeCommitted
        panC231.Visible = (ComboC231.SelectedValue & "" = "A")
    End Sub

    ''' <summary>The time charge rates (PanelCount) apply only when time is charged (C251 "A").</summary>
    Private Sub ComboC251_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC251.SelectionChangeCommitted
        PanelCount.Visible = (ComboC251.SelectedValue & "" = "A")
    End Sub

    ''' <summary>The second screen's pictures, running text and video folder apply only when it is used (C316 "A").</summary>
    Private Sub ComboC316_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC316.SelectionChangeCommitted
        Dim b As Boolean = (ComboC316.SelectedValue & "" = "A")
        For Each c As Control In New Control() {LabPB, PictureBox1, LinkLabPB, LabPA, PictureBox2, LinkLabPA, LabC343, TxtC343,
                                                 LabC331, TxtC331, LabC344, TxtC344, btnC344, LinkLabel2}
            c.Visible = b
        Next
    End Sub
End Class
