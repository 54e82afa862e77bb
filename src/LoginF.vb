''' <summary>
''' Runs a login dialog against the shared CurrentUser object. Loading the form clears both text
''' boxes, hides the message label and calls NewLogin, so each showing of the dialog starts its
''' failure count afresh. OK hands the typed name and password to Authenticate and acts on the
''' returned code. 0 closes the dialog with OK, and 2 reports a locked account. 1 shows a retry
''' message, unless LoginTries has reached 3, in which case the dialog closes with Abort. Cancel
''' closes with Cancel.
''' </summary>
Public Class LoginF

    Private Sub LoginF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = New System.Drawing.Icon(Me.GetType(), "Lock3.ico")
        Me.InfoLab.Visible = False
        Me.UName.Text = ""
        Me.UPwd.Text = ""
        CurrentUser.NewLogin()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Select Case CurrentUser.Authenticate(Me.UName.Text, Me.UPwd.Text)
            Case 0
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case 1
                Beep()
                ' The third failure has locked the account: the login ends here.
                If CurrentUser.LoginTries >= 3 Then
                    MsgBox("Too many failed login attempts." & vbCrLf & "The account is locked for 30 minutes.", MsgBoxStyle.Critical, "Login failed")
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Exit Sub
                End If
                Me.InfoLab.Text = "Incorrect user name or password. Try again."
                Me.InfoLab.Visible = True
                Me.UPwd.Text = ""
                Me.UPwd.Focus()
            Case 2
                Beep()
                Me.InfoLab.Text = "This account is locked. Try again in 30 minutes."
                Me.InfoLab.Visible = True
                Me.UPwd.Text = ""
        End Select
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
