' Prints or e-mails a purchase order identified by TxtNo, and sets the form's visible inputs to
' match the chosen print format. When the print format is "1" and PuC797 is "A", one of three
' TBB022Q template routines builds the output, picked by pub_套印跑法 and its bolContinue result.
' Every other case goes through subPrint3. The mail path copies the built file to a fixed
' Purchase_Send file, passes it to frmSMailMsg, and records the send on the TBB022Q row. The
' selection handlers and showLable toggle between an order-number input and a date-range input,
' and LKC02 flips the shared Orderby sort flag.
Imports System.IO

Partial Public Class frmPurchasePrnEn
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' An empty TxtNo makes this click do nothing in the format "1" / PuC797 "A" case. Any other
    ''' format or PuC797 value goes straight to subPrint3(True).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboprnType.SelectedValue = "1" Then
            If PuC797 = "A" Then
                If TxtNo.Text <> "" Then
                    Dim frm_Xls As String = ""
                    Dim PrnFile As String = ""
                    Dim Shp As String = ""
                    Dim bolPdf As Boolean = False


                    ' It is called with True here and with False in the Finally block, so the
                    ' False call runs even when a template routine fails.
                    sub_FormLoadMose(True)

                    Try
                        Dim bolContinue As Boolean = False
                        ' A True result selects the Npoi routine. Otherwise bolContinue, filled by
                        ' pub_套印跑法, chooses between fun_Exceldefprn2 (False) and fun_Exceldefprn3
                        ' (True).
                        If pub_套印跑法("TBB022Q", bolContinue) Then
                            If Not fun_Exceldefprn2_Npoi("TBB022Q", TxtNo.Text, True, Shp, frm_Xls, bolPdf, PrnFile) Then
                                ' In this call the last argument returns the failure text. It is
                                ' copied into Err.Description and raised so the Catch below can
                                ' report it through ShowMsg.
                                Err.Description = PrnFile
                                Err.Raise(1)
                            End If
                        Else
                            If bolContinue = False Then
                                If Not fun_Exceldefprn2("TBB022Q", TxtNo.Text, True, Shp, frm_Xls, bolPdf, PrnFile) Then
                                    Err.Description = PrnFile
                                    Err.Raise(1)
                                End If
                            Else
                                If Not fun_Exceldefprn3("TBB022Q", TxtNo.Text, True, Shp, frm_Xls, bolPdf, PrnFile) Then
                                    Err.Description = PrnFile
                                    Err.Raise(1)
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ShowMsg(Me, ex, Err, , False)
                    Finally
                        sub_FormLoadMose(False)
                    End Try

                    ' This runs after the Try block, so it also runs when the build failed, if the
                    ' routine set bolPdf before failing.
                    If bolPdf Then
                        Dim f As New afrmTExcel
                        f.Owner = Me
                        f.gHelp("TBB022Q")
                    End If
                End If
            Else
                subPrint3(True)
            End If
        Else
            subPrint3(True)
        End If
    End Sub

    ''' <summary>
    ''' An empty address or one rejected by CheckEmailTXT stops the send before anything is written
    ''' to the database.
    ''' </summary>
    Private Sub btnSendMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtMail.Text = "" Then
            MsgBox_fw(FW("請輸入廠商Email"))
            Exit Sub
        ElseIf CheckEmailTXT(txtMail.Text) = False Then
            MsgBox_fw(FW(" E-Mail格式錯誤"))
            Exit Sub
        End If

        ' A changed address is saved first to TBA006.C20 on the row whose A01 equals strC02.
        ' Single quotes in the key are doubled to keep the SQL literal intact.
        If strMail <> txtMail.Text Then
            Dim upSql As String
            upSql = " Update TBA006 set "
            upSql &= String.Format("C20={0}", SqlInsert(txtMail.Text))
            upSql &= " where A01='" & Replace(strC02, "'", "''") & "'"
            AdoConn1.objCmd.CommandText = upSql
            AdoConn1.objCmd.ExecuteNonQuery()
        End If


        lblSend.Text = FW("採購單(國外)準備中...")
        lblSend.Refresh()
        lblSend.Visible = True
        Try
            Dim M_text, PrnFile, Shp As String
            M_text = "" : PrnFile = "" : Shp = ""
            Dim bolPdf As Boolean = False

            If PuC797 = "A" Then
                Dim bolContinue As Boolean = False
                If pub_套印跑法("TBB022Q", bolContinue) Then
                    ' Unlike the print button, the fourth argument here receives the built file
                    ' path and M_text receives the failure text.
                    If Not fun_Exceldefprn2_Npoi("TBB022Q", TxtNo.Text, False, PrnFile, Shp, bolPdf, M_text) Then
                        Err.Description = M_text
                        Err.Raise(1)
                    End If
                Else
                    If bolContinue = False Then
                        If Not fun_Exceldefprn2("TBB022Q", TxtNo.Text, False, PrnFile, Shp, bolPdf, M_text) Then
                            Err.Description = M_text
                            Err.Raise(1)
                        End If
                    Else
                        If Not fun_Exceldefprn3("TBB022Q", TxtNo.Text, False, PrnFile, Shp, bolPdf, M_text) Then
                            Err.Description = M_text
                            Err.Raise(1)
                        End If
                    End If
                End If
            Else
                ' When PuC797 is not "A", the file is assumed to be the fixed Purchase_Temp.xls
                ' that subPrint3(False) produces.
                subPrint3(False)
                PrnFile = Apppath & "\Excel\Purchase_Temp.xls"
            End If

            ' A missing output file skips the copy and the mail dialog with no message, and the
            ' label is just hidden below.
            If My.Computer.FileSystem.FileExists(PrnFile) = True Then
                Dim strXLS As String = "xls"
                ' The last four characters choose the copy target: ".pdf" (case-insensitive) gives
                ' Purchase_Send.pdf, anything else gives Purchase_Send.xls. strXLS tells
                ' frmSMailMsg which one to attach.
                If Microsoft.VisualBasic.Right(PrnFile, 4).ToLower <> ".pdf" Then
                    If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Send.xls") = True Then
                        ' Setting the attributes to Archive alone clears a read-only flag, so the
                        ' following DeleteFile does not fail on it.
                        File.SetAttributes(Apppath & "\Excel\Purchase_Send.xls", FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(Apppath & "\Excel\Purchase_Send.xls")
                        Application.DoEvents()
                    End If
                    My.Computer.FileSystem.CopyFile(PrnFile, Apppath & "\Excel\Purchase_Send.xls", True)
                Else
                    If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Send.pdf") = True Then
                        File.SetAttributes(Apppath & "\Excel\Purchase_Send.pdf", FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(Apppath & "\Excel\Purchase_Send.pdf")
                        Application.DoEvents()
                    End If
                    My.Computer.FileSystem.CopyFile(PrnFile, Apppath & "\Excel\Purchase_Send.pdf", True)
                    strXLS = "pdf"
                End If
                Application.DoEvents()

                lblSend.Text = FW("採購單(國外)傳送中...請稍候...")
                lblSend.Refresh()

                Dim f As New frmSMailMsg
                f.Owner = Me

                ' Only a True return from the mail dialog counts as a successful send, which
                ' triggers the counter update and closes the form.
                If f.gHelp(TxtNo.Text.Trim, "2.1", "採購單(國外)", False, False, strXLS) = True Then
                    ' C10 is read with nulls treated as 0. A row with null C10 therefore stores 1
                    ' after the update, and a row with 3 stores 4.
                    Dim intTimes As Double = Fun_GetData(AdoConn1, "select " & Ft_IIF_Isnull("C10", "0") & " as C10 from TBB022Q  where A01='" & Replace(TxtNo.Text.Trim, "'", "''") & "' and A02='A'")

                    Dim upSql As String
                    upSql = " Update TBB022Q set "
                    upSql &= String.Format("C10={0},", SqlInsert(intTimes + 1))
                    upSql &= String.Format("C11={0},", SqlInsert(ctime5))
                    ' C11 gets ctime5 and C12 is reset to 'N', on the same A01/A02='A' row whose
                    ' C10 was read.
                    upSql &= "C12='N'"
                    upSql &= " where A01='" & Replace(TxtNo.Text.Trim, "'", "''") & "' and A02='A'"
                    AdoConn1.objCmd.CommandText = upSql
                    AdoConn1.objCmd.ExecuteNonQuery()

                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors raised above, and any other exception, are shown through Err.Description. The
            ' label is hidden after the Catch, so this also happens on failure.
            MsgBox_fw(Err.Description)
        End Try
        lblSend.Visible = False
        lblSend.Refresh()

    End Sub

    Private Sub lkMailSet_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            ' The template file is built and copied to Purchase_Send.xls only when
            ' Purchase_Temp.xls does not exist yet. An existing temp file is reused unchanged.
            If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Temp.xls") = False Then
                lblSend.Text = FW("格式準備中...")
                lblSend.Refresh()
                lblSend.Visible = True
                subPrint3(False)
                If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Temp.xls") = True Then
                    If My.Computer.FileSystem.FileExists(Apppath & "\Excel\Purchase_Send.xls") = True Then
                        File.SetAttributes(Apppath & "\Excel\Purchase_Send.xls", FileAttributes.Archive)
                        My.Computer.FileSystem.DeleteFile(Apppath & "\Excel\Purchase_Send.xls")
                        Application.DoEvents()
                    End If
                    My.Computer.FileSystem.CopyFile(Apppath & "\Excel\Purchase_Temp.xls", Apppath & "\Excel\Purchase_Send.xls", True)
                    Application.DoEvents()
                End If
                lblSend.Visible = False
            End If

            Dim f As New frmSMailMsg
            f.Owner = Me
            ' The fourth argument is True here, while the send path passes False and further
            ' options. The dialog's return value is ignored.
            f.gHelp(TxtNo.Text.Trim, "2.1", "採購單(國外)", True)
        Catch ex As Exception
            MsgBox_fw(Err.Description)
        End Try
    End Sub
    '列印格式選取
    Private Sub ComboprnType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboprnType.SelectionChangeCommitted
        If Me.ComboprnType.SelectedValue = "1" Then
            showLable(True)
            Me.LinkLabelC797.Visible = True
            Me.lblC797.Visible = True
            Me.ComboC797.Visible = True
        Else '其他格式
            showLable(False)
            Me.LinkLabelC797.Visible = False
            Me.lblC797.Visible = False
            Me.ComboC797.Visible = False
        End If
        ' This block overrides the visibility set above. LinkLabelC797 ends up visible only when
        ' ComboC797 is visible and its value is not "B".
        If Me.ComboC797.SelectedValue = "B" Then
            Me.LinkLabelC797.Visible = False
        Else
            If Me.ComboC797.Visible = True Then
                Me.LinkLabelC797.Visible = True
            Else
                Me.LinkLabelC797.Visible = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' True shows the order-number input and hides the date range, and False does the reverse.
    ''' </summary>
    Private Sub showLable(ByVal bolSNO As Boolean)
        Me.lblno.Visible = bolSNO
        Me.TxtNo.Visible = bolSNO

        Me.lblday.Visible = Not bolSNO
        Me.lblD.Visible = Not bolSNO
        Me.txtD1.Visible = Not bolSNO
        Me.txtD2.Visible = Not bolSNO
        ' The amount-type and sort controls are hidden only in number mode with PuC797 "A". In
        ' every other case they are shown.
        If PuC797 = "A" And bolSNO = True Then
            Me.Label3.Visible = False
            Me.ComboAmtType.Visible = False
            Me.LKC02.Visible = False
            Me.ComboOrder.Visible = False
        Else
            Me.Label3.Visible = True
            Me.ComboAmtType.Visible = True
            Me.LKC02.Visible = True
            Me.ComboOrder.Visible = True
        End If

    End Sub

    Private Sub TxtDay1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtD1.DoubleClick
        ' The current text is passed as the starting value, and whatever SelectDate returns
        ' replaces it.
        txtD1.Text = ShowHelp.SelectDate(txtD1.Text)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtD2.DoubleClick
        txtD2.Text = ShowHelp.SelectDate(txtD2.Text)
    End Sub

    Private Sub LKC02_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LKC02.LinkClicked
        ' The toggle state is read back from the translated link text, so Orderby stays tied to
        ' what the label shows. Orderby is "Desc" for Z-A and an empty string for A-Z.
        If LKC02.Text = FW("商品排序A-Z") Then
            LKC02.Text = FW("商品排序Z-A")
            Orderby = "Desc"
        Else
            LKC02.Text = FW("商品排序A-Z")
            Orderby = ""
        End If
    End Sub


End Class
