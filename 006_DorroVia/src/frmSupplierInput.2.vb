' Prepares the supplier input form when it loads and releases it when it closes. Loading sets the
' caption, icon and fonts, adds string columns to dtC and fills the combo boxes from fixed ID and
' name arrays. It then queries TBA129 for rows keyed by my_str_tbname to decide whether the
' custom-field controls show and start ticked.
Imports EzTooL.AdoCs

Partial Public Class frmSupplierInput
    Inherits System.Windows.Forms.Form

    Private Sub frmSupplierInput_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, so the instance cannot be shown again.
        MyBase.Dispose()
    End Sub
    Private Sub frmSupplierInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When titletype is true the form's Name is prefixed, e.g. "[frmSupplierInput]" followed
        ' by the existing caption.
        Me.Text = IIf(titletype, "[" & Name & "]", "") & Me.Text
        Icon = AppFromIcon()
        SetFontSize(Me)

        ' Adds twelve text columns to dtC: Y, then A through K.
        dtC.Columns.Add("Y", GetType(String))
        dtC.Columns.Add("A", GetType(String))
        dtC.Columns.Add("B", GetType(String))
        dtC.Columns.Add("C", GetType(String))
        dtC.Columns.Add("D", GetType(String))
        dtC.Columns.Add("E", GetType(String))
        dtC.Columns.Add("F", GetType(String))
        dtC.Columns.Add("G", GetType(String))
        dtC.Columns.Add("H", GetType(String))     '輸入狀態
        dtC.Columns.Add("I", GetType(String))     '輸入說明
        dtC.Columns.Add("J", GetType(String))
        dtC.Columns.Add("K", GetType(String))

        TL2.Visible = False
        ComboEmail.BackColor = UnLockColor
        ComboPhone.BackColor = UnLockColor
        ComboTel.BackColor = UnLockColor
        ComboBoxkind.BackColor = UnLockColor
        ComboType.BackColor = UnLockColor

        ' One two-entry list feeds all three contact combos: 1 is abnormal skip and 2 is normal
        ' import.
        Dim aID(1), aName(1) As String
        aID(0) = "1" : aName(0) = "異常跳離" : aID(1) = "2" : aName(1) = "正常匯入"
        ComboListsNotDB(ComboEmail, aID, aName)
        ComboListsNotDB(ComboPhone, aID, aName)
        ComboListsNotDB(ComboTel, aID, aName)

        ms_ttf(Me, "微軟正黑體")

        ' ReDim without Preserve discards the old entries and gives four fresh slots, 0 to 3, for
        ' the search-field choices.
        ReDim aID(3), aName(3)
        aID(0) = "1" : aName(0) = "廠商代碼"
        aID(1) = "2" : aName(1) = "廠商簡稱"
        aID(2) = "3" : aName(2) = "廠商名稱"
        aID(3) = "4" : aName(3) = "電話號碼"
        ComboListsNotDB(ComboType, aID, aName)
        ComboType.SelectedValue = "1"

        ReDim aID(1), aName(1)
        ' A adds a supplier and B updates one.
        aID(0) = "A" : aName(0) = "新增廠商"
        aID(1) = "B" : aName(1) = "更新廠商"
        ComboListsNotDB(ComboBoxkind, aID, aName)
        ComboBoxkind.SelectedValue = "A"

        CheckCuID.Visible = False : LinkLabel4.Visible = False : ComboType.Visible = False
        '自訂欄位檢查
        Dim my_sql As String = "", dt As New DataTable, s_msg As String = ""
        my_sql = " select * from TBA129 "
        ' Matches column A01 against my_str_tbname as formatted by SqlInsert.
        my_sql &= String.Format(" where A01={0} ", SqlInsert(my_str_tbname, False))
        dt = AdoConn1.GetDataTable(AdoConn1, my_sql, s_msg)
        ' At least one matching row shows the custom checkbox and its option link.
        If dt.Rows.Count >= 1 Then
            Me.Ck1_自訂.Visible = True
            Me.LinkLabOption.Visible = True
        Else
            Me.Ck1_自訂.Visible = False
            Me.LinkLabOption.Visible = False
        End If
        ' Ticks the box at the first row whose C03 is not blank, then stops looking.
        For Each Dr As DataRow In dt.Rows '檢查備註
            If Fun_App10.Trim(Dr.Item("C03")) <> "" Then
                Me.Ck1_自訂.Checked = True
                Exit For
            End If
        Next
    End Sub

End Class
