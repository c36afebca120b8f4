Partial Public Class frmCardQtyEdit
    ''' <summary>
    ''' Books the change of the tickets' remaining value (the draft rows of the temp table funACCRemainingSum: the old value
    ''' negative, the new one positive, per account code TBA015.C11) as one voucher: a drop moves the amount from 卡券 (debit)
    ''' to the code's account (credit), a rise the other way. The draft table goes afterwards, so the next edit can make it again.
    ''' </summary>
    Private Sub funACCRemainingSum(ByRef DB As EZTSlogic.ClassDB)
        Dim tb As String = Ft_TableTemp("funACCRemainingSum"), no As String = "", err As String = "", n As Integer = 0
        Dim A01 As String = TxtA01.Text.Trim, memo As String = fw("回數券餘額修改") & ":" & A01
        For Each r As DataRow In SqlP_Table(DB, "select Code,sum(CodeM) as CodeM from " & tb & " group by Code").Rows
            Dim amt As Double = RoundS(CDBL_X(r("CodeM")), intRound), code As String = Trim(r("Code") & "")
            If amt = 0 OrElse code = "" Then Continue For
            If no = "" AndAlso Not fun_傳票主檔_InUp(DB, Cdays(), PuWarehouse, DB.puACC_InCode_其他收入支出, A01, memo, no, err) Then Throw New Exception(err)
            Dim down As Boolean = amt < 0
            If Not (fun_傳票明細_InUp(DB, no, n + 1, DB.puAC_Ce_卡券, DB.puACC_InCode_其他收入支出, A01, Math.Abs(amt).ToString, If(down, DB.puACC_借, DB.puACC_貸), memo, err) AndAlso
                    fun_傳票明細_InUp(DB, no, n + 2, code, DB.puACC_InCode_其他收入支出, A01, Math.Abs(amt).ToString, If(down, DB.puACC_貸, DB.puACC_借), memo, err)) Then Throw New Exception(err)
            n += 2
        Next
        Exec_Sql(DB, "Drop table " & tb, 0, False, "")
    End Sub
End Class
