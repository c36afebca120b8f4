''' <summary>
''' An on-screen keyboard form that builds a string in TextBox1 from button clicks. Character
''' buttons append their captions, one button removes the last character and another clears the box.
''' Confirm closes the form only when text is present, keeping that text. Cancel empties the box and
''' closes. Enter and Escape typed into the box are routed to confirm and cancel.
''' </summary>
Public Class frmkeyboard

    Private Sub frmkeyboard_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        TextBox1.Focus()
    End Sub


    Private Sub frmkeyboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        TextBox1.Text = ""

        TextBox1.BackColor = UnLockColor

        Button13.Text = Fun_frmAuto.fw("確定")

        ImeSet(Me, "TextBox", ImeMode.OnHalf, "TextBox1", ImeMode.Disable)
        fun_FromTWtoCN(Me)

        TextBox1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button0.Click, Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, nA.Click, nB.Click, nC.Click, nD.Click, nE.Click, nF.Click, nG.Click, nH.Click, nI.Click, nJ.Click, nK.Click, nL.Click, nM.Click, nN.Click, nO.Click, nP.Click, nQ.Click, nR.Click, nS.Click, nT.Click, nU.Click, nV.Click, nW.Click, nX.Click, nY.Click, nZ.Click, nz1.Click, nz2.Click
        Try
            ' The clicked button's own caption is appended, so every handled button types whatever
            ' label it shows.
            TextBox1.Text &= sender.text
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub


    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' With an empty box, confirm does nothing and the form stays open.
        If TextBox1.Text <> "" Then
            TextBox1.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub cmdC_Click(sender As Object, e As EventArgs) Handles cmdC.Click
        TextBox1.Text = ""
    End Sub

    Private Sub CmdCl_Click(sender As Object, e As EventArgs) Handles CmdCl.Click
        ' This guard keeps Substring from being called with length -1 on empty text, which would
        ' throw.
        If TextBox1.Text.Length > 0 Then
            TextBox1.Text = TextBox1.Text.Substring(0, TextBox1.Text.Length - 1)
        Else
            TextBox1.Text = ""
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Cancel differs from confirm only in that it closes with TextBox1 emptied.
        TextBox1.Text = ""
        TextBox1.Focus()
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        Try
            ' KeyChar is compared with character codes 27 and 13.
            If e.KeyChar = ChrW(Keys.Escape) Then
                Button10_Click(Button10, EventArgs.Empty)
            ElseIf e.KeyChar = ChrW(Keys.Enter) Then
                Button13_Click(Button13, EventArgs.Empty)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
    End Sub

End Class
