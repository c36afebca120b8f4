' Windows form that takes a site filter and a date range for a monthly sales report, and stages
' the related codes into a work table. On load it fills the site list with a leading all-sites
' entry and defaults the dates to the month of Cdays. It shows and pre-checks the cost option only
' when PuUC06 is "Y". CreateTemp reads the current control values when called, so the form must be
' loaded first. It takes a caller-supplied database object and runs two statements in a fixed
' order.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnMathSaleSumX
    Inherits System.Windows.Forms.Form

    Dim cPrnNum As String
    Const nMaxLine As Integer = 55

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing unless the designer adds components; the base Dispose is in
            ' Finally so it runs even if components.Dispose throws.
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
    '不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtDay2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtDay1 = New System.Windows.Forms.TextBox
        Me.LabWarehouse = New System.Windows.Forms.Label
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ckCosts = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(19, 132)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(261, 32)
        Me.ProgressBar1.TabIndex = 198
        Me.ProgressBar1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(10, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 365
        Me.Label2.Text = "日期迄"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(101, 78)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(149, 22)
        Me.TxtDay2.TabIndex = 366
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 363
        Me.Label1.Text = "日期起"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(101, 46)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(149, 22)
        Me.TxtDay1.TabIndex = 364
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(10, 12)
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
        Me.ComboWarehouse.Location = New System.Drawing.Point(101, 12)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(149, 24)
        Me.ComboWarehouse.TabIndex = 426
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
        Me.Button2.Location = New System.Drawing.Point(163, 132)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 429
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
        Me.Button1.Location = New System.Drawing.Point(70, 132)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 428
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ckCosts
        '
        Me.ckCosts.BackColor = System.Drawing.Color.Transparent
        Me.ckCosts.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ckCosts.ForeColor = System.Drawing.Color.Black
        Me.ckCosts.Location = New System.Drawing.Point(102, 106)
        Me.ckCosts.Name = "ckCosts"
        Me.ckCosts.Size = New System.Drawing.Size(129, 22)
        Me.ckCosts.TabIndex = 439
        Me.ckCosts.Text = "列印成本相關"
        Me.ckCosts.UseVisualStyleBackColor = False
        '
        'prnMathSaleSumX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(300, 178)
        Me.Controls.Add(Me.ckCosts)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnMathSaleSumX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "營業月報表"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ckCosts As System.Windows.Forms.CheckBox

    Private Sub prnMathSaleSum_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close releases the form and its controls once the window is shut.
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub prnMathSaleSum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Fun_frmAuto.SetFontSize(Me)
        Dim AryKey(0), AryString(0) As String
        ' The extra entry has an empty key, so choosing it makes CreateTemp skip the site
        ' condition entirely.
        AryKey(0) = "" : AryString(0) = pub_全據點
        Fun_Days.ComboLists(ComboWarehouse, fun_ComboTSQL.fun_ComboWarehouseTSQL("B"), "", AryKey, AryString, LabWarehouse, Nothing, Nothing, Nothing) '//載入說明
        '只有PU版才顯示成本相關項目
        If PuUC06 <> "Y" Then
            ckCosts.Visible = False
        Else
            ckCosts.Visible = True
            ckCosts.Checked = True
        End If

        ' The first seven characters of Cdays plus "/01" give the first day of that month, so the
        ' default range runs from the month start to Cdays.
        TxtDay1.Text = Strings.Left(Cdays, 7) & "/01"
        TxtDay2.Text = Cdays
        TxtDay1.BackColor = Fun_Days.SelectColor
        TxtDay2.BackColor = Fun_Days.SelectColor

        Fun_Days.ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub CreateTemp(ByRef DB As EZTSlogic.ClassDB)
        ' SELECT INTO creates the work table, so this statement must run before the Insert below,
        ' which needs the table to exist.
        Dim Msg As String = " select a.A02,b.C01 as A02Name into " & Ft_TableTemp("prnMathSaleSum") & " from TBB009 a "
        Msg &= " left join TBA004 b on a.A02=b.A01 "
        Msg &= String.Format(" where a.C01 between {0} and {1}", Fun_Days.SqlInsert(TxtDay1.Text, False), Fun_Days.SqlInsert(TxtDay2.Text, False))

        ' The site column is C43 here but C19 in TBB012, so a change to the filter must touch both
        ' queries.
        If Fun_App10.Trim(ComboWarehouse.SelectedValue) <> "" Then
            Msg &= String.Format(" and a.C43={0} ", Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False))
        End If
        ' Grouping removes duplicates only within each source table. An A02 found in both tables
        ' ends up with two rows after the Insert.
        Msg &= " Group by a.A02,b.C01"
        DB.objCmd.CommandText = Msg
        DB.objCmd.ExecuteNonQuery()

        ' This appends codes from the second table with the same date and site rules, using the
        ' same two columns.
        Msg = " Insert into " & Ft_TableTemp("prnMathSaleSum")
        Msg &= " select a.A02,b.C01 as A02Name from TBB012 a "
        Msg &= " left join TBA004 b on a.A02=b.A01 "
        Msg &= String.Format(" where a.C01 between {0} and {1}", Fun_Days.SqlInsert(TxtDay1.Text, False), Fun_Days.SqlInsert(TxtDay2.Text, False))

        If Fun_App10.Trim(ComboWarehouse.SelectedValue) <> "" Then
            Msg &= String.Format(" and a.C19={0} ", Fun_Days.SqlInsert(ComboWarehouse.SelectedValue, False))
        End If
        Msg &= " Group by a.A02,b.C01"
        DB.objCmd.CommandText = Msg
        DB.objCmd.ExecuteNonQuery()
    End Sub

End Class
