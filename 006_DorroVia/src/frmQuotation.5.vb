' Puts the quotation form into edit mode. One routine, UnLocks, recolours the header fields with
' UnLockColor or SelectColor and clears their ReadOnly flags. It shows or hides card, tax and link
' controls according to the Fun_Days settings and opens both grids while keeping listed columns
' locked. Focus goes to TxtC53 or lKC705C depending on PuC705, and the barcode checkbox and TxtIn
' entry box are reset at the end.
Imports System.Windows.Forms.Control
Imports System.Math

Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form


    '-----------------------
    Private Sub UnLocks()

        lblLate.Text = ""
        LinkLabC90.Enabled = True


        TxtC04Card.BackColor = UnLockColor
        ' With PuC705 "A" the card panel stays hidden and focus goes straight to TxtC53, even
        ' though TxtC53 is only made editable further down; any other value shows the panel and
        ' focuses the card link.
        If Fun_Days.PuC705 = "A" Then
            panC705.Visible = False
            lKC705C.Visible = False
            TxtC53.Focus()
        Else

            ' Only "B", "C" and "D" set a caption (barcode, chip or proximity card, each with F3);
            ' any other non-"A" value shows the link with whatever text it already had.
            Select Case Fun_Days.PuC705
                Case "B"
                    lKC705C.Text = Fun_frmAuto.fw("條碼卡(F3)")
                Case "C"
                    lKC705C.Text = Fun_frmAuto.fw("晶片卡(F3)")
                Case "D"
                    lKC705C.Text = Fun_frmAuto.fw("感應卡(F3)")
            End Select
            panC705.Visible = True
            lKC705C.Visible = True
            lKC705C.Focus()
        End If

        ' With myDataFlag 1, ComboA02 becomes editable and ComboC45S is hidden; ComboC45S is still
        ' recoloured and enabled below, so it only reappears if something else makes it visible.
        If myDataFlag = 1 Then
            ComboA02.BackColor = UnLockColor
            ComboA02.TabStop = True
            ComboA02.Enabled = True
            ComboC45S.Visible = False
            LabeC45S.Visible = False
        End If

        TxtC53.BackColor = SelectColor
        TxtC53.TabStop = True
        TxtC53.ReadOnly = False

        TxtC03.BackColor = UnLockColor

        txtPS.BackColor = UnLockColor
        txtPS1.BackColor = UnLockColor


        TxtC04.BackColor = SelectColor
        TxtC05.BackColor = UnLockColor
        ComboC05.BackColor = UnLockColor
        TxtC12.BackColor = SelectColor
        TxtC25.BackColor = SelectColor
        TxtC26.BackColor = UnLockColor
        TxtC35.BackColor = UnLockColor
        TxtC36.BackColor = UnLockColor
        TxtC37.BackColor = UnLockColor
        TxtC38.BackColor = UnLockColor
        TxtC39.BackColor = UnLockColor
        TxtC40.BackColor = UnLockColor
        TxtC41.BackColor = UnLockColor
        txtC42.BackColor = UnLockColor
        ComboC45S.BackColor = UnLockColor
        txtC46.BackColor = UnLockColor
        LinkLabC47.Enabled = True
        TxtC49.BackColor = UnLockColor
        TxtC50.BackColor = UnLockColor
        TxtC51.BackColor = UnLockColor
        txtC66.BackColor = UnLockColor
        ComboC52.BackColor = UnLockColor
        TxtC55.BackColor = UnLockColor
        TxtC56.BackColor = UnLockColor
        TxtC57.BackColor = UnLockColor
        TxtC58.BackColor = UnLockColor
        TxtC59.BackColor = SelectColor
        TxtC60.BackColor = UnLockColor
        ComboC63.BackColor = UnLockColor
        TxtC77.BackColor = UnLockColor
        TxtIn.BackColor = UnLockColor
        TxtIn.TabStop = True

        ' Txttax2 is editable only when PuC21 is "B". For example, PuC19 "A" with PuC21 "B" gives
        ' an editable Txttax2, a visible LinkTax2 and a hidden Labeltax2; PuC19 not "A" hides both
        ' tax controls.
        If Fun_Days.PuC21 = "B" Then
            Txttax2.ReadOnly = False
            Txttax2.BackColor = SelectColor
        End If
        If Fun_Days.PuC19 = "A" Then
            If Fun_Days.PuC21 = "A" Then
                Labeltax2.Visible = True
                LinkTax2.Visible = False
            Else
                Labeltax2.Visible = False
                LinkTax2.Visible = True
            End If
        Else
            Labeltax2.Visible = False
            LinkTax2.Visible = False
        End If

        TxtC03.ReadOnly = False
        txtPS.ReadOnly = False
        txtPS1.ReadOnly = False
        TxtC04.ReadOnly = False
        TxtC05.ReadOnly = False
        ComboC05.Enabled = True
        TxtC12.ReadOnly = False
        TxtC25.ReadOnly = False
        TxtC26.ReadOnly = False
        TxtC35.ReadOnly = False
        TxtC36.ReadOnly = False
        TxtC37.ReadOnly = False
        TxtC38.ReadOnly = False
        TxtC39.ReadOnly = False
        TxtC40.ReadOnly = False
        TxtC41.ReadOnly = False
        txtC42.ReadOnly = False
        ComboC45S.Enabled = True
        txtC46.ReadOnly = False
        TxtC49.ReadOnly = False
        TxtC50.ReadOnly = False
        TxtC51.ReadOnly = False
        txtC66.ReadOnly = False
        ComboC52.Enabled = True
        TxtC55.ReadOnly = False
        TxtC56.ReadOnly = False
        TxtC57.ReadOnly = False
        TxtC58.ReadOnly = False
        TxtC59.ReadOnly = False
        TxtC60.ReadOnly = False
        ComboC63.Enabled = True
        TxtC77.ReadOnly = False
        TxtIn.ReadOnly = False
        TxtA01.Enabled = True

        TxtC05.Visible = False
        ComboC05.Visible = True
        TxtC04L1.Visible = False
        TxtC04L.Visible = True
        LinkLabel1.Enabled = True


        LabEditEND.Visible = False
        ch_label_link(LabelC60, linkC60, False)
        linkC45.Visible = False
        LinkLabelEMAIL.Text = ""
        lblC75.Text = ""
        LinkLabelEMAIL.Enabled = False

        ' ComboC63 is set up first and then passed again, with ComboC05, to the staff setup; both
        ' receive myDataFlag.
        unlock_combo_hw_set(ComboC63, myDataFlag)
        unlock_combo_staff_set(ComboC05, ComboC63, myDataFlag)

        ' The grid-wide unlock comes before the per-column locks, so the listed columns stay
        ' read-only while every other column becomes editable.
        DataGridView1.ReadOnly = False
        DataGridView1.Columns(ColC01).ReadOnly = True
        DataGridView1.Columns(ColC01Name).ReadOnly = True
        DataGridView1.Columns(ColC09).ReadOnly = True
        DataGridView1.Columns(ColC15Name).ReadOnly = True
        DataGridView1.Columns(ColC04).ReadOnly = True
        DataGridView1.Columns(ColC04Name).ReadOnly = True
        DataGridView1.Columns(ColC43).ReadOnly = True

        DataGridView2.ReadOnly = False

        DataGridView2.Columns(ItemColC01).ReadOnly = True
        DataGridView2.Columns(ItemColC01Name).ReadOnly = True

        DataGridView2.Columns(ItemColC07).ReadOnly = True
        DataGridView2.Columns(ItemColC05).ReadOnly = True
        DataGridView2.Columns(ItemColC05Name).ReadOnly = True
        DataGridView2.Columns(ItemColUnit).ReadOnly = True
        DataGridView2.Columns(ItemColC17).ReadOnly = True
        ' This column is locked by position rather than by a named index, so reordering the item
        ' grid's columns changes which column stays read-only.
        DataGridView2.Columns(9).ReadOnly = True
        DataGridView2.Columns(ItemCol有效日).ReadOnly = True

        ' The item column ItemColC04 is only locked when PuC951 is "A"; otherwise it stays
        ' editable.
        If Fun_Days.PuC951 = "A" Then DataGridView2.Columns(ItemColC04).ReadOnly = True


        grid_chcolor(DataGridView1, DataGridView2, "C01Name", "C01Name")

        ' The first column of each grid is shown only while the form is in this edit state.
        DataGridView1.Columns(0).Visible = True
        DataGridView2.Columns(0).Visible = True

        LinkLabel3.Visible = False
        ' LinkTax3 is shown only when PuC259 is "A".
        If PuC259 = "A" Then
            LinkTax3.Visible = True
        Else
            LinkTax3.Visible = False
        End If

        ' The ColC43 column is shown only when PuC778 is "A"; it stays read-only either way.
        If PuC778 = "A" Then
            DataGridView1.Columns(ColC43).Visible = True
        Else
            DataGridView1.Columns(ColC43).Visible = False
        End If
        '
        If Pub_use_barcode Then
            CheckBox2.Checked = False
        Else
            CheckBox2.Checked = True
        End If
        ' TxtIn is emptied on every unlock, so no entry from a previous edit carries over.
        TxtIn.Text = ""
        CheckBox2.Enabled = True
    End Sub

End Class
