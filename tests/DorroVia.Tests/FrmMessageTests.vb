Imports Xunit
Imports DorroVia

' The note screen (frmMessage): which document's table and columns a caller's note is saved to, from its kind and the screen that owns it.
Public Class FrmMessageTests
    <Fact>
    Public Sub Note_is_saved_where_the_callers_document_keeps_it()
        Assert.Equal({"TBB014", "C09", "C27", "C29"}, frmMessage.NoteColumns("2", Nothing))
        Assert.Equal({"TBB009", "C03", "C57", "C59"}, frmMessage.NoteColumns("6", Nothing))
        Using order As New frmCustOrder, lease As New frmLease
            Assert.Equal({"TBB009L", "C03", "C82", "C84"}, frmMessage.NoteColumns("4", order))
            Assert.Equal({"TBB184", "C03", "C82", "C84"}, frmMessage.NoteColumns("4", lease))
        End Using
    End Sub
End Class
