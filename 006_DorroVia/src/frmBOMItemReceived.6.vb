' Tracks changes to the current record and handles its received-goods photos. Photo handling runs
' only when PuC261 is "A". Photo paths are the application path plus "\Image\Received", the
' trimmed TxtA01 text and a suffix from -1 to -3. SetPicbox loads those paths into the shared
' objPicBox before viewing. SavePicBox writes the dialog's three pictures to them and then clears
' the dialog's paths. Clicking the thumbnail opens objPicBox as a modal dialog, then reloads the
' thumbnail from the first photo path.
Imports MessagingToolkit.QRCode.Codec
Imports System.Data.SqlClient
Imports System.Windows.Forms


Partial Public Class frmBOMItemReceived
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one " label:new(原始:old)" fragment to refeditFlag for each field that differs from
    ''' the row at myRS.Position. It returns True even when nothing changed, and False only on an
    ''' exception, which can leave partial text behind.
    ''' </summary>
    Private Function get_EditFlag(ByRef refeditFlag As String) As Boolean
        refeditFlag = ""
        Try
            ' With an empty table or a negative position nothing is compared, so refeditFlag stays
            ' empty.
            If mydtdiff.Rows.Count > 0 AndAlso myRS.Position >= 0 Then
                ' C11 is compared as trimmed text; the fields below are compared through DEC_X on
                ' both sides, so formatting differences alone do not count as edits.
                If Trim(mydtdiff.Rows(myRS.Position)("C11")) <> TxtC11.Text Then
                    refeditFlag = refeditFlag & String.Format(" 進貨人員:{0}(原始:{1})", TxtC11.Text, Trim(mydtdiff.Rows(myRS.Position)("C11")))
                End If

                If DEC_X(mydtdiff.Rows(myRS.Position)("C04")) <> DEC_X(TxtC04.Text) Then
                    refeditFlag = refeditFlag & String.Format(" 商品金額:{0}(原始:{1})", FormatRound(TxtC04.Text), FormatRound(mydtdiff.Rows(myRS.Position)("C04")))
                End If
                If DEC_X(mydtdiff.Rows(myRS.Position)("C25")) <> DEC_X(TxtC25.Text) Then
                    refeditFlag = refeditFlag & String.Format(" 四捨五入差額:{0}(原始:{1})", FormatRound(TxtC25.Text), FormatRound(mydtdiff.Rows(myRS.Position)("C25")))
                End If

                If DEC_X(mydtdiff.Rows(myRS.Position)("C12")) <> DEC_X(TxtC12.Text) Then
                    refeditFlag = refeditFlag & String.Format(" 四捨五入差額:{0}(原始:{1})", FormatRound(TxtC12.Text), FormatRound(mydtdiff.Rows(myRS.Position)("C12")))
                End If

            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ClearPicbox()
        If PuC261 = "A" Then  '單張上傳
            objPicBox.prtxtPhoto1 = ""
            objPicBox.prtxtPhoto2 = ""
            objPicBox.prtxtPhoto3 = ""
        End If
    End Sub

    Private Sub ShowPicbox()
        If PuC261 = "A" Then  '單張上傳
            Call load_pic(prtxtPhoto, PictureBox1, Apppath & "\Image\Received" & TxtA01.Text.Trim & "-1")
        End If
    End Sub

    Private Sub SetPicbox()
        If PuC261 = "A" Then  '單張上傳
            objPicBox.prtxtPhoto1 = Apppath & "\Image\Received" & TxtA01.Text.Trim & "-1"
            objPicBox.prtxtPhoto2 = Apppath & "\Image\Received" & TxtA01.Text.Trim & "-2"
            objPicBox.prtxtPhoto3 = Apppath & "\Image\Received" & TxtA01.Text.Trim & "-3"
        End If
    End Sub
    Private Sub SavePicBox()
        If PuC261 = "A" Then  '單張上傳
            Try
                ' An exception in any save skips the remaining saves and the ClearPicbox call, and
                ' is reported through ShowMsg.
                Call SavePic(objPicBox.pic1, objPicBox.prtxtPhoto1, Apppath & "\Image\Received" & TxtA01.Text.Trim & "-1", "Received" & TxtA01.Text.Trim & "-1")
                Call SavePic(objPicBox.pic2, objPicBox.prtxtPhoto2, Apppath & "\Image\Received" & TxtA01.Text.Trim & "-2", "Received" & TxtA01.Text.Trim & "-2")
                Call SavePic(objPicBox.pic3, objPicBox.prtxtPhoto3, Apppath & "\Image\Received" & TxtA01.Text.Trim & "-3", "Received" & TxtA01.Text.Trim & "-3")
                Call ClearPicbox()
            Catch ex As Exception
                Call ShowMsg(Me, ex, Err)
            End Try
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If TxtA01.Text = "" Then Exit Sub
        ' When myDataFlag is 0 the dialog opens only if the thumbnail already shows an image;
        ' otherwise it opens even with no image.
        If myDataFlag = 0 And PictureBox1.Image Is Nothing Then Exit Sub '改為無圖片才不檢視 2020-9-28

        If myDataFlag = 0 Then
            objPicBox.pic1.Enabled = False
            objPicBox.pic2.Enabled = False
            objPicBox.pic3.Enabled = False
            ' Only when myDataFlag is 0 are the pictures disabled and the dialog pointed at the
            ' record's stored files; otherwise the pictures are enabled and whatever paths the
            ' dialog already holds are kept.
            call SetPicbox()
        Else
            objPicBox.pic1.Enabled = True
            objPicBox.pic2.Enabled = True
            objPicBox.pic3.Enabled = True
        End If

        objPicBox.Owner = Me
        objPicBox.ShowDialog()
        ' After the dialog closes, the thumbnail is refreshed from the dialog's first path, so any
        ' picture chosen there shows on the form.
        Call load_pic(prtxtPhoto, PictureBox1, objPicBox.prtxtPhoto1)

    End Sub
 
    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
 
    End Sub
End Class
