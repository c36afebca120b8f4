''' <summary>
''' Walks the user through fixing Office problems that stop Excel printing: the form shows a
''' numbered help text and a version dropdown, and its link handlers open download files under
''' pubhttpMain. The repair button removes the registry type-library subkeys under one fixed TypeLib
''' GUID for every Excel version except the one chosen, then asks for a reboot. The load handler
''' must fill ComboC11 before the repair can pick a version.
''' </summary>
Public Class frmOFFIntall

    Private Sub frmMainSQLup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMainSQLup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The bracketed form name is prefixed to the title only when Fun_Days.titletype is true.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & "安裝 MICROSOFT OFFICE"
        Me.Icon = AppFromIcon()
        SetFontSize(Me)

        Label2.Text = fw("1.未安裝MICROSOFT OFFICE Excel。" & strNewLine & strNewLine & _
                         "2.OFFICE尚未啟用。" & strNewLine2 & _
                         "3.列印元件遺失、異常。(可正常開啟文件，但EzTooL無法列印)" & strNewLine2 & _
                         "【解決方案】" & strNewLine2)
        Label2.Text += fw("請務必依序執行:" & strNewLine2 & _
                         "  (1)請檢查您的Excel是否為2016以下或未啟用" & strNewLine & _
                         "  (2)如果您非2016以下也已啟用office，" & strNewLine & _
                         "請在下方下拉方塊選擇您所安裝的版本，並按修復" & strNewLine & _
                         "  (3)如上方2種方式都不能正常列印，請執行(4)" & strNewLine & _
                         "  (4)移除原Office，重新安裝 Microsoft Office 2016(含)以上 正式版本並啟用它。")

        ' aa holds the combo values and bb the matching display text, so picking "2013" yields
        ' SelectedValue "1.8", which the repair button uses to choose which subkeys to keep.
        Dim aa(3), bb(3) As String
        aa(0) = "1.6" : bb(0) = "2007"
        aa(1) = "1.7" : bb(1) = "2010"
        aa(2) = "1.8" : bb(2) = "2013"
        aa(3) = "1.9" : bb(3) = "2016以上、365"
        ComboListsNotDB(ComboC11, aa, bb)

        ms_ttf(Me, "微軟正黑體")
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Skips the download when get_program_install reports the interop package is already
        ' present.
        If get_program_install("microsoft office 2010 primary interop assemblies") Then
            MsgBox_fw("您已安裝，無需再下載。")
            Exit Sub
        End If

        GetWeb(pubhttpMain.ToString & "o2010pia.msi")
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub
    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb(pubhttpMain.ToString & "office_runtime.exe")
    End Sub
    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        GetWeb(pubhttpMain.ToString & "office_runtime.rar")
    End Sub

    ''' <summary>
    ''' Deletes one version subkey, such as "1.7", under the fixed TypeLib GUID in
    ''' HKEY_CLASSES_ROOT. Errors such as a missing key or denied access are swallowed, so callers
    ''' can try each version without checking first.
    ''' </summary>
    Sub killexcel_regedit(str1 As String)
        Try
            My.Computer.Registry.ClassesRoot.DeleteSubKey("TypeLib\{00020813-0000-0000-C000-000000000046}\" & str1)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Only the chosen version survives; for example "1.8" deletes 1.6, 1.7 and 1.9. With no
        ' matching selection nothing is deleted, yet the completion message still appears.
        Select Case ComboC11.SelectedValue
            Case "1.6"
                killexcel_regedit("1.7")
                killexcel_regedit("1.8")
                killexcel_regedit("1.9")

            Case "1.7"
                killexcel_regedit("1.6")
                killexcel_regedit("1.8")
                killexcel_regedit("1.9")
            Case "1.8"
                killexcel_regedit("1.6")
                killexcel_regedit("1.7")
                killexcel_regedit("1.9")
            Case "1.9"
                killexcel_regedit("1.6")
                killexcel_regedit("1.7")
                killexcel_regedit("1.8")
        End Select

        MsgBox_fw("修復完成，請重新啟動電腦再測試一次")
    End Sub
End Class
