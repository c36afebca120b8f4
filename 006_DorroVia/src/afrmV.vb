' A test form whose buttons each exercise one piece of the wider program. Most buttons open
' another form owned by this one. Others call shared routines on the shared connection AdoConn1,
' build a query by rewriting names through the TBA126 mapping table, or check for an installed
' package before downloading it. The handlers keep no state of their own and read module-level
' settings such as PuC109, PuWarehouse and Cdays.
Imports System.Data.Common
Imports System.Data
Imports DorroVia.Fun_Days
Imports DorroVia.Fun_App

Public Class afrmV


    Private Sub ButTest1_Click(sender As System.Object, e As System.EventArgs) Handles ButTest1.Click


    End Sub

    Private Sub ButTest2_Click(sender As System.Object, e As System.EventArgs) Handles ButTest2.Click
        Dim dt_S As New DataTable
        Dim dt_N As New DataTable

    End Sub

    Private Sub ButTest3_Click(sender As System.Object, e As System.EventArgs) Handles ButTest3.Click

        Dim objFrm As New DorroVia.frmMsgInCard

        ' Owner is set before gHelp so the new form is tied to this one; how it is then shown is
        ' left to gHelp.
        objFrm.Owner = Me

        objFrm.gHelp(False)


    End Sub

    Private Sub ButTest4_Click(sender As System.Object, e As System.EventArgs) Handles ButTest4.Click

        Dim dt_Alls As New DataTable

        Dim msErr As String = "", Flag_Process As Boolean
        Dim msOutWarehouseNo As String

        Dim msAlls1 As String = ""
        Dim msAlls2 As String = ""
        Dim msAlls3 As String = ""
        Dim msAlls4 As String = ""

        ' An empty warehouse number is passed when PuC109 is "B" or PuWarehouseNoLock is set;
        ' otherwise the call is limited to the current PuWarehouse.
        If PuC109 = "B" Or PuWarehouseNoLock Then
            msOutWarehouseNo = ""
        Else
            msOutWarehouseNo = PuWarehouse
        End If


        ' Along with the connection and the fixed "0", "0", "A" arguments, the call receives
        ' msErr, dt_Alls, Flag_Process and the four msAlls strings, none of which this handler
        ' reads afterwards.
        Fun_App10.fun_國外報價Flag(AdoConn1, "0", "0", msOutWarehouseNo, "A", msErr, dt_Alls, Flag_Process, msAlls1, msAlls2, msAlls3, msAlls4)


    End Sub

    Private Sub ButTest10_Click(sender As System.Object, e As System.EventArgs) Handles ButTest10.Click

        Dim objFrm As New DorroVia.frmSMailCardX

        objFrm.Owner = Me
        objFrm.gHelp("", "7", "卡片到期通知", True, False)

    End Sub

    Private Sub ButTest5_Click(sender As System.Object, e As System.EventArgs) Handles ButTest5.Click

        Dim objFrm As New DorroVia.frmTransferRequisition

        objFrm.Owner = Me

        ' ShowDialog blocks this handler until the requisition form closes.
        objFrm.ShowDialog()

    End Sub

    Private Sub ButTest6_Click(sender As System.Object, e As System.EventArgs) Handles ButTest6.Click

    End Sub

    Private Sub ButTest7_Click(sender As System.Object, e As System.EventArgs) Handles ButTest7.Click

    End Sub

    Private Sub ButTest8_Click(sender As System.Object, e As System.EventArgs) Handles ButTest8.Click

        Dim AdoConn As ClassMSDB = Nothing
        Dim lcErr As String = ""

        Dim dt_A As New DataTable
        Dim dtData1 As New DataTable

        Dim msWords As String
        Dim msSelect As String
        Dim msTable As String
        Dim msWhere As String
        Dim msWhereDate As String
        Dim gsSp() As String
        Dim msNo As String = ""

        Try
            ' A failed open becomes a raised error whose description is lcErr, so the Catch below
            ' shows that message through MsgBox_fw.
            If OpenDB(AdoConn, lcErr) = False Then Err.Description = lcErr : Err.Raise(1)

            msWords = "銷售主檔.單號,銷售主檔.日期,顧客資料.姓名中文"
            msTable = "銷售主檔,顧客資料"
            msWhere = "銷售主檔.顧客編號=顧客資料.顧客編號"
            msWhereDate = "銷售主檔.日期>='2018/06/01' and 銷售主檔.日期<='2018/10/30'"

            ' Each table name passes through SqlInsert and is joined with commas; if the two
            ' results are a and b, the loop gives "a,b," and the next step cuts the last comma,
            ' leaving "a,b" for the IN list.
            gsSp = Split(msTable, ",")

            For i = 0 To UBound(gsSp)
                msNo = msNo & SqlInsert(gsSp(i), False) & ","
            Next

            If msNo.Length > 0 Then msNo = Strings.Left(msNo, msNo.Length - 1)

            ' TBA126 rows whose C02 is one of the listed tables drive the rewrite, and ordering by
            ' A01, A02 fixes the order in which the replacements below are applied.
            msSelect = "select * from TBA126 where C02 in(" & msNo & ") order by A01,A02"

            With AdoConn
                .objCmd.CommandText = msSelect
                .objAdapt.SelectCommand = .objCmd
                .objAdapt.Fill(dt_A)
            End With

            ' For each mapping row, text equal to C04 becomes C01 aliased as C03 in the field list
            ' and plain C01 in both where clauses, and table name C02 becomes A01. The
            ' replacements build on one another, so a later row can match text an earlier row
            ' inserted, which is why the sort order matters.
            For iy As Integer = 0 To dt_A.Rows.Count - 1
                Dim objM As String = Trim(dt_A.Rows(iy).Item("A01"))
                Dim objM2 As String = Trim(dt_A.Rows(iy).Item("C01"))
                Dim objf As String = Trim(dt_A.Rows(iy).Item("C03"))
                Dim objb As String = Trim(dt_A.Rows(iy).Item("C02"))
                Dim objx As String = Trim(dt_A.Rows(iy).Item("C04"))

                msWords = Replace(msWords, objx, objM2 & " as " & objf)
                msTable = Replace(msTable, objb, objM)
                msWhere = Replace(msWhere, objx, objM2)
                msWhereDate = Replace(msWhereDate, objx, objM2)
            Next

            ' The date range is ANDed onto the join condition to form the final statement.
            msSelect = " select " & msWords & " from " & msTable & " where " & msWhere & " and " & msWhereDate

            ' The rewritten query runs on the shared AdoConn1; the local AdoConn served only the
            ' mapping lookup.
            AdoConn1.objCmd.CommandText = msSelect
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dtData1)

        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            ' Runs after both success and failure.
            AdoConn.Close()
        End Try

    End Sub

    Private Sub ButTest9_Click(sender As System.Object, e As System.EventArgs) Handles ButTest9.Click

        Try
            ' Assigning the new transaction to objCmd lets work done through AdoConn1's command
            ' join it; the commit happens only if fun_AD_TBB150_UpZero returns without an
            ' exception.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

            Fun_App8.fun_AD_TBB150_UpZero(AdoConn1, Cdays)

            AdoConn1.objCmd.Transaction.Commit()

        Catch ex As Exception
            ' Any exception rolls the transaction back and is not reported further.
            AdoConn1.objCmd.Transaction.Rollback()
        End Try

    End Sub


    Private Sub ButTest11_Click(sender As System.Object, e As System.EventArgs) Handles ButTest11.Click


        ' The check goes by installed-program name; only when the package is absent is the archive
        ' fetched from the pubhttpMain base address plus the file name.
        If Fun_App.get_program_install("microsoft office 2010 primary interop assemblies") Then
            MsgBox_fw("您已安裝，無需再下載。", MsgBoxStyle.OkOnly, "")
        Else
            GetWeb(pubhttpMain.ToString & "o2010pia.zip", False)
        End If

    End Sub

    Private Sub ButTest12_Click(sender As System.Object, e As System.EventArgs) Handles ButTest12.Click


        Dim objfrm As New DorroVia.frmQuotationToODEn

        objfrm.Owner = Me

        objfrm.ShowDialog()

    End Sub

    Private Sub ButTest13_Click(sender As System.Object, e As System.EventArgs) Handles ButTest13.Click

        Dim objfrm As New DorroVia.frmWorkDataInput

        objfrm.Owner = Me

        objfrm.ShowDialog()


    End Sub

    Private Sub ButTest14_Click(sender As System.Object, e As System.EventArgs) Handles ButTest14.Click

        Dim objfrm As New DorroVia.prnCashReport

        objfrm.Owner = Me

        objfrm.ShowDialog()

    End Sub

    Private Sub ButTest15_Click(sender As System.Object, e As System.EventArgs) Handles ButTest15.Click

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim objfrm As New DorroVia.prnWorkTime

        objfrm.Owner = Me

        objfrm.ShowDialog()

    End Sub

    Private Sub afrmTest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' Shows the configured database server setting in the path box when the form loads.
        txtPath.Text = PuSQL_DBSER


    End Sub

End Class
