' Switches the quotation form into a locked, view-only state without changing any data. It shades
' editable controls with LockColor, then makes text boxes read-only and disables combo boxes,
' links and a checkbox. It swaps some paired controls and freezes both grids. A few labels and
' links are shown or hidden according to TxtC60, PuC19 and LabC45.
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form


#Region "資料鎖定"
    ''' <summary>
    ''' Only UI properties change here, so any routine that unlocks the form must reset each
    ''' property set below.
    ''' </summary>
    Private Sub Locks()
        LinkLabC90.Enabled = False
        panC705.Visible = False
        ' Shading and locking are done in separate passes, so a control added to one pass also
        ' needs a matching line in the other.
        TxtA01.BackColor = LockColor
        ComboA02.BackColor = LockColor
        TxtC53.BackColor = LockColor
        TxtC54.BackColor = LockColor
        TxtC03.BackColor = LockColor
        txtPS.BackColor = LockColor
        txtPS1.BackColor = LockColor

        TxtC04.BackColor = LockColor
        TxtC05.BackColor = LockColor
        ComboC05.BackColor = LockColor

        TxtC10.BackColor = LockColor
        TxtC11.BackColor = LockColor
        TxtC12.BackColor = LockColor
        TxtC13.BackColor = LockColor
        TxtC14.BackColor = LockColor
        TxtC15.BackColor = LockColor
        txtC46P.BackColor = LockColor
        Txttax1.BackColor = LockColor
        Txttax3.BackColor = LockColor
        Txttax2.BackColor = LockColor
        TxtC24.BackColor = LockColor
        TxtC25.BackColor = LockColor
        TxtC26.BackColor = LockColor

        TxtC35.BackColor = LockColor
        TxtC36.BackColor = LockColor
        TxtC37.BackColor = LockColor
        TxtC38.BackColor = LockColor
        TxtC39.BackColor = LockColor
        TxtC40.BackColor = LockColor
        TxtC41.BackColor = LockColor
        txtC42.BackColor = LockColor
        ComboC45.BackColor = LockColor
        ComboC45S.BackColor = LockColor
        txtC46.BackColor = LockColor
        TxtC49.BackColor = LockColor
        TxtC50.BackColor = LockColor
        TxtC51.BackColor = LockColor
        txtC66.BackColor = LockColor
        ComboC52.BackColor = LockColor
        TxtC55.BackColor = LockColor
        TxtC56.BackColor = LockColor
        TxtC57.BackColor = LockColor
        TxtC58.BackColor = LockColor
        TxtC59.BackColor = LockColor
        TxtC60.BackColor = LockColor
        TxtC62.BackColor = LockColor
        ComboC63.BackColor = LockColor
        TxtC77.BackColor = LockColor
        TxtIn.BackColor = LockColor
        ' Taking TxtIn out of the tab order lets keyboard navigation skip it.
        TxtIn.TabStop = False

        TxtA01.ReadOnly = True
        ' ComboBox has no ReadOnly property, so combos are locked through Enabled = False instead.
        ComboA02.Enabled = False
        TxtC53.ReadOnly = True
        TxtC54.ReadOnly = True
        TxtC03.ReadOnly = True
        txtPS.ReadOnly = True
        txtPS1.ReadOnly = True
        TxtC04.ReadOnly = True
        TxtC05.ReadOnly = True
        ComboC05.Enabled = False
        TxtC10.ReadOnly = True
        TxtC11.ReadOnly = True
        TxtC12.ReadOnly = True
        TxtC13.ReadOnly = True
        TxtC14.ReadOnly = True
        TxtC15.ReadOnly = True
        txtC46P.ReadOnly = True
        Txttax1.ReadOnly = True
        Txttax3.ReadOnly = True
        Txttax2.ReadOnly = True
        TxtC24.ReadOnly = True
        TxtC25.ReadOnly = True
        TxtC26.ReadOnly = True
        
        TxtC35.ReadOnly = True
        TxtC36.ReadOnly = True
        TxtC37.ReadOnly = True
        TxtC38.ReadOnly = True
        TxtC39.ReadOnly = True
        TxtC40.ReadOnly = True
        TxtC41.ReadOnly = True
        txtC42.ReadOnly = True
        ComboC45.Enabled = False

        ComboC45S.Enabled = False
        ' ComboC45S and its label stay visible while disabled, so the value can still be read.
        ComboC45S.Visible = True
        LabeC45S.Visible = True
        txtC46.ReadOnly = True
        LinkLabC47.Enabled = False
        TxtC49.ReadOnly = True
        TxtC50.ReadOnly = True
        TxtC51.ReadOnly = True
        txtC66.ReadOnly = True
        ComboC52.Enabled = False
        TxtC55.ReadOnly = True
        TxtC56.ReadOnly = True
        TxtC57.ReadOnly = True
        TxtC58.ReadOnly = True
        TxtC59.ReadOnly = True
        TxtC60.ReadOnly = True
        TxtC62.ReadOnly = True
        ComboC63.Enabled = False
        TxtC77.ReadOnly = True

        ' Each editable control is swapped for a display twin: TxtC05 replaces ComboC05, and
        ' TxtC04L1 replaces TxtC04L.
        TxtC05.Visible = True
        ComboC05.Visible = False
        TxtC04L1.Visible = True
        TxtC04L.Visible = False
        LinkLabel1.Enabled = False
        LabEditEND.Visible = True
        TxtIn.ReadOnly = True

        ' The text is trimmed first, so a TxtC60 holding only spaces counts as empty and passes
        ' False to ch_label_link.
        If TxtC60.Text.Trim = "" Then
            Fun_App.ch_label_link(LabelC60, linkC60, False)
        Else
            Fun_App.ch_label_link(LabelC60, linkC60, True)
        End If

        ' LinkTax2 is hidden in both branches; only Labeltax2 depends on PuC19 being "A".
        If PuC19 = "A" Then
            Labeltax2.Visible = True
            LinkTax2.Visible = False
        Else
            Labeltax2.Visible = False
            LinkTax2.Visible = False
        End If

        ' With a white selection color and the selection cleared, the locked grid shows no
        ' highlighted cells.
        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White 'DataGridView鎖定可反白
        DataGridView1.ReadOnly = True
        DataGridView1.ClearSelection()
        ' Hiding column 0 needs the grid to already have at least one column, or the indexer
        ' throws.
        DataGridView1.Columns(0).Visible = False

        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White 'DataGridView鎖定可反白
        DataGridView2.ReadOnly = True
        DataGridView2.ClearSelection()
        DataGridView2.Columns(0).Visible = False

        LinkLabel3.Visible = False
        ' This test does not trim, unlike the TxtC60 one, so a LabC45 holding only spaces still
        ' shows Label28.
        If LabC45.Text = "" Then
            Label28.Visible = False
        Else
            Label28.Visible = True
        End If

        ' Both branches hide ColC43, so the column ends up hidden whatever PuC778 holds.
        If PuC778 = "A" Then
            DataGridView1.Columns.Item(ColC43).Visible = False
        Else
            DataGridView1.Columns.Item(ColC43).Visible = False
        End If
        LinkTax3.Visible = False
        ' TxtIn is cleared after it becomes read-only; ReadOnly blocks user typing but not
        ' assignment from code.
        TxtIn.Text = ""
        CheckBox2.Enabled = False

    End Sub
#End Region
End Class
