''' <summary>Email to a person: SendMail as EditPerson's email button opens it, sending through the SMTP server of the test run.</summary>
Public Class MailTests

    ' The maildir of the server that tests/run starts (aiosmtpd's Mailbox handler at 127.0.0.1:2525).
    Private Const MailDir As String = "/tmp/fenvorix-mail/new"

    <Fact>
    Public Sub SendMailRefusesMissingFieldsAndDeliversToAndCc()
        LoginAs(AccView)
        ' Without an address of one's own, SendMail refuses and closes.
        OnUi(Sub() ReopenDialog("SendMail", "to@fenvorix.test", True), Answer("OK"))
        Assert.Contains("do not have an email address", Messages.Last())

        CurrentUser.EmailAdd = Tag("me") & "@fenvorix.test"
        Dim cSubj As String = Tag("Subject ")
        Dim cTo As String = Tag("to") & "@fenvorix.test"
        Dim cCC As String = Tag("cc") & "@fenvorix.test"
        ' Send with an empty message is refused and the dialog stays; then the filled one is sent.
        OnUi(Sub() ReopenDialog("SendMail", cTo, True),
             OnForm(Of SendMail)(Sub(f) f.SendB.PerformClick()),
             Answer("OK"),
             OnForm(Of SendMail)(Sub(f)
                                     f.CCAdd.Text = cCC
                                     f.Subj.Text = cSubj
                                     f.BodyMess.Text = "Hello from the test"
                                     f.SendB.PerformClick()
                                 End Sub),
             Answer("OK"))
        Assert.Contains("Information is missing", Messages(Messages.Count - 2))
        Assert.Equal("Email successfully sent.", Messages.Last())

        Dim cMail As String = IO.Directory.GetFiles(MailDir).Select(Function(p) IO.File.ReadAllText(p)).Single(Function(m) m.Contains(cSubj))
        Assert.Contains("To: " & cTo, cMail)
        Assert.Contains("X-RcptTo: " & cTo & ", " & cCC, cMail)
        Assert.Contains("X-MailFrom: " & CurrentUser.EmailAdd, cMail)
        Assert.Contains("Hello from the test", cMail)
    End Sub
End Class
