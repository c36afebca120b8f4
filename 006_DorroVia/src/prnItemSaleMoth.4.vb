' Handles the events of a report-options form. Double-clicking either day box opens a date picker,
' and the type link and combo work through shared item-type helpers. The master checkbox ticks ten
' option boxes, and setCKB captions six of them from the PuC719 to PuC724 values, using translated
' defaults when a value is empty.
Partial Public Class prnItemSaleMoth
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Call My.Forms.frmHelp.gHelp(Name, "", "")
    End Sub
    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        ' The box's current text goes to the picker, and whatever it returns overwrites the box.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub
    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub
    ''' <summary>
    ''' Boxes 1–3 and 4–6 share the same fallback captions, so they only differ when their PuC
    ''' values are set.
    ''' </summary>
    Private Sub setCKB()
        ' In VB a Nothing string also equals "", so an unset value falls back to the default too.
        If PuC719 = "" Then
            Me.CheckBox1.Text = fw("報廢")
        Else
            Me.CheckBox1.Text = PuC719
        End If

        If PuC720 = "" Then
            Me.CheckBox2.Text = fw("消耗")
        Else
            Me.CheckBox2.Text = PuC720
        End If
        If PuC721 = "" Then
            Me.CheckBox3.Text = fw("其他用途")
        Else
            Me.CheckBox3.Text = PuC721
        End If

        If PuC722 = "" Then
            Me.CheckBox4.Text = fw("報廢")
        Else
            Me.CheckBox4.Text = PuC722
        End If

        If PuC723 = "" Then
            Me.CheckBox5.Text = fw("消耗")
        Else
            Me.CheckBox5.Text = PuC723
        End If
        If PuC724 = "" Then
            Me.CheckBox6.Text = fw("其他用途")
        Else
            Me.CheckBox6.Text = PuC724
        End If
    End Sub
    Private Sub LinkLabType_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabType.LinkClicked
        Call gItemTypeAll_Prnfrom(Me, ComboType, TxtType, "", "I")
    End Sub
    Private Sub ComboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboType.SelectedIndexChanged
        ' Any selection change, including one made in code, runs the clear helper on this combo
        ' and text box pair.
        Call gItemTypeAll_PrnfromClear(ComboType, TxtType)
    End Sub
    Private Sub ckLR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckLR.CheckedChanged
        ' Only checking acts. Unchecking ckLR leaves the ten boxes as they are.
        If ckLR.Checked = True Then
            CheckBox1.Checked = True
            CheckBox2.Checked = True
            CheckBox3.Checked = True
            CheckBox4.Checked = True
            CheckBox5.Checked = True
            CheckBox6.Checked = True
            CheckBox7.Checked = True
            CheckBox8.Checked = True
            CheckBox9.Checked = True
            CheckBox10.Checked = True
        End If
    End Sub

End Class
