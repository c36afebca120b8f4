' Prepares an item-import form when it loads. It titles the form and fills ComboBoxPRO with three
' display choices coded A, B and C: skip, overwrite old data, or import as a new item. It builds
' two empty string-column tables: dtP, which ends with a Havedata flag, and the public dtI. It
' then reads TBA129 rows for the item table TBA011 to decide whether the custom option controls
' appear and start checked.
Partial Public Class frmItemInput2
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblRt As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCount2 As System.Windows.Forms.Label
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents ComboBoxPRO As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckOPEN As System.Windows.Forms.CheckBox
    Friend WithEvents TL2 As System.Windows.Forms.Label
    Friend WithEvents List3 As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkLabOption As System.Windows.Forms.LinkLabel
    Friend WithEvents Ck1_自訂 As System.Windows.Forms.CheckBox

    Dim Y As Integer 'LIST2 匯入計數
    Dim dtP As New DataTable
    ''' <summary>
    ''' Public, unlike dtP, so code outside the form can read or fill it; it gets the Y and A to F
    ''' columns on load.
    ''' </summary>
    Public dtI As New DataTable

    Dim my_str_tbname As String = "TBA011" '商品資料

    Private Sub prnSaleItemList_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub prnSaleItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With titletype on, the form name is put in brackets before the title, so a form named
        ' frmItemInput2 shows as "[frmItemInput2]" followed by its existing Text.
        Text = IIf(Fun_Days.titletype = True, "[" & Name & "]", "") & Text
        Me.Icon = MBastIn.AppFromIcon()

        Dim comboList1(2) As String '作為了秀，不可作別的用途
        ' comboList1 holds the codes and comboList2 the matching labels; index 2 is the upper
        ' bound, so each array holds three entries.
        Dim comboList2(2) As String
        comboList1(0) = "A" : comboList2(0) = "跳離"
        comboList1(1) = "B" : comboList2(1) = "覆蓋舊資料"
        comboList1(2) = "C" : comboList2(2) = "匯入成新商品 (不建議)"
        Fun_Days.ComboListsNotDB(ComboBoxPRO, comboList1, comboList2)

        Fun_frmAuto.SetFontSize(Me) '這要比 設定載入內容大，才可分割方frame

        ' Columns are added only here, so both tables have no columns until Load has run.
        dtP.Columns.Add("Y", GetType(String))
        dtP.Columns.Add("A", GetType(String))
        dtP.Columns.Add("B", GetType(String))
        dtP.Columns.Add("C", GetType(String))
        dtP.Columns.Add("D", GetType(String))
        dtP.Columns.Add("E", GetType(String))
        dtP.Columns.Add("F", GetType(String))
        dtP.Columns.Add("G", GetType(String))
        dtP.Columns.Add("H", GetType(String))
        dtP.Columns.Add("I", GetType(String))
        dtP.Columns.Add("J", GetType(String))
        dtP.Columns.Add("K", GetType(String))
        dtP.Columns.Add("Havedata", GetType(String))

        dtI.Columns.Add("Y", GetType(String))
        dtI.Columns.Add("A", GetType(String))
        dtI.Columns.Add("B", GetType(String))
        dtI.Columns.Add("C", GetType(String))
        dtI.Columns.Add("D", GetType(String))
        dtI.Columns.Add("E", GetType(String))
        dtI.Columns.Add("F", GetType(String))

        Fun_Days.ms_ttf(Me, "微軟正黑體")

        Dim sql129 As String = ""
        Dim dt04 As New DataTable
        Dim tbname129 As String = ""
        sql129 = " select * from TBA129 "
        ' Limits TBA129 to rows whose A01 matches the item table name in my_str_tbname.
        sql129 &= String.Format(" where A01={0} ", Fun_Days.SqlInsert(my_str_tbname, False))
        dt04 = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, sql129, tbname129)

        ' Any matching row shows both the custom checkbox and the option link; no rows hides them.
        If dt04.Rows.Count >= 1 Then
            Ck1_自訂.Visible = True
            LinkLabOption.Visible = True

        Else
            Ck1_自訂.Visible = False
            LinkLabOption.Visible = False

        End If

        ' Checks the custom box at the first row with a non-blank trimmed C03 and stops; if no row
        ' qualifies, the box is left as it was.
        For Each R As DataRow In dt04.Rows
            If Fun_App10.Trim(R("C03")) <> "" Then
                Ck1_自訂.Checked = True : Exit For
            End If
        Next

    End Sub

End Class
