''' <summary>
''' A dialog for changing the user's password. Each box's Validated handler copies its text into
''' CurrentUser, and OK asks CurrentUser.PasswordChange for a result code, then either accepts the
''' change or shows that code's message and clears boxes for another try. Load blanks the boxes and
''' stored values, and closes at once with Abort when SysEditMode.EditingMode is false. A second
''' wrong current password ends the program.
''' </summary>
Public Class PwdChange

    ''' <summary>
    ''' Counts wrong current-password entries; Load resets it to 0.
    ''' </summary>
    Dim cTries As Short

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The result code is computed from the values the Validated handlers stored in CurrentUser, not
        ' read from the boxes here.
        Select Case CurrentUser.PasswordChange()
            Case 0
                MsgBox("Your password has been changed.", MsgBoxStyle.Information, "Password Change Success!")
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Exit Sub
            ' Codes 1 to 3 keep the current password and clear only the new and verify boxes.
            ' Clearing a box does not update CurrentUser; its stored value changes only when that
            ' box validates again.
            Case 1
                Beep()
                Me.InfoLab.Text = "New password too short. Must be at least 6 characters."
                Me.InfoLab.Visible = True
                Me.NPwd.Text = ""
                Me.VPwd.Text = ""
                Me.NPwd.Focus()
                Exit Sub
            Case 2
                Beep()
                Me.InfoLab.Text = "Verified password did not match. Re-enter new password."
                Me.InfoLab.Visible = True
                Me.NPwd.Text = ""
                Me.VPwd.Text = ""
                Me.NPwd.Focus()
                Exit Sub
            Case 3
                Beep()
                Me.InfoLab.Text = "New password must be different than current password."
                Me.InfoLab.Visible = True
                Me.NPwd.Text = ""
                Me.VPwd.Text = ""
                Me.NPwd.Focus()
                Exit Sub
            Case 4
                Beep()
                Me.InfoLab.Text = "Incorrect current password. Try again."
                Me.InfoLab.Visible = True
                Me.Cpwd.Text = ""
                Me.NPwd.Text = ""
                Me.VPwd.Text = ""
                Me.Cpwd.Focus()
                ' Trace: the first wrong entry finds 0 and raises it to 1; the second finds 1, so
                ' the program ends after the message via the End statement below.
                If cTries = 1 Then
                    MsgBox("You failed to enter the current password twice." & vbCrLf & "System closing!", MsgBoxStyle.Critical, "System close.")
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                    End
                Else
                    cTries += 1S
                End If
            ' Codes 5 and 6, and any code not listed, leave the dialog open with no message.
            Case 5
            Case 6
        End Select
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        ' Cancel also clears the login held in CurrentUser.
        CurrentUser.ClearLogin()
        Me.Close()
    End Sub

    Private Sub PwdChange_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The icon comes from an embedded resource named relative to this form's type.
        Me.Icon = New System.Drawing.Icon(Me.GetType(), "Lock3.ico")
        Me.InfoLab.Visible = False
        Me.Cpwd.Text = ""
        Me.NPwd.Text = ""
        Me.VPwd.Text = ""
        Me.Cpwd.Focus()
        ' Reset so values left in CurrentUser from an earlier showing are not checked.
        CurrentUser.Password = ""
        CurrentUser.NewPassword = ""
        CurrentUser.VerifyPassword = ""
        cTries = 0
        Me.Text = "Change current password."
        ' This check runs after the resets, so the dialog closes with Abort before any input and
        ' the login is cleared as on Cancel.
        If Not SysEditMode.EditingMode Then
            Beep()
            MsgBox("Unable to change password at this time." & vbCrLf & "The database is currently locked by another user." & vbCrLf & "Read only mode active!", MsgBoxStyle.Information, "Unable to change password.")
            CurrentUser.ClearLogin()
            DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' OK relies on these handlers, which run when focus leaves each box.
    ''' </summary>
    Private Sub Cpwd_Validated(sender As Object, e As EventArgs) Handles Cpwd.Validated
        If Me.Cpwd.TextLength > 0 Then
            CurrentUser.Password = Me.Cpwd.Text
        Else
            CurrentUser.Password = ""
        End If
    End Sub

    Private Sub NPwd_Validated(sender As Object, e As EventArgs) Handles NPwd.Validated
        If Me.NPwd.TextLength > 0 Then
            CurrentUser.NewPassword = Me.NPwd.Text
        Else
            CurrentUser.NewPassword = ""
        End If
    End Sub

    Private Sub VPwd_Validated(sender As Object, e As EventArgs) Handles VPwd.Validated
        If Me.VPwd.TextLength > 0 Then
            CurrentUser.VerifyPassword = Me.VPwd.Text
        Else
            CurrentUser.VerifyPassword = ""
        End If
    End Sub

End Class
