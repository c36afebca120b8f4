' Windows Form that sets up the filters for a report query and closes itself through Button2,
' disposing on close. On load it fills the store, warehouse and type combo boxes from database
' queries and defaults the date range to the whole month of Cdays. It then colors the inputs,
' hides ck1 and ck2 according to PuUC06 and PuC101, builds the query field options with setCKB,
' and applies the font with ms_ttf.
Partial Public Class prnItemSaleMoth
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LinkLabType As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtType As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents ck2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckLR As System.Windows.Forms.CheckBox

    Private Sub prnItemSaleMoth_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub prnItemSaleMoth_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = AppFromIcon()  '表單 加上  ICON


        ' Prefixes the caption with the bracketed form name only when titletype is true.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        SetFontSize(Me)

        Dim C01(), C02() As String
        ' The store list is filled before "A" is preselected, since SelectedValue can only match
        ' an entry already in the list.
        ComboLists(ComboStore, "Select A01 as cNo,A01+C01 as cText from TBA004", "")

        '------取總公司於 參數檔E02('01') , A7 的參數設定代號----------
        ComboStore.SelectedValue = "A"

        ' One-element arrays pair an empty value with the pub_全據點 label and go to ComboLists with
        ' the warehouse query and LabWarehouse.
        ReDim C01(0), C02(0)

        C01(0) = ""
        C02(0) = pub_全據點
        ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL(""), "", C01, C02, LabWarehouse)
        TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        ' The last day comes from the first day plus one month, minus one day. For a 30-day month,
        ' the next month's first minus one gives the 30th, so TxtDay1 must hold a parseable date.
        TxtDay2.Text = FormatDay(DateAdd("d", -1, DateAdd("m", 1, CDate(TxtDay1.Text))), "yyyy/MM/dd")


        txtKW.BackColor = UnLockColor
        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        ComboType.BackColor = UnLockColor
        ComboWarehouse.BackColor = UnLockColor

        ComboLists(ComboType, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA013 order by C02,A01", "space")
        ' Unchecking before hiding keeps the invisible ck2 from still affecting the query.
        If PuC101 = "B" Then ck2.Checked = False : ck2.Visible = False

        If PuUC06 <> "Y" Then ck1.Checked = False : ck1.Visible = False

        '載入查詢欄位選項
        setCKB()

        ms_ttf(Me, "微軟正黑體")
    End Sub


End Class
