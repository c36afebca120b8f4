' Finds a form's controls, fields and handlers by name, so the screen tests can fill and run a form as the user would.
Friend Module FormEvents
    Friend Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    Friend Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Friend Function Box(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Friend Function Field(ByVal f As Object, ByVal name As String) As Object
        Return f.GetType().GetField(name, Flags).GetValue(f)
    End Function

    ''' <summary>Runs the form's handler or method of that name with the arguments given.</summary>
    Friend Sub Run(ByVal f As Form, ByVal name As String, ParamArray args() As Object)
        f.GetType().GetMethod(name, Flags).Invoke(f, If(args.Length = 0, Nothing, args))
    End Sub

    ''' <summary>Runs the event handler of that name with no sender and the event's arguments.</summary>
    Friend Sub Handler(ByVal f As Object, ByVal name As String, ByVal e As EventArgs)
        f.GetType().GetMethod(name, Flags).Invoke(f, New Object() {Nothing, e})
    End Sub

    ''' <summary>Clicks the form's link label of that name as a user does: its LinkClicked handlers run.</summary>
    Friend Sub ClickLink(ByVal f As Form, ByVal name As String)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Flags).Invoke(Box(f, name), New Object() {New LinkLabelLinkClickedEventArgs(Nothing)})
    End Sub

    ''' <summary>A ClassDB with a command but no connection: a screen's SQL reaches Mono's OleDb, which throws, as with no server.</summary>
    Friend Function NoServer() As EZTSlogic.ClassDB
        Return New EZTSlogic.ClassDB("") With {.objCmd = New OleDb.OleDbCommand, .objAdapt = New OleDb.OleDbDataAdapter}
    End Function

    ''' <summary>An empty table of text columns, as the forms' line grids hold them.</summary>
    Friend Function Lines(ByVal ParamArray cols() As String) As DataTable
        Dim dt As New DataTable
        For Each c As String In cols
            dt.Columns.Add(c)
        Next
        Return dt
    End Function

    ''' <summary>A workbook written through the program's Excel (fill gets its first sheet) and saved to a temp file that use reads; the file is deleted after.</summary>
    Friend Sub WithSheet(ByVal fill As Action(Of Object), ByVal use As Action(Of String))
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "Sheet" & Guid.NewGuid.ToString("N") & ".xlsx")
        Dim xl As Object = Nothing
        Xunit.Assert.True(DorroVia.Fun_Excel.PubOpenExcel(xl, ""))
        fill(xl.Worksheets(1))
        xl.ActiveWorkbook.SaveAs(file) : xl.Quit()
        Try
            use(file)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>Feeds a purchase screen's lines (mydt2, its DataGridView1 shown in host) one line in the layout of the lines select
    ''' pub_PurLines (2 packs of 12 and 1 loose: 25 at 2, amount 50), puts the screen in its editing state (myDataFlag flag, then
    ''' UnLocks) and types 3 packs in the line's cell; gives the line's quantity C03 and amount C05 after.</summary>
    Friend Function TypePacks(ByVal f As Form, ByVal host As Form, ByVal flag As Short) As Double()
        Dim grid As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
        host.Controls.Add(grid) : host.Show()
        Dim dt As DataTable = CType(Field(f, "mydt2"), DataTable)
        dt.Merge(Lines("G1D", "G1Image", "C01", "C01Name", "C02", "PurQty", "UnitPur", "PurQtyMod", "Unit", "C03", "C04", "C05", "C06", "Qty", "UnitQty", "Flag", "A03"))
        dt.Rows.Add("DL", Nothing, "I001", "Item", "", 2, "", 1, "", 25, 2, 50, 0, 0, 12, "", 1)
        grid.DataSource = dt
        f.GetType().GetField("myDataFlag", Flags).SetValue(f, flag) : Run(f, "UnLocks")
        grid.Rows(0).Cells("PurQty").Value = 3
        Return {CDbl(dt.Rows(0)("C03")), CDbl(dt.Rows(0)("C05"))}
    End Function
End Module
