''' <summary>
''' The start of EZGetImage (My.Application names it): sets the connection fields that Days reads,
''' runs one image download through Days.Main and closes.
''' </summary>
Public Class Form1
    Inherits Form

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim AdoSer As ClassDB = Nothing, AdoConn1 As ClassDB = Nothing, ErrMsg As String = ""
        Text = "EZGetImage"
        Dim DBName As String = Ini_Key_get(Apppath & "\" & puMyINTName_MSSQL, "OPTION", "600")
        puPuServer_SER = "localhost" : PuDataBase_SER = "ralsalioTooL"
        PuServer = "localhost"
        If DBName.Trim <> "" Then PuDataBase = FunPOut(DBName)
        Application.DoEvents()
        If OpenDB(AdoSer, "S", ErrMsg) AndAlso OpenDB(AdoConn1, "", ErrMsg) Then Days.Main(AdoSer, AdoConn1, "", False)
        If AdoSer IsNot Nothing Then AdoSer.Close()
        If AdoConn1 IsNot Nothing Then AdoConn1.Close()
        Me.Close()
    End Sub
End Class
