' Stores the caller's sale ID, item, data string and edit/delete flags in private fields, shows
' the form modally, then returns whatever OK flag the dialog left set.
Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    Public Function gHelp( _
                     ByVal ByDailySaleID As String _
                    , Optional ByVal bolEdit As Boolean = True _
                    , Optional ByVal bolDel As Boolean = False _
                    , Optional ByVal bstrItem As String = "" _
                    , Optional ByVal byA01inData As String = "") As Boolean
        ' Reset first so that closing the dialog without setting the flag returns False.
        PrileByDailySaleOK = False
        PriByByDailySaleID = ByDailySaleID
        PriByByDailySaleItem = bstrItem
        myA01inData = byA01inData

        PribolEdit = bolEdit
        PribolDel = bolDel

        ' Blocks until the form closes.
        Me.ShowDialog()
        Return PrileByDailySaleOK
    End Function
End Class
