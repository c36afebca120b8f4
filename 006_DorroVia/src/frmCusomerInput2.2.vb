' Sets up a customer-import form when it loads. It applies the title, icon and fonts, and builds
' the form-level table dtC with 28 string columns. It fills five combo boxes from fixed code and
' label pairs, then runs the kind combo's selection handler once. Last, it reads TBA129 for the
' current table name to decide whether the custom import-field option is shown and pre-checked.
Imports MessagingToolkit.QRCode.Codec
Imports System.Data.SqlClient
Imports PrintTools.My.Resources

Partial Public Class frmCusomerInput2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposing on close frees the form and its controls as soon as it is closed.
    ''' </summary>
    Private Sub prnSaleItemList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub prnSaleItemList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When titletype is true, the form name is prefixed, so Name "frmCusomerInput2" gives
        ' "[frmCusomerInput2]" followed by the old Text.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Icon = AppFromIcon()
        SetFontSize(Me) '字體大小

        ' The columns are Yrow, A through Z, then Row, and all of them are String, so any cell
        ' text fits without conversion.
        dtC.Columns.Add("Yrow", GetType(String))
        dtC.Columns.Add("A", GetType(String))
        dtC.Columns.Add("B", GetType(String))
        dtC.Columns.Add("C", GetType(String))
        dtC.Columns.Add("D", GetType(String))
        dtC.Columns.Add("E", GetType(String))
        dtC.Columns.Add("F", GetType(String))
        dtC.Columns.Add("G", GetType(String))
        dtC.Columns.Add("H", GetType(String))
        dtC.Columns.Add("I", GetType(String))
        dtC.Columns.Add("J", GetType(String))
        dtC.Columns.Add("K", GetType(String))
        dtC.Columns.Add("L", GetType(String))
        dtC.Columns.Add("M", GetType(String))
        dtC.Columns.Add("N", GetType(String))
        dtC.Columns.Add("O", GetType(String))
        dtC.Columns.Add("P", GetType(String))
        dtC.Columns.Add("Q", GetType(String))
        dtC.Columns.Add("R", GetType(String))
        dtC.Columns.Add("S", GetType(String))
        dtC.Columns.Add("T", GetType(String))
        dtC.Columns.Add("U", GetType(String))
        dtC.Columns.Add("V", GetType(String))
        dtC.Columns.Add("W", GetType(String))
        dtC.Columns.Add("X", GetType(String))
        dtC.Columns.Add("Y", GetType(String))
        dtC.Columns.Add("Z", GetType(String))
        dtC.Columns.Add("Row", GetType(String))

        TL2.Visible = False

        ComboEmail.BackColor = UnLockColor
        ComboPhone.BackColor = UnLockColor
        ComboTel.BackColor = UnLockColor
        ComboBoxkind.BackColor = UnLockColor
        ComboType.BackColor = UnLockColor


        ' s holds the codes and n the labels shown for them, matched by index; each declaration
        ' gives two slots, 0 and 1.
        Dim s(1), n(1) As String
        s(0) = "1"
        n(0) = "異常跳離"
        s(1) = "2"
        n(1) = "正常匯入"
        ComboListsNotDB(ComboEmail, s, n)
        ComboListsNotDB(ComboPhone, s, n)
        ComboListsNotDB(ComboTel, s, n)

        ' ReDim without Preserve clears both arrays before the four lookup types are filled; code
        ' 2 is not used.
        ReDim s(3)
        ReDim n(3)
        s(0) = "1"
        n(0) = "顧客代碼"
        s(1) = "3"
        n(1) = "電話"
        s(2) = "4"
        n(2) = "卡號"
        s(3) = "5"
        n(3) = "行動電話一"
        ComboListsNotDB(ComboType, s, n)

        ' The extra B1 entry, an update that also covers the stored-value number, is offered only
        ' when PuC161 is not "A".
        If PuC161 = "A" Then
            ReDim s(1)
            ReDim n(1)
            s(0) = "A"
            n(0) = "新增顧客"
            s(1) = "B"
            n(1) = "更新顧客"
        Else
            ReDim s(3)
            ReDim n(3)
            s(0) = "A"
            n(0) = "新增顧客"
            s(1) = "B"
            n(1) = "更新顧客"
            s(2) = "B1"
            n(2) = "更新顧客(含儲值號碼)"
        End If
        ComboListsNotDB(ComboBoxkind, s, n)

        ' SelectionChangeCommitted fires only on a user choice, so it is called here to bring the
        ' form in line with the initial selection.
        ComboBoxkind_SelectionChangeCommitted(ComboBoxkind, EventArgs.Empty)


        ms_ttf(Me, "微軟正黑體")

        '自訂匯入欄位設定
        Dim mySql As String = ""
        Dim dtTMP As New DataTable
        Dim mySqlStr As String = ""
        ' Reads the custom import-field settings whose A01 matches my_str_tbname.
        mySql = " select * from TBA129 "
        mySql &= String.Format(" where A01={0} ", SqlInsert(my_str_tbname, False))
        dtTMP = AdoConn1.GetDataTable(AdoConn1, mySql, mySqlStr)

        ' The custom checkbox and its options link appear only if at least one setting row exists.
        If dtTMP.Rows.Count >= 1 Then
            Ck1_自訂.Visible = True
            LinkLabOption.Visible = True
        Else
            Ck1_自訂.Visible = False
            LinkLabOption.Visible = False
        End If


        For Each drd1 As DataRow In dtTMP.Rows
            ' Stops at the first row with a non-blank C03; if every C03 is blank, the checkbox
            ' keeps its current state.
            If Trim(drd1("C03")) <> "" Then '只要有一筆不是空值 就勾選
                Ck1_自訂.Checked = True
                Exit For
            End If
        Next


    End Sub

End Class
