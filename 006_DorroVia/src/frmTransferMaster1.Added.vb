Partial Public Class frmTransferMaster1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Opens the transfer request whose number is ByReceivedID, as its list calls it.
    ''' </summary>
    Public Function gHelp(ByVal ByReceivedID As String) As Boolean
        TxtA01.Text = ByReceivedID
        Me.ShowDialog()
        Return True
    End Function


    ''' <summary>Loads the lines (TBB110) of transfer TxtA01 into the grid's table mydt2, in the columns the grid binds and
    ''' DtillUpdate reads by position (as frmTransferMaster does for TBB108); a new transfer gets an empty table.</summary>
    Private Sub ShowGrid()
        mydt2 = SqlTableP(AdoConn1, "select 'DL' as G1D,a.C01 as C01,b.C01 as C01Name,0 as MC02,0 as MC03,a.C02 as C02,'' as outLoca,'' as inLoca,a.C03 as C03," &
            Ft_IIF_Isnull("x.C01", "''") & " as Unit,'' as 批號,'' as 有效日,'' as GS3,'' as GS4,'' as 批號2,'' as 有效日2,'' as btnR,b.C51 as 組合品,a.A02 as A02" &
            " from ((TBB110 a left join TBA011 b on a.C01=b.A01) left join TBA105 x on b.C07=x.A01) where a.A01=? order by a.A02", If(myDataFlag = 1, "", TxtA01.Text.Trim))
        mydt2.Columns.Add("G1Image", GetType(Object)).SetOrdinal(1)
        For Each c As DataColumn In mydt2.Columns
            c.ReadOnly = False
        Next
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = mydt2
    End Sub

    ''' <summary>Adding or changing: the header and the lines can be typed in (not the number).</summary>
    Private Sub UnLocks()
        For Each c As Control In {TxtC01, TxtC04, TxtC05, ComboC02, ComboC03}
            c.BackColor = UnLockColor : c.TabStop = True : c.Enabled = True
        Next
        TxtC01.ReadOnly = False : TxtC04.ReadOnly = False : TxtC05.ReadOnly = False
        DataGridView1.ReadOnly = False
    End Sub

    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        pub_SetButtons2(Me, bVal, WithQuest, WithSelect)
    End Sub

    Private Function pri_組合商品_批號_有效日(ByVal lots As DataTable, ByVal item As String, ByVal parent As String, ByRef sno As Integer, ByVal qty As Double, ByVal sb As System.Text.StringBuilder, ByRef rErr As String) As Boolean
        Return pub_組合商品_批號("TBB110Temp", "TBB110GS", TxtA01.Text, lots, item, parent, ComboC02.SelectedValue & "", ComboC03.SelectedValue & "", sno, qty, sb, rErr)
    End Function
End Class
