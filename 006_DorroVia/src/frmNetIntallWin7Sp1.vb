''' <summary>
''' Helps the user install Windows 7 SP1 by picking the 64- or 32-bit installer on load, then either
''' opening a download page in a browser or fetching the installer into the htm folder under Apppath
''' and running it. Load sets the shared fields for file name, expected byte size, URL and local
''' path, and every link handler reads them, so Load must run first. The second link reuses a local
''' copy whose length equals the expected size; otherwise it streams the file over HTTP while
''' updating ProgressBar1, checks the length and raises an error that ShowMsg reports. The third
''' link hands the same URL to a browser.
''' </summary>
Public Class frmNetIntallWin7Sp1
    Dim leRn As Boolean
    Dim str檔案名稱 As Object = ""
    ''' <summary>
    ''' Expected length in bytes of the installer. A local or downloaded file counts as complete
    ''' only when its length equals this value exactly.
    ''' </summary>
    Dim intsize As Integer = 0
    Dim str檔案暫存位置 As String = Apppath & "\htm\" & str檔案名稱
    Dim strURL As String = "http://downloads.example/files/" & str檔案名稱
    Private Sub frmMainSQLup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frmMainSQLup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & "安裝 Windows 7 SP1"
        Me.Icon = MBastIn.AppFromIcon
        SetFontSize(Me)
        ms_ttf(Me, "微軟正黑體")
        ' Picks the installer to match the operating system's bitness, then rebuilds the URL and
        ' local path from the chosen name.
        If System.Environment.Is64BitOperatingSystem = True Then
            str檔案名稱 = "KB976932-X64.exe"
            intsize = 947070088
            strURL = "http://downloads.example/files/" & str檔案名稱
            str檔案暫存位置 = Apppath & "\htm\" & str檔案名稱
        Else
            str檔案名稱 = "KB976932-X86.exe"
            intsize = 563934504
            strURL = "http://downloads.example/files/" & str檔案名稱
            str檔案暫存位置 = Apppath & "\htm\" & str檔案名稱
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Tries chrome.exe first. If Process.Start throws, the flag stays False and Iexplore.exe
        ' is tried with the same page.
        Dim chr彈窗是成功的真假 As Boolean = False
        Try

            'Chrome瀏覽器
            Process.Start("chrome.exe", "https://www.microsoft.com/zh-TW/download/details.aspx?id=5842")

            chr彈窗是成功的真假 = True
        Catch ex As Exception
            chr彈窗是成功的真假 = False
        End Try
        If chr彈窗是成功的真假 = False Then
            Try

                'IE瀏覽器
                Process.Start("Iexplore.exe", "https://www.microsoft.com/zh-TW/download/details.aspx?id=5842")

            Catch ex As Exception
                chr彈窗是成功的真假 = True
            End Try
        End If
    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' An existing file of any size is launched directly here; the size check happens only on
        ' the download path.
        If My.Computer.FileSystem.FileExists(Apppath & "\htm\" & str檔案名稱) = True Then
            Process.Start(Apppath & "\htm\" & str檔案名稱)
        Else
            PrDownSys_CloseExe_Http()
        End If
    End Sub
#Region "Down Sys Exe"
    Dim infoReader As System.IO.FileInfo
    Dim filesizeMain As Integer = 0
    Private Sub PrDownSys_CloseExe_Http()

        Try

            If My.Computer.FileSystem.FileExists(str檔案暫存位置) = True Then

                infoReader = My.Computer.FileSystem.GetFileInfo(str檔案暫存位置)
                ' CType throws if the length exceeds Integer range, and that lands in the Catch
                ' below.
                filesizeMain = CType(infoReader.Length, Integer)
                If filesizeMain = intsize Then
                    '不用下載
                Else
                    down_load_file()
                End If
            Else
                down_load_file()
            End If

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            ProgressBar1.Visible = False
            ' Runs after a successful download or a reused file, and also after an error has been
            ' shown, so the launch is attempted in every case.
            Process.Start(Apppath & "\htm\" & str檔案名稱)
        End Try
    End Sub
    Private Sub down_load_file()
        ProgressBar1.Visible = True
        ProgressBar1.Refresh()
        Me.Refresh()

        Dim myHttpWebRequest As System.Net.HttpWebRequest = System.Net.WebRequest.Create(strURL)
        Dim myHttpWebResponse As System.Net.HttpWebResponse = myHttpWebRequest.GetResponse
        ' The response is opened before the local file is created, so a failed request leaves any
        ' existing file untouched.
        Dim step_all As Long = myHttpWebResponse.ContentLength
        If ProgressBar1 IsNot Nothing Then
            ' Adding one keeps Maximum above zero when ContentLength is 0, and keeps the final
            ' Value, which equals the total bytes read, at or below Maximum.
            ProgressBar1.Maximum = step_all + 1
            System.Windows.Forms.Application.DoEvents()
        End If

        Dim sm As System.IO.Stream = myHttpWebResponse.GetResponseStream
        Dim re As System.IO.Stream = New System.IO.FileStream(str檔案暫存位置, IO.FileMode.Create)

        Dim step_now As Long = 0
        ' Copies 1024 bytes at a time. A short read gives a smaller os, and only those bytes are
        ' written.
        Dim by(1023) As Byte
        Dim os As Integer = sm.Read(by, 0, by.Length)

        While os > 0
            step_now = os + step_now
            ' The copy runs on the UI thread, so DoEvents keeps the form painting and responsive
            ' between reads.
            System.Windows.Forms.Application.DoEvents()


            re.Write(by, 0, os)
            If ProgressBar1 IsNot Nothing Then
                ProgressBar1.Value = step_now
                System.Windows.Forms.Application.DoEvents()
            End If
            os = sm.Read(by, 0, by.Length)
            System.Windows.Forms.Application.DoEvents()
        End While
        re.Close()
        sm.Close()
        ' Checks the saved length against intsize. On a mismatch it raises error 1 with a message
        ' naming the file, which the caller's Catch passes to ShowMsg.
        If My.Computer.FileSystem.FileExists(str檔案暫存位置) = True Then
            infoReader = My.Computer.FileSystem.GetFileInfo(str檔案暫存位置)
            filesizeMain = CType(infoReader.Length, Integer)
            If filesizeMain = intsize Then
                '沒問題~
            Else
                Err.Description = "下載檔案失敗。" & str檔案名稱
                Err.Raise(1)
            End If
        Else
            Err.Description = "下載檔案失敗。" & str檔案名稱
            Err.Raise(1)
        End If
        leRn = True
    End Sub

    ''' <summary>
    ''' Opens the direct installer URL chosen in Load in a browser, using the same chrome.exe then
    ''' Iexplore.exe fallback as the first link.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim chr彈窗是成功的真假 As Boolean = False
        Try

            'Chrome瀏覽器
            Process.Start("chrome.exe", strURL)

            chr彈窗是成功的真假 = True
        Catch ex As Exception
            chr彈窗是成功的真假 = False
        End Try
        If chr彈窗是成功的真假 = False Then
            Try

                'IE瀏覽器
                Process.Start("Iexplore.exe", strURL)

            Catch ex As Exception
                chr彈窗是成功的真假 = True
            End Try
        End If
    End Sub
#End Region


End Class
