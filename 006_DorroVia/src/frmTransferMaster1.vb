' Adds item rows to the transfer grid table mydt2 from item codes, taken either from column "A" of
' a DataTable or from a string array. Each add routine builds one SQL query that joins TBA011 with
' unit, stock and warehouse subqueries for the two warehouses chosen in ComboC02 and ComboC03, and
' fills a keyed DataTable. It then walks the inputs from last to first, inserting each found code
' at one fixed index. That index is the first row with a blank C01, or the end of the table.
' Because each insert lands at the same index, the new rows keep input order. cmdAdd_Click resets
' the header fields and sets myDataFlag, and the add routines read mydt2 and both combo
' selections, which must already hold values.
Partial Public Class frmTransferMaster1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing rows for the transfer lines. Columns G1D, C01, C01Name, C02, outLoca, inLoca, MC02,
    ''' MC03, Unit and the rest are written by name, so mydt2 must already have all of them.
    ''' </summary>
    Private mydt2 As DataTable
    ''' <summary>
    ''' Set to 1 when cmdAdd_Click succeeds and reset to 0 when it fails.
    ''' </summary>
    Private myDataFlag As Short

    Friend WithEvents TxtC06 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Grid columns whose names match the mydt2 column keys filled by the add routines below.
    ''' </summary>
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MC02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MC03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents outLoca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents inLoca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnR As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A02 As System.Windows.Forms.DataGridViewTextBoxColumn

    Public Sub SaleCodeAdd_TraMas(ByRef refdt As DataTable)
        Dim aa, bb As String
        Dim i, j As Integer
        Dim dtS As New DataTable
        Dim aRet As String = ""
        Dim dtP As New DataTable
        Dim row_index As Integer
        Dim tmp5 As String = ""
        ' Builds the comma-separated IN list from column "A", skipping blank codes; each value
        ' goes in as SqlInsert returns it.
        For i = refdt.Rows.Count - 1 To 0 Step -1
            If Trim(refdt.Rows(i)("A")) <> "" Then
                ' An empty aRet means this is the first entry, so no comma is put before it; two
                ' codes give "v1,v2".
                If aRet.Trim = "" Then
                    aRet &= String.Format("{0}", SqlInsert(refdt.Rows(i)("A"), False))
                Else
                    aRet &= String.Format(",{0}", SqlInsert(refdt.Rows(i)("A"), False))
                End If
            End If
        Next
        If aRet.Trim <> "" Then
            aa = " select a.A01,a.C01,b.C01 as Ws1,c.C01 as Ws2,"
            ' Ft_IIF_Isnull wraps x.C01, the TBA105 value reached through a.C07, and the result is
            ' aliased Unit.
            aa &= Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C51 as 組合品"
            aa &= ",e.C01 as outLoca,f.C01 as inLoca"
            ' The five opening parentheses close once after each of the five joins; adding a join
            ' needs another parenthesis here.
            aa &= " From (((((TBA011 a "
            aa &= " left join TBA105 x on a.C07=x.A01)"
            ' {0} appears three times and always takes the same code list; {1} is the ComboC02
            ' warehouse and {2} the ComboC03 warehouse, filling Ws1 and Ws2.
            aa &= "left join (select A01,A03,C01 from TBB005 where A01 in ({0}) and A03={1}) b on a.A01=b.A01)"
            aa &= "left join (select A01,A03,C01 from TBB005 where A01 in ({0}) and A03={2}) c on a.A01=c.A01)"
            aa &= " left join " & FT_TB20C_WH_GP(ComboC02.SelectedValue) & " e on a.A01=e.A01)"
            aa &= " left join " & FT_TB20C_WH_GP(ComboC03.SelectedValue) & " f on a.A01=f.A01)"

            aa &= " where a.A01 in ({0}) "
            ' The whole text, including the FT_TB20C_WH_GP fragments, passes through
            ' String.Format, so any brace in those fragments would be read as a placeholder.
            aa = String.Format(aa, aRet, SqlInsert(ComboC02.SelectedValue, False), SqlInsert(ComboC03.SelectedValue, False))
            ' The shared AdoConn1 command and adapter are reused, so this call replaces whatever
            ' command text they held before.
            AdoConn1.objCmd.CommandText = aa
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtS)

            ' Finds the insertion point: the first row whose C01 is blank, or one past the last
            ' row when none is blank.
            Dim row_index2 As Integer = 0
            Dim is_NewLine = False
            For i = 0 To mydt2.Rows.Count - 1
                If mydt2.Rows(i)("C01").ToString.Trim = "" Then
                    is_NewLine = True
                    row_index2 = i
                    Exit For
                End If
            Next
            If is_NewLine = False Then row_index2 = mydt2.Rows.Count

            ' The bar advances once per source row, blanks included, so for 10 rows it ends at 10
            ' of a maximum of 11 and never overflows.
            ProgressBar1.Maximum = refdt.Rows.Count + 1
            ProgressBar1.Value = 0
            ' Keying on A01 lets Find look up each code directly; it needs A01 to be unique in
            ' dtS, or setting the key raises an exception.
            dtS.PrimaryKey = New DataColumn() {dtS.Columns("A01")}
            For i = refdt.Rows.Count - 1 To 0 Step -1
                If Trim(refdt.Rows(i)("A")) <> "" Then
                    ' Find returns Nothing for a code the query did not return, IndexOf then gives
                    ' -1, and that code is skipped.
                    row_index = dtS.Rows.IndexOf(dtS.Rows.Find(refdt.Rows(i)("A")))
                    ' Column F of the source row is passed through CDBL_X, kept as a String and
                    ' written to C02.
                    tmp5 = CDBL_X(refdt.Rows(i)("F"))
                    If row_index >= 0 Then
                        Dim nwR As DataRow = mydt2.NewRow()
                        nwR("G1D") = "DL"
                        nwR("C01") = Trim(dtS.Rows(row_index)("A01"))
                        nwR("C01Name") = Trim(dtS.Rows(row_index)("C01"))
                        nwR("C02") = tmp5
                        nwR("outLoca") = Trim(dtS.Rows(row_index)("outLoca"))
                        nwR("inLoca") = Trim(dtS.Rows(row_index)("inLoca"))
                        ' A left join with no TBB005 match yields DBNull, which IsNumeric rejects,
                        ' so MC02 and MC03 fall back to 0.
                        nwR("MC02") = IIf(IsNumeric(dtS.Rows(row_index)("Ws1")), dtS.Rows(row_index)("Ws1"), 0)
                        nwR("MC03") = IIf(IsNumeric(dtS.Rows(row_index)("Ws2")), dtS.Rows(row_index)("Ws2"), 0)
                        nwR("C03") = ""
                        nwR("Unit") = dtS.Rows(row_index)("Unit")
                        nwR("批號") = ""
                        nwR("有效日") = ""
                        nwR("GS3") = ""
                        nwR("GS4") = ""
                        nwR("批號2") = ""
                        nwR("有效日2") = ""
                        nwR("btnR") = fw("查詢")
                        nwR("G1Image") = Nothing
                        nwR("組合品") = dtS.Rows(row_index)("組合品")
                        nwR("A02") = 0
                        ' Inserting every row at the same index pushes earlier inserts down. With
                        ' the reversed loop, inputs P1, P2, P3 end up as P1, P2, P3 starting at
                        ' row_index2.
                        mydt2.Rows.InsertAt(nwR, row_index2)
                        If PubItemImageShow Then
                            ' Path is Apppath\Image\Item followed by the code, with no extension
                            ' added.
                            Dim fileCont As Object = Apppath & "\Image\Item" & mydt2.Rows(row_index2)("C01")
                            If My.Computer.FileSystem.FileExists(fileCont) Then
                                ' Reading the bytes into a MemoryStream means the image file
                                ' itself is not left open by Image.FromStream.
                                Dim fileBytes As Byte() = My.Computer.FileSystem.ReadAllBytes(fileCont)
                                Dim fileMemoryStream As New System.IO.MemoryStream(fileBytes)
                                ' Assumes grid row row_index2 is the row just inserted into mydt2
                                ' and that cell 1 holds the image.
                                DataGridView1.Rows(row_index2).Cells(1).Value = Image.FromStream(fileMemoryStream)
                            Else
                                DataGridView1.Rows(row_index2).Cells(1).Value = My.Resources.NotImages
                            End If
                        End If

                    End If
                End If
                ProgressBar1.Value += 1
                LabLoad.Text = ProgressBar1.Value & "/" & refdt.Rows.Count
                ' Yields to the message loop every fifth row so the progress label repaints.
                ' Events such as button clicks can run mid-loop here.
                If ProgressBar1.Value Mod 5 = 0 Then
                    Application.DoEvents()
                End If
            Next
            clstable(mydt2, "C01")
            set_salegrid_first_into(DataGridView1, "C01Name")

        End If
        ' Runs whether or not any code was valid, releasing the lookup table in both cases.
        dtS.Clear()
        dtS.Dispose()
    End Sub
    ''' <summary>
    ''' Adds rows for the codes in aRet with quantity indefQty. The batch and date values passed in
    ''' apply only to the first matched code processed, which is the last matched element of aRet.
    ''' </summary>
    Public Sub SaleCodeAdd(ByRef aRet() As String, Optional ByRef dtP As DataTable = Nothing, Optional ByVal bolInput As Boolean = False, Optional ByVal indefQty As Double = 1.0, Optional ByVal s批號 As String = "", Optional ByVal s有效日 As String = "", Optional ByVal sGS As String = "")
        Dim aa As String
        Dim i As Integer
        Dim dtS As New DataTable
        Dim AR_strIn As String = ""
        Dim row_index As Integer
        ' Every non-blank code is followed by a comma, and the trailing comma is removed below;
        ' {"A","","B"} becomes a two-entry list.
        For i = 0 To UBound(aRet)
            If aRet(i).Trim <> "" Then
                AR_strIn &= SqlInsert(aRet(i), False) & ","
            End If
        Next
        If AR_strIn.Trim <> "" Then
            AR_strIn = Strings.Left(AR_strIn, AR_strIn.Length - 1)
            aa = " select a.A01,a.C01,b.C01 as Ws1,c.C01 as Ws2,"
            aa &= Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C51 as 組合品"
            aa &= ",e.C01 as outLoca,f.C01 as inLoca"
            aa &= " From (((((TBA011 a "
            aa &= " left join TBA105 x on a.C07=x.A01)"
            aa &= "left join (select A01,A03,C01 from TBB005 where A01 in ({0}) and A03={1}) b on a.A01=b.A01)"
            aa &= "left join (select A01,A03,C01 from TBB005 where A01 in ({0}) and A03={2}) c on a.A01=c.A01)"

            aa &= " left join " & FT_TB20C_WH_GP(ComboC02.SelectedValue) & " e on a.A01=e.A01)"
            aa &= " left join " & FT_TB20C_WH_GP(ComboC03.SelectedValue) & " f on a.A01=f.A01)"

            aa &= " where a.A01 in ({0}) "
            aa = String.Format(aa, AR_strIn, SqlInsert(ComboC02.SelectedValue, False), SqlInsert(ComboC03.SelectedValue, False))
            AdoConn1.objCmd.CommandText = aa
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtS)

            Dim row_index2 As Integer = 0
            Dim is_NewLine = False
            For i = 0 To mydt2.Rows.Count - 1
                If mydt2.Rows(i)("C01").ToString.Trim = "" Then
                    is_NewLine = True
                    row_index2 = i
                    Exit For
                End If
            Next
            If is_NewLine = False Then row_index2 = mydt2.Rows.Count

            dtS.PrimaryKey = New DataColumn() {dtS.Columns("A01")}
            ' Walks aRet backwards so that the repeated inserts at row_index2 leave the rows in
            ' array order.
            For i = UBound(aRet) To 0 Step -1
                row_index = dtS.Rows.IndexOf(dtS.Rows.Find(aRet(i)))
                If row_index >= 0 Then
                    Dim nwR As DataRow = mydt2.NewRow()
                    nwR("G1D") = "DL"
                    nwR("C01") = Trim(dtS.Rows(row_index)("A01"))
                    nwR("C01Name") = Trim(dtS.Rows(row_index)("C01"))
                    ' indefQty defaults to 1.0, so a call with codes only adds rows with C02 = 1.
                    nwR("C02") = indefQty
                    nwR("outLoca") = Trim(dtS.Rows(row_index)("outLoca"))
                    nwR("inLoca") = Trim(dtS.Rows(row_index)("inLoca"))
                    nwR("MC02") = IIf(IsNumeric(dtS.Rows(row_index)("Ws1")), dtS.Rows(row_index)("Ws1"), 0)
                    nwR("MC03") = IIf(IsNumeric(dtS.Rows(row_index)("Ws2")), dtS.Rows(row_index)("Ws2"), 0)
                    nwR("C03") = ""
                    nwR("Unit") = dtS.Rows(row_index)("Unit")

                    ' The lookup runs only when publeB5GS is on and sGS, s批號 and s有效日 are all
                    ' blank. It passes the code, both warehouses and the quantity, and takes row 0
                    ' of the result only when the function returns True and rows exist. That row
                    ' also replaces the MC02 and MC03 values set from the main query.
                    If publeB5GS And sGS.Trim = "" And s批號.Trim = "" And s有效日.Trim = "" Then
                        Dim dtItemLOTAll As New DataTable
                        Dim item_lot As String = ""
                        If fun_GetItem_批號_有效日_調撥用(SqlInsert(dtS.Rows(row_index)("A01") & "", False), ComboC02.SelectedValue & "", ComboC03.SelectedValue & "", indefQty, dtItemLOTAll, item_lot) Then
                            If dtItemLOTAll.Rows.Count > 0 Then
                                s批號 = Trim(dtItemLOTAll.Rows(0)("A04")) : s有效日 = Trim(dtItemLOTAll.Rows(0)("A05"))
                                nwR("MC02") = IIf(IsNumeric(dtItemLOTAll.Rows(0)("Ws1")), dtItemLOTAll.Rows(0)("Ws1"), 0)
                                nwR("MC03") = IIf(IsNumeric(dtItemLOTAll.Rows(0)("Ws2")), dtItemLOTAll.Rows(0)("Ws2"), 0)
                            End If
                        End If
                    End If

                    nwR("批號") = s批號
                    nwR("有效日") = s有效日
                    nwR("GS3") = ""
                    nwR("GS4") = ""
                    ' The second batch and date columns start out equal to the first pair.
                    nwR("批號2") = s批號
                    nwR("有效日2") = s有效日
                    ' Clearing these ByVal copies does not touch the caller. Later codes get blank
                    ' values, or a lookup result when publeB5GS is on. For aRet {"X","Y"} with s批號
                    ' "L1", Y gets L1 and X gets blank.
                    sGS = ""
                    s批號 = ""
                    s有效日 = ""
                    nwR("btnR") = fw("查詢")
                    nwR("G1Image") = Nothing
                    nwR("組合品") = dtS.Rows(row_index)("組合品")
                    nwR("A02") = 0
                    mydt2.Rows.InsertAt(nwR, row_index2)
                    If PubItemImageShow Then
                        Dim fileCont As Object = Apppath & "\Image\Item" & mydt2.Rows(row_index2)("C01")
                        If My.Computer.FileSystem.FileExists(fileCont) Then
                            Dim fileBytes As Byte() = My.Computer.FileSystem.ReadAllBytes(fileCont)
                            Dim fileMemoryStream As New System.IO.MemoryStream(fileBytes)
                            DataGridView1.Rows(row_index2).Cells(1).Value = Image.FromStream(fileMemoryStream)
                        Else
                            DataGridView1.Rows(row_index2).Cells(1).Value = My.Resources.NotImages
                        End If
                    End If
                End If
            Next
            clstable(mydt2, "C01")
            set_salegrid_first_into(DataGridView1, "C01Name")

        End If
        dtS.Clear()
        dtS.Dispose()
    End Sub
    ''' <summary>
    ''' Adds rows only for codes whose TBA011 C51 is 'Y', each with quantity 1. Codes that fail that
    ''' filter get no query row and are skipped without notice.
    ''' </summary>
    Public Sub SaleCodeAdd_TraMas_組合品(ByRef aRet() As String, Optional ByRef dtP As DataTable = Nothing, Optional ByVal bolInput As Boolean = False)
        Dim aa As String
        Dim i As Integer
        Dim dtS As New DataTable
        Dim AR_strIn As String = ""
        Dim row_index As Integer

        For i = 0 To UBound(aRet)
            If aRet(i).Trim <> "" Then
                AR_strIn &= SqlInsert(aRet(i), False) & ","
            End If
        Next
        If AR_strIn.Trim <> "" Then
            AR_strIn = Strings.Left(AR_strIn, AR_strIn.Length - 1)
            ' Ws1 and Ws2 come from Ft_TBB5_A01C01 joins instead of TBB005 subqueries, and 組合品 is
            ' set to a literal rather than read from a.C51.
            aa = " select a.A01,a.C01,c.C01 as Ws1,d.C01 as Ws2,"
            aa &= Ft_IIF_Isnull("x.C01", "''") & " as Unit,'組合品' as 組合品"
            aa &= ",e.C01 as outLoca,f.C01 as inLoca"
            aa &= " From (((((TBA011 a "
            aa &= " left join TBA105 x on a.C07=x.A01)"
            aa &= " left join " & Ft_TBB5_A01C01(ComboC02.SelectedValue, True) & " c on c.A01=a.A01)"
            aa &= " left join " & Ft_TBB5_A01C01(ComboC03.SelectedValue, True) & " d on d.A01=a.A01)"
            aa &= " left join " & FT_TB20C_WH_GP(ComboC02.SelectedValue) & " e on a.A01=e.A01)"
            aa &= " left join " & FT_TB20C_WH_GP(ComboC03.SelectedValue) & " f on a.A01=f.A01)"

            aa &= " where a.A01 in ({0}) and a.C51='Y' "
            ' Only {0} is used in this query, so the warehouse values are already inside the
            ' joined fragments.
            aa = String.Format(aa, AR_strIn)
            AdoConn1.objCmd.CommandText = aa
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtS)
            Dim row_index2 As Integer = 0
            Dim is_NewLine = False
            For i = 0 To mydt2.Rows.Count - 1
                If mydt2.Rows(i)("C01").ToString.Trim = "" Then
                    is_NewLine = True
                    row_index2 = i
                    Exit For
                End If
            Next
            If is_NewLine = False Then row_index2 = mydt2.Rows.Count

            dtS.PrimaryKey = New DataColumn() {dtS.Columns("A01")}
            For i = UBound(aRet) To 0 Step -1
                row_index = dtS.Rows.IndexOf(dtS.Rows.Find(aRet(i)))
                If row_index >= 0 Then
                    Dim nwR As DataRow = mydt2.NewRow()
                    nwR("G1D") = "DL"
                    nwR("C01") = Trim(dtS.Rows(row_index)("A01"))
                    nwR("C01Name") = Trim(dtS.Rows(row_index)("C01"))
                    ' Quantity is always 1 here and cannot be set by the caller.
                    nwR("C02") = 1
                    nwR("outLoca") = Trim(dtS.Rows(row_index)("outLoca"))
                    nwR("inLoca") = Trim(dtS.Rows(row_index)("inLoca"))
                    nwR("MC02") = IIf(IsNumeric(dtS.Rows(row_index)("Ws1")), dtS.Rows(row_index)("Ws1"), 0)
                    nwR("MC03") = IIf(IsNumeric(dtS.Rows(row_index)("Ws2")), dtS.Rows(row_index)("Ws2"), 0)
                    nwR("C03") = ""
                    nwR("Unit") = dtS.Rows(row_index)("Unit")
                    nwR("批號") = ""
                    nwR("有效日") = ""
                    nwR("GS3") = ""
                    nwR("GS4") = ""
                    nwR("批號2") = ""
                    nwR("有效日2") = ""
                    nwR("btnR") = fw("查詢")
                    nwR("G1Image") = Nothing
                    nwR("組合品") = Trim(dtS.Rows(row_index)("組合品"))
                    nwR("A02") = 0
                    mydt2.Rows.InsertAt(nwR, row_index2)
                    If PubItemImageShow Then
                        Dim fileCont As Object = Apppath & "\Image\Item" & mydt2.Rows(row_index2)("C01")
                        If My.Computer.FileSystem.FileExists(fileCont) Then
                            Dim fileBytes As Byte() = My.Computer.FileSystem.ReadAllBytes(fileCont)
                            Dim fileMemoryStream As New System.IO.MemoryStream(fileBytes)
                            DataGridView1.Rows(row_index2).Cells(1).Value = Image.FromStream(fileMemoryStream)
                        Else
                            DataGridView1.Rows(row_index2).Cells(1).Value = My.Resources.NotImages
                        End If
                    End If
                End If
            Next
            clstable(mydt2, "C01")
            set_salegrid_first_into(DataGridView1, "C01Name")

        End If
        dtS.Clear()
        dtS.Dispose()
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prepares the form for a new transfer: default number text, the Cdays() date, the default
    ''' warehouse for both sides, and the locked employee code and name.
    ''' </summary>
    Public Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            TxtA01.Text = fw("自動編號")
            TxtC01.Text = Cdays()
            ComboC02.SelectedValue = PuWarehouse
            ComboC03.SelectedValue = PuWarehouse
            ' TxtC04 and Label3 are cleared, then set just below to the locked employee values.
            TxtC04.Text = ""
            TxtC05.Text = ""
            TxtC06.Text = ""
            Label3.Text = ""

            TxtC04.Text = Pub鎖定員工碼.Trim
            Label3.Text = Pub鎖定員工姓名.Trim

            ' The flag is set before ShowGrid, UnLocks and SetButtons2 run, so they see 1. Any
            ' exception resets it to 0 and is reported through ShowMsg.
            myDataFlag = 1
            ShowGrid()
            UnLocks()
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
