' Refreshes the image files in the application's Image folder from a database image table,
' downloading only those whose stored byte length differs from the local file size. It opens a
' second connection and reads a registry key and a company user from TBA021. It then stamps a
' start date on a matching licensing row and loops over the images while advancing a progress bar.
' When the loop ends, it copies that start date into the last-download date. Any failure is
' re-raised through Err and shown in a message box, and the form closes afterward in every case.
Option Explicit On
Imports EZTDLL.Message
Imports EZTDLL.Date2Int
Imports EZTDLL.FilePath
Imports EZTDLL.RichTextBoxUtil
Imports EINV.SDK.Models
Imports EINV.SDK.Params
Imports EZInvoice.eINV

Public Class frmMainAsToMS_PIC2
    Private err_tb As String = "", err_col As String = ""
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmMainAsToMS_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMainAsToMS_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ImeSet(Me, "TextBox", ImeMode.OnHalf)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rsIMGW As New DataTable, i As Integer, tmp As String, imgF As String = ""

        ' The button and panel are reset in the Finally block, so the form cannot be restarted
        ' while a run is in progress.
        Button1.Enabled = False
        Button2.Visible = False
        LabLoad.Text = ""
        PanLoad.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 0
        Dim csql As ClassMSDB = Nothing

        Kill_process("EZGetImage")

        Try

            ' OpenDB sets csql, or puts its error text in imgF, which is raised so the outer Catch
            ' can show it.
            If Not OpenDB(csql, imgF) Then
                Err.Description = imgF
                Err.Raise(1)
            End If

            PubMS_SysKEY = FunPOut(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Ralsalio\EZtool", "MSKey", Nothing))

            ' If the key is blank, the method leaves without a message, but Finally still closes
            ' csql, resets the controls and closes the form.
            If PubMS_SysKEY.Trim = "" Then
                Exit Sub
            End If

            tmp = " select * from TBA021 "
            AdoConn1.objCmd.CommandText = tmp
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(rsIMGW)
            ' Only the first row's C07 is used; if the table is empty, PubMSCompUser keeps
            ' whatever value it already had.
            If rsIMGW.Rows.Count > 0 Then
                PubMSCompUser = rsIMGW.Rows(0).Item("C07")
            End If
            ' Clear and Reset drop both the rows and the columns, so the same table can be filled
            ' again with the image query's different columns.
            rsIMGW.Clear()
            rsIMGW.Reset()

            Application.DoEvents()

            Try
                ' C04 is fetched as its byte length rather than its contents, with null becoming
                ' 0, so the comparison below never loads the image data.
                tmp = "select A01,A02,C01,isnull(DATALENGTH(C04),0) as C04 from ImageTable "
                tmp = String.Format(tmp, SqlInsert(PubMSCompUser), SqlInsert(PubMS_SysKEY))
                AdoConn1.objCmd.CommandText = tmp
                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                AdoConn1.objAdapt.Fill(rsIMGW)

                ' This update goes through csql, not AdoConn1.
                tmp = " Update a Set a.開始下載日=getdate() From cardhome.dbo.EZ授權電腦 a"
                tmp = tmp & " where a.企業帳號={0} and a.系統ID={1} and a.有效='Y'"
                tmp = String.Format(tmp, SqlInsert(PubMSCompUser), SqlInsert(PubMS_SysKEY))
                csql.objCmd.CommandText = tmp
                csql.objCmd.ExecuteNonQuery()

                ProgressBar1.Maximum = rsIMGW.Rows.Count + 1
                ProgressBar1.Value = 0
                Dim cImages As New EZTSlogic.BImages()
                LabLoad.Text = "0" & "/" & rsIMGW.Rows.Count
                For i = 0 To rsIMGW.Rows.Count - 1
                    Dim sFIL As String = "", imgLen As Integer = -1
                    ' For example, C04 of 2048 and a local file of 2048 bytes skips the download,
                    ' while a missing file leaves imgLen at -1 and always downloads.
                    Dim sN As Integer = CInt(CDBL_X(rsIMGW.Rows(i).Item("C04")))
                    sFIL = Application.StartupPath & "\Image\" & Trim(rsIMGW.Rows(i).Item("A02"))

                    If My.Computer.FileSystem.FileExists(sFIL) Then
                        Dim sFILINFO As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFIL)
                        imgLen = sFILINFO.Length
                        sFILINFO.IsReadOnly = False
                    End If
                    If (sN <> imgLen) AndAlso Not cImages.fun_fileDown(AdoConn1, Application.StartupPath, rsIMGW.Rows(i).Item("A01"), rsIMGW.Rows(i).Item("A02"), imgF) Then
                        Err.Description = imgF
                        Err.Raise(1)
                    End If
                    Threading.Thread.Sleep(200)

                    ProgressBar1.Value += 1
                    ' DoEvents runs on every second image, so the UI stays responsive without
                    ' yielding on each step.
                    If ProgressBar1.Value Mod 2 = 0 Then Application.DoEvents()
                    LabLoad.Text = ProgressBar1.Value & "/" & rsIMGW.Rows.Count
                Next

                ' This line is reached only if every download succeeded; an earlier failure raises
                ' before it, so the last-download date keeps its previous value.
                tmp = " Update a Set a.最後下載日=a.開始下載日 From cardhome.dbo.EZ授權電腦 a"
                tmp = tmp & " where a.企業帳號={0} and a.系統ID={1} and a.有效='Y'"
                tmp = String.Format(tmp, SqlInsert(PubMSCompUser), SqlInsert(PubMS_SysKEY))
                csql.objCmd.CommandText = tmp
                csql.objCmd.ExecuteNonQuery()

            Catch ex As Exception
                ' The inner Catch re-raises with the current Err.Description, and the outer Catch
                ' then shows that text to the user.
                Err.Description = Err.Description
                Err.Raise(1)
            End Try


            MsgBox_fw("成功覆蓋本機電腦所有圖片。")
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        Finally
            If Not csql Is Nothing Then csql.Close()

            ProgressBar1.Value = 0
            ProgressBar1.Maximum = 0
            Button1.Enabled = True
            Button2.Visible = True
            PanLoad.Visible = False

            Me.Close()
        End Try

    End Sub

End Class
