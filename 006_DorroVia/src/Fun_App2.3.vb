' Links the customer on a lease form to a TBA037 customer record by finding it, creating it or
' updating it. The form's text boxes are first copied into locals. When no customer number is
' entered, TBA037 is searched by name plus phone, then by name plus email. A match or an entered
' number leads to per-field updates of that TBA037 row; with no match, a new row is inserted under
' the next numeric A01. On the lookup-match and insert paths, the number is written into TxtC04
' and into C04 of the TBB184 and TBB009L rows whose A01 equals the form's TxtA01.
Imports MessagingToolkit.QRCode.Codec
Imports EINV.SDK
Imports EZTDwAES
Imports EZTDLL
Imports System.Text
Imports ShopeeSdkV2.WebApiExecuter
Imports SimpleJson
Imports EZTSlogic.ClassDB
Imports System.Drawing.Printing
Imports SyvoVio.Yahoo_Ec_Sdk
Imports EZRpWork.Fun_Ezgo
Imports ShopeeSDK.ShopeeApi.WebApiExecuter
Imports System.Web
Imports SYRALIA.Kerryrequest

Partial Module Fun_App2
    ''' <summary>
    ''' 租借單新增客戶資料
    ''' </summary>
    Public Function 租借單AddCuID(ByRef formx As Form, ByRef cMsg As String, ByRef DB As EZTSlogic.ClassDB) As Boolean
        ' Returns True when every statement runs and False when anything inside the Try throws.
        ' Lookups read through AdoConn1, and writes go through the caller's DB, so DB.objCmd must
        ' be ready to execute before the call.
        Dim objfrmlease As frmLease = Nothing

        Dim obj_NoA01 As TextBox = Nothing

        Dim obj_Name1 As TextBox = Nothing
        Dim obj_Name2 As TextBox = Nothing
        Dim obj_Name3 As TextBox = Nothing
        Dim obj_Name4 As TextBox = Nothing
        Dim obj_Name5 As TextBox = Nothing
        Dim obj_Name6 As TextBox = Nothing
        Dim obj_Name7 As TextBox = Nothing
        Dim obj_Name8 As TextBox = Nothing

        ' Holders filled from the form below: objName4 and objName20 take the text of txtPS and
        ' txtPS1, and the other holders get fixed values. They feed the insert and the update
        ' batch like the form boxes do.
        Dim objA01 As New TextBox
        Dim objName4 As New TextBox
        Dim objName20 As New TextBox
        Dim objName21 As New TextBox
        Dim objName22 As New TextBox
        Dim objName23 As New TextBox
        Dim objName24 As New TextBox

        ' Both sides are lowered, so the form name matches in any letter case.
        If formx.Name.ToLower = "frmLease".ToLower Then
            objfrmlease = CType(formx, frmLease)
            Dim obj_NoName0 As TextBox = objfrmlease.TxtC13
            Dim obj_NoName1 As TextBox = objfrmlease.Txttax1
            Dim obj_NoName2 As TextBox = objfrmlease.Txttax2
            Dim obj_NoName5 As TextBox = objfrmlease.txtC46
            Dim obj_NoName11 As TextBox = objfrmlease.TxtC35
            Dim obj_NoName12 As TextBox = objfrmlease.TxtC36
            Dim obj_NoName13 As TextBox = objfrmlease.TxtC01
            Dim obj_NoName14 As TextBox = objfrmlease.TxtC03
            Dim obj_NoName15 As ComboBox = objfrmlease.ComboC05
            Dim obj_NoName16 As ComboBox = objfrmlease.ComboC52
            Dim obj_NoName17 As ComboBox = objfrmlease.ComboA02

            ' Of these boxes, obj_Name5 (TxtC49) is the name matched against C02, obj_Name6
            ' (TxtC50) the phone, obj_Name7 (TxtC51) the email, and obj_Name8 (TxtC04) the
            ' customer number.
            obj_Name1 = objfrmlease.TxtC37
            obj_Name2 = objfrmlease.TxtC38
            obj_Name3 = objfrmlease.TxtC39
            Dim obj_NoName18 As TextBox = objfrmlease.TxtC40
            Dim obj_NoName19 As TextBox = objfrmlease.TxtC41
            obj_Name4 = objfrmlease.txtC42
            obj_Name5 = objfrmlease.TxtC49
            obj_Name6 = objfrmlease.TxtC50
            obj_Name7 = objfrmlease.TxtC51
            obj_Name8 = objfrmlease.TxtC04 '客戶編號(選用)
            Dim obj_NoName9 As TextBox = objfrmlease.TxtC15
            obj_NoA01 = objfrmlease.TxtA01
            Dim obj_NoName6 As TextBox = objfrmlease.TxtC24

            objName4.Text = objfrmlease.txtPS.Text
            objName20.Text = objfrmlease.txtPS1.Text
            objName21.Text = ""
            objName22.Text = ""
            objName23.Text = ""
            objName24.Text = ""
            objA01.Text = "0"
        Else
            ' Raised before the Try, so this error is not turned into a False return; it reaches
            ' the caller.
            Err.Description = "工程師呼叫錯誤!!注意"
            Err.Raise(1)
        End If
        Dim F910 As String
        ' Starts empty so the email check and the new-customer test below work when the phone
        ' lookup never runs.
        Dim F910_1 As String = ""
        Dim F910_2 As String

        Dim SbSql As New StringBuilder
        Try
            ' Searches only when no customer number is on the form; an entered number skips
            ' straight to the update branch.
            If obj_Name8.Text.Trim = "" Then
                If obj_Name6.Text.Trim <> "" Then
                    ''手機號碼
                    F910 = " select A01 from TBA037 where C02={0} and (C08={1} or C09={1})"
                    ' The name must match C02, and the phone may match either C08 or C09.
                    F910 = String.Format(F910, SqlInsert(obj_Name5.Text.Trim), SqlInsert(obj_Name6.Text.Trim))
                    F910_1 = Fun_GetData(AdoConn1, F910)
                End If

                ' Email is tried only when the phone was blank or found no row.
                If F910_1.Trim = "" Then
                    If obj_Name7.Text.Trim <> "" Then
                        ''email
                        F910 = " select A01 from TBA037 where C02={0} and C07={1}"
                        F910 = String.Format(F910, SqlInsert(obj_Name5.Text.Trim), SqlInsert(obj_Name7.Text.Trim))
                        F910_1 = Fun_GetData(AdoConn1, F910)
                    End If
                End If
                ' The lookup result goes into TxtC04 even when it is empty; the insert below then
                ' fills it.
                obj_Name8.Text = F910_1
                ''不能為空
                If obj_Name8.Text.Trim <> "" Then
                    ''更新 客戶編號
                    F910 = " update TBB184 set C04 =" & SqlInsert(obj_Name8.Text) _
                    & " Where A01=" & SqlInsert(obj_NoA01.Text)
                    ' Only a found customer reaches here, and it is stamped on both the TBB184
                    ' header and the TBB009L detail rows of this lease.
                    DB.objCmd.CommandText = F910
                    DB.objCmd.ExecuteNonQuery()
                    ''更新 明細
                    F910 = " update TBB009L set C04 =" & SqlInsert(obj_Name8.Text) _
                    & " Where A01=" & SqlInsert(obj_NoA01.Text)
                    DB.objCmd.CommandText = F910
                    DB.objCmd.ExecuteNonQuery()
                End If
            Else
                ''有選客戶編號後
                F910_1 = obj_Name8.Text.Trim
            End If
            ' Empty here means no number was entered and neither lookup matched, so a new customer
            ' row is created.
            If F910_1.Trim = "" Then
                ''沒有相同的資料才寫入
                F910 = "select Top 1 A01 from TBA037 where 1=1 and " & Ft_Isnumeric("A01", True) & " order by right('000000000000'+rtrim(right(A01,12)),12) desc"
                ' The ORDER BY left-pads the last 12 characters with zeros so text order follows
                ' numeric order: "99" and "100" become "000000000099" and "000000000100", so "100"
                ' sorts first in descending order. Only A01 values passing the Ft_Isnumeric filter
                ' are considered.
                F910_1 = Fun_GetData(AdoConn1, F910)
                If F910_1.Trim = "" Then
                    ' With no numeric A01 yet, numbering starts at "00001".
                    F910_1 = "00001"
                Else
                    Dim i As Integer = 12
                    Dim ib As Integer = 0
                    Dim il As Integer
                    il = F910_1.Trim.Length '取出字串長度
                    ' Example: a top A01 of "00041" gives Right(..., 12) = "00041", then CDbl =
                    ' 41, then 42. AddZero then receives "42" and the original length 5.
                    F910_1 = AddZero(CStr(CDbl(Right(F910_1.Trim, i - ib)) + 1), il - ib)
                End If

                ' These are 61 names (A01 plus C01 to C60). The value list below must keep the
                ' same count and order, or values land in the wrong columns.
                F910_2 = "A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,"
                F910_2 = F910_2 & "C15,C16,C17,C18,C19,C20,C21,C22,C23,C24,C25,C26,C27,C28,C29,"
                F910_2 = F910_2 & "C30,C31,C32,C33,C34,C35,C36,C37,C38,C39,C40,C41,C42,C43,C44,C45,"
                F910_2 = F910_2 & "C46,C47,C48,C49,C50,C51,C52,C53,C54,C55,C56,C57,C58,C59,"
                F910_2 = F910_2 & "C60"

                F910 = " insert into TBA037 (" & F910_2 & ") values ("
                '==========================
                F910 &= SqlInsert(F910_1) & ","    'A01
                F910 &= SqlInsert("") & ","          'C01
                F910 = F910 & String.Format("{0},", SqlInsert(obj_Name5.Text.Trim)) 'C02
                F910 &= SqlInsert("") & ","          'C03
                F910 &= SqlInsert("") & ","          'C04
                F910 &= SqlInsert("") & ","          'C05
                F910 &= SqlInsert("") & ","          'C06
                F910 = F910 & String.Format("{0},", SqlInsert(obj_Name7.Text.Trim)) 'C07
                F910 = F910 & String.Format("{0},", SqlInsert(obj_Name6.Text.Trim)) 'C08
                F910 &= SqlInsert("") & ","          'C09
                F910 &= SqlInsert("") & ","          'C10
                F910 &= SqlInsert("") & ","          'C11
                F910 &= SqlInsert("") & ","          'C12
                F910 &= SqlInsert("") & ","          'C13
                F910 = F910 & String.Format("{0},", SqlInsert(obj_Name4.Text.Trim)) 'C14
                F910 = F910 & String.Format("{0},", SqlInsert(obj_Name3.Text.Trim)) 'C15
                F910 &= SqlInsert("") & ","          'C16
                F910 &= SqlInsert("") & ","          'C17
                F910 &= SqlInsert("") & ","          'C18
                F910 = F910 & String.Format("{0},", SqlInsert(objName21.Text.Trim)) 'C19
                F910 = F910 & String.Format("{0},", SqlInsert(objName4.Text.Trim)) 'C20
                F910 &= SqlInsert("") & ","          'C21
                F910 &= SqlInsert("") & ","          'C22
                F910 &= SqlInsert("") & ","          'C23
                F910 &= SqlInsert("") & ","          'C24
                F910 &= SqlInsert("") & ","          'C25
                ' Besides the form values, C26, C27 and C33 take Fun_Days.Cdays, C52 and C53 take
                ' ctime5, and C54 and C55 take strUserName.
                F910 &= SqlInsert(Fun_Days.Cdays) & ","          'C26
                F910 &= SqlInsert(Fun_Days.Cdays) & ","          'C27
                F910 &= SqlInsert("") & ","          'C28
                F910 &= SqlInsert("") & ","          'C29
                F910 &= SqlInsert("") & ","          'C30
                F910 = F910 & String.Format("{0},", SqlInsert(obj_Name2.Text.Trim)) 'C31
                F910 &= SqlInsert("") & "" & ","          'C32
                F910 &= SqlInsert(Fun_Days.Cdays) & "" & ","          'C33
                F910 &= SqlInsert("") & "" & ","          'C34
                F910 &= SqlInsert(0, True) & "" & ","          'C35
                F910 &= SqlInsert("") & "" & ","          'C36
                F910 &= SqlInsert("") & "" & ","          'C37
                F910 &= SqlInsert("") & "" & ","          'C38
                F910 &= SqlInsert("") & "" & ","          'C39
                F910 = F910 & String.Format("{0},", SqlInsert(objName20.Text.Trim)) 'C40
                F910 &= SqlInsert("") & ","          'C41
                F910 &= SqlInsert("") & ","          'C42
                F910 &= SqlInsert(objName22.Text) & ","          'C43
                F910 &= SqlInsert(objName23.Text) & ","          'C44
                F910 &= SqlInsert(objName24.Text) & ","          'C45
                F910 = F910 & String.Format("{0},", SqlInsert("")) 'C46
                F910 = F910 & String.Format("{0},", SqlInsert("")) 'C47
                F910 = F910 & String.Format("{0},", SqlInsert("0", True)) 'C48
                F910 = F910 & String.Format("{0},", SqlInsert("0", True)) 'C49
                F910 = F910 & String.Format("{0},", SqlInsert("0", True)) 'C50
                F910 = F910 & String.Format("{0},", SqlInsert("0", True)) 'C51
                F910 = F910 & String.Format("{0},", SqlInsert(ctime5)) 'C52
                F910 = F910 & String.Format("{0},", SqlInsert(ctime5)) 'C53
                F910 = F910 & String.Format("{0},", SqlInsert(strUserName)) 'C54
                F910 = F910 & String.Format("{0},", SqlInsert(strUserName)) 'C55
                F910 = F910 & String.Format("{0},", SqlInsert("")) 'C56
                F910 = F910 & String.Format("{0},", SqlInsert("")) 'C57
                F910 = F910 & String.Format("{0},", SqlInsert("")) 'C58
                F910 = F910 & String.Format("{0},", SqlInsert("")) 'C59
                F910 = F910 & String.Format("{0})", SqlInsert("")) 'C60
                ' Runs on DB.objCmd, the same command used for the lease updates that follow.
                DB.objCmd.CommandText = F910
                DB.objCmd.ExecuteNonQuery()

                ' The new number is shown on the form and stamped on the lease header and details,
                ' just as in the lookup path.
                obj_Name8.Text = F910_1
                ''更新 客戶編號
                F910 = " update TBB184 set C04 =" & SqlInsert(obj_Name8.Text) _
                    & " Where A01=" & SqlInsert(obj_NoA01.Text)
                DB.objCmd.CommandText = F910
                DB.objCmd.ExecuteNonQuery()
                ''更新 明細
                F910 = " update TBB009L set C04 =" & SqlInsert(obj_Name8.Text) _
                    & " Where A01=" & SqlInsert(obj_NoA01.Text)
                DB.objCmd.CommandText = F910
                DB.objCmd.ExecuteNonQuery()
            Else
                ''有資料更新
                Dim StrC43 As String = Fun_App10.Trim(obj_Name3.Text)
                Dim StrC36 As String = Fun_App10.Trim(obj_Name2.Text)
                Dim Str02 As String = Fun_App10.Trim(obj_Name5.Text)
                Dim Str08 As String = Fun_App10.Trim(obj_Name1.Text)
                ' When the name in TxtC49 differs from TxtC37, the C15 and C31 values are blanked
                ' so their updates below are skipped. For example, "Wang" against "Lee" leaves the
                ' stored C15 and C31 unchanged.
                If Str02 <> Str08 Then
                    StrC43 = ""
                    StrC36 = ""
                End If
                ' The batch collects one UPDATE per non-blank field, all keyed on the customer
                ' number in TxtC04. A blank box leaves that column as stored.
                SbSql.Clear()

                ' C20 and C40 are set together, so when only one of the two has text, the other
                ' column is overwritten with the blank value.
                If objName4.Text.Trim <> "" Or objName20.Text.Trim <> "" Then
                    F910 = " update TBA037 set C20 =" & SqlInsert(Fun_App10.Trim(objName4.Text)) _
                & ",C40 =" & SqlInsert(Fun_App10.Trim(objName20.Text)) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If
                If obj_Name5.Text.Trim <> "" Then
                    F910 = " update TBA037 set C02 =" & SqlInsert(obj_Name5.Text) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If
                If obj_Name6.Text.Trim <> "" Then
                    F910 = " update TBA037 set C08 =" & SqlInsert(obj_Name6.Text) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If

                If obj_Name7.Text.Trim <> "" Then
                    F910 = " update TBA037 set C07 =" & SqlInsert(obj_Name7.Text) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If

                If StrC36.Trim <> "" Then
                    F910 = " update TBA037 set C31 =" & SqlInsert(StrC36) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If
                If StrC43.Trim <> "" Then
                    F910 = " update TBA037 set C15 =" & SqlInsert(StrC43) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If

                If obj_Name4.Text.Trim <> "" Then
                    F910 = " update TBA037 set C14 =" & SqlInsert(obj_Name4.Text) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If

                If objName22.Text.Trim <> "" Then
                    F910 = " update TBA037 set C43 =" & SqlInsert(objName22.Text) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If

                If objName23.Text.Trim <> "" Then
                    F910 = " update TBA037 set C44 =" & SqlInsert(objName23.Text) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If

                If objName24.Text.Trim <> "" Then
                    F910 = " update TBA037 set C45 =" & SqlInsert(objName24.Text) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If


                If objName21.Text.Trim <> "" Then
                    F910 = " update TBA037 set C19 =" & SqlInsert(objName21.Text) _
                    & " Where A01=" & SqlInsert(obj_Name8.Text)
                    SbSql.AppendLine(F910)
                End If

                ' The collected statements go to Exec_SqlMSAC in one call, and nothing is sent
                ' when no field had text.
                If SbSql.Length > 0 Then
                    Call Exec_SqlMSAC(DB, SbSql, False, Nothing, Nothing)
                End If

            End If

        Catch ex As Exception
            ' Inside a VB Catch block, Err is filled from the caught exception, so cMsg receives
            ' its description.
            cMsg = Err.Description
            Return False
        End Try

        ' True is also returned when no row was inserted or changed, for example when an entered
        ' number had no non-blank fields to update.
        Return True

    End Function

End Module
