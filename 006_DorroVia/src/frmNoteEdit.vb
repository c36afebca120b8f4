''' <summary>
''' What the note dialogs share: the notes of one document, one box a column (joined by "|" as the callers pass them),
''' edited and, on 確定, saved to the document's row with the time and the user of the change.
''' </summary>
Public Class frmNoteEdit
    Inherits System.Windows.Forms.Form

    Protected lReturn As Boolean = False
    Protected Boxes As New List(Of TextBox)
    Friend WithEvents ButtonOK As New Button With {.Name = "ButtonOK", .Text = "確定", .Size = New Size(110, 24)}
    Friend WithEvents cmdClose As New Button With {.Name = "cmdClose", .Text = "關閉", .Size = New Size(110, 24)}

    Private Sub frmNoteEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' Shows the "|"-joined notes of text in one box a column of cols; on 確定 writes them to row A01 = no of table (with the
    ''' time in timeCol and the user in userCol when given; not at all when table is "", for a caller that saves them itself) and returns
    ''' True with the notes edited, joined the same way, in text.
    ''' </summary>
    Protected Function EditNotes(ByVal no As String, ByRef text As String, ByVal table As String, ByVal cols() As String, ByVal timeCol As String, ByVal userCol As String) As Boolean
        lReturn = False
        Dim parts() As String = (text & "").Split({"|"c}, cols.Length)
        Controls.Clear() : Boxes.Clear()
        For i As Integer = 0 To cols.Length - 1
            Dim b As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(12, 12 + i * 96), .Size = New Size(456, 88),
                                       .Text = If(i < parts.Length, parts(i), "")}
            Boxes.Add(b) : Controls.Add(b)
        Next
        ButtonOK.Location = New Point(12, 12 + cols.Length * 96) : cmdClose.Location = New Point(128, ButtonOK.Top)
        Controls.Add(ButtonOK) : Controls.Add(cmdClose)
        ClientSize = New Size(480, ButtonOK.Bottom + 12)
        StartPosition = FormStartPosition.CenterParent
        ShowDialog()
        If Not lReturn Then Return False
        Dim sets As New List(Of String)(cols.Select(Function(c) c & "=?")), vals As New List(Of Object)(Boxes.Select(Function(b) CObj(b.Text)))
        If timeCol <> "" Then sets.Add(timeCol & "=?") : vals.Add(dayHms())
        If userCol <> "" Then sets.Add(userCol & "=?") : vals.Add(PubLoginID)
        vals.Add(no)
        Try
            If table <> "" Then SqlExecP(AdoConn1, "update " & table & " set " & String.Join(",", sets) & " where A01=?", vals.ToArray)
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            Return False
        End Try
        text = String.Join("|", Boxes.Select(Function(b) b.Text))
        Return True
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
