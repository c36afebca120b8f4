Partial Public Class frmItemInput2

    ''' <summary>The import's own column settings (TBA129 of my_str_tbname), as the customer import opens them.</summary>
    Private Sub LinkLabOption_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabOption.LinkClicked
        Dim frm As New frmCustOrderSet With {.Owner = Me}
        frm.gHelp(my_str_tbname, Me.Name, "")
    End Sub

    ''' <summary>重新匯入: clears what was read, so another sheet can be read.</summary>
    Private Sub btnAgain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        dtP.Clear() : dtI.Clear() : List2.Items.Clear() : List3.Items.Clear()
        Y = 0
        lblErr.Text = "0" : lblRt.Text = "0" : lblCount2.Text = "0"
        btnAdd.Visible = False : btnAgain.Visible = False
    End Sub

    ''' <summary>The sheet column of each field (dtP's A to K in this order; QTY is the quantity the receipt takes, the others TBA011 columns); custom letters from TBA129 when 自訂 is ticked.</summary>
    Private Function pri_ColMap() As Dictionary(Of String, String)
        Dim m As New Dictionary(Of String, String) From {
            {"A01", "A"}, {"C01", "B"}, {"C04", "C"}, {"C07", "D"}, {"C05", "E"}, {"QTY", "F"}, {"C09", "G"}, {"C30", "H"}, {"C58", "I"}, {"C06", "J"}, {"C38", "K"}}
        pub_CustomColMap(m, Ck1_自訂, my_str_tbname)
        Return m
    End Function

    ''' <summary>Reads the item sheet into dtP from row 3 until a row with no code and no name (Y the sheet row).</summary>
    Private Sub pri_ReadSheet(ByVal file As String)
        Dim m As Dictionary(Of String, String) = pri_ColMap(), strErr As String = ""
        dtP.Clear()
        PubOpenExcelApplication(X1)
        Try
            If Not PubOpenExcel(X1, file, False, strErr) Then Throw New Exception(strErr)
            Dim ws As Object = X1.Worksheets(1)
            For row As Integer = 3 To Integer.MaxValue
                Dim r As DataRow = dtP.NewRow, ci As Integer = 1
                r("Y") = row
                For Each k As String In m.Keys
                    r(ci) = Trim(CStr(ws.Range(m(k) & row).Value & "")) : ci += 1
                Next
                If r("A") & "" = "" AndAlso r("B") & "" = "" Then Exit For
                dtP.Rows.Add(r)
            Next
        Finally
            X1.Workbooks.Close() : X1.Quit() : X1 = Nothing
        End Try
    End Sub

    ''' <summary>The code (A01) of a category (TBA013), unit (TBA105) or purchase unit (TBA115) given by code or name.</summary>
    Private Function pri_Code(ByVal tb As String, ByVal v As String) As String
        Return If(v = "", "", SqlValueP(AdoConn1, "select A01 from " & tb & " where A01=? or C01=?", v, v).Trim)
    End Function

    ''' <summary>
    ''' 選擇檔案匯入: reads the chosen sheet and checks every row (a name, numbers in E F G J, known category/units, a free
    ''' barcode); a code already in TBA011 is skipped (A), overwritten (B) or imported under a new code (C). The good rows wait
    ''' in dtP for 確定匯入, the others are listed in List3.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim strpath As Object = ""
        ini_rw("EZTooL_OpenFile", Me.Name, strpath, False, True)
        Using d As New OpenFileDialog With {.FileName = "Item.xlsx", .Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*", .RestoreDirectory = True,
                                            .InitialDirectory = If(Trim(strpath & "") = "", Application.StartupPath & "\Excel\", Trim(strpath & "") & "\")}
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            strpath = IO.Path.GetDirectoryName(d.FileName)
            ini_rw("EZTooL_OpenFile", Me.Name, strpath, True, True)
            btnAgain_Click(btnAgain, EventArgs.Empty)
            Dim kind As String = ComboBoxPRO.SelectedValue & "", nErr As Integer = 0
            TL2.Text = fw("檢查EXCEL資料中，請稍後‧‧‧") : TL2.Visible = True : TL2.Refresh()
            Try
                pri_ReadSheet(d.FileName)
                For Each r As DataRow In dtP.Select()
                    Dim msg As String = "", bc As String = ""
                    r("Havedata") = If(r("A") & "" <> "" AndAlso SqlValueP(AdoConn1, "select A01 from TBA011 where A01=?", r("A") & "") <> "", "Y", "N")
                    If r("B") & "" = "" Then msg &= fw("商品名稱不可空白。")
                    For Each c As String In {"E", "F", "G", "J"}
                        If r(c) & "" <> "" AndAlso Not IsNumeric_X(r(c) & "") Then msg &= c & fw("欄不為數字。")
                    Next
                    For Each t In {New With {.c = "C", .tb = "TBA013", .n = "商品分類"}, New With {.c = "D", .tb = "TBA105", .n = "單位"}, New With {.c = "I", .tb = "TBA115", .n = "採購單位"}}
                        Dim code As String = pri_Code(t.tb, r(t.c) & "")
                        If code = "" AndAlso r(t.c) & "" <> "" Then msg &= fw(t.n & "不存在。") Else r(t.c) = code
                    Next
                    If r("H") & "" <> "" Then fun_chack_ItemBarcode(fw("商品"), If(kind = "B", r("A") & "", ""), r("H") & "", bc)
                    msg &= bc
                    If msg = "" AndAlso r("Havedata") = "Y" AndAlso kind = "A" Then
                        List3.Items.Add(r("Y") & " " & r("A") & " " & fw("商品代碼已存在，跳離。"))
                        dtP.Rows.Remove(r)
                    ElseIf msg <> "" Then
                        List3.Items.Add(r("Y") & " " & r("A") & " " & msg)
                        dtP.Rows.Remove(r) : nErr += 1
                    Else
                        List2.Items.Add(r("Y") & " " & r("A") & " " & r("B")) : Y += 1
                    End If
                Next
                lblErr.Text = nErr.ToString : lblRt.Text = Y.ToString
                If nErr <> 0 Then
                    MsgBox_fw("資料來源有誤，請先更正後，再重新匯入!!", MsgBoxStyle.OkOnly, "")
                ElseIf Y > 0 Then
                    MsgBox_fw("檢查完畢，請接著按【確定匯入】", MsgBoxStyle.OkOnly, "")
                    btnAdd.Visible = True
                End If
            Catch ex As Exception
                MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
            End Try
            If Not btnAdd.Visible Then dtP.Clear()
            btnAgain.Visible = True : TL2.Visible = False
        End Using
    End Sub

    ''' <summary>
    ''' 確定匯入: adds the checked items to TBA011 (a blank code, or an existing one under C, gets the next number) or, under
    ''' B, writes the filled cells over the existing item, in one transaction; the codes go to aRets and dtI (Y, A code, B name,
    ''' C category, D unit, E cost, F quantity), which the goods receipt opened after the import (匯入後開啟進貨) takes in.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If dtP.Rows.Count = 0 Then Exit Sub
        Dim kind As String = ComboBoxPRO.SelectedValue & ""
        Dim fields() As String = pri_ColMap().Keys.ToArray
        Dim codes As New List(Of String)
        btnAdd.Visible = False : btnAgain.Visible = False
        dtI.Clear()
        Try
            Dim schema As DataTable = SqlTableP(AdoConn1, "select * from TBA011 where 1=0")
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction
            Try
                For Each r As DataRow In dtP.Rows
                    Dim code As String = r("A") & "", sets As New List(Of String), vals As New List(Of Object)
                    Dim isNew As Boolean = Not (r("Havedata") = "Y" AndAlso kind = "B")
                    If isNew Then
                        If code = "" OrElse r("Havedata") = "Y" Then code = get_new_strno(AdoConn1)
                        For Each c As DataColumn In schema.Columns
                            If c.ColumnName.ToUpper = "A01" OrElse Array.IndexOf(fields, c.ColumnName.ToUpper) >= 0 Then Continue For
                            Dim tc As TypeCode = Type.GetTypeCode(c.DataType)
                            If tc = TypeCode.String Then sets.Add(c.ColumnName) : vals.Add("") Else If tc >= TypeCode.SByte AndAlso tc <= TypeCode.Decimal Then sets.Add(c.ColumnName) : vals.Add(0)
                        Next
                    End If
                    For i As Integer = 1 To fields.Length - 1
                        Dim s As String = r(i + 1) & ""
                        If Not schema.Columns.Contains(fields(i)) OrElse (Not isNew AndAlso s = "") Then Continue For
                        sets.Add(fields(i)) : vals.Add(If(schema.Columns(fields(i)).DataType Is GetType(String), CObj(s), CObj(CDBL_X(s))))
                    Next
                    If isNew Then
                        SqlExecP(AdoConn1, "insert into TBA011 (A01," & String.Join(",", sets) & ") values (?" & String.Concat(sets.Select(Function(x) ",?")) & ")", New Object() {code}.Concat(vals).ToArray)
                    Else
                        SqlExecP(AdoConn1, "update TBA011 set " & String.Join(",", sets.Select(Function(x) x & "=?")) & " where A01=?", vals.Concat({code}).ToArray)
                    End If
                    If PuC41 = "Y" Then funLog("H", "", 0, 0, IIf(isNew, "A|", "E|") & r("B"), "")
                    codes.Add(code)
                    dtI.Rows.Add(r("Y"), code, r("B"), r("C"), r("D"), r("E"), r("F"))
                    lblCount2.Text = codes.Count.ToString : lblCount2.Refresh()
                Next
                Pub_Free_Sellp(AdoConn1)
                AdoConn1.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoConn1.objCmd.Transaction.Rollback()
                Throw
            End Try
            aRets = codes.ToArray
            dtP.Clear()
            MsgBox_fw("匯入完畢", MsgBoxStyle.OkOnly, "")
            If CheckOPEN.Checked Then
                Dim f As New frmItemReceived With {.Owner = Me}
                f.Show()
            End If
        Catch ex As Exception
            dtI.Clear() : lblCount2.Text = "0"
            btnAdd.Visible = True
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            btnAgain.Visible = True
        End Try
    End Sub

End Class
