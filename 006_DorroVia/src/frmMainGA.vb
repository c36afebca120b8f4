''' <summary>
''' Main screen for one area of the program: it opens four other forms as modal dialogs and hosts a
''' hidden settings panel, panSet, holding five checking options. Load fills the five combos from
''' fixed code/label pairs (B, A, C) and selects the values stored in the PuC911–PuC915 globals.
''' btnOut2 writes the chosen codes to TBA001M and then copies them back into those globals, so the
''' next Load shows the saved choices. The menu item shows the panel, and Button10 hides it without
''' saving.
''' </summary>
Public Class frmMainGA

    Private Sub frmMainGA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("其他收支")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)

        ' The panel sits at cmd_1095's position, so when shown it covers that part of the button
        ' area.
        panSet.Left = cmd_1095.Left
        panSet.Top = cmd_1095.Top

        ' Permissions are applied only when a login ID is set; with a blank ID every control keeps
        ' its designer state.
        If (PubLoginID.Trim <> "") Then funFrom權限表(Me)

        ' Upper bound 2 gives three slots, indexes 0 to 2, one for each code B, A, C.
        Dim ArrayUD(2), ArrayCH(2) As String
        '******************************************************************************************
        ArrayUD(0) = "B"
        ArrayCH(0) = "不管控"
        ArrayUD(1) = "A"
        ArrayCH(1) = "無輸入警告"
        ArrayUD(2) = "C"
        ArrayCH(2) = "必須輸入"

        ' The same pair of arrays feeds both combos, so C911 and C913 offer identical choices.
        Fun_Days.ComboListsNotDB(ComboC911, ArrayUD, ArrayCH)
        Fun_Days.ComboListsNotDB(ComboC913, ArrayUD, ArrayCH)
        ComboC911.SelectedValue = PuC911
        ComboC913.SelectedValue = PuC913
        '******************************************************************************************
        ReDim ArrayUD(2), ArrayCH(2)
        ArrayUD(0) = "B"
        ArrayCH(0) = "不管控"
        ArrayUD(1) = "A"
        ArrayCH(1) = "輸入零警告"
        ArrayUD(2) = "C"
        ArrayCH(2) = "必須大於零"

        Fun_Days.ComboListsNotDB(ComboC912, ArrayUD, ArrayCH)
        Fun_Days.ComboListsNotDB(ComboC914, ArrayUD, ArrayCH)
        Fun_Days.ComboListsNotDB(ComboC915, ArrayUD, ArrayCH)
        ComboC912.SelectedValue = PuC912
        ComboC914.SelectedValue = PuC914
        ComboC915.SelectedValue = PuC915
        '******************************************************************************************
        ComboC911.BackColor = UnLockColor
        ComboC912.BackColor = UnLockColor
        ComboC913.BackColor = UnLockColor
        ComboC914.BackColor = UnLockColor
        ComboC915.BackColor = UnLockColor
    End Sub

    Private Sub cmd_1095_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_1095.Click
        ' ShowDialog blocks until the dialog closes, so Dispose runs only after the user leaves
        ' it.
        Dim wsP As New frmPurchase1
        wsP.ShowDialog()
        wsP.Close()
        wsP.Dispose()
        wsP = Nothing
    End Sub

    Private Sub cmd_1096_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_1096.Click
        Dim wsP As New frmPayment
        wsP.ShowDialog()
        wsP.Close()
        wsP.Dispose()
        wsP = Nothing
    End Sub

    Private Sub cmd_1097_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_1097.Click
        Dim wsP As New frmPettycash
        wsP.ShowDialog()
        wsP.Close()
        wsP.Dispose()
        wsP = Nothing
    End Sub

    Private Sub cmdAP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAP.Click
        Dim wsP As New frmOtherDS1
        wsP.ShowDialog()
        wsP.Close()
        wsP.Dispose()
        wsP = Nothing
    End Sub

    Private Sub CmdBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBut.Click
        Close()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        panSet.Visible = False
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        panSet.Visible = True
    End Sub

    Private Sub btnOut2_Click(sender As Object, e As EventArgs) Handles btnOut2.Click
        Try
            Dim strSQL As String

            ' The UPDATE has no WHERE clause, so it sets these columns on every row of TBA001M.
            strSQL = " Update TBA001M Set "
            ' Appending "" turns a Nothing SelectedValue into an empty string before SqlInsert;
            ' the last three columns pass SelectedValue unchanged.
            strSQL = strSQL & String.Format("C911={0},", SqlInsert(ComboC911.SelectedValue & "", False))
            strSQL = strSQL & String.Format("C912={0},", SqlInsert(ComboC912.SelectedValue & "", False))
            strSQL = strSQL & String.Format("C913={0},", SqlInsert(ComboC913.SelectedValue, False))
            strSQL = strSQL & String.Format("C914={0},", SqlInsert(ComboC914.SelectedValue, False))
            strSQL = strSQL & String.Format("C915={0}", SqlInsert(ComboC915.SelectedValue, False))

            AdoConn1.objCmd.CommandText = strSQL
            AdoConn1.objCmd.ExecuteNonQuery()

            ' The globals are updated only after ExecuteNonQuery succeeds; if it throws, they and
            ' the panel stay as they were, and the error text is shown.
            PuC911 = ComboC911.SelectedValue & ""
            PuC912 = ComboC912.SelectedValue & ""
            PuC913 = ComboC913.SelectedValue & ""
            PuC914 = ComboC914.SelectedValue & ""
            PuC915 = ComboC915.SelectedValue & ""

            panSet.Visible = False
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
End Class
