''' <summary>
''' Changing the code of the owner's record (its TxtA01, or the code gHelp is given) to the new code in TxtC01: the record and
''' every table that holds its code are rewritten in one transaction. An account (frmACS) is held in TBA140 and, as frmACS's
''' delete check lists them, in the voucher lines (TBB155.C01), the sale payment ways (TBB009AC.C06), the other income and
''' expense items (TBA012.C11-C18) and the bank settings (TBA166.C04); a customer (frmCusomer) in TBA037 and the tables that
''' frmItemCus merges; an item (frmItem) or bundle (frmItemGroup, an item row of TBA011) in TBA011 and the item columns of
''' ItemCodeColumns; a staff member (frmEmployee) in TBA007 and the columns of StaffCodeColumns. An account that the program
''' posts to by its constant code (the puAC_Ce_ codes of ClassDB) keeps its code.
''' </summary>
Public Class frmItemCh
    Dim lReturn As Boolean = False
    Private Sub frmItemCh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        If TxtA01.Text = "" AndAlso Owner IsNot Nothing Then TxtA01.Text = Owner.Controls.Find("TxtA01", True).Select(Function(x) x.Text.Trim).FirstOrDefault & ""
    End Sub

    Public Function gHelp(ByVal c1 As Object, Optional ByVal le1 As Boolean = False, Optional ByVal le2 As Boolean = False, Optional ByVal c2 As String = "", Optional ByVal c3 As String = "") As Boolean
        TxtA01.Text = c1 & ""
        ShowDialog()
        Return lReturn
    End Function

    ''' <summary>The documents, lines, prices, stock and settings that name an item (TBA011.A01), as the program's queries join them.</summary>
    Friend Shared ReadOnly ItemCodeColumns As String = "TBA006Item.A02 TBA011GRIT.A01 TBA011GRIT.C01 TBA011GRSA.A01 TBA011Pr.A02 TBA011PrCu.A02 TBA011PrX.A02 " &
        "TBA011TM.A01 TBA011WH.A01 TBA015Item.A02 TBA112Item.A02 TBA136.C02 TBA136.C13 TBA151.C03 TBA153.C04 TBA164.C02 TBA165.C05 TBA165.C07 TBA165.C09 " &
        "TBA167.A01 TBA167.A02 TBA171.C01 TBA176.A01 TBB005.A01 TBB005GS.A01 TBB007.C01 TBB007GS.C01 TBB011.C01 TBB011GR.C01 TBB011GRD.C01 TBB011GS.C01 " &
        "TBB011L.C01 TBB011LGR.C01 TBB011L_D.C01 TBB011Q.C01 TBB011R.C01 TBB011RGR.C01 TBB015.C01 TBB017.C01 TBB017GS.C01 TBB019.C02 TBB019GS.C01 TBB021.C02 " &
        "TBB023.C01 TBB023L.C01 TBB023Q.C01 TBB108.C01 TBB108GS.C01 TBB110.C01 TBB164.C01 TBB182.C01 TBB186.C01 TBBCostAvg.C02"
    ''' <summary>The documents and settings that name a staff member (TBA007.A01) as salesperson, buyer, requester or handler, as the program's queries join them.</summary>
    Friend Shared ReadOnly StaffCodeColumns As String = "TBA007WH.A02 TBA037.C24 TBB006.C09 TBB009.C05 TBB009L.C05 TBB009L_D.C05 TBB009Q.C05 TBB009R.C05 " &
        "TBB010.C04 TBB010L.C04 TBB010L_D.C04 TBB010Q.C04 TBB011.C05 TBB011L.C05 TBB011LGR.C05 TBB011L_D.C05 TBB011R.C05 TBB018.C02 TBB019.C08 TBB021.C08 " &
        "TBB022.C08 TBB022L.C08 TBB022Q.C08 TBB039.A04 TBB107.C04 TBB109.C04 TBB113.C05 TBB149.A02 TBB163.C08 TBB165.C08 TBB169.C19 TBB179.C05 TBB184.C05 TBB189.C05"

    ''' <summary>The record's table and code column first, then each table and column that holds the code, by the owner's screen.</summary>
    Friend Shared Function CodeColumns(ByVal ownerName As String) As String()()
        Select Case ownerName
            Case "frmACS"
                Return {New String() {"TBA140", "A01"}, New String() {"TBB155", "C01"}, New String() {"TBB009AC", "C06"}, New String() {"TBA166", "C04"}}.Concat(
                    Enumerable.Range(11, 8).Select(Function(i) New String() {"TBA012", "C" & i})).ToArray
            Case "frmCusomer"
                Return {New String() {"TBA037", "A01"}}.Concat(frmItemCus.CustomerCodeColumns).Concat({New String() {"TBB147", "A01"}}).ToArray
            Case "frmItem", "frmItemGroup"
                Return ("TBA011.A01 " & ItemCodeColumns).Split(" "c).Select(Function(x) x.Split("."c)).ToArray
            Case "frmEmployee"
                Return ("TBA007.A01 " & StaffCodeColumns).Split(" "c).Select(Function(x) x.Split("."c)).ToArray
        End Select
        Return {}
    End Function

    ''' <summary>Changes code cFrom of the owner's kind to cTo; "" when done, else why not.</summary>
    Public Function ChangeCode(ByVal ownerName As String, ByVal cFrom As String, ByVal cTo As String) As String
        Dim cols()() As String = CodeColumns(ownerName)
        If cols.Length = 0 Then Return fw("此代碼無法修改")
        If cFrom = "" OrElse cTo = "" OrElse cFrom = cTo Then Return fw("請輸入新的代碼")
        Dim DB As EZTSlogic.ClassDB = AdoConn1
        If ownerName = "frmACS" AndAlso GetType(EZTSlogic.ClassDB).GetFields.Any(Function(f) f.Name.StartsWith("puAC_Ce_") AndAlso Trim(f.GetValue(DB) & "") = cFrom) Then
            Return fw("錯誤!!此科目是系統拋轉傳票的固定科目，無法修改代碼!!")
        End If
        If SqlP_Get(DB, "select A01 from " & cols(0)(0) & " where A01=?", cTo).Trim <> "" Then Return fw("代碼已存在") & ":" & cTo
        DB.objCmd.Transaction = DB.Cn.BeginTransaction
        Try
            For Each t As String() In cols
                SqlP_Exec(DB, "update " & t(0) & " set " & t(1) & "=? where " & t(1) & "=?", cTo, cFrom)
            Next
            DB.objCmd.Transaction.Commit()
        Catch ex As Exception
            DB.objCmd.Transaction.Rollback()
            Return ex.Message
        End Try
        Return ""
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim msg As String
        Try
            msg = ChangeCode(If(Owner Is Nothing, "", Owner.Name), TxtA01.Text.Trim, TxtC01.Text.Trim)
        Catch ex As Exception
            msg = ex.Message
        End Try
        If msg <> "" Then MsgBox_fw(msg, MsgBoxStyle.OkOnly, "") : Exit Sub
        MsgBox_fw(fw("修改完成"), MsgBoxStyle.OkOnly, "")
        lReturn = True
        Close()
    End Sub
End Class
