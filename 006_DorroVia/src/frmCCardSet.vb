' Configures and tests a serial card terminal for the current warehouse: the port (C305), the
' terminal compatibility (C314), the acquiring channel (C315) and the installment use (C322).
' These are kept in the PuC* globals and in table TBA001WHM, and each combo commit writes its
' column at once. The test buttons run a sale or a refund on a BackgroundWorker. The terminal
' object reports back through one of three Callback overloads, which copy the response into shared
' form fields and build a nine-field, pipe-delimited CCARD_STR. After a sale, the completion
' handler shows the result, stores the reference values that a later refund test reads from Label1
' and Label10, and clears the shared fields with CLS_CCARD.
Imports DorroVia.Fun_frmAuto
Imports DorroVia.Fun_Days
Imports DorroVia.Fun_App
Imports DorroVia.Fun_AP

Imports System.IO.Ports
Imports System.Data.SqlClient

Imports EentErService
Imports System.ComponentModel
Imports EINV.SDK
Imports SYRALIA

''' <summary>
''' The fields from ECRResponseCode to TransAmount carry one transaction from the Callback overloads
''' to the DoWork and RunWorkerCompleted handlers, so only one terminal call should run at a time.
''' </summary>
Public Class frmCCardSet
    Inherits System.Windows.Forms.Form
    Dim mainFont, mainFont1, mainFont2 As Font
    Dim prPrintStr As String = ""
    Dim tbx As New System.Data.DataTable
    Dim tbx1 As New System.Data.DataTable
    Dim AdoSer As ClassMSDB = Nothing

    Dim cTemp As String = ""
    Dim myfromName As String = ""
    Dim ofd As OpenFileDialog

    Dim json As String = ""
    ''' <summary>
    ''' Holds the terminal's response code as text. It is "0" on success for AlvoRa and ZalveTo,
    ''' EPay may return "0000", and "" means no callback has run since the last CLS_CCARD.
    ''' </summary>
    Dim ECRResponseCode As String = ""
    Dim Doorid As String = ""
    Dim CardNumber As String = ""
    Dim Reserve As String = ""
    Dim ApprovalNo As String = ""
    Dim ReferenceNo As String = ""
    Dim ReceiptNo As String = ""
    ''' <summary>
    ''' This is the user-facing failure message set by the sale worker. The completion handler shows
    ''' it instead of the generic message when it is not empty.
    ''' </summary>
    Dim CCARD_ERR As String = ""
    ''' <summary>
    ''' Filled only when ECRResponseCode is "0". It holds nine '|'-separated values, which
    ''' Label5_LinkClicked later splits by position.
    ''' </summary>
    Dim CCARD_STR As String = ""
    Dim TransType As String = ""
    Dim HostID As String = ""
    Dim CardType As String = ""
    Dim TransAmount As String = ""
    Dim CCARD_COUNT As Integer = 0
    ''' <summary>
    ''' Set to "A" for a plain sale or refund and "B" for installments. ComboTYPE sets it, and the
    ''' workers read it to pick the terminal method.
    ''' </summary>
    Dim ctype1 As String = "A"
    ''' <summary>
    ''' Shows the form modally and returns True after it closes. It returns False only when
    ''' ShowDialog itself throws.
    ''' </summary>
    Public Function gHelp(ByVal byfromName As String) As Boolean
        Try
            myfromName = byfromName
            Me.ShowDialog()

            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function
    ''' <summary>
    ''' Runs on every close, whether from Button3, btnSet or the window frame, so closing saves the
    ''' settings. A missing port becomes "", and a missing C314 or C315 becomes "B".
    ''' </summary>
    Private Sub frmDSInvoiceSet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim strU As String = ""
        Dim iU305 As String = ""
        Dim iU314 As String = "B"
        Dim iU315 As String = "B"
        If (ComboC305.SelectedValue = Nothing) Then
            iU305 = ""
        Else
            iU305 = ComboC305.SelectedValue.ToString.Trim
        End If
        If (ComboC314.SelectedValue = Nothing) Then
            iU314 = "B"
        Else
            iU314 = ComboC314.SelectedValue.ToString.Trim
        End If
        If (ComboC315.SelectedValue = Nothing) Then
            iU315 = "B"
        Else
            iU315 = ComboC315.SelectedValue.ToString.Trim
        End If

        ' C322 is only read here. ComboC322's own commit handler writes its column.
        If (ComboC322.SelectedValue = Nothing) Then

        Else
            Dim iU322 As String = ComboC322.SelectedValue.ToString.Trim
        End If

        ' Nothing is written when no port is chosen. Otherwise one UPDATE sets all three columns
        ' if any of them differs from its global. For example, with the port unchanged at COM3 and
        ' C314 moved from "B" to "A", one statement sets C305, C314 and C315 together.
        If iU305 <> "" Then
            If (PuC305 <> iU305) Or (PuC314 <> iU314) Or (PuC315 <> iU315) Then
                strU = " Update TBA001WHM Set "
                strU = strU & (String.Format("C305={0},", SqlInsert(iU305, False)))
                strU = strU & (String.Format("C314={0},", SqlInsert(iU314, False)))
                strU = strU & (String.Format("C315={0}", SqlInsert(iU315, False)))
                ' Rows are keyed by the current warehouse code, with single quotes doubled inside
                ' the literal.
                strU = strU & " where A01='" & Replace(Fun_Days.PuWarehouse, "'", "''") & "'"
                Fun_Days.AdoConn1.objCmd.CommandText = strU
                Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()
                ' The globals change only after ExecuteNonQuery returns. If the update throws,
                ' they keep their old values.
                PuC305 = iU305
                PuC314 = iU314
                PuC315 = iU315
            End If
        End If

        ' The chosen port is also kept in the local ini, which ini_read_ALL reads back on the next
        ' open.
        ini_write_ALL()
        Me.Dispose()
    End Sub
    Private Sub frmDSInvoiceSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Text <> fw("發票機設定") Then
        End If
        ' When titletype is set, the form name is put in brackets in front of the title.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ComboC305.BackColor = UnLockColor
        ComboC314.BackColor = UnLockColor
        ComboC315.BackColor = UnLockColor
        ComboC322.BackColor = UnLockColor
        ComboTYPE.BackColor = UnLockColor

        TextBox1.BackColor = UnLockColor
        TxtC03.BackColor = UnLockColor
        ComboC305.Enabled = True
        ComboC314.Enabled = True
        ComboC315.Enabled = True
        ComboC322.Enabled = True
        ComboTYPE.Enabled = True


        ' The combos must be filled before ini_read_ALL, so that the stored port can be selected
        ' from the existing list.
        Call setcombobox()
        ImeSet(Me, "TextBox", System.Windows.Forms.ImeMode.OnHalf, "", System.Windows.Forms.ImeMode.Disable)
        Call ini_read_ALL()
    End Sub
    ''' <summary>
    ''' Fills each combo and preselects the current global. The port combo uses the system's serial
    ''' port names as both values and display text. The two small arrays are refilled before each
    ''' later combo.
    ''' </summary>
    Private Sub setcombobox()
        Dim uU1003() As String = System.IO.Ports.SerialPort.GetPortNames
        Dim uU1004() As String = System.IO.Ports.SerialPort.GetPortNames
        Dim ctYN(1) As String
        Dim ctWHNM(1) As String
        ComboListsNotDB(ComboC305, uU1003, uU1004)
        ComboC305.SelectedValue = PuC305
        ctYN(0) = "B"
        ctWHNM(0) = "VX520 相容"
        ctYN(1) = "A"
        ctWHNM(1) = "Q80 相容"
        ComboListsNotDB(ComboC314, ctYN, ctWHNM)
        ComboC314.SelectedValue = PuC314
        ctYN(0) = "B"
        ctWHNM(0) = "直接向銀行申辦"
        ctYN(1) = "A"
        ctWHNM(1) = "向多元支付業者申辦"
        ComboListsNotDB(ComboC315, ctYN, ctWHNM)
        ComboC315.SelectedValue = PuC315

        ctYN(0) = "B"
        ctWHNM(0) = "不使用分期"
        ctYN(1) = "A"
        ctWHNM(1) = "使用分期"
        ComboListsNotDB(ComboC322, ctYN, ctWHNM)
        ComboC322.SelectedValue = PuC322

        Dim tYN(1) As String
        Dim tWHNM(1) As String
        tYN(0) = "A"
        tWHNM(0) = "信用卡"
        tYN(1) = "B"
        tWHNM(1) = "信用卡分期"
        ComboListsNotDB(ComboTYPE, tYN, tWHNM)
        ' Index 0 is "A", which matches the starting value of ctype1. The amount boxes stay as
        ' they are until the user commits a type.
        ComboTYPE.SelectedIndex = 0


    End Sub
    ''' <summary>
    ''' Runs the sale test. It requires a saved port, and the port combo commits its choice to
    ''' PuC305 at once, so a new selection is used without closing the form. A click while the
    ''' worker is busy is ignored.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If PuC305.Trim = "" Then
            MsgBox_fw("未設定刷卡機接孔" & strNewLine2 & "無法測試", MsgBoxStyle.OkOnly, "")
            Return
        End If

        If Not BackgroundWorkerBKCk.IsBusy Then
            BackgroundWorkerBKCk.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Closing raises FormClosed, which does the saving. The calls before and after wrap the close
    ''' and always run in that order.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sub_FormLoadMose(True)
        Try
            Me.Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the port as soon as it is selected, so both test buttons and the workers use it at
    ''' once. An empty or unchanged value writes nothing.
    ''' </summary>
    Private Sub ComboC305_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC305.SelectionChangeCommitted
        Dim strU As String = ""
        Dim iU305 As String = ""
        If (ComboC305.SelectedValue = Nothing) Then
            iU305 = ""
        Else
            iU305 = ComboC305.SelectedValue.ToString.Trim
        End If
        If iU305 <> "" Then
            If PuC305 <> iU305 Then
                strU = " Update TBA001WHM Set "
                strU = strU & (String.Format("C305={0}", SqlInsert(iU305, False)))
                strU = strU & " where A01='" & Replace(Fun_Days.PuWarehouse, "'", "''") & "'"

                Fun_Days.AdoConn1.objCmd.CommandText = strU
                Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()
                PuC305 = iU305
            End If
        End If
    End Sub
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        GetWeb("https://www.pos-vendor.example/EZfaq.aspx?Vid=I&cid=I14", False)
    End Sub
    ''' <summary>
    ''' Runs the refund test. The worker starts only when ComboTYPE is "A", so with type "B" the
    ''' click does nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If PuC305.Trim = "" Then
            MsgBox_fw("未設定刷卡機接孔" & strNewLine2 & "無法測試", MsgBoxStyle.OkOnly, "")
            Return
        End If

        If ComboTYPE.SelectedValue = "A" Then
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the work only when PuC263 is "A". Otherwise no callback runs, ECRResponseCode stays "",
    ''' and the completion handler reports a failure. The amount is TxtC03 converted by CDBL_X and
    ''' passed through RoundS with 0 decimals. Errors raised with Err.Raise go to the outer Catch,
    ''' which shows the response code and the description.
    ''' </summary>
    Private Sub BackgroundWorkerBKCk_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorkerBKCk.DoWork
        Dim strC As String = ""

        Try
            If PuC263 = "A" Then
                If PuC305.Trim = "" Then
                    Err.Description = "未設定信用卡機接孔，無法結帳" & strNewLine2 &
                        "請至【設定】【列印、硬體設備】【硬體設備】設定信用卡機接孔，" & strNewLine2 &
                        "或將信用卡機設為不使用。"
                    ' Err.Raise jumps straight to the outer Catch, so no terminal object is
                    ' created.
                    Err.Raise(1)
                End If
                ' The terminal class is picked in this order. PuC314 "B" always uses AlvoRa,
                ' whatever PuC315 is. EPayEDC is used only when PuC314 is not "B" and PuC315 is
                ' "A". ZalveTo is used in every other case.
                If PuC314 = "B" Then
                    ' The terminal is opened on the saved port. ctype1 chooses between the
                    ' one-stage sale and the two-stage installment sale.
                    Dim iEDC As New AlvoRa.EDC(PuC305)
                    Try
                        If ctype1 = "A" Then
                            iEDC.銷售一段式連線(RoundS(CDBL_X(TxtC03.Text), 0), AddressOf Callback)
                        Else
                            iEDC.分期銷售二段式連線(RoundS(CDBL_X(TxtC03.Text), 0), AddressOf Callback,, False, Nothing, Nothing, 6)
                        End If

                        ' This check needs the callback to have set ECRResponseCode before the
                        ' call returns. If the code is still "", the Case Else builds "ERRCODE:"
                        ' with nothing after it.
                        If ECRResponseCode <> "0" Then
                            Select Case ECRResponseCode
                                Case "1"
                                    CCARD_ERR = "拒絕刷卡，請重試"
                                Case "2"
                                    CCARD_ERR = "無法刷卡，請查詢銀行"
                                Case "3"
                                    CCARD_ERR = "無法刷卡，連線逾時"
                                Case Else
                                    CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                            End Select
                        End If

                    Catch ex As Exception
                        ' An exception here is not raised again. Its message text picks code "4"
                        ' or "5", and the completion handler then shows CCARD_ERR.
                        If InStr(Err.Description, "必須指定有效的資訊") <> 0 Then
                            ECRResponseCode = "4"
                            CCARD_ERR = "使用者未刷卡，取消交易。"
                        Else
                            ECRResponseCode = "5"
                            CCARD_ERR = "系統錯誤，取消交易；有可能為插錯孔或卡機型號非VX520。訊息: " & Err.Description
                        End If
                    End Try
                ElseIf PuC315 = "A" Then
                    ' The EPay branch always runs a plain sale, whatever ctype1 is.
                    Dim iEDC As New EPayEDC.EDC(PuC305)
                    Try
                        iEDC.銷售一段式連線(RoundS(CDBL_X(TxtC03.Text), 0), AddressOf Callback)
                        ' Both the four-digit and the short form of the zero code count as success
                        ' here. The error table below also matches each code in both forms, for
                        ' example "0006" and "6".
                        If (ECRResponseCode = "0000" Or ECRResponseCode = "0") Then
                            If PubMSCompUser.Trim <> "" Then
                                strC = "exec cardhome.dbo.ezmodebuy '" & Replace(PubMSCompUser, "'", "''") & "','XYZ001','1'"
                                Dim PrErr As String = ""
                                ' For other database types, AdoConn1SER is opened before the
                                ' stored procedure runs. For MSSQL it is used as it stands.
                                If PubDBType <> "MSSQL" Then
                                    OPEN_AdoConn1SER(AdoConn1SER, PrErr)
                                End If
                                AdoConn1SER.objCmd.CommandText = strC
                                AdoConn1SER.objCmd.ExecuteNonQuery()
                            End If
                        Else
                            Select Case ECRResponseCode
                                Case "0001", "1"
                                    CCARD_ERR = "刷卡錯誤，請重試"
                                Case "0002", "2"
                                    CCARD_ERR = "無法刷卡，請查詢銀行"
                                Case "0003", "3"
                                    CCARD_ERR = "無法刷卡，連線逾時"
                                Case "0006", "6"
                                    CCARD_ERR = "無法刷卡，使用者取消"
                                Case "0007", "7"
                                    CCARD_ERR = "無法刷卡，資料長度錯誤"
                                Case "0011", "11"
                                    CCARD_ERR = "無法刷卡，Fallback，請改刷卡"
                                Case "0012", "12"
                                    CCARD_ERR = "無法刷卡，插卡失敗"
                                Case "0013", "13"
                                    CCARD_ERR = "無法刷卡，刷卡失敗"
                                Case "0014", "14"
                                    CCARD_ERR = "無法刷卡，感應失敗"
                                Case "0015", "15"
                                    CCARD_ERR = "無法刷卡，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                                Case "0016", "16"
                                    CCARD_ERR = "無法刷卡，請改插晶片卡"
                                Case "0017", "17"
                                    CCARD_ERR = "無法刷卡，晶片卡還在刷卡機晶片卡槽"
                                Case "0018", "18"
                                    CCARD_ERR = "無法刷卡，線路不良，請重試"
                                Case "0019", "19"
                                    CCARD_ERR = "無法刷卡，讀卡失敗，請重試"
                                Case Else
                                    CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                            End Select
                        End If
                    Catch ex As Exception
                        ' CCARD_ERR keeps the code and the original message. The raised
                        ' description adds a port or model hint, and the outer Catch shows it.
                        CCARD_ERR = "系統錯誤，取消交易。" & strNewLine2 & "錯誤碼:" & ECRResponseCode & "訊息: " & Err.Description
                        Err.Description = "系統錯誤，取消交易；有可能為插錯孔或卡機型號非Q80" & strNewLine2 & CCARD_ERR
                        Err.Raise(1)
                    End Try

                Else
                    ' This is the fallback terminal class. In installment mode it calls the
                    ' one-stage installment sale with the count argument before the callback.
                    Dim iEDC As New ZalveTo.EDC(PuC305)
                    Try
                        If ctype1 = "A" Then
                            iEDC.銷售一段式連線(RoundS(CDBL_X(TxtC03.Text), 0), AddressOf Callback)
                        Else
                            iEDC.分期銷售一段式連線(RoundS(CDBL_X(TxtC03.Text), 0), 6, AddressOf Callback)
                        End If

                        If (ECRResponseCode <> "0") Then
                            Select Case ECRResponseCode
                                Case "1"
                                    CCARD_ERR = "拒絕刷卡，請重試"
                                Case "2"
                                    CCARD_ERR = "無法刷卡，請查詢銀行"
                                Case "3"
                                    CCARD_ERR = "無法刷卡，連線逾時"
                                Case "6"
                                    CCARD_ERR = "無法刷卡，使用者取消"
                                Case "7"
                                    CCARD_ERR = "無法刷卡，資料長度錯誤"
                                Case "11"
                                    CCARD_ERR = "無法刷卡，Fallback，請改刷卡"
                                Case Else
                                    CCARD_ERR = "無法刷卡，ERRCODE:" & ECRResponseCode
                            End Select
                        End If
                    Catch ex As Exception
                        ' Any exception from this terminal is replaced with a fixed message about
                        ' the port and the settings path, and the original text is dropped.
                        Err.Description = "系統錯誤，取消交易；有可能為插錯孔或卡機型號非Q80" & strNewLine2 &
                        "請至【設定】【列印、硬體設備】【硬體設備】設定信用卡機接孔，" & strNewLine2 &
                        "或將信用卡機設為不使用。"
                        Err.Raise(1)
                    End Try

                End If
            End If

        Catch ex As Exception
            MsgBox_fw("刷卡錯誤碼:" & ECRResponseCode & strNewLine2 & Err.Description, MsgBoxStyle.OkOnly, "")
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork. Every branch calls CLS_CCARD, so the next test starts
    ''' with ECRResponseCode at "".
    ''' </summary>
    Private Sub BackgroundWorkerBKCk_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorkerBKCk.RunWorkerCompleted
        Try
            If ECRResponseCode <> "" Then
                If ECRResponseCode = "0" Then

                    ' CCARD_STR goes into TxtC44, where Label5's link parses it.
                    TxtC44.Text = CCARD_STR
                    Label5.Text = fw("顯示結果: ")
                    ' Label1 gets the value the refund test sends back as the original reference:
                    ' ReferenceNo for C314 "B" and ApprovalNo otherwise. With C315 "A",
                    ' ReferenceNo and the terminal id in Label10 take over.
                    If PuC314 = "B" Then
                        Label1.Text = ReferenceNo
                    Else
                        Label1.Text = ApprovalNo
                    End If
                    If PuC315 = "A" Then
                        Label1.Text = ReferenceNo
                        Label10.Text = Doorid
                    End If
                    ' CLS_CCARD does not clear CCARD_STR or Doorid. The next callback overwrites
                    ' both.
                    CLS_CCARD()
                Else
                    TxtC44.Text = ""
                    If CCARD_ERR <> "" Then
                        ' The message is copied out before CLS_CCARD runs, because CLS_CCARD
                        ' clears CCARD_ERR.
                        Err.Description = CCARD_ERR
                        CLS_CCARD()
                        Err.Raise(1)
                    Else
                        Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" & ECRResponseCode
                        CLS_CCARD()
                        Err.Raise(1)
                    End If
                End If
            Else
                TxtC44.Text = ""
                ' This is the case where no callback ran, for example when PuC263 is not "A", so
                ' the code shown after "ERRCODE:" is empty.
                Err.Description = fw("刷卡失敗，請再刷一次") & strNewLine & "ERRCODE:" & ECRResponseCode
                CLS_CCARD()
                Err.Raise(1)
            End If
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try

    End Sub
    ''' <summary>
    ''' The refund test takes its amount from TextBox1 and sends back the reference in Label1, which
    ''' a successful sale test filled. The EPay refund also sends Label10, and the ZalveTo refund
    ''' sends Cdays() converted to a DateTime. The worker shows its own result message, and the
    ''' shared fields are not cleared until a later sale completes.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If PuC314 = "B" Then
            Dim iEDC As New AlvoRa.EDC(PuC305)
            Try
                If ctype1 = "A" Then
                    iEDC.退貨一段式連線(RoundS(CDBL_X(TextBox1.Text), 0), Label1.Text, AddressOf Callback)
                Else
                    iEDC.分期退貨二段式連線(RoundS(CDBL_X(TextBox1.Text), 0), AddressOf Callback, , , , 6)
                End If

                If ECRResponseCode = "0" Then
                    MsgBox_fw("刷退成功", MsgBoxStyle.OkOnly, "")
                Else
                    Dim TStr As String = ""
                    Select Case ECRResponseCode
                        Case "1"
                            TStr = "拒絕刷退，請重試"
                        Case "2"
                            TStr = "無法刷退，請查詢銀行"
                        Case "3"
                            TStr = "無法刷退，連線逾時"
                        Case "6"
                            TStr = "無法刷卡，使用者取消"
                        Case "7"
                            TStr = "無法刷卡，資料長度錯誤"
                        Case "11"
                            TStr = "無法刷卡，Fallback，請改刷卡"
                        Case Else
                            TStr = "無法刷卡，ERRCODE:" & ECRResponseCode
                    End Select
                    MsgBox_fw(TStr, MsgBoxStyle.OkOnly, "")
                End If
            Catch ex As Exception
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            End Try
        ElseIf PuC315 = "A" Then
            Dim iEDC As New EPayEDC.EDC(PuC305)
            Try

                iEDC.退貨一段式連線(RoundS(CDBL_X(TextBox1.Text), 0), Label1.Text, Label10.Text, AddressOf Callback)
                ' Unlike the sale branch, the EPay refund counts only "0000" as success. A short
                ' "0" falls through to Case Else.
                If ECRResponseCode = "0000" Then
                    MsgBox_fw("刷退成功", MsgBoxStyle.OkOnly, "")
                Else
                    Dim TStr As String = ""
                    Select Case ECRResponseCode
                        Case "0001", "1"
                            TStr = "刷卡錯誤，請重試"
                        Case "0002", "2"
                            TStr = "無法刷卡，請查詢銀行"
                        Case "0003", "3"
                            TStr = "無法刷卡，連線逾時"
                        Case "0006", "6"
                            TStr = "無法刷卡，使用者取消"
                        Case "0007", "7"
                            TStr = "無法刷卡，資料長度錯誤"
                        Case "0011", "11"
                            TStr = "無法刷卡，Fallback，請改刷卡"
                        Case "0012", "12"
                            TStr = "無法刷卡，插卡失敗"
                        Case "0013", "13"
                            TStr = "無法刷卡，刷卡失敗"
                        Case "0014", "14"
                            TStr = "無法刷卡，感應失敗"
                        Case "0015", "15"
                            TStr = "無法刷卡，手機信用卡 two tap 的交易。 自助機建議請顯示【請看手機指示操作】，當持卡人確定繼續交易時，只自助機只需要重新在發動交易，如持卡人不繼續，則終止 交易。"
                        Case "0016", "16"
                            TStr = "無法刷卡，請改插晶片卡"
                        Case "0017", "17"
                            TStr = "無法刷卡，晶片卡還在刷卡機晶片卡槽"
                        Case "0018", "18"
                            TStr = "無法刷卡，線路不良，請重試"
                        Case "0019", "19"
                            TStr = "無法刷卡，讀卡失敗，請重試"
                        Case Else
                            TStr = "無法刷卡，ERRCODE:" & ECRResponseCode
                    End Select
                    MsgBox_fw(TStr, MsgBoxStyle.OkOnly, "")
                End If
            Catch ex As Exception
                MsgBox_fw("錯誤碼:" & ECRResponseCode & " " & strNewLine2 & Err.Description, MsgBoxStyle.OkOnly, "")
            End Try
        Else
            Dim iEDC As New ZalveTo.EDC(PuC305)
            Try
                If ctype1 = "A" Then
                    iEDC.退貨一段式連線(RoundS(CDBL_X(TextBox1.Text), 0), Label1.Text, Convert.ToDateTime(Cdays()), AddressOf Callback)
                Else
                    iEDC.分期退貨一段式連線(RoundS(CDBL_X(TextBox1.Text), 0), Label1.Text, Convert.ToDateTime(Cdays()), AddressOf Callback)
                End If
                If (ECRResponseCode = "0") Then
                    MsgBox_fw("刷退成功", MsgBoxStyle.OkOnly, "")
                Else
                    Dim TStr As String = ""
                    Select Case ECRResponseCode
                        Case "1"
                            TStr = "拒絕刷退，請重試"
                        Case "2"
                            TStr = "無法刷退，請查詢銀行"
                        Case "3"
                            TStr = "無法刷退，連線逾時"
                        Case "6"
                            TStr = "無法刷卡，使用者取消"
                        Case "7"
                            TStr = "無法刷卡，資料長度錯誤"
                        Case "11"
                            TStr = "無法刷卡，Fallback，請改刷卡"
                        Case Else
                            TStr = "無法刷卡，ERRCODE:" & ECRResponseCode
                    End Select
                    MsgBox_fw(TStr, MsgBoxStyle.OkOnly, "")
                End If
            Catch ex As Exception
                MsgBox_fw("錯誤碼:" & ECRResponseCode & " " & strNewLine2 & Err.Description, MsgBoxStyle.OkOnly, "")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Refund results are reported inside DoWork, so nothing is done here.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

    End Sub
    ''' <summary>
    ''' Closing runs FormClosed, which saves the settings and disposes the form.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub LinkLabelINV_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelINV.LinkClicked
        GetWeb("https://www.cathaybk.com.tw/cathaybk/corp/cash/intro/receivable/#first-tab-04", False)
    End Sub

    Private Sub btnClosePan_Click(sender As Object, e As EventArgs) Handles btnClosePan.Click
        panKey.Visible = False
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    ''' <summary>
    ''' Splits TxtC44 by '|' into the CCARD_STR layout: 0 card number, 1 terminal id or Reserve, 2
    ''' approval number, 3 reference number, 4 receipt or invoice number, 5 trans type, 6 host id, 7
    ''' card type, 8 amount. With fewer than nine parts, for example an empty box, the text is not
    ''' rebuilt, but the panel is still shown with its earlier content.
    ''' </summary>
    Private Sub Label5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Label5.LinkClicked
        Dim AAA As String = ""
        Dim str() As String = Split(TxtC44.Text, "|")

        If str.Length >= 9 Then
            Dim TYPE As String = ""
            EZ_CCARD_TYPE(str(7).Trim, TYPE)
            Dim BANK As String = ""
            EZ_CCARD_BANKTYPE(str(6).Trim, BANK)
            Dim TANTYPE As String = ""
            EZ_CCARD_TANTYPE(str(5).Trim, TANTYPE, False)
            ' With C315 "A", the card-kind line and the bank line both show the EPay name looked
            ' up from the host id. Otherwise the card-kind line uses the name looked up from the
            ' card type.
            If PuC315 = "A" Then
                EZ_EPAY_TYPE(str(6).Trim, BANK)
                EZ_CCARD_TANTYPE(str(5).Trim, TANTYPE, True)
                AAA = "卡別: " & BANK & strNewLine
            Else
                EZ_CCARD_BANKTYPE(str(6).Trim, BANK)
                EZ_CCARD_TANTYPE(str(5).Trim, TANTYPE, False)
                AAA = "卡別: " & TYPE & strNewLine
            End If


            AAA = AAA & "信用卡號: " & str(0).Trim & strNewLine

            AAA = AAA & "批次號碼: " & str(1).Trim & strNewLine


            AAA = AAA & "授權碼: " & str(2).Trim & strNewLine

            AAA = AAA & "交易序號: " & str(3).Trim & strNewLine

            AAA = AAA & "調閱編號: " & str(4).Trim & strNewLine

            AAA = AAA & "交易別: " & TANTYPE & strNewLine

            AAA = AAA & "銀行別: " & BANK & strNewLine

            ' Part 8 is the amount, formatted by FormatRound. For "a|b|c|d|e|f|g|h|100", "100" is
            ' shown here.
            AAA = AAA & "交易金額: " & FormatRound(str(8).Trim, False, False)

            TextBox3.Text = AAA
        End If
        panKey.Visible = True
        ' Centers the panel on the form. For a form 800 wide and a panel 400 wide, Left is 800/2 -
        ' 400/2 = 200.
        panKey.Left = Me.Width / 2 - panKey.Width / 2
        panKey.Top = Me.Height / 2 - panKey.Height / 2
        ' DoEvents lets the panel paint before the handler returns.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' EPay callback. Before copying the response, the stored procedure runs once while PubMod001
    ''' is False, and the flag is set first so that later callbacks skip it. Appending "" turns a
    ''' missing property into an empty string, so the comparisons that follow never meet Nothing.
    ''' The second CCARD_STR field here is the terminal id (Doorid), not Reserve.
    ''' </summary>
    Private Sub Callback(data As EPayEDC.TransactionData)
        If PubMSCompUser.Trim <> "" Then
            If PubMod001 = False Then
                PubMod001 = True
                Dim strC As String = "exec cardhome.dbo.ezmodebuy '" & Replace(PubMSCompUser, "'", "''") & "','XYZ001','1'"
                Dim PrErr As String = ""

                If PubDBType <> "MSSQL" Then

                    OPEN_AdoConn1SER(AdoConn1SER, PrErr)

                End If
                AdoConn1SER.objCmd.CommandText = strC
                AdoConn1SER.objCmd.ExecuteNonQuery()


            End If
        End If

        CCARD_STR = ""
        ECRResponseCode = data.ECRResponseCode.Value & ""
        CardNumber = data.CardNo & ""
        Reserve = data.Reserve & ""
        ApprovalNo = data.ApprovalNo & ""
        ReferenceNo = data.ReferenceNo & ""
        ReceiptNo = data.InvoiceNo & ""
        TransType = data.TransType & ""
        HostID = data.HostID & ""
        CardType = data.CardType & ""
        TransAmount = data.TransAmount & ""
        Doorid = data.EDCTerminalID & ""

        ' Only "0" builds CCARD_STR. An EPay "0000" leaves it empty.
        If ECRResponseCode = "0" Then
            CCARD_STR = CardNumber & "|" & Doorid & "|" & ApprovalNo & "|" & ReferenceNo & "|" &
                        ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If
    End Sub

    ''' <summary>
    ''' Callback for AlvoRa. It fills the same shared fields, and the second field of CCARD_STR
    ''' is Reserve.
    ''' </summary>
    Private Sub Callback(data As AlvoRa.TransactionData)
        CCARD_STR = ""
        ECRResponseCode = data.ECRResponseCode.Value & ""
        CardNumber = data.CardNumber & ""
        Reserve = data.Reserve & ""
        ApprovalNo = data.ApprovalNo & ""
        ReferenceNo = data.ReferenceNo & ""
        ReceiptNo = data.ReceiptNo & ""
        TransType = data.TransType & ""
        HostID = data.HostID & ""
        CardType = data.CardType & ""
        TransAmount = data.TransAmount & ""

        If ECRResponseCode = "0" Then
            CCARD_STR = CardNumber & "|" & Reserve & "|" & ApprovalNo & "|" & ReferenceNo & "|" &
                        ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If
    End Sub
    ''' <summary>
    ''' Callback for ZalveTo. It has the same field layout as the AlvoRa callback.
    ''' </summary>
    Private Sub Callback(data As ZalveTo.BaseData)
        CCARD_STR = ""
        ECRResponseCode = data.ECRResponseCode.Value & ""
        CardNumber = data.CardNo & ""
        Reserve = data.Reserve & ""
        ApprovalNo = data.ApprovalNo & ""
        ReferenceNo = data.ReferenceNo & ""
        ReceiptNo = data.InvoiceNo & ""
        TransType = data.TransType & ""
        HostID = data.HostID & ""
        CardType = data.CardType & ""
        TransAmount = data.TransAmount & ""

        If ECRResponseCode = "0" Then
            CCARD_STR = CardNumber & "|" & Reserve & "|" & ApprovalNo & "|" & ReferenceNo & "|" &
                        ReceiptNo & "|" & TransType & "|" & HostID & "|" & CardType & "|" & TransAmount
        Else
            CCARD_STR = ""
        End If
    End Sub
    ''' <summary>
    ''' Resets the per-transaction fields to "". CCARD_STR, Doorid and ctype1 are left as they are.
    ''' </summary>
    Private Sub CLS_CCARD()
        ECRResponseCode = ""
        CardNumber = ""
        Reserve = ""
        ApprovalNo = ""
        ReferenceNo = ""
        ReceiptNo = ""
        CCARD_ERR = ""
        TransType = ""
        HostID = ""
        CardType = ""
        TransAmount = ""
    End Sub

    Private Sub ini_write_ALL()
        ' Saves the port under section FrmOption, key ComboC305. Appending "" writes an empty
        ' string when nothing is selected.
        ini_rw("FrmOption", "ComboC305", ComboC305.SelectedValue & "", True, True)
    End Sub
    Private Sub ini_read_ALL()
        Dim strC305 As Object = ""
        ' The ini value changes only the combo's selection, not PuC305. If they differ, for
        ' example PuC305 "COM1" and ini "COM3", closing the form writes COM3 to the table.
        If ini_rw("FrmOption", "ComboC305", strC305, False, False) Then ComboC305.SelectedValue = strC305
    End Sub

    ''' <summary>
    ''' Saves the compatibility choice as soon as it is committed. This decides which terminal class
    ''' the workers use next.
    ''' </summary>
    Private Sub ComboC314_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC314.SelectionChangeCommitted
        Dim strU As String = ""
        Dim iU314 As String = ""
        If (ComboC314.SelectedValue = Nothing) Then
            iU314 = ""
        Else
            iU314 = ComboC314.SelectedValue.ToString.Trim
        End If

        If iU314 <> "" Then
            If PuC314 <> iU314 Then
                strU = " Update TBA001WHM Set "
                strU = strU & (String.Format("C314={0}", SqlInsert(iU314, False)))
                strU = strU & " where A01='" & Replace(Fun_Days.PuWarehouse, "'", "''") & "'"

                Fun_Days.AdoConn1.objCmd.CommandText = strU
                Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()
                PuC314 = iU314
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the channel as soon as it is committed, then shows or hides the installment selector.
    ''' "A" hides it, and any other value, including an empty one, shows it. This toggle runs only
    ''' on a committed selection, not during Load.
    ''' </summary>
    Private Sub ComboC315_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC315.SelectionChangeCommitted
        Dim strU As String = ""
        Dim iU315 As String = ""
        If (ComboC315.SelectedValue = Nothing) Then
            iU315 = ""
        Else
            iU315 = ComboC315.SelectedValue.ToString.Trim
        End If

        If iU315 <> "" Then
            If PuC315 <> iU315 Then
                strU = " Update TBA001WHM Set "
                strU = strU & (String.Format("C315={0}", SqlInsert(iU315, False)))
                strU = strU & " where A01='" & Replace(PuWarehouse, "'", "''") & "'"

                AdoConn1.objCmd.CommandText = strU
                AdoConn1.objCmd.ExecuteNonQuery()
                PuC315 = iU315
            End If
        End If


        If iU315 = "A" Then
            Label11.Visible = False
            ComboC322.Visible = False


        Else
            Label11.Visible = True
            ComboC322.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the installment setting to column C322 and to PuC322 when it changes. An empty
    ''' selection writes nothing.
    ''' </summary>
    Private Sub ComboC322_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC322.SelectionChangeCommitted
        Dim strU As String = ""
        Dim iU322 As String = ""
        If (ComboC322.SelectedValue = Nothing) Then
            iU322 = ""
        Else
            iU322 = ComboC322.SelectedValue.ToString.Trim
        End If

        If iU322 <> "" Then
            If PuC322 <> iU322 Then
                strU = " Update TBA001WHM Set "
                strU = strU & (String.Format("C322={0}", SqlInsert(iU322, False)))
                strU = strU & " where A01='" & Replace(PuWarehouse, "'", "''") & "'"

                AdoConn1.objCmd.CommandText = strU
                AdoConn1.objCmd.ExecuteNonQuery()
                PuC322 = iU322
            End If
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Keeps ctype1 in step with the type combo and puts a preset amount in both test boxes: "A"
    ''' gives 1 and "B" gives 6. Any other value changes nothing.
    ''' </summary>
    Private Sub ComboTYPE_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboTYPE.SelectionChangeCommitted
        Select Case ComboTYPE.SelectedValue
            Case "A"
                ctype1 = "A"
                TxtC03.Text = "1"
                TextBox1.Text = "1"
            Case "B"
                ctype1 = "B"
                TxtC03.Text = "6"
                TextBox1.Text = "6"
        End Select
    End Sub
End Class
