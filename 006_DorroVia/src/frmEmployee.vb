' Employee-record form: on load it fills the lookup combo boxes, loads the TBA007 rows whose C22
' is empty into the shared table mydt, binds mydt through myRS and shows the current row
' read-only. Grid clicks and the four navigation buttons move myRS.Position and then call
' subShowData(False), so the fields always follow the binding position. Permission flags tested
' after EZ_POWER enable or disable the edit buttons, and the values PuC162, PuC764 and PuC109
' decide which optional controls appear. Locks puts every field into view-only state, and grid
' clicks only change rows while myDataFlag is 0.
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports EZTBL
Imports System.Globalization.CultureInfo
Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents CSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents Cquest As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Shown only when PuC162 is "B" at load.
    ''' </summary>
    Friend WithEvents ckC30 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC01 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC31 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtC32 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TxtC33 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shown together with TxtC33 only when PuC764 is "A"; Locks disables it.
    ''' </summary>
    Friend WithEvents lKC705C1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelMSG As System.Windows.Forms.Label
    Friend WithEvents TimerMSG As System.Windows.Forms.Timer
    ''' <summary>
    ''' Visibility is set in Locks: shown only when PuC109 is "A".
    ''' </summary>
    Friend WithEvents btnItem As System.Windows.Forms.Button
    Friend WithEvents LinkLabelEMPid As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Visible only when the initial load returned at least one row.
    ''' </summary>
    Friend WithEvents linkToExcel As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Builds the form in a fixed order: title and font, optional help prompt, permissions, combo
    ''' lists, data load and binding, then the first display and the lock. Any exception inside the
    ''' Try shows a message and closes the form.
    ''' </summary>
    Private Sub frmEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mySql As String = ""
        Dim tmpDt As DataTable
        Dim i() As String, k() As String

        tmpDt = New DataTable
        Me.Icon = MBastIn.AppFromIcon()
        ' The bracketed form name is prefixed to the title only when titletype is True.
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & fw("員工資料")
        SetFontSize(Me)
        If PubleTest Then
            Me.WindowState = FormWindowState.Maximized
        End If
        ' The help offer appears only when the owner form is named frmWellcome, and it comes
        ' before any data is loaded.
        If Not Me.Owner Is Nothing Then
            If Me.Owner.Name = "frmWellcome" Then
                If MsgBox_fw(fw("請問是否要觀看員工輸入教學?"), MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    Call cmdHelp_Click(cmdHelp, EventArgs.Empty)
                End If
            End If
        End If
        Try
            ' pub_add1, pub_edit1 and pub_del1 are tested right after this call, and a False value
            ' disables the matching buttons.
            Call EZ_POWER(myFromID, pub_add1, pub_edit1, pub_del1, pub_qry1, Nothing, Nothing, Nothing, Nothing, True)
            If pub_add1 = False Then
                cmdAdd.Enabled = False
            End If
            If pub_edit1 = False Then
                ' Edit permission governs two controls, Button1 and cmdEdit.
                Button1.Enabled = False
                cmdEdit.Enabled = False
            End If
            If pub_del1 = False Then
                cmdDelete.Enabled = False
            End If

            ' Each lookup query returns cNo/cText pairs, which ComboLists uses as the stored code
            ' and the shown text.
            mySql = "Select A01 as cNo,C01 as cText from TBA004"
            ComboLists(ComboA02, mySql, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            mySql = "select A01 as cNo,C01 as cText from TBA009 order by 1"
            ComboLists(ComboC01, mySql, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            mySql = "select A01 as cNo,C01 as cText from TBA008 order by 1"
            ComboLists(ComboC08, mySql, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            mySql = "select A01 as cNo,C01 as cText from TBA010 order by 1"
            ComboLists(ComboC09, mySql, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            mySql = "select A01 as cNo,C01 as cText from TBA007DEP order by 1"
            ComboLists(ComboC31, mySql, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' ReDim i(1) gives two slots, indices 0 and 1; these four combos store and show the
            ' same N or Y text.
            ReDim i(1)
            ReDim k(1)
            i(0) = "N" : k(0) = "N"
            i(1) = "Y" : k(1) = "Y"
            ComboListsNotDB(ComboC15, i, k)
            ComboListsNotDB(ComboC16, i, k)
            ComboListsNotDB(ComboC25, i, k)
            ComboListsNotDB(ComboC29, i, k)
            ' ComboC17 still stores N or Y but shows the words for no and yes instead.
            ReDim i(1)
            ReDim k(1)
            i(0) = "N" : k(0) = "否"
            i(1) = "Y" : k(1) = "是"
            ComboListsNotDB(ComboC17, i, k)
            ' Only rows with an empty C22 are loaded, ordered by C01 then A01; this order drives
            ' both the grid and the First/Previous/Next/Last navigation.
            mycnStr = "select a.* from TBA007 a "
            mycnStr &= " where a.C22='' order by a.C01,a.A01"

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            '宣告PrimaryKey
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}
            ' myRS is the binding position shared by the grid, the navigation buttons and
            ' subShowData.
            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            If mydt.Rows.Count <= 0 Then
                linkToExcel.Visible = False
            Else
                linkToExcel.Visible = True
            End If
            If PuC162 = "B" Then
                ckC30.Visible = True
            Else
                ckC30.Visible = False
            End If
            If PuC764 = "A" Then
                lKC705C1.Visible = True
                TxtC33.Visible = True
            Else
                lKC705C1.Visible = False
                TxtC33.Visible = False
            End If
            ' 0 marks browse state; CellClick ignores clicks when the flag is anything else.
            myDataFlag = 0
            ' The first display passes True, while every navigation path passes False.
            Call subShowData(True)
            Call Locks()
            Call SetButtons2(True, False, False, False)

        Catch ex As Exception
            Call ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            tmpDt.Dispose()
        End Try
        ' The listed text boxes get ImeMode.Disable, and all other text boxes get OnHalf.
        Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "txtC03,txtC04,txtC05,txtC06,txtC32,txtC33", ImeMode.Disable)
        '//SQL*客製調整
        If Not Owner Is Nothing Then
            ' With an owner other than frmMain or frmAutoSetting, the form opens straight into add
            ' mode; with no owner it stays in browse mode.
            If Owner.Name <> "frmMain" And Owner.Name <> "frmAutoSetting" Then
                cmdAdd_Click(cmdAdd, EventArgs.Empty)
            End If
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the main form's reference to this instance and releases the loaded table.
    ''' </summary>
    Private Sub frmEmployee_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        frmMain.objEmployee = Nothing
        MyBase.Dispose()
        If Not mydt Is Nothing Then
            mydt.Dispose()
        End If
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' The first call only records the size and fits the grid. Later calls act only when the width
    ''' changes by more than 10 pixels: from 800, a new width of 805 is ignored but 815 rescales the
    ''' controls. The grid becomes width minus 25 and height minus grid top minus 50, so a 1000x700
    ''' form with the grid at top 200 gives a 975x450 grid.
    ''' </summary>
    Private Sub frmEmployee_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
            DataGridView1.Width = Me.Size.Width - 25
            DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
        Else
            If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                SubAutoFromX(Me, PrevResizeX)
                DataGridView1.Width = Me.Size.Width - 25
                DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the A01 key from the clicked row's first cell and moves myRS to the matching row, so
    ''' the grid's sort order does not matter. Header clicks (row -1) and clicks outside browse
    ''' state are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag <> 0 Then Exit Sub
        If DataGridView1.RowCount <= 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim myeKey As String = ""
        myeKey = DataGridView1.Rows(e.RowIndex).Cells(0).Value
        myRS.Position = myRS.Find("A01", myeKey)
        Call subShowData(False)
    End Sub

    ''' <summary>
    ''' Steps forward one row; with Count 5 and Position 4 the row is already the last one, so
    ''' message 1220 is shown instead.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count <= 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then
            myRS.MoveNext()
            Call subShowData(False)
        Else
            MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>
    ''' Steps back one row, or shows message 1221 when already on row 0.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count <= 0 Then Exit Sub
        If myRS.Position > 0 Then
            myRS.MovePrevious()
            Call subShowData(False)
        Else
            MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>
    ''' Jumps to row 0; if already there, it shows the same 1221 message as Previous.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count <= 0 Then Exit Sub
        If myRS.Position > 0 Then
            myRS.MoveFirst()
            Call subShowData(False)
        Else
            MsgBox_fw(LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the final row (Count - 1); if already there, it shows the same 1220 message as
    ''' Next.
    ''' </summary>
    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count <= 0 Then Exit Sub
        If myRS.Position < myRS.Count - 1 Then
            myRS.MoveLast()
            Call subShowData(False)
        Else
            MsgBox_fw(LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
        End If
    End Sub
    ''' <summary>
    ''' Puts every data field into view-only state: LockColor background, no tab stop, and no input.
    ''' Text boxes use ReadOnly, but combo boxes and the check box have no such property, so they
    ''' are disabled instead.
    ''' </summary>
    Private Sub Locks()
        TxtA01.BackColor = LockColor
        ComboA02.BackColor = LockColor
        ComboC01.BackColor = LockColor
        TxtC02.BackColor = LockColor
        TxtC03.BackColor = LockColor
        TxtC04.BackColor = LockColor
        TxtC05.BackColor = LockColor
        TxtC06.BackColor = LockColor
        TxtC07.BackColor = LockColor
        ComboC08.BackColor = LockColor
        ComboC09.BackColor = LockColor
        TxtC10.BackColor = LockColor
        TxtC11.BackColor = LockColor
        TxtC12.BackColor = LockColor
        TxtC13.BackColor = LockColor
        TxtC14.BackColor = LockColor
        ComboC15.BackColor = LockColor
        ComboC16.BackColor = LockColor
        ComboC17.BackColor = LockColor
        TxtC18.BackColor = LockColor
        TxtC19.BackColor = LockColor
        TxtC20.BackColor = LockColor
        TxtC22.BackColor = LockColor
        TxtC23.BackColor = LockColor
        ComboC25.BackColor = LockColor
        TxtC26.BackColor = LockColor
        TxtC27.BackColor = LockColor
        TxtC28.BackColor = LockColor
        txtC32.BackColor = LockColor
        TxtC33.BackColor = LockColor
        ComboC29.BackColor = LockColor
        ComboC31.BackColor = LockColor
        TxtA01.TabStop = False
        ComboA02.TabStop = False
        ComboC01.TabStop = False
        TxtC02.TabStop = False
        TxtC03.TabStop = False
        TxtC04.TabStop = False
        TxtC05.TabStop = False
        TxtC06.TabStop = False
        TxtC07.TabStop = False
        ComboC08.TabStop = False
        ComboC09.TabStop = False
        TxtC10.TabStop = False
        TxtC11.TabStop = False
        TxtC12.TabStop = False
        TxtC13.TabStop = False
        TxtC14.TabStop = False
        ComboC15.TabStop = False
        ComboC16.TabStop = False
        ComboC17.TabStop = False
        TxtC18.TabStop = False
        TxtC19.TabStop = False
        TxtC20.TabStop = False
        TxtC22.TabStop = False
        TxtC23.TabStop = False
        txtC32.TabStop = False
        ComboC25.TabStop = False
        TxtC26.TabStop = False
        TxtC27.TabStop = False
        TxtC28.TabStop = False
        ComboC29.TabStop = False
        ComboC31.TabStop = False
        ckC30.TabStop = False
        TxtC33.TabStop = False
        TxtA01.ReadOnly = True
        ComboA02.Enabled = False
        ComboC01.Enabled = False
        TxtC02.ReadOnly = True
        TxtC03.ReadOnly = True
        TxtC04.ReadOnly = True
        TxtC05.ReadOnly = True
        TxtC06.ReadOnly = True
        TxtC07.ReadOnly = True
        ComboC08.Enabled = False
        ComboC09.Enabled = False
        TxtC10.ReadOnly = True
        TxtC11.ReadOnly = True
        TxtC12.ReadOnly = True
        TxtC13.ReadOnly = True
        TxtC14.ReadOnly = True
        ComboC15.Enabled = False
        ComboC16.Enabled = False
        ComboC17.Enabled = False
        TxtC18.ReadOnly = True
        TxtC19.ReadOnly = True
        TxtC20.ReadOnly = True
        TxtC22.ReadOnly = True
        TxtC23.ReadOnly = True
        ComboC25.Enabled = False
        TxtC26.ReadOnly = True
        TxtC27.ReadOnly = True
        TxtC28.ReadOnly = True
        txtC32.ReadOnly = True
        ComboC29.Enabled = False
        ComboC31.Enabled = False
        ckC30.Enabled = False
        TxtC33.ReadOnly = True
        ' Button1 and Button2 are made visible in the locked state, although Load may already have
        ' disabled Button1 for lack of edit permission.
        Button1.Visible = True
        Button2.Visible = True
        lKC705C1.Enabled = False
        ' TxtC22 is disabled as well as read-only.
        TxtC22.Enabled = False
        If PuC109 = "A" Then
            btnItem.Visible = True
        Else
            btnItem.Visible = False
        End If
        LinkLabelEMPid.Visible = True

        Label_imp(Me, "Label6,Label8", False)

    End Sub

End Class
