' Provides a form for getting the framework installer: one link opens an information page in a
' browser, a second runs the installer from the application's htm folder or downloads it first,
' and a third opens the download URL in a browser. The download path runs LinkLabel2 →
' PrDownSys_CloseExe_Http → down_load_file, which streams the response into str檔案暫存位置 while
' advancing ProgressBar1, then compares the saved length with a fixed byte count. The fields hold
' the file name, the local path and URL built from it, and the FileInfo and size that both length
' checks reuse.
Imports System.Net

Public Class frmNetIntall_461Up

    Dim leRn As Boolean
    Dim str檔案名稱 = "dotNetF472.exe"
    ''' <summary>
    ''' Built during field initialization, so Apppath must already be set when the form is
    ''' constructed; LinkLabel2 and the Finally block repeat the same path as a literal.
    ''' </summary>
    Dim str檔案暫存位置 As String = Apppath & "\htm\" & str檔案名稱
    Dim strURL As String = "http://downloads.example/files/" & str檔案名稱
    Dim infoReader As System.IO.FileInfo
    Dim filesizeMain As Integer = 0


    Private Sub frmMainSQLup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMainSQLup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' When titletype is true, the form's name in brackets is put in front of the caption.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & "安裝 .NET Framework 4.7.2"

        Me.Icon = AppFromIcon()

        SetFontSize(Me)
        ms_ttf(Me, "微軟正黑體")

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Tries one browser executable first and falls back to a second only if Process.Start throws;
    ''' a failure of the fallback is swallowed, so the user sees nothing.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Dim Buh As Boolean = False
        Try
            System.Diagnostics.Process.Start("chrome.exe", "https://www.gdaily.org/362/download-net-framework-direct")
            Buh = True
        Catch ex As Exception
            Buh = False
        End Try
        If Buh = False Then
            Try
                System.Diagnostics.Process.Start("Iexplore.exe", "https://www.gdaily.org/362/download-net-framework-direct")
            Catch ex As Exception
                Buh = True
            End Try
        End If

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        ' An existing installer is launched without any size check; only a missing file goes
        ' through the download path.
        If My.Computer.FileSystem.FileExists(Apppath & "\htm\dotNetF472.exe") Then
            System.Diagnostics.Process.Start(Apppath & "\htm\dotNetF472.exe")
        Else
            PrDownSys_CloseExe_Http()
        End If

    End Sub


    ''' <summary>
    ''' Downloads only when the file is missing or its length differs from the expected count; Exit
    ''' Sub still runs Finally, which hides the bar and launches the installer whenever the file
    ''' exists, including after ShowMsg reported an error.
    ''' </summary>
    Private Sub PrDownSys_CloseExe_Http()

        Try

            If My.Computer.FileSystem.FileExists(str檔案暫存位置) Then
                infoReader = My.Computer.FileSystem.GetFileInfo(str檔案暫存位置)
                filesizeMain = infoReader.Length

                ' A partial file of, say, 1,000 bytes fails this test and is downloaded again over
                ' itself.
                If filesizeMain <> 83943272 Then
                    down_load_file()
                End If
            Else
                down_load_file()
            End If

            Exit Sub
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally

            ProgressBar1.Visible = False
            If My.Computer.FileSystem.FileExists(Apppath & "\htm\dotNetF472.exe") Then
                System.Diagnostics.Process.Start(Apppath & "\htm\dotNetF472.exe")
            End If

        End Try

    End Sub

    Private Sub down_load_file()

        Dim webRequest As System.Net.HttpWebRequest
        Dim webResponse As System.Net.HttpWebResponse
        Dim strFilePath As String
        Dim inStream As System.IO.Stream
        Dim outStream As System.IO.Stream
        Dim buffer(1023) As Byte
        Dim sizeOfContent As Long
        Dim lbytesRead As Long = 0
        Dim ibytesRead As Int32


        ProgressBar1.Visible = True
        ProgressBar1.Refresh()
        Me.Refresh()

        webRequest = CType(System.Net.WebRequest.Create(strURL), System.Net.HttpWebRequest)
        webResponse = CType(webRequest.GetResponse(), System.Net.HttpWebResponse)

        strFilePath = str檔案暫存位置
        sizeOfContent = webResponse.ContentLength

        If ProgressBar1 IsNot Nothing Then
            ' The extra 1 lets Value reach the full byte count without exceeding Maximum.
            ProgressBar1.Maximum = CInt(sizeOfContent) + 1
            System.Windows.Forms.Application.DoEvents()
        End If

        inStream = webResponse.GetResponseStream
        ' FileMode.Create truncates any earlier partial file before writing.
        outStream = New System.IO.FileStream(strFilePath, System.IO.FileMode.Create)
        ibytesRead = inStream.Read(buffer, 0, buffer.Length)

        ' Read returns 0 at end of stream; the running total feeds the bar, and DoEvents keeps the
        ' form repainting while this synchronous loop holds the UI thread.
        Do While ibytesRead > 0

            lbytesRead = ibytesRead + lbytesRead
            System.Windows.Forms.Application.DoEvents()

            outStream.Write(buffer, 0, ibytesRead)
            If ProgressBar1 IsNot Nothing Then
                ProgressBar1.Value = CInt(lbytesRead)
                Application.DoEvents()
            End If

            ibytesRead = inStream.Read(buffer, 0, buffer.Length)
            System.Windows.Forms.Application.DoEvents()

        Loop

        ' Closing before the check flushes buffered bytes, so the length read below covers
        ' everything written.
        outStream.Close()
        inStream.Close()

        If My.Computer.FileSystem.FileExists(str檔案暫存位置) Then
            infoReader = My.Computer.FileSystem.GetFileInfo(str檔案暫存位置)
            filesizeMain = infoReader.Length

            ' A mismatch is raised as error 1 and reaches the caller's Catch, which passes it to
            ' ShowMsg.
            If filesizeMain <> 83943272 Then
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
    ''' Same two-browser fallback as LinkLabel1, opening the installer's URL.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        Dim Buh As Boolean = False
        Try
            System.Diagnostics.Process.Start("chrome.exe", strURL)
            Buh = True
        Catch ex As Exception
            Buh = False
        End Try
        If Buh = False Then
            Try
                System.Diagnostics.Process.Start("Iexplore.exe", strURL)
            Catch ex As Exception
                Buh = True
            End Try
        End If

    End Sub
End Class
