' Deletes the orders checked in the grid table mydt after one confirmation, and handles each order
' separately so one failure does not stop the rest. For each checked row, ChackDataDelete first
' rejects orders already turned into purchase orders. Then pub_ChackDataDelete_訂單刪除 performs the
' delete and reports whether Fun_AppAPI.fun_訂單刪除 must also run for that order. Failures are
' gathered into one text list shown at the end, and the grid is reloaded only when at least one
' order was deleted.
Imports EZTDLL.FUN_PUB
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Text
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports EZTDLL.EZTSDLL
Imports DorroVia.Fun_Days
Imports EZInvoice.Fun_EZInvoice
Imports TaiwanEinvoice
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports NPOI
Imports NPOI.SS
Imports NPOI.HSSF
Imports NPOI.XSSF
Imports System.Runtime.InteropServices
Imports System.Web

Partial Public Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form

#Region "刪除狀態為待出貨的訂單"

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim str_OrderNum As String = ""
        Dim mydt3 As New DataTable
        Dim ErrQ As String = ""
        Dim choooose As Integer = 0
        Dim creater As Integer = 0
        Dim mysb As New System.Text.StringBuilder

        Try
            ' Column 0 holds the check mark, and a value of 1 means checked; counting first lets
            ' the confirmation say how many orders are about to go.
            For rr As Int32 = 0 To mydt.Rows.Count - 1
                If CDBL_X(mydt.Rows(rr).Item(0)) = 1 Then
                    choooose = choooose + 1
                End If
            Next rr

            ' With nothing checked, the raised error lands in the outer Catch, which shows the
            ' message, and no delete runs.
            If choooose <= 0 Then
                Err.Description = "尚未勾選任何資料。"
                Err.Raise(1)
            End If

            If MsgBox_fw("※注意!!刪除後的訂單即無法復原" + vbCrLf2 _
                            + "是否確定要刪除" + vbCrLf2 _
                            + "勾選的的訂單? " + vbCrLf2 _
                            + "即將刪除 " + choooose.ToString + " 筆 【訂單】 " + vbCrLf2 _
                            + "P.S. 僅會刪除【待出貨】訂單", MsgBoxStyle.OkCancel, Fun_Days.PuMsgHand) <> vbOK Then Exit Sub

            For rr As Int32 = 0 To mydt.Rows.Count - 1
                If CDBL_X(mydt.Rows(rr).Item(0)) = 1 Then
                    ' This inner Try keeps a failure local to one order: its number and
                    ' Err.Description are added to mysb and the loop moves on to the next checked
                    ' row.
                    Try
                        str_OrderNum = mydt.Rows(rr).Item("A01") & ""
                        ErrQ = ChackDataDelete(str_OrderNum)
                        If LibMySql3.Fun_App10.Trim(ErrQ) <> "" Then
                            Err.Description = ErrQ
                            Err.Raise(1)
                        End If

                        Dim outA01 As String = ""
                        Dim outIsDoAPI As Boolean = False
                        ' On success, outIsDoAPI decides whether the API delete below also runs,
                        ' and outA01 is passed to it together with the order number.
                        If pub_ChackDataDelete_訂單刪除(str_OrderNum, "DEL", "B", outA01, outIsDoAPI, ErrQ, "") = False Then
                            Err.Description = ErrQ
                            Err.Raise(1)
                        End If
                        If outIsDoAPI = True Then
                            Dim blid As Boolean = False
                            If Fun_AppAPI.fun_訂單刪除(AdoConn1, str_OrderNum, outA01, blid, ErrQ) = False Then
                                Err.Description = ErrQ
                                Err.Raise(1)
                            End If
                        End If
                        ' creater counts only orders that passed every step; for example, 5
                        ' checked with 2 failing shows 已刪除 3 and puts 2 lines in the failure list.
                        creater = creater + 1
                        lblSend.Text = fw("已刪除 ") + creater.ToString
                        lblSend.Visible = True
                        ' DoEvents repaints the counter label while the loop is still running.
                        Application.DoEvents()

                    Catch ex As Exception
                        mysb.AppendLine("訂單單號:" + str_OrderNum + " " + Err.Description)
                    End Try
                End If
            Next

            If creater >= 1 Then
                MsgBox_fw(fw("已成功刪除，訂單") + CStr(creater) + fw("張 "), MsgBoxStyle.OkOnly, "")
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            lblSend.Visible = False
            Application.DoEvents()

            If creater >= 1 Then
                ShowGrid(True)
            End If

            ' An error while showing the failure list is swallowed, so it cannot replace the
            ' outcome already reported.
            Try
                If mysb.Length > 0 Then
                    Fun_AppAPI.fun_sbTxtopen(fw("以下資料整批刪除失敗!!"), mysb)
                End If
            Catch ex As Exception

            End Try
        End Try

    End Sub
    ''' <summary>
    ''' Returns an empty string when the order may be deleted, otherwise the reason text; an order
    ''' with no TBB009L row of type A, or whose C91 is not C, passes.
    ''' </summary>
    Private Function ChackDataDelete(OrderNum As String) As String

        Dim sSqlx As String
        Dim Sdt As New DataTable
        Dim sErr As String = ""

        Try
            sSqlx = "select A01,C91 from TBB009L where A01=" & Fun_Days.SqlInsert(OrderNum, False)
            sSqlx = sSqlx + " and A02='A'"
            Sdt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, sSqlx, sErr)
            If sErr.Trim <> "" Then
                Err.Description = sErr
                Err.Raise(1)
            End If
            If Sdt.Rows.Count > 0 Then
                Dim mC91 As String = LibMySql3.Fun_App10.Trim(Sdt.Rows(0)("C91"))
                If mC91 = "C" Then
                    '已轉採購單，不能異動
                    ChackDataDelete = "已轉採購單.無法異動!!"
                    Exit Function
                End If
            End If
            Sdt.Clear()
            Sdt.Reset()
        Catch ex As Exception
            ' Query errors come back as the returned text, so the caller treats them like a
            ' refusal.
            ChackDataDelete = Err.Description
            Exit Function
        End Try

        ChackDataDelete = ""
    End Function
#End Region

End Class
