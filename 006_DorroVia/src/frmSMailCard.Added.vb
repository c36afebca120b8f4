' Fills one card tab's controls from a "|"-separated setting string. An empty string gives the
' default greeting built around Strday. Otherwise each field, in order, sets its control. The
' ninth field loads an image file from the Image folder and records its path in prtxtPhoto, using
' the PictureBox name to pick the slot.
Partial Public Class frmSMailCard
    ''' <summary>
    ''' Shows a saved card setting (checked|1 or 4|combo1|t1|combo2|t2|t3|ckMsg|image, as
    ''' subSaveCardData writes it) in the tab's controls; a blank setting shows the default greeting.
    ''' </summary>
    Private Sub ShowCardData(ByVal StrPuc As String, ByRef ck As CheckBox, ByRef rb1 As RadioButton, ByRef rb4 As RadioButton, ByRef t1 As TextBox, ByRef t2 As TextBox, ByRef t3 As TextBox, ByRef combo1 As ComboBox, ByRef combo2 As ComboBox, ByRef PB As PictureBox, ByVal Strday As String)
        If StrPuc = "" Then
            ck.Checked = True : rb1.Checked = True
            combo1.SelectedValue = "A" : combo2.SelectedValue = "A"
            t1.Text = fw("您好，祝您") & Strday & "，"
            t2.Text = fw("送上最誠摯的祝福。")
            t3.Text = ""
            ckMsg.Checked = False
            PB.Image = Nothing
            Exit Sub
        End If
        ' Only the fields present are applied, so a short string leaves later controls as they
        ' were. Fields past the ninth fall through the Select and are ignored.
        Dim Pary As String() = Split(StrPuc, "|")
        For i As Integer = 0 To UBound(Pary)
            Select Case i
                ' The text is converted implicitly to Boolean, so a field that is neither Boolean
                ' nor numeric throws.
                Case 0 : ck.Checked = Pary(i)
                ' Any value other than "4", including an empty one, selects rb1.
                Case 1 : If Pary(i) = "4" Then rb4.Checked = True Else rb1.Checked = True
                Case 2 : combo1.SelectedValue = Pary(i)
                Case 3 : t1.Text = Pary(i)
                Case 4 : combo2.SelectedValue = Pary(i)
                Case 5 : t2.Text = Pary(i)
                Case 6 : t3.Text = Pary(i)
                ' ckMsg is the form's own checkbox, not a parameter, so every tab sets the same
                ' control.
                Case 7 : ckMsg.Checked = Pary(i)
                Case 8
                    Dim f As String = Apppath & "\Image\" & Pary(i)
                    PB.Image = Nothing
                    ' For a PictureBox named "PB2", Mid gives "2" as the slot. The slot is cleared
                    ' first, so a missing or unreadable file leaves no stale path.
                    prtxtPhoto(Mid(PB.Name, 3, 1)) = ""
                    If Pary(i).Trim <> "" AndAlso My.Computer.FileSystem.FileExists(f) Then
                        Try
                            ' Reading the bytes into a MemoryStream means the Image does not keep
                            ' the file open. A failed decode is ignored and leaves the picture
                            ' empty.
                            PB.Image = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(f)))
                            prtxtPhoto(Mid(PB.Name, 3, 1)) = f
                        Catch ex As Exception
                        End Try
                    End If
            End Select
        Next
    End Sub
End Class
