' Prints the e-invoice allowance slip for the current sales order. It reads the first TBB173 row
' whose C17 equals str銷售單號, takes the invoice number, date and allowance number from it, and
' requires a printer named by PuC285 to be installed. The printing routine is chosen by C16, then
' by PuC399. Every failure sets Err.Description and raises, so a single Catch shows the text.
' Finally always restores the form state.
Imports Ionic.Zip
Imports System.Net.Mail 'email
Imports System.Data.SqlClient

Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    Private Sub btn3IVRetPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3IVRetPrn.Click
        Dim strMsg As String = ""
        Dim strE_Invoice_num As String = ""
        Dim strE_Invoice_date As String = ""
        Dim sql As String
        Dim DBtbb173 As New DataTable
        Dim stra_num As String = ""
        Dim stra_much As String = ""

        sub_FormLoadMose(True)
        lblmsg.Text = "折讓單列印中..."
        lblmsg.Visible = True
        ' Lets the status label repaint before the database query and printing block the UI
        ' thread.
        Application.DoEvents()

        Try

            sql = " select a.* from TBB173 a"
            sql += " where a.C17=" & SqlInsert(str銷售單號, False)
            DBtbb173 = AdoConn1.GetDataTable(AdoConn1, sql, strMsg)
            ' If no row matches the sales order, the error text says the invoice data has been
            ' voided.
            If DBtbb173.Rows.Count <= 0 Then
                Err.Description = "發票資料已作廢."
                Err.Raise(1)
            Else
                ' Only the first matching row is used, even if more rows match.
                strE_Invoice_num = Trim(DBtbb173.Rows(0).Item("C18"))
                strE_Invoice_date = Trim(DBtbb173.Rows(0).Item("C19"))
                Dim StrE_Invoice_No As String = DBtbb173.Rows(0).Item("C03") & ""
                stra_num = Trim(DBtbb173.Rows(0).Item("C21"))
                stra_much = Trim(DBtbb173.Rows(0).Item("C16"))
            End If
            funCheckInfo_電子發票(strE_Invoice_num, strMsg, False)

            If stra_num.Trim <> "" Then
                '進入列印電子發票折讓
                Dim bolYear As Boolean = False
                Dim boy需選擇發票機 As Boolean = False
                ' The printer names are trimmed and compared without regard to case, and the loop
                ' stops at the first match.
                For Each a As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    If Trim(PuC285).ToUpper = Trim(a).ToUpper Then
                        boy需選擇發票機 = True
                        Exit For
                    End If
                Next
                If boy需選擇發票機 = False Then
                    Err.Description = fw("資訊不全無法開立電子發票!!") + vbCrLf2 + fw("請先至【設定】【發票機設定】輸入《電子發票印表機》")
                    Err.Raise(1)
                End If
                ' C16 is converted to a number. A value of 6 uses the 光貿 routine with PuC420. Any
                ' other value falls through to the PuC399 choice.
                Select Case CINT_X(stra_much)
                    Case 6
                        If fun_prn電子發票折讓單_光貿(strE_Invoice_date, strE_Invoice_num, CINT_X(PuC420), stra_num, strMsg) = False Then
                            Err.Description = strMsg
                            Err.Raise(1)
                        End If
                    Case Else

                        ' The letter picks the numeric mode passed to the shared routine: "A"
                        ' gives 2 and "C" gives 3. Any other letter, such as "B", gives 1. "D"
                        ' uses the USBPOS routine instead.
                        Select Case PuC399
                            Case "D"

                                '---------------------USBPOS--STAR-------------------------------------
                                If fun_prn電子發票折讓單_USBPOS(stra_num, strE_Invoice_num, False, str銷售單號, strMsg) = False Then
                                    Err.Description = strMsg
                                    Err.Raise(1)
                                End If
                            Case "A"
                                If fun_prn電子發票折讓單(False, stra_num, strE_Invoice_num, 2, bolYear, str銷售單號, strMsg) = False Then
                                    Err.Description = "列印折讓單異常,請在列印一次." + vbCrLf2 + strMsg
                                    Err.Raise(1)
                                End If
                            Case "C"
                                If fun_prn電子發票折讓單(False, stra_num, strE_Invoice_num, 3, bolYear, str銷售單號, strMsg) = False Then
                                    Err.Description = "列印折讓單異常,請在列印一次." + vbCrLf2 + strMsg
                                    Err.Raise(1)
                                End If
                            Case Else
                                If fun_prn電子發票折讓單(False, stra_num, strE_Invoice_num, 1, bolYear, str銷售單號, strMsg) = False Then
                                    Err.Description = "列印折讓單異常,請在列印一次." + vbCrLf2 + strMsg
                                    Err.Raise(1)
                                End If
                        End Select

                        '---------------------USBPOS--END-------------------------------------

                End Select



            Else
                ' An empty allowance number is treated as an error, so nothing is printed.
                Err.Description = "無折讓單號" + vbCrLf2 + "無法列印"
                Err.Raise(1)
            End If
            ' GY is set only after printing succeeds, and the form is closed right after.
            GY = True

            Me.Close()

        Catch ex As Exception
            ' The message shown is the Err.Description set just before whichever Err.Raise failed.
            MsgBox(Err.Description)
        Finally
            ' Finally runs on both success and error, so this call with False pairs with the call
            ' with True at the start.
            sub_FormLoadMose(False)
            lblmsg.Visible = False
            Application.DoEvents()
        End Try

    End Sub


End Class
