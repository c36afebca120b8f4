' Entry points that store the given identifier in one of several form fields and then show the
' form modally. Each stores into a different field, and each returns only after the dialog closes.
Partial Public Class frmReturnSale
    Inherits System.Windows.Forms.Form

    Public Function gHelp(ByVal ByDailySaleID As String, Optional ByVal bolEdit As Boolean = False) As Boolean

        PriByByDailySaleID = ByDailySaleID
        ' ShowDialog blocks until the form closes, so True comes back only afterwards.
        Me.ShowDialog()
        Return True
    End Function
    Public Function gHelpinC33(ByVal ByDailySaleID As String, Optional ByVal bolEdit As Boolean = False) As Boolean

        PriByByDailySaleID_indata = ByDailySaleID
        Me.ShowDialog()
        Return True
    End Function

    Public Function gHelpInA01(ByVal By單號 As String) As Boolean
        Try
            my單號indata = By單號
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            ' Any exception while storing or showing gives False instead of propagating.
            Return False
        End Try
       
    End Function
    Public Function gHelp1InA01(ByVal By單號 As String, Optional name1 As String = "") As Boolean
        Try
            my單號indata2 = By單號
            ' Both caller names disable the same three controls before showing. Any other name
            ' leaves them unchanged.
            If name1 = "frmARToReverseAll" Then
                LinkLabel4.Enabled = False
                LabelPAY1.Enabled = False
                LabelPAY2.Enabled = False
            ElseIf name1 = "frmARRSAll" Then
                LinkLabel4.Enabled = False
                LabelPAY1.Enabled = False
                LabelPAY2.Enabled = False
            End If
            Me.ShowDialog()
           
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
