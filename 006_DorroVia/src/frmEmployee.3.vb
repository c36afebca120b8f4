' Saves the employee record shown on the form to table TBA007, either inserting a new row or
' updating an existing one depending on myDataFlag (1 inserts, 2 updates). For inserts the
' employee code is either generated from the highest existing code under a prefix or, if typed in,
' checked against reserved words and duplicates. All field checks add their messages into one
' string, and any failure is raised through Err so the Catch block shows it. After the write, the
' grid's DataTable is reloaded with the current filter, the binding is moved to the saved code,
' and the form returns to browse mode.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Collection
Imports Microsoft.VisualBasic.FileIO
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.SS.Formula.Eval

Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Validates and writes the current record, then refreshes the bound list; on any raised error,
    ''' control jumps to ShowMsg and myDataFlag is left unchanged so the user can correct the input
    ''' and save again.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        Dim mySql As String, TitStr As String
        Dim strSqlAA As String = ""
        Dim strSqlAB As String = ""

        Dim TB1, TB2 As String
        Dim Lens, Lenn, Max1_L1 As Integer

        ' The message label is hidden and DoEvents is called so the form repaints before the
        ' database work starts.
        LabelMSG.Visible = False
        Application.DoEvents()
        Try
            TxtA01.Text = ChackFun.upDatafineName(TxtA01.Text, myDataFlag)

            TxtA01.Text = Fun_App10.Trim(TxtA01.Text)

            If myDataFlag = 1 Then
                ' When PuC18 is "A" the code is generated here; otherwise the user-typed TxtA01
                ' value is checked in the Else branch.
                If PuC18 = "A" Then
                    '員工代碼
                    strSqlAA = "select Top 1 A01 from TBA007 "
                    ' Only rows with the same A02 value whose A01 begins with the prefix returned
                    ' by Fun_App10.Trim("A") are considered, so numbering runs separately for each
                    ' A02 value.
                    strSqlAA = strSqlAA + " where A02=" & SqlInsert(ComboA02.SelectedValue, False) &
                                " and left(rtrim(A01)," & Fun_App10.Trim("A").Length & ") =" & SqlInsert(Fun_App10.Trim("A"), False) &
                                ""
                    ' Left-padding the last 12 characters with zeros makes the text sort follow
                    ' code length first, so "A10" sorts after "A9" and Top 1 with desc returns the
                    ' highest number.
                    strSqlAA = strSqlAA + " order by right('000000000000'+rtrim(right(A01,12)),12) desc"
                    strSqlAB = Fun_GetData(AdoConn1, strSqlAA, False)

                    If strSqlAB.Trim = "" Then
                        ' No matching code exists yet under this prefix and A02, so numbering
                        ' starts at 001.
                        TxtA01.Text = Fun_App10.Trim("A") & "001"
                    Else
                        Max1_L1 = 12 : Lens = Len(Fun_App10.Trim("A")) : Lenn = strSqlAB.Trim.Length
                        ' Every "A" and space is stripped, then the last 12 minus prefix-length
                        ' characters are parsed and incremented. For example, with a prefix of "A"
                        ' and a highest code of "A007", the result is "A" & AddZero("8", 3),
                        ' because Lenn - Lens = 4 - 1 = 3.
                        TxtA01.Text = Fun_App10.Trim("A") & AddZero(CStr(CDbl(Strings.Right(strSqlAB.Trim.Replace("A", "").Replace(" ", ""), Max1_L1 - Lens)) + 1), (Lenn - Lens))
                    End If
                Else
                    ' A typed code may not start with the generated-code prefix, so manual codes
                    ' cannot collide with future auto-numbered ones.
                    If Strings.Left(TxtA01.Text.Trim, Len(Fun_App10.Trim("A"))) = Fun_App10.Trim("A") Then
                        Err.Description = "自行編碼「員工代碼」開頭不可編碼為 A" : Err.Raise(1)
                    End If
                    If ContainsChtString(TxtA01.Text.Trim) = True Then
                        Err.Description = "自行編碼「員工代碼」只能是半型英數" : Err.Raise(1)
                    End If

                    ' The comparison ignores case because the code is upper-cased later, before it
                    ' is saved.
                    If Me.TxtA01.Text.ToLower.Trim = Fun_Days.pub_empid_clear.ToLower Then
                        Err.Description = "員工碼編碼，不可使用 " & Fun_Days.pub_empid_clear & Fun_Days.vbCrLf2 & "系統關鍵字,請重新輸入「員工代碼」" : Err.Raise(1)
                    End If
                End If

                mySql = "select A01 from TBA007 where A01=" & SqlInsert(TxtA01.Text, False) & ""
                ' The duplicate check runs only for inserts, after the code is either generated or
                ' validated, so it also catches a generated code that another user has just taken.
                If Fun_GetData(AdoConn1, mySql, False) <> "" Then
                    Err.Description = "錯誤!!員工碼重複!!" : Err.Raise(1)
                End If
            End If

            ' Codes are stored in upper case, so the insert and the later Find on A01 both use
            ' this form.
            TxtA01.Text = UCase(Fun_App10.Trim(TxtA01.Text))

            TxtC11.Text = UCase(TxtC11.Text)

            TxtC04.Text = TxtC04.Text.ToUpper

            ' Each check returns a message or an empty string, and they are joined so that all
            ' problems are reported together in one raised error.
            TitStr = ChackData(TxtA01.Text, "員工碼", 12, True)
            TitStr = TitStr & ChackDatafineName(TxtA01.Text, "員工碼", myDataFlag)
            TitStr = TitStr & ChackData(TxtC02.Text, "簡稱", 16, True)
            TitStr = TitStr & ChackDay(TxtC03.Text, "生日", False)
            TitStr = TitStr & ChackData(TxtC04.Text, "身分號碼", 20, False)
            TitStr = TitStr & ChackData(TxtC05.Text, "電話號碼", 20, False)
            TitStr = TitStr & ChackData(TxtC06.Text, "行動電話", 20, False)
            TitStr = TitStr & ChackData(TxtC07.Text, "地址", 100, False)
            TitStr = TitStr & ChackData(TxtC10.Text, "經歷", 1000, False)
            TitStr = TitStr & ChackNumeric(TxtC12.Text, "底薪", 12, False)
            TitStr = TitStr & ChackData(TxtC13.Text, "帳號", 30, False)
            TitStr = TitStr & ChackData(TxtC14.Text, "戶名", 50, False)
            TitStr = TitStr & ChackDay(TxtC23.Text, "任職日", True)
            TitStr = TitStr & ChackData(TxtC26.Text, "真實姓名", 32, True)
            TitStr = TitStr & ChackData(TxtC27.Text, "顯示代碼", 3, False)
            TitStr = TitStr & ChackData(TxtC28.Text, "備註", 1000, False)
            TitStr = TitStr & ChackData(txtC32.Text, "Email", 255, False)
            TitStr = TitStr & ChackData(TxtC33.Text, "員工卡號", 50, False)
            ' ZZZZZZ is rejected in both insert and edit modes.
            If Fun_App10.Trim(Me.TxtA01.Text) = "ZZZZZZ" Then
                TitStr = TitStr & "錯誤!!ZZZZZZ 為系統使用，無法設定!!"
            End If
            If TitStr <> "" Then
                Err.Description = TitStr : Err.Raise(1)
            End If

            ' The column list is split over TB1 and TB2, and its order must match the VALUES
            ' sequence below one for one. Adding a column means editing both places.
            TB1 = "A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,"
            TB2 = "C14,C15,C16,C17,C18,C19,C20,C21,C22,C23,C24,C25,C26,C27,C28,C29,C30,C31,C32,C33,C34"

            If myDataFlag = 1 Then
                '新增
                TxtA01.Text = UCase(TxtA01.Text)

                mySql = " insert into TBA007 (" & TB1 & TB2 & ") values ("
                mySql = mySql & SqlInsert(TxtA01.Text, False) & ","
                mySql = mySql & SqlInsert(ComboA02.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(ComboC01.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(TxtC02.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC03.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC04.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC05.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC06.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC07.Text, False) & ","
                mySql = mySql & SqlInsert(ComboC08.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(ComboC09.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(TxtC10.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC11.Text, False) & ","
                ' Only C12, the field checked by ChackNumeric, is passed to SqlInsert with True;
                ' every other value uses False.
                mySql = mySql & SqlInsert(TxtC12.Text, True) & ","
                mySql = mySql & SqlInsert(TxtC13.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC14.Text, False) & ","
                mySql = mySql & SqlInsert(ComboC15.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(ComboC16.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(ComboC17.SelectedValue, False) & ","
                ' Cdays fills both C18 and C19 on insert, while updates rewrite only C19, so C18
                ' keeps its insert-time value.
                mySql = mySql & SqlInsert(Cdays, False) & ","
                mySql = mySql & SqlInsert(Cdays, False) & ","
                ' On insert, strUserName goes into C20 and C21 is empty; updates write strUserName
                ' to C21 and leave C20 as it is.
                mySql = mySql & SqlInsert(strUserName, False) & ","
                mySql = mySql & SqlInsert("", False) & ","
                mySql = mySql & SqlInsert(TxtC22.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC23.Text, False) & ","
                mySql = mySql & SqlInsert("", False) & ","
                mySql = mySql & SqlInsert(ComboC25.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(TxtC26.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC27.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC28.Text, False) & ","
                mySql = mySql & SqlInsert(ComboC29.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(IIf(ckC30.Checked = True, "Y", "N"), False) & ","
                mySql = mySql & SqlInsert(ComboC31.SelectedValue, False) & ","
                mySql = mySql & SqlInsert(txtC32.Text, False) & ","
                mySql = mySql & SqlInsert(TxtC33.Text, False) & ","
                mySql = mySql & SqlInsert("", False) & ")"
            End If

            ' The update is keyed on A01 and never changes A01, C18, C20 or C22.
            If myDataFlag = 2 Then
                mySql = " Update TBA007 set C01=" & SqlInsert(ComboC01.SelectedValue, False) & ","
                mySql = mySql & " A02=" & SqlInsert(ComboA02.SelectedValue, False) & ","
                mySql = mySql & " C02=" & SqlInsert(TxtC02.Text, False) & ","
                mySql = mySql & " C03=" & SqlInsert(TxtC03.Text, False) & ","
                mySql = mySql & " C04=" & SqlInsert(TxtC04.Text, False) & ","
                mySql = mySql & " C05=" & SqlInsert(TxtC05.Text, False) & ","
                mySql = mySql & " C06=" & SqlInsert(TxtC06.Text, False) & ","
                mySql = mySql & " C07=" & SqlInsert(TxtC07.Text, False) & ","
                mySql = mySql & " C08=" & SqlInsert(ComboC08.SelectedValue, False) & ","
                mySql = mySql & " C09=" & SqlInsert(ComboC09.SelectedValue, False) & ","
                mySql = mySql & " C10=" & SqlInsert(TxtC10.Text, False) & ","
                mySql = mySql & " C11=" & SqlInsert(TxtC11.Text, False) & ","
                mySql = mySql & " C12=" & SqlInsert(TxtC12.Text, True) & ","
                mySql = mySql & " C13=" & SqlInsert(TxtC13.Text, False) & ","
                mySql = mySql & " C14=" & SqlInsert(TxtC14.Text, False) & ","
                mySql = mySql & " C15=" & SqlInsert(ComboC15.SelectedValue, False) & ","
                mySql = mySql & " C16=" & SqlInsert(ComboC16.SelectedValue, False) & ","
                mySql = mySql & " C17=" & SqlInsert(ComboC17.SelectedValue, False) & ","
                mySql = mySql & " C19=" & SqlInsert(Cdays, False) & ","
                mySql = mySql & " C21=" & SqlInsert(strUserName, False) & ","
                mySql = mySql & " C23=" & SqlInsert(TxtC23.Text, False) & ","
                mySql = mySql & " C24=" & SqlInsert("", False) & ","
                mySql = mySql & " C25=" & SqlInsert(ComboC25.SelectedValue, False) & ","
                mySql = mySql & " C26=" & SqlInsert(TxtC26.Text, False) & ","
                mySql = mySql & " C27=" & SqlInsert(TxtC27.Text, False) & ","
                mySql = mySql & " C28=" & SqlInsert(TxtC28.Text, False) & ","
                mySql = mySql & " C29=" & SqlInsert(ComboC29.SelectedValue, False) & ","
                mySql = mySql & " C30=" & SqlInsert(IIf(ckC30.Checked = True, "Y", "N"), False) & ","
                mySql = mySql & " C31=" & SqlInsert(ComboC31.SelectedValue, False) & ","
                mySql = mySql & " C32=" & SqlInsert(txtC32.Text, False) & ","
                mySql = mySql & " C33=" & SqlInsert(TxtC33.Text, False) & ","
                mySql = mySql & " C34=" & SqlInsert("", False)
                mySql = mySql & " Where A01=" & SqlInsert(TxtA01.Text, False)
            End If

            ' The same command object is reused: first it executes the write, then it is given the
            ' reload query for the adapter.
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objCmd.ExecuteNonQuery()
            mydt.Clear()
            ' SetWhereStr supplies the list's current filter, so the refreshed grid shows the same
            ' subset as before the save.
            mycnStr = " select a.* from TBA007 a " & SetWhereStr()
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            ' Find returns the index of the row whose A01 equals the saved code, so the grid and
            ' detail fields land on the record just saved.
            myRS.Position = myRS.Find("A01", Me.TxtA01.Text)

            ' The form then redisplays the record, locks the inputs and resets the buttons for
            ' browsing.
            Call subShowData(True)

            Call Locks()
            Call SetButtons2(True, False, False, False)

            ' A log entry is written only for edits, never for inserts, and only when PuC41 is
            ' "Y".
            If Fun_Days.PuC41 = "Y" AndAlso myDataFlag <> 1 Then
                Fun_App.funLog("G", "", 0, 0, "E|" & TxtC02.Text.Trim, "", "", "", "", Nothing, "")
            End If
            Fun_App9.Pub_Free_Sellp(AdoConn1)


            ' The mode is reset only after a fully successful save; an exception skips this line.
            myDataFlag = 0
            Fun_App.rs_now(DataGridView1, myRS)


        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)

        End Try
    End Sub

End Class
