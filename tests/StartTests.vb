''' <summary>The start: the login dialog as Main_Load shows it, and the list Main opens on.</summary>
Public Class StartTests

    ''' <summary>
    ''' Returns a step that types the name and password into LoginF and clicks OK. OnForm posts the
    ''' typing to the dialog's message loop. The step matches any LoginF on top, so several of these
    ''' in a row answer successive attempts on the same open dialog.
    ''' </summary>
    Private Shared Function TypeLogin(cName As String, cPwd As String) As Func(Of Form, Boolean)
        Return OnForm(Of LoginF)(Sub(f)
                                     f.UName.Text = cName
                                     f.UPwd.Text = cPwd
                                     f.OK_Button.PerformClick()
                                 End Sub)
    End Function

    <Fact>
    Public Sub GoodLoginClosesWithOkAndGrantsTheGroupsRights()
        Dim cName As String = Tag("u")
        ' The group gets AccModify Or AccSecurity. The asserts below expect that level to grant
        ' AccSecurity and to refuse AccDelete.
        Dim cID As Long = NewUser(cName, "secret1", AccModify Or AccSecurity)
        Dim cRes As DialogResult
        ' ShowDialog blocks the act until the dialog closes, so cRes is set only after the typed
        ' login has ended it.
        OnUi(Sub() cRes = Forms.LoginF.ShowDialog(), TypeLogin(cName, "secret1"))
        Assert.Equal(DialogResult.OK, cRes)
        Assert.True(CurrentUser.Authenticated)
        Assert.Equal(cID, CurrentUser.UserID)
        Assert.True(CurrentUser.IsAuthorized(AccSecurity))
        Assert.False(CurrentUser.IsAuthorized(AccDelete))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndTheDialogStaysOpen()
        Dim cName As String = Tag("u")
        NewUser(cName, "secret1", AccView)
        Dim cInfo As String = ""
        ' The wrong password leaves LoginF open. The second step therefore finds it on top again,
        ' reads InfoLab and cancels, which lets ShowDialog return.
        OnUi(Sub() Forms.LoginF.ShowDialog(),
             TypeLogin(cName, "wrong"),
             OnForm(Of LoginF)(Sub(f)
                                   cInfo = f.InfoLab.Text
                                   f.Cancel_Button.PerformClick()
                               End Sub))
        Assert.Contains("Incorrect user name or password", cInfo)
        Assert.False(CurrentUser.Authenticated)
    End Sub

    <Fact>
    Public Sub ThirdWrongPasswordLocksTheAccountAndClosesTheDialog()
        Dim cName As String = Tag("u")
        Dim cID As Long = NewUser(cName, "secret1", AccView)
        Dim cRes As DialogResult
        OnUi(Sub() cRes = Forms.LoginF.ShowDialog(),
             TypeLogin(cName, "bad1"), TypeLogin(cName, "bad2"), TypeLogin(cName, "bad3"), Answer("OK"))
        Assert.Equal(DialogResult.Abort, cRes)
        ' The lock is checked on the stored row itself, by the RecID that NewUser returned.
        Assert.True(CBool(Cell("SELECT Locked FROM people WHERE RecID = @p0", cID)))

        ' The right password is now answered with the locked message.
        Dim cInfo As String = ""
        OnUi(Sub() Forms.LoginF.ShowDialog(),
             TypeLogin(cName, "secret1"),
             OnForm(Of LoginF)(Sub(f)
                                   cInfo = f.InfoLab.Text
                                   f.Cancel_Button.PerformClick()
                               End Sub))
        Assert.Contains("locked", cInfo)
        Assert.False(CurrentUser.Authenticated)
    End Sub

    <Fact>
    Public Sub MainOpensOnTheUpcomingWeekends()
        Dim cName As String = Tag("u")
        NewUser(cName, "secret1", AccView)
        Dim cUp As String = Tag("Upcoming ")
        Dim cDone As String = Tag("Completed ")
        ' Both weekends carry a unique description. Only the row with Completed 0 is expected in
        ' Main's opening list.
        Exec("INSERT INTO weekends (Description, DateStart, Completed) VALUES (@p0, '2027-03-05', 0)", cUp)
        Exec("INSERT INTO weekends (Description, DateStart, Completed) VALUES (@p0, '2026-03-05', 1)", cDone)
        Dim cRows As New List(Of String)
        OnUi(Sub() Forms.Main.Show(),
             TypeLogin(cName, "secret1"),
             OnForm(Of Main)(Sub(f)
                                 For Each cRow As DataGridViewRow In f.L1.Rows
                                     cRows.Add(CStr(cRow.Cells("L1_FMT1").Value))
                                 Next
                             End Sub, Function(f) f.L1.DataSource IsNot Nothing))
        Assert.Contains(cUp, cRows)
        Assert.DoesNotContain(cDone, cRows)
    End Sub
End Class
