''' <summary>
''' A menu form that opens the work screens. Each button creates its screen, makes this form its
''' owner, runs it through ShowDialog or through its gHelp call, and disposes it afterwards. On load
''' the form sets its caption, icon and font size, and it passes itself to funFrom權限表 only when
''' PubLoginID is not blank. On closing, it clears frmMain's objMainInWork reference so that frmMain
''' no longer holds a closed instance.
''' </summary>
Public Class frmMainInWork

    Private Sub frmMainInWork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption is the translated text, prefixed by the form name in brackets when
        ' Fun_Days.titletype is true, e.g. "[frmMainInWork]" followed by the caption.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("工作管理")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        If (PubLoginID.Trim <> "") Then funFrom權限表(Me)
    End Sub

    Private Sub cmdWorkQuest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWorkQuest.Click
        Dim wsP As New frmWorkQuest
        wsP.Owner = Me
        wsP.ShowDialog()
        wsP.Dispose()
    End Sub

    ''' <summary>
    ''' The leave summary starts for every warehouse and employee of the current date type.
    ''' </summary>
    Private Sub cmdWorkList1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWorkList1.Click
        Dim wsP As New prnWorkList1
        wsP.Owner = Me
        ' This screen is started through its gHelp call with four empty arguments instead of
        ' ShowDialog, and it is disposed as soon as gHelp returns.
        wsP.gHelp("", "", "", "")
        wsP.Dispose()
    End Sub

    ''' <summary>上下班設定: the working hours that clocking in and out is held to.</summary>
    Private Sub cmdWorkTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWorkTime.Click
        Dim wsP As New prnWorkTime
        wsP.Owner = Me
        wsP.ShowDialog()
        wsP.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub frmMainInWork_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The TypeOf check stops the cast when the owner is another form or Nothing, so only a
        ' frmMain owner has its reference cleared.
        If TypeOf Owner Is frmMain Then CType(Owner, frmMain).objMainInWork = Nothing
    End Sub
End Class
