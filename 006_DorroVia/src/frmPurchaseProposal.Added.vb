Partial Public Class frmPurchaseProposal
    Inherits System.Windows.Forms.Form

    ''' <summary>The screen in its plainest working form: each control, menu item and grid column the form declares is created under
    ''' its own name; the menu items go on MenuStrip1, the columns (header and data = their name) on DataGridView4, which fills the
    ''' form under a flowing row of the other controls.</summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        Dim cols As New List(Of DataGridViewColumn), items As New List(Of ToolStripItem), ctls As New List(Of Control)
        For Each p As Reflection.PropertyInfo In GetType(frmPurchaseProposal).GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly)
            If Not p.CanWrite OrElse Not GetType(System.ComponentModel.Component).IsAssignableFrom(p.PropertyType) OrElse p.PropertyType.IsAbstract Then Continue For
            Dim o As Object = Activator.CreateInstance(p.PropertyType)
            p.SetValue(Me, o, Nothing)
            Dim caption As String = p.Name.Replace("ToolStripMenuItem", "")
            If TypeOf o Is DataGridViewColumn Then
                CType(o, DataGridViewColumn).Name = p.Name : CType(o, DataGridViewColumn).HeaderText = caption : CType(o, DataGridViewColumn).DataPropertyName = p.Name
                cols.Add(CType(o, DataGridViewColumn))
            ElseIf TypeOf o Is ToolStripItem Then
                CType(o, ToolStripItem).Name = p.Name : CType(o, ToolStripItem).Text = caption
                items.Add(CType(o, ToolStripItem))
            ElseIf TypeOf o Is Control Then
                CType(o, Control).Name = p.Name
                If TypeOf o Is ButtonBase OrElse TypeOf o Is LinkLabel Then CType(o, Control).Text = caption
                ctls.Add(CType(o, Control))
            End If
        Next
        MenuStrip1.Items.AddRange(items.ToArray)
        DataGridView4.Columns.AddRange(cols.ToArray)
        DataGridView4.Dock = DockStyle.Fill
        For Each c As Control In ctls
            If c IsNot MenuStrip1 AndAlso c IsNot DataGridView4 Then bar.Controls.Add(c)
        Next
        Me.Controls.Add(DataGridView4)
        Me.Controls.Add(bar)
        Me.Controls.Add(MenuStrip1)
        Me.MainMenuStrip = MenuStrip1
        Me.ClientSize = New Size(1024, 700)
        Me.Name = "frmPurchaseProposal"
        Me.Text = "採購建議"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>The suggestions (mydt) numbered KA01 1, 2 ... into mydt_Insert and its first page shown.</summary>
    Private Sub ShowGrid(ByVal bolKeepPage As Boolean)
        mydt_Insert = mydt.Copy
        If Not mydt_Insert.Columns.Contains("KA01") Then mydt_Insert.Columns.Add("KA01", GetType(Integer))
        For i As Integer = 0 To mydt_Insert.Rows.Count - 1
            mydt_Insert.Rows(i)("KA01") = i + 1
        Next
        If Not bolKeepPage Then myPage = 1
        myPageL = (myPage - 1) * myPageCount + 1
        myPageR = myPage * myPageCount
        mydt_Insert.DefaultView.RowFilter = " KA01>=" & myPageL & " AND KA01<=" & myPageR
        mydt_d = mydt_Insert.DefaultView.ToTable
        mydt_Insert.DefaultView.RowFilter = ""
        TL.Text = FunPage(myPage, mydt_Insert.Rows.Count, myPageCount)
        DataGridView4.DataSource = mydt_d
        showGd()
    End Sub

    ''' <summary>What was changed on the page shown (mydt_d) written back to its rows of mydt_Insert (by KA01).</summary>
    Private Sub mydtdTomydtInsert()
        For Each r As DataRow In mydt_d.Rows
            Dim t() As DataRow = mydt_Insert.Select("KA01=" & CINT_X(r("KA01")))
            If t.Length > 0 Then t(0).ItemArray = r.ItemArray
        Next
    End Sub

    ''' <summary>"第 page/頁數 頁 共 total 筆".</summary>
    Private Function FunPage(ByVal page As Integer, ByVal total As Integer, ByVal perPage As Integer) As String
        Return fw("第 ") & page & "/" & Math.Max(1, CInt(Math.Ceiling(total / Math.Max(perPage, 1)))) & fw(" 頁 共 ") & total & fw(" 筆")
    End Function

    ''' <summary>The page's grid: the row number column hidden, quantities and prices right-aligned, ticked rows in navy.</summary>
    Private Sub showGd()
        If DataGridView4.Columns.Contains("KA01") Then DataGridView4.Columns("KA01").Visible = False
        For Each c As DataGridViewColumn In DataGridView4.Columns
            If c.ValueType IsNot Nothing AndAlso c.ValueType IsNot GetType(String) Then c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        For Each r As DataGridViewRow In DataGridView4.Rows
            If CINT_X(r.Cells(GzCK).Value) = 1 Then r.DefaultCellStyle.ForeColor = Color.Navy : r.DefaultCellStyle.SelectionForeColor = Color.Navy
        Next
    End Sub

    ''' <summary>Progress of a pass over all suggestions: BP_BeginEnd shows (True) or hides the bar, BP1 moves it on by n.</summary>
    Private Sub BP_BeginEnd(ByVal bolBegin As Boolean)
        ProgressBar1.Maximum = Math.Max(mydt_Insert.Rows.Count, 1)
        ProgressBar1.Value = 0
        ProgressBar1.Visible = bolBegin
    End Sub
    Private Sub BP1(ByVal n As Integer)
        ProgressBar1.Value = Math.Min(ProgressBar1.Maximum, ProgressBar1.Value + n)
    End Sub
End Class
