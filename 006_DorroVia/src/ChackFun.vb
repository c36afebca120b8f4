''' <summary>
''' Field validators for form input: each check returns an empty string when the value passes, and
''' otherwise a message built from the field name and LanguageText entries. Most messages are
''' wrapped by fw and end in a newline, so callers can join the results of several checks and test
''' the total for emptiness. ChacNegativeNumberQty works differently: it returns a Boolean and hands
''' its message back through a ByRef argument. upDatafineName returns cleaned text rather than a
''' message.
''' </summary>
Module ChackFun

    ''' <summary>日期檢查</summary>
    ''' <param name="rData">日期資料</param>
    ''' <param name="rColName">欄位名稱</param>
    ''' <param name="rleSel">是否強制要輸入</param>
    Public Function ChackDay(ByVal rData As String, ByVal rColName As String, Optional ByVal rleSel As Boolean = True) As String
        ChackDay = ""
        ' Blank input is an error only when rleSel is True; an optional blank field exits with the
        ' empty result.
        If Trim(rData) = "" Then
            If rleSel = True Then
                ChackDay = fw(LanguageText("1151", "") & "「" & rColName & "」 ..." & strNewLine)
            End If
            Exit Function
        ElseIf InStr_fw(rData, "/") <> 0 Then
            ' Only a 10-character value containing a slash reaches IsDate, so a shorter form such
            ' as one with a one-digit month fails on length alone.
            If Len(rData) = 10 Then
                If IsDate(rData) = False Then
                    ChackDay = fw("「" & rColName & "」 " & LanguageText("1152", "") & "，格式為 yyyy/MM/dd..." & strNewLine)
                End If
            Else
                ChackDay = fw("「" & rColName & "」 " & LanguageText("1152", "") & "，格式為 yyyy/MM/dd..." & strNewLine)
            End If
            Exit Function
        End If
        ' Any non-blank value without a slash falls through to the format error.
        ChackDay = fw("「" & rColName & "」" & LanguageText("1152", "") & "，格式為 yyyy/MM/dd..." & strNewLine)
    End Function

    ''' <summary>類別檢查</summary>
    ''' <param name="rData">檢查資料</param>
    ''' <param name="rColName">欄位名稱</param>
    ''' <param name="intmax">字數最大值</param>
    ''' <param name="rleSel">是否強制要輸入</param>
    Public Function ChackData(ByVal rData As String, ByVal rColName As String, ByVal intmax As Integer, Optional ByVal rleSel As Boolean = True) As String
        ChackData = ""
        ' Blank required input gets the must-enter message, while blank optional input still goes
        ' on to the width check.
        If Trim(rData) = "" AndAlso rleSel = True Then
            ChackData = fw(LanguageText("1151", "") & " 「" & rColName & "」 ..." & strNewLine)
        ElseIf CLEN_W(rData) > intmax Then
            ChackData = fw("「" & rColName & "」" & rData & strNewLine2 & LanguageText("1153", "") & " " & CStr(intmax) & strNewLine)
        End If
    End Function

    ''' <summary>類別檢查</summary>
    ''' <param name="rData">檢查資料</param>
    ''' <param name="rColName">欄位名稱</param>
    ''' <param name="rDataFlag">為 1 時才檢查</param>
    Public Function ChackDatafineName(ByVal rData As String, ByVal rColName As String, ByVal rDataFlag As Integer) As String

        Dim eMessage As String
        ChackDatafineName = ""
        ' Validation runs only for non-blank input when rDataFlag is 1; otherwise the result stays
        ' empty.
        If Trim(rData) <> "" And rDataFlag = 1 Then
            eMessage = ""
            ' EZTSlogic.Bfun decides legality using PuC153, and its eMessage is returned unchanged
            ' when it reports failure.
            If Not (New EZTSlogic.Bfun).ChackData_KeyID_IsItLegal(rData, rColName, PuC153, eMessage) Then
                ChackDatafineName = eMessage
                Exit Function
            End If
        End If
    End Function

    Public Function upDatafineName(ByVal byData As String, ByVal rDataFlag As Integer) As String
        Dim oldData() As String = New String() {"⠀⠀"}

        byData = byData.Trim
        ' Each occurrence of every sequence in oldData is replaced by one space, and the result is
        ' not trimmed again, so a sequence at either end leaves a space there. With rDataFlag
        ' other than 1, only the trimmed input comes back.
        If Trim(byData) <> "" And rDataFlag = 1 Then
            For i As Integer = 0 To oldData.Length - 1
                If byData.IndexOf(oldData(i)) >= 0 Then
                    byData = Replace(Trim(byData), oldData(i), Space(1), 1, , CompareMethod.Binary)
                End If
            Next
            upDatafineName = byData
        Else
            upDatafineName = byData
        End If

    End Function


    ''' <summary>類別檢查</summary>
    ''' <param name="rData">檢查資料</param>
    ''' <param name="rColName">欄位名稱</param>
    ''' <param name="intMax">字數最大值</param>
    ''' <param name="rleSel">是否強制要輸入</param>
    Public Function ChackNumeric(ByVal rData As String, ByVal rColName As String, Optional ByVal intMax As Integer = 18, Optional ByVal rleSel As Boolean = False) As String
        ChackNumeric = ""
        ' The checks stop at the first failure, and a blank string fails IsNumeric, so it gets the
        ' not-numeric message rather than the required one.
        If IsNumeric(rData) = False Then
            ChackNumeric = fw("「" & rColName & "」 " & LanguageText("1254", "") & " ..." & strNewLine)
        ElseIf Val(rData) = 0 And rleSel = True Then
            ChackNumeric = fw(LanguageText("1151", "") & " 「" & rColName & "」 ..." & strNewLine)
        ElseIf CLEN(rData) > intMax Then
            ChackNumeric = fw("「" & rColName & "」 " & LanguageText("1153", "") & " " & CStr(intMax) & strNewLine)
        End If
    End Function

    Public Function ChacNegativeNumberQty(ByVal byItemName As String, ByVal byQty As Object, ByVal byAmt As Object, ByRef referrMessage As String) As Boolean
        Dim rQty As Double = Fun_App.CDBL_X(byQty)
        Dim rAmt As Double = Fun_App.CDBL_X(byAmt)
        referrMessage = ""
        Try

            ' Only a negative quantity with a positive amount is rejected: quantity -2 with amount
            ' 100 returns False, while -2 with amount 0 or -100 returns True.
            If rQty < 0 AndAlso rAmt > 0 Then
                Err.Description = String.Format("錯誤!!" & vbCrLf2 & "【{0}】數量:{1}", byItemName.Trim, rQty.ToString) & vbCrLf2 & _
                    "數量為負數,金額必須為負數。"
                ' Err.Raise keeps the Description set just above, so the Catch copies that text
                ' into referrMessage.
                Err.Raise(1)
            End If
        Catch ex As Exception
            referrMessage = Err.Description
            Return False
        End Try
        Return True
    End Function


    Public Function chack_全型(ByVal by_sData As String, ByVal by_sColName As String) As String
        Dim SdatamyTemp As String = ""
        If Trim(by_sData) = "" Then
            Return ""
        End If

        Dim i As Integer = 0
        ' The loop bound uses the untrimmed length while Mid reads the trimmed text, so the extra
        ' positions yield empty strings. A character whose CLEN is 2 counts as full-width and ends
        ' the scan with one message.
        For i = 1 To by_sData.Length
            If CLEN(Mid(by_sData.Trim, i, 1)) = 2 Then
                If CLEN(Mid(by_sData.Trim, i, 1)) = 2 Then
                    SdatamyTemp = "「" & by_sColName & "」，不可輸入全形字，請輸入英文與數字" & vbCrLf
                    Exit For
                End If
            End If
        Next
        Return SdatamyTemp
    End Function


End Module
