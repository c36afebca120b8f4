Partial Public Class frmTransferMaster
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Opens the transfer whose number is ByReceivedID, as the transfer lists call it.
    ''' </summary>
    Public Function gHelp(ByVal ByReceivedID As String, Optional ByVal bolEdit As Boolean = False, Optional ByVal boldel As Boolean = False, Optional ByVal byType As String = "A", Optional ByVal byA01In As String = "") As Boolean
        TxtA01.Text = ByReceivedID
        Me.ShowDialog()
        Return True
    End Function

    ''' <summary>Shows the current transfer (TBB107) of the list and, when asked, its lines.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        If myRS.Count <= 0 Then
            TxtA01.Text = "" : TxtC01.Text = "" : TxtC04.Text = "" : TxtC05.Text = ""
            ComboC02.SelectedIndex = -1 : ComboC03.SelectedIndex = -1
        Else
            TxtA01.Text = Trim(myRS.Current("A01") & "")
            TxtC01.Text = Trim(myRS.Current("C01") & "")
            ComboC02.SelectedValue = Trim(myRS.Current("C02") & "")
            ComboC03.SelectedValue = Trim(myRS.Current("C03") & "")
            TxtC04.Text = Trim(myRS.Current("C04") & "")
            TxtC05.Text = Trim(myRS.Current("C05") & "")
        End If
        If OpBoolShowGrid Then ShowGrid()
    End Sub

    ''' <summary>
    ''' Loads the lines (TBB108) of transfer TxtA01 into the grid's table mydt2, in the columns the
    ''' grid binds and DtillUpdate reads by position; a new transfer gets an empty table.
    ''' </summary>
    Private Sub ShowGrid()
        mydt2 = pub_TransferLines("TBB108", If(myDataFlag = 1, "", TxtA01.Text.Trim))
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = mydt2
    End Sub

    ''' <summary>Browse mode: the header can't be typed in.</summary>
    Private Sub Locks()
        For Each c As Control In {TxtC01, TxtC04, TxtC05, ComboC02, ComboC03}
            c.BackColor = LockColor : c.TabStop = False : c.Enabled = TypeOf c Is TextBox
        Next
        TxtA01.BackColor = LockColor
        TxtC01.ReadOnly = True : TxtC04.ReadOnly = True : TxtC05.ReadOnly = True
        DataGridView1.ReadOnly = True
    End Sub

    ''' <summary>Adding or changing: the header and the lines can be typed in (not the number).</summary>
    Private Sub UnLocks()
        For Each c As Control In {TxtC01, TxtC04, TxtC05, ComboC02, ComboC03}
            c.BackColor = UnLockColor : c.TabStop = True : c.Enabled = True
        Next
        TxtC01.ReadOnly = False : TxtC04.ReadOnly = False : TxtC05.ReadOnly = False
        DataGridView1.ReadOnly = False
    End Sub

    ''' <summary>Browse buttons when bVal, save/cancel while adding or changing.</summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal : cmdPrevious.Enabled = bVal : cmdNext.Enabled = bVal : cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal : cmdEdit.Visible = bVal : cmdDelete.Visible = bVal
        cmdCancel.Visible = Not bVal : cmdUpdate.Visible = Not bVal
        CSelect.Visible = WithSelect AndAlso bVal
        Cquest.Visible = WithQuest AndAlso bVal
        cmdPrn.Visible = bVal : cmdInput.Visible = bVal : cmdHelp.Visible = bVal : cmdClose.Visible = bVal
    End Sub

    ''' <summary>While changing (myDataFlag 2), the message when someone else has deleted the transfer meanwhile; "" otherwise.</summary>
    Private Function ChackDataDelete() As String
        If myDataFlag <> 2 Then Return ""
        Return If(SqlValueP(AdoConn1, "select A01 from TBB107 where A01=?", TxtA01.Text.Trim) = "", fw("此調撥單已被刪除，無法更新!!"), "")
    End Function


    Private Function pri_組合商品_批號_有效日_TM(ByVal lots As DataTable, ByVal item As String, ByVal parent As String, ByRef sno As Integer, ByVal qty As Double, ByVal sb As System.Text.StringBuilder, ByRef rErr As String) As Boolean
        Return pub_組合商品_批號("TBB108Temp", "TBB108GS", TxtA01.Text, lots, item, parent, ComboC02.SelectedValue & "", ComboC03.SelectedValue & "", sno, qty, sb, rErr)
    End Function
End Class
