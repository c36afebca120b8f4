' Settings dialog that shows a set of on/off switches and lets the user change them. Load fills
' each combo with fixed code/label pairs and selects the value currently held in Fun_Days or in a
' public flag. Each SelectionChangeCommitted handler saves the new choice and then copies it back
' into the matching Fun_Days property, so later comparisons see the saved state. The C942 handler
' first checks invoice dates and, if the change is refused, puts the old selection back.
Imports System
Imports System.Data
Imports System.Web
Partial Public Class afrmTest5
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboC928 As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Txtpage As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboC942 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboC956 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TxtCustID As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboG5Type As System.Windows.Forms.ComboBox
    Friend WithEvents Lab積點資訊 As System.Windows.Forms.Label
    Friend WithEvents G5A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G5C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G5C03N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G5C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G5C04 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G5C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G5C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G5C07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G5餘額點 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G5C11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboC841842 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboC953 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboC951 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboC950 As System.Windows.Forms.ComboBox

    Dim myfrm As String
    ''' <summary>
    ''' Shows the form modally and blocks until it closes. refmsg is set before the dialog opens.
    ''' The result is False only when ShowDialog throws, and True otherwise.
    ''' </summary>
    Public Function gHelp1(ByVal byfrm As String, ByRef refmsg As String) As Boolean
        Try
            myfrm = byfrm
            refmsg = "傳回去ㄌ"
            Me.ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    Private Sub afrmTest5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lab積點資訊.Text = ""
        ' The declared sizes do not matter because both arrays are replaced on the next lines.
        ' Codes and labels are paired by index, so "B" shows as 功能關閉 and "A" as 功能開啟. The same
        ' pair is reused for five combos.
        Dim trv(1), trv1(1) As String
        trv = New String() {"B", "A"}
        trv1 = New String() {"功能關閉", "功能開啟"}
        Fun_Days.ComboListsNotDB(ComboC928, trv, trv1)
        ComboC928.SelectedValue = Fun_Days.PuC928

        Fun_Days.ComboListsNotDB(ComboC942, trv, trv1)
        ComboC942.SelectedValue = Fun_Days.PuC942

        Fun_Days.ComboListsNotDB(ComboC956, trv, trv1)
        ComboC956.SelectedValue = Fun_Days.PuC956

        Fun_Days.ComboListsNotDB(ComboC841842, trv, trv1)
        ComboC841842.SelectedValue = Fun_Days.PuC841

        Fun_Days.ComboListsNotDB(ComboC953, trv, trv1)
        ComboC953.SelectedValue = Fun_Days.PuC953

        ' "" means active and "X" means inactive. The selection follows the Boolean flag, and the
        ' ComboBox1 handler keeps that flag in step.
        trv = New String() {"", "X"}
        trv1 = New String() {"有效中", "已失效"}
        Fun_Days.ComboListsNotDB(ComboBox1, trv, trv1)
        If pub_E蝦皮_EZ帳號狀態 Then
            ComboBox1.SelectedValue = ""
        Else
            ComboBox1.SelectedValue = "X"
        End If
        ' The balance filter defaults to "A" (有餘額) each time the form loads.
        trv = New String() {"", "A", "B"}
        trv1 = New String() {"全部", "有餘額", "沒有餘額"}
        Fun_Days.ComboListsNotDB(ComboG5Type, trv, trv1)
        ComboG5Type.SelectedValue = "A"
        ' Bounds of 4 give five entries, indexes 0 to 4, with codes "0" to "4".
        Dim trv9(4), trv91(4) As String
        trv9(0) = "0" : trv91(0) = "0 位數"
        trv9(1) = "1" : trv91(1) = "1 位數"
        trv9(2) = "2" : trv91(2) = "2 位數"
        trv9(3) = "3" : trv91(3) = "3 位數"
        trv9(4) = "4" : trv91(4) = "4 位數"
        Fun_Days.ComboListsNotDB(ComboC950, trv9, trv91)
        ' When IsNumeric_X rejects PuC950, the combo falls back to PuC11 instead.
        If IsNumeric_X(Fun_Days.PuC950) Then
            ComboC950.SelectedValue = Fun_Days.PuC950
        Else
            ComboC950.SelectedValue = Fun_Days.PuC11
        End If


        ' In this list "B" is labelled 可輸入 and "A" 不可輸入, the reverse of the on/off list above.
        trv = New String() {"B", "A"}
        trv1 = New String() {"可輸入", "不可輸入"}
        Fun_Days.ComboListsNotDB(ComboC951, trv, trv1)
        ComboC951.SelectedValue = Fun_Days.PuC951

    End Sub

    ''' <summary>
    ''' Skips the write when the committed value equals the stored one. The cache is updated only
    ''' after UpTBA001M returns, so if that call throws, PuC928 keeps its old value.
    ''' </summary>
    Private Sub ComboC928_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC928.SelectionChangeCommitted
        If Fun_Days.PuC928 <> ComboC928.SelectedValue Then
            Call UpTBA001M("C928", ComboC928.SelectedValue, False)
            Fun_Days.PuC928 = ComboC928.SelectedValue
        End If
    End Sub
    ''' <summary>
    ''' The update has no WHERE clause, so it sets C03 on every row of tb18. Unlike the other
    ''' handlers it does not compare against the previous value. It writes and shows the success
    ''' message even when the same entry is chosen again.
    ''' </summary>
    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        Dim xsql As String = ""
        If Trim(ComboBox1.SelectedValue) = "" Then
            xsql = " update cardhome.dbo.tb18 set C03=''"
            Fun_Days.AdoConn1SER.objCmd.CommandText = xsql
            Fun_Days.AdoConn1SER.objCmd.ExecuteNonQuery()
            pub_E蝦皮_EZ帳號狀態 = True
        Else
            xsql = " update cardhome.dbo.tb18 set C03='X'"
            Fun_Days.AdoConn1SER.objCmd.CommandText = xsql
            Fun_Days.AdoConn1SER.objCmd.ExecuteNonQuery()
            pub_E蝦皮_EZ帳號狀態 = False
        End If

        MsgBox("變更成功!!")
    End Sub

    ''' <summary>
    ''' The change is refused if any qualifying invoice is dated after today.
    ''' </summary>
    Private Sub ComboC942_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC942.SelectionChangeCommitted
        Try
            Dim Sql As String = ""
            Dim ReturnStr As String = ""
            Dim tb1 As New DataTable
            ' MAX over the join of TBINVO and TBINVOD, limited to C10='Y' and C16='5', gives the
            ' latest such invoice day.
            Sql = "select max(a.C01) as maxday from TBINVO a,TBINVOD b "
            Sql &= " where a.A01=b.A01 and a.C10='Y' and a.C16='5'"
            tb1 = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, Sql, ReturnStr)
            If tb1.Rows.Count >= 1 Then
                ' The IsDate guard skips the check when the max value is not a date. Example: if
                ' maxday is later than Cdays(), the change is refused.
                If IsDate(Trim(tb1.Rows(0).Item("maxday"))) Then
                    If Fun_Days.Cdays() < Trim(tb1.Rows(0).Item("maxday")) Then
                        ' Err.Raise(1) keeps the Description set on this line, so the Catch block
                        ' shows this text.
                        Err.Description = "變更失敗!!開立過的發票日期【" & Trim(tb1.Rows(0).Item("maxday")) & "】已經超過今天"
                        Err.Raise(1)
                    End If
                End If
            End If
            ' This runs only after the date check passes, so a refused change never reaches
            ' UpTBA001M.
            If Fun_Days.PuC942 <> ComboC942.SelectedValue Then
                Call UpTBA001M("C942", ComboC942.SelectedValue, False)
                Fun_Days.PuC942 = ComboC942.SelectedValue
            End If
        Catch ex As Exception
            ' Any failure, whether the date refusal or a database error, shows Err.Description and
            ' resets the combo to the stored PuC942.
            MsgBox(Err.Description)
            ComboC942.SelectedValue = Fun_Days.PuC942
        End Try
    End Sub
End Class
