' Builds fixed-width receipt text and increments print counters in table TBB009L. printtax
' assembles tax amounts using LineS for line breaks and PrnStr to fit each label and value to a
' column width measured by Fun_Days.CLEN. The two update subs send SQL through the shared
' Fun_Days.AdoConn1 command object, replacing its CommandText each time.
Partial Module Fun_Print

    ''' <summary>
    ''' 列印稅額資料（未稅、稅、含稅）
    ''' </summary>
    Public Function printtax(ByVal RTN As Boolean, ByVal Txttax1 As String, ByVal Txttax2 As String, ByVal Txttax3 As String) As String
        Dim strR As String = ""
        ' Returns empty text unless PuC19 is "A"; when PuC58 is "D", strR stays empty and is
        ' returned as is.
        If Fun_Days.PuC19 = "A" Then
            If Fun_Days.PuC58 <> "D" Then
                ' When RTN is true, the output is three lines with labels left-aligned in Tlen and
                ' amounts right-aligned in Ilen; otherwise it is one line with parts separated by
                ' two spaces.
                If RTN Then
                    strR = PrnStr(Tlen, Fun_frmAuto.fw("未稅："), False) & PrnStr(Ilen, Fun_Days.FormatRound(Txttax1, Fun_App.prn_hdot, False), True) & LineS(1) & PrnStr(Tlen, Fun_frmAuto.fw("稅："), False) & PrnStr(Ilen, Fun_Days.FormatRound(Txttax2, Fun_App.prn_hdot, False), True) & LineS(1) & PrnStr(Tlen, Fun_frmAuto.fw("含稅："), False) & PrnStr(Ilen, Fun_Days.FormatRound(Txttax3, Fun_App.prn_hdot, False), True)
                Else
                    strR = Fun_frmAuto.fw("未稅：") & Fun_Days.FormatRound(Txttax1, Fun_App.prn_hdot, False) & Space(2) & Fun_frmAuto.fw("稅：") & Fun_Days.FormatRound(Txttax2, Fun_App.prn_hdot, False) & Space(2) & Fun_frmAuto.fw("含稅：") & Fun_Days.FormatRound(Txttax3, Fun_App.prn_hdot, False)
                End If
            End If
            Return strR
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 更新列印次數
    ''' </summary>
    Public Sub sub_Update_prn(ByVal strA01 As String)
        Dim strSQL As String = " Update TBB009L set C44=C44+1"
        ' Doubling single quotes keeps an embedded quote inside the SQL string literal.
        strSQL = strSQL & " Where A01='" & Replace(strA01, "'", "''") & "' and A02='A'"
        Fun_Days.AdoConn1.objCmd.CommandText = strSQL
        Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' 更新物流單列印次數
    ''' </summary>
    Public Sub sub_Update_prn_物流單(ByVal strA01 As String)
        Dim strSQL As String = " Update TBB009L set C61=C61+1"
        ' There is no A02 condition here, so every row with this A01 is incremented.
        strSQL = strSQL & " Where A01='" & Replace(strA01, "'", "''") & "'"
        Fun_Days.AdoConn1.objCmd.CommandText = strSQL
        Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()
    End Sub

    Public Function SpaceFlag(ByVal AA As Integer, ByVal add1 As Integer, Optional ByVal val1 As String = "-") As String
        Dim i As Integer
        Dim strR As String = ""
        ' Repeats val1 AA+add1 times, e.g. AA=3, add1=2 gives "-----"; a total of zero or less
        ' gives "".
        For i = 1 To AA + add1
            strR &= val1
        Next
        Return strR
    End Function

    Public Function ReStr(ByVal str1 As String, ByVal times1 As Integer) As String
        Dim i As Integer
        Dim strR As String = ""
        For i = 0 To times1 - 1
            strR &= str1
        Next
        Return strR
    End Function

    Public Function LineS(Optional ByVal AA As Integer = 1) As String
        Dim i As Integer
        Dim strR As String = ""
        For i = 1 To AA
            strR &= Fun_Days.strNewLine
        Next
        Return strR
    End Function

    Public Function PrnStr(ByVal PP As Integer, ByVal ABC As String, Optional ByVal strInt As Boolean = False) As String
        ' Any runtime error skips the failing statement, so the function may return partial or
        ' empty text instead of raising.
        On Error Resume Next
        Dim strSpace As String = ""
        ' Trailing characters are dropped until CLEN fits within PP.
        Do While Fun_Days.CLEN(ABC) > PP
            ABC = Left(ABC, Len(ABC) - 1)
        Loop
        strSpace = Space(PP - Fun_Days.CLEN(ABC))
        ' strInt puts the padding in front, right-aligning the text.
        If strInt Then
            PrnStr = strSpace & Fun_frmAuto.fw(ABC)
        Else
            PrnStr = Fun_frmAuto.fw(ABC) & strSpace
        End If
    End Function

End Module
