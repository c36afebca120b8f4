' Loads an options dialog from global Pu* values and shows it, and lets the user leave it through
' a cancel button. On load, setcombobox fills the combo lists first, and only then are the stored
' values pushed into the controls. Next it adjusts which controls are shown, looks up display
' names for three code lists, and loads two logo pictures. It then chooses the first tab based on
' the owning form's name and reruns many SelectionChangeCommitted handlers so that dependent
' controls match the loaded values. After that it applies permission and lock settings. Button2
' sets prleFromOK to False before closing.
Partial Public Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    Private Sub FrmOption_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sql As New System.Text.StringBuilder
        Dim rs As String

        ' If the form name is already in the caption, the caption is left alone. Otherwise the
        ' caption gets a "[Name]" prefix when titletype is true, or an empty prefix when it is
        ' false.
        If InStr_fw(Me.Text, Me.Name) <> 0 Then
        Else
            Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        End If
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)
        Call setcolor()
        ' On MSSQL, this asks INFORMATION_SCHEMA whether any decimal column with scale 2 exists in
        ' any table. Any returned name, meaning a non-empty trimmed result, shows LinkLabC11 in
        ' place of LabC11 and sets prileC11. On other database types the plain label is shown, but
        ' prileC11 is still set to True.
        If PubDBType = "MSSQL" Then
            '加這段去判斷tba200.c11是否為小數兩位數，如果是兩位小數就開放上面四個欄位可以下拉選項
            '2020/10/05 為了統一，把為兩位小數之單位都開放
            sql.Clear()
            sql.AppendLine("SELECT top 1 TABLE_NAME")
            sql.AppendLine("FROM INFORMATION_SCHEMA.COLUMNS")
            sql.AppendLine("WHERE DATA_TYPE ='decimal' ")
            sql.AppendLine("and NUMERIC_SCALE=2")
            rs = AdoConn1.GetData(AdoConn1, sql.ToString, False).Trim
            If rs <> "" Then
                LinkLabC11.Visible = True
                LabC11.Visible = False
                prileC11 = True
            Else
                LinkLabC11.Visible = False
                LabC11.Visible = True
                prileC11 = False
            End If
        Else
            LinkLabC11.Visible = False
            LabC11.Visible = True
            prileC11 = True
        End If
        ' The combo lists must be filled before the SelectedValue assignments below, because
        ' SelectedValue is matched against the items each list holds.
        Call setcombobox()

        ComboC08.SelectedValue = puStoreSaleType
        ' At this point ComboC19 holds only what setcombobox left in it. The handler runs again
        ' near the end of the load, after PuC19 has been assigned.
        Call ComboC19_SelectionChangeCommitted(ComboC19, System.EventArgs.Empty)
        txtC76.Text = PuC76
        ComboC11.SelectedValue = PuC11
        ComboC950.SelectedValue = PuC950
        ' If PuC950 matches no item, the selection stays empty and SelectedValue & "" gives "",
        ' which is not numeric. ComboC950 then takes ComboC11's value instead.
        If IsNumeric(ComboC950.SelectedValue & "") = False Then
            ComboC950.SelectedValue = ComboC11.SelectedValue
        End If
        ComboC951.SelectedValue = PuC951
        ComboC13.SelectedValue = PuC13
        ComboC130.SelectedValue = PuC130
        ComboC14.SelectedValue = PuC14
        ComboC79.SelectedValue = PuC79
        ComboC371.SelectedValue = PuC371
        ' TabControl5 is shown only when PuC371 is exactly "A".
        If PuC371 = "A" Then
            TabControl5.Visible = True
        Else
            TabControl5.Visible = False
        End If
        ComboC19.SelectedValue = PuC19
        TxtC20.Text = PuC20
        ComboC21.SelectedValue = PuC21
        ComboC22.SelectedValue = PuC22
        ComboC140.SelectedValue = PuC140
        ComboC141.SelectedValue = PuC141
        ComboC25.SelectedValue = PuC25
        ComboC30.SelectedValue = PuC30
        ComboC31.SelectedValue = PuC31
        ComboC36.SelectedValue = PuC36
        ComboC38.SelectedValue = PuC38
        ComboC43.SelectedValue = PuC43
        ComboC47.SelectedValue = PuC47
        ComboC53.SelectedValue = PuC53
        ComboC131.SelectedValue = PuC131
        ComboC55.SelectedValue = PuC55
        ComboC58.SelectedValue = PuC58
        ComboC59.SelectedValue = PuC59
        ' ComboC60 is always set to "B" and never reads a stored value.
        ComboC60.SelectedValue = "B"
        ComboC70.SelectedValue = PuC70
        ComboC80.SelectedValue = PuC80
        ComboC71.SelectedValue = PuC71
        ComboC81.SelectedValue = PuC81
        ComboC102.SelectedValue = PuC102
        ComboC104.SelectedValue = PuC104
        ComboC110.SelectedValue = PuC110
        ComboC117.SelectedValue = PuC117
        ComboC119.SelectedValue = PuC119
        ComboC120.SelectedValue = PuC120
        ComboC121.SelectedValue = PuC121
        ComboC123.SelectedValue = PuC123
        ComboC124.SelectedValue = PuC124
        ComboC125.SelectedValue = PuC125
        ComboC126.SelectedValue = PuC126
        ComboC128.SelectedValue = PuC128
        ComboC129.SelectedValue = PuC129
        ComboC132.SelectedValue = PuC132
        ComboC127.SelectedValue = PuC127
        ComboC133.SelectedValue = PuC133
        ComboC134.SelectedValue = PuC134
        ComboC135.SelectedValue = PuC135
        ComboC136.SelectedValue = PuC136
        ComboC142.SelectedValue = PuC142
        ComboC143.SelectedValue = PuC143
        ComboC144.SelectedValue = PuC144
        ComboC146.SelectedValue = PuC146
        ComboC151.SelectedValue = PuC151
        ComboC700.SelectedValue = PuC700
        ComboC762.SelectedValue = PuC762
        ComboC112.SelectedValue = PuC112
        ComboC83.SelectedValue = PuC83
        ComboC157.SelectedValue = PuC157
        ComboC160.SelectedValue = PuC160
        ComboC166.SelectedValue = PuC166
        ComboC165.SelectedValue = PuC165
        ComboC703.SelectedValue = PuC703
        ComboC705.SelectedValue = PuC705
        ComboC707.SelectedValue = PuC707
        ComboC712.SelectedValue = PuC712
        ComboC168.SelectedValue = PuC168
        ComboC255.SelectedValue = PuC255
        ComboC259.SelectedValue = PuC259
        ComboC260.SelectedValue = PuC260
        ComboC263.SelectedValue = PuC263
        ComboC264.SelectedValue = PuC264
        ComboC274.SelectedValue = PuC274
        ComboC171.SelectedValue = PuC171
        ComboC172.SelectedValue = PuC172
        ComboC304.SelectedValue = PuC304
        ComboC385.SelectedValue = PuC385
        ComboC396.SelectedValue = PuC396
        ComboC397.SelectedValue = PuC397
        ComboC246.SelectedValue = PuC246
        ComboC203.SelectedValue = PuC203
        ComboC204.SelectedValue = PuC204
        ComboC206.SelectedValue = PuC206
        ComboC207.SelectedValue = PuC207
        ComboC179.SelectedValue = CINT_X(PuC179)
        ComboC208.SelectedValue = PuC208
        ComboC209.SelectedValue = PuC209
        ComboC227.SelectedValue = PuC227
        ComboC392.SelectedValue = PuC392
        ComboC231.SelectedValue = PuC231
        ComboC237.SelectedValue = PuC237
        ComboC241.SelectedValue = PuC241
        ComboC244.SelectedValue = PuC244
        ComboC232.SelectedValue = PuC232
        ComboC757.SelectedValue = PuC757
        ComboC785.SelectedValue = PuC785
        ComboC787.SelectedValue = PuC787
        ComboC327.SelectedValue = PuC327
        ComboC843.SelectedValue = PuC843
        ComboC758.SelectedValue = PuC758
        ComboC242.SelectedValue = PuC242
        ComboC251.SelectedValue = PuC251
        ComboC316.SelectedValue = PuC316
        ComboC320.SelectedValue = PuC320
        ComboC321.SelectedValue = PuC321
        ComboC345.SelectedValue = PuC345
        ' ComboC345 and its label are shown only when PuC321 is "A" or "C", and hidden for every
        ' other value.
        If PuC321 = "A" Or PuC321 = "C" Then
            Label120.Visible = True
            ComboC345.Visible = True
        Else
            Label120.Visible = False
            ComboC345.Visible = False
        End If

        ComboC372.SelectedValue = PuC372
        ComboC374.SelectedValue = PuC374
        ComboC375.SelectedValue = PuC375
        ComboC376.SelectedValue = PuC376
        ComboC377.SelectedValue = PuC377
        ComboC378.SelectedValue = PuC378
        ComboC379.SelectedValue = PuC379
        ComboC297.SelectedValue = CINT_X(PuC297)
        ComboC298.SelectedValue = CINT_X(PuC298)
        ComboC299.SelectedValue = CINT_X(PuC299)
        ComboC386.SelectedValue = PuC386
        ComboC387.SelectedValue = PuC387
        ComboC388.SelectedValue = PuC388
        ComboC949.SelectedValue = PuC949

        TxtC389.Text = PuC389
        TxtC390.Text = PuC390
        TxtC391.Text = PuC391
        ' The three C389/C390/C391 lookups below reuse these working variables one after another.
        ' The labels are cleared first so that each one shows only the names found in this load.
        Dim dt, rs1 As String
        dt = ""
        rs1 = ""
        LabC389.Text = ""
        LabC390.Text = ""
        LabC391.Text = ""
        Dim splt() As String
        Dim s1 As String
        Dim s11 As Integer
        Dim RT01 As DataTable
        ' PuC389 holds codes separated by "|". Each code is trimmed, has its single quotes
        ' doubled, and is quoted, and the trailing comma is removed. For example, "01| 02" becomes
        ' '01','02'. Matching TBA014.C01 values are then joined with ";" into LabC389. Split on a
        ' non-empty string always yields at least one piece, so s1 is never empty here. "A|" gives
        ' 'A','' as the list.
        If PuC389 <> "" Then
            splt = PuC389.Split("|")
            s1 = ""
            For s11 = 0 To splt.Count() - 1
                s1 += "'" & splt(s11).ToString.Trim.Replace("'", "''") + "',"
            Next
            If s1 <> "" Then
                s1 = s1.Substring(0, s1.Length - 1)
                dt = "select C01 from TBA014 where A01 in (" & s1 & ")"
                RT01 = New DataTable
                RT01 = AdoConn1.GetDataTable(AdoConn1, dt, rs1)
                ' The query has no ORDER BY, so the order of names in the label is not tied to the
                ' order of the codes.
                For Each ROW As DataRow In RT01.Rows
                    If LabC389.Text <> "" Then LabC389.Text += ";"
                    LabC389.Text += Trim(ROW("C01") & "")
                Next
            End If
        End If
        ' Same lookup as for PuC389, writing into LabC390.
        If PuC390 <> "" Then
            splt = PuC390.Split("|")
            s1 = ""
            For s11 = 0 To splt.Count() - 1
                s1 += "'" & splt(s11).ToString.Trim.Replace("'", "''") + "',"
            Next
            If s1 <> "" Then
                s1 = s1.Substring(0, s1.Length - 1)
                dt = "select C01 from TBA014 where A01 in (" & s1 & ")"
                RT01 = New DataTable
                RT01 = AdoConn1.GetDataTable(AdoConn1, dt, rs1)
                For Each ROW As DataRow In RT01.Rows
                    If LabC390.Text <> "" Then LabC390.Text += ";"
                    LabC390.Text += Trim(ROW("C01") & "")
                Next
            End If
        End If
        ' Same lookup again, for PuC391 into LabC391.
        If PuC391 <> "" Then
            splt = PuC391.Split("|")
            s1 = ""
            For s11 = 0 To splt.Count() - 1
                s1 += "'" & splt(s11).ToString.Trim.Replace("'", "''") + "',"
            Next
            If s1 <> "" Then
                s1 = s1.Substring(0, s1.Length - 1)
                dt = "select C01 from TBA014 where A01 in (" & s1 & ")"
                RT01 = New DataTable
                RT01 = AdoConn1.GetDataTable(AdoConn1, dt, rs1)
                For Each ROW As DataRow In RT01.Rows
                    If LabC391.Text <> "" Then LabC391.Text += ";"
                    LabC391.Text += Trim(ROW("C01") & "")
                Next
            End If
        End If

        ComboC291.SelectedValue = CINT_X(PuC291)
        ComboC293.SelectedValue = CINT_X(PuC293)
        txtC44.Text = PuC44
        ' CInt raises an exception on a non-numeric string and rounds halves to even, so "2.5"
        ' becomes 2. The resulting number is then converted back to text for the box.
        txtC92.Text = CInt(PuC92)
        txtC93.Text = CInt(PuC93)
        txtC94.Text = PuC94
        txtC229.Text = PuC229
        txtC230.Text = PuC230
        txtC176.Text = CInt(PuC176)
        txtC292.Text = CInt(PuC292)
        txtC294.Text = CInt(PuC294)
        txtC295.Text = CInt(PuC295)
        TxtC331.Text = CDbl(PuC331)
        TxtC343.Text = PuC343
        TxtC344.Text = PuC344
        ' The C20 and C21 fields are shown for "A" and hidden for "B". Any other value leaves
        ' their visibility unchanged.
        Select Case ComboC19.SelectedValue
            Case "A"
                TL20.Visible = True
                TL21.Visible = True
                TxtC20.Visible = True
                ComboC21.Visible = True
            Case "B"
                TL20.Visible = False
                TL21.Visible = False
                TxtC20.Visible = False
                ComboC21.Visible = False
        End Select
        ' These three controls are made visible regardless of any stored value.
        lblC216.Visible = True
        ComboC304.Visible = True
        ComboC246.Visible = True
        Call subSetComboC13()
        Call subSetComboC131()
        Call showtool()
        Call ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "txtC01,txtC03,txtC20,txtC32,txtC33,txtC34,txtC35,txtC90,txtC91,txtC92", System.Windows.Forms.ImeMode.Disable)
        '2017/5/27 設定 報表Lg1 Lg2
        Call subPOS_LogoSet(PuWarehouse, False)

        'Logo1
        If My.Computer.FileSystem.FileExists(Fun_Days.Apppath + "\Image\" & PuIMGLOG_005) = False Then
            PictureBox1.Image = Nothing
            prtxtPhoto = ""
        Else
            ' The bytes are read into a MemoryStream instead of being opened with Image.FromFile,
            ' so the image file itself is not held open. If the picture cannot be decoded, the box
            ' is cleared and prtxtPhoto is not assigned. A missing file leaves prtxtPhoto as "".
            Try
                PictureBox1.Image = Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(Fun_Days.Apppath + "\Image\" & PuIMGLOG_005)))
                prtxtPhoto = Fun_Days.Apppath + "\Image\" & PuIMGLOG_005
            Catch ex As Exception
                PictureBox1.Image = Nothing
            End Try
        End If
        'Logo2
        If My.Computer.FileSystem.FileExists(Fun_Days.Apppath + "\Image\" & PuIMGLOG_006) = False Then
            PictureBox2.Image = Nothing
            prtxtPhoto2 = ""
        Else
            ' Same loading as Logo1, for PictureBox2 and prtxtPhoto2.
            Try
                PictureBox2.Image = Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(Fun_Days.Apppath + "\Image\" & PuIMGLOG_006)))
                prtxtPhoto2 = Fun_Days.Apppath + "\Image\" & PuIMGLOG_006
            Catch ex As Exception
                PictureBox2.Image = Nothing
            End Try
        End If
        ' The starting tab depends on the owning form's name. With frmAutoSetting and auto_index
        ' "1", it opens TabPage4. With frmDailySalePOSEZOpen and "D", it opens TabPage5/TabPage3,
        ' hides LabelC121_MSG and starts Timermsg. With FrmOption, it always opens
        ' TabPage4/TabPage10. With no owner, or any other owner, the default tabs are kept.
        If Owner IsNot Nothing Then
            If Owner.Name = "frmAutoSetting" Then
                Select Case auto_index
                    Case "1"
                        Me.TabControl1.SelectedTab = Me.TabPage4
                End Select

            ElseIf Owner.Name = "frmDailySalePOSEZOpen" Then
                Select Case auto_index
                    Case "D"
                        Me.TabControl1.SelectedTab = Me.TabPage5
                        Me.TabControl3.SelectedTab = Me.TabPage3
                        Me.LabelC121_MSG.Visible = False
                        Me.Timermsg.Enabled = True
                End Select
            ElseIf Owner.Name = "FrmOption" Then
                Me.TabControl1.SelectedTab = Me.TabPage4
                Me.TabControl2.SelectedTab = Me.TabPage10
            End If
        End If


        ' lblC14 and ComboC14 are only ever made visible here, when C13 is not "F", "Z" or "X".
        ' They are never hidden here.
        If Not (ComboC13.SelectedValue = "F" Or ComboC13.SelectedValue = "Z" Or ComboC13.SelectedValue = "X") Then
            lblC14.Visible = True
            ComboC14.Visible = True
        End If
        Call subC700ShowSet()
        ' These handlers are called by hand because assigning SelectedValue in code does not raise
        ' SelectionChangeCommitted. Calling them brings the dependent visibility and state in line
        ' with the loaded values.
        Call ComboC08_SelectionChangeCommitted(ComboC08, EventArgs.Empty)
        Call ComboC19_SelectionChangeCommitted(ComboC19, EventArgs.Empty)
        Call ComboC22_SelectionChangeCommitted(ComboC22, EventArgs.Empty)
        Call ComboC120_SelectionChangeCommitted(ComboC120, EventArgs.Empty)
        Call ComboC125_SelectionChangeCommitted(ComboC125, EventArgs.Empty)
        Call ComboC121_SelectionChangeCommitted(ComboC121, EventArgs.Empty)
        Call ComboC128_SelectionChangeCommitted(ComboC128, EventArgs.Empty)
        Call ComboC130_SelectionChangeCommitted(ComboC130, EventArgs.Empty)
        Call ComboC157_SelectionChangeCommitted(ComboC157, EventArgs.Empty)
        Call ComboC231_SelectionChangeCommitted(ComboC231, EventArgs.Empty)
        Call ComboC251_SelectionChangeCommitted(ComboC251, EventArgs.Empty)
        Call ComboC374_SelectionChangeCommitted(ComboC374, EventArgs.Empty)
        Call ComboC375_SelectionChangeCommitted(ComboC375, EventArgs.Empty)
        Call ComboC376_SelectionChangeCommitted(ComboC376, EventArgs.Empty)
        Call ComboC316_SelectionChangeCommitted(ComboC316, EventArgs.Empty)
        Call ComboC703_SelectionChangeCommitted(ComboC703, EventArgs.Empty)
        Call ComboC707_SelectionChangeCommitted(ComboC707, EventArgs.Empty)
        Call SHOW_TEMP()


        Dim tl As String = ""
        ' TIT_AD is given tl, and the button caption changes only when tl comes back non-empty.
        ' The new caption is tl, a new line, and the fw text of "確認設定".
        Call TIT_AD(ComboWarehouse, tl)
        If tl <> "" Then
            Button1.Text = tl & strNewLine & fw("確認設定")
        End If

        ' EZ_POWER with code "1108" fills pub_exe1. LinkC121 is disabled only when a login ID is
        ' present and pub_exe1 is False. With a blank login ID it stays enabled.
        Call EZ_POWER("1108", True, True, True, True, Nothing, Nothing, Nothing, Nothing, pub_exe1) '<-權限
        If PubLoginID.Trim <> "" Then
            If Not pub_exe1 Then
                LinkC121.Enabled = False
            End If
        End If

        Call Where_lock()

        Call ini_read_ALL()

        ' The ComboC237 handler runs last, after Where_lock and ini_read_ALL have run, rather than
        ' with the other handler calls.
        Call ComboC237_SelectionChangeCommitted(ComboC237, EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' prleFromOK is cleared before closing, so after this button closes the form, the flag reads
    ''' False.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        prleFromOK = False
        Me.Close()
    End Sub
End Class
