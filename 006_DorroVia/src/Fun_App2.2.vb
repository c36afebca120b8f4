' Order-deposit bookkeeping routines. One hands the deposit tax update to a business object and
' raises its message as an error. Two near-identical routines first clear an order's deposit
' entries, then, for a nonzero deposit, call sub_OtherMather, add one deposit line with
' sub_OtherInData and finish with sub_OtherMatherUpSum, all sharing the key in strXToBs. The last
' writes two typed values onto a TBA037 row.
Imports System.Text
Imports System.Math
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.ComponentModel
Imports ShopeeSdkV2
Imports EINV.SDK
Imports EINV.SDK.Models

Partial Module Fun_App2

    Public Sub sub_up訂金稅額(ByRef DB As EZTSlogic.ClassDB, ByVal by_訂單單號 As String)
        Dim msg As String = ""
        Dim bu As New EZTSlogic.Business()

        ' A False result comes back with msg filled, which becomes the description of error 1.
        If Not bu.fun_up_訂金稅額(DB, by_訂單單號, msg) Then
            Err.Description = msg
            Err.Raise(1)
        End If

    End Sub

    Private Sub tax1_訂單訂金(ByRef DB As EZTSlogic.ClassDB, ByRef strTxtA01 As String, ByRef strTxtC01 As String, ByRef strTxttax2 As String, ByRef strTxtC46 As String, ByRef strTxtC49 As String, ByRef strComboA02 As String, ByRef strComboC63 As String, ByRef title1 As String)
        Dim SBSql As New StringBuilder
        Dim strXToBs As String = ""
        Dim ADataTable As New DataTable
        Dim strC07 As String
        Dim msg As String = ""

        ' The deletion runs on AdoConn1 rather than DB, and it happens even when no new deposit is
        ' written, such as a deposit of 0.
        If Not fun_DelTBB012(AdoConn1, "Y", strTxtA01, "A", msg) Then
            Err.Description = msg
            Err.Raise(1)
        End If

        '*自動產生訂單訂金
        If CDBL_X(strTxtC46) <> 0 Then
            sub_OtherMather(DB, strXToBs, strTxtC01, "1", strTxttax2, strTxttax2, "SysTem", "Y", strTxtA01, strComboC63, "")
            If CDBL_X(strTxtC46) <> 0 Then
                ' The line text joins the title, order number, orderer, date and Pub_訂金 with
                ' single spaces.
                strC07 = title1 & ":" & Space(1) & strTxtA01 & Space(1) & fw("訂購人:") & strTxtC49 & Space(1) & fw("日期:") & strTxtC01 & Space(1) & fw(" 支付") & Pub_訂金
                sub_OtherInData(DB, strXToBs, PuCodeAc2005, strC07, strTxtC46, True)
            End If
        End If

        ' The totals call runs only when strXToBs holds a non-blank key; if it stays empty, the
        ' step is skipped.
        If strXToBs.Trim <> "" Then
            sub_OtherMatherUpSum(DB, strXToBs)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as tax1_訂單訂金, in the same order, for an order converted from a quote.
    ''' </summary>
    Private Sub tax1_報價轉訂單訂金(ByRef DB As EZTSlogic.ClassDB, ByRef TxtA01 As String, ByRef TxtC01 As String, ByRef Txttax2 As String, ByRef TxtC46 As String, ByRef TxtC49 As String, ByRef ComboA02 As String, ByRef ComboC63 As String, ByRef title1 As String)
        Dim SBSql As New StringBuilder
        Dim strXToBs As String = ""
        Dim ADataTable As New DataTable
        Dim strC07 As String
        Dim msg As String = ""

        If Not fun_DelTBB012(AdoConn1, "Y", TxtA01, "A", msg) Then
            Err.Description = msg
            Err.Raise(1)
        End If

        '*自動產生訂單訂金
        If CDBL_X(TxtC46) <> 0 Then
            sub_OtherMather(DB, strXToBs, TxtC01, "1", Txttax2, Txttax2, "SysTem", "Y", TxtA01, ComboC63, "")
            If CDBL_X(TxtC46) <> 0 Then
                strC07 = title1 & ":" & Space(1) & TxtA01 & Space(1) & fw("訂購人:") & TxtC49 & Space(1) & fw("日期:") & TxtC01 & Space(1) & fw(" 支付") & Pub_訂金
                sub_OtherInData(DB, strXToBs, PuCodeAc2005, strC07, TxtC46, True)
            End If
        End If

        If strXToBs.Trim <> "" Then
            sub_OtherMatherUpSum(DB, strXToBs)
        End If

    End Sub

    '手動輸入能子郵資
    Private Sub UPCUSPS(ByRef txtPS As TextBox, ByRef txtPS1 As TextBox, ByRef TxtC04 As TextBox)
        Dim strsqle As String

        ' Writes C20 from txtPS and C40 from txtPS1, keyed on A01 = TxtC04; each value goes
        ' through SqlInsert.
        strsqle = " update TBA037 set C20 =" & SqlInsert(txtPS.Text) & ",C40 =" & SqlInsert(txtPS1.Text) & " Where A01=" & SqlInsert(TxtC04.Text)

        ' On failure, the message is shown first and then error 1 is raised to the caller.
        If Not Exec_Sql(AdoConn1, strsqle) Then
            MsgBox_fw(ErrStr(Err))
            Err.Raise(1)
        End If

    End Sub

End Module
