' A modal pick-list for rows of TBA006. It fills a grid from a caller-supplied query, lets the
' user narrow it by keyword and by the C19 value 'A' or 'B', and hands the chosen row back through
' gHelp's ByRef arrays. gHelp fills the shared mydt and myRS, then blocks in ShowDialog while the
' event handlers re-query that same table, move myRS.Position and set lReturn before closing.
' After the dialog closes, gHelp reads whatever row myRS points at.
Option Explicit On
Public Class frmSupplierQuest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Becomes True only when a row is chosen (grid click, or the linked lookup returning a value);
    ''' gHelp returns it and copies data out only when it is True.
    ''' </summary>
    Private lReturn As Boolean = False
    Private aReturn() As String
    Private cRDayL, cRDayR, strKW As String
    Private cRStore As String
    ''' <summary>
    ''' Shared by gHelp and Button1_Click; searches clear and refill this same table, so the binding
    ''' in myRS stays attached to it.
    ''' </summary>
    Dim mydt As New DataTable
    Dim myle勾選整批 As Boolean = False
    ''' <summary>
    ''' cFname is read from index 1, so column n gets cFname(n+1). For example, UBound(cFname)=3
    ''' labels columns 0 to 2 with cFname(1) to cFname(3). aRet is filled the same way, from aRet(1)
    ''' up, by column position of the current row. After a search, only the three columns A01, C01
    ''' and C02 exist.
    ''' </summary>
    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, _
                          ByVal cFname() As String, ByVal rColLen() As Double, _
                          ByRef aRet() As String, ByRef aSelFlag() As String, _
                          ByVal rStore As String, Optional ByRef oprefle勾選整批 As Boolean = False) As Boolean
        Dim loop1 As Integer

        cRStore = rStore
        Try
            myle勾選整批 = oprefle勾選整批
            mydt.Clear()
            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' Making A01 the key assumes the caller's query returns a column named A01; the Catch
            ' below reports the error if it does not.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            DataGridView1.Width = Me.Width - 10
            DataGridView1.Height = Me.Height - DataGridView1.Top - 35

            DataGridView1.DataSource = myRS.DataSource
            DataGridView1.DefaultCellStyle.SelectionBackColor = SelectColor
            Dim itimeWidth As Short = CShort(RoundS(DataGridView1.Width / UBound(cFname), 0))

            With DataGridView1
                For loop1 = 0 To UBound(cFname) - 1
                    .Columns(loop1).HeaderText = cFname(loop1 + 1)
                    .Columns(loop1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Next loop1
            End With

            If DataGridView1.Tag = "" Then
                fw_gridhand(DataGridView1)
            End If
            ' Blocks until a handler calls Close; the Load handler runs inside this call, after
            ' myle勾選整批 was set above.
            Me.ShowDialog()
            If lReturn Then
                For loop1 = 0 To UBound(aRet) - 1
                    aRet(loop1 + 1) = CStr(myRS.Current(loop1) & "")
                Next loop1
                ' strKW holds the keyword of the last search that found rows, or the box's initial
                ' text if none did.
                aSelFlag(2) = strKW
                If Me.CheckC19.Checked Then
                    aSelFlag(3) = "B"
                Else
                    aSelFlag(3) = "A"
                End If

                oprefle勾選整批 = myle勾選整批
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        Finally
            ' The form itself is disposed here, so each gHelp call needs a new instance.
            mydt.Dispose()
            MyBase.Dispose()
        End Try
        Return lReturn
    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.RowCount <= 0 Then
            Return
        End If

        ' A click on the header row (RowIndex -1) still closes the form but leaves lReturn False.
        If e.RowIndex >= 0 Then
            myRS.Position = e.RowIndex
            lReturn = True
        End If
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Single-click selection is enabled only when puC9001 is "A"; otherwise only a
        ' double-click picks a row.
        If puC9001 <> "A" Then
            Return
        End If

        If DataGridView1.RowCount <= 0 Then
            Return
        End If

        If e.RowIndex >= 0 Then
            myRS.Position = e.RowIndex
            lReturn = True
        End If
        Me.Close()

    End Sub

    Private Sub frmItemReturnQuest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        strKW = txtKW.Text
        txtKW.BackColor = UnLockColor

        ckupAll.Visible = False
        If myle勾選整批 = True Then
            ckupAll.Visible = True
        End If
        ' Reset so the flag returned to the caller is True only if the user ticks ckupAll in this
        ' session.
        myle勾選整批 = False

        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myStr As String
        Dim cText As String

        If chk_PW_W(txtKW) = False Then
            MsgBox_fw(fw("輸入關鍵字不得小於2個字"))
            Return
        End If

        ' A cheap probe first, using top 1, checks that the filter matches anything. On no match,
        ' a message is shown and the grid keeps its previous rows.
        cText = " Select top 1 a.A01"
        myStr = " From TBA006 a"
        myStr &= " Where 1=1 "
        If txtKW.Text.Trim <> "" Then
            ' The opening "And(" and the closing ")" on the A01 term group all the keyword ORs, so
            ' the C19 condition below applies to every match.
            myStr &= Ft_Like("And(", "a.C01", txtKW.Text)
            myStr &= Ft_Like("or", "a.C02", txtKW.Text)
            myStr &= Ft_Like("or", "a.C04", txtKW.Text)
            myStr &= Ft_Like("or", "a.C05", txtKW.Text)
            myStr &= Ft_Like("or", "a.C06", txtKW.Text)
            myStr &= Ft_Like("or", "a.C07", txtKW.Text)
            myStr &= Ft_Like("or", "a.C18", txtKW.Text)
            myStr &= Ft_Like("or", "a.A01", txtKW.Text) & ")"
        End If
        If CheckC19.Checked = True Then
            myStr &= " and a.C19='B' "
        Else
            myStr &= " and a.C19='A' "
        End If
        myStr &= " order by a.A01  "
        AdoConn1.objCmd.CommandText = cText & myStr
        If CStr(AdoConn1.objCmd.ExecuteScalar) Is Nothing Then
            MsgBox_fw(LanguageText(1297), MsgBoxStyle.OkOnly, LanguageText(1298))
            Return
        End If
        strKW = txtKW.Text
        mydt.Clear()
        cText = " Select a.A01,a.C01,a.C02 "
        AdoConn1.objCmd.CommandText = cText & myStr
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt)
        myRS.DataSource = mydt
        myRS.ResetBindings(False)
    End Sub

    Private Sub txtKW_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        If e.KeyChar = Chr(13) Then
            Button1_Click(Button1, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub LkC_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LkC.LinkClicked
        Dim puC9000x As String = ""
        Dim f As New frmSupplier
        f.Owner = Me
        ' frmSupplier's gHelp writes the picked code into puC9000x by reference. An empty result
        ' cancels, and this form closes either way.
        f.gHelp("select A01 from TBA006 where A01=" & SqlInsert("") & "", puC9000x)
        If puC9000x <> "" Then
            txtKW.Text = puC9000x
            Button1_Click(Button1, System.EventArgs.Empty)
            ' Takes the first row of the A01-ordered search for that code as the selection.
            myRS.Position = 0
            lReturn = True
        Else
            lReturn = False
        End If
        Me.Close()
    End Sub

    Private Sub CheckC19_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckC19.CheckedChanged
        ' Re-runs the search so the grid matches the C19 state that gHelp later reports in
        ' aSelFlag(3).
        Call Button1_Click(Button1, System.EventArgs.Empty)
    End Sub

    Private Sub ckupAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckupAll.CheckedChanged
        myle勾選整批 = ckupAll.Checked
    End Sub
End Class
