' Maintains coupon scheme rows in table TBA112 through a single browse-and-edit form. Load fills
' mydt, binds it through myRS to the grid, and subShowData copies the current row into the text
' boxes, checkboxes and link labels; navigation buttons and grid clicks move myRS and call
' subShowData again. myDataFlag holds the mode (0 browse, 1 add, 2 edit) and steers Locks/UnLocks,
' SetButtons2 and cmdUpdate. cmdUpdate inserts or updates inside one transaction, refills mydt and
' then rewrites the customer and item restriction tables from tb2 and tb1. Those two tables are
' filled by the link-label dialogs and emptied by tbcls whenever the shown code changes or an edit
' ends, so a pending selection only applies to the record it was made for.
Imports System.Math

Public Class frmCostFeedback2
    ''' <summary>
    ''' Width and height seen at the first non-minimized Resize; zero means that first Resize has
    ''' not been handled yet. They are set only in that branch, so later resizes compare against the
    ''' first width.
    ''' </summary>
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    ''' <summary>
    ''' Rows bound to myRS and the grid. Its primary key on A01, set in Load, is what Rows.Find in
    ''' cmdEdit and Cquest depends on; mydt.Clear keeps that key when the table is refilled.
    ''' </summary>
    Dim mydt As New DataTable
    Dim mydt1 As New DataTable
    ''' <summary>
    ''' Mode flag: 0 browsing, 1 adding, 2 editing. CellClick ignores clicks unless it is 0, UnLocks
    ''' opens TxtC19 only when it is 1, and cmdUpdate chooses insert or update from it, so it must
    ''' be set before UnLocks and before saving.
    ''' </summary>
    Public myDataFlag As Short = 0
    ''' <summary>
    ''' Text of the last list query. cmdDelete reruns it to refresh mydt, and SetWhereStr trims it
    ''' and reuses its where clause after a save.
    ''' </summary>
    Dim mycnStr As String
    ''' <summary>
    ''' tb1 holds pending item restrictions and tb2 pending customer restrictions, filled by the
    ''' link-label dialogs and written by ItemAdd and CusAdd during a save. A table with no columns
    ''' means no dialog has been opened since the last tbcls, and cmdUpdate then leaves the stored
    ''' rows alone.
    ''' </summary>
    Public tb1 As New DataTable, tb2 As New DataTable

    ''' <summary>
    ''' Loads rows where C15 is 'N' and C16 is not empty, shows the first one in browse mode, and
    ''' closes the form if anything in the load fails.
    ''' </summary>
    Private Sub frmCostFeedback_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtTemp As New DataTable
        Me.Icon = MBastIn.AppFromIcon
        ' The form name in brackets is put in front of the caption only when Fun_Days.titletype is
        ' true.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Fun_frmAuto.fw("折價券設定")
        Fun_frmAuto.SetFontSize(Me)

        If PubleTest Then Me.WindowState = FormWindowState.Maximized

        Try
            ' The two print choices: value "A" shows text 列印 and value "B" shows 不列印.
            ' ComboC26_SelectionChangeCommitted shows GroupBox1 only while "A" is selected.
            Dim ch1(1), ch2(1) As String
            ch1(0) = "A"
            ch2(0) = "列印"
            ch1(1) = "B"
            ch2(1) = "不列印"
            Fun_Days.ComboListsNotDB(Me.ComboC26, ch1, ch2)

            '讀取資料
            mycnStr = " Select a.* from TBA112 a where 1=1 " & _
                      "  and a.C15='N' and a.C16<>''" & _
                      " order by 1"

            ' AdoConn1 shares one command and adapter across the form, so every query here
            ' overwrites CommandText and they run one after another.
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

            AdoConn1.objAdapt.Fill(mydt)
            ' The key must be set before any Find on A01; a result with a duplicate A01 makes this
            ' assignment throw, and the Catch then closes the form.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")}
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            TxtC09.Text = FormatDay(Cdays(), "yyyy/MM/dd")
            TxtC10.Text = FormatDay(DateAdd(DateInterval.Month, 3, CDate(Cdays())), "yyyy/MM/dd")

            ' subShowData runs before Locks and SetButtons2, so the first record is already shown
            ' when the form enters browse mode with the query button visible.
            subShowData()
            Locks()
            SetButtons2(True, True)
            myDataFlag = 0
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
            Me.Close()
        Finally
            dtTemp.Dispose()
        End Try
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtA01,TxtC20,TxtC24", ImeMode.Disable)
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Disposes the bound table along with the form when it closes.
    ''' </summary>
    Private Sub frmWarehouse_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mydt.Dispose()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' On the first non-minimized resize the size is recorded and the grid fitted to the form;
    ''' after that, only a width change of more than 10 pixels against that first width reruns
    ''' SubAutoFromX and refits the grid, so height-only changes leave the grid alone. Example: form
    ''' 1000 by 700 with the grid top at 120 gives a grid of 980 by 530.
    ''' </summary>
    Private Sub frmCostFeedback_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not Me.WindowState = FormWindowState.Minimized Then
            If PrevResizeX = 0 Then
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
                DataGridView1.Width = Me.Size.Width - 20
                DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
            Else
                If Abs(PrevResizeX - Me.Size.Width) > 10 Then
                    Fun_frmAuto.SubAutoFromX(Me, PrevResizeX)
                    DataGridView1.Width = Me.Size.Width - 20
                    DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
                End If
            End If
            ' The two link labels are placed 15 pixels to the right of their checkboxes on every
            ' resize that is not a minimize.
            LKC08.Left = ckC08.Left + 15
            LKC14.Left = ckC14.Left + 15
        End If
    End Sub
    ''' <summary>
    ''' Only in browse mode. The first cell of the clicked row holds A01; Find turns it into a myRS
    ''' position, and subShowData(False) refreshes the fields without rebuilding the grid.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If myDataFlag = 0 Then
            If DataGridView1.RowCount > 0 Then
                If e.RowIndex >= 0 Then
                    Dim ff As String = ""
                    ff = DataGridView1.Rows(e.RowIndex).Cells(0).Value
                    myRS.Position = myRS.Find("A01", ff)
                    Call subShowData(False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each navigation button moves only when it is not already at the matching end and otherwise
    ''' shows message 1220 (last) or 1221 (first). SetButtons2(False) disables all four during add
    ''' and edit, so the shown record cannot change while typing.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveNext()
                Call subShowData(False)
            Else
                MsgBox_fw(LanguageText("1220"))
            End If
        End If
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MovePrevious()
                Call subShowData(False)
            Else
                MsgBox_fw(LanguageText("1221"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Going first from the first row shows the same message as going previous from it.
    ''' </summary>
    Private Sub cmdFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count > 0 Then
            If myRS.Position > 0 Then
                myRS.MoveFirst()
                Call subShowData(False)
            Else
                MsgBox_fw(LanguageText("1221"))
            End If
        End If
    End Sub

    Private Sub cmdLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count > 0 Then
            If myRS.Position < myRS.Count - 1 Then
                myRS.MoveLast()
                Call subShowData(False)
            Else
                MsgBox_fw(LanguageText("1220"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Browse state: every field read-only and painted LockColor, checkboxes, combo and the
    ''' date-mode link disabled. TxtA01, TxtC20, TxtC21, TxtC22 and TxtC25 are not unlocked again by
    ''' UnLocks, because the code, barcode range and printed count are filled by the code rather
    ''' than typed.
    ''' </summary>
    Private Sub Locks()
        TxtA01.BackColor = LockColor
        TxtC01.BackColor = LockColor
        TxtC02.BackColor = LockColor
        TxtC03.BackColor = LockColor
        TxtC04.BackColor = LockColor
        TxtC09.BackColor = LockColor
        TxtC10.BackColor = LockColor
        txtC11.BackColor = LockColor
        TxtC17.BackColor = LockColor
        TxtC18.BackColor = LockColor
        TxtC19.BackColor = LockColor
        TxtC20.BackColor = LockColor
        TxtC21.BackColor = LockColor
        TxtC22.BackColor = LockColor
        TxtC23.BackColor = LockColor
        TxtC24.BackColor = LockColor
        TxtC25.BackColor = LockColor
        ComboC26.BackColor = LockColor
        TxtC27.BackColor = LockColor

        TxtA01.ReadOnly = True
        TxtC01.ReadOnly = True
        TxtC02.ReadOnly = True
        TxtC03.ReadOnly = True
        TxtC04.ReadOnly = True
        TxtC09.ReadOnly = True
        TxtC10.ReadOnly = True
        txtC11.ReadOnly = True
        TxtC17.ReadOnly = True
        TxtC18.ReadOnly = True
        TxtC19.ReadOnly = True
        TxtC20.ReadOnly = True
        TxtC21.ReadOnly = True
        TxtC22.ReadOnly = True
        TxtC23.ReadOnly = True
        TxtC24.ReadOnly = True
        TxtC25.ReadOnly = True
        ComboC26.Enabled = False
        TxtC27.ReadOnly = True

        ckC06.Enabled = False
        ckC071.Enabled = False
        ckC072.Enabled = False
        ckC073.Enabled = False
        ckC074.Enabled = False
        ckC075.Enabled = False
        ckC076.Enabled = False
        ckC077.Enabled = False
        ckC08.Enabled = False
        ckC13.Enabled = False
        ckC14.Enabled = False
        CkC15.Enabled = False
        LKC08.Enabled = False

    End Sub
    ''' <summary>
    ''' TxtC19 (issue count) becomes editable only when adding; in edit mode it stays read-only from
    ''' Locks, so an existing scheme keeps its count and barcode range. The four date boxes get
    ''' SelectColor because their values come from the double-click date picker.
    ''' </summary>
    Private Sub UnLocks()
        If myDataFlag = 1 Then
            TxtC19.BackColor = UnLockColor
            TxtC19.ReadOnly = False
        End If
        TxtC01.BackColor = UnLockColor
        TxtC02.BackColor = UnLockColor
        TxtC03.BackColor = UnLockColor
        TxtC04.BackColor = UnLockColor
        TxtC09.BackColor = SelectColor
        TxtC10.BackColor = SelectColor
        TxtC17.BackColor = SelectColor
        TxtC18.BackColor = SelectColor
        txtC11.BackColor = UnLockColor
        TxtC23.BackColor = UnLockColor
        TxtC24.BackColor = UnLockColor
        ComboC26.BackColor = UnLockColor
        TxtC27.BackColor = UnLockColor

        TxtC01.ReadOnly = False
        TxtC02.ReadOnly = False
        TxtC03.ReadOnly = False
        TxtC04.ReadOnly = False
        TxtC09.ReadOnly = False
        TxtC10.ReadOnly = False
        txtC11.ReadOnly = False
        TxtC17.ReadOnly = False
        TxtC18.ReadOnly = False
        TxtC23.ReadOnly = False
        TxtC24.ReadOnly = False
        TxtC27.ReadOnly = False
        CkC15.Enabled = True
        ckC06.Enabled = True
        ckC071.Enabled = True
        ckC072.Enabled = True
        ckC073.Enabled = True
        ckC074.Enabled = True
        ckC075.Enabled = True
        ckC076.Enabled = True
        ckC077.Enabled = True
        ckC08.Enabled = True
        ckC13.Enabled = True
        ckC14.Enabled = True
        ComboC26.Enabled = True
        LKC08.Enabled = True
    End Sub
    ''' <summary>
    ''' Binds the grid to mydt and shows only columns 0, 1, 24 and 25 by position in the select a.*
    ''' result, hiding the rest. Headers and fw_gridhand are applied only while the grid Tag is
    ''' empty.
    ''' </summary>
    Private Sub ShowGrid()
        Dim fW2 As Short
        Dim i As Short = 0
        Dim k1 As Short
        DataGridView1.DataSource = mydt
        With DataGridView1
            If .Tag = "" Then
                .Columns(0).HeaderText = "代碼"
                .Columns(1).HeaderText = "名稱"
                .Columns(24).HeaderText = "折抵金額"
                .Columns(25).HeaderText = "已列印張數"
                Fun_frmAuto.fw_gridhand(DataGridView1)
            End If
            .RowHeadersWidth = 25
            ' Widths are in units of a fifth of the usable width: half a unit for the code, one
            ' and a half for the name, one each for columns 24 and 25. Example: grid width 1025
            ' gives fW2 = 200, so widths 100, 300, 200, 200.
            fW2 = RoundS((DataGridView1.Width - 25) / 5, 0)
            .Columns(0).Width = fW2 * 1 / 2
            .Columns(1).Width = fW2 * 15 / 10
            .Columns(24).Width = fW2 * 1
            .Columns(25).Width = fW2 * 1
            k1 = .ColumnCount - 1
            i = 0
            Do While i <= k1
                Select Case i
                    Case 0, 1
                        '不做事
                    Case 24, 25
                        .Columns(i).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case Else
                        .Columns(i).Visible = False
                End Select
                ' Sorting is turned off on every column so grid row order stays equal to mydt
                ' order, which cmdDelete and Cquest rely on when they select Rows(myRS.Position).
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                i = i + 1
            Loop
        End With
    End Sub
    ''' <summary>
    ''' Copies the current myRS row into the controls, or resets them when there are no rows;
    ''' OpBoolShowGrid = False skips rebuilding the grid. Assigning TxtA01.Text fires
    ''' TxtA01_TextChanged, so showing another record also discards pending tb1/tb2 selections.
    ''' </summary>
    Public Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        If myRS.Count <= 0 Then
            TxtA01.Text = ""
            TxtC01.Text = ""
            TxtC02.Text = "0"
            TxtC03.Text = ""
            TxtC04.Text = "0"
            TxtC17.Text = ""
            TxtC18.Text = ""
            TxtC19.Text = ""
            ' TxtA01 was just emptied, so the barcode prefix here is only PuEzBarCodeB.
            TxtC20.Text = TxtA01.Text.Trim & PuEzBarCodeB
            TxtC21.Text = ""
            TxtC22.Text = ""
            TLnumeric.Text = Fun_frmAuto.fw("條碼起始：") & TxtC20.Text.Trim & TxtC21.Text.Trim & Fun_frmAuto.fw(" 條碼終止：") & TxtC20.Text.Trim & TxtC22.Text.Trim
            txtC11.Text = ""

            TxtC23.Text = ""
            TxtC24.Text = ""
            TxtC25.Text = ""

            ComboC26.SelectedValue = "A"
            ckC06.Checked = False
            ckC071.Checked = False
            ckC072.Checked = False
            ckC073.Checked = False
            ckC074.Checked = False
            ckC075.Checked = False
            ckC076.Checked = False
            ckC077.Checked = False
            ckC08.Checked = False
            ckC13.Checked = False
            ckC14.Checked = False

            CkC15.Checked = False
            TxtC09.Text = ""
            TxtC10.Text = ""

            LKC08.Tag = "A"
            chackC08Value()
        Else
            TxtA01.Text = Trim(myRS.Current.Item("A01") & "")
            TxtC01.Text = Trim(myRS.Current.Item("C01") & "")
            TxtC02.Text = FormatRound(myRS.Current.Item("C02") & "", False, False)
            TxtC03.Text = FormatRound(myRS.Current.Item("C03") & "", False, False)
            TxtC04.Text = FormatRound(myRS.Current.Item("C04") & "", False, False)
            ' ckC06 is set before the day boxes because unchecking it fires ckWK_CheckedChanged,
            ' which clears all seven; setting the days afterwards keeps them from being wiped.
            ckC06.Checked = IIf(myRS.Current.Item("C06") & "" = "Y", True, False)
            If myRS.Current.Item("C07") & "" <> "" Then
                ckC071.Checked = False
                ckC072.Checked = False
                ckC073.Checked = False
                ckC074.Checked = False
                ckC075.Checked = False
                ckC076.Checked = False
                ckC077.Checked = False
                ' C07 is a comma list of day digits mapped to the seven checkboxes: "2" to ckC071
                ' through "7" to ckC076, and "1" to ckC077. Example "2,3,1" checks ckC071, ckC072
                ' and ckC077; any other token is ignored. cmdUpdate builds the list from the boxes
                ' in the same mapping.
                Dim w1() As String = Split(myRS.Current.Item("C07") & "", ",")
                Dim i2 As Integer = UBound(w1)
                Dim i3 As String
                For Each i3 In w1
                    Select Case i3
                        Case "2"
                            ckC071.Checked = True
                        Case "3"
                            ckC072.Checked = True
                        Case "4"
                            ckC073.Checked = True
                        Case "5"
                            ckC074.Checked = True
                        Case "6"
                            ckC075.Checked = True
                        Case "7"
                            ckC076.Checked = True
                        Case "1"
                            ckC077.Checked = True
                    End Select
                Next i3
            Else
                ckC071.Checked = False
                ckC072.Checked = False
                ckC073.Checked = False
                ckC074.Checked = False
                ckC075.Checked = False
                ckC076.Checked = False
                ckC077.Checked = False
            End If
            ckC08.Checked = IIf(myRS.Current.Item("C08") & "" = "Y", True, False)
            TxtC09.Text = Trim(myRS.Current.Item("C09") & "")

            TxtC10.Text = Trim(myRS.Current.Item("C10") & "")
            txtC11.Text = Trim(myRS.Current.Item("C11") & "")

            ' These two boxes are checked when the stored value is "N", and cmdUpdate writes "N"
            ' when they are checked, so the mapping round-trips.
            ckC13.Checked = IIf(myRS.Current.Item("C13") & "" = "N", True, False)
            ckC14.Checked = IIf(myRS.Current.Item("C14") & "" = "N", True, False)
            '折價券失效
            CkC15.Checked = IIf(myRS.Current.Item("C15") & "" = "Y", True, False)
            TxtC17.Text = Trim(myRS.Current.Item("C17") & "")
            TxtC18.Text = Trim(myRS.Current.Item("C18") & "")

            ' C19 is assigned before C21 and C22 because its TextChanged handler recomputes both;
            ' the stored values then overwrite the computed ones.
            TxtC19.Text = Trim(myRS.Current.Item("C19") & "")

            TxtC20.Text = Trim(myRS.Current.Item("C20") & "")
            TxtC21.Text = Trim(myRS.Current.Item("C21") & "")
            TxtC22.Text = Trim(myRS.Current.Item("C22") & "")
            TLnumeric.Text = Fun_frmAuto.fw("條碼起始：") & TxtC20.Text.Trim & TxtC21.Text.Trim & Fun_frmAuto.fw(" 條碼終止：") & TxtC20.Text.Trim & TxtC22.Text.Trim

            TxtC23.Text = FormatRound(myRS.Current.Item("C23") & "", False, False)
            TxtC24.Text = FormatRound(myRS.Current.Item("C24") & "", False, False)
            TxtC25.Text = Trim(myRS.Current.Item("C25") & "")

            ComboC26.SelectedValue = myRS.Current.Item("C26") & ""
            TxtC27.Text = Trim(myRS.Current.Item("C27") & "")
            ' When restricted, the link shows how many TBA112CUS rows exist for this code, counted
            ' with a query each time a record is shown.
            If ckC13.Checked Then
                LkC13.Text = Fun_frmAuto.fw("限制身份：") & Fun_GetData(AdoConn1, "select count(*) from TBA112CUS where A01 =" & SqlInsert(TxtA01.Text, False) & "") & Fun_frmAuto.fw(" 種身份")
                LkC13.Visible = True
            Else
                LkC13.Text = Fun_frmAuto.fw("限制身份：部份限制")
                LkC13.Visible = False
            End If

            If ckC14.Checked Then
                LKC14.Text = Fun_frmAuto.fw("限制項目：") & Fun_GetData(AdoConn1, "select count(*) from TBA112Item where A01 =" & SqlInsert(TxtA01.Text, False) & "") & Fun_frmAuto.fw(" 種項目")
                LKC14.Visible = True
            Else
                LKC14.Text = Fun_frmAuto.fw("限制項目：部份限制")
                LKC14.Visible = False
            End If

            ' The date mode is inferred from C27: zero, negative or non-numeric gives "A" (date
            ' range), anything above zero gives "B" (days after purchase). Example C27 = 30 gives
            ' "B" with 30 in TxtC27.
            If CDBL_X(myRS.Current.Item("C27") & "") <= 0 Then
                LKC08.Tag = "A"
            Else
                LKC08.Tag = "B"
            End If
            chackC08Value()
        End If
        ' SelectionChangeCommitted fires only on a user pick, so the handler is called directly
        ' after setting SelectedValue to keep GroupBox1 in step.
        ComboC26_SelectionChangeCommitted(ComboC26, System.EventArgs.Empty)

        If OpBoolShowGrid Then Call ShowGrid()
    End Sub
    ''' <summary>
    ''' bVal True is browse mode: navigation enabled, add, edit, delete, help, print and close
    ''' visible, cancel and update hidden; False is the reverse. CSelect and Cquest are shown only
    ''' when their flag is True and bVal is True.
    ''' </summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, Optional ByVal WithReport As Boolean = False)
        cmdFirst.Enabled = bVal
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal

        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdDelete.Visible = bVal

        cmdHelp.Visible = bVal
        cmdPrn.Visible = bVal
        cmdPrn2.Visible = bVal

        If WithSelect Then
            CSelect.Visible = bVal
        Else
            CSelect.Visible = False
        End If

        If WithQuest Then
            Cquest.Visible = bVal
        Else
            Cquest.Visible = False
        End If

        cmdClose.Visible = bVal
    End Sub

    ''' <summary>
    ''' Reads C25 for the shown code; any non-empty value means printing has been recorded, and the
    ''' scheme is blocked by raising an error that the caller's Catch shows. Nothing is blocked by
    ''' the returned value itself.
    ''' </summary>
    Private Function ChackDataDelete() As String
        Dim ff As String
        ff = " Select C25 from TBA112 "
        ff += " where A01 = " & SqlInsert(TxtA01.Text, False)
        ff = Fun_GetData(AdoConn1, ff)
        If ff.Trim <> "" Then
            Err.Description = "已開始印出折價卷,無法修改,刪除.只可方案失效。"
            Err.Raise(1)
        End If
        '不可刪除
        Return ""
    End Function

    ''' <summary>
    ''' Proposes the next code and fills default values for a new scheme. The code is the highest
    ''' four-character numeric A01 among C16 = 'V' rows plus one, padded by AddZero to the found
    ''' code's length, or "1000" when there is none. Example: top code "1007" proposes "1008".
    ''' cmdUpdate computes the code again at save time.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim ss1 As String
            Dim ss As String
            Dim CouponAutoCreate As String = ""
            ss = " Select TOP 1 A01 From TBA112 "
            ss += " where C16='V' "
            ss += " and len(rtrim(A01))=4"
            ss += " and " & Ft_Isnumeric("A01", True) & " order by right('00000'+rtrim(right(A01,4)),4) desc"

            ss1 = Fun_GetData(AdoConn1, ss)
            If ss1.Trim = "" Then
                CouponAutoCreate = "1000"
            Else
                Dim ft As Integer = 4
                Dim sb As Integer = 0
                Dim tS As Integer = ss1.Trim.Length

                CouponAutoCreate = AddZero((CDbl(Strings.Right(ss1.Trim, ft - sb)) + 1), tS - sb)
            End If
            TxtA01.Text = CouponAutoCreate
            TxtC01.Text = ""
            TxtC02.Text = "0"
            TxtC03.Text = "0"
            TxtC04.Text = "0"
            ' The issue window defaults to today through one month later and the use window to
            ' today through three months later; the count 999999 gives a barcode range of 000001
            ' to 999999.
            TxtC17.Text = Cdays()
            TxtC18.Text = FormatDay(DateAdd(DateInterval.Month, 1, CDate(Cdays())), "yyyy/MM/dd")
            TxtC19.Text = "999999"
            TxtC20.Text = TxtA01.Text.Trim & PuEzBarCodeB
            TxtC21.Text = "000001"
            TxtC22.Text = "999999"
            TLnumeric.Text = Fun_frmAuto.fw("條碼起始：") & TxtC20.Text.Trim & TxtC21.Text.Trim & Fun_frmAuto.fw(" 條碼終止：") & TxtC20.Text.Trim & TxtC22.Text.Trim
            TxtC23.Text = "0"
            TxtC24.Text = "0"
            TxtC25.Text = ""
            txtC11.Text = ""

            ComboC26.SelectedValue = "B"
            TxtC27.Text = "0"
            ckC06.Checked = False
            ckC071.Checked = False
            ckC072.Checked = False
            ckC073.Checked = False
            ckC074.Checked = False
            ckC075.Checked = False
            ckC076.Checked = False
            ckC077.Checked = False
            ckC08.Checked = False
            TxtC09.Text = FormatDay(CDate(Cdays()), "yyyy/MM/dd")
            TxtC10.Text = FormatDay(DateAdd(DateInterval.Month, 3, CDate(Cdays())), "yyyy/MM/dd")
            ckC13.Checked = False
            ckC14.Checked = False
            CkC15.Checked = False

            LkC13.Text = Fun_frmAuto.fw("限制身份：部份限制")
            LKC14.Text = Fun_frmAuto.fw("限制項目：部份限制")

            LKC08.Tag = "A"
            chackC08Value()

            ' The flag is set before UnLocks so TxtC19 is opened for input, and tbcls clears any
            ' restriction lists left from the record shown before.
            myDataFlag = 1
            tbcls()
            UnLocks()
            Call ComboC26_SelectionChangeCommitted(ComboC26, System.EventArgs.Empty)
            Call ShowGrid()
            SetButtons2(False)
            TxtA01.Focus()
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the shown row from the database before editing so the fields start from current
    ''' values. The local mydt shadows the form's mydt; the form row is located through its primary
    ''' key and overwritten column by column.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count <= 0 Then Exit Sub

        Dim sqlstr As String
        Dim Index As Short = -1
        Dim mydt As New DataTable

        Try
            ' If the code is not in the form's table, Find returns Nothing, IndexOf gives -1, and
            ' the copy loop throws, which the Catch reports while leaving the form in browse mode.
            Index = Me.mydt.Rows.IndexOf(Me.mydt.Rows.Find(New Object() {TxtA01.Text}))
            sqlstr = " select * from TBA112 where A01=" & SqlInsert(TxtA01.Text, False) & ""
            AdoConn1.objCmd.CommandText = sqlstr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' No database row for the code raises an error instead of editing a stale copy.
            If mydt.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                Err.Raise(1)
            Else
                For i As Short = 0 To mydt.Columns.Count - 1
                    Me.mydt.Rows(Index).Item(i) = mydt.Rows(0).Item(i)
                Next i
                myRS.DataSource = Me.mydt
                myRS.ResetBindings(False)
            End If

            ' Fields are reshown after the flag change and before UnLocks so the editable controls
            ' start from the refreshed values.
            myDataFlag = 2
            subShowData(False)
            UnLocks()
            SetButtons2(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
            myDataFlag = 0
        Finally
            mydt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Nothing typed has been written, so returning to browse mode and reshowing the current mydt
    ''' row discards the edits; tbcls drops any dialog selections so they cannot reach a later save.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            myDataFlag = 0
            SetButtons2(True, True)
            Locks()
            Call subShowData(True)
            rs_now(DataGridView1, myRS)
            tbcls()
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the fields, then in one transaction inserts (flag 1) or updates (flag 2) the
    ''' TBA112 row, refills mydt, and rewrites the restriction tables. Validation errors are
    ''' gathered and raised before the transaction starts, so nothing is written when any check
    ''' fails.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim sqlstr As String
        Dim ss As String = ""
        Dim ss1 As String = ""
        Dim zSqlstrPara As String
        Dim zSqlValuesPara As String
        Dim ck3 As String = ""

        Try
            ' For a new scheme the code is recomputed from the database at save time, and an
            ' existing row with that code raises a duplicate error. The barcode range follows the
            ' count: C19 "500" gives a start of "1" padded to three characters and an end of
            ' "500".
            If myDataFlag = 1 Then
                ss = " Select TOP 1 A01 From TBA112 "
                ss += " where C16='V' and len(rtrim(A01))=4"
                ss += " and " & Ft_Isnumeric("A01", True) & " order by right('0000'+rtrim(right(A01,4)),4) desc"
                ss1 = Fun_GetData(AdoConn1, ss)
                If ss1.Trim = "" Then
                    TxtA01.Text = "1000"
                Else
                    Dim ft As Integer = 4
                    Dim sb As Integer = 0
                    Dim tS As Integer = ss1.Trim.Length
                    TxtA01.Text = AddZero((CDbl(Strings.Right(ss1.Trim, ft - sb)) + 1), tS - sb)
                End If
                ss = "select A01 from TBA112 where A01=" & SqlInsert(TxtA01.Text, False) & ""
                ss1 = Fun_GetData(AdoConn1, ss)
                If ss1 <> "" Then
                    Err.Description = "錯誤!!資料重複!!"
                    Err.Raise(1)
                End If
                TxtC20.Text = TxtA01.Text.Trim & PuEzBarCodeB
                TxtC21.Text = AddZero("1", TxtC19.Text.Trim.Length)
                TxtC22.Text = TxtC19.Text
            End If

            ' C27 is forced to 0 when it is not numeric, when the date-range mode "A" is active,
            ' or when it is negative, so a value above zero is stored only in mode "B".
            ' subShowData uses that to restore the mode; a "B" entry of 0 comes back as "A".
            If Not IsNumeric_X(TxtC27.Text) Then
                TxtC27.Text = "0"
            End If

            If LKC08.Tag = "A" Then TxtC27.Text = "0"
            If CDBL_X(TxtC27.Text) < 0 Then TxtC27.Text = "0"
            TxtA01.Text = UCase(TxtA01.Text)
            ' Each ChackFun call adds its message text when its field fails, and the messages are
            ' joined into one error raised below, so the user sees every failing field at once.
            sqlstr = ChackFun.ChackData(TxtA01.Text, "代碼", 5)
            sqlstr = sqlstr & ChackFun.ChackData(TxtC01.Text, "方案名稱", 30)
            sqlstr = sqlstr & ChackFun.ChackNumeric(TxtC02.Text, "消費金額滿", 9)
            sqlstr = sqlstr & ChackFun.ChackNumeric(TxtC04.Text, "抵扣限制(消費金額)", 9)
            sqlstr = sqlstr & ChackFun.ChackNumeric(TxtC19.Text, "發行張數", 8)
            sqlstr = sqlstr & ChackFun.ChackNumeric(TxtC23.Text, "折扣％數", 7)
            sqlstr = sqlstr & ChackFun.ChackNumeric(TxtC24.Text, "折扣金額", 7)
            sqlstr = sqlstr & ChackFun.ChackDay(TxtC17.Text, "發行起始日")
            sqlstr = sqlstr & ChackFun.ChackDay(TxtC18.Text, "發行終止日")
            sqlstr = sqlstr & ChackFun.ChackData(txtC11.Text, "列印備註", 255, False)

            ' The days limit is checked only in days-after-purchase mode with ckC08 checked.
            If LKC08.Tag = "B" And ckC08.Checked Then
                sqlstr = sqlstr & ChackFun.ChackNumeric(TxtC27.Text, "限制使用天數", 3, True)
            End If

            ' With the weekday limit on, the checked days are joined in box order using the same
            ' digit mapping as subShowData, and the trailing comma is removed. Example: ckC071 and
            ' ckC077 give "2,1". With the limit on but no day checked, a message is added; with it
            ' off, C07 is stored empty.
            If ckC06.Checked Then
                If ckC071.Checked Then
                    ck3 = ck3 & "2,"
                End If
                If ckC072.Checked Then
                    ck3 = ck3 & "3,"
                End If
                If ckC073.Checked Then
                    ck3 = ck3 & "4,"
                End If
                If ckC074.Checked Then
                    ck3 = ck3 & "5,"
                End If
                If ckC075.Checked Then
                    ck3 = ck3 & "6,"
                End If
                If ckC076.Checked Then
                    ck3 = ck3 & "7,"
                End If
                If ckC077.Checked Then
                    ck3 = ck3 & "1,"
                End If

                If ck3 = "" Then
                    sqlstr = sqlstr & "請選擇限制星期"
                Else
                    ck3 = Strings.Left(ck3, Len(ck3) - 1)
                End If
            Else
                ck3 = ""
            End If

            If sqlstr <> "" Then
                Err.Description = sqlstr
                Err.Raise(1)
            End If

            If Not IsNumeric(TxtC02.Text) Then
                Err.Description = "錯誤!!消費金額滿額請輸入數字"
                Err.Raise(1)
            End If

            ' C23 (percent) and C24 (amount) must have exactly one non-zero value. Example: 10 and
            ' 0 passes, 0 and 0 or 10 and 50 are rejected. The comparisons convert the text to
            ' numbers, so text that cannot convert throws and is shown by the outer Catch.
            If ((TxtC23.Text = 0) And (TxtC24.Text = 0)) Then
                Err.Description = "錯誤!!折扣金額與折扣％數.不可以都是 0 "
                Err.Raise(1)
            End If

            If ((TxtC23.Text <> 0) And (TxtC24.Text <> 0)) Then
                Err.Description = "錯誤!!折扣金額與折扣％數.請擇一使用 "
                Err.Raise(1)
            End If

            If TxtC24.Text < 0 Then
                Err.Description = "錯誤!!折扣金額,必須大於0."
                Err.Raise(1)
            End If

            ' The percent must lie between 0 and 100 inclusive.
            If (TxtC23.Text < 0) Or (TxtC23.Text > 100) Then
                Err.Description = "錯誤!!折扣％數,必須0~100數值."
                Err.Raise(1)
            End If

            ' Normalises the count through Int32, so "000500" becomes "500". This fires
            ' TxtC19_TextChanged, which recomputes C21 and C22 from the normalised text before the
            ' insert reads them.
            TxtC19.Text = Convert.ToString(Convert.ToInt32(TxtC19.Text))


            Try
                ' The transaction is attached to the shared command, so every statement issued
                ' through objCmd until Commit, including the refill and the CusAdd/ItemAdd
                ' statements, belongs to it; any failure rolls all of them back and is raised
                ' again to the outer Catch.
                AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
                '-=設定欄位值==
                zSqlstrPara = "A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,"
                zSqlstrPara = zSqlstrPara & "C16,C17,C18,C19,C20,C21,C22,C23,C24,C25,C26,C27,C28,C29,C30"

                If myDataFlag = 1 Then
                    sqlstr = " insert into TBA112 (" & zSqlstrPara & ") values ("
                    sqlstr = sqlstr & SqlInsert(TxtA01.Text, False) & ","
                    sqlstr = sqlstr & SqlInsert(TxtC01.Text, False) & ","
                    sqlstr = sqlstr & SqlInsert(TxtC02.Text, True) & ","
                    sqlstr = sqlstr & SqlInsert(TxtC03.Text, False) & ","
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC04.Text, True))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert("", True))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(IIf(ckC06.Checked, "Y", "N"), False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(ck3, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(IIf(ckC08.Checked, "Y", "N"), False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC09.Text.Trim, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC10.Text.Trim, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(txtC11.Text.Trim, False))

                    sqlstr = sqlstr & String.Format("{0},", SqlInsert("", False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(IIf(ckC13.Checked, "N", "Y"), False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(IIf(ckC14.Checked, "N", "Y"), False))

                    '折價券失效
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(IIf(CkC15.Checked, "Y", "N"), False))

                    '"C16,C17,C18,C19,C20,C21,C22,C23,C24,C25,C26,C27,C28,C29,C30"

                    sqlstr = sqlstr & String.Format("{0},", SqlInsert("V", False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC17.Text, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC18.Text, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC19.Text, True))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC20.Text, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC21.Text, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC22.Text, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC23.Text, True))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC24.Text, True))

                    sqlstr = sqlstr & String.Format("{0},", SqlInsert("", False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(ComboC26.SelectedValue, False))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert(TxtC27.Text, True))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert("0", True))
                    sqlstr = sqlstr & String.Format("{0},", SqlInsert("", False))


                    sqlstr = sqlstr & String.Format("{0})", SqlInsert("", False))
                End If

                If myDataFlag = 2 Then
                    ' The update leaves A01, C05, C12, C16, C19 to C22, C25 and C28 to C30
                    ' unchanged, so the count, barcode range and printed count stay as created.
                    sqlstr = " Update TBA112 set C01=" & SqlInsert(TxtC01.Text, False) & ","
                    sqlstr = sqlstr & " C02=" & SqlInsert(TxtC02.Text, True) & ","
                    sqlstr = sqlstr & " C03=" & SqlInsert(TxtC03.Text, True) & ","

                    sqlstr = sqlstr & String.Format(" C04={0},", SqlInsert(TxtC04.Text, True))
                    sqlstr = sqlstr & " C06=" & SqlInsert(IIf(ckC06.Checked, "Y", "N"), False) & ","
                    sqlstr = sqlstr & " C07=" & SqlInsert((ck3), False) & ","
                    sqlstr = sqlstr & " C08=" & SqlInsert(IIf(ckC08.Checked, "Y", "N"), False) & ","
                    sqlstr = sqlstr & " C09=" & SqlInsert(TxtC09.Text, False) & ","
                    sqlstr = sqlstr & " C10=" & SqlInsert(TxtC10.Text, False) & ","
                    sqlstr = sqlstr & " C11=" & SqlInsert(txtC11.Text, False) & ","
                    sqlstr = sqlstr & " C13=" & SqlInsert(IIf(ckC13.Checked, "N", "Y"), False) & ","
                    sqlstr = sqlstr & " C14=" & SqlInsert(IIf(ckC14.Checked, "N", "Y"), False) & ","
                    '折價券失效
                    sqlstr = sqlstr & " C15=" & SqlInsert(IIf(CkC15.Checked, "Y", "N"), False) & ","


                    sqlstr = sqlstr & String.Format("C17={0},", SqlInsert(TxtC17.Text, False))
                    sqlstr = sqlstr & String.Format("C18={0},", SqlInsert(TxtC18.Text, False))
                    sqlstr = sqlstr & String.Format("C23={0},", SqlInsert(TxtC23.Text, True))
                    sqlstr = sqlstr & String.Format("C24={0},", SqlInsert(TxtC24.Text, True))

                    sqlstr = sqlstr & String.Format("C26={0},", SqlInsert(ComboC26.SelectedValue, False))
                    sqlstr = sqlstr & String.Format("C27={0}", SqlInsert(TxtC27.Text, True))

                    sqlstr = sqlstr & " Where A01=" & SqlInsert(TxtA01.Text, False)
                End If

                AdoConn1.objCmd.CommandText = sqlstr
                AdoConn1.objCmd.ExecuteNonQuery()

                mydt.Clear()
                ' Reuses the where clause of the last list query and adds the saved code with OR,
                ' so the saved row is listed even if it does not match that filter. Example: after
                ' Load this becomes "... where 1=1 and a.C15='N' and a.C16<>'' or (a.A01='1008')
                ' order by 1", where AND binds before OR.
                mycnStr = " Select a.* from TBA112 a " & SetWhereStr() & " or (a.A01=" & SqlInsert(TxtA01.Text, False) & ") order by 1"

                AdoConn1.objCmd.CommandText = mycnStr
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

                AdoConn1.objAdapt.Fill(mydt)
                myRS.DataSource = mydt
                myRS.ResetBindings(False)
                myRS.Position = myRS.Find("A01", TxtA01.Text)

                ' Customer restrictions: unchecked deletes every TBA112CUS row for the code;
                ' checked with a column-less tb2 keeps the stored rows; checked with a filled tb2
                ' replaces them. If the dialog left tb2 with no rows, the rows are deleted and the
                ' box is unchecked.
                If Not ckC13.Checked Then
                    Call CusAdd(tb2, False)    '處理後把資料刪除
                Else
                    If tb2.Columns.Count = 0 Then
                    Else
                        Call CusAdd(tb2, True)
                        If tb2.Rows.Count = 0 And ckC13.Checked = True Then
                            ckC13.Checked = False '失敗，則設為部份限制
                        End If
                    End If
                End If

                ' Item restrictions follow the same rules using tb1, ItemAdd and TBA112Item.
                If Not ckC14.Checked Then
                    Call ItemAdd(tb1, False)    '處理後把資料刪除
                Else
                    If tb1.Columns.Count = 0 Then
                    Else
                        Call ItemAdd(tb1, True)
                        If tb1.Rows.Count = 0 And ckC14.Checked = True Then
                            ckC14.Checked = False '失敗，則設為部份限制
                        End If
                    End If
                End If

                ' The fields are reshown from the refreshed row before Commit, so an error while
                ' reshowing also rolls the save back.
                Call subShowData(True)
                Locks()
                SetButtons2(True, True)
                AdoConn1.objCmd.Transaction.Commit()
                myDataFlag = 0
                rs_now(DataGridView1, myRS)
                tbcls()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks deletion once printing is recorded, asks for confirmation, then removes the scheme's
    ''' customer and item restriction rows followed by the TBA112 row, and refreshes the list with
    ''' the last list query.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim sqlstr As String
        Dim mystr As String
        Dim sb As New System.Text.StringBuilder
        Dim nowPosition As Integer
        Try
            If myRS.Count > 0 Then
                sqlstr = ChackDataDelete()
                If Trim(sqlstr) <> "" Then
                    Err.Description = sqlstr
                    Err.Raise(1)
                End If

                mystr = MsgBox_fw(LanguageText("1219") & " " & myRS.Current.Item("A01"), MsgBoxStyle.OkCancel, "")
                '記住position
                nowPosition = myRS.Position
                If mystr = vbOK Then
                    sb.Clear()
                    sb.AppendLine(String.Format("Delete From TBA112CUS where A01={0}", SqlInsert(myRS.Current.Item("A01"), False)))
                    sb.AppendLine(String.Format("Delete From TBA112ITEM where A01={0}", SqlInsert(myRS.Current.Item("A01"), False)))
                    sb.AppendLine(String.Format("Delete From TBA112 where A01={0}", SqlInsert(myRS.Current.Item("A01"), False)))

                    Exec_SqlMSAC(AdoConn1, sb)
                    mydt.Clear()
                    AdoConn1.objCmd.CommandText = mycnStr
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    AdoConn1.objAdapt.Fill(mydt)
                    myRS.DataSource = mydt
                    myRS.ResetBindings(False)
                    Try
                        myRS.Position = nowPosition
                        Call subShowData(True)
                        ' Position -1 means the refreshed list is empty, so there is no row to
                        ' select in the grid.
                        If myRS.Position = -1 Then Exit Sub

                        DataGridView1.Rows(nowPosition).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(nowPosition).Cells(0)
                    Catch ex As Exception
                        Try
                            myRS.Position = 0
                            Call subShowData(True)
                            DataGridView1.Rows(0).Selected = True
                            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
                        Catch ex2 As Exception
                            '代表都可能砍完了
                        End Try
                    End Try
                End If
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err)
        End Try
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.gHelp("4-07")
    End Sub
    ''' <summary>
    ''' Opens the query dialog listing active schemes with code, name and amount, and on success
    ''' reloads mydt from the returned values: mystr4(2) is a keyword matched against C01, C02, C03
    ''' and A01 inside one bracketed OR group, mystr4(3) the wanted C15 value, and mystr3(1) the
    ''' code to position on. Index 0 of the caption arrays is left unset.
    ''' </summary>
    Private Sub Cquest_Click(sender As System.Object, e As System.EventArgs) Handles Cquest.Click
        Dim mystr() As String = Nothing
        Dim mystr1() As Double = Nothing
        Dim mystr3() As String = Nothing
        Dim mystr4() As String = Nothing
        Dim mystr5 As String = ""
        Dim questCnStr As String = ""
        mystr5 = LanguageText("1298")
        ReDim mystr(3)
        ReDim mystr1(3)
        ReDim mystr3(3)
        ReDim mystr4(4)
        mystr(1) = Fun_frmAuto.fw("代碼") : mystr1(1) = "1"
        mystr(2) = Fun_frmAuto.fw("名稱") : mystr1(2) = "1"
        mystr(3) = Fun_frmAuto.fw("折抵金額") : mystr1(3) = "1"

        questCnStr = " Select a.A01,a.C01,a.C24 " & _
                  " From TBA112 a Where 1=1 " & _
                  " and a.C15='N' and a.C16='V'" & _
                  " order by a.A01  "

        If frmCostFeedbackQuest2.gHelp(mystr5, questCnStr, mystr, mystr1, mystr3, mystr4, "A") Then
            mydt.Clear()
            mycnStr = "select a.* "
            mycnStr += " From TBA112 a"
            ' Only rows with C16 = 'V' are listed, whatever the dialog returns.
            mycnStr += " where a.C16='V' "
            If mystr4(2) <> "" Then
                mycnStr += MLogin.Ft_Like("And(", "a.C01", mystr4(2))
                mycnStr += MLogin.Ft_Like("or", "a.C02", mystr4(2))
                mycnStr += MLogin.Ft_Like("or", "a.C03", mystr4(2))
                mycnStr += MLogin.Ft_Like("or", "a.A01", mystr4(2)) & ")"
            End If
            mycnStr += "and a.C15=" & SqlInsert(mystr4(3), False)
            mycnStr += " order by 1"
            '讀取資料

            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd

            AdoConn1.objAdapt.Fill(mydt)
            myRS.DataSource = mydt
            myRS.ResetBindings(False)
            ' Find returns Nothing for an unknown code, which gives position -1 through IndexOf.
            myRS.Position = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {mystr3(1)}))

            Call subShowData(True)

            ' Row 0 is skipped here because a refilled grid already starts on its first row.
            If myRS.Position > 0 Then
                DataGridView1.Rows(myRS.Position).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(myRS.Position).Cells(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cuts mycnStr before its order clause and returns the text from "where" onwards, or an empty
    ''' string when there is none. Both searches use a lower-case copy, so keywords match in any
    ''' case; mycnStr itself is shortened as a side effect.
    ''' </summary>
    Private Function SetWhereStr() As String
        Dim mystr As String
        Dim i As Integer = 0
        i = Fun_Days.InStr_fw(mycnStr.ToLower, " order")
        If i > 0 Then mycnStr = Strings.Left(mycnStr, i)
        i = Fun_Days.InStr_fw(mycnStr.ToLower, "where")
        If i > 0 Then
            mystr = Mid(mycnStr, i)
        Else
            mystr = ""
        End If
        Return mystr
    End Function

    ''' <summary>
    ''' Turning the weekday limit off clears all seven day boxes so a later save starts from no
    ''' days.
    ''' </summary>
    Private Sub ckWK_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckC06.CheckedChanged
        If ckC06.Checked = False Then
            ckC071.Checked = False
            ckC072.Checked = False
            ckC073.Checked = False
            ckC074.Checked = False
            ckC075.Checked = False
            ckC076.Checked = False
            ckC077.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking opens the date picker and writes the chosen date back into the box.
    ''' </summary>
    Private Sub TxtC09_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC09.DoubleClick
        TxtC09.Text = ShowHelp.SelectDate(TxtC09.Text)

    End Sub

    Private Sub TxtC10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC10.DoubleClick
        TxtC10.Text = ShowHelp.SelectDate(TxtC10.Text)

    End Sub
    ''' <summary>
    ''' On Enter, passes the typed amount to sale_vip_add and reads back xPrice and xRemark; a
    ''' non-zero xPrice shows the matching scheme and its feedback amount, zero shows "NO".
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim xPrice As Double = 0
            Dim xRemark As String = ""
            sale_vip_add(TextBox1.Text, xPrice, xRemark)
            If xPrice <> 0 Then
                MsgBox_fw("方案" & xRemark & "消費" & TextBox1.Text & " 回饋" & CStr(xPrice))
            Else
                MsgBox_fw("NO")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The restriction link is visible only while its checkbox is checked.
    ''' </summary>
    Private Sub ckC13_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckC13.CheckedChanged
        If ckC13.Checked Then
            LkC13.Visible = True
        Else
            LkC13.Visible = False
        End If
    End Sub

    Private Sub ckC14_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckC14.CheckedChanged
        If ckC14.Checked Then
            LKC14.Visible = True
        Else
            LKC14.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the customer restriction dialog over tb2 for the current code and mode, then reads tb2
    ''' right after gHelp returns: the link shows its row count and the checkbox is checked only
    ''' when rows exist.
    ''' </summary>
    Private Sub LkC13_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LkC13.LinkClicked
        Dim openfrm As New frmCostFeedbackMan()
        openfrm.Owner = Me
        openfrm.gHelp(tb2, TxtA01.Text.Trim, myDataFlag)
        LkC13.Text = Fun_frmAuto.fw("限制身份：") & tb2.Rows.Count & Fun_frmAuto.fw(" 種身份")
        If tb2.Rows.Count = 0 Then
            ckC13.Checked = False  '沒有資料的時候，要自動設定為全部
        Else
            ckC13.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Always deletes the existing TBA112CUS rows for the shown code first; with bolAdd it inserts
    ''' one (scheme code, customer code) row per non-blank 代碼 value in tbx. It runs on the shared
    ''' command, so inside cmdUpdate it joins the open transaction.
    ''' </summary>
    Private Sub CusAdd(ByRef tbx As DataTable, Optional ByVal bolAdd As Boolean = False)
        Dim omy As String = ""

        omy = " Delete From TBA112CUS where A01=" & SqlInsert(TxtA01.Text.Trim, False)
        AdoConn1.objCmd.CommandText = omy
        AdoConn1.objCmd.ExecuteNonQuery()

        If bolAdd Then
            If tbx.Rows.Count = 0 Then
            Else
                For i As Integer = 0 To tbx.Rows.Count - 1
                    If tbx.Rows(i).Item("代碼").ToString.Trim <> "" Then
                        omy = " insert into TBA112CUS Values("
                        omy = omy & SqlInsert(TxtA01.Text.Trim, False) & ","
                        omy = omy & SqlInsert((tbx.Rows(i).Item("代碼").ToString.Trim), False) & ")"
                        AdoConn1.objCmd.CommandText = omy
                        AdoConn1.objCmd.ExecuteNonQuery()
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the customer link, using frmCostFeedbackItem and tb1; no rows afterwards turns
    ''' the item restriction off.
    ''' </summary>
    Private Sub LKC14_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC14.LinkClicked
        Dim openfrm As New frmCostFeedbackItem()
        openfrm.Owner = Me
        openfrm.gHelp(tb1, TxtA01.Text.Trim, myDataFlag)
        LKC14.Text = Fun_frmAuto.fw("限制項目：") & tb1.Rows.Count & Fun_frmAuto.fw(" 種項目")
        If tb1.Rows.Count = 0 Then
            ckC14.Checked = False
        Else
            ckC14.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces the TBA112Item rows for the shown code. Each 代碼 value is split into its first
    ''' character and the rest, stored as (scheme code, rest, first character). Example: "P0012" is
    ''' stored as "0012" and "P"; a one-character code gives an empty rest.
    ''' </summary>
    Private Sub ItemAdd(ByRef tbx As DataTable, Optional ByVal bolAdd As Boolean = False)
        Dim omy As String = ""
        Dim xitem, xT1 As String
        xitem = "" : xT1 = ""
        omy = " Delete From TBA112Item where A01=" & SqlInsert(TxtA01.Text.Trim, False)
        AdoConn1.objCmd.CommandText = omy
        AdoConn1.objCmd.ExecuteNonQuery()


        If bolAdd Then
            If tbx.Rows.Count = 0 Then
            Else
                For i As Integer = 0 To tbx.Rows.Count - 1
                    If tbx.Rows(i).Item("代碼").ToString.Trim <> "" Then
                        xitem = Strings.Left(tbx.Rows(i).Item("代碼").ToString.Trim, 1)
                        xT1 = Strings.Right(tbx.Rows(i).Item("代碼").ToString.Trim, tbx.Rows(i).Item("代碼").ToString.Trim.Length - 1)
                        omy = " insert into TBA112Item Values("
                        omy = omy & SqlInsert(TxtA01.Text.Trim, False) & ","
                        omy = omy & SqlInsert((xT1), False) & ","
                        omy = omy & SqlInsert((xitem), False) & ")"
                        AdoConn1.objCmd.CommandText = omy
                        AdoConn1.objCmd.ExecuteNonQuery()
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any change to the count, typed or assigned, rebuilds the barcode range: start is "1" padded
    ''' by AddZero to the count's length, end is the count. Example: "500" gives an end of "500" and
    ''' a label of prefix plus start through prefix plus "500".
    ''' </summary>
    Private Sub TxtC19_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtC19.TextChanged
        '發行數量
        TxtC21.Text = AddZero("1", TxtC19.Text.Trim.Length)
        TxtC22.Text = TxtC19.Text
        TLnumeric.Text = Fun_frmAuto.fw("條碼起始：") & TxtC20.Text.Trim & TxtC21.Text.Trim & Fun_frmAuto.fw(" 條碼終止：") & TxtC20.Text.Trim & TxtC22.Text.Trim
    End Sub

    ''' <summary>
    ''' The picker opens only while the box is editable, so browse mode cannot change the issue
    ''' dates.
    ''' </summary>
    Private Sub TxtC17_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC17.DoubleClick
        If TxtC17.ReadOnly = False Then
            TxtC17.Text = ShowHelp.SelectDate(TxtC17.Text)
        End If
    End Sub

    Private Sub TxtC18_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC18.DoubleClick
        If TxtC18.ReadOnly = False Then
            TxtC18.Text = ShowHelp.SelectDate(TxtC18.Text)
        End If
    End Sub

    ''' <summary>
    ''' GroupBox1 is shown only while the "A" entry is selected; subShowData and cmdAdd call this
    ''' directly after setting the value in code.
    ''' </summary>
    Private Sub ComboC26_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboC26.SelectionChangeCommitted
        If ComboC26.SelectedValue = "A" Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the print form for the shown scheme code.
    ''' </summary>
    Private Sub cmdPrn_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrn.Click

        Dim openfrm As New frmCostFeedbackPrn()
        openfrm.Owner = Me
        openfrm.gHelp(TxtA01.Text, True)

    End Sub
    ''' <summary>
    ''' Clearing columns as well as rows matters: cmdUpdate treats a column-less table as no pending
    ''' selection and keeps the stored restriction rows.
    ''' </summary>
    Private Sub tbcls()
        tb1.Rows.Clear()
        tb1.Columns.Clear()
        tb2.Rows.Clear()
        tb2.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Any code change, from navigation, add or save, discards pending restriction lists so they
    ''' never reach another scheme.
    ''' </summary>
    Private Sub TxtA01_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtA01.TextChanged
        '改變會跑此，所以要清除掉
        tbcls()
    End Sub

    ''' <summary>
    ''' Asks how many coupons to print. Cancel, empty or non-numeric input fails the Integer
    ''' conversion and becomes 0, which does nothing; 1 to 500 is passed to fun_CouponAll; above 500
    ''' shows a limit message. Example: 600 is refused, 250 is printed.
    ''' </summary>
    Private Sub cmdPrn2_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrn2.Click
        Dim xP As Integer = 0
        Try
            xP = InputBox(Fun_frmAuto.fw("請輸入列印張數( 1 ~ 500 )") & vbCrLf & Fun_frmAuto.fw("一次列印500張內，超過500張請分多次列印。"), Fun_frmAuto.fw("折價券列印"))
        Catch
            xP = 0
        End Try
        xP = CDBL_X(xP)
        If xP > 0 And xP < 501 Then
            Dim rr As String = ""
            If Not fun_CouponAll(AdoConn1, TxtA01.Text.Trim, xP, rr) Then
                MsgBox_fw(rr)
            Else
                ' After a successful print, C25 is reread and written into the bound row so the
                ' grid column and TxtC25 show the new count without reloading the list.
                TxtC25.Text = Fun_GetData(AdoConn1, "select C25 from TBA112 where A01=" & SqlInsert(TxtA01.Text.Trim, False))
                myRS.Current.Item("C25") = TxtC25.Text
                DataGridView1.Refresh()
            End If
        Else
            If xP > 0 Then MsgBox_fw(Fun_frmAuto.fw("一次請列印500張內。"))
        End If

    End Sub

    ''' <summary>
    ''' The used-count link appears only when C25 is not empty, that is once printing has been
    ''' recorded.
    ''' </summary>
    Private Sub TxtC25_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtC25.TextChanged
        If TxtC25.Text = "" Then
            lkC25.Visible = False
        Else
            lkC25.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Counts TBB009 rows whose C53 begins with the four characters of the shown code. Example:
    ''' code "1008" matches C53 values starting "1008".
    ''' </summary>
    Private Sub lkC25_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkC25.LinkClicked
        If TxtA01.Text.Trim <> "" Then
            MsgBox_fw(Fun_frmAuto.fw("已被顧客折抵張數: ") & Fun_GetData(AdoConn1, "select count(*) from TBB009 where left(C53,4)=" & SqlInsert(TxtA01.Text.Trim, False)) & Fun_frmAuto.fw("張"))
        End If
    End Sub

    ''' <summary>
    ''' Toggles the validity mode between "A" (date range) and "B" (days after purchase) and redraws
    ''' the matching controls.
    ''' </summary>
    Private Sub LKC08_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC08.LinkClicked
        If LKC08.Tag = "A" Then
            LKC08.Tag = "B"
        Else
            LKC08.Tag = "A"
        End If
        chackC08Value()
    End Sub
    ''' <summary>
    ''' Mode "A" shows the C09 to C10 date boxes and hides the days box; mode "B" hides the dates,
    ''' shows TxtC27 and widens the label to 122 for its longer text. cmdUpdate reads the same Tag
    ''' to decide whether C27 is kept or forced to 0.
    ''' </summary>
    Private Sub chackC08Value()
        If LKC08.Tag = "A" Then
            LKC08.Text = Fun_frmAuto.fw("限制日期區間")
            LabC09C10.Text = "~"
            LabC09C10.Width = 22
            TxtC09.Visible = True
            TxtC10.Visible = True
            TxtC27.Visible = False
        Else
            LKC08.Text = Fun_frmAuto.fw("當次消費後，")
            LabC09C10.Text = Fun_frmAuto.fw("日內可以使用")
            LabC09C10.Width = 122
            TxtC09.Visible = False
            TxtC10.Visible = False
            TxtC27.Visible = True
        End If
    End Sub
End Class
