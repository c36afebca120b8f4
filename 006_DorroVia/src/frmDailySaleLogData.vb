''' <summary>
''' Shows one sales document for review: its service lines and product lines in two grids, the
''' customer's contact fields from the linked customer record, and a processing-status record the
''' user can confirm with a remark. A caller uses gHelp, which stores the document number in sNO and
''' opens the form modally. Load then calls subShowData, which fills the header boxes and status
''' from TBB009, TBA037 and TBB009S and then calls ShowGrid to query and lay out both grids. Button1
''' inserts or updates the TBB009S row and reloads. Every query runs through the one shared AdoConn1
''' command and adapter, so each call sets CommandText before it runs.
''' </summary>
Public Class frmDailySaleLogData
    '欄位名稱
    Dim sNO As String = ""
    Dim sNOFrom As String = ""
    Dim sDate As String = ""
    Dim sCus As String = ""
    Dim sMoney As String = ""
    ''' <summary>
    ''' mydt2 backs DataGridView1 (service lines) and mydt3 backs DataGridView2 (product lines);
    ''' ShowGrid1 and ShowGrid2 replace them with sorted copies on each refresh, and getGVHeadSum
    ''' reads them after both grids are built.
    ''' </summary>
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable

    ''' <summary>
    ''' Each ColXX value is a column position in DataGridView1 that must match the order of
    ''' ShowGrid1's select list: G1D at 0, C01 at 1 and so on. C21 at 16 has no constant and is
    ''' reached by name, which is why ColC22 is 17. Adding or moving a selected column shifts every
    ''' later index.
    ''' </summary>
    Public Const ColC01 As Integer = 1 '料號
    Public Const ColC01Name As Integer = 2   '品名
    Public Const ColC02 As Integer = 3 '數量
    Public Const ColC03 As Integer = 4 '單價 
    Public Const ColC07 As Integer = 5 '金額 
    Public Const ColC09 As Integer = 6 '折
    Public Const ColC10 As Integer = 7 '科目
    Public Const ColC15 As Integer = 8 '歸屬卡號
    Public Const ColC15Name As Integer = 9 '歸屬卡號名稱
    Public Const ColC17 As Integer = 10 '回數券代號
    Public Const ColC04 As Integer = 11 '抵扣代號
    Public Const ColC04Name As Integer = 12 '抵扣代號名稱
    Public Const ColC18 As Integer = 13 '販售員
    Public Const ColC19 As Integer = 14 '服務員
    Public Const ColC20 As Integer = 15 '服務時間
    Public Const ColC22 As Integer = 17 '佔用時間 
    Public Const ColC23 As Integer = 18 '系統產生
    Public Const ColA03 As Integer = 19 '項次
    Public Const ColFlag As Integer = 20 '摘要
    Public Const ColDefAmt As Integer = 21 'Def Amt
    Public Const ColC43 As Integer = 22

    ''' <summary>
    ''' ItemColXX values are positions in DataGridView2 that track ShowGrid2's select list. C14 and
    ''' C15 sit at 19 and 20 with no constant, and ShowGrid2 hides them by name. Any change to that
    ''' select list needs these values changed with it.
    ''' </summary>
    Public Const ItemColDL As Integer = 0
    Public Const ItemColImage As Integer = 1
    Public Const ItemColC01 As Integer = 2
    Public Const ItemColC01Name As Integer = 3
    Public Const ItemColC02 As Integer = 4
    Public Const ItemColUnit As Integer = 5
    Public Const ItemColC03 As Integer = 6
    Public Const ItemColC04 As Integer = 7
    Public Const ItemColC06 As Integer = 8
    Public Const ItemColC07 As Integer = 9
    Public Const ItemColC08 As Integer = 10
    Public Const ItemColC10 As Integer = 11
    Public Const ItemColC05 As Integer = 12
    Public Const ItemColC05Name As Integer = 13
    Public Const ItemColkindid As Integer = 14
    Public Const ItemColstaffp As Integer = 15
    Public Const ItemColC11 As Integer = 16
    Public Const ItemColC12 As Integer = 17
    Public Const ItemColC13 As Integer = 18
    Public Const ItemColC16 As Integer = 21
    Public Const ItemColA03 As Integer = 22
    Public Const ItemColFlag As Integer = 23

    Public Const ItemColC17 As Integer = 24
    Public Const ItemColC17List As Integer = 25
    Public Const ItemColINV As Integer = 26
    Public Const ItemColPur As Integer = 27
    Public Const ItemColOrd As Integer = 28
    Public Const ItemColC02Old As Integer = 37
    Public Const ItemColDefAmt As Integer = 29 'Def Amt

    Public Const ItemColC19 As Integer = 30
    Public Const ItemColC20 As Integer = 31
    Public Const ItemColC21 As Integer = 32
    Public Const ItemColC22 As Integer = 33
    Public Const ItemColC23 As Integer = 34
    Public Const ItemColC24 As Integer = 35
    Public Const ItemColC25 As Integer = 36
    Public Const ItemColfree As Integer = 38

    ''' <summary>
    ''' Warehouse code that Load sets from PuWarehouse; ShowGrid2 passes it to Ft_TBB5_A01C01 to
    ''' choose the source of the inv, ord and pur columns, so it must be set before the first
    ''' ShowGrid2 call.
    ''' </summary>
    Dim dx_house As String = ""
    Dim dx_house_name As String = ""
    ''' <summary>
    ''' Reset to 0 just before grid_load_pic loads item images into DataGridView2.
    ''' </summary>
    Dim load_pic_x As Integer = 0
    Dim myTop As Integer
    Dim myLeft As Integer
    Dim myDataNO As String = ""
    ''' <summary>
    ''' myleOK is what gHelp returns and is cleared before the dialog opens. myleDel makes ShowGrid1
    ''' and ShowGrid2 read the TBB010D, TBB011D and TBB011GRD tables instead of TBB010, TBB011 and
    ''' TBB011GR.
    ''' </summary>
    Dim myleOK As Boolean = False
    Dim myleDel As Boolean = False

    ''' <summary>
    ''' Stores the document number that every query here filters on, along with the position
    ''' arguments, then shows the form modally. When the dialog closes it returns myleOK. If showing
    ''' the form throws, it returns False and the exception is not raised to the caller.
    ''' </summary>
    Public Function gHelp(ByVal s單號 As String, ByVal intTop As Integer, ByVal intLeft As Integer) As Boolean
        sNO = s單號
        myTop = intTop
        myLeft = intLeft

        Try
            myleOK = False
            ' ShowDialog blocks until the form closes, and Load runs inside it, so sNO has to be
            ' assigned before this call.
            Me.ShowDialog()
            Return myleOK
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub frmDailySaleLogData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title gets the form name in brackets in front of it when titletype is true, and is
        ' empty before the translated caption otherwise.
        Me.Text = IIf(titletype, "[" + Me.Name + "]", "") & fw("資料顯示")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)

        ' Set before subShowData, because ShowGrid2 builds its stock join from dx_house.
        dx_house = PuWarehouse '預設主倉
        dx_house_name = PuWarehouse_Name '預設主倉

        Call subShowData(True, False)

        ' When the store sale type is B and PuC110 is A, the service grid is hidden. The product
        ' grid moves up to its top and takes the combined height, so only product lines show.
        If puStoreSaleType = "B" And PuC110 = "A" Then DataGridView2.Height = DataGridView1.Height + DataGridView2.Height : DataGridView1.Visible = False : DataGridView2.Top = DataGridView1.Top

        '灰色 txtNO~txtText6 為白色底 無法讀取 才有顏色  其他為設定
        Me.Txt9SC02.ReadOnly = True : Me.Txt9SC02.BackColor = LockColor
        Me.Txt9SC03.BackColor = UnLockColor
        Me.TxtC02.ReadOnly = True : Me.TxtC08.ReadOnly = True : Me.TxtC09.ReadOnly = True : Me.TxtC14.ReadOnly = True
        Me.TxtC02.BackColor = LockColor : Me.TxtC08.BackColor = LockColor : Me.TxtC09.BackColor = LockColor : Me.TxtC14.BackColor = LockColor

    End Sub
    '產生datagridview
    Private Sub ShowGrid()
        ' ShowGrid1 must finish first, because the TBB010_C22 check and the first getGVHeadSum
        ' call read mydt2.
        Call ShowGrid1()
        Call ShowGrid2()

        '檢查欄位
        If Ck_C22 = False Then
            Dim myStr As String = ""
            If TBB010_C22(mydt2, myStr, AdoConn1) = True Then
                If myStr = "OK" Then Ck_C22 = True
            End If
        End If
        ' The heads are summed over the service grid's quantity column (ColC22) and the product
        ' grid's quantity column (ItemColC02).
        getGVHeadSum(Me.DataGridView1, mydt2, False, ColC01, ColC01Name, ColC22, False, Nothing, False)
        getGVHeadSum(Me.DataGridView2, mydt3, True, ItemColC01, ItemColC01Name, ItemColC02, False, Nothing, False)

    End Sub

    Private Sub ShowGrid1()
        'DL單
        Dim intI As Integer
        Dim myrow As DataRow
        Dim strSql As String
        Dim mytb As String = "TBB010"

        ' Chooses the deleted-document table; the joins and filters stay the same either way.
        If myleDel = True Then
            mytb = "TBB010D"
        Else
            mytb = "TBB010"
        End If

        strSql = "select 'DL' as G1D,"
        strSql = strSql + " rtrim(a.C01) as C01,b.C01 as C01Name,a.C02,a.C03,"
        strSql = strSql + " a.C07,a.C09,a.C10,a.C15,c.C01 as C15Name,a.C17,a.C04,"
        strSql = strSql + MLogin.Ft_IIF("d.C27=''", "d.C02", "d.C27") + " as C04Name,"  'C04Nme 為了過舊資料 5.1版有C27 4.9版只有C02
        strSql = strSql + " a.C18,a.C19,a.C20,a.C21,a.C22,a.C23,a.A03,"
        ' Builds C43 as the integer of TBA015.C43 turned into text, joined to the translated count
        ' suffix; for example 3 becomes "3筆". The column is shown only when PuC778 is A.
        strSql &= "a.C14 as G1Flag," + "b.C02 as DefAmt," + Ft_Cstr(Ft_Cint("b.C43")) + "+" & SqlInsert(fw("筆"), False) & " as C43"

        strSql = strSql + " from (((" + mytb + " a left join TBA015 b on a.C01=b.A01) "
        strSql = strSql + " left join TBA151 c on a.C15=c.A01)"
        strSql = strSql + " left join TBA007 d on a.C04=d.A01)"
        ' Doubling single quotes keeps the number inside its SQL literal; for example O'B becomes
        ' 'O''B'.
        strSql = strSql + " where a.A01='" + Replace(sNO, "'", "''") + "'"
        strSql = strSql + " and a.A02='A'"
        ' Only lines with an empty C24 and A02 = 'A' are listed.
        strSql = strSql + " and a.C24=''"
        strSql = strSql + " order by a.C20"

        ' Clear drops the previous rows but keeps the columns, so a refill on a later refresh
        ' lands in the same schema.
        mydt2.Clear()

        AdoConn1.objCmd.CommandText = strSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(mydt2)

        ' The placeholder fills every selected column so the fixed column indexes and the sum
        ' routine still find all their fields. It shows zero price and amount, 100 percent
        ' discount and a quantity of 1.
        If mydt2.Rows.Count <= 0 Then
            '在沒有任何資料時 開一新的空白列 讓使用者可以輸入新項目資料

            myrow = mydt2.NewRow()

            myrow("G1D") = "DL"
            myrow("C01") = ""
            myrow("C01Name") = ""

            myrow("C02") = 0
            myrow("C03") = 0

            myrow("C07") = 100
            myrow("C09") = ""
            myrow("C10") = ""
            myrow("C15") = ""
            myrow("C15Name") = ""
            myrow("C17") = ""
            myrow("C04") = ""
            myrow("C04Name") = ""
            myrow("C18") = ""
            myrow("C19") = ""
            myrow("C20") = ctime4(0, "")
            myrow("C21") = 0
            myrow("C22") = 1 '時間
            myrow("C23") = 0
            myrow("A03") = 0

            myrow("G1Flag") = ""
            myrow("DefAmt") = 0
            myrow("C43") = "0筆" '部分折扣

            mydt2.Rows.Add(myrow)
        End If
        ' The rows are sorted by service time C20 and then line number A03. ToTable copies them
        ' into a new table in that order, and the grid is bound to that copy. The per-column
        ' NotSortable setting below keeps this order on screen.
        mydt2.DefaultView.Sort = "C20,A03"
        mydt2 = mydt2.DefaultView.ToTable
        DataGridView1.DataSource = mydt2

        With DataGridView1
            ' Headers are renamed only while Tag is empty, before fw_gridhand is applied to the
            ' grid.
            If .Tag = "" Then
                '表示第一次使用時，要將欄位抬頭重新命名
                .Columns(0).HeaderText = "+" : .Columns(ColC01).HeaderText = "服務" : .Columns(ColC01Name).HeaderText = "名稱"
                .Columns(ColC02).HeaderText = "單價" : .Columns(ColC03).HeaderText = "金額" : .Columns(ColC07).HeaderText = "折%"
                .Columns(ColC09).HeaderText = "科目"
                .Columns(ColC10).HeaderText = "歸屬卡" : .Columns(ColC15).HeaderText = "回數券" : .Columns(ColC15Name).HeaderText = "出示回數券"
                .Columns(ColC17).HeaderText = "抵扣代號" : .Columns(ColC04).HeaderText = "服務員" : .Columns(ColC04Name).HeaderText = "服務員"
                .Columns(ColC22).HeaderText = "數量"
                .Columns(ColFlag).HeaderText = "摘要"
                .Columns(ColC43).Visible = False
                fw_gridhand(Me.DataGridView1)
            End If
            ' Set outside the Tag check, so the summary font is applied again on every refresh.
            .Columns(ColFlag).DefaultCellStyle.Font = New System.Drawing.Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        End With
        Dim myWidth As Int16
        ' Width is split into ninths after reserving 55 pixels and then truncated. For example, a
        ' width of 955 gives 100, so the name column becomes 3 × 100 + 20 = 320.
        myWidth = Int(((DataGridView1.Width - 55) / 9))

        With DataGridView1
            ' ItemColC17List is used here as a plain number, so the row header is 25 pixels wide.
            .RowHeadersWidth = ItemColC17List
            'Col0 
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            'Col1
            .Columns(ColC01).Width = 50

            'Col2
            .Columns(ColC01Name).Width = RoundS(myWidth * 3, 0) + 20
            'Col3~6 
            .Columns(ColC02).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : .Columns(ColC03).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ColC07).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : .Columns(ColC09).Visible = False

            .Columns(ColC10).Visible = False : .Columns(ColC15).Visible = False : .Columns(ColC15Name).Visible = False : .Columns(ColC17).Visible = False
            .Columns(ColC04).Visible = False : .Columns(ColC04Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            'Col10 ~Col21 Hidden
            .Columns(ColC18).Visible = False : .Columns(ColC19).Visible = False : .Columns(ColC20).Visible = False : .Columns(ColDefAmt).Visible = False
            .Columns(ColC22).Visible = True : .Columns(ColC22).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells '數量

            .Columns(ColC23).Visible = False '系統產生
            .Columns(ColA03).Visible = False : .Columns(ColFlag).Visible = False '項次
            .Columns(ColDefAmt).Visible = False
            ' C21 has no constant and is hidden by name.
            .Columns("C21").Visible = False
            ' Each column is made unsortable. The price, amount and discount columns get the
            ' shared numeric format, right-aligned. The quantity column shows one decimal when
            ' PuC700 is A and uses the shared format otherwise.
            For intI = 0 To .ColumnCount - 1
                .Columns(intI).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case intI
                    '日期時間不需要加計欄位 其他先加上 再拿掉比較慢
                    Case ColC02, ColC03, ColC07
                        .Columns(intI).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(intI).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case ColC22
                        If PuC700 = "A" Then
                            .Columns(intI).DefaultCellStyle.Format = "##,##0.0"
                        Else
                            .Columns(intI).DefaultCellStyle.Format = PubNumericGrid
                        End If
                        .Columns(intI).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
            Next
            ' Runs after the Tag block, so PuC778 decides C43's final visibility.
            If PuC778 = "A" Then
                .Columns(ColC43).Visible = True
            Else
                .Columns(ColC43).Visible = False
            End If
            ' The "+" marker column is hidden last, after its auto-size setting.
            .Columns(0).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Lists the product lines as a union of two queries. Ordinary lines come from TBB011 with an
    ''' empty C17. Combination-item components come from TBB011GR with a non-empty C17, and their
    ''' C17 is replaced by the literal 組合品. Both halves must select the same columns in the same
    ''' order, or the union and the ItemCol indexes break.
    ''' </summary>
    Private Sub ShowGrid2()

        Dim intI As Integer
        Dim myrow As DataRow
        Dim mydt As New DataTable
        Dim mytable, mytable1 As String

        Dim myBuilder As New System.Text.StringBuilder
        mytable = ""
        mytable1 = ""

        If myleDel = True Then
            mytable = "TBB011D"
            mytable1 = "TBB011GRD"
        Else
            mytable = "TBB011"
            mytable1 = "TBB011GR"
        End If
        myBuilder.Clear()
        myBuilder.AppendLine("select 'DL' as G2D,")
        myBuilder.AppendLine(Ft_ImageCol + " as G2Image,")
        myBuilder.AppendLine("rtrim(a.C01) as C01,rtrim(b.C01) as C01Name,")
        myBuilder.AppendLine("a.C02,")
        ' Gives an empty unit when the item has no matching TBA105 row.
        myBuilder.AppendLine(Ft_IIF_Isnull("x.C01", "''") + " as Unit,") '單位
        myBuilder.AppendLine("a.C03, a.C04,")
        myBuilder.AppendLine("a.C06,a.C07,a.C08,a.C10,a.C05,")
        ' The staff name comes from TBA007.C27, or from C02 when C27 is empty.
        myBuilder.AppendLine(Ft_IIF("c.C27=''", "c.C02", "c.C27") + " as C05Name,")
        myBuilder.AppendLine("b.C04" + " as kindid," + "b.C06 as staffp,")
        myBuilder.AppendLine("a.C11,a.C12,a.C13,a.C14,a.C15,a.C16,a.A03,")
        myBuilder.AppendLine("a.C18 as G2Flag,")
        myBuilder.AppendLine("a.C17,'' as C17List,")
        myBuilder.AppendLine("d.C01 as inv,d.C03 as ord,d.C04 as pur,")
        myBuilder.AppendLine("b.C09" + " as DefAmt,a.C19,a.C20,a.C21,a.C22,a.C23,a.C24,a.C25,a.C02 as C02Old,b.C59 as free")
        myBuilder.AppendLine("From (((" + mytable + " a left join TBA011 b on a.C01=b.A01)")
        myBuilder.AppendLine("left join TBA105 x on b.C07=x.A01)")
        myBuilder.AppendLine("left join TBA007 c on a.C05=c.A01)")
        ' The stock, order and purchase figures come from the source returned for dx_house. The
        ' second argument is False here and True in the combination-item half.
        myBuilder.AppendLine("left join " & Ft_TBB5_A01C01(dx_house, False) & " d on a.C01=d.A01")
        myBuilder.AppendLine("Where a.A01='" + Replace(sNO, "'", "''") + "' ")
        myBuilder.AppendLine("and a.A02='A' ")
        ' This filter and the matching "<>''" filter in the second half put each line into exactly
        ' one branch, with nulls counted as empty.
        myBuilder.AppendLine("and " + MLogin.Ft_IIF_Isnull("a.C17", "''") + "=''")
        myBuilder.AppendLine("union all")
        myBuilder.AppendLine("select 'DL' as G2D,")
        myBuilder.AppendLine(Ft_ImageCol + " as G2Image,")
        myBuilder.AppendLine("rtrim(a.C01) as C01,rtrim(b.C01) as C01Name,")
        myBuilder.AppendLine("a.C02,")
        myBuilder.AppendLine(MLogin.Ft_IIF_Isnull("x.C01", "''") + " as Unit,")
        myBuilder.AppendLine("a.C03, a.C04,")
        myBuilder.AppendLine("a.C06,a.C07,a.C08,a.C10,a.C05,")
        myBuilder.AppendLine(MLogin.Ft_IIF("c.C27=''", "c.C02", "c.C27") + " as C05Name,")
        myBuilder.AppendLine("b.C04" + " as kindid," + "b.C06 as staffp,")
        myBuilder.AppendLine("a.C11,a.C12,a.C13,a.C14,a.C15,a.C16,a.A03,")
        myBuilder.AppendLine("a.C18 as G2Flag,")
        ' The combination marker is a fixed literal, so the grid shows the same text for every
        ' component row.
        myBuilder.AppendLine("'組合品' as C17,'' as C17List,")
        myBuilder.AppendLine("d.C01 as inv,d.C03 as ord,d.C04 as pur,")
        myBuilder.AppendLine("b.C09" + " as DefAmt,a.C19,a.C20,a.C21,a.C22,a.C23,a.C24,a.C25,a.C02 as C02Old,b.C59 as free")
        myBuilder.AppendLine("From (((" + mytable1 + " a left join TBA011 b on a.C01=b.A01)")
        myBuilder.AppendLine("left join TBA105 x on b.C07=x.A01)")
        myBuilder.AppendLine("left join TBA007 c on a.C05=c.A01)")
        myBuilder.AppendLine("left join " & Ft_TBB5_A01C01(dx_house, True) & " d on a.C01=d.A01")
        myBuilder.AppendLine("Where a.A01='" + Replace(sNO, "'", "''") + "' ")
        myBuilder.AppendLine("and a.A02='A' ")
        myBuilder.AppendLine("and " + MLogin.Ft_IIF_Isnull("a.C17", "''") + "<>''")
        ' This ORDER BY sorts the whole union by C13. The table is sorted again afterwards by C13
        ' and then A03.
        myBuilder.AppendLine("order by a.C13")

        Me.mydt3.Clear()
        AdoConn1.objCmd.CommandText = myBuilder.ToString
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(Me.mydt3)

        ' As in ShowGrid1, the placeholder gives every column a value so the indexes and the sum
        ' routine still work. It shows zero quantity and price and 100 percent discount.
        If Me.mydt3.Rows.Count <= 0 Then
            '在沒有任何資料時 開一新的空白列 讓使用者可以輸入新項目資料

            myrow = Me.mydt3.NewRow()
            myrow("G2D") = "DL"
            myrow("G2Image") = Nothing
            myrow("C01") = ""
            myrow("C01Name") = ""
            myrow("C02") = 0
            myrow("Unit") = ""
            myrow("C03") = 0
            myrow("C04") = 0
            myrow("C06") = 100
            myrow("C07") = ""
            myrow("C08") = ""
            myrow("C10") = ""
            myrow("C05") = ""
            myrow("C05Name") = ""
            myrow("kindid") = "" '商品分類
            myrow("staffp") = 0 '員工價
            myrow("C11") = "" '販售員
            myrow("C12") = "" '服務員
            myrow("C13") = ctime4(0, "")
            myrow("C14") = 0 '使用時間 
            myrow("C15") = 0 '時間
            myrow("C16") = 0 '建立資料
            myrow("A03") = 0 '項次
            myrow("G2Flag") = ""
            myrow("C17") = ""
            myrow("C17List") = ""
            myrow("inv") = 0 '庫存
            myrow("ord") = 0 '訂貨量
            myrow("pur") = 0 '採購量
            myrow("DefAmt") = 0 '銷售預設數量
            myrow("C19") = ""
            myrow("C20") = ""
            myrow("C21") = ""
            myrow("C22") = ""
            myrow("C23") = ""
            myrow("C24") = 0
            myrow("C25") = 0
            Me.mydt3.Rows.Add(myrow)
        End If
        ' After ToTable the grid is bound to a new table in C13, A03 order, and this copy is what
        ' mydt3 refers to afterwards.
        Me.mydt3.DefaultView.Sort = "C13,A03"
        Me.mydt3 = Me.mydt3.DefaultView.ToTable
        DataGridView2.DataSource = Me.mydt3

        With DataGridView2
            If .Tag = "" Then
                .Columns(ItemColDL).HeaderText = "+" : .Columns(ItemColImage).HeaderText = "商品" : .Columns(ItemColC01).HeaderText = "代碼"
                .Columns(ItemColC01Name).HeaderText = "名稱" : .Columns(ItemColC02).HeaderText = "數量" : .Columns(ItemColUnit).HeaderText = "單位"
                .Columns(ItemColC03).HeaderText = "單價" : .Columns(ItemColC04).HeaderText = "金額" : .Columns(ItemColC06).HeaderText = "折%"
                .Columns(ItemColC07).HeaderText = "科目" : .Columns(ItemColC08).HeaderText = "歸屬卡" : .Columns(ItemColC10).HeaderText = "回數券代號"
                .Columns(ItemColC05).HeaderText = "販售員" : .Columns(ItemColC05Name).HeaderText = "服務員" : .Columns(ItemColkindid).HeaderText = "商品分類"
                .Columns(ItemColstaffp).HeaderText = "員工價"
                .Columns(ItemColFlag).HeaderText = "摘要" : .Columns(ItemColFlag).DefaultCellStyle.Font = New System.Drawing.Font(PrintFont, 9, FontStyle.Regular, GraphicsUnit.Point, 0)
                .Columns(ItemColC17).HeaderText = "組合品"
                .Columns(ItemColC17List).HeaderText = "明細"
                fw_gridhand(Me.DataGridView2)
            End If
        End With
        Dim myWidth As Int16
        ' Same width split as the service grid, but in sevenths. A width of 755 gives 100 and a
        ' name column of 320.
        myWidth = Int(((DataGridView2.Width - 55) / 7))
        With DataGridView2
            .RowHeadersWidth = ItemColC17List

            'Col0
            .Columns(ItemColDL).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            'Col1 
            .Columns(ItemColImage).Visible = False

            'Col2
            .Columns(ItemColC01).Visible = False
            'Col3
            .Columns(ItemColC01Name).Width = RoundS(myWidth * 3, 0) + 20
            'Col4~8
            .Columns(ItemColC02).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : .Columns(ItemColUnit).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC03).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : .Columns(ItemColC04).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC06).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            'Col9~23 Hidden
            .Columns(ItemColC07).Visible = False : .Columns(ItemColC08).Visible = False : .Columns(ItemColC10).Visible = False
            .Columns(ItemColkindid).Visible = False : .Columns(ItemColstaffp).Visible = False : .Columns(ItemColC05).Visible = False : .Columns(ItemColC05Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(ItemColC11).Visible = False
            .Columns(ItemColC12).Visible = False
            .Columns(ItemColC13).Visible = False
            ' C14 and C15 have no constants and are hidden by name.
            .Columns("C14").Visible = False
            .Columns("C15").Visible = False
            .Columns(ItemColC16).Visible = False
            .Columns(ItemColA03).Visible = False
            .Columns(ItemColFlag).Visible = False


            .Columns(ItemColC17).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns(ItemColC17List).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells '組合品明細
            .Columns(ItemColINV).Visible = False
            .Columns(ItemColOrd).Visible = False
            .Columns(ItemColPur).Visible = False
            .Columns(ItemColC17List).Visible = False
            .Columns(ItemColDefAmt).Visible = False

            .Columns(ItemColC19).Visible = False : .Columns(ItemColC20).Visible = False : .Columns(ItemColC21).Visible = False : .Columns(ItemColC22).Visible = False
            .Columns(ItemColC23).Visible = False : .Columns(ItemColC24).Visible = False : .Columns(ItemColC25).Visible = False : .Columns(ItemColC02Old).Visible = False
            ' The unit column is hidden when PuC101 is B.
            If PuC101 = "B" Then .Columns(ItemColUnit).Visible = False

            ' Sorting is disabled so the ToTable order stays. The quantity, price, amount and
            ' discount columns use the numeric format and are centred.
            For intI = 0 To .ColumnCount - 1
                .Columns(intI).SortMode = DataGridViewColumnSortMode.NotSortable
                Select Case intI
                    '日期時間不需要加計欄位 其他先加上 再拿掉比較慢
                    Case ItemColC02, ItemColC03, ItemColC04, ItemColC06
                        .Columns(intI).DefaultCellStyle.Format = PubNumericGrid
                        .Columns(intI).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select
            Next
            ' The combination-item column shows only when PuC703 is A, overriding its auto-size
            ' setting above.
            If PuC703 = "A" Then
                .Columns(ItemColC17).Visible = True
            Else
                .Columns(ItemColC17).Visible = False
            End If
            .Columns(ItemColDL).Visible = False
            .Columns(ItemColfree).Visible = False
            ' When item images are enabled, the image column's width depends on where the grid
            ' sits. It uses PuBigImageHight when the grid is at Y = 55 and 60 otherwise. Images
            ' are then loaded for each row, keyed by item code C01.
            If PubItemImageShow Then
                .Columns(ItemColImage).Visible = True
                '無法用.columns(1).width=true 改寫成如下
                If DataGridView2.Location.Y = 55 Then
                    .Columns(ItemColImage).Width = PuBigImageHight
                Else
                    .Columns(ItemColImage).Width = 60
                End If

                load_pic_x = 0
                grid_load_pic(DataGridView2, mydt3, 1, 15, "C01")

            End If
        End With

    End Sub

    ''' <summary>
    ''' Marks the document as handled. A count on TBB009S decides between updating the existing row
    ''' and inserting a new one. Either way C02 becomes "Y", C03 takes the trimmed remark, C08 takes
    ''' Cdays() and C10 takes the login ID. A new row also gets A02 = 'A' and C01 = Cdays(). On
    ''' success it reloads the form. Any failure is shown in a message box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sSql As New System.Text.StringBuilder
        Dim mydt As New DataTable

        Try

            '即時確認
            sSql.Clear()
            sSql.AppendLine("select Count(*) from TBB009S")
            sSql.AppendLine(String.Format("where A01={0}", SqlInsert(sNO, False)))
            ' GetData returns the count as text, so "0" means no status row exists yet.
            If AdoConn1.GetData(AdoConn1, sSql.ToString, False) <> "0" Then
                sSql.Clear()
                sSql.AppendLine("update TBB009S set")
                sSql.AppendLine(String.Format("C02={0}", SqlInsert("Y", False)))
                sSql.AppendLine(String.Format(",C03={0}", SqlInsert(Txt9SC03.Text.Trim, False)))
                sSql.AppendLine(String.Format(",C08={0}", SqlInsert(Cdays(), False)))
                sSql.AppendLine(String.Format(",C10={0}", SqlInsert(PubLoginID, False)))
                sSql.AppendLine(String.Format("where A01={0}", SqlInsert(sNO, False)))
            Else
                sSql.Clear()
                sSql.AppendLine("insert into TBB009S(A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10) values(")
                sSql.AppendLine(String.Format("{0},", SqlInsert(sNO, False)))
                sSql.AppendLine(String.Format("{0},", SqlInsert("A", False)))
                sSql.AppendLine(String.Format("{0},", SqlInsert(Cdays(), False)))
                sSql.AppendLine(String.Format("{0},", SqlInsert("Y", False)))
                sSql.AppendLine(String.Format("{0},", SqlInsert(Txt9SC03.Text.Trim, False)))
                sSql.AppendLine(String.Format("{0},", SqlInsert("", False)))
                sSql.AppendLine(String.Format("{0},", SqlInsert("", False)))
                ' This is the only value passed with True as SqlInsert's second argument, for
                ' column C06.
                sSql.AppendLine(String.Format("{0},", SqlInsert("", True)))
                sSql.AppendLine(String.Format("{0},", SqlInsert(Cdays(), False)))
                sSql.AppendLine(String.Format("{0},", SqlInsert("", False)))
                sSql.AppendLine(String.Format("{0},", SqlInsert(PubLoginID, False)))
                sSql.AppendLine(String.Format("{0})", SqlInsert("", False)))
            End If

            AdoConn1.objCmd.CommandText = sSql.ToString
            ' Runs on the shared command object whose text was just replaced. The other queries in
            ' this form reuse this same object.
            AdoConn1.objCmd.ExecuteNonQuery()

            MsgBox_fw("確定完成", MsgBoxStyle.OkOnly, "")
            ' Reloading makes the status box show 已處理 followed by C01, and redraws both grids.
            subShowData(True, False)
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty DataError handler stops the grid from showing its default error dialog when a cell
    ''' value cannot be displayed, such as a blank placeholder value.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView2.DataError

    End Sub
    ''' <summary>
    ''' Fills the header boxes from the document's TBB009 row joined to TBA037 on C04, then fills
    ''' the status and remark from TBB009S. The document row must exist, because Rows(0) is read
    ''' without a count check. Passing False for OpBoolShowGrid refreshes only these boxes and
    ''' leaves the grids as they are.
    ''' </summary>
    Public Sub subShowData(Optional OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        Dim sSql As String = ""
        Dim mydt As New DataTable
        Dim dt As New DataTable
        sSql = " select b.C02,b.C08,b.C09,b.C14"
        sSql += " from TBB009 a left join TBA037 b on a.C04=b.A01"
        sSql += " where a.A01={0} and a.A02={1}"
        sSql = String.Format(sSql, SqlInsert(sNO, False), SqlInsert("A", False))
        AdoConn1.objCmd.CommandText = sSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt)

        ' Appending "" turns a DBNull from the left join into an empty string before Trim.
        TxtC02.Text = Trim(dt.Rows(0)("C02") & "")
        TxtC08.Text = Trim(dt.Rows(0)("C08") & "")
        TxtC09.Text = Trim(dt.Rows(0)("C09") & "")
        TxtC14.Text = Trim(dt.Rows(0)("C14") & "")

        ' Reset removes the columns as well as the rows, so the next Fill builds the TBB009S
        ' schema in place of the header query's.
        dt.Reset()
        sSql = "select * from TBB009S where A01='" + Replace(sNO, "'", "''") + "' and A02='A' "
        AdoConn1.objCmd.CommandText = sSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dt)

        If dt.Rows.Count > 0 Then
            ' A status row counts as handled only when C02 is "Y". In that case the box shows 已處理
            ' followed by the C01 date that Button1 writes on insert.
            If Trim(dt.Rows(0)("C02")) = "Y" Then
                Txt9SC02.Text = "已處理" & dt.Rows(0)("C01").ToString.Trim
            Else
                Txt9SC02.Text = "未處理"
            End If
            Txt9SC03.Text = dt.Rows(0)("C03").ToString.Trim

        Else
            ' With no status row, the remark box keeps whatever text it already has.
            Txt9SC02.Text = "未處理"
        End If
        mydt.Dispose()

        If OpBoolShowGrid Then ShowGrid()

    End Sub

    ''' <summary>
    ''' Opens a message form showing the TxtC08 text, and does nothing when that text is blank.
    ''' </summary>
    Private Sub LKT1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKT1.LinkClicked
        If TxtC08.Text.Trim = "" Then Exit Sub
        Dim x As New frmMsgIn
        x.Owner = Me
        x.TxtC08.Text = TxtC08.Text
        x.ShowDialog()
    End Sub
    Private Sub LKT2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKT2.LinkClicked
        If TxtC09.Text.Trim = "" Then Exit Sub
        Dim x As New frmMsgIn
        x.Owner = Me
        ' The TxtC09 text goes into the same TxtC08 box on the message form that LKT1 uses.
        x.TxtC08.Text = TxtC09.Text
        x.ShowDialog()
    End Sub
    Private Sub LKE1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKE1.LinkClicked
        ' The email check does not trim, so text made only of spaces passes it and opens the mail
        ' form.
        If TxtC14.Text = "" Then
            MsgBox_fw(fw("請輸入顧客Email") + strNewLine2 + fw("即可在此處使用Email聯絡顧客"), MsgBoxStyle.OkOnly, "")
        Else
            Dim SMail As New frmSMailMsg
            SMail.Owner = Me
            ' Passes the document number and kind "4" under the 顧客通知 subject to the mail form's
            ' own gHelp.
            SMail.gHelp(sNO, "4", "顧客通知", True, False, "xls", "", "")
        End If

    End Sub

End Class
