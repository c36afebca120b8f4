''' <summary>The three notes (C05, C30, C31) of a purchase order (TBB022) or of the document table named (TBB163 the processing order), edited and saved with the change's time C17 and user C19.</summary>
Public Class frmMessage1
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>True with the notes saved and returned in a2 as "C05|C30|C31"; a1 is the document, a3 "1" the purchase order or the table's name.</summary>
    Public Function gHelp(ByVal a1 As String, ByRef a2 As String, ByVal a3 As String) As Boolean
        Return EditNotes(a1, a2, If(a3 = "1", "TBB022", a3), {"C05", "C30", "C31"}, "C17", "C19")
    End Function
End Class
