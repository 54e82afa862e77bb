' Dialog that composes an email from the current user and sends it through SendEmail. The caller
' passes the recipient in the form's caption; on load it moves into the To field, the caption is
' replaced, and the From line is filled from CurrentUser and locked. Send requires To, Subject and
' Message, then closes the form.
Option Explicit On

Public Class SendMail
    Private Sub SendB_Click(sender As Object, e As EventArgs) Handles SendB.Click

        ' Or does not short-circuit, so all three checks run; CC may stay empty.
        If String.IsNullOrEmpty(ToAdd.Text) Or String.IsNullOrEmpty(Subj.Text) Or String.IsNullOrEmpty(BodyMess.Text) Then
            Beep()
            MsgBox($"Information is missing for sending email!!
Must specify: To, Subject, Message",
                   vbExclamation + vbOKOnly, "Missing Information")
            Return
        End If
        If SendEmail(Subj.Text, BodyMess.Text, ToAdd.Text, CCAdd.Text) Then
            Beep()
            MsgBox("Email successfully sent.",
                   vbInformation + vbOKOnly, "Success")
        End If
        ' The form closes even when SendEmail returns False; only success shows a message.
        Me.Close()
        Return

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SendMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' An empty caption means no recipient was passed in, so the form closes at once.
        If String.IsNullOrEmpty(Me.Text) Then
            Me.Close()
            Return
        End If

        If String.IsNullOrEmpty(CurrentUser.EmailAdd) Then
            Beep()
            MsgBox($"You do not have an email address specified in the system.
You must have an email address saved to send email.",
                   vbExclamation + vbOKOnly, "You don't have an email address.")
            Me.Close()
            Return
        End If

        ToAdd.Text = Me.Text
        Me.Text = "Send new email"
        FromAdd.Text = CurrentUser.UserFull & " <" & CurrentUser.EmailAdd & ">"
        FromAdd.Enabled = False
        CCAdd.Text = ""
        Subj.Text = "Fenvorix Database"
        BodyMess.Text = ""

    End Sub

    Private Sub SendMail_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Activate brings the dialog to the front when it first appears.
        Call Activate()

    End Sub
End Class
