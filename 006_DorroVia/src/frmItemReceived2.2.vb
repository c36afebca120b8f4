' Shows this form modally for a given ID and edit mode, then returns the dialog's result flag.
Partial Public Class frmItemReceived2
    Inherits System.Windows.Forms.Form

    Public Function gHelp(ByVal ByReceivedID As String, Optional ByVal bolEdit As Boolean = True) As Boolean
        ' Reset first so the result stays False unless set while the dialog is open.
        PrileByReceivedOK = False
        PriByReceivedID = ByReceivedID
        PribolEdit = bolEdit
        Me.ShowDialog()

        gHelp = PrileByReceivedOK
    End Function


End Class
