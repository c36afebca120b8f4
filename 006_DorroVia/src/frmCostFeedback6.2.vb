' Displays and navigates records for a form whose captions and choice lists depend on a one-letter
' category code (B, C, D or E). The form is opened modally through gHelp or gHelp_ADD, which must
' set my商品_分類 before ShowDialog because the Load handler reads it. Load sets the captions, fills
' four combo boxes with fixed code/text pairs, and loads the query from SetUpdateWhereStr into
' mydt1. It then binds mydt1 to myRS, shows the last row and calls Locks. The navigation buttons
' move myRS and call subShowData to refresh the display.
Imports System.Data.SqlClient
Imports PrintTools
Partial Public Class frmCostFeedback6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Add-mode entry point. It stores the category, raises my_條件新增 and keeps the condition table,
    ''' so Load later calls pri_additem and hides the ID fields. It returns False if an exception
    ''' escapes and True once the dialog has closed, with no message shown.
    ''' </summary>
    Public Function gHelp_ADD(ByVal by_商品_分類 As String, ByVal sdt_item As DataTable) As Object
        Try
            my商品_分類 = by_商品_分類
            my_條件新增 = True
            ' DataTable.Copy duplicates both structure and rows, so edits the form makes to
            ' my_addItem never reach the caller's table.
            my_addItem = sdt_item.Copy() '開始接收條件值 

            Me.ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Plain entry point. Unlike gHelp_ADD, it shows the error description before returning False.
    ''' </summary>
    Public Function gHelp(ByVal by_商品_分類 As String) As Boolean
        Try
            my商品_分類 = by_商品_分類
            Me.ShowDialog()
        Catch ex As Exception
            MsgBox(Err.Description)
            Return False
        End Try
        Return True
    End Function


    '========================================================================================================================================================================================================
    '進入此視窗時執行
    Private Sub frmTransferRequisition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mydt As DataTable

        ' Any code other than B to E keeps the designer caption unchanged.
        Select Case my商品_分類
            Case "B"
                Me.Text = "多元折扣(配組商品)"
            Case "C"
                Me.Text = "多元折扣(配組商品分類)"
            Case "D"
                Me.Text = "多元折扣(配組任意商品)"
            Case "E"
                Me.Text = "多元折扣(配組任意商品分類)"
        End Select

        ' When Fun_Days.titletype is True, the form name in brackets is prefixed to the caption,
        ' for example "[frmCostFeedback6]" followed by the category caption.
        Me.Text = IIf(Fun_Days.titletype = True, "[" & Me.Name & "]", "") & Me.Text

        Dim sqlCm As New System.Text.StringBuilder


        mydt = New DataTable
        Me.Icon = MBastIn.AppFromIcon
        Fun_frmAuto.SetFontSize(Me) '字型縮放

        If PubleTest Then
            Me.WindowState = FormWindowState.Maximized
        End If
        Try

            '製作可順序欄位查詢視窗
            Select Case my商品_分類
                Case "B"
                    Me.GroupBox1.Text = "配組商品"
                Case "C"
                    Me.GroupBox1.Text = "配組商品分類"
                Case "D"
                    Me.GroupBox1.Text = "配組任意商品"
                Case "E"
                    Me.GroupBox1.Text = "配組任意商品分類"
            End Select

            ' GetData's trimmed result is blank only when the join finds no TBA165 row with a
            ' non-empty C09 whose TBA160 row has C14 in B to E. In that case my_le贈品3 is False.
            If AdoConn1.GetData(AdoConn1, "select top 1 a.A01 from TBA165 a inner join TBA160 b on a.A01=b.A01 where a.C09<>'' and b.C14 in('B','C','D','E')", False).Trim = "" Then
                my_le贈品3 = False
            Else
                my_le贈品3 = True
            End If

            ' B and C offer three codes ("", A, C) in G2折扣依據, while D and E offer only "" and C.
            ' For any other category the combo is left unfilled.
            Select Case my商品_分類
                Case "B", "C"
                    Dim bycbdata(), bycbtext() As String

                    ReDim bycbdata(2)
                    ReDim bycbtext(2)

                    bycbdata(0) = "" : bycbtext(0) = fw("不折扣")
                    bycbdata(1) = "A" : bycbtext(1) = fw("單價")
                    bycbdata(2) = "C" : bycbtext(2) = fw("總價")

                    ComboListsNotDB(Me.G2折扣依據, bycbdata, bycbtext)

                Case "D", "E"


                    Dim bycbdata(), bycbtext() As String

                    ReDim bycbdata(1)
                    ReDim bycbtext(1)

                    bycbdata(0) = "" : bycbtext(0) = fw("不折扣")
                    bycbdata(1) = "C" : bycbtext(1) = fw("總價")

                    ComboListsNotDB(Me.G2折扣依據, bycbdata, bycbtext)


            End Select

            '----------
            Select Case my商品_分類
                ' Only category B gets code A in G2折扣類型. C, D and E get just "", B and C.
                Case "B"
                    Dim bycbdata(), bycbtext() As String

                    ReDim bycbdata(3)
                    ReDim bycbtext(3)

                    bycbdata(0) = "" : bycbtext(0) = fw("無")
                    bycbdata(1) = "A" : bycbtext(1) = fw("特價")
                    bycbdata(2) = "B" : bycbtext(2) = fw("折價")
                    bycbdata(3) = "C" : bycbtext(3) = fw("折數")

                    ComboListsNotDB(Me.G2折扣類型, bycbdata, bycbtext)

                Case "C", "D", "E"

                    Dim bycbdata(), bycbtext() As String

                    ReDim bycbdata(2)
                    ReDim bycbtext(2)

                    bycbdata(0) = "" : bycbtext(0) = fw("無")
                    bycbdata(1) = "B" : bycbtext(1) = fw("折價")
                    bycbdata(2) = "C" : bycbtext(2) = fw("折數")

                    ComboListsNotDB(Me.G2折扣類型, bycbdata, bycbtext)
            End Select

            Dim bycbdata2(), bycbtext2() As String

            ReDim bycbdata2(1)
            ReDim bycbtext2(1)

            ' G2最低贈品 lists only N and Y, with the same stored value and display text and no blank
            ' entry.
            bycbdata2(0) = "N" : bycbtext2(0) = ("N")
            bycbdata2(1) = "Y" : bycbtext2(1) = ("Y")


            ComboListsNotDB(Me.G2最低贈品, bycbdata2, bycbtext2)


            Dim bycbdata1(), bycbtext1() As String

            ReDim bycbdata1(2)
            ReDim bycbtext1(2)

            ' The blank code is paired with the prompt text, so an unset G1紅藍標 stores "" rather
            ' than A or B.
            bycbdata1(0) = "" : bycbtext1(0) = ("請設定")
            bycbdata1(1) = "A" : bycbtext1(1) = ("紅標")
            bycbdata1(2) = "B" : bycbtext1(2) = ("藍標")


            ComboListsNotDB(Me.G1紅藍標, bycbdata1, bycbtext1)


            '設定可新增資料庫及可查詢欄位

            mycnStr = SetUpdateWhereStr()
            ' The shared command and adapter of AdoConn1 are reused. Fill adds rows to whatever
            ' mydt1 already holds.
            AdoConn1.objCmd.CommandText = mycnStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt1)
            ' Setting PrimaryKey throws if A01 holds duplicate or null values. That exception
            ' falls to the Catch below, which closes the form.
            mydt1.PrimaryKey = New DataColumn() {mydt1.Columns("A01")}
            myRS.DataSource = mydt1
            ' The form opens on the last row in query order. Positioning happens before
            ' subShowData so the fields match myRS.Position.
            myRS.MoveLast()
            myRS.ResetBindings(False)
            subShowData(True)

            '設定不可編輯欄位
            Call Locks()

            SetButtons2(True, True, False, False)
            myDataFlag = 0

            DataGridView2.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
            ' Add mode runs only after the combos, data and locks are in place, so pri_additem
            ' works on a fully prepared form.
            If my_條件新增 Then
                pri_additem()
                LabA01.Visible = False
                TxtA01.Visible = False
                LabC01.Visible = False
                TxtC01.Visible = False
                CkC11.Visible = False


            End If
        Catch ex As Exception
            ' Any failure during setup is reported and the form is closed instead of staying half
            ' initialised.
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            ' Only the local mydt is released here. mydt1 stays bound to myRS.
            mydt.Dispose()
        End Try
    End Sub

    Private Sub frmTransferRequisition_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        mydt1.Dispose()
        mydt2.Dispose()
        MyBase.Dispose()
    End Sub

    '=============================================================================================================================================================================================================
    Private Sub frmTransferRequisition_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Minimized sizes are skipped. The first call only records a baseline size and fits
        ' DataGridView1 to the form: width minus 25, and height minus the grid's top minus 50.
        If Me.WindowState <> FormWindowState.Minimized Then
            If PrevResizeX = 0 Then 'PrevResizeX為模組變數
                PrevResizeX = Me.Size.Width
                PrevResizeY = Me.Size.Height
                DataGridView1.Width = Me.Size.Width - 25
                DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
            Else
                ' Width changes of 10 pixels or less are ignored. For example, with a baseline of
                ' 800, a width of 805 does nothing, while 820 rescales the controls through
                ' SubAutoFromX and refits the grid.
                If Math.Abs(PrevResizeX - Me.Size.Width) > 10 Then
                    SubAutoFromX(Me, PrevResizeX)
                    DataGridView1.Width = Me.Size.Width - 25
                    DataGridView1.Height = Me.Size.Height - DataGridView1.Top - 50
                End If
            End If
        End If

    End Sub
    '========================================================================================================================================================================================================
    Private Sub frmTransferRequisition_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case Me.ActiveControl.Name
            Case DataGridView1.Name
        End Select

    End Sub
    '========================================================================================================================================================================================================
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' With no rows, nothing happens. On the last row (Position equals Count minus 1), message
        ' 1220 is shown instead of moving.
        If myRS.Count > 0 Then
            If myRS.Position < (myRS.Count - 1) Then
                myRS.MoveNext()
                subShowData(True)
            Else
                MsgBox_fw(MBastIn.LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If

    End Sub


    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        If myRS.Count > 0 Then
            ' At position 0, message 1221 is shown instead of moving.
            If myRS.Position > 0 Then
                myRS.MovePrevious()
                subShowData(True)
            Else
                MsgBox_fw(MBastIn.LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFirst.Click
        If myRS.Count > 0 Then
            ' Already being on the first row gives the same message 1221 as cmdPrevious.
            If myRS.Position > 0 Then
                myRS.MoveFirst()
                subShowData(True)
            Else
                MsgBox_fw(MBastIn.LanguageText("1221", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    Private Sub cmdLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLast.Click
        If myRS.Count > 0 Then
            ' Already being on the last row gives the same message 1220 as cmdNext.
            If myRS.Position < (myRS.Count - 1) Then
                myRS.MoveLast()
                subShowData(True)
            Else
                MsgBox_fw(MBastIn.LanguageText("1220", ""), MsgBoxStyle.OkOnly, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key text boxes are greyed and set read-only, and the C04 to C11 check boxes are disabled.
    ''' Each grid becomes read-only with a white selection colour, so selected cells show no
    ''' highlight.
    ''' </summary>
    Private Sub Locks()

        TxtA01.BackColor = LockColor
        TxtC01.BackColor = LockColor
        TxtC02.BackColor = LockColor
        TxtC03.BackColor = LockColor

        TxtA01.ReadOnly = True
        TxtC01.ReadOnly = True
        TxtC02.ReadOnly = True
        TxtC03.ReadOnly = True

        CkC11.Enabled = False

        ckC04.Enabled = False
        ckC05.Enabled = False
        ckC06.Enabled = False
        ckC07.Enabled = False
        ckC08.Enabled = False
        ckC09.Enabled = False
        ckC10.Enabled = False

        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView1.ReadOnly = True
        DataGridView1.ClearSelection()
        ' The first column of each grid is hidden. DataGridView2 also hides its second column.
        DataGridView1.Columns(0).Visible = False

        DataGridView3.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView3.ReadOnly = True
        DataGridView3.ClearSelection()
        DataGridView3.Columns(0).Visible = False

        DataGridView4.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView4.ReadOnly = True
        DataGridView4.ClearSelection()
        DataGridView4.Columns(0).Visible = False

        DataGridView5.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView5.ReadOnly = True
        DataGridView5.ClearSelection()
        DataGridView5.Columns(0).Visible = False

        DataGridView2.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridView2.ReadOnly = True
        DataGridView2.ClearSelection()
        DataGridView2.Columns(0).Visible = False
        DataGridView2.Columns(1).Visible = False
    End Sub


End Class
