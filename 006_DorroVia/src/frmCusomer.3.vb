' Opens the customer form modally, either as a lookup that hands back the chosen customer id or as
' a display driven by two passed values.
Imports System.Data.SqlClient
Imports MessagingToolkit.QRCode.Codec

Partial Public Class frmCusomer
    Inherits System.Windows.Forms.Form

#Region "gHelp"


    Public Function gHelp(ByVal rStr As String, ByRef rCuId As String) As Boolean
        myDataFlag = 0
        mydt.Clear()
        myShowFlag = 1
        Me.RadioButton1.Checked = True
        mycnStr = rStr
        bolGhelp = True
        ' ShowDialog blocks until the form closes, so myCuID read next holds what the dialog left.
        Me.ShowDialog()
        rCuId = myCuID
        Return True
    End Function

    Public Function gHelp_Show(ByVal byA01 As String, ByVal byTypeValue As String) As Boolean
        Try
            mygHelpShowA01 = byA01
            mygHelpShowType = byTypeValue
            Me.ShowDialog()
            ' Returns False whether or not the dialog raised an exception.
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

End Class
