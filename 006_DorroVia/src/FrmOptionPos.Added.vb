Partial Public Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    ''' <summary>All settings lists and boxes editable, in the unlocked colour.</summary>
    Private Sub setcolor()
        pub_LockInputs(Me, False)
    End Sub

    ''' <summary>The A4 printer (C14) is asked for only when receipts print on paper (C13 not Excel F/Z or label X).</summary>
    Private Sub subSetComboC13()
        Dim v As String = ComboC13.SelectedValue & ""
        lblC14.Visible = Not (v = "F" OrElse v = "Z" OrElse v = "X") : ComboC14.Visible = lblC14.Visible
    End Sub
    ''' <summary>Several receipt printers (C131) only when receipts print on the receipt printer (C13 B or C).</summary>
    Private Sub subSetComboC131()
        Dim v As String = ComboC13.SelectedValue & ""
        LabelC131.Visible = (v = "B" OrElse v = "C") : ComboC131.Visible = LabelC131.Visible
    End Sub

    ''' <summary>Each setting list shows its setting code (Cnnn) as its tip.</summary>
    Private Sub showtool()
        For Each c As Control In Me.Controls.Find("TabControl1", False)(0).Controls
            pri_tip(c)
        Next
    End Sub
    Private Sub pri_tip(ByVal c As Control)
        If TypeOf c Is ComboBox AndAlso c.Name Like "ComboC#*" Then ToolTip2.SetToolTip(c, c.Name.Substring(5))
        For Each x As Control In c.Controls
            pri_tip(x)
        Next
    End Sub

    ''' <summary>How quantities show with the choice of C700 (A one decimal, B whole numbers).</summary>
    Private Sub subC700ShowSet()
        ToolTip2.SetToolTip(ComboC700, Format(1234.5, If(ComboC700.SelectedValue & "" = "A", "##,##0.0", PubNumericGrid)))
    End Sub

    ''' <summary>The logo files in use shown as the tips of their pictures.</summary>
    Private Sub SHOW_TEMP()
        ToolTip2.SetToolTip(PictureBox1, prtxtPhoto)
        ToolTip2.SetToolTip(PictureBox2, prtxtPhoto2)
    End Sub

    ''' <summary>Another warehouse's settings can be chosen only where the warehouse isn't locked and the user may run the settings (1108).</summary>
    Private Sub Where_lock()
        ComboWarehouse.Enabled = PuWarehouseNoLock AndAlso (PubLoginID.Trim = "" OrElse pub_exe1)
    End Sub

    ''' <summary>This computer's own copy of the settings (ini section FrmOption), for the lists the ini holds.</summary>
    Private Sub ini_read_ALL()
        pub_ini_Settings(Me, "FrmOption", False)
    End Sub
End Class
