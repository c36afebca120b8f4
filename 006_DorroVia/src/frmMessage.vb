''' <summary>The note (C09) of a goods receipt (TBB014), edited and saved with the time (C27) and user (C29) that the receipt's last-change line shows.</summary>
Public Class frmMessage
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>True with the note saved and returned in a2; a1 is the receipt, a3 the kind of document (2 the receipt).</summary>
    Public Function gHelp(ByVal a1 As String, ByRef a2 As String, ByVal a3 As String) As Boolean
        Return EditNotes(a1, a2, "TBB014", {"C09"}, "C27", "C29")
    End Function
End Class
