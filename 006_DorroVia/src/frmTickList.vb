''' <summary>
''' What the tick-list picks share: the rows offered (Rows, with a tick column CK put first) in DataGridView1, where only the
''' tick can be changed; 確定 returns True when a row is picked (Picked: the ticked rows, else the current one), 關閉 leaves.
''' </summary>
Public Class frmTickList
    Inherits System.Windows.Forms.Form

    Protected Rows As New DataTable
    Protected lReturn As Boolean = False
    Friend WithEvents DataGridView1 As New DataGridView With {.Name = "DataGridView1", .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .Location = New Point(12, 12), .Size = New Size(616, 366), .Anchor = CType(15, AnchorStyles)}
    Friend WithEvents ButtonOK As New Button With {.Name = "ButtonOK", .Text = "確定", .Location = New Point(12, 388), .Size = New Size(110, 24), .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom}
    Friend WithEvents cmdClose As New Button With {.Name = "cmdClose", .Text = "關閉", .Location = New Point(128, 388), .Size = New Size(110, 24), .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom}

    Public Sub New()
        ClientSize = New Size(640, 420)
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {DataGridView1, ButtonOK, cmdClose})
    End Sub

    Private Sub frmTickList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>Offers the rows of dt, each with the tick CK (unticked) first.</summary>
    Protected Sub ShowRows(ByVal dt As DataTable)
        Rows = dt
        For Each c As DataColumn In Rows.Columns : c.ReadOnly = False : Next
        If Not Rows.Columns.Contains("CK") Then Rows.Columns.Add("CK", GetType(Boolean)).DefaultValue = False
        Rows.Columns("CK").SetOrdinal(0)
        For Each r As DataRow In Rows.Rows
            If IsDBNull(r("CK")) Then r("CK") = False
        Next
        ' Mono builds a grid's columns again when its handle is made (at ShowDialog), losing the titles, read-only and hidden
        ' columns set on them below and by the picks; made first, the columns bound here are the ones shown.
        Dim made As IntPtr = DataGridView1.Handle
        DataGridView1.DataSource = Rows
        For Each c As DataGridViewColumn In DataGridView1.Columns
            c.ReadOnly = c.Name <> "CK"
        Next
    End Sub

    ''' <summary>The ticked rows; with none ticked, the current row.</summary>
    Public Overridable Function Picked() As DataRow()
        Dim t As DataRow() = Rows.Select("CK=True")
        If t.Length = 0 AndAlso DataGridView1.CurrentRow IsNot Nothing AndAlso DataGridView1.CurrentRow.DataBoundItem IsNot Nothing Then t = {CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView).Row}
        Return t
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        DataGridView1.EndEdit()
        If Picked().Length = 0 Then MsgBox_fw("請先勾選資料", MsgBoxStyle.OkOnly, "") : Exit Sub
        lReturn = True
        Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
