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
        mydt2 = pub_TransferLines("TBB110", If(myDataFlag = 1, "", TxtA01.Text.Trim))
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
