' Code for the employee maintenance form: it switches fields between locked and editable, fills
' the controls and the summary grid from the current employee record, and runs the Add, Edit and
' Cancel buttons. The buttons share the myDataFlag mode value: 1 while adding, 2 while editing, 0
' when browsing. UnLocks reads that flag, so each button must set it before calling UnLocks.
' Records come through the myRS binding source over mydt. The grid is re-queried through AdoConn1,
' reusing the where clause of mycnStr.
Imports EZTSlogic
Imports EZInvoice
Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the entry controls for the add and edit modes. The key box TxtA01 is only unlocked
    ''' when myDataFlag is 1, so an existing employee's key cannot be changed during an edit.
    ''' </summary>
    Private Sub UnLocks()
        '新增資料時才能更改Key值
        If myDataFlag = 1 Then
            ' When PuC18 is "A", cmdAdd_Click fills TxtA01 with the auto-numbering text. In that
            ' case the key box stays locked even while adding.
            If Fun_Days.PuC18 <> "A" Then
                TxtA01.BackColor = Fun_Days.UnLockColor
                TxtA01.TabStop = True '可停留
                TxtA01.ReadOnly = False '可填值
                TxtA01.Enabled = True
            End If
            Label_imp(Me, "Label6,Label8", True)

        End If
        ComboC01.Enabled = True
        ComboC01.TabStop = True
        ComboC01.BackColor = Fun_Days.UnLockColor
        TxtC04.BackColor = Fun_Days.UnLockColor
        TxtC04.TabStop = True '可停留
        TxtC04.ReadOnly = False '可填值
        TxtC11.BackColor = Fun_Days.UnLockColor
        TxtC11.TabStop = True '可停留
        TxtC11.ReadOnly = False '可填值
        TxtC12.BackColor = Fun_Days.UnLockColor
        TxtC12.TabStop = True '可停留
        TxtC12.ReadOnly = False '可填值
        ComboC15.BackColor = Fun_Days.UnLockColor
        ComboC15.TabStop = True '可停留
        ComboC15.Enabled = True
        ComboC25.TabStop = True '可停留
        ComboC25.BackColor = Fun_Days.UnLockColor
        ComboC25.Enabled = True
        ComboC31.Enabled = True
        ComboC31.TabStop = True '可停留
        ComboC31.BackColor = Fun_Days.UnLockColor
        TxtC33.BackColor = Fun_Days.UnLockColor
        TxtC02.BackColor = Fun_Days.UnLockColor
        ' TxtC03 and TxtC23 get SelectColor instead of UnLockColor, setting them apart from the
        ' plain editable fields.
        TxtC03.BackColor = Fun_Days.SelectColor
        TxtC05.BackColor = Fun_Days.UnLockColor
        TxtC06.BackColor = Fun_Days.UnLockColor
        TxtC07.BackColor = Fun_Days.UnLockColor
        ComboC08.BackColor = Fun_Days.UnLockColor
        ComboC09.BackColor = Fun_Days.UnLockColor
        TxtC10.BackColor = Fun_Days.UnLockColor
        TxtC13.BackColor = Fun_Days.UnLockColor
        TxtC14.BackColor = Fun_Days.UnLockColor
        ComboC16.BackColor = Fun_Days.UnLockColor
        ComboC17.BackColor = Fun_Days.UnLockColor
        TxtC23.BackColor = Fun_Days.SelectColor
        TxtC26.BackColor = Fun_Days.UnLockColor
        TxtC27.BackColor = Fun_Days.UnLockColor
        TxtC28.BackColor = Fun_Days.UnLockColor
        txtC32.BackColor = Fun_Days.UnLockColor
        ComboC29.BackColor = Fun_Days.UnLockColor

        TxtC02.TabStop = True '可停留
        TxtC03.TabStop = True '可停留
        TxtC05.TabStop = True '可停留
        TxtC06.TabStop = True '可停留
        TxtC07.TabStop = True '可停留
        ComboC08.TabStop = True '可停留
        ComboC09.TabStop = True '可停留
        TxtC10.TabStop = True '可停留
        TxtC13.TabStop = True '可停留
        TxtC14.TabStop = True '可停留
        ComboC16.TabStop = True '可停留
        ComboC17.TabStop = True '可停留
        TxtC23.TabStop = True '可停留
        TxtC26.TabStop = True '可停留
        TxtC27.TabStop = True '可停留
        TxtC28.TabStop = True '可停留
        txtC32.TabStop = True '可停留
        ComboC29.TabStop = True '可停留
        ckC30.TabStop = True '可停留
        TxtC33.TabStop = True  '可停留

        TxtC02.ReadOnly = False '可填值
        TxtC03.ReadOnly = False '可填值
        TxtC05.ReadOnly = False '可填值
        TxtC06.ReadOnly = False '可填值
        TxtC07.ReadOnly = False '可填值
        ComboC08.Enabled = True
        ComboC09.Enabled = True
        TxtC10.ReadOnly = False '可填值
        TxtC13.ReadOnly = False '可填值
        TxtC14.ReadOnly = False '可填值
        ComboC16.Enabled = True
        ComboC17.Enabled = True
        TxtC23.ReadOnly = False '可填值
        TxtC26.ReadOnly = False '可填值
        TxtC27.ReadOnly = False '可填值
        TxtC28.ReadOnly = False '可填值
        txtC32.ReadOnly = False '可填值
        ComboC29.Enabled = True
        ckC30.Enabled = True
        TxtC33.ReadOnly = False '可填值
        ' While a record is being entered, the record-level buttons and the link are hidden and
        ' the TxtC22 box is disabled. subShowData later sets how Button1 and Button2 are enabled
        ' again.
        Button1.Visible = False
        Button2.Visible = False
        lKC705C1.Enabled = True
        TxtC22.Enabled = False
        btnItem.Visible = False
        LinkLabelEMPid.Visible = False
    End Sub
    ''' <summary>
    ''' Rebuilds the read-only summary grid from the database, joining the employee master to its
    ''' title, seniority, education and department lookup tables.
    ''' </summary>
    Private Sub ShowGrid()
        Dim i As Short = 0
        Dim myDT As DataTable = Nothing
        Dim myStr As String = ""
        Try
            myDT = New DataTable()
            myStr = "select a.A01,a.A02,a.C01,a.C04,a.C26,a.C02,a.C27,a.C05,a.C06"
            myStr += ",a.C11"
            myStr += ",a.C15"
            myStr += ",a.C32"
            myStr += ",e.C01 as EC01"
            myStr += ",b.C01 as BC01"
            myStr += ",c.C01 as CC01"
            myStr += ",d.C01 as DC01"
            myStr += ",a.C13"
            myStr += ",a.C14"
            myStr += ",a.C16"
            myStr += ",a.C17"
            myStr += ",a.C12"
            myStr += ",a.C33"
            myStr += ",a.C23"
            myStr += ",a.C22"
            myStr += ",a.C07"
            myStr += ",a.C10"
            myStr += ",a.C28"


            ' The nested parentheses around each left join let the chain of four joins run as one
            ' query. Each lookup only adds its C01 text under an alias (EC01, BC01, CC01, DC01),
            ' so employees without a match still appear, with null names.
            myStr += " from ((((TBA007 a "     '---員工主檔(基本資料)
            myStr += " left join TBA009 b on a.C01=b.A01) "    '---職稱檔
            myStr += " left join TBA008 c on a.C08=c.A01) "    '---資歷檔
            myStr += " left join TBA010 d on a.C09=d.A01) "    '---學歷檔
            myStr += " left join TBA007DEP e on a.C31=e.A01) "    '---部門檔
            ' Appends the where clause taken from mycnStr, so the grid shows the same filter as
            ' the main record set. An empty result here means no filter, and every employee is
            ' listed.
            myStr += SetWhereStr()

            AdoConn1.objCmd.CommandText = myStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(myDT)
            Me.DataGridView1.DataSource = myDT
            With Me.DataGridView1
                '*******db 欄位名稱抓不到!*******
                If .Tag = "" Then
                    DataGridView1.Columns.Item(ColA01).HeaderText = "員工碼"
                    DataGridView1.Columns.Item(ColC04).HeaderText = "身份證號"
                    DataGridView1.Columns.Item(ColC26).HeaderText = "真實姓名"
                    DataGridView1.Columns.Item(ColC02).HeaderText = "簡稱"
                    DataGridView1.Columns.Item(ColC05).HeaderText = "電話號碼"
                    DataGridView1.Columns.Item(ColC06).HeaderText = "行動電話"
                    DataGridView1.Columns.Item(ColC32).HeaderText = "Email"
                    DataGridView1.Columns.Item(ColEC01).HeaderText = "部門"
                    DataGridView1.Columns.Item(ColBC01).HeaderText = "職稱"
                    DataGridView1.Columns.Item(ColCC01).HeaderText = "資歷"
                    DataGridView1.Columns.Item(ColDC01).HeaderText = "學歷"
                    DataGridView1.Columns.Item(ColC13).HeaderText = "帳號"
                    DataGridView1.Columns.Item(ColC14).HeaderText = "戶名"
                    DataGridView1.Columns.Item(ColC16).HeaderText = "建教生"
                    DataGridView1.Columns.Item(ColC17).HeaderText = "計時人員"
                    DataGridView1.Columns.Item(ColC12).HeaderText = "底薪"
                    DataGridView1.Columns.Item(ColC33).HeaderText = "員工卡號"
                    DataGridView1.Columns.Item(ColC23).HeaderText = "任職日"
                    DataGridView1.Columns.Item(ColC22).HeaderText = "離職日"
                    DataGridView1.Columns.Item(ColC07).HeaderText = "地址"
                    DataGridView1.Columns.Item(ColC10).HeaderText = "經歷"
                    DataGridView1.Columns.Item(ColC28).HeaderText = "備註"

                    Call fw_gridhand(DataGridView1)
                End If
                .RowHeadersWidth = 25

                ' Most selected fields are loaded but hidden. The visible grid keeps only the key,
                ' ID number, names, phones and leave date, while the rest stay in the bound table.
                .Columns(ColA02).Visible = False
                .Columns(ColC01).Visible = False
                .Columns(ColC27).Visible = False
                .Columns(ColC11).Visible = False
                .Columns(ColC15).Visible = False

                DataGridView1.Columns.Item(ColC32).Visible = False
                DataGridView1.Columns.Item(ColEC01).Visible = False
                DataGridView1.Columns.Item(ColBC01).Visible = False
                DataGridView1.Columns.Item(ColCC01).Visible = False
                DataGridView1.Columns.Item(ColDC01).Visible = False
                DataGridView1.Columns.Item(ColC13).Visible = False
                DataGridView1.Columns.Item(ColC14).Visible = False
                DataGridView1.Columns.Item(ColC16).Visible = False
                DataGridView1.Columns.Item(ColC17).Visible = False
                DataGridView1.Columns.Item(ColC12).Visible = False
                DataGridView1.Columns.Item(ColC33).Visible = False
                DataGridView1.Columns.Item(ColC23).Visible = False
                DataGridView1.Columns.Item(ColC07).Visible = False
                DataGridView1.Columns.Item(ColC10).Visible = False
                DataGridView1.Columns.Item(ColC28).Visible = False

                ' Every column is set to not sortable and sized to its content, including the
                ' hidden ones.
                For i = 0 To .ColumnCount - 1
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns(i).AutoSizeMode =
                        DataGridViewAutoSizeColumnMode.AllCells
                Next
            End With


        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            If Not myDT Is Nothing Then
                myDT.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current myRS record into the form controls, or clears them all when the set is
    ''' empty. Pass False to skip re-querying the grid, as cmdEdit_Click does.
    ''' </summary>
    Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True)
        If myRS.Count <= 0 Then
            TxtA01.Text = ""
            ComboC01.SelectedIndex = -1
            TxtC02.Text = ""
            TxtC03.Text = ""
            TxtC04.Text = ""
            TxtC05.Text = ""
            TxtC06.Text = ""
            TxtC07.Text = ""
            ComboC08.SelectedIndex = -1
            ComboC09.SelectedIndex = -1
            TxtC10.Text = ""
            TxtC11.Text = ""
            TxtC12.Text = ""
            TxtC13.Text = ""
            TxtC14.Text = ""
            ComboC15.SelectedIndex = -1
            ComboC16.SelectedIndex = -1
            ComboC17.SelectedIndex = -1
            TxtC18.Text = ""
            TxtC19.Text = ""
            TxtC20.Text = ""
            TxtC22.Text = ""
            TxtC23.Text = ""
            ComboC25.SelectedIndex = -1
            TxtC26.Text = ""
            TxtC27.Text = ""
            TxtC28.Text = ""
            txtC32.Text = ""
            ComboC29.SelectedIndex = -1
            ComboC31.SelectedIndex = -1
            ckC30.Checked = False
            TxtC33.Text = ""
        Else
            ' Each value is concatenated with an empty string before trimming, so a database null
            ' becomes an empty text instead of raising an error.
            TxtA01.Text = Trim(myRS.Current("A01") & "")
            ComboA02.SelectedValue = (myRS.Current("A02") & "")
            TxtC02.Text = Trim(myRS.Current("C02") & "")
            TxtC03.Text = Trim(myRS.Current("C03") & "")
            TxtC04.Text = Trim(myRS.Current("C04") & "")
            TxtC05.Text = Trim(myRS.Current("C05") & "")
            TxtC06.Text = Trim(myRS.Current("C06") & "")
            TxtC07.Text = Trim(myRS.Current("C07") & "")
            TxtC10.Text = Trim(myRS.Current("C10") & "")
            TxtC11.Text = Trim(myRS.Current("C11") & "")
            ' The base salary is shown through FormatRound rather than as raw text.
            TxtC12.Text = Fun_Days.FormatRound(Trim(myRS.Current("C12") & ""), False, False) '底薪
            TxtC13.Text = Trim(myRS.Current("C13") & "")
            TxtC14.Text = Trim(myRS.Current("C14") & "")
            TxtC18.Text = Trim(myRS.Current("C18") & "")
            TxtC19.Text = Trim(myRS.Current("C19") & "")
            TxtC20.Text = Trim(myRS.Current("C20") & "")
            TxtC22.Text = Trim(myRS.Current("C22") & "")
            TxtC23.Text = Trim(myRS.Current("C23") & "")
            TxtC26.Text = Trim(myRS.Current("C26") & "")
            TxtC27.Text = Trim(myRS.Current("C27") & "")
            TxtC28.Text = Trim(myRS.Current("C28") & "")
            txtC32.Text = Trim(myRS.Current("C32") & "")
            TxtC33.Text = Trim(myRS.Current("C33") & "")

            ComboC01.SelectedValue = (myRS.Current("C01") & "")
            ComboC08.SelectedValue = (myRS.Current("C08") & "")
            ComboC09.SelectedValue = (myRS.Current("C09") & "")
            ComboC15.SelectedValue = (myRS.Current("C15") & "")
            ComboC16.SelectedValue = (myRS.Current("C16") & "")
            ComboC17.SelectedValue = (myRS.Current("C17") & "")
            ComboC25.SelectedValue = (myRS.Current("C25") & "")
            ComboC29.SelectedValue = (myRS.Current("C29") & "")
            ComboC31.SelectedValue = (myRS.Current("C31") & "")

            ' The Trim applies only to the empty literal, so the field itself is not trimmed. The
            ' box is checked only when C30 is exactly "Y"; any other value, or null, unchecks it.
            ckC30.Checked = CBool(IIf((myRS.Current("C30") & "".Trim) = "Y", True, False))
            ' Counts the employee's locations in TBA007WH, joined to TBA106, leaving out locations
            ' whose C08 is "Y". The count is embedded in the btnItem caption.
            Dim myBrhSql As String = "select count(a.A02) from TBA007WH a inner join TBA106 b on a.A01 =b.A01 where b.C08 <> 'Y' and a.A02=" & SqlInsert(TxtA01.Text, False) & ""
            btnItem.Text = fw("員工所屬據點") & strNewLine & Fun_Days.Fun_GetData(AdoConn1, myBrhSql, False) & fw(" 個據點")

            ' Button1 and Button2 are enabled in turn based on the leave date TxtC22: Button1
            ' while the date is blank, Button2 once it is filled.
            If Trim(TxtC22.Text) = "" Then
                Button1.Enabled = True
                Button2.Enabled = False
            Else
                Button1.Enabled = False
                Button2.Enabled = True
            End If
        End If

        ' The employee link only works when a key is present, so an empty record set also disables
        ' it.
        If TxtA01.Text.Trim = "" Then
            LinkLabelEMPid.Enabled = False
        Else
            LinkLabelEMPid.Enabled = True
        End If
        If OpBoolShowGrid Then
            ShowGrid()
        End If
    End Sub

    ''' <summary>
    ''' bVal True gives browse mode, with navigation, Add, Edit and Delete shown. False gives entry
    ''' mode, where only Cancel and Update show. CSelect is only shown when both WithSelect and bVal
    ''' are True.
    ''' </summary>
    Private Sub SetButtons2(ByVal bVal As Boolean, Optional ByVal WithQuest As Boolean = False, Optional ByVal WithSelect As Boolean = False, _
      Optional ByVal WithReport As Boolean = False)

        cmdFirst.Enabled = bVal
        cmdPrevious.Enabled = bVal
        cmdNext.Enabled = bVal
        cmdLast.Enabled = bVal
        cmdAdd.Visible = bVal
        cmdEdit.Visible = bVal
        Cquest.Visible = bVal
        cmdCancel.Visible = Not bVal
        cmdUpdate.Visible = Not bVal
        cmdDelete.Visible = bVal
        cmdHelp.Visible = bVal
        If WithSelect Then
            CSelect.Visible = bVal
        Else
            CSelect.Visible = False
        End If
        cmdClose.Visible = bVal
    End Sub

    ''' <summary>
    ''' Returns an error message when any TBB009 row has this employee in C05, and an empty string
    ''' when the employee can be deleted. Callers should test for empty rather than for a flag.
    ''' </summary>
    Private Function ChackDataDelete() As String
        Dim myStr As String = ""
        Dim myChin As String = ""
        myStr = " select Top 1 A01 From TBB009 Where C05=" & SqlInsert(TxtA01.Text, False) & ""
        myChin = Fun_Days.Fun_GetData(AdoConn1, myStr, False)
        If myChin.Trim <> "" Then
            ChackDataDelete = "錯誤!!此員工已與" & funLogStr(5, Nothing) & "【" & myChin & _
                "】產生相關資料,無法刪除!!" & vbNewLine & _
                "如仍要刪除,請先刪除" & funLogStr(5, Nothing) & "【" & myChin & "】!!"
        Else
            ChackDataDelete = ""
        End If

    End Function

    ''' <summary>
    ''' Returns rOutDay unchanged, so the leave date passes through as given.
    ''' </summary>
    Private Function chackOutDay(ByRef DB As EZTSlogic.ClassDB, ByVal rOutDay As String) As String
        chackOutDay = rOutDay
    End Function

    ''' <summary>
    ''' Returns mycnStr from the first "where" to its end, including any text that follows it. For
    ''' example, "select * from TBA007 where C22=''" yields "where C22=''". When no "where" is
    ''' found, the result is empty.
    ''' </summary>
    Private Function SetWhereStr() As String
        Dim i As Integer = 0
        i = InStr_fw(mycnStr, "where")
        If i > 0 Then
            SetWhereStr = Mid(mycnStr, i)
        Else
            SetWhereStr = ""
        End If
    End Function

    ''' <summary>
    ''' Sets the new-record defaults before entering add mode. The creation date TxtC18 and start
    ''' date TxtC23 are set to today, the creator TxtC20 to the signed-in user, and TxtC11 to "A".
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim myStr As String = ""
        Try
            ComboA02.SelectedValue = "A"
            If Fun_Days.PuC18 = "A" Then
                myStr = fw("自動編碼")
            Else
                myStr = ""
            End If
            TxtA01.Text = myStr
            ' Only ComboC01 and ComboC31 check their item count first. The other combos are set to
            ' index 0 directly, so an empty list for any of them raises and goes to the Catch.
            If ComboC01.Items.Count > 0 Then
                ComboC01.SelectedIndex = 0
            Else
                ComboC01.SelectedIndex = -1
            End If
            TxtC02.Text = ""
            TxtC03.Text = ""
            TxtC04.Text = ""
            TxtC05.Text = ""
            TxtC06.Text = ""
            TxtC07.Text = ""

            ComboC08.SelectedIndex = 0
            ComboC09.SelectedIndex = 0
            TxtC10.Text = ""
            TxtC11.Text = "A"
            TxtC12.Text = "0"
            TxtC13.Text = ""
            TxtC14.Text = ""
            ComboC15.SelectedIndex = 0
            ComboC16.SelectedIndex = 0
            ComboC17.SelectedIndex = 0
            TxtC18.Text = Fun_Days.Cdays
            TxtC19.Text = ""
            TxtC20.Text = Fun_Days.strUserName
            TxtC22.Text = ""
            TxtC23.Text = Fun_Days.Cdays
            ComboC25.SelectedIndex = 0
            TxtC26.Text = ""
            TxtC27.Text = ""
            TxtC28.Text = ""
            txtC32.Text = ""
            TxtC33.Text = ""
            ComboC29.SelectedIndex = 0
            If ComboC31.Items.Count > 0 Then
                ComboC31.SelectedIndex = 0
            Else
                ComboC31.SelectedIndex = -1
            End If
            ckC30.Checked = True

            ' The flag must be set to 1 before UnLocks, because UnLocks decides from it whether to
            ' unlock the key box.
            myDataFlag = 1
            UnLocks()
            ShowGrid()
            SetButtons2(False)
            TxtA01.Focus()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            ' After a failure the mode returns to browsing, but controls that were already cleared
            ' stay cleared.
            myDataFlag = 0
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the current employee from TBA007 before editing, so the form starts from the stored
    ''' row rather than the cached copy in mydt.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If myRS.Count <= 0 Then
            Exit Sub
        End If

        Dim myFindRec As Short = -1
        Dim myNewDT As New DataTable()
        Try
            ' Rows.Find looks the employee up by key in mydt, which needs a primary key on that
            ' table. If no row matches, the index is -1 and the copy below raises into the Catch.
            myFindRec = mydt.Rows.IndexOf(mydt.Rows.Find(New Object() {TxtA01.Text}))
            Dim myStr As String = " select * from TBA007" & _
                  " where A01=" & SqlInsert(TxtA01.Text, False) & ""
            AdoConn1.objCmd.CommandText = myStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(myNewDT)
            ' A missing database row, such as one deleted since the list loaded, is raised as an
            ' error. This stops the edit before any mode change.
            If myNewDT.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!"
                Err.Raise(1)
            Else
                ' Copies the columns by position, so mydt's columns must be in the same order as
                ' TBA007's select * columns.
                For i As Short = 0 To myNewDT.Columns.Count - 1
                    mydt.Rows(myFindRec).Item(i) = myNewDT.Rows(0).Item(i)
                Next
                myRS.DataSource = mydt
                myRS.ResetBindings(False)
            End If


            ' The flag is set to 2 before UnLocks, which leaves the key box locked. subShowData is
            ' called with False, so the grid is not queried again.
            myDataFlag = 2
            subShowData(False)
            UnLocks()
            SetButtons2(False)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            myDataFlag = 0
        Finally
            myNewDT.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Leaves add or edit mode without saving and returns the form to browse mode.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            LabelMSG.Visible = False
            ' DoEvents lets the hidden message label repaint before the slower reload that
            ' follows.
            System.Windows.Forms.Application.DoEvents()
            myDataFlag = 0
            SetButtons2(True)
            Locks()
            ' subShowData redisplays the record that myRS is on and re-queries the grid, replacing
            ' whatever was typed. rs_now is then given the grid and myRS.
            subShowData()
            rs_now(Me.DataGridView1, Me.myRS)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
