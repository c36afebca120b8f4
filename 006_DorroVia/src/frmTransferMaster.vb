' Fills the item grid of a form whose header names two warehouses. One warehouse is chosen in
' ComboC02 and joined as outLoca, the other in ComboC03 and joined as inLoca. Each of the three
' add routines turns item codes into a quoted IN list and runs one query through AdoConn1 for item
' name, unit, a per-warehouse C01 value and a location for both combos. It then inserts one mydt2
' row per matched code and writes the item picture into grid cell 1 at the same index. The query
' reads both combos' SelectedValue, which cmdAdd_Click sets to PuWarehouse when a record is
' started.
Imports System.IO

Partial Public Class frmTransferMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows behind the item grid. New items are inserted at the first row whose C01 is blank, so a
    ''' blank C01 marks where the next items go.
    ''' </summary>
    Dim mydt2 As DataTable


    ''' <summary>
    ''' Set to 1 by cmdAdd_Click when a new record is started, and back to 0 if that setup throws.
    ''' </summary>
    Dim myDataFlag As Int16

    Friend WithEvents LabLoad As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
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

    ''' <summary>
    ''' Adds one row per refdt row whose column A holds a code the query returns, taking the
    ''' quantity from column F. Rows with a blank or unknown code add nothing but still advance the
    ''' progress bar. When every A is blank, no query runs and only tempdt is disposed.
    ''' </summary>
    Sub SaleCodeAdd_TraMas(ByRef refdt As DataTable)
        Dim procName As String
        Dim i As Integer
        Dim tempdt As New DataTable
        Dim tempstr As String = ""
        Dim dtCusInv As New DataTable
        Dim rowIdx As Integer
        Dim tempC02 As String = ""

        ' The IN list is built back to front and only the first code skips the leading comma. For
        ' example, A values X, blank, Z give the quoted Z, a comma, then the quoted X.
        For i = refdt.Rows.Count - 1 To 0 Step -1
            If Fun_App10.Trim(refdt.Rows(i)("A")) <> "" Then
                If tempstr.Trim = "" Then
                    tempstr &= String.Format("{0}", Fun_Days.SqlInsert(refdt.Rows(i)("A"), False))
                Else
                    tempstr &= String.Format(",{0}", Fun_Days.SqlInsert(refdt.Rows(i)("A"), False))
                End If
            End If
        Next

        If tempstr.Trim <> "" Then
            ' Per code it returns the item name, the TBB005 C01 value for each combo's warehouse
            ' as Ws1 and Ws2, the TBA105 unit (an empty string when missing), C51 as 組合品, and each
            ' warehouse's FT_TB20C_WH_GP location. The five opening parentheses pair with the one
            ' closing each join.
            procName = " select a.A01,a.C01,b.C01 as Ws1,c.C01 as Ws2,"
            procName &= MLogin.Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C51 as 組合品"
            procName += ",e.C01 as outLoca,f.C01 as inLoca"
            procName += " From (((((TBA011 a "
            procName += " left join TBA105 x on a.C07=x.A01)"
            procName += "left join (select A01,A03,C01 from TBB005 where A01 in ({0}) and A03={1}) b on a.A01=b.A01)"
            procName += "left join (select A01,A03,C01 from TBB005 where A01 in ({0}) and A03={2}) c on a.A01=c.A01)"
            procName &= " left join " & MLogin.FT_TB20C_WH_GP(ComboC02.SelectedValue) & " e on a.A01=e.A01)"
            procName &= " left join " & MLogin.FT_TB20C_WH_GP(ComboC03.SelectedValue) & " f on a.A01=f.A01)"
            procName &= " where a.A01 in ({0}) "

            ' {0} appears three times and is filled with the same code list, while {1} and {2} are
            ' the two warehouse values quoted by SqlInsert.
            procName = String.Format(procName, tempstr, Fun_Days.SqlInsert(ComboC02.SelectedValue, False), Fun_Days.SqlInsert(ComboC03.SelectedValue, False))
            AdoConn1.objCmd.CommandText = procName
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tempdt)

            ' With no blank-C01 row, new rows are appended at Rows.Count. Otherwise they land
            ' above the first empty entry row, which stays below them.
            Dim recIndex As Integer = 0
            Dim blnFound As Boolean = False
            For i = 0 To mydt2.Rows.Count - 1
                If mydt2.Rows(i)("C01").ToString.Trim = "" Then
                    blnFound = True
                    recIndex = i
                    Exit For
                End If
            Next
            If blnFound = False Then
                recIndex = mydt2.Rows.Count
            End If

            Dim DR As DataRow

            ' Maximum is one more than the row count and the bar steps once per refdt row, so it
            ' ends at Rows.Count.
            ProgressBar1.Maximum = refdt.Rows.Count + 1 '等於進度列總筆數=資料數
            ProgressBar1.Value = 0 '值=0
            ' Keying tempdt on A01 lets Rows.Find look each code up directly. A code the query did
            ' not return gives Nothing, IndexOf turns that into -1, and the row is skipped.
            Dim PrimaryKeys(0) As DataColumn
            PrimaryKeys(0) = tempdt.Columns("A01")
            tempdt.PrimaryKey = PrimaryKeys

            ' Walking backwards while always inserting at recIndex keeps input order. For codes X,
            ' Y, Z, Z goes in first, Y is inserted in front of it, then X, giving X, Y, Z. A code
            ' listed twice gets two rows.
            For i = refdt.Rows.Count - 1 To 0 Step -1  '自全部資料

                If Fun_App10.Trim(refdt.Rows(i)("A")) <> "" Then

                    rowIdx = tempdt.Rows.IndexOf(tempdt.Rows.Find(refdt.Rows(i)("A")))
                    ' The F value after Fun_App.CDBL_X becomes the row's C02.
                    tempC02 = Fun_App.CDBL_X(refdt.Rows(i)("F"))

                    If rowIdx >= 0 Then

                        DR = mydt2.NewRow

                        DR("G1D") = "DL"
                        DR("C01") = Fun_App10.Trim(tempdt.Rows(rowIdx)("A01"))
                        DR("C01Name") = Fun_App10.Trim(tempdt.Rows(rowIdx)("C01"))
                        DR("C02") = tempC02
                        DR("outLoca") = Fun_App10.Trim(tempdt.Rows(rowIdx)("outLoca"))
                        DR("inLoca") = Fun_App10.Trim(tempdt.Rows(rowIdx)("inLoca"))

                        ' A null or non-numeric warehouse value becomes 0, so an item with no
                        ' TBB005 row for a warehouse shows 0.
                        DR("MC02") = IIf(IsNumeric(tempdt.Rows(rowIdx)("Ws1")), tempdt.Rows(rowIdx)("Ws1"), 0)
                        DR("MC03") = IIf(IsNumeric(tempdt.Rows(rowIdx)("Ws2")), tempdt.Rows(rowIdx)("Ws2"), 0)

                        DR("C03") = ""
                        DR("Unit") = tempdt.Rows(rowIdx)("Unit")

                        DR("btnR") = fw("查詢")
                        DR("G1Image") = Nothing
                        DR("組合品") = tempdt.Rows(rowIdx)("組合品")
                        DR("A02") = 0

                        mydt2.Rows.InsertAt(DR, recIndex)


                        ' The file is Apppath\Image\ plus Item and the code with no separator or
                        ' extension, so code A100 gives Apppath\Image\ItemA100. The grid row at
                        ' recIndex is written directly, so it has to be the row just inserted into
                        ' mydt2.
                        If PubItemImageShow = True Then
                            Dim imagepath As Object = Apppath & "\Image\Item" & mydt2.Rows(recIndex)("C01")
                            If My.Computer.FileSystem.FileExists(imagepath) Then
                                ' Reading the bytes first keeps the file itself unlocked. The
                                ' MemoryStream is left open because an image from Image.FromStream
                                ' needs its stream for its whole life.
                                Dim imagedata As Byte() = My.Computer.FileSystem.ReadAllBytes(imagepath)
                                Dim ms As New MemoryStream(imagedata)
                                DataGridView1.Rows(recIndex).Cells(1).Value = Image.FromStream(ms)
                            Else
                                DataGridView1.Rows(recIndex).Cells(1).Value = My.Resources.NotImages '無圖示
                            End If
                        End If

                    End If


                End If
                ProgressBar1.Value += 1 '進度列值+1，進度列跑一格
                LabLoad.Text = ProgressBar1.Value & "/" & refdt.Rows.Count '顯示目前檔案數
                ' Yielding every fifth row lets the label and bar repaint during a long list.
                If ProgressBar1.Value Mod 5 = 0 Then Application.DoEvents()
            Next

            clstable(mydt2, "C01")

            set_salegrid_first_into(DataGridView1, "C01Name")
        End If

        ' Runs whether or not a query was made.
        tempdt.Clear()
        tempdt.Dispose()

    End Sub

    ''' <summary>
    ''' Adds one row per aRet code found by the query, each with quantity indefQty. Batch, expiry
    ''' and GS values given by the caller end up on one row only.
    ''' </summary>
    Sub SaleCodeAdd(ByRef aRet() As String, Optional ByRef dtP As DataTable = Nothing, Optional ByVal bolInput As Boolean = False, Optional ByVal indefQty As Double = 1, Optional ByVal s批號 As String = "", Optional ByVal s有效日 As String = "", Optional ByVal sGS As String = "")
        Dim procName As String
        Dim i As Integer
        Dim tempdt As New DataTable
        Dim tempstr As String = ""
        Dim rowIdx As Integer

        ' Each non-blank code is quoted and followed by a comma, and the last comma is cut off
        ' next. For example, codes A, blank, B give the quoted A, a comma, then the quoted B.
        For i = 0 To UBound(aRet)
            If aRet(i).Trim <> "" Then
                tempstr &= SqlInsert(aRet(i), False) & ","
            End If
        Next

        If tempstr.Trim <> "" Then
            tempstr = Strings.Left(tempstr, tempstr.Length - 1)

            procName = " select a.A01,a.C01,b.C01 as Ws1,c.C01 as Ws2,"
            procName &= MLogin.Ft_IIF_Isnull("x.C01", "''") & " as Unit,a.C51 as 組合品"
            procName += ",e.C01 as outLoca,f.C01 as inLoca"
            procName += " From (((((TBA011 a "
            procName += " left join TBA105 x on a.C07=x.A01)"
            procName += "left join (select A01,A03,C01 from TBB005 where A01 in ({0}) and A03={1}) b on a.A01=b.A01)"
            procName += "left join (select A01,A03,C01 from TBB005 where A01 in ({0}) and A03={2}) c on a.A01=c.A01)"
            procName &= " left join " & MLogin.FT_TB20C_WH_GP(ComboC02.SelectedValue) & " e on a.A01=e.A01)"
            procName &= " left join " & MLogin.FT_TB20C_WH_GP(ComboC03.SelectedValue) & " f on a.A01=f.A01)"
            procName &= " where a.A01 in ({0}) "

            procName = String.Format(procName, tempstr, Fun_Days.SqlInsert(ComboC02.SelectedValue, False), Fun_Days.SqlInsert(ComboC03.SelectedValue, False))
            AdoConn1.objCmd.CommandText = procName
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tempdt)

            Dim recIndex As Integer = 0
            Dim blnFound As Boolean = False
            For i = 0 To mydt2.Rows.Count - 1
                If mydt2.Rows(i)("C01").ToString.Trim = "" Then
                    blnFound = True
                    recIndex = i
                    Exit For
                End If
            Next
            If blnFound = False Then
                recIndex = mydt2.Rows.Count
            End If

            Dim DR As DataRow
            Dim PrimaryKeys(0) As DataColumn
            PrimaryKeys(0) = tempdt.Columns("A01")
            tempdt.PrimaryKey = PrimaryKeys

            ' The backward walk with inserts at one index keeps aRet order in the grid, as in
            ' SaleCodeAdd_TraMas.
            For i = UBound(aRet) To 0 Step -1

                rowIdx = tempdt.Rows.IndexOf(tempdt.Rows.Find(aRet(i)))

                If rowIdx >= 0 Then

                    DR = mydt2.NewRow

                    DR("G1D") = "DL"
                    DR("C01") = Fun_App10.Trim(tempdt.Rows(rowIdx)("A01"))
                    DR("C01Name") = Fun_App10.Trim(tempdt.Rows(rowIdx)("C01"))
                    ' Every row from one call gets the same quantity, 1 when the caller gives
                    ' none.
                    DR("C02") = indefQty
                    DR("outLoca") = Fun_App10.Trim(tempdt.Rows(rowIdx)("outLoca"))
                    DR("inLoca") = Fun_App10.Trim(tempdt.Rows(rowIdx)("inLoca"))

                    DR("MC02") = IIf(IsNumeric(tempdt.Rows(rowIdx)("Ws1")), tempdt.Rows(rowIdx)("Ws1"), 0)
                    DR("MC03") = IIf(IsNumeric(tempdt.Rows(rowIdx)("Ws2")), tempdt.Rows(rowIdx)("Ws2"), 0)

                    DR("C03") = ""
                    DR("Unit") = tempdt.Rows(rowIdx)("Unit")
                    ' With publeB5GS on and no GS, batch or expiry passed, the batch and expiry
                    ' come from fun_GetItem_批號_有效日_調撥用 for this item, both warehouses and the
                    ' quantity. Only its first returned row is used, and that row's Ws1 and Ws2
                    ' also replace MC02 and MC03. A False result or an empty table leaves them
                    ' blank.
                    If publeB5GS And
                       sGS.Trim = "" And
                       s批號.Trim = "" And
                       s有效日.Trim = "" Then
                        Dim dtTemp As New DataTable
                        Dim msgStr As String = ""

                        If fun_GetItem_批號_有效日_調撥用(SqlInsert(tempdt.Rows(rowIdx)("A01") & "", False), ComboC02.SelectedValue & "", ComboC03.SelectedValue & "", indefQty, dtTemp, msgStr) Then
                            If dtTemp.Rows.Count > 0 Then
                                s批號 = Fun_App10.Trim(dtTemp.Rows(0)("A04"))
                                s有效日 = Fun_App10.Trim(dtTemp.Rows(0)("A05"))
                                DR("MC02") = IIf(IsNumeric(dtTemp.Rows(0)("Ws1")), dtTemp.Rows(0)("Ws1"), 0)
                                DR("MC03") = IIf(IsNumeric(dtTemp.Rows(0)("Ws2")), dtTemp.Rows(0)("Ws2"), 0)
                            End If
                        End If
                    End If
                    ' 批號2 and 有效日2 start equal to 批號 and 有效日, and GS3 and GS4 start blank.
                    DR("批號") = s批號
                    DR("有效日") = s有效日
                    DR("GS3") = ""
                    DR("GS4") = ""
                    DR("批號2") = s批號
                    DR("有效日2") = s有效日

                    ' Clearing these means the caller's values apply only to the first code
                    ' matched in the backward walk, the last matched entry of aRet. For example,
                    ' with aRet A, B and a batch given, B gets it, while A goes through the lookup
                    ' or stays blank.
                    sGS = ""
                    s批號 = ""
                    s有效日 = ""

                    DR("btnR") = fw("查詢")
                    DR("G1Image") = Nothing
                    DR("組合品") = tempdt.Rows(rowIdx)("組合品")
                    DR("A02") = 0

                    mydt2.Rows.InsertAt(DR, recIndex)


                    If PubItemImageShow = True Then
                        Dim imagepath As Object = Apppath & "\Image\Item" & mydt2.Rows(recIndex)("C01")
                        If My.Computer.FileSystem.FileExists(imagepath) Then
                            Dim imagedata As Byte() = My.Computer.FileSystem.ReadAllBytes(imagepath)
                            Dim ms As New MemoryStream(imagedata)
                            DataGridView1.Rows(recIndex).Cells(1).Value = Image.FromStream(ms)
                        Else
                            DataGridView1.Rows(recIndex).Cells(1).Value = My.Resources.NotImages '無圖示
                        End If
                    End If


                End If


            Next
            clstable(mydt2, "C01")

            set_salegrid_first_into(DataGridView1, "C01Name")
        End If

        tempdt.Clear()
        tempdt.Dispose()

    End Sub
    ''' <summary>
    ''' Adds only aRet codes whose item has C51 = 'Y', each with quantity 1 and 組合品 set to the
    ''' literal text 組合品. Codes without that flag return no row and are skipped.
    ''' </summary>
    Sub SaleCodeAdd_TraMas_組合品(ByRef aRet() As String, Optional ByRef dtP As DataTable = Nothing, Optional ByVal bolInput As Boolean = False)
        Dim procName As String
        Dim i As Integer
        Dim tempdt As New DataTable
        Dim tempstr As String = ""
        Dim rowIdx As Integer

        For i = 0 To UBound(aRet)
            If aRet(i).Trim <> "" Then
                tempstr &= SqlInsert(aRet(i), False) & ","
            End If
        Next

        If tempstr.Trim <> "" Then
            tempstr = Strings.Left(tempstr, tempstr.Length - 1)

            procName = " select a.A01,a.C01,c.C01 as Ws1,d.C01 as Ws2,"
            procName &= MLogin.Ft_IIF_Isnull("x.C01", "''") & " as Unit,'組合品' as 組合品"
            procName += ",e.C01 as outLoca,f.C01 as inLoca"
            procName += " From (((((TBA011 a "
            procName += " left join TBA105 x on a.C07=x.A01)"
            ' Warehouse values come from Ft_TBB5_A01C01 subqueries per combo rather than TBB005
            ' filtered by the code list, so String.Format below fills only {0}.
            procName &= " left join " & MLogin.Ft_TBB5_A01C01(ComboC02.SelectedValue, True) & " c on c.A01=a.A01)"
            procName &= " left join " & MLogin.Ft_TBB5_A01C01(ComboC03.SelectedValue, True) & " d on d.A01=a.A01)"
            procName &= " left join " & MLogin.FT_TB20C_WH_GP(ComboC02.SelectedValue) & " e on a.A01=e.A01)"
            procName &= " left join " & MLogin.FT_TB20C_WH_GP(ComboC03.SelectedValue) & " f on a.A01=f.A01)"
            procName &= " where a.A01 in ({0}) and a.C51='Y' "

            procName = String.Format(procName, tempstr)
            AdoConn1.objCmd.CommandText = procName
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(tempdt)

            Dim recIndex As Integer = 0
            Dim blnFound As Boolean = False
            For i = 0 To mydt2.Rows.Count - 1
                If mydt2.Rows(i)("C01").ToString.Trim = "" Then
                    blnFound = True
                    recIndex = i
                    Exit For
                End If
            Next
            If blnFound = False Then
                recIndex = mydt2.Rows.Count
            End If

            Dim DR As DataRow
            Dim PrimaryKeys(0) As DataColumn
            PrimaryKeys(0) = tempdt.Columns("A01")
            tempdt.PrimaryKey = PrimaryKeys

            For i = UBound(aRet) To 0 Step -1

                rowIdx = tempdt.Rows.IndexOf(tempdt.Rows.Find(aRet(i)))

                If rowIdx >= 0 Then

                    DR = mydt2.NewRow

                    DR("G1D") = "DL"
                    DR("C01") = Fun_App10.Trim(tempdt.Rows(rowIdx)("A01"))
                    DR("C01Name") = Fun_App10.Trim(tempdt.Rows(rowIdx)("C01"))
                    DR("C02") = 1
                    DR("outLoca") = Fun_App10.Trim(tempdt.Rows(rowIdx)("outLoca"))
                    DR("inLoca") = Fun_App10.Trim(tempdt.Rows(rowIdx)("inLoca"))

                    DR("MC02") = IIf(IsNumeric(tempdt.Rows(rowIdx)("Ws1")), tempdt.Rows(rowIdx)("Ws1"), 0)
                    DR("MC03") = IIf(IsNumeric(tempdt.Rows(rowIdx)("Ws2")), tempdt.Rows(rowIdx)("Ws2"), 0)

                    DR("C03") = ""
                    DR("Unit") = tempdt.Rows(rowIdx)("Unit")

                    DR("btnR") = fw("查詢")
                    DR("G1Image") = Nothing
                    DR("組合品") = Fun_App10.Trim(tempdt.Rows(rowIdx)("組合品"))
                    DR("A02") = 0

                    mydt2.Rows.InsertAt(DR, recIndex)


                    If PubItemImageShow = True Then
                        Dim imagepath As Object = Apppath & "\Image\Item" & mydt2.Rows(recIndex)("C01")
                        If My.Computer.FileSystem.FileExists(imagepath) Then
                            Dim imagedata As Byte() = My.Computer.FileSystem.ReadAllBytes(imagepath)
                            Dim ms As New MemoryStream(imagedata)
                            DataGridView1.Rows(recIndex).Cells(1).Value = Image.FromStream(ms)
                        Else
                            DataGridView1.Rows(recIndex).Cells(1).Value = My.Resources.NotImages '無圖示
                        End If
                    End If


                End If


            Next
            clstable(mydt2, "C01")

            set_salegrid_first_into(DataGridView1, "C01Name")
        End If

        tempdt.Clear()
        tempdt.Dispose()

    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new record by resetting the header. TxtA01 gets fw's text for 自動編號, TxtC01 gets
    ''' Cdays, both combos get PuWarehouse, and the staff fields get the locked employee.
    ''' </summary>
    Public Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Me.TxtA01.Text = fw("自動編號")
            Me.TxtC01.Text = Cdays()
            '鎖定 ***********************************************************
            Me.ComboC02.SelectedValue = PuWarehouse
            Me.ComboC03.SelectedValue = PuWarehouse
            ' C04 and Label3 are blanked and then refilled with the trimmed locked code and name,
            ' while C05 stays blank.
            Me.TxtC04.Text = ""
            Me.TxtC05.Text = ""
            Me.Label3.Text = ""
            Me.TxtC04.Text = Pub鎖定員工碼.Trim
            Me.Label3.Text = Pub鎖定員工姓名.Trim
            ' The flag is set before ShowGrid, UnLocks and SetButtons2, so if any of them throws,
            ' the catch puts it back to 0 and reports through ShowMsg.
            myDataFlag = 1 '增加資料
            Call ShowGrid() '顯示商品grid
            Call UnLocks()
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            myDataFlag = 0
            ShowMsg(Me, ex, Err, "", False)
        End Try


    End Sub


End Class
