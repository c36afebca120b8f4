Imports Microsoft.Win32
Partial Module Fun_App
    Public prn_hdot As Integer = 0            '列印金額小數位
    Public mail_list As New DataTable         '寄件清單 (A01 名稱, C02 帳號 ...)
    Public key_shift As Boolean = False       'Shift 多選中
    Public key_tb As New DataTable            '按鍵對照 (C01 鍵值)
    Public Pub_comppu_user As Boolean = False '付費企業用戶

    ''' <summary>Text to a number; a blank, Nothing or anything not numeric gives 0.</summary>
    Public Function CDBL_X(ByVal INSER As Object) As Double
        Dim s As String = (INSER & "").Trim
        Return If(IsNumeric(s), Convert.ToDouble(s), 0)
    End Function
    Public Function CINT_X(ByVal INSER As Object) As Integer
        Return CInt(CDBL_X(INSER))
    End Function
    Public Function DEC_X(ByVal INSER As Object) As Decimal
        Return CDec(CDBL_X(INSER))
    End Function
    Public Function IsNumeric_X(ByVal INSER As Object) As Boolean
        Return IsNumeric((INSER & "").Trim)
    End Function

    ''' <summary>Shows a message on a label (visible when bolShow) and paints it at once.</summary>
    Public Sub Show_Label(ByVal lbl As Control, ByVal msg As String, ByVal bolShow As Boolean)
        If lbl Is Nothing Then Exit Sub
        lbl.Text = fw(msg) : lbl.Visible = bolShow : lbl.Refresh()
    End Sub

    ''' <summary>
    ''' The rights of the signed-in user on a screen, given back in the four flags; the buttons
    ''' given follow them. Each right stands as given unless the rights table TBA002R has a row
    ''' for this user and screen.
    ''' </summary>
    Public Sub EZ_POWER(ByVal formID As String, Optional ByRef bAdd As Boolean = True, Optional ByRef bEdit As Boolean = True, Optional ByRef bDel As Boolean = True, Optional ByRef bQry As Boolean = True,
                        Optional ByVal cAdd As Object = Nothing, Optional ByVal cEdit As Object = Nothing, Optional ByVal cDel As Object = Nothing, Optional ByVal cQry As Object = Nothing, Optional ByVal bolSet As Boolean = True)
        bAdd = True : bEdit = True : bDel = True : bQry = True
        Dim dt As DataTable = MLogin.Pub_權限(formID)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            With dt.Rows(0)
                bAdd = .Item("C01") & "" = "Y" : bEdit = .Item("C02") & "" = "Y" : bDel = .Item("C03") & "" = "Y" : bQry = .Item("C04") & "" = "Y"
            End With
        End If
        If Not bolSet Then Exit Sub
        If cAdd IsNot Nothing Then cAdd.Enabled = bAdd
        If cEdit IsNot Nothing Then cEdit.Enabled = bEdit
        If cDel IsNot Nothing Then cDel.Enabled = bDel
        If cQry IsNot Nothing Then cQry.Enabled = bQry
    End Sub
    ''' <summary>F8: tells the screen's name and code and the user's rights on it.</summary>
    Public Sub Power_show(ByVal frm As Form, Optional ByVal bolShow As Boolean = True, Optional ByVal formID As String = "")
        If Not bolShow Then Exit Sub
        Dim a, e, d, q As Boolean
        EZ_POWER(formID, a, e, d, q, , , , , False)
        MsgBox(frm.Name & " [" & formID & "]" & vbCrLf & fw("新增") & ":" & a & " " & fw("修改") & ":" & e & " " & fw("刪除") & ":" & d & " " & fw("查詢") & ":" & q, , frm.Text)
    End Sub

    ''' <summary>Finds a customer (TBA037) by code, phone or name; True with its code and name when found.</summary>
    Public Function sub_Get_Cusid(ByVal cKey As String, ByRef cID As String, ByRef cName As String) As Boolean
        cID = "" : cName = ""
        If cKey.Trim = "" Then Return False
        Dim dt As DataTable = Fun_Days.AdoConn1.GetDataTable(String.Format("select top 1 A01,C01 from TBA037 where A01={0} or C03={0} or C01={0}", SqlInsert(cKey)), "")
        If dt.Rows.Count = 0 Then Return False
        cID = Trim(dt.Rows(0)("A01") & "") : cName = Trim(dt.Rows(0)("C01") & "")
        Return True
    End Function

    ''' <summary>Shows the link or the label of a field, the other hidden.</summary>
    Public Sub ch_label_link(ByVal lbl As Control, ByVal lnk As Control, ByVal bolLink As Boolean)
        lbl.Visible = Not bolLink : lnk.Visible = bolLink
    End Sub
    ''' <summary>Enables or disables the named controls of a form (names split by commas).</summary>
    Public Sub Label_imp(ByVal frm As Form, ByVal names As String, ByVal bolEnabled As Boolean)
        For Each n As String In names.Split(","c)
            For Each c As Control In frm.Controls.Find(n.Trim, True)
                c.Enabled = bolEnabled
            Next
        Next
    End Sub
    ''' <summary>Width and height of the working area of the screen.</summary>
    Public Sub get_WH(ByRef w As Integer, ByRef h As Integer)
        w = Screen.PrimaryScreen.WorkingArea.Width : h = Screen.PrimaryScreen.WorkingArea.Height
    End Sub
    ''' <summary>True when cHouse is a warehouse of TBA007WH.</summary>
    Public Function ck_tba007wh(ByVal cHouse As String) As Boolean
        Return Fun_GetData(Fun_Days.AdoConn1, "select top 1 A01 from TBA007WH where A01=" & SqlInsert(cHouse), False) <> ""
    End Function
    ''' <summary>True when the account is one of the program's own employee accounts (TBA002).</summary>
    Public Function ck_inside_account(ByVal cUser As String) As Boolean
        Return Fun_GetData(Fun_Days.AdoConn1, "select top 1 A01 from TBA002 where A01=" & SqlInsert(cUser), False) <> ""
    End Function
    ''' <summary>True when a program whose display name holds cName is installed.</summary>
    Public Function get_program_install(ByVal cName As String) As Boolean
        For Each root As String In {"SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", "SOFTWARE\WOW6432Node\Microsoft\Windows\CurrentVersion\Uninstall"}
            Try
                Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(root)
                    If k Is Nothing Then Continue For
                    For Each s As String In k.GetSubKeyNames
                        If (k.OpenSubKey(s).GetValue("DisplayName") & "").ToLower.Contains(cName.ToLower) Then Return True
                    Next
                End Using
            Catch ex As Exception
            End Try
        Next
        Return False
    End Function
    ''' <summary>The machine's system id kept in PubMS_SysKEY.</summary>
    Public Function get_sysid() As String
        Return Fun_Days.PubMS_SysKEY
    End Function

    ''' <summary>Next number of column col of table tb: max+1, zero-filled to len digits.</summary>
    Public Function Get_Number(ByVal tb As String, ByVal col As String, ByVal len As Integer, ByRef DB As EZTSlogic.ClassDB) As String
        Return AddZero((CDBL_X(Fun_GetData(DB, String.Format("select max({0}) from {1}", col, tb), False)) + 1).ToString, len)
    End Function
    ''' <summary>Selects in the grid the row the record set's current position points at.</summary>
    Public Sub rs_now(ByVal gv As DataGridView, ByVal rs As Object)
        Try
            Dim i As Integer = CInt(rs)
            If i >= 0 AndAlso i < gv.Rows.Count Then gv.CurrentCell = gv.Rows(i).Cells(gv.FirstDisplayedCell.ColumnIndex)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>Loads item pictures (Image\Item+code) of column keyCol into image column picCol, h pixels high.</summary>
    Public Sub grid_load_pic(ByVal gv As DataGridView, ByVal dt As DataTable, ByVal picCol As Object, ByVal h As Integer, ByVal keyCol As String)
        For Each r As DataGridViewRow In gv.Rows
            Dim f As String = Apppath & "\Image\Item" & Trim(r.Cells(keyCol).Value & "")
            If IO.File.Exists(f) Then
                Using img As Image = Image.FromFile(f)
                    r.Cells(picCol).Value = New Bitmap(img, Math.Max(1, img.Width * h \ Math.Max(1, img.Height)), h)
                End Using
                r.Height = Math.Max(r.Height, h)
            End If
        Next
    End Sub
    ''' <summary>Fills the salesperson combo from TBA002, with a blank first line when bolBlank.</summary>
    Public Sub setComboC05Value(ByVal cb As ComboBox, Optional ByVal bolBlank As Boolean = False)
        Dim dt As DataTable = Fun_Days.AdoConn1.GetDataTable("select A01,C01 from TBA002 order by A01", "")
        If bolBlank Then dt.Rows.InsertAt(dt.NewRow, 0)
        cb.DisplayMember = "C01" : cb.ValueMember = "A01" : cb.DataSource = dt
    End Sub
    ''' <summary>v as a percent of base with sign added ("" when base is 0): ZeroSpace(25,100,"%") gives "25%".</summary>
    Public Function ZeroSpace(ByVal v As Double, ByVal base As Double, ByVal sign As String) As String
        If v = 0 Then Return ""
        Return Math.Round(v / base * 100, 2).ToString & sign
    End Function
    ''' <summary>Points left on the SMS account (TBA001.C60).</summary>
    Public Function get_sm_count() As Integer
        Return CINT_X(Fun_GetData(Fun_Days.AdoConn1, "select C60 from TBA001", False))
    End Function
    ''' <summary>Ends every process of that name.</summary>
    Public Sub Kill_process(ByVal process_id As String)
        For Each p As Process In Process.GetProcessesByName(process_id)
            Try
                p.Kill()
            Catch ex As Exception
            End Try
        Next
    End Sub

End Module
