''' <summary>
''' A modal picture dialog that shows three picture boxes, each tied to one of the public path
''' strings prtxtPhoto1 to prtxtPhoto3, which the caller fills before calling gHelp. On load, each
''' path is handed to Fun_App3.load_pic together with its box. Clicking a box either opens a picker
''' through selectPic or shows the image through ShowPigPic. Which one happens depends on the owner
''' form's name and, for most owners, on whether a particular text box on that owner has the unlock
''' back color. Drag-enter follows the same owner test but accepts images for only two owners, and
''' every handler reports exceptions through Fun_Days.ShowMsg.
''' </summary>
Public Class frmDSPicBox

    ''' <summary>
    ''' Together with PrevResizeY, this holds the first window size seen while the form is not
    ''' minimized. It stays 0 until the first qualifying Resize event.
    ''' </summary>
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    ''' <summary>
    ''' Path for pic1. It goes to every Fun_App3 call for that box, so it is the only link between
    ''' the owner's data and pic1. The same pattern holds for the second and third fields.
    ''' </summary>
    Public prtxtPhoto1 As String = ""
    Public prtxtPhoto2 As String = ""
    Public prtxtPhoto3 As String = ""
    Private ofd As OpenFileDialog

    ''' <summary>
    ''' ShowDialog blocks until the dialog closes, so the function returns only afterwards. It
    ''' returns True whatever way the dialog was closed.
    ''' </summary>
    Public Function gHelp() As Boolean
        Call Me.ShowDialog()
        Return True
    End Function

    Private Sub frmLoadImage_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Sub frmLoadImage_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        ' When Fun_Days.titletype is true, the caption gets the form's Name in brackets as a
        ' prefix. Otherwise only the translated title is shown.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Fun_frmAuto.fw("交易圖片")
        Call Fun_frmAuto.SetFontSize(Me)
        pic1.Enabled = True
        pic2.Enabled = True
        pic3.Enabled = True
        ' Each path is passed both as the first argument and as the third argument, with the
        ' matching box in between.
        Call Fun_App3.load_pic(prtxtPhoto1, pic1, prtxtPhoto1)
        Call Fun_App3.load_pic(prtxtPhoto2, pic2, prtxtPhoto2)
        Call Fun_App3.load_pic(prtxtPhoto3, pic3, prtxtPhoto3)
        Call Fun_Days.ms_ttf(Me, "微軟正黑體")
        ' AllowDrop is turned on only at the end of Load, after the images are loaded. Without it,
        ' the DragEnter handler below would never be raised.
        pic1.AllowDrop = True
        pic2.AllowDrop = True
        pic3.AllowDrop = True
    End Sub

    Private Sub frmLoadImage_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        ' Because of the zero check, only the first size is recorded and later resizes do not
        ' overwrite it. A minimized window is skipped so its collapsed size is never stored.
        If Me.WindowState <> FormWindowState.Minimized AndAlso PrevResizeX = 0 Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all three boxes and picks the box by sender.Name. A box whose name is not
    ''' pic1, pic2 or pic3 does nothing. When the form has no Owner, a click also does nothing.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles pic3.Click, pic2.Click, pic1.Click
        Try
            If Not Owner Is Nothing Then
                Select Case Owner.Name
                    Case "frmDailySale"
                        ' The lock test compares the owner's text box back color with
                        ' Fun_Days.UnLockColor. If they match, the box is editable and selectPic
                        ' is used; otherwise the image is only shown. Each owner type checks a
                        ' different box: TxtC03 here, TxtC05 for frmPurchase and frmBOM, and
                        ' TxtC09 for frmItemReceived.
                        If CType(Owner, frmDailySale).TxtC03.BackColor = Fun_Days.UnLockColor Then
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.selectPic(ofd, pic1, prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.selectPic(ofd, pic2, prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.selectPic(ofd, pic3, prtxtPhoto3)
                            End Select
                        Else
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto3)
                            End Select
                        End If
                    Case "frmPurchase"
                        If CType(Owner, frmPurchase).TxtC05.BackColor = Fun_Days.UnLockColor Then
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.selectPic(ofd, pic1, prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.selectPic(ofd, pic2, prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.selectPic(ofd, pic3, prtxtPhoto3)
                            End Select
                        Else
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto3)
                            End Select
                        End If
                    ' This owner has no lock test, so a click always goes to selectPic.
                    Case "frmDailySalePOSEZ"
                        Select Case sender.Name
                            Case "pic1"
                                Call Fun_App3.selectPic(ofd, pic1, prtxtPhoto1)
                            Case "pic2"
                                Call Fun_App3.selectPic(ofd, pic2, prtxtPhoto2)
                            Case "pic3"
                                Call Fun_App3.selectPic(ofd, pic3, prtxtPhoto3)
                        End Select
                    Case "frmItemReceived"
                        If CType(Owner, frmItemReceived).TxtC09.BackColor = Fun_Days.UnLockColor Then
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.selectPic(ofd, pic1, prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.selectPic(ofd, pic2, prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.selectPic(ofd, pic3, prtxtPhoto3)
                            End Select
                        Else
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto3)
                            End Select
                        End If
                    Case "frmBOM"
                        If CType(Owner, frmBOM).TxtC05.BackColor = Fun_Days.UnLockColor Then
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.selectPic(ofd, pic1, prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.selectPic(ofd, pic2, prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.selectPic(ofd, pic3, prtxtPhoto3)
                            End Select
                        Else
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.ShowPigPic(prtxtPhoto3)
                            End Select
                        End If
                    ' Any owner not named above gets view-only behaviour, with no check of its
                    ' lock color.
                    Case Else
                        Select Case sender.Name
                            Case "pic1"
                                Call Fun_App3.ShowPigPic(prtxtPhoto1)
                            Case "pic2"
                                Call Fun_App3.ShowPigPic(prtxtPhoto2)
                            Case "pic3"
                                Call Fun_App3.ShowPigPic(prtxtPhoto3)
                        End Select
                End Select
            End If
        Catch ex As Exception
            ' The exception and the VB Err object are both passed to ShowMsg. The final False
            ' argument is passed unchanged from both handlers.
            Call Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' drop_Pic is called with the drag event args as soon as a drag enters a box. It runs only for
    ''' frmDailySale when TxtC03 is unlocked, and for frmDailySalePOSEZ. For every other owner, a
    ''' locked frmDailySale, or no owner at all, this handler leaves the event untouched.
    ''' </summary>
    Private Sub pic1_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles pic1.DragEnter, pic2.DragEnter, pic3.DragEnter
        Try
            If Not Owner Is Nothing Then
                Select Case Owner.Name
                    Case "frmDailySale"
                        If CType(Owner, frmDailySale).TxtC03.BackColor = Fun_Days.UnLockColor Then
                            Select Case sender.Name
                                Case "pic1"
                                    Call Fun_App3.drop_Pic(e, pic1, prtxtPhoto1)
                                Case "pic2"
                                    Call Fun_App3.drop_Pic(e, pic2, prtxtPhoto2)
                                Case "pic3"
                                    Call Fun_App3.drop_Pic(e, pic3, prtxtPhoto3)
                            End Select
                        End If
                    ' As in the click handler, this owner accepts drops with no lock test.
                    Case "frmDailySalePOSEZ"
                        Select Case sender.Name
                            Case "pic1"
                                Call Fun_App3.drop_Pic(e, pic1, prtxtPhoto1)
                            Case "pic2"
                                Call Fun_App3.drop_Pic(e, pic2, prtxtPhoto2)
                            Case "pic3"
                                Call Fun_App3.drop_Pic(e, pic3, prtxtPhoto3)
                        End Select

                End Select
            End If
        Catch ex As Exception
            Call Fun_Days.ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub
End Class
