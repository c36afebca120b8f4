''' <summary>
''' Lists sale codes with a group combo and a keyword box. ShowGrid runs the query on load and on
''' Button1, and closing the form clears the owner frmMain's objSaleCode.
''' </summary>
Public Class frmSaleCode2
    Dim mydt As New DataTable

    ''' <summary>
    ''' Lists the sale codes (TBA015) of one group (TBA014); the keyword matches code or name.
    ''' </summary>
    Private Sub frmSaleCode2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("銷售代碼")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ComboLists(ComboA01, "select A01 as cNo,rtrim(A01)+' '+C01 as cText from TBA014 order by 1", "add", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        ShowGrid()
    End Sub

    Private Sub ShowGrid()
        Try
            ' A new table on each query, so earlier rows and columns do not carry over.
            mydt = New DataTable
            With AdoConn1.objCmd
                ' A blank group lists every group, and a blank keyword matches every code. The ?
                ' markers are filled in the order the parameters are added, so the group and the
                ' keyword each go in twice.
                .CommandText = "select * from TBA015 where (?='' or A01=?) and (A02 like ? or C01 like ?) order by A01,A02"
                .Parameters.Clear()
                .Parameters.AddWithValue("p1", ComboA01.SelectedValue & "")
                .Parameters.AddWithValue("p2", ComboA01.SelectedValue & "")
                .Parameters.AddWithValue("p3", "%" & txtKW.Text.Trim & "%")
                .Parameters.AddWithValue("p4", "%" & txtKW.Text.Trim & "%")
            End With
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            DataGridView1.DataSource = mydt
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        Finally
            ' Runs on success or failure, so the shared AdoConn1 command is left without
            ' parameters for its next user.
            AdoConn1.objCmd.Parameters.Clear()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ShowGrid()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmSaleCode2_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Clears frmMain's reference to this closed form; an owner of any other type is left
        ' alone.
        If TypeOf Owner Is frmMain Then CType(Owner, frmMain).objSaleCode = Nothing
    End Sub
End Class
