' Shows a modal dialog for one warehouse's print options and saves each change as soon as it is
' made. gHelp stores the dialog type, warehouse id and warehouse name in fields and then opens the
' form. The Load handler fills every combo with fixed code/label pairs, plus the installed
' printers, and selects the current values from the shared PuC globals. Load also shows or hides
' rows based on other globals. Each SelectionChangeCommitted handler writes one column for myWH
' through Fun_App2.UpTBA001WHM and then updates the matching global. The three text boxes are
' saved on close, after which the stored options are reloaded.
Imports System.Drawing.Printing
Imports DorroVia.Fun_Days


Public Class frmMainprnSOp
    ''' <summary>
    ''' Dialog type. Load hides the C265/C267/C365 rows and TabPage2 for "A". Any other value sizes
    ''' the form from PuC267. It must be set before Load runs, so it is assigned in gHelp.
    ''' </summary>
    Private myType As String = "A"
    ''' <summary>
    ''' Warehouse id passed to every UpTBA001WHM call. When it is blank, Load passes PuWarehouse to
    ''' out_WHM_house_load instead, but the save calls still receive the blank value.
    ''' </summary>
    Private myWH As String = ""

    ''' <summary>
    ''' Used only to label Button1 as "&lt;name&gt; + 儲存" when PuC109 = "A".
    ''' </summary>
    Private myWHName As String = ""

    ''' <summary>
    ''' Entry point for callers. It returns True once the dialog has closed. If anything throws
    ''' before or during ShowDialog, it shows the error text and returns False.
    ''' </summary>
    Public Function gHelp(byHandstr As String, WHID As String, byType As String, WHName As String) As Boolean
        Try
            ' The fields are assigned before ShowDialog because the Load handler reads all three
            ' of them.
            myType = byType
            myWH = WHID
            myWHName = WHName
            If byHandstr.Trim() <> "" Then
                LabWarehouse.Text = byHandstr
            Else
                LabWarehouse.Text = ""
            End If
            ' Blocks until the form closes. By that point, FormClosed has already saved the text
            ' fields and reloaded the options.
            Me.ShowDialog()
        Catch ex As Exception
            Call MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            Return False
        End Try
        Return True
    End Function

    Private Sub frmMainprnSOp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        ' When Fun_Days.titletype is true, the form name is prefixed in brackets to the caption,
        ' for example "[frmMainprnSOp]" followed by the existing title.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = MBastIn.AppFromIcon()
        Call Fun_frmAuto.SetFontSize(Me) '設定大小

        ' This Graphics object is handed to fun_comboAutoWith for three of the combos further
        ' down.
        Dim g As Graphics = CreateGraphics()

        If myWH.Trim <> "" Then
            Call out_WHM_house_load(myWH, True)
        Else
            Call out_WHM_house_load(PuWarehouse, True)
        End If

        ' The same pair of arrays is reused for most lists. Each ReDim without Preserve clears
        ' them before the next code/label set is filled. Index i of bycode is the stored value and
        ' index i of byname is the text the user sees.
        Dim bycode(0 To 3) As String
        Dim byname(0 To 3) As String

        bycode(0) = "B"
        byname(0) = "預設模式"

        bycode(1) = "C"
        byname(1) = "Shell模式"

        bycode(2) = "D"
        byname(2) = "chrome瀏覽器模式"

        bycode(3) = "Z"
        byname(3) = "預覽列印"

        ' Every list is bound with ComboListsNotDB and then given the current global as
        ' SelectedValue. Binding must come first, or there is nothing for the value to match.
        Call Fun_Days.ComboListsNotDB(ComboC266, bycode, byname)
        ComboC266.SelectedValue = Fun_Days.PuC266

        ' Any stored value outside B/C/D/Z is replaced with "D" in the global only. It is not
        ' written back to the table, and the combo has already been given the old value.
        Select Case Fun_Days.PuC266
            Case "B", "C", "D", "Z"
            Case Else
                Fun_Days.PuC266 = "D"
        End Select

        ' Paper choice: B = A4 and A = A6 label printer. An unknown stored value falls back to
        ' "B", in the global only.
        ReDim bycode(1)
        ReDim byname(1)

        bycode(0) = "B"
        byname(0) = "A4紙張"

        bycode(1) = "A"
        byname(1) = "A6超商取貨標籤機"

        Call Fun_Days.ComboListsNotDB(ComboC265, bycode, byname)

        Select Case Fun_Days.PuC265
            Case "B", "A"
                ComboC265.SelectedValue = Fun_Days.PuC265
            Case Else
                Fun_Days.PuC265 = "B"
                ComboC265.SelectedValue = "B"
        End Select

        ' The test-print link is offered only for the A6 label option ("A"). The C265 handler
        ' repeats the same rule when the selection changes.
        LinkprnTest.Visible = False
        Select Case Fun_Days.PuC265
            Case "A"
                LinkprnTest.Visible = True
        End Select

        ReDim bycode(1)
        ReDim byname(1)
        bycode(0) = "B"
        byname(0) = "是"
        bycode(1) = "A"
        byname(1) = "否"
        Call Fun_Days.ComboListsNotDB(ComboC267, bycode, byname)
        ComboC267.SelectedValue = Fun_Days.PuC267

        ' These arrays are declared with four slots and immediately ReDim'd to three. Only the
        ' ReDim sizes matter.
        Dim bycodeOra(0 To 3) As String
        Dim bynameOra(0 To 3) As String

        ReDim bycodeOra(2)
        ReDim bynameOra(2)

        bycodeOra(0) = "B"
        bynameOra(0) = "公司名稱"

        bycodeOra(1) = "A"
        bynameOra(1) = "據點名稱"

        bycodeOra(2) = "C"
        bynameOra(2) = "公司+據點"
        Call Fun_Days.ComboListsNotDB(ComboC268, bycodeOra, bynameOra)
        ComboC268.SelectedValue = Fun_Days.PuC268
        '----------------------------------------------------------------------------------
        ReDim bycodeOra(3)
        ReDim bynameOra(3)

        bycodeOra(0) = "A"
        bynameOra(0) = "全顯示"

        bycodeOra(1) = "B"
        bynameOra(1) = "僅總價"

        bycodeOra(2) = "C"
        bynameOra(2) = "不顯示(印空白)"

        bycodeOra(3) = "D"
        bynameOra(3) = "不顯示稅額"
        Call Fun_Days.ComboListsNotDB(ComboC269, bycodeOra, bynameOra)
        ComboC269.SelectedValue = Fun_Days.PuC269
        '----------------------------------------------------------------------------------
        ReDim bycodeOra(2)
        ReDim bynameOra(2)

        bycodeOra(0) = "B"
        bynameOra(0) = "商品名稱"

        bycodeOra(1) = "A"
        bynameOra(1) = "代碼+名稱"

        bycodeOra(2) = "C"
        bynameOra(2) = "蝦皮API商品名稱"

        Call Fun_Days.ComboListsNotDB(ComboC270, bycodeOra, bynameOra)
        ComboC270.SelectedValue = Fun_Days.PuC270
        '----------------------------------------------------------------------------------
        ReDim bycodeOra(1)
        ReDim bynameOra(1)

        bycodeOra(0) = "B"
        bynameOra(0) = "不列印"

        bycodeOra(1) = "A"
        bynameOra(1) = "列印序號"


        Call Fun_Days.ComboListsNotDB(ComboC271, bycodeOra, bynameOra)
        ComboC271.SelectedValue = Fun_Days.PuC271

        ReDim bycodeOra(1)
        ReDim bynameOra(1)
        bycodeOra(0) = "B"
        bynameOra(0) = "不列印"

        bycodeOra(1) = "A"
        bynameOra(1) = "列印"

        Call Fun_Days.ComboListsNotDB(ComboC272, bycodeOra, bynameOra)
        ComboC272.SelectedValue = Fun_Days.PuC272

        ReDim bycodeOra(1)
        ReDim bynameOra(1)
        bycodeOra(0) = "A"
        bynameOra(0) = "列印明細"

        bycodeOra(1) = "B"
        bynameOra(1) = "列印商品"

        Call Fun_Days.ComboListsNotDB(ComboC273, bycodeOra, bynameOra)
        ComboC273.SelectedValue = Fun_Days.PuC273

        ReDim bycodeOra(1)
        ReDim bynameOra(1)
        bycodeOra(0) = "A"
        bynameOra(0) = "不顯示"

        bycodeOra(1) = "B"
        bynameOra(1) = "顯示"

        Call Fun_Days.ComboListsNotDB(ComboC311, bycodeOra, bynameOra)
        ComboC311.SelectedValue = Fun_Days.PuC311

        ReDim bycodeOra(1)
        ReDim bynameOra(1)
        bycodeOra(0) = "A"
        bynameOra(0) = "顯示"

        bycodeOra(1) = "B"
        bynameOra(1) = "不顯示"

        Call Fun_Days.ComboListsNotDB(ComboC329, bycodeOra, bynameOra)
        ComboC329.SelectedValue = Fun_Days.PuC329

        ' This B = print / A = do not print list is bound unchanged to C325, C360, C361 and C363.
        ' Changing it changes all four.
        ReDim bycodeOra(1)
        ReDim bynameOra(1)
        bycodeOra(0) = "B"
        bynameOra(0) = "列印"

        bycodeOra(1) = "A"
        bynameOra(1) = "不列印"

        Call Fun_Days.ComboListsNotDB(ComboC325, bycodeOra, bynameOra)
        ComboC325.SelectedValue = Fun_Days.PuC325

        Call Fun_Days.ComboListsNotDB(ComboC360, bycodeOra, bynameOra)
        ComboC360.SelectedValue = Fun_Days.PuC360

        Call Fun_Days.ComboListsNotDB(ComboC361, bycodeOra, bynameOra)
        ComboC361.SelectedValue = Fun_Days.PuC361


        Call Fun_Days.ComboListsNotDB(ComboC363, bycodeOra, bynameOra)
        ComboC363.SelectedValue = Fun_Days.PuC363
        '-------------------
        ReDim bycodeOra(3)
        ReDim bynameOra(3)
        bycodeOra(0) = "B"
        bynameOra(0) = "全部列印"

        bycodeOra(1) = "E"
        bynameOra(1) = "全部不列印"

        bycodeOra(2) = "A"
        bynameOra(2) = "運費不印"

        bycodeOra(3) = "C"
        bynameOra(3) = "總額折扣不印"

        Call Fun_Days.ComboListsNotDB(Comboc364, bycodeOra, bynameOra)
        Comboc364.SelectedValue = Fun_Days.PuC364
        '-------------------
        ReDim bycodeOra(1)
        ReDim bynameOra(1)

        bycodeOra(0) = "B"
        bynameOra(0) = "使用出貨單格式"

        bycodeOra(1) = "A"
        bynameOra(1) = "使用蝦皮API格式  "
        Call Fun_Days.ComboListsNotDB(ComboC365, bycodeOra, bynameOra)
        ' The Boolean result is not used. The call is made after binding so it sees the new items,
        ' and before SelectedValue is set.
        If Fun_AppTooL.fun_comboAutoWith(g, ComboC365) Then
        End If
        ComboC365.SelectedValue = Fun_Days.PuC365

        ReDim bycodeOra(2)
        ReDim bynameOra(2)

        bycodeOra(0) = "B"
        bynameOra(0) = "公司名稱"

        bycodeOra(1) = "A"
        bynameOra(1) = "據點名稱"

        bycodeOra(2) = "C"
        bynameOra(2) = "公司+據點"
        Call Fun_Days.ComboListsNotDB(ComboC351, bycodeOra, bynameOra)
        ComboC351.SelectedValue = Fun_Days.PuC351

        ReDim bycodeOra(1)
        ReDim bynameOra(1)

        bycodeOra(0) = "B"
        bynameOra(0) = "姓名+蝦皮帳號"

        bycodeOra(1) = "A"
        bynameOra(1) = "蝦皮帳號"

        Call Fun_Days.ComboListsNotDB(ComboC352, bycodeOra, bynameOra)
        If Fun_AppTooL.fun_comboAutoWith(g, ComboC352) Then
        End If
        ComboC352.SelectedValue = Fun_Days.PuC352

        ReDim bycodeOra(1)
        ReDim bynameOra(1)

        bycodeOra(0) = "B"
        bynameOra(0) = "印出"

        bycodeOra(1) = "A"
        bynameOra(1) = "不印"

        Call Fun_Days.ComboListsNotDB(ComboC353, bycodeOra, bynameOra)
        ComboC353.SelectedValue = Fun_Days.PuC353

        ' C354 offers the labels 9, 10, 12 and 14 under codes B, A, C and D. The stored value is
        ' the letter, not the number.
        ReDim bycodeOra(3)
        ReDim bynameOra(3)

        bycodeOra(0) = "B"
        bynameOra(0) = "9"

        bycodeOra(1) = "A"
        bynameOra(1) = "10"

        bycodeOra(2) = "C"
        bynameOra(2) = "12"

        bycodeOra(3) = "D"
        bynameOra(3) = "14"

        Call Fun_Days.ComboListsNotDB(ComboC354, bycodeOra, bynameOra)
        ComboC354.SelectedValue = Fun_Days.PuC354

        ' C355 uses B for all, E for none, and F to omit only the item total. There is no "A"
        ' entry in this list.
        ReDim bycodeOra(2)
        ReDim bynameOra(2)

        bycodeOra(0) = "B"
        bynameOra(0) = "全部印出"

        bycodeOra(1) = "E"
        bynameOra(1) = "全部不印"

        bycodeOra(2) = "F"
        bynameOra(2) = "商品總數不印"

        Call Fun_Days.ComboListsNotDB(ComboC355, bycodeOra, bynameOra)
        If Fun_AppTooL.fun_comboAutoWith(g, ComboC355) Then
        End If
        ComboC355.SelectedValue = Fun_Days.PuC355

        ReDim bycodeOra(2)
        ReDim bynameOra(2)

        bycodeOra(0) = "B"
        bynameOra(0) = "稅額不印"

        bycodeOra(1) = "A"
        bynameOra(1) = "全顯示"

        bycodeOra(2) = "C"
        bynameOra(2) = "全部不印"

        Call Fun_Days.ComboListsNotDB(ComboC356, bycodeOra, bynameOra)
        ComboC356.SelectedValue = Fun_Days.PuC356

        ReDim bycodeOra(1)
        ReDim bynameOra(1)

        bycodeOra(0) = "B"
        bynameOra(0) = "列印商品"

        bycodeOra(1) = "A"
        bynameOra(1) = "列印明細"

        Call Fun_Days.ComboListsNotDB(ComboC357, bycodeOra, bynameOra)
        ComboC357.SelectedValue = Fun_Days.PuC357

        ' Choosing "C" here is what reveals the C367 text box and the C359 segment picker, both in
        ' Load and in the C358 handler.
        ReDim bycodeOra(1)
        ReDim bynameOra(1)

        bycodeOra(0) = "B"
        bynameOra(0) = "商品名稱"

        bycodeOra(1) = "C"
        bynameOra(1) = "蝦皮購物名稱"

        Call Fun_Days.ComboListsNotDB(ComboC358, bycodeOra, bynameOra)
        ComboC358.SelectedValue = Fun_Days.PuC358

        ' C359 chooses which segment of the split API name to print. A is the first segment, B the
        ' second, and C through J the third through tenth. B is listed first, so it appears at the
        ' top.
        ReDim bycodeOra(9)
        ReDim bynameOra(9)

        bycodeOra(0) = "B"
        bynameOra(0) = "第二段"

        bycodeOra(1) = "A"
        bynameOra(1) = "第一段"

        bycodeOra(2) = "C"
        bynameOra(2) = "第三段"

        bycodeOra(3) = "D"
        bynameOra(3) = "第四段"

        bycodeOra(4) = "E"
        bynameOra(4) = "第五段"

        bycodeOra(5) = "F"
        bynameOra(5) = "第六段"

        bycodeOra(6) = "G"
        bynameOra(6) = "第七段"

        bycodeOra(7) = "H"
        bynameOra(7) = "第八段"

        bycodeOra(8) = "I"
        bynameOra(8) = "第九段"

        bycodeOra(9) = "J"
        bynameOra(9) = "第十段"

        Call Fun_Days.ComboListsNotDB(ComboC359, bycodeOra, bynameOra)
        ComboC359.SelectedValue = Fun_Days.PuC359

        ' Both arrays are sized to the number of installed printers, and each printer name serves
        ' as both value and label. With no printers installed, ReDim(-1) leaves them empty and the
        ' loop does not run.
        ReDim bycode(PrinterSettings.InstalledPrinters.Count - 1)
        ReDim byname(PrinterSettings.InstalledPrinters.Count - 1)

        Dim by_string As String

        ' i is a Short that starts at 0 by default and is used only here as the slot index.
        For Each by_string In PrinterSettings.InstalledPrinters
            bycode(i) = by_string
            byname(i) = by_string
            i = i + 1
        Next

        Call Fun_Days.ComboListsNotDB(ComboC306, bycode, byname)
        ComboC306.SelectedValue = Fun_Days.PuC306


        ' The text settings are shown as stored. Trimming and the 255-character cut happen only on
        ' save.
        txtC307.Text = Fun_Days.PuC307

        ' Only the controls listed here get UnLockColor. The other combos keep their designer
        ' colour.
        ComboC266.BackColor = UnLockColor
        ComboC265.BackColor = UnLockColor
        ComboC267.BackColor = UnLockColor
        ComboC306.BackColor = UnLockColor
        ComboC311.BackColor = UnLockColor
        txtC307.BackColor = UnLockColor
        ComboC325.BackColor = UnLockColor
        ComboC329.BackColor = UnLockColor
        ComboC365.BackColor = UnLockColor

        txtC366.Text = Fun_Days.PuC366
        txtC367.Text = Fun_Days.PuC367

        txtC366.BackColor = UnLockColor
        txtC367.BackColor = UnLockColor

        ComboC351.BackColor = UnLockColor
        ComboC352.BackColor = UnLockColor
        ComboC353.BackColor = UnLockColor
        ComboC354.BackColor = UnLockColor
        ComboC355.BackColor = UnLockColor
        ComboC356.BackColor = UnLockColor
        ComboC357.BackColor = UnLockColor
        ComboC358.BackColor = UnLockColor

        ComboC360.BackColor = UnLockColor
        ComboC361.BackColor = UnLockColor
        ComboC363.BackColor = UnLockColor
        Comboc364.BackColor = UnLockColor
        ' Button2 is offered only when PuC109 = "A". In that case Button1 is relabelled with the
        ' warehouse name, so the two buttons can be told apart.
        If Fun_Days.PuC109 = "A" Then
            Button2.Visible = True
            Button1.Text = Fun_App10.Trim(myWHName) & vbCrLf & "儲存"
        Else
            Button2.Visible = False
        End If

        ' When PuC101 = "B", the C272 and C360 rows are hidden. Their stored values are left as
        ' they are, and Button2 still writes them.
        If Fun_Days.PuC101 = "B" Then
            LabC272.Visible = False
            ComboC272.Visible = False
            LabC360.Visible = False
            ComboC360.Visible = False
        Else
            LabC272.Visible = True
            ComboC272.Visible = True
            LabC360.Visible = True
            ComboC360.Visible = True
        End If

        If PuC840 = "A" Then
            ComboC329.Visible = True
            LabC329.Visible = True
        Else
            ComboC329.Visible = False
            LabC329.Visible = False
        End If

        If PuC925 = "A" Then
            ComboC325.Visible = True
            LabC325.Visible = True
        Else
            ComboC325.Visible = False
            LabC325.Visible = False
        End If

        ' The C367 text box and the C359 picker only make sense for API product names (C358 =
        ' "C"). The C358 handler applies the same rule on change.
        If Fun_Days.PuC358 = "C" Then
            LabC367.Visible = True
            txtC367.Visible = True
            LinkLabC359.Visible = True
            LabC359.Visible = True
            ComboC359.Visible = True
        Else
            LabC367.Visible = False
            txtC367.Visible = False
            LinkLabC359.Visible = False
            LabC359.Visible = False
            ComboC359.Visible = False
        End If

        ' In type "A", the C267 combo is hidden, so the tab-and-height switch below cannot be
        ' triggered. The form keeps its designer height in that case.
        Select Case myType
            Case "A"
                Label267.Visible = False
                ComboC267.Visible = False
                Label265.Visible = False
                ComboC265.Visible = False
                Lab365.Visible = False
                ComboC365.Visible = False
                ' Detaching TabPage2 removes it from TabControl1. Any exception from that step is
                ' swallowed so that Load still completes.
                Try
                    TabPage2.Parent = Nothing
                Catch ex As Exception

                End Try
            ' "B" and every other non-"A" type behave the same way. The tab control and the
            ' 675/265 height follow PuC267, where "B" means yes.
            Case "B"

                If Fun_Days.PuC267 = "B" Then
                    TabControl1.Visible = True
                    Me.Height = 675
                Else
                    TabControl1.Visible = False
                    Me.Height = 265
                End If
            Case Else

                If Fun_Days.PuC267 = "B" Then
                    TabControl1.Visible = True
                    Me.Height = 675
                Else
                    TabControl1.Visible = False
                    Me.Height = 265
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Every combo handler follows this pattern: it compares the global to the committed value and
    ''' skips the write when nothing changed. It then updates only that column for myWH and
    ''' afterwards copies the value into the global. Because the global is set after the write, a
    ''' failed write leaves the old value in the global.
    ''' </summary>
    Private Sub ComboC266_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC266.SelectionChangeCommitted
        If PuC266 <> ComboC266.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C266", ComboC266.SelectedValue, False, myWH, False)
            PuC266 = ComboC266.SelectedValue
        End If
    End Sub
    Private Sub ComboC265_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC265.SelectionChangeCommitted
        If PuC265 <> ComboC265.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C265", ComboC265.SelectedValue, False, myWH, False)
            PuC265 = ComboC265.SelectedValue
            ' The link is hidden first and then re-shown only for "A", so any other value leaves
            ' it hidden.
            LinkprnTest.Visible = False
            Select Case PuC265
                Case "A"
                    LinkprnTest.Visible = True
            End Select
        End If
    End Sub

    Private Sub ComboC267_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC267.SelectionChangeCommitted
        If PuC267 <> ComboC267.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C267", ComboC267.SelectedValue, False, myWH, False)
            PuC267 = ComboC267.SelectedValue
            ' Besides resizing, this toggles the C365 row, which Load hides only for type "A". In
            ' type "A" this combo is itself hidden, so the two never conflict.
            If PuC267 = "B" Then
                TabControl1.Visible = True
                Me.Height = 675
                Lab365.Visible = True
                ComboC365.Visible = True
            Else
                TabControl1.Visible = False
                Me.Height = 265
                Lab365.Visible = False
                ComboC365.Visible = False
            End If

        End If
    End Sub

    Private Sub ComboC268_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC268.SelectionChangeCommitted
        If PuC268 <> ComboC268.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C268", ComboC268.SelectedValue, False, myWH, False)
            PuC268 = ComboC268.SelectedValue
        End If
    End Sub

    Private Sub ComboC269_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC269.SelectionChangeCommitted
        If PuC269 <> ComboC269.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C269", ComboC269.SelectedValue, False, myWH, False)
            PuC269 = ComboC269.SelectedValue
        End If
    End Sub

    Private Sub ComboC270_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC270.SelectionChangeCommitted
        If PuC270 <> ComboC270.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C270", ComboC270.SelectedValue, False, myWH, False)
            PuC270 = ComboC270.SelectedValue
        End If
    End Sub

    Private Sub ComboC271_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC271.SelectionChangeCommitted
        If PuC271 <> ComboC271.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C271", ComboC271.SelectedValue, False, myWH, False)
            PuC271 = ComboC271.SelectedValue
        End If
    End Sub

    Private Sub ComboC272_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC272.SelectionChangeCommitted
        If PuC272 <> ComboC272.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C272", ComboC272.SelectedValue, False, myWH, False)
            PuC272 = ComboC272.SelectedValue
        End If
    End Sub

    Private Sub ComboC273_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC273.SelectionChangeCommitted
        If PuC273 <> ComboC273.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C273", ComboC273.SelectedValue, False, myWH, False)
            PuC273 = ComboC273.SelectedValue
        End If
    End Sub

    Private Sub ComboC306_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC306.SelectionChangeCommitted
        If PuC306 <> ComboC306.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C306", ComboC306.SelectedValue, False, myWH, False)
            PuC306 = ComboC306.SelectedValue
        End If
    End Sub

    Private Sub ComboC311_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC311.SelectionChangeCommitted
        If PuC311 <> ComboC311.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C311", ComboC311.SelectedValue, False, myWH, False)
            PuC311 = ComboC311.SelectedValue
        End If
    End Sub


    Private Sub ComboC325_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC325.SelectionChangeCommitted
        If PuC325 <> ComboC325.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C325", ComboC325.SelectedValue, False, myWH, False)
            PuC325 = ComboC325.SelectedValue
        End If
    End Sub
    Private Sub ComboC329_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC329.SelectionChangeCommitted
        If PuC329 <> ComboC329.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C329", ComboC329.SelectedValue, False, myWH, False)
            PuC329 = ComboC329.SelectedValue
        End If
    End Sub

    Private Sub ComboC351_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC351.SelectionChangeCommitted
        If PuC351 <> ComboC351.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C351", ComboC351.SelectedValue, False, myWH, False)
            PuC351 = ComboC351.SelectedValue
        End If
    End Sub

    Private Sub ComboC352_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC352.SelectionChangeCommitted
        If PuC352 <> ComboC352.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C352", ComboC352.SelectedValue, False, myWH, False)
            PuC352 = ComboC352.SelectedValue
        End If
    End Sub

    Private Sub ComboC353_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC353.SelectionChangeCommitted
        If PuC353 <> ComboC353.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C353", ComboC353.SelectedValue, False, myWH, False)
            PuC353 = ComboC353.SelectedValue
        End If
    End Sub
    Private Sub ComboC354_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC354.SelectionChangeCommitted
        If PuC354 <> ComboC354.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C354", ComboC354.SelectedValue, False, myWH, False)
            PuC354 = ComboC354.SelectedValue
        End If
    End Sub
    Private Sub ComboC355_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC355.SelectionChangeCommitted
        If PuC355 <> ComboC355.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C355", ComboC355.SelectedValue, False, myWH, False)
            PuC355 = ComboC355.SelectedValue
        End If
    End Sub
    Private Sub ComboC356_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC356.SelectionChangeCommitted
        If PuC356 <> ComboC356.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C356", ComboC356.SelectedValue, False, myWH, False)
            PuC356 = ComboC356.SelectedValue
        End If
    End Sub
    Private Sub ComboC357_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC357.SelectionChangeCommitted
        If PuC357 <> ComboC357.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C357", ComboC357.SelectedValue, False, myWH, False)
            PuC357 = ComboC357.SelectedValue
        End If
    End Sub


    ''' <summary>
    ''' Unlike the other handlers, the visibility step runs even when the value is unchanged. It
    ''' reads the global, which by then equals the selection either way.
    ''' </summary>
    Private Sub ComboC358_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC358.SelectionChangeCommitted
        If PuC358 <> ComboC358.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C358", ComboC358.SelectedValue, False, myWH, False)
            PuC358 = ComboC358.SelectedValue
        End If

        If PuC358 = "C" Then
            LabC367.Visible = True
            txtC367.Visible = True
            LinkLabC359.Visible = True
            LabC359.Visible = True
            ComboC359.Visible = True
        Else
            LabC367.Visible = False
            txtC367.Visible = False
            LinkLabC359.Visible = False
            LabC359.Visible = False
            ComboC359.Visible = False
        End If

    End Sub

    Private Sub ComboC359_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC359.SelectionChangeCommitted
        If PuC359 <> ComboC359.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C359", ComboC359.SelectedValue, False, myWH, False)
            PuC359 = ComboC359.SelectedValue
        End If
    End Sub

    Private Sub ComboC360_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC360.SelectionChangeCommitted
        If PuC360 <> ComboC360.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C360", ComboC360.SelectedValue, False, myWH, False)
            PuC360 = ComboC360.SelectedValue
        End If
    End Sub

    Private Sub ComboC365_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC365.SelectionChangeCommitted
        If PuC365 <> ComboC365.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C365", ComboC365.SelectedValue, False, myWH, False)
            PuC365 = ComboC365.SelectedValue
        End If
    End Sub
    Private Sub ComboC361_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC361.SelectionChangeCommitted
        If PuC361 <> ComboC361.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C361", ComboC361.SelectedValue, False, myWH, False)
            PuC361 = ComboC361.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Prints a bundled sample PDF to check the label setup. When PuC267 = "B", it uses
    ''' TEST2_waybill.pdf with report 2; otherwise it uses TEST1_waybill.pdf with report 1.
    ''' </summary>
    Private Sub LinkprnTest_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkprnTest.LinkClicked
        Try
            Dim eor_string As String = ""
            Dim xssPRN As String = ""
            Dim reportUse As Short = 1

            If PuC267 = "B" Then
                xssPRN = Apppath & "\TEST2_waybill.pdf"
                reportUse = 2
            Else
                xssPRN = Apppath & "\TEST1_waybill.pdf"
                reportUse = 1
            End If
            ' fun_prnPDF signals failure by returning False and placing the reason in eor_string.
            ' Raising with that description sends it to the Catch block, which displays it.
            If fun_prnPDF(reportUse, xssPRN, eor_string) = False Then
                Err.Description = eor_string
                Err.Raise(1)
            End If
        Catch ex As Exception
            Call MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub
    ''' <summary>
    ''' Closing is enough to save, because the text fields are written in FormClosed and the combos
    ''' were already written on change.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' This runs on every close, including after Button2. The three text fields are always written
    ''' for myWH, whether or not they changed, and then fun_LoadStoreOption reloads the options from
    ''' the connection.
    ''' </summary>
    Private Sub frmMainprnSOp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Text is trimmed and cut to 255 characters before saving. For example, a 300-character
        ' entry is stored as its first 255 characters after trimming. Whitespace-only text skips
        ' this step and is written as typed, while the global receives "".
        If txtC307.Text.Trim <> "" Then
            txtC307.Text = Microsoft.VisualBasic.Left(txtC307.Text.Trim, 255)
        End If
        Call Fun_App2.UpTBA001WHM("C307", txtC307.Text, False, myWH, False)
        PuC307 = txtC307.Text.Trim

        If txtC366.Text.Trim <> "" Then
            txtC366.Text = Microsoft.VisualBasic.Left(txtC366.Text.Trim, 255)
        End If
        Call Fun_App2.UpTBA001WHM("C366", txtC366.Text, False, myWH, False)
        PuC366 = txtC366.Text.Trim

        If txtC367.Text.Trim <> "" Then
            txtC367.Text = Microsoft.VisualBasic.Left(txtC367.Text.Trim, 255)
        End If
        Call Fun_App2.UpTBA001WHM("C367", txtC367.Text, False, myWH, False)
        PuC367 = txtC367.Text.Trim
        Call fun_LoadStoreOption(AdoConn1)
    End Sub

    ''' <summary>
    ''' Opens an external help image through GetWeb.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Call GetWeb("http://www.vendor.example/backf/file/202288164549.png", False)
    End Sub

    ''' <summary>
    ''' Writes the current value of every combo and all three text fields in a single statement.
    ''' Because the UPDATE has no WHERE clause, it sets these columns on every row of TBA001WHM, not
    ''' just myWH.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim dt As New DataTable

        Try

            Dim sqlstr As String = ""
            sqlstr = " Update TBA001WHM set "
            sqlstr &= String.Format(" C265={0}", SqlInsert(ComboC265.SelectedValue, False))
            sqlstr &= String.Format(",C266={0}", SqlInsert(ComboC266.SelectedValue, False))
            sqlstr &= String.Format(",C267={0}", SqlInsert(ComboC267.SelectedValue, False))
            sqlstr &= String.Format(",C268={0}", SqlInsert(ComboC268.SelectedValue, False))
            sqlstr &= String.Format(",C269={0}", SqlInsert(ComboC269.SelectedValue, False))
            sqlstr &= String.Format(",C270={0}", SqlInsert(ComboC270.SelectedValue, False))
            sqlstr &= String.Format(",C271={0}", SqlInsert(ComboC271.SelectedValue, False))
            sqlstr &= String.Format(",C272={0}", SqlInsert(ComboC272.SelectedValue, False))
            sqlstr &= String.Format(",C273={0}", SqlInsert(ComboC273.SelectedValue, False))
            sqlstr &= String.Format(",C306={0}", SqlInsert(ComboC306.SelectedValue, False))
            sqlstr &= String.Format(",C311={0}", SqlInsert(ComboC311.SelectedValue, False))
            sqlstr &= String.Format(",C325={0}", SqlInsert(ComboC325.SelectedValue, False))
            sqlstr &= String.Format(",C329={0}", SqlInsert(ComboC329.SelectedValue, False))
            ' The text fields get the same trim and 255-character cut as in FormClosed, so both
            ' save paths store the same value.
            sqlstr &= String.Format(",C307={0}", SqlInsert(Microsoft.VisualBasic.Left(txtC307.Text.Trim, 255), False))
            sqlstr &= String.Format(",C365={0}", SqlInsert(ComboC365.SelectedValue, False))
            sqlstr &= String.Format(",C351={0}", SqlInsert(ComboC351.SelectedValue, False))
            sqlstr &= String.Format(",C352={0}", SqlInsert(ComboC352.SelectedValue, False))
            sqlstr &= String.Format(",C353={0}", SqlInsert(ComboC353.SelectedValue, False))
            sqlstr &= String.Format(",C354={0}", SqlInsert(ComboC354.SelectedValue, False))
            sqlstr &= String.Format(",C355={0}", SqlInsert(ComboC355.SelectedValue, False))
            sqlstr &= String.Format(",C356={0}", SqlInsert(ComboC356.SelectedValue, False))
            sqlstr &= String.Format(",C357={0}", SqlInsert(ComboC357.SelectedValue, False))
            sqlstr &= String.Format(",C358={0}", SqlInsert(ComboC358.SelectedValue, False))
            sqlstr &= String.Format(",C359={0}", SqlInsert(ComboC359.SelectedValue, False))

            sqlstr &= String.Format(",C360={0}", SqlInsert(ComboC360.SelectedValue, False))
            sqlstr &= String.Format(",C361={0}", SqlInsert(ComboC361.SelectedValue, False))
            sqlstr &= String.Format(",C363={0}", SqlInsert(ComboC363.SelectedValue, False))
            sqlstr &= String.Format(",C364={0}", SqlInsert(Comboc364.SelectedValue, False))

            sqlstr &= String.Format(",C366={0}", SqlInsert(Microsoft.VisualBasic.Left(txtC366.Text.Trim, 255), False))
            sqlstr &= String.Format(",C367={0}", SqlInsert(Microsoft.VisualBasic.Left(txtC367.Text.Trim, 255), False))

            ' The statement runs on the shared AdoConn1 command. Errors are shown to the user, and
            ' the form closes in any case.
            AdoConn1.objCmd.CommandText = sqlstr
            AdoConn1.objCmd.ExecuteNonQuery()

        Catch ex As Exception
            Call MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            ' Closing raises FormClosed, which writes the three text fields again for myWH and
            ' reloads the options.
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Explains the split setting with a worked example. The sample name is cut at the delimiter
    ''' text set in C367, so the shop name before it becomes segment one and the product text after
    ''' it becomes segment two. C359 then picks which segment is printed.
    ''' </summary>
    Private Sub LinkLabC359_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabC359.LinkClicked
        MsgBox("範例說明：" & Fun_Days.vbCrLf2 &
               " 蝦皮購物名稱：" & "示範小舖 【DORROVIA】Trader Joe s 義大利 Soffritto 調味料 超市新品 萬用香料 77g" & Fun_Days.vbCrLf2 &
               " (蝦皮購物名稱拆解字串)設定為：【DORROVIA】" & Fun_Days.vbCrLf2 &
               "第一段為：" & "示範小舖" & Fun_Days.vbCrLf2 &
               "第二段為：" & "Trader Joe s 義大利 Soffritto 調味料 超市新品 萬用香料 77g" & Fun_Days.vbCrLf2)
    End Sub
    Private Sub ComboC363_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC363.SelectionChangeCommitted
        If PuC363 <> ComboC363.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C363", ComboC363.SelectedValue, False, myWH, False)
            PuC363 = ComboC363.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' The control's name uses a lower-case "c", but the column written is still "C364", matching
    ''' the other handlers.
    ''' </summary>
    Private Sub Comboc364_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles Comboc364.SelectionChangeCommitted
        If PuC364 <> Comboc364.SelectedValue Then
            Call Fun_App2.UpTBA001WHM("C364", Comboc364.SelectedValue, False, myWH, False)
            PuC364 = Comboc364.SelectedValue
        End If
    End Sub
End Class
