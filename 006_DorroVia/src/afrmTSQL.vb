' Runs SELECT queries written with display names and shows the result in a grid. Rows of TBA126
' map each name the user types to the text that actually runs. ButTest1_Click finds which C02
' values occur in the query, loads their rows, then rewrites the select list, the rest of the text
' and finally the C02 names before filling DataGridView1. The tree, built from the same table at
' load, feeds names into TxtCoL through SendKeys. Queries can be saved by name into TBA127,
' reopened through a picker form, or exported to Excel. Every query shares AdoConn1's objCmd and
' objAdapt, so each step sets CommandText and SelectCommand before calling Fill.
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports EZTSlogic
Imports System.Text
Imports System.IO.Ports
Public Class afrmTSQL
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Clears only the query box; the grid and the count keep the last result.
        TxtCoL.Text = ""
    End Sub

    ''' <summary>
    ''' Translates and runs the text in TxtCoL. The C02 lookup happens on the untranslated text. The
    ''' three rewrite passes then run in a fixed order: select items first, then the remaining C04
    ''' text, then table names.
    ''' </summary>
    Private Sub ButTest1_Click(sender As System.Object, e As System.EventArgs) Handles ButTest1.Click
        Dim refMessage As String = ""
        Dim BRdtD As New DataTable()
        Dim BRdtM As New DataTable()
        Dim BRdtS As New DataTable()
        Dim n As Integer
        Dim S As String
        Dim TblName As String
        Dim SQLS$ = ""
        ' Checked before the form is disabled, so this early exit needs no cleanup.
        If TxtCoL.Text.Trim() = "" Then
            MsgBox_fw("請在上方輸入SQL語法", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Call sub_FormLoadMose(True)
        Me.Enabled = False
        Try
            ' Setting Err.Description before Err.Raise is how this method reports its own errors.
            ' The Catch shows Err.Description, which also holds the message of any other exception
            ' caught there.
            If pri_chack_SQL(refMessage) = False Then
                Err.Description = refMessage
                Err.Raise(1)
            End If
            ' The query is lowercased, and CRLF becomes a space, so the InStr searches below match
            ' across lines. The C02 and C04 values are not lowercased, so only values with no
            ' uppercase letters can match.
            Dim Str As String = TxtCoL.Text.Trim.ToLower
            If Str.Trim <> "" Then
                Str = Str.Replace(vbCrLf, " ")
            End If
            Str = Pub_SQL_FROM(Str)
            S = " select A01,C02 from TBA126 group by A01,C02"
            AdoConn1.objCmd.CommandText = S
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(BRdtD)
            Dim BillNo$, BillKey$, IsrCls$, ist$
            ' Any C02 value found anywhere in the query, even inside a longer word, adds its A01.
            ' A query naming two mapped tables gives 'x,y,' here.
            For n = 0 To BRdtD.Rows.Count - 1
                If InStr(Str, Trim(BRdtD.Rows(n).Item("C02"))) > 0 Then
                    SQLS += String.Format("{0},", SqlInsert(BRdtD.Rows(n).Item("A01"), False))
                End If
            Next
            If SQLS.Length > 0 Then
                ' Drops the trailing comma: 'x,y,' becomes 'x,y'.
                SQLS = Strings.Left(SQLS, SQLS.Length - 1)
            End If
            ' No mapped name was found in the text, so nothing can be translated.
            If SQLS.Trim = "" Then
                Err.Description = "表格名稱錯誤。"
                Err.Raise(1)
            Else
                S = "select * from TBA126 where A01 in (" & SQLS & ") order by A01,A02"
            End If
            Dim Postion As Integer = 0
            Dim bstr As String = ""
            Dim estr As String = ""
            ' The result is used as the 1-based position of the first 'from'. For 'select a.x from
            ' a' it is 12, so bstr is 'select a.x ' and estr is 'from a'. Without a 'from', both
            ' stay empty.
            Postion = InStr_fw(Str, "from")
            If Postion > 0 Then
                bstr = Strings.Left(Str, Postion - 1)
            End If
            If Postion > 0 Then
                estr = Strings.Right(Str, Str.Length - (Postion - 1))
            End If
            AdoConn1.objCmd.CommandText = S
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(BRdtM)
            Dim bnstr As String = ""
            ' Each comma-separated select item is rewritten by every mapping row in A01,A02 order,
            ' so a later row can also rewrite text put in by an earlier one. Take a row whose C04
            ' is p, C01 is q and C03 is r: 't.p' becomes 't.q as r', and 'sum(t.p)' becomes
            ' 'sum(t.q)', because items with a parenthesis get no alias.
            Dim Arrb() As String = Split(bstr, ",")
            For j As Integer = 0 To UBound(Arrb)
                For n = 0 To BRdtM.Rows.Count - 1
                    TblName = Trim(BRdtM.Rows(n).Item("C01"))
                    IsrCls = Trim(BRdtM.Rows(n).Item("C03"))
                    ist = Trim(BRdtM.Rows(n).Item("C04"))
                    If InStr(Arrb(j), "(") <> 0 Then
                        Arrb(j) = Replace(Arrb(j), ist, TblName)
                    Else
                        Arrb(j) = Replace(Arrb(j), ist, TblName & " as " & IsrCls)
                    End If
                Next
                bnstr = bnstr & Arrb(j) & ","
            Next j
            ' Arrb always has at least one element, so bnstr always ends in a comma, which is
            ' removed here.
            bstr = bnstr.Remove(bnstr.Length - 1)
            Str = bstr & Space(2) & estr
            ' A second pass over the whole text replaces C04 with C01 without aliases, reaching
            ' the FROM, WHERE and ORDER BY parts.
            For n = 0 To BRdtM.Rows.Count - 1
                TblName = Trim(BRdtM.Rows(n).Item("C01"))
                IsrCls = Trim(BRdtM.Rows(n).Item("C03"))
                ist = Trim(BRdtM.Rows(n).Item("C04"))
                Str = Replace(Str, ist, TblName)
            Next
            ' Table names are swapped for their A01 last. C02 is matched again against the
            ' rewritten text, so a name altered by an earlier pass is no longer found.
            For n = 0 To BRdtD.Rows.Count - 1
                If InStr(Str, Trim(BRdtD.Rows(n).Item("C02"))) > 0 Then
                    BillNo = Trim(BRdtD.Rows(n).Item("C02"))
                    BillKey = Trim(BRdtD.Rows(n).Item("A01"))
                    Str = Replace(Str, BillNo, BillKey)
                End If
            Next
            BRdtS.Clear()
            AdoConn1.objCmd.CommandText = Str
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(BRdtS)
            ' The grid binds to the new table, and lblCount shows its row count.
            DataGridView1.DataSource = BRdtS
            Me.lblCount.Text = fw("共 ") & CStr(BRdtS.Rows.Count) & fw(" 筆")
        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        Finally
            Call sub_FormLoadMose(False)
            Me.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Builds the tree. A root node tagged '10000' comes first, and the click handlers ignore it.
    ''' Then comes one blue node per distinct C06, A01, C02 group, each with one child per TBA126
    ''' row of that A01. Blue is the marker the other handlers use to tell table nodes from column
    ''' nodes.
    ''' </summary>
    Private Sub InitTreeView(ByRef DB As ClassDB)
        Dim node As TreeNode
        Dim dtM As New DataTable
        Dim dtC As New DataTable
        Dim S As String = ""
        Dim n As Int16
        Dim notfile As String = ""
        Try

            node = New TreeNode()
            node.Text = "表格說明"
            node.Tag = "10000"
            TreeView1.Nodes.Add(node)
            TreeView1.BeginUpdate()
            S = " select * from TBA126  order by A01,A02"
            DB.objCmd.CommandText = S
            DB.objAdapt.SelectCommand = DB.objCmd
            ' dtC holds all of TBA126 once, and AddFiles filters it per group instead of querying
            ' again.
            DB.objAdapt.Fill(dtC)
            ' Grouping includes C06 so that ordering by C06 is allowed. An A01, C02 pair that
            ' appears with two C06 values yields two nodes.
            S = "select A01,C02 from TBA126 group by C06,A01,C02 order by C06"
            DB.objCmd.CommandText = S
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dtM)

            For n = 0 To dtM.Rows.Count - 1
                node = New TreeNode()
                node.Tag = Trim(dtM.Rows(n).Item("C02"))
                node.Text = Trim(dtM.Rows(n).Item("C02"))
                node.ForeColor = Color.Blue
                Call AddFiles(node, dtM.Rows(n).Item("A01"), notfile, dtC)
                TreeView1.Nodes.Add(node)
            Next
            dtC.Clone()
            dtC.Dispose()
            dtM.Clone()
            dtM.Dispose()
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' EndUpdate runs in Finally, so the tree repaints even after an error.
            TreeView1.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Adds one child per row of BRdtM whose A01 equals rMode. Each child's Tag holds C04, the text
    ''' later typed into the query. Its Text is C03 plus a type label: C03 'x', C05 'nvarchar' and a
    ''' non-empty C08 give 'x(PK,' followed by the text-type label and ')'.
    ''' </summary>
    Private Sub AddFiles(ByRef rnode As TreeNode, ByVal rMode As String, ByVal rNot As String, ByRef BRdtM As DataTable)
        Dim tSon As New TreeNode
        Dim dtsTree As New DataTable()
        BRdtM.DefaultView.RowFilter = "A01='" & rMode & "'"
        dtsTree = BRdtM.DefaultView.ToTable()
        ' The filter is cleared right after ToTable so the shared table is unfiltered for the next
        ' call.
        BRdtM.DefaultView.RowFilter = ""
        For i As Integer = 0 To dtsTree.Rows.Count - 1
            Dim itFile As String = ""
            Dim mFunKey As String = ""
            tSon = New TreeNode()
            tSon.Tag = Trim(dtsTree.Rows(i).Item("C04"))
            Dim fm As String = Trim(dtsTree.Rows(i).Item("C05")).ToLower
            ' The char-family types share one label and decimal and int share another. Any other
            ' type shows its own lowercase name.
            If fm = "char" Or fm = "varchar" Or fm = "nchar" Or fm = "nvarchar" Then
                itFile = fw("文字")
            ElseIf fm = "decimal" Or fm = "int" Then
                itFile = fw("數值")
            Else
                itFile = Trim(dtsTree.Rows(i).Item("C05")).ToLower
            End If
            If Trim(dtsTree.Rows(i).Item("C08")) <> "" Then
                mFunKey = "PK,"
            Else
                mFunKey = ""
            End If
            tSon.Text = Trim(dtsTree.Rows(i).Item("C03")) & "(" & mFunKey & itFile & ")"
            rnode.Nodes.Add(tSon)
        Next
        Call dtsTree.Clone()
        Call dtsTree.Dispose()
    End Sub

    Private Sub afrmTSQL_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Call SetFontSize(Me)
        Me.Text = fw("SQL自訂報表")
        Try
            ' The tree is built before the text boxes are styled, and any failure is caught here
            ' so the form still opens.
            Call InitTreeView(AdoConn1)
            TxtC01.BackColor = UnLockColor
            TxtCoL.BackColor = UnLockColor


            Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtCoL,TxtC01", ImeMode.Disable)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If TreeView1.SelectedNode.Tag = "10000" Then

        Else

        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a column node types its C04 tag into TxtCoL, while blue table nodes and the
    ''' root are ignored. Focus is set first because SendKeys sends to the focused control. SendKeys
    ''' reads characters such as +, ^, %, ~, braces and parentheses in a tag as commands, not as
    ''' text.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(sender As Object, e As System.EventArgs) Handles TreeView1.DoubleClick
        Try
            If TreeView1 Is Nothing Then Exit Sub
            If TreeView1.SelectedNode.Tag Is Nothing Then Exit Sub
            If Trim(TreeView1.SelectedNode.Tag) = "" Then Exit Sub
            If Trim(TreeView1.SelectedNode.Tag) = "10000" Then Exit Sub
            Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtCoL", ImeMode.Disable)
            TxtCoL.Focus()

            If TreeView1.SelectedNode.ForeColor <> Color.Blue Then
                System.Windows.Forms.SendKeys.Send(TreeView1.SelectedNode.Tag.ToString)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills TxtCoL with a sample query. After ToLower, keywords are recapitalized by plain
    ''' substring Replace, which also touches parts of words: 'Join' becomes 'JoIn' in the final
    ''' 'in' pass. SQL keywords ignore case, so the meaning is unchanged, and ToLower leaves the
    ''' Chinese names as they are.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim S As String = ""
        S = "Select " & vbCrLf2
        S = S & "銷售主檔.銷售單號, " & vbCrLf
        S = S & "銷售主檔.日期," & vbCrLf
        S = S & "銷售主檔.時間," & vbCrLf
        S = S & "銷售主檔.顧客編號," & vbCrLf
        S = S & "銷售主檔.總金額," & vbCrLf
        S = S & "顧客資料.姓名中文," & vbCrLf
        S = S & "銷售明細商品.商品代號" & vbCrLf2
        S = S & "From" & vbCrLf2
        S = S & "((銷售主檔 inner join  顧客資料 on  銷售主檔.顧客編號= 顧客資料.顧客編號) inner join 銷售明細商品 on 銷售主檔.銷售單號=銷售明細商品.銷售單號) " & vbCrLf2
        S = S & "Where " & vbCrLf2
        S = S & "銷售主檔.日期 >='2019/05/01' AND  銷售主檔.日期<='2020/05/31'" & vbCrLf2
        S = S & "Order by " & vbCrLf2
        S = S & "銷售主檔.日期,顧客資料.姓名中文" & vbCrLf
        S = S.ToLower()
        S = S.Replace("select", "Select").Replace("where", "Where").Replace("order", "Order").Replace("left", "Left").Replace("right", "Right").Replace("inner", "Inner").Replace("join", "Join").Replace("on", "On")
        S = S.Replace("by", "By").Replace("group", "Group").Replace("having", "Having").Replace("top", "Top").Replace("and", "And").Replace("asc", "Asc").Replace("desc", "Desc").Replace("from", "From").Replace("in", "In")
        TxtCoL.Text = S
    End Sub

    ''' <summary>
    ''' Saves TxtCoL under the name in TxtC01, and the name decides insert or update. If TBA127
    ''' already has a row with that C01, only its C02 is overwritten. Otherwise a new A01 from
    ''' NumberMYDSP is inserted, with C03 to C05 empty.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim refMessage As String = ""
        Dim SQLstr As New StringBuilder
        Dim SQLCd As String
        Dim BRdt As String
        Dim LstrR As String = ""
        Call sub_FormLoadMose(True)
        Me.Enabled = False
        Try
            If pri_chack_SQL(refMessage) = False Then
                Err.Description = refMessage
                Err.Raise(1)
            End If
            If TxtC01.Text.Trim = "" Then
                Err.Description = "語法名稱請輸入!!"
                Err.Raise(1)
            End If
            If TxtCoL.Text.Trim = "" Then
                Err.Description = "無內容可供,存檔。"
                Err.Raise(1)
            End If
            LstrR = TxtCoL.Text.Trim
            ' Single quotes are stored as '|_|', so a saved query differs from the typed text
            ' wherever it had quotes.
            LstrR = LstrR.Replace("'", "|_|")
            SQLCd = " select A01 from TBA127 "
            SQLCd = SQLCd & String.Format(" where C01={0}", SqlInsert(TxtC01.Text.Trim, False))
            BRdt = AdoConn1.GetData(AdoConn1, SQLCd, False)
            If BRdt.Trim = "" Then
                BRdt = NumberMYDSP(AdoConn1, "TBA127", "A01", "")
                ' An empty new key stops the save before anything is written.
                If BRdt.Trim = "" Then
                    Err.Description = "資料異常,請重新啟動系統."
                    Err.Raise(1)
                End If
                SQLstr.Clear()
                SQLstr.Append(" insert into TBA127(A01,C01,C02,C03,C04,C05) values(")
                SQLstr.Append(String.Format("{0},", SqlInsert(BRdt, False)))
                SQLstr.Append(String.Format("{0},", SqlInsert(TxtC01.Text, False)))
                SQLstr.Append(String.Format("{0},", SqlInsert(LstrR, False)))
                SQLstr.Append(String.Format("{0},", SqlInsert("", False)))
                SQLstr.Append(String.Format("{0},", SqlInsert("", False)))
                SQLstr.Append(String.Format("{0})", SqlInsert("", False)))
                AdoConn1.objCmd.CommandText = SQLstr.ToString
                AdoConn1.objCmd.ExecuteNonQuery()
            Else
                SQLstr.Clear()
                SQLstr.Append(" update TBA127 set ")
                SQLstr.Append(String.Format(" C02={0}", SqlInsert(LstrR, False)))
                SQLstr.Append(String.Format(" where A01={0}", SqlInsert(BRdt, False)))
                AdoConn1.objCmd.CommandText = SQLstr.ToString
                AdoConn1.objCmd.ExecuteNonQuery()
            End If
            MsgBox_fw("語法:" & vbCrLf2 & TxtC01.Text.Trim & vbCrLf2 & "存檔成功.", MsgBoxStyle.OkOnly, "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Call sub_FormLoadMose(False)
            Me.Enabled = True
        End Try
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Try
            ' Reruns the query through ButTest1_Click, which handles its own errors. This method
            ' sees only the grid's row count afterward, then writes book2.xlsx under Apppath's
            ' Excel folder.
            Call ButTest1_Click(ButTest1, EventArgs.Empty)
            If DataGridView1.RowCount <= 0 Then
                Err.Description = "無相關資料"
                Err.Raise(1)
            End If
            SubGridToExlcel2(Apppath & "\Excel\" & "book2.xlsx", DataGridView1, False, 0, True)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub lKC705C_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabSelect.LinkClicked
        ' Opens afrmTSQLData as a picker. gHelp fills rID and rContent by reference and returns
        ' True when one is chosen. The form is closed and disposed either way.
        Dim X As New afrmTSQLData
        Dim rID As String = ""
        Dim rContent As String = ""
        If X.gHelp(rID, rContent) = True Then
            TxtC01.Text = rID
            TxtCoL.Text = rContent
        End If
        Call X.Close()
        Call X.Dispose()
    End Sub

    Private Sub TxtC01_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtC01.KeyUp

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Puts an empty Select/From/Where/Order By skeleton into TxtCoL, asking first when the box
        ' already has text.
        Dim S As String = ""
        S = "Select " & vbCrLf2 & vbCrLf2 & vbCrLf2 & vbCrLf2
        S = S & "From " & vbCrLf2 & vbCrLf2
        S = S & "Where " & vbCrLf2 & vbCrLf2
        S = S & "Order By " & vbCrLf2 & vbCrLf2
        If TxtCoL.Text.Trim <> "" Then
            If MsgBox_fw("目前語法版面尚有資料." & vbCrLf2 & "是否覆蓋為,基本寫法。", vbYesNo, PuMsgHand) = vbYes Then
                TxtCoL.Text = S
            End If
        Else
            TxtCoL.Text = S
        End If
    End Sub
    ''' <summary>
    ''' Returns False with a message when the lowercased text contains any listed word as a plain
    ''' substring, so names such as updated_at or anything containing 'master' are refused too. Each
    ''' hit raises an error only to jump to the Catch, which sets one message for every word.
    ''' </summary>
    Private Function pri_chack_SQL(ByRef refMessage As String) As Boolean
        Try
            refMessage = ""
            If TxtCoL.Text.ToLower.IndexOf("update") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf("delete") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf("insert") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf(".dbo") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf("xp_cmdshell") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf("cmd.exe") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf("master") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf("drop") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf("create") >= 0 Then
                Err.Raise(1)
            End If
            If TxtCoL.Text.ToLower.IndexOf("alter") >= 0 Then
                Err.Raise(1)
            End If
            Return True
        Catch ex As Exception
            refMessage = "語法中請勿嘗試" & vbCrLf2 & "破壞性語法."
            Return False
        End Try
    End Function
    '是否建立Menustrip 選單
    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' A right-click shows the menu at the cursor. It does not change TreeView1.SelectedNode,
        ' so the menu items act on the node last selected, not necessarily the one clicked.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(MousePosition)
        Else
            ContextMenuStrip1.Visible = False
        End If
    End Sub
    '加入menustrip click1
    Private Sub 加入ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 加入ToolStripMenuItem.Click
        Try
            If TreeView1 Is Nothing Then Exit Sub
            If TreeView1.SelectedNode.Tag Is Nothing Then Exit Sub
            If Trim(TreeView1.SelectedNode.Tag) = "" Then Exit Sub
            If Trim(TreeView1.SelectedNode.Tag) = "10000" Then Exit Sub
            Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtCoL", ImeMode.Disable)
            TxtCoL.Focus()
            ' Sends the full tag for table and column nodes alike, unlike the double-click
            ' handler, which ignores table nodes.
            If TreeView1.SelectedNode.ForeColor = Color.Blue Then
                System.Windows.Forms.SendKeys.Send(TreeView1.SelectedNode.Tag.ToString)
            Else
                System.Windows.Forms.SendKeys.Send(TreeView1.SelectedNode.Tag.ToString)
            End If
        Catch ex As Exception

        End Try
    End Sub
    '加入menustrip click2 
    Private Sub 加入ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 加入ToolStripMenuItem1.Click
        Try
            If TreeView1 Is Nothing Then Exit Sub
            If TreeView1.SelectedNode.Tag Is Nothing Then Exit Sub
            If Trim(TreeView1.SelectedNode.Tag) = "" Then Exit Sub
            If Trim(TreeView1.SelectedNode.Tag) = "10000" Then Exit Sub
            Call ImeSet(Me, "TextBox", ImeMode.OnHalf, "TxtCoL", ImeMode.Disable)
            TxtCoL.Focus()

            If TreeView1.SelectedNode.ForeColor = Color.Blue Then
                System.Windows.Forms.SendKeys.Send(TreeView1.SelectedNode.Tag.ToString)
            Else
                ' For column nodes, everything up to the first '.' is stripped, so tag 't.col'
                ' sends 'col'. With no '.', IndexOf gives -1, Remove(0, 0) removes nothing, and
                ' the full tag is sent.
                System.Windows.Forms.SendKeys.Send(TreeView1.SelectedNode.Tag.ToString.Remove(0, TreeView1.SelectedNode.Tag.ToString.IndexOf(".") + 1))
            End If
        Catch ex As Exception

        End Try
    End Sub
    '處理雙連點時會有全形 半形問題的
    Private Sub TxtCoL_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtCoL.DoubleClick
        ' Selects the run of characters above code 255 around the caret. In 'a.銷售 x' with the
        ' caret at 3, strB is 'a.銷', so ptB is 1. strC is '售 x', so ptC is 1 + 3 = 4. The
        ' selection starts at 2 with length 2, giving '銷售'.
        Dim ptB As Integer = 0
        Dim ptC As Integer = 0
        Dim strB As String = ""
        Dim strC As String = ""
        strB = TxtCoL.Text.Remove(TxtCoL.SelectionStart)
        strC = TxtCoL.Text.Remove(0, TxtCoL.SelectionStart)
        ptB = SQL_LastIndexOf(strB)
        ptC = SQL_IndexOf(strC) + strB.Length
        TxtCoL.SelectionStart = ptB + 1
        TxtCoL.SelectionLength = ptC - ptB - 1
    End Sub
    ''' <summary>
    ''' Returns the index of the last character with code 255 or less. It returns 0 both for a match
    ''' at index 0 and for no match.
    ''' </summary>
    Function SQL_LastIndexOf(ByVal rStr As String) As Integer
        Dim cArray() As Char = rStr.ToCharArray()
        Dim n As Integer = 0
        Dim Position As Integer = 0
        For n = cArray.Length - 1 To 0 Step -1
            If AscW(cArray(n)) <= 255 Then
                Position = n
                Exit For
            End If
        Next
        Return Position
    End Function
    ''' <summary>
    ''' Returns the index of the first character with code 255 or less. A result of 0 is replaced by
    ''' the length, so a match at index 0 reads the same as no match, and the selection then runs to
    ''' the end of the text.
    ''' </summary>
    Function SQL_IndexOf(ByVal rStr As String) As Integer

        Dim cArray() As Char = rStr.ToCharArray()
        Dim n As Integer = 0
        Dim Position As Integer = 0
        For n = 0 To cArray.Length - 1
            If AscW(cArray(n)) <= 255 Then
                Position = n
                Exit For
            End If
        Next
        If Position = 0 Then
            Position = cArray.Length
        End If
        Return Position
    End Function

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens a fixed PDF document through GetWeb.
        GetWeb("https://www.vendor.example/teach/SQL.pdf", False)
    End Sub
End Class
