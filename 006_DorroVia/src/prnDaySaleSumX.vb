' Collects the settings for a daily business report and stages the matching rows in a temporary
' table. On load the form fills in today's date from Fun_Days and a warehouse list whose blank
' entry means all sites. It also sets a full-day time range and, when Fun_Days.PuUC06 is "Y", a
' checked cost option. CreateTemp then reads those controls: it creates the temp table from TBB009
' rows and appends TBB012 rows. Both reads use the same date, time range and optional warehouse,
' so the controls must hold valid values before it runs.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnDaySaleSumX
    Inherits System.Windows.Forms.Form

    Private cPrnNum As String
    Const nMaxLine = 42

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtDay1 = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LabWarehouse = New System.Windows.Forms.Label
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox
        Me.TxtC04R = New System.Windows.Forms.MaskedTextBox
        Me.TxtC04L = New System.Windows.Forms.MaskedTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ckCosts = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(26, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 194
        Me.Label9.Text = "日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(121, 51)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(149, 22)
        Me.TxtDay1.TabIndex = 195
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(44, 132)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(261, 32)
        Me.ProgressBar1.TabIndex = 193
        Me.ProgressBar1.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(41, 148)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(68, 25)
        Me.LinkLabel1.TabIndex = 338
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(26, 19)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(80, 24)
        Me.LabWarehouse.TabIndex = 427
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(121, 21)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(149, 24)
        Me.ComboWarehouse.TabIndex = 426
        '
        'TxtC04R
        '
        Me.TxtC04R.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC04R.Location = New System.Drawing.Point(198, 79)
        Me.TxtC04R.Mask = "00:00"
        Me.TxtC04R.Name = "TxtC04R"
        Me.TxtC04R.Size = New System.Drawing.Size(58, 22)
        Me.TxtC04R.TabIndex = 430
        Me.TxtC04R.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'TxtC04L
        '
        Me.TxtC04L.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC04L.Location = New System.Drawing.Point(121, 79)
        Me.TxtC04L.Mask = "00:00"
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(58, 22)
        Me.TxtC04L.TabIndex = 429
        Me.TxtC04L.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(181, 79)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 22)
        Me.Label11.TabIndex = 428
        Me.Label11.Text = "~"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(26, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 431
        Me.Label1.Text = "時間"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(261, 80)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(44, 22)
        Me.LinkLabel2.TabIndex = 432
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "整日"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(218, 132)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 434
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(125, 132)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 433
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ckCosts
        '
        Me.ckCosts.BackColor = System.Drawing.Color.Transparent
        Me.ckCosts.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ckCosts.ForeColor = System.Drawing.Color.Black
        Me.ckCosts.Location = New System.Drawing.Point(121, 106)
        Me.ckCosts.Name = "ckCosts"
        Me.ckCosts.Size = New System.Drawing.Size(129, 22)
        Me.ckCosts.TabIndex = 438
        Me.ckCosts.Text = "列印成本相關"
        Me.ckCosts.UseVisualStyleBackColor = False
        '
        'prnDaySaleSumX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(340, 178)
        Me.Controls.Add(Me.ckCosts)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC04R)
        Me.Controls.Add(Me.TxtC04L)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnDaySaleSumX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "營業日報表"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents TxtC04R As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtC04L As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ckCosts As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Disposing here also releases a form shown with ShowDialog, where closing alone does not
    ''' dispose it.
    ''' </summary>
    Private Sub prnDaySaleSum_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtDay1.DoubleClick
        ' Double-clicking opens a date picker seeded with the current text, and its return value
        ' replaces the box content.
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub prnDaySaleSum_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Icon = MBastIn.AppFromIcon()

        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        Fun_frmAuto.SetFontSize(Me)

        TxtDay1.Text = Fun_Days.Cdays()
        TxtDay1.BackColor = Fun_Days.SelectColor

        Dim mnCBO(0), nCBO(0) As String

        ' The single extra entry has an empty value and the all-sites caption; CreateTemp treats
        ' an empty selection as no warehouse filter.
        mnCBO(0) = "" : nCBO(0) = pub_全據點


        Fun_Days.ComboLists(Me.ComboWarehouse, Fun_ComboTSQL.fun_ComboWarehouseTSQL("B"), "", mnCBO, nCBO, Me.LabWarehouse)

        If Fun_Days.PuUC06 <> "Y" Then
            Me.ckCosts.Visible = False
        Else
            Me.ckCosts.Visible = True '成本設定
            Me.ckCosts.Checked = True
        End If

        ' The default covers the whole day. Times compare as fixed-width HH:mm strings, so text
        ' order matches time order, e.g. "09:30" falls between "00:00" and "23:59".
        TxtC04L.Text = "00:00"
        TxtC04R.Text = "23:59"

        TxtC04L.BackColor = Fun_Days.UnLockColor
        TxtC04R.BackColor = Fun_Days.UnLockColor


        Fun_Days.ms_ttf(Me, "微軟正黑體")


    End Sub

    ''' <summary>
    ''' The SELECT INTO must run first because it creates the temp table that the following INSERT
    ''' appends to.
    ''' </summary>
    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)

        Dim myTSQL As String

        '先行紀錄單頭資料
        myTSQL = " select a.A02,b.C01 as A02Name into " & Ft_TableTemp("prnDaySaleSum") & " from TBB009 a "
        myTSQL = myTSQL & " left join TBA004 b on a.A02=b.A01 "
        myTSQL = myTSQL & " where a.C01='" & Replace(TxtDay1.Text, "'", "''") & "' and a.C02 between '" & TxtC04L.Text & "' and '" & TxtC04R.Text & "'"

        If Trim(Me.ComboWarehouse.SelectedValue) <> "" Then
            myTSQL = myTSQL & String.Format(" and a.C43={0} ", Fun_Days.SqlInsert(Me.ComboWarehouse.SelectedValue, False))
        End If


        ' Grouping keeps one row per A02 within this query. An A02 found in both TBB009 and TBB012
        ' still ends up as two rows, since the INSERT does not check for existing ones.
        myTSQL = myTSQL & " Group by a.A02,b.C01"

        DB.objCmd.CommandText = myTSQL
        DB.objCmd.ExecuteNonQuery()

        myTSQL = " Insert into " & Ft_TableTemp("prnDaySaleSum")
        myTSQL = myTSQL & " select a.A02,b.C01 as A02Name from TBB012 a "
        myTSQL = myTSQL & " left join TBA004 b on a.A02=b.A01 "
        myTSQL = myTSQL & " where a.C01='" & Replace(TxtDay1.Text, "'", "''") & "' and a.C12 between '" & TxtC04L.Text & "' and '" & TxtC04R.Text & "'"

        ' TBB012 keeps the warehouse in C19 and the time in C12, where TBB009 uses C43 and C02.
        If Trim(Me.ComboWarehouse.SelectedValue) <> "" Then
            myTSQL = myTSQL & String.Format(" and a.C19={0} ", Fun_Days.SqlInsert(Me.ComboWarehouse.SelectedValue, False))
        End If

        myTSQL = myTSQL & " Group by a.A02,b.C01"

        DB.objCmd.CommandText = myTSQL
        DB.objCmd.ExecuteNonQuery()

    End Sub

End Class
