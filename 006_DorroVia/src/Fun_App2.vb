' Ties the customer shown on the calling form to a TBA037 record, and creates that record when
' none matches. Controls are read by late binding. The ID already in TxtC04 is used as is;
' otherwise it is looked up by C02 together with C08/C09, then by C02 together with C07. A found
' or newly inserted ID is copied back to the form and into C04 of TBB179 and TBB009L for the row
' keyed by TxtA01. An existing record only receives updates for non-blank fields. Lookups read
' through Fun_Days.AdoConn1, while all writes go through the caller's DB.
Imports System.Text

Partial Module Fun_App2
#Region "AddCuID"
    ''' <summary>
    ''' Returns True when no step throws, and False with the message in cMsg when one does.
    ''' Statements already run through DB are not undone here. The form's controls are resolved only
    ''' at run time, so the form must expose every member read below.
    ''' </summary>
    Public Function 維修單AddCuID(ByRef formx As Form, ByRef cMsg As String, ByRef DB As EZTSlogic.ClassDB) As Boolean
        ' Declared as Object so members are bound late, letting either accepted form be read
        ' without a shared type. A missing member throws here, before the Try.
        Dim TabX As Object = Nothing
        Dim TxtC09 As TextBox = Nothing
        Dim TxtC10 As TextBox = Nothing
        Dim cbo_C11 As ComboBox = Nothing
        Dim cbo_C43 As ComboBox = Nothing
        Dim cbo_A17 As ComboBox = Nothing
        Dim TxtC23 As TextBox = Nothing
        Dim cbo_C26 As TextBox = Nothing
        Dim Txt_C14 As TextBox = Nothing
        Dim Txt_C05 As TextBox = Nothing
        Dim Txt_TA1 As TextBox = Nothing
        Dim Txt_KO4 As TextBox = Nothing
        Dim Txt_C16 As TextBox = Nothing
        Dim Txt_A01 As TextBox = Nothing
        ' These locals belong to no form; they only carry copied or fixed values into the insert
        ' and the update list, so what C19, C20, C40, C43, C44 and C45 receive is decided here.
        Dim txt_ps As New TextBox
        Dim txt_ps1 As New TextBox
        Dim txt_C39 As New TextBox
        Dim txt_C49 As New TextBox
        Dim txt_C50 As New TextBox
        Dim txt_C52 As New TextBox
        Dim txt_C53 As New TextBox
        ' Only frmRepair and the order import frmCustOrderInput (same fields) are accepted, compared case-insensitively.
        ' Any other form raises error 1 before the Try, so the caller gets the exception instead of a False return.
        If formx.Name.ToLower = "frmRepair".ToLower OrElse formx.Name.ToLower = "frmCustOrderInput".ToLower Then
            ' Variable names do not match the columns they feed. TxtC09 holds TxtC49 and goes to
            ' C02, Txt_KO4 holds TxtC50 for C08, Txt_C16 holds TxtC51 for C07, and cbo_C26 holds
            ' TxtC04, the customer ID.
            TabX = formx
            TxtC10 = TabX.TxtC13
            TxtC10 = TabX.Txttax1
            TxtC10 = TabX.Txttax2
            TxtC10 = TabX.txtC46
            TxtC10 = TabX.TxtC35
            TxtC10 = TabX.TxtC36
            TxtC10 = TabX.TxtC01
            TxtC10 = TabX.TxtC03
            cbo_C11 = TabX.ComboC05
            cbo_C43 = TabX.ComboC52
            cbo_A17 = TabX.ComboA02
            TxtC23 = TabX.TxtC37
            Txt_C14 = TabX.TxtC38
            Txt_C05 = TabX.TxtC39
            TxtC10 = TabX.TxtC40
            TxtC10 = TabX.TxtC41
            Txt_TA1 = TabX.txtC42
            TxtC09 = TabX.TxtC49
            Txt_KO4 = TabX.TxtC50
            Txt_C16 = TabX.TxtC51
            cbo_C26 = TabX.TxtC04
            TxtC10 = TabX.TxtC15
            Txt_A01 = TabX.TxtA01
            TxtC10 = TabX.TxtC24
            txt_ps.Text = TabX.txtPS.Text
            txt_ps1.Text = TabX.txtPS1.Text
            txt_C39.Text = ""
            txt_C49.Text = ""
            txt_C50.Text = ""
            txt_C52.Text = ""
            txt_C53.Text = "0"
        Else
            Err.Description = "工程師呼叫錯誤!!注意"
            Err.Raise(1)
        End If
        Dim strsql As String
        Dim strMaxID As String = ""
        Dim strField As String
        Dim CMsg_1 As New Text.StringBuilder
        Try
            ' Only a blank ID triggers the lookup. A typed ID is taken as is and does not rewrite
            ' TBB179 or TBB009L.
            If cbo_C26.Text.Trim = "" Then
                If Txt_KO4.Text.Trim <> "" Then
                    ' Runs only when TxtC50 has text, and matches it against either C08 or C09
                    ' within the same C02.
                    strsql = " select A01 from TBA037 where C02={0} and (C08={1} or C09={1})"
                    strsql = String.Format(strsql, SqlInsert(TxtC09.Text.Trim, False), SqlInsert(Txt_KO4.Text.Trim, False))
                    strMaxID = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, strsql, False)
                End If
                ' This is the fallback when the first attempt found nothing or was skipped, and it
                ' needs TxtC51 to have text.
                If strMaxID.Trim = "" AndAlso Txt_C16.Text.Trim <> "" Then
                    strsql = " select A01 from TBA037 where C02={0} and C07={1}"
                    strsql = String.Format(strsql, SqlInsert(TxtC09.Text.Trim, False), SqlInsert(Txt_C16.Text.Trim, False))
                    strMaxID = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, strsql, False)
                End If
                ' The result is written back even when empty, which leaves the form blank so the
                ' insert path below takes over.
                cbo_C26.Text = strMaxID
                ' A match repoints the TxtA01 row in both TBB179 and TBB009L. The record itself is
                ' then refreshed in the update branch further down.
                If cbo_C26.Text.Trim <> "" Then
                    strsql = " update TBB179 set C04 =" & SqlInsert(cbo_C26.Text, False) & " Where A01=" & SqlInsert(Txt_A01.Text, False)
                    DB.objCmd.CommandText = strsql
                    DB.objCmd.ExecuteNonQuery()

                    strsql = " update TBB009L set C04 =" & SqlInsert(cbo_C26.Text, False) & " Where A01=" & SqlInsert(Txt_A01.Text, False)
                    DB.objCmd.CommandText = strsql
                    DB.objCmd.ExecuteNonQuery()
                End If
            Else
                strMaxID = cbo_C26.Text.Trim
            End If


            If strMaxID.Trim = "" Then
                ' Only numeric keys count. Padding the rightmost 12 characters to 12 digits makes
                ' text order follow numeric order: '99' becomes '000000000099' and sorts below
                ' '000000000100', so Top 1 is the largest key.
                strsql = "select Top 1 A01 from TBA037 where 1=1 and " & Ft_Isnumeric("A01", True) & " order by right('000000000000'+rtrim(right(A01,12)),12) desc"
                strMaxID = Fun_Days.Fun_GetData(Fun_Days.AdoConn1, strsql, False)
                If strMaxID.Trim = "" Then
                    strMaxID = "00001"
                Else
                    Dim fg As Integer = 12
                    Dim Ta As Integer = 0
                    Dim ts As Integer = strMaxID.Trim.Length
                    ' The next key keeps the current width. For "00057", Right takes all 5
                    ' characters, CDbl gives 57, plus 1 is 58, and AddZero receives 58 with length
                    ' 5. The 12 here matches the ORDER BY window.
                    strMaxID = Fun_Days.AddZero(CDbl(Right(strMaxID.Trim, fg - Ta)) + 1, ts - Ta)
                End If
                ' There are 61 columns, A01 then C01 to C60. The values below are positional and
                ' must stay in this order: the fifteenth value, Txt_TA1, lands in C14, and the
                ' thirty-second, Txt_C14, lands in C31.
                strField = "A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,"
                strField += "C15,C16,C17,C18,C19,C20,C21,C22,C23,C24,C25,C26,C27,C28,C29,"
                strField += "C30,C31,C32,C33,C34,C35,C36,C37,C38,C39,C40,C41,C42,C43,C44,C45,"
                strField += "C46,C47,C48,C49,C50,C51,C52,C53,C54,C55,C56,C57,C58,C59,"
                strField += "C60"
                strsql = " insert into TBA037 (" & strField & ") values ("
                strsql &= SqlInsert(strMaxID, False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= String.Format("{0},", SqlInsert(TxtC09.Text.Trim, False))
                strsql &= SqlInsert("", False) & ","

                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= String.Format("{0},", SqlInsert(Txt_C16.Text.Trim, False))
                strsql &= String.Format("{0},", SqlInsert(Txt_KO4.Text.Trim, False))
                strsql &= SqlInsert("", False) & ","

                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= String.Format("{0},", SqlInsert(Txt_TA1.Text.Trim, False))
                strsql &= String.Format("{0},", SqlInsert(Txt_C05.Text.Trim, False))
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= String.Format("{0},", SqlInsert(txt_C39.Text.Trim, False))
                strsql &= String.Format("{0},", SqlInsert(txt_ps.Text.Trim, False))
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                ' C26, C27 and C33 take Fun_Days.Cdays(), C52 and C53 take ctime5(), and C54 and
                ' C55 take strUserName. C35 and C48 to C51 are the values passed with the True
                ' flag.
                strsql &= SqlInsert(Fun_Days.Cdays(), False) & ","
                strsql &= SqlInsert(Fun_Days.Cdays(), False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= String.Format("{0},", SqlInsert(Txt_C14.Text.Trim, False))
                strsql &= SqlInsert("", False) & "" & ","
                strsql &= SqlInsert(Fun_Days.Cdays(), False) & "" & ","
                strsql &= SqlInsert("", False) & "" & ","
                strsql &= SqlInsert(0, True) & "" & ","
                strsql &= SqlInsert("", False) & "" & ","
                strsql &= SqlInsert("", False) & "" & ","
                strsql &= SqlInsert("", False) & "" & ","
                strsql &= SqlInsert("", False) & "" & ","
                strsql &= String.Format("{0},", SqlInsert(txt_ps1.Text.Trim, False))
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert("", False) & ","
                strsql &= SqlInsert(txt_C49.Text, False) & ","
                strsql &= SqlInsert(txt_C50.Text, False) & ","
                strsql &= SqlInsert(txt_C52.Text, False) & ","
                strsql &= String.Format("{0},", SqlInsert("", False))
                strsql &= String.Format("{0},", SqlInsert("", False))
                strsql &= String.Format("{0},", SqlInsert("0", True))
                strsql &= String.Format("{0},", SqlInsert("0", True))
                strsql &= String.Format("{0},", SqlInsert("0", True))
                strsql &= String.Format("{0},", SqlInsert("0", True))
                strsql &= String.Format("{0},", SqlInsert(Fun_Days.ctime5(), False))
                strsql &= String.Format("{0},", SqlInsert(Fun_Days.ctime5(), False))
                strsql &= String.Format("{0},", SqlInsert(Fun_Days.strUserName, False))
                strsql &= String.Format("{0},", SqlInsert(Fun_Days.strUserName, False))
                strsql &= String.Format("{0},", SqlInsert("", False))
                strsql &= String.Format("{0},", SqlInsert("", False))
                strsql &= String.Format("{0},", SqlInsert("", False))
                strsql &= String.Format("{0},", SqlInsert("", False))
                strsql &= String.Format("{0})", SqlInsert("", False))
                DB.objCmd.CommandText = strsql
                DB.objCmd.ExecuteNonQuery()

                ' The new key is shown on the form and linked to the TxtA01 row, with the same two
                ' updates the lookup path runs.
                cbo_C26.Text = strMaxID
                strsql = " update TBB179 set C04 =" & SqlInsert(cbo_C26.Text, False) & " Where A01=" & SqlInsert(Txt_A01.Text, False)
                DB.objCmd.CommandText = strsql
                DB.objCmd.ExecuteNonQuery()
                strsql = " update TBB009L set C04 =" & SqlInsert(cbo_C26.Text, False) & " Where A01=" & SqlInsert(Txt_A01.Text, False)
                DB.objCmd.CommandText = strsql
                DB.objCmd.ExecuteNonQuery()
            Else
                Dim Txt_C15x As String = Fun_App10.Trim(Txt_C05.Text)
                Dim Txt_C16An As String = Fun_App10.Trim(Txt_C14.Text)
                Dim Txt_C09An As String = Fun_App10.Trim(TxtC09.Text)
                Dim txt_C02x As String = Fun_App10.Trim(TxtC23.Text)

                ' C15 and C31 (from TxtC39 and TxtC38) are written only when TxtC49 equals TxtC37.
                ' Otherwise both are blanked here, so their updates below are skipped.
                If Txt_C09An <> txt_C02x Then
                    Txt_C15x = ""
                    Txt_C16An = ""
                End If
                CMsg_1.Clear()
                ' Each update is queued only when its source is non-blank, so empty fields never
                ' overwrite stored values. Every statement is keyed by the A01 in cbo_C26.
                If txt_ps.Text.Trim <> "" Or txt_ps1.Text.Trim <> "" Then
                    strsql = _
                    " update TBA037 set C20 =" & SqlInsert(Fun_App10.Trim(txt_ps.Text), False) & ",C40 =" & _
                           SqlInsert(Fun_App10.Trim(txt_ps1.Text), False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If

                If TxtC09.Text.Trim <> "" Then
                    strsql = " update TBA037 set C02 =" & SqlInsert(TxtC09.Text, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                If Txt_KO4.Text.Trim <> "" Then
                    strsql = " update TBA037 set C08 =" & SqlInsert(Txt_KO4.Text, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If

                If Txt_C16.Text.Trim <> "" Then
                    strsql = " update TBA037 set C07 =" & SqlInsert(Txt_C16.Text, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                If Txt_C16An.Trim <> "" Then
                    strsql = " update TBA037 set C31 =" & SqlInsert(Txt_C16An, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                If Txt_C15x.Trim <> "" Then
                    strsql = " update TBA037 set C15 =" & SqlInsert(Txt_C15x, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                If Txt_TA1.Text.Trim <> "" Then
                    strsql = " update TBA037 set C14 =" & SqlInsert(Txt_TA1.Text, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                If txt_C49.Text.Trim <> "" Then
                    strsql = " update TBA037 set C43 =" & SqlInsert(txt_C49.Text, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                If txt_C50.Text.Trim <> "" Then
                    strsql = " update TBA037 set C44 =" & SqlInsert(txt_C50.Text, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                If txt_C52.Text.Trim <> "" Then
                    strsql = " update TBA037 set C45 =" & SqlInsert(txt_C52.Text, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                If txt_C39.Text.Trim <> "" Then
                    strsql = " update TBA037 set C19 =" & SqlInsert(txt_C39.Text, False) & " Where A01=" & SqlInsert(cbo_C26.Text, False)
                    CMsg_1.AppendLine(strsql)
                End If
                ' The queued statements go to Exec_SqlMSAC with DB in one call. When nothing is
                ' queued, no call is made.
                If CMsg_1.Length > 0 Then
                    Fun_Days.Exec_SqlMSAC(DB, CMsg_1, False, Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            ' Inside a Catch block, VB fills Err from the caught exception, so cMsg receives its
            ' message.
            cMsg = Err.Description
            Return False
        End Try
        Return True
    End Function
#End Region

End Module
