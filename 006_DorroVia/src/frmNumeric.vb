''' <summary>
''' Modal keypad for entering a number: gHelp sets the prompt, length limit, sign rule and cap,
''' shows the dialog and, after OK, hands back the trimmed text. Key_Click builds the text from
''' button presses. cmdOK_Click, which Enter also reaches, checks the entry and adjusts it before
''' setting lReturn. The box is emptied after each call, so the same form can be reused.
''' </summary>
Public Class frmNumeric
    ''' <summary>
    ''' Only cmdOK_Click sets this to True; gHelp resets it first, so closing any other way returns
    ''' False.
    ''' </summary>
    Dim lReturn As Boolean = False
    Dim myMax As String = ""
    Dim myMinus As Boolean = True

    ''' <summary>
    ''' Keypad entry. refValue gets the keyed number and the result is True only after OK. A
    ''' non-blank strMax caps the entry (the amount that can be used). TextBox1 keeps a value the
    ''' caller put in it before the call unless strDef is given.
    ''' </summary>
    Public Function gHelp(ByRef refValue As String, ByVal bolNumber As Boolean, ByVal strMsg As String, Optional ByVal bolMinus As Boolean = True _
                          , Optional ByVal strDef As String = "", Optional ByVal intLen As Integer = -1 _
                          , Optional ByVal strFormat As String = "", Optional ByVal strMax As String = "") As Boolean
        lReturn = False
        LabelMsg.AutoSize = True
        LabelMsg.Text = strMsg
        If strDef <> "" Then TextBox1.Text = strDef
        If intLen > 0 Then TextBox1.MaxLength = intLen
        myMax = strMax
        myMinus = bolMinus
        BMinus.Enabled = bolMinus
        Me.ShowDialog()
        If lReturn Then refValue = TextBox1.Text.Trim
        TextBox1.Text = ""
        Return lReturn
    End Function

    Private Sub frmNumeric_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("數字輸入")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        TextBox1.Focus()
    End Sub

    Private Sub Key_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B0.Click, B1.Click, B2.Click, B3.Click, B4.Click, B5.Click, B6.Click, B7.Click, B8.Click, B9.Click, BDot.Click, BMinus.Click
        Dim strKey As String = CType(sender, Button).Text
        If strKey = "-" Then
            ' Minus toggles a leading sign, so "12" becomes "-12" and pressing it again gives
            ' "12".
            TextBox1.Text = If(TextBox1.Text.StartsWith("-"), TextBox1.Text.Substring(1), "-" & TextBox1.Text)
        ElseIf strKey <> "." OrElse Not TextBox1.Text.Contains(".") Then
            TextBox1.Text &= strKey
        End If
    End Sub

    Private Sub BClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BClear.Click
        TextBox1.Text = ""
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Blank text passes and is returned as an empty string; only non-blank text that isn't
        ' numeric is refused.
        If TextBox1.Text.Trim <> "" AndAlso Not IsNumeric(TextBox1.Text.Trim) Then
            MsgBox_fw(fw("請輸入數字"), MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' With minus turned off, a typed "-7" is turned into "7" instead of being refused.
        If Not myMinus AndAlso CDBL_X(TextBox1.Text) < 0 Then TextBox1.Text = Math.Abs(CDBL_X(TextBox1.Text)).ToString
        ' The comparison is numeric: with a cap of "100", an entry of 250 is replaced by "100".
        If myMax.Trim <> "" AndAlso CDBL_X(TextBox1.Text) > CDBL_X(myMax) Then TextBox1.Text = myMax
        lReturn = True
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then cmdOK_Click(cmdOK, EventArgs.Empty)
    End Sub
End Class
