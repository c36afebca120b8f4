' Puts the item-received form into edit mode by unlocking header fields and making the detail
' grids editable. Global flags decide which controls unlock, which columns show, and which links
' are visible. Flag checks run after the general unlocks, so they can re-lock or hide controls
' that were just opened.
Imports System.Data.SqlClient
Imports System.Transactions
Imports MySharpZip.Tar
Imports MessagingToolkit.QRCode
Imports MessagingToolkit.QRCode.Codec
Imports DorroVia.Fun_App3
Imports System.Data.OleDb


Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form


#Region "控制畫面元件顏色"

    '---------------解鎖---------------
    Private Sub UnLocks()

        ' The key fields TxtC01, TxtC02 and TxtC11 get SelectColor instead of UnLockColor, while
        ' txtC19 stays locked in edit mode.
        TxtC01.BackColor = Fun_Days.SelectColor
        TxtC02.BackColor = Fun_Days.SelectColor
        ComboC06.BackColor = Fun_Days.UnLockColor
        TxtC09.BackColor = Fun_Days.UnLockColor
        TxtC11.BackColor = Fun_Days.SelectColor
        TxtC13.BackColor = Fun_Days.UnLockColor
        txtC14.BackColor = Fun_Days.UnLockColor
        txtC15.BackColor = Fun_Days.UnLockColor
        TxtC23.BackColor = Fun_Days.UnLockColor
        txtC19.BackColor = Fun_Days.LockColor

        ComboC18.BackColor = Fun_Days.UnLockColor
        ComboC33.BackColor = Fun_Days.UnLockColor

        TxtC01.ReadOnly = False
        TxtC02.ReadOnly = False
        ComboC06.Enabled = True
        TxtC09.ReadOnly = False
        TxtC11.ReadOnly = False
        TxtC13.ReadOnly = False
        ckC36.Enabled = True    '外購

        txtC14.ReadOnly = False
        txtC15.ReadOnly = False
        TxtC23.ReadOnly = False
        ComboC18.Enabled = True
        CheckBoxC30.Enabled = True
        ComboC33.Enabled = True

        ' TxtC12 unlocks only when PuC844 is "B". Otherwise its colour and ReadOnly state are left
        ' as they were.
        If Fun_Days.PuC844 = "B" Then
            TxtC12.BackColor = Fun_Days.UnLockColor
            TxtC12.ReadOnly = False
        End If

        LinkLabC23.Visible = False
        LinkLabel2.Visible = False


        LabC23.Visible = True

        unlock_combo_hw_set(ComboC18, myDataFlag)

        ' This must follow the unlock of TxtC11 above, because it re-locks that field whenever
        ' Pub不鎖定員工 is False.
        If Fun_Days.Pub不鎖定員工 = False Then
            TxtC11.Enabled = Fun_Days.Pub不鎖定員工
            TxtC11.BackColor = Fun_Days.LockColor
        End If

        TxtIn.BackColor = Fun_Days.UnLockColor
        TxtIn.TabStop = True
        TxtIn.ReadOnly = False

        LabEditEND.Visible = False

        Try     '放這裡是神科技，能使下面的DATAGRID BACKCOLOR不會被蓋掉
            ' The flag is cleared while columns change, and the Finally block sets it back to True
            ' even if a column lookup throws. The exception itself is swallowed.
            leDaBiCo_dg1 = False

            DataGridView1.Columns(ColDel).Visible = True

            DataGridView1.Columns(ColC12).Visible = False '通關轉出不給手動輸入
            ' The whole grid is made writable first, then individual columns are locked again, so
            ' only the remaining columns accept typing.
            DataGridView1.ReadOnly = False

            DataGridView1.Columns(ColC01).ReadOnly = True
            DataGridView1.Columns(ColC08).ReadOnly = True
            DataGridView1.Columns(ColC01Name).ReadOnly = True
            DataGridView1.Columns(ColC03).ReadOnly = True
            DataGridView1.Columns(ColAmt).ReadOnly = True
            DataGridView1.Columns(ColQty).ReadOnly = True
            DataGridView1.Columns(ColLoca).ReadOnly = True
            DataGridView1.Columns(Col_GS4).ReadOnly = True
            set_salegrid_first_into(DataGridView1, "C01Name")

            If PuC156 = "A" Then
                DataGridView1.Columns(ColFlag).Visible = True
            Else
                DataGridView1.Columns(ColFlag).Visible = False
            End If


            ' The location-edit column is only ever shown here, never hidden, so it keeps its
            ' earlier visibility when the two flags don't match.
            If PuC840 = "A" AndAlso PuC929 = "B" Then
                '允許重工修改庫位
                DataGridView1.Columns(ColLocaEdit).Visible = True
            End If


        Catch ex As Exception

        Finally
            leDaBiCo_dg1 = True
        End Try


        DataGridView2.Columns(G2ColDel).Visible = True


        DataGridView2.ReadOnly = False
        DataGridView2.Columns(G2ColSC01).ReadOnly = True

        DataGridView2.Columns(G2ColC01).ReadOnly = True


        grid_chcolor(DataGridView1, "C01Name")

        ' The checkbox is set to the opposite of Pub_use_barcode.
        If Pub_use_barcode = False Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If


        CheckBox2.Enabled = True
        ButtonDeLOther.Visible = False
        ButtonToOther.Visible = False


        ' In both branches lblC13 ends up hidden. In the else branch TxtC13 is hidden even though
        ' it was unlocked above.
        If PuC19 = "A" And PuUC06 = "Y" Then
            LKC13.Visible = True
            lblC13.Visible = False

        Else
            LKC13.Visible = False
            lblC13.Visible = False
            TxtC13.Visible = False
        End If


        ' The e-mail link and lblC21 are cleared, and the link stays disabled until something else
        ' sets it.
        LinkLabelEMAIL.Text = ""
        lblC21.Text = ""
        LinkLabelEMAIL.Enabled = False

        Linksummons.Visible = False


        LinkLab採購訂金.Visible = False


    End Sub


#End Region

End Class
