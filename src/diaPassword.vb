Public Class diaPassword

    ''' <summary>
    ''' Passes only the password the radio holds (RadioData.Hidden.Password, read by
    ''' ListenForPSWD). A wrong one leaves PWPPassed False and the dialog open for another try.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If txtPassword.Text = RadioData.Hidden.Password Then
            PWPPassed = True
            LastPW = txtPassword.Text
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            PWPPassed = False
            MsgBox("The password is not correct.", MsgBoxStyle.Exclamation, "Wrong Password")
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        PWPPassed = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
