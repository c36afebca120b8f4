''' <summary>
''' Modal settings dialog for receivable and payable reminders, where each side uses either an
''' overdue-days reminder or an account-based reminder. gHelp stores the requested screen position
''' and shows the form modally, and the Load handler applies that position after filling eight combo
''' boxes from fixed code/label arrays. Load preselects each combo from the matching Pu global and
''' shows the group box for the current mode. ComboC880 and ComboC881 switch the visible group box
''' while the form is open. The save button writes only the active mode's settings, plus both mode
''' flags, to TBA001 or TBA001M, and copies each saved value back into its Pu global.
''' </summary>
Public Class frmACSet
    Dim myLeft As Integer = 0, myTop As Integer = 0
    ''' <summary>
    ''' The string arguments are converted implicitly to Integer, so a non-numeric position throws
    ''' and returns False without showing the form. True only means the dialog was shown and closed,
    ''' not that anything was saved.
    ''' </summary>
    Public Function gHelp(ByVal by_left As String, ByVal by_top As String) As Boolean
        Try
            myLeft = by_left
            myTop = by_top
            Me.ShowDialog()
        Catch
            Return False
        End Try
        Return True
    End Function
    Private Sub frmACSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)
        ' ComboListsNotDB takes parallel arrays, with the stored code first and the displayed
        ' label second. Here "B" shows as not used and "A" as used.
        Dim ArrayData(1) As String
        Dim ArrayData2(1) As String
        ArrayData(0) = "B"
        ArrayData2(0) = "不使用"
        ArrayData(1) = "A"
        ArrayData2(1) = "使用"
        ComboListsNotDB(ComboC763, ArrayData, ArrayData2)
        ComboC763.SelectedValue = PuC763 & ""
        ReDim ArrayData(1)
        ReDim ArrayData2(1)
        ArrayData(0) = "B"
        ArrayData2(0) = "不使用"
        ArrayData(1) = "A"
        ArrayData2(1) = "使用"
        ComboListsNotDB(ComboC769, ArrayData, ArrayData2)
        ComboC769.SelectedValue = PuC769 & ""
        ' The day counts for the overdue reminders are shared by C746 (receivables) and C747
        ' (payables). Code "0" is labelled as no reminder.
        Dim ArrayData3(11) As String
        Dim ArrayData4(11) As String
        ArrayData3(0) = "0"
        ArrayData4(0) = "不提醒"
        ArrayData3(1) = "5"
        ArrayData4(1) = "5"
        ArrayData3(2) = "10"
        ArrayData4(2) = "10"
        ArrayData3(3) = "15"
        ArrayData4(3) = "15"
        ArrayData3(4) = "20"
        ArrayData4(4) = "20"
        ArrayData3(5) = "30"
        ArrayData4(5) = "30"
        ArrayData3(6) = "45"
        ArrayData4(6) = "45"
        ArrayData3(7) = "60"
        ArrayData4(7) = "60"
        ArrayData3(8) = "75"
        ArrayData4(8) = "75"
        ArrayData3(9) = "90"
        ArrayData4(9) = "90"
        ArrayData3(10) = "180"
        ArrayData4(10) = "180"
        ArrayData3(11) = "356"
        ArrayData4(11) = "356"
        ComboListsNotDB(ComboC746, ArrayData3, ArrayData4)
        ' The stored value is converted with CInt before selection, so a non-numeric PuC746 throws
        ' out of Load.
        ComboC746.SelectedValue = CInt(PuC746)
        ComboListsNotDB(ComboC747, ArrayData3, ArrayData4)
        ComboC747.SelectedValue = CInt(PuC747)


        ' For the mode codes, "B" means the overdue-days reminder. "A" means the receivable
        ' reminder for C880 and the payable reminder for C881.
        ReDim ArrayData(1)
        ReDim ArrayData2(1)
        ArrayData(0) = "B"
        ArrayData2(0) = "超過天數提醒"
        ArrayData(1) = "A"
        ArrayData2(1) = "應收帳款提醒"
        ComboListsNotDB(ComboC880, ArrayData, ArrayData2)
        ComboC880.SelectedValue = PuC880 & ""
        ReDim ArrayData(1)
        ReDim ArrayData2(1)
        ArrayData(0) = "B"
        ArrayData2(0) = "超過天數提醒"
        ArrayData(1) = "A"
        ArrayData2(1) = "應付帳款提醒"
        ComboListsNotDB(ComboC881, ArrayData, ArrayData2)
        ComboC881.SelectedValue = PuC881 & ""


        ' The next-month day choices are shared by C807 and C808. For example, "5" is the 5th of
        ' next month, "31" is labelled as month end, and "0" means no reminder.
        Dim TD(6) As String, TDT(6) As String
        TD(0) = "0"
        TDT(0) = "不提醒"
        TD(1) = "1"
        TDT(1) = "下個月1號"
        TD(2) = "5"
        TDT(2) = "下個月5號"
        TD(3) = "10"
        TDT(3) = "下個月10號"
        TD(4) = "15"
        TDT(4) = "下個月15號"
        TD(5) = "20"
        TDT(5) = "下個月20號"
        TD(6) = "31"
        TDT(6) = "下個月月底"
        ComboListsNotDB(ComboC807, TD, TDT)
        ComboListsNotDB(ComboC808, TD, TDT)

        ComboC807.SelectedValue = CInt(PuC807)
        ComboC808.SelectedValue = CInt(PuC808)


        ComboC746.BackColor = UnLockColor
        ComboC747.BackColor = UnLockColor
        ComboC763.BackColor = UnLockColor
        ComboC769.BackColor = UnLockColor
        ComboC880.BackColor = UnLockColor
        ComboC881.BackColor = UnLockColor
        ComboC807.BackColor = UnLockColor
        ComboC808.BackColor = UnLockColor

        ' This mirrors ComboC880_SelectionChangeCommitted, so keep both in step. The alternate box
        ' is moved onto GroupBox3's spot, so either box occupies the same place on the form.
        If PuC880 = "B" Then
            GroupBox3.Visible = True
            GroupBox1.Visible = False
        Else
            GroupBox3.Visible = False
            GroupBox1.Visible = True
            GroupBox1.Location = GroupBox3.Location
        End If
        If PuC881 = "B" Then
            GroupBox2.Visible = True
            GroupBox4.Visible = False
        Else
            GroupBox2.Visible = False
            GroupBox4.Visible = True
            GroupBox4.Location = GroupBox2.Location
        End If
        ' The position comes from gHelp's arguments, which were stored before ShowDialog raised
        ' Load.
        Me.Left = myLeft
        Me.Top = myTop
        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub LKC35_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim objfrmCusomer As New frmCusomer()
        objfrmCusomer.Owner = Me
        objfrmCusomer.ShowDialog()
    End Sub

    Private Sub LKSup_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim objfrmSupplier As New frmSupplier()
        objfrmSupplier.Owner = Me
        objfrmSupplier.ShowDialog()
    End Sub


    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnOut2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut2.Click
        Try
            Dim SQL As String
            ' Only the visible mode's fields are saved. With C880 = "B", C807 is left untouched in
            ' the database even if its combo was changed.
            If ComboC880.SelectedValue = "B" Then
                SQL = " Update TBA001 Set "
                ' SqlInsert's second argument is False for the code columns and True for the
                ' numeric day columns.
                SQL += String.Format("C763={0},", SqlInsert(ComboC763.SelectedValue & "", False))
                SQL += String.Format("C746={0}", SqlInsert(ComboC746.SelectedValue, True))
                ' The UPDATE has no WHERE clause, so it sets the column on every row of TBA001.
                AdoConn1.objCmd.CommandText = SQL
                AdoConn1.objCmd.ExecuteNonQuery()
                ' Each global is updated only after its statement succeeds, so the in-memory
                ' settings match what was written.
                PuC763 = ComboC763.SelectedValue & ""
                PuC746 = CInt(ComboC746.SelectedValue)
            Else
                SQL = " Update TBA001M Set "
                SQL += String.Format("C807={0}", SqlInsert(ComboC807.SelectedValue, True))
                AdoConn1.objCmd.CommandText = SQL
                AdoConn1.objCmd.ExecuteNonQuery()
                PuC807 = ComboC807.SelectedValue & ""
            End If
            ' The payable side follows the same pattern, using TBA001 for C769/C747 or TBA001M for
            ' C808.
            If ComboC881.SelectedValue = "B" Then
                SQL = " Update TBA001 Set "
                SQL += String.Format("C769={0},", SqlInsert(ComboC769.SelectedValue & "", False))
                SQL += String.Format("C747={0}", SqlInsert(ComboC747.SelectedValue, True))
                AdoConn1.objCmd.CommandText = SQL
                AdoConn1.objCmd.ExecuteNonQuery()
                PuC769 = ComboC769.SelectedValue & ""
                PuC747 = CInt(ComboC747.SelectedValue)
            Else
                SQL = " Update TBA001M Set "
                SQL += String.Format("C808={0}", SqlInsert(ComboC808.SelectedValue, True))
                AdoConn1.objCmd.CommandText = SQL
                AdoConn1.objCmd.ExecuteNonQuery()
                PuC808 = ComboC808.SelectedValue & ""
            End If
            ' The mode flags are written last. If an earlier statement throws, its predecessors
            ' stay written, but C880/C881 and their globals keep their old values.
            SQL = " Update TBA001M Set "
            SQL += String.Format("C880={0}", SqlInsert(ComboC880.SelectedValue, False))
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            PuC880 = ComboC880.SelectedValue & ""

            SQL = " Update TBA001M Set "
            SQL += String.Format("C881={0}", SqlInsert(ComboC881.SelectedValue, False))
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            PuC881 = ComboC881.SelectedValue & ""

            MsgBox_fw("設定完成", MsgBoxStyle.OkOnly, "")
            Me.Close()
        Catch
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    ''' <summary>
    ''' This runs only when the user commits a choice, not when Load sets SelectedValue. That is why
    ''' Load repeats the same toggling.
    ''' </summary>
    Private Sub ComboC880_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC880.SelectionChangeCommitted
        If ComboC880.SelectedValue = "B" Then
            GroupBox3.Visible = True
            GroupBox1.Visible = False
        Else
            GroupBox3.Visible = False
            GroupBox1.Visible = True
            GroupBox1.Location = GroupBox3.Location
        End If
    End Sub

    Private Sub ComboC881_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC881.SelectionChangeCommitted
        ' This is the payable counterpart: "B" shows GroupBox2, and any other code shows GroupBox4
        ' at GroupBox2's location.
        If ComboC881.SelectedValue = "B" Then
            GroupBox2.Visible = True
            GroupBox4.Visible = False
        Else
            GroupBox2.Visible = False
            GroupBox4.Visible = True
            GroupBox4.Location = GroupBox2.Location
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without saving; the globals keep their values from before the dialog.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub LKC35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LKC35.Click
        ' Opens the customer form modally with this dialog as its owner, so the settings stay
        ' blocked until that form closes.
        Dim objfrmCusomer As New frmCusomer()
        objfrmCusomer.Owner = Me
        objfrmCusomer.ShowDialog()
    End Sub

    Private Sub LKSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LKSup.Click
        ' Opens the supplier form modally in the same way as the customer link above.
        Dim objfrmSupplier As New frmSupplier()
        objfrmSupplier.Owner = Me
        objfrmSupplier.ShowDialog()
    End Sub
End Class
