' Checks the local settings and database before running a chunked download of a customised program
' package, then hands off to a batch file. On load, the form confirms that it is the only running
' copy. It reads the database type and server from an INI file, and it confirms that the database
' holds a customer identifier in PubMSCompUser. When Timer1 fires, PrDownSys uses that identifier
' to stream a binary column from SQL Server into a local archive in 128 KiB pieces. It then stops
' the target process, launches the unpack script and ends the application; any failure shows
' Err.Description and also ends it.
Imports System.IO
Imports System.IO.File
Imports System.IO.Directory
Imports System.Threading
Imports Microsoft
Imports System.Data.SqlClient

Public Class frmToolUp
    ''' <summary>
    ''' Used to restore the status label text after a download attempt finishes or fails.
    ''' </summary>
    Public cSysTemName As String
    Dim leButtonAuto As Boolean = False
    Private Sub frmToolUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DA1 As New DataTable
        Dim CNN1 As ClassDB = Nothing
        Dim MyTokenCode, MyExc As String
        MyTokenCode = ""
        MyExc = ""
        Dim aProName As String
        Dim aProcess() As Process
        ' Another process with the same name means a copy is already running, so this one quits at
        ' once.
        aProName = Process.GetCurrentProcess.ProcessName
        aProcess = Process.GetProcessesByName(aProName)
        If aProcess.Length > 1 Then
            End
        End If
        Me.Icon = My.Resources.EZ124
        Try
            ' Key 500 chooses the database type: the decoded value "M" selects MSSQL, and anything
            ' else, including an empty key, falls through to ACCESS.
            MyTokenCode = Ini_Key_get(Apppath & "\" & puMyINTName_MSSQL, "OPTION", "500")
            If MyTokenCode.Trim <> "" Then
                MyTokenCode = FunPOut(MyTokenCode)
            End If
            Select Case MyTokenCode & ""
                Case "M"
                    PubDBType = "MSSQL"
                Case Else
                    PubDBType = "ACCESS"
            End Select
            ' Key 600 holds the server setting, which is decoded into PuSQL_DBSER only when the
            ' key is not blank.
            MyTokenCode = Ini_Key_get(Apppath & "\" & puMyINTName_MSSQL, "OPTION", "600")
            If MyTokenCode.Trim <> "" Then
                PuSQL_DBSER = FunPOut(MyTokenCode)
            End If
        Catch ex As Exception
            MsgBox("客制資料異常，請洽EZ，客制更新失敗。")
            End
        End Try

        Dim OBJRS As SqlClient.SqlDataReader
        Dim MyMSSQL, MyERR, MySQLC As String
        Try
            Select Case PubDBType
                Case "MSSQL"
                    If OpenDB(CNN1, MyTokenCode, "") = False Then
                        Err.Description = "客制更新失敗：" & vbCrLf & vbCrLf & _
                        "1.系統必須連上網路，請開啟網路。" & vbCrLf & _
                        "2.如電腦已連上網，可能是您的網路連線品質不佳。"
                        ' Err.Raise jumps to the Catch below, which shows the Err.Description set
                        ' here and ends the program.
                        Err.Raise(1)
                    End If
                Case "ACCESS"
                    If OpenDB(CNN1, MyTokenCode, AdoConn1_ConnStr) = False Then
                        Err.Description = MyTokenCode
                        Err.Raise(1)
                    End If
            End Select

            MySQLC = " select C06,C07 from TBA021 "
            CNN1.objCmd.CommandText = MySQLC
            CNN1.objAdapt.SelectCommand = CNN1.objCmd
            CNN1.objAdapt.Fill(DA1)
            ' Only the first row's C07 is used; an empty table or a blank C07 both stop the
            ' program, because PrDownSys needs PubMSCompUser to find the package row.
            If DA1.Rows.Count <= 0 Then
                Err.Description = "資料異常，請勿私自開啟DB任意修改資料，請洽詢開發商。"
                Err.Raise(1)
            Else
                Select Case PubDBType
                    Case "ACCESS"
                        PubMSCompUser = DA1.Rows(0).Item("C07") & ""
                    Case "MSSQL"
                        PubMSCompUser = DA1.Rows(0).Item("C07") & ""
                End Select
                If PubMSCompUser.Trim = "" Then
                    Err.Description = "非客制用戶，請勿非法取得用戶資料。"
                    Err.Raise(1)
                End If
            End If
            DA1.Clear()
            DA1.Reset()

        Catch ex As Exception
            MsgBox(Err.Description)
            End
        Finally
            If CNN1 IsNot Nothing Then CNN1.Close()
        End Try
    End Sub

    Private Sub PrDownSys()
        Dim aProName As String
        Dim aProcess() As Process
        Dim MyMSSQL, MySQLC, MyCuDBName, MyDBField, MyTokenCode As String
        MyMSSQL = ""
        MyTokenCode = ""
        aProName = Process.GetCurrentProcess.ProcessName
        aProcess = Process.GetProcessesByName(aProName)
        Dim DAT1 As SqlClient.SqlDataAdapter
        Dim DSS1 As DataSet
        Dim OBJRS As SqlClient.SqlDataReader

        Dim CNN1 As ClassDBMS = Nothing
        Dim lcZipPath As String
        lcZipPath = Application.StartupPath & "\BackUp\EZCuDown.rar"

        MyDBField = "C01"
        MyCuDBName = "EZ客制程式正式"
        Dim CSize As Long = 0
        Dim BSize As Integer = 128 * 1024
        Dim MsgTmp As String
        Dim RtnInt As Double
        Dim MyFile As IO.FileStream
        Try
            TL.Text = "「EZ客制」程式更新下載中"
            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()
            Dim lcSQL As String
            ' The @A01 parameter is added once and never cleared during the loop, so each READTEXT
            ' command reuses the same customer filter.
            lcSQL = " A01=@A01"
            Dim aTargSQL As String
            aTargSQL = "SELECT DATALENGTH(" & MyDBField & ") FROM " & MyCuDBName & _
                       " WHERE " & lcSQL
            Dim MM As Integer

            If OpenDB(CNN1, MyMSSQL) = False Then
                Err.Description = "無法連線，請先確定電腦連上網路！！在執行更新。"
                Err.Raise(1)
            End If

            CNN1.objCmd.Parameters.Clear()
            CNN1.objCmd.Parameters.AddWithValue("@A01", PubMSCompUser)
            CNN1.objCmd.CommandText = aTargSQL
            ' A missing row or a NULL column yields Nothing or DBNull, which is treated as
            ' "package not ready" in the Else branch.
            Dim LongObj As Object = CNN1.objCmd.ExecuteScalar
            If (LongObj IsNot Nothing) AndAlso (LongObj IsNot DBNull.Value) Then
                MM = CInt(LongObj)
                ' There is one progress step per chunk, plus one. For example, MM = 300000 with
                ' BSize = 131072 gives Int(2.29)+1 = 3.
                ProgressBar1.Maximum = Int(CDbl(MM) / CDbl(BSize)) + 1
                ProgressBar1.Visible = True
                ProgressBar1.Value = 0
                ProgressBar1.Refresh()
                TL.Text = "檔案：0/" & Format(MM, "##,##0")
                Me.Refresh()

                ' READTEXT takes an offset {0} and a length {1}, so each loop pass fetches one
                ' slice of the column without loading the whole value at once.
                MySQLC = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & _
                 MyDBField & ") FROM " & MyCuDBName & _
                 " WHERE " & lcSQL & " READTEXT " & MyCuDBName & "." & MyDBField & " @ptrval {0} {1}"

                Dim theCount As Integer = 0
                Dim n As Integer
                ' FileMode.Create replaces any earlier archive at the same path.
                MyFile = New System.IO.FileStream(lcZipPath, IO.FileMode.Create)

                Do While theCount < MM
                    ' The last chunk is trimmed to what remains: for MM = 300000, the passes read
                    ' 131072, 131072, then 37856 bytes, leaving theCount at exactly 300000.
                    n = IIf(MM - theCount >= BSize, BSize, MM - theCount)
                    ' The loop runs on the UI thread, so the repeated Refresh and DoEvents calls
                    ' keep the form repainting between blocking database reads.
                    Thread.Sleep(500)
                    TL.Text = "檔案：" & Format(theCount, "##,##0") & "/" & Format(MM, "##,##0")
                    ProgressBar1.Refresh()
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()
                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                    CNN1.objCmd.CommandText = String.Format(MySQLC, theCount, n)
                    Dim buffer() As Byte = CNN1.objCmd.ExecuteScalar

                    TL.Text = "檔案：" & Format(theCount, "##,##0") & "/" & Format(MM, "##,##0")
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()
                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                    MyFile.Write(buffer, 0, buffer.Length)

                    theCount += n
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()
                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()
                Loop
                MyFile.Close()
                ' When MM is an exact multiple of BSize, the loop makes one step fewer than
                ' Maximum, so the bar is forced to full here.
                ProgressBar1.Value = ProgressBar1.Maximum

                ProgressBar1.Refresh()
                Me.Refresh()
            Else
                Err.Description = "客制尚未完成，請等候通知，感謝您。"
                Err.Raise(1)
            End If
            CNN1.Close()
            MyTokenCode = "EZCuSys"
            ' Only the first matching process is killed, so the batch file can replace its files.
            aProcess = Process.GetProcessesByName(MyTokenCode)
            If aProcess.Length >= 1 Then
                aProcess(0).Kill()
            End If
            ' The unpack script runs hidden, and End then closes this updater without waiting for
            ' the script.
            RtnInt = Shell(".\BackUp\EZCuDownRAR.bat", AppWinStyle.Hide)
            End
        Catch ex As Exception
            MsgBox(Err.Description)
            End
        Finally
            If CNN1 IsNot Nothing Then
                CNN1.Close()
            End If
            ' These lines reset the label and hide the bar, so a failed attempt leaves the form in
            ' its idle look.
            TL.Text = "「" & cSysTemName & "」更新"
            ProgressBar1.Visible = False
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is disabled before the download starts, so the update runs only once even
        ' though PrDownSys can take several ticks' worth of time.
        Timer1.Enabled = False
        PrDownSys()
    End Sub
End Class
