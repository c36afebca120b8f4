''' <summary>
''' The start of EZGetImage (My.Application names it): sets the connection fields that Days reads (the
''' server from hiSys.ini [SERVER] Server=, as the main program reads it), runs one image download
''' through Days.Main, or shows why the database could not be opened (or its name in hiSys.dll OPTION 600 could
''' not be read), and closes.
''' </summary>
Public Class Form1
    Inherits Form

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim AdoSer As ClassDB = Nothing, AdoConn1 As ClassDB = Nothing, ErrMsg As String = ""
        Text = "EZGetImage"
        Dim DBName As String = Ini_Key_get(Apppath & "\" & puMyINTName_MSSQL, "OPTION", "600")
        puPuServer_SER = Ini_Key_get(Apppath & "\hiSys.ini", "SERVER", "Server") : PuDataBase_SER = "ralsalioTooL"
        PuServer = puPuServer_SER
        Try
            If DBName.Trim <> "" Then PuDataBase = FunPOut(DBName)
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Application.DoEvents()
        If ErrMsg = "" AndAlso OpenDB(AdoSer, "S", ErrMsg) AndAlso OpenDB(AdoConn1, "", ErrMsg) Then Days.Main(AdoSer, AdoConn1, "", False) Else MsgBox(ErrMsg)
        If AdoSer IsNot Nothing Then AdoSer.Close()
        If AdoConn1 IsNot Nothing Then AdoConn1.Close()
        Me.Close()
    End Sub
End Class
