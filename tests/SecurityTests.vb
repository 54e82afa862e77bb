Imports System.Reflection

''' <summary>
''' Security groups and their links, the rights they grant at login, the login rules of UserLogin, and the
''' user's own profile and password.
''' </summary>
Public Class SecurityTests

    ''' <summary>
    ''' Inserts a group named from Tag("g") with the given rights bits and enabled flag, and returns
    ''' the value Exec gives back, which the tests use as the new GroupID. Passing cEnabled False
    ''' makes the disabled group that the login-rights test expects to grant nothing.
    ''' </summary>
    Private Shared Function NewGroup(cLevel As Long, Optional cEnabled As Boolean = True) As Long
        Return Exec("INSERT INTO groupings (GroupName, GroupDesc, GroupLevel, EnabledG) VALUES (@p0, 'd', @p1, @p2)", Tag("g"), cLevel, cEnabled)
    End Function

    ''' <summary>
    ''' Adds a bare person whose first name is P; the group grids are expected to list such a person
    ''' as "LName, P".
    ''' </summary>
    Private Shared Function NewPerson() As Long
        Return Exec("INSERT INTO people (FName, LName) VALUES ('P', @p0)", Tag("p"))
    End Function

    ''' <summary>
    ''' Reads the stored group name back, so assertions compare against what the database holds
    ''' rather than a value rebuilt from Tag.
    ''' </summary>
    Private Shared Function Name(cGroup As Long) As String
        Return CStr(Cell("SELECT GroupName FROM groupings WHERE GroupID = @p0", cGroup))
    End Function

    ''' <summary>Picks the row with this ID in a combo, as the user does.</summary>
    Private Shared Sub Pick(cCombo As ComboBox, cID As Long)
        ' Focusing the combo first makes the pick happen on the active control, as a user's would.
        cCombo.Select()
        ' Finds the item whose "ID" column equals cID among the combo's DataRowView items; if none
        ' matches, FindIndex gives -1 and the combo is left with no selection rather than failing
        ' here.
        cCombo.SelectedIndex = cCombo.Items.Cast(Of DataRowView)().ToList().FindIndex(Function(r) CLng(r("ID")) = cID)
    End Sub

    ''' <summary>Types into a box; moving on to the next control is what stores the value.</summary>
    Private Shared Sub Type(cBox As Control, cText As String)
        ' Focusing the box before setting Text means a later Select on another control takes focus
        ' away from it, so callers always Select a following control or button before clicking.
        cBox.Select()
        cBox.Text = cText
    End Sub

    Private Shared Function Rows(cGrid As DataGridView) As List(Of String)
        ' Collects, in display order, the value of the column named after the grid plus "_FMT1";
        ' the tests join these with "|" and compare them to expected names.
        Return cGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(cGrid.Name & "_FMT1").Value)).ToList()
    End Function

    Private Shared Sub Raise(cGrid As DataGridView, cEvent As String, cArgs As EventArgs)
        ' The grid's On... event methods are protected, so reflection looks up the non-public
        ' instance overload whose one parameter matches the runtime type of cArgs and invokes it,
        ' firing the handlers a real click would. If no such overload exists, GetMethod returns
        ' Nothing and the Invoke call throws.
        GetType(DataGridView).GetMethod(cEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {cArgs.GetType()}, Nothing).Invoke(cGrid, {cArgs})
    End Sub

    Private Shared Function TypeLogin(cName As String, cPwd As String) As Func(Of Form, Boolean)
        ' Builds a step that fills LoginF's name and password and presses OK, typed as Func(Of
        ' Form, Boolean) so it fits in the same OnUi step list as Answer and the other OnForm
        ' steps.
        Return OnForm(Of LoginF)(Sub(f)
                                     f.UName.Text = cName
                                     f.UPwd.Text = cPwd
                                     f.OK_Button.PerformClick()
                                 End Sub)
    End Function

    ''' <summary>Fills the three boxes and presses OK; returns the dialog's answer line.</summary>
    Private Shared Function TryPwd(f As PwdChange, cCur As String, cNew As String, cVer As String) As String
        Type(f.Cpwd, cCur)
        Type(f.NPwd, cNew)
        Type(f.VPwd, cVer)
        ' Selecting OK takes focus off VPwd, so the verify box is left the same way the two boxes
        ' before it were, before the click is handled.
        f.OK_Button.Select()
        f.OK_Button.PerformClick()
        ' InfoLab carries the answer to a refused attempt; a good change is answered by a message
        ' box instead, which the tests read through Messages.
        Return f.InfoLab.Text
    End Function

    <Fact>
    Public Sub NewSecurityGroupSavesNameAndRightsAndReopensUnchanged()
        LoginAs(AccSecurity)
        Dim cName As String = Tag("g")
        ' The first EditGroup step presses OK with only a description typed; the test expects the
        ' Name refusal, answers Yes then OK, and gets the dialog back for the full entry.
        OnUi(Sub() ReopenDialog("EditGroup", "", True),
             OnForm(Of EditGroup)(Sub(f)
                                      Type(f.GroupDesc, "Editors")
                                      f.OkB.Select()
                                      f.OkB.PerformClick()
                                  End Sub),
             Answer("Yes"), Answer("OK"),
             OnForm(Of EditGroup)(Sub(f)
                                      Type(f.GroupName, cName)
                                      Type(f.GroupDesc, "Editors")
                                      ' Only COpt2 and COpt8 are ticked; the assertion on
                                      ' GroupLevel expects them stored as AccModify Or
                                      ' AccSecurity.
                                      f.COpt2.Checked = True
                                      f.COpt8.Checked = True
                                      f.ApplyB.Select()
                                      f.ApplyB.PerformClick()
                                  End Sub),
             Answer("OK"), OnForm(Of EditGroup)(Sub(f) f.Close()))
        Assert.Equal("Changes to record successfully saved.", Messages.Last())
        ' The refusal comes before the save, so it is the second-to-last message.
        Assert.Equal("Must specify a Name before saving record", Messages(Messages.Count - 2))
        ' Name and description together select the one row this test created.
        Dim cID As Long = CLng(Cell("SELECT GroupID FROM groupings WHERE GroupName = @p0 AND GroupDesc = 'Editors'", cName))
        Assert.Equal(AccModify Or AccSecurity, CLng(Cell("SELECT GroupLevel FROM groupings WHERE GroupID = @p0", cID)))

        ' Opened again: the stored rights are ticked and there is nothing to save.
        Dim cShown As String = ""
        OnUi(Sub() ReopenDialog("EditGroup", cID.ToString, True),
             OnForm(Of EditGroup)(Sub(f)
                                      cShown = f.COpt1.Checked & " " & f.COpt2.Checked & " " & f.COpt8.Checked & " " & f.ApplyB.Enabled
                                      f.Close()
                                  End Sub))
        ' COpt1 unticked, COpt2 and COpt8 ticked, and Apply disabled because nothing has been
        ' changed yet.
        Assert.Equal("False True True False", cShown)
    End Sub

    <Fact>
    Public Sub GroupTabListsMembersAndJoinsAndItsRowsOpenAndRemoveLinks()
        LoginAs(AccSecurity)
        Dim cGroup As Long = NewGroup(AccView), cSub As Long = NewGroup(0), cTop As Long = NewGroup(0), cPerson As Long = NewPerson()
        ' In grouplink the member goes in UserID or GroupID and the group it belongs to goes in
        ' GroupJoinID, so the person and cSub become members of cGroup, and cGroup is itself a
        ' member of cTop.
        Dim cPersonLink As Long = Exec("INSERT INTO grouplink (UserID, GroupJoinID) VALUES (@p0, @p1)", cPerson, cGroup)
        Exec("INSERT INTO grouplink (GroupID, GroupJoinID) VALUES (@p0, @p1)", cSub, cGroup)
        Exec("INSERT INTO grouplink (GroupID, GroupJoinID) VALUES (@p0, @p1)", cGroup, cTop)
        Dim cMembers, cJoined, cAfter As List(Of String)
        Dim cOpened As String = ""
        OnUi(Sub() ReopenDialog("EditGroup", cGroup.ToString, True),
             OnForm(Of EditGroup)(Sub(f)
                                      f.TabControl1.SelectedIndex = 1
                                      cMembers = Rows(f.L1)
                                      cJoined = Rows(f.L2)
                                      ' Row 0 is the person, since the expected member list puts
                                      ' the person before cSub; clicking its column 5 and
                                      ' confirming with Yes removes that link, and the COUNT check
                                      ' below expects its grouplink row gone.
                                      f.L1.CurrentCell = f.L1.Rows(0).Cells(5)
                                      Raise(f.L1, "OnCellClick", New DataGridViewCellEventArgs(5, 0))
                                  End Sub),
             Answer("Yes"), Answer("OK"),
             OnForm(Of EditGroup)(Sub(f)
                                      cAfter = Rows(f.L1)
                                      ' After the removal, row 0 is cSub; double-clicking it opens
                                      ' another EditGroup, and the final step's condition ties it
                                      ' to the window showing cSub's name.
                                      f.L1.CurrentCell = f.L1.Rows(0).Cells(3)
                                      Raise(f.L1, "OnDoubleClick", EventArgs.Empty)
                                  End Sub),
             OnForm(Of EditGroup)(Sub(f) cOpened = f.GroupName.Text, Function(f) f.GroupName.Text = Name(cSub)))
        Dim cLast As String = CStr(Cell("SELECT LName FROM people WHERE RecID = @p0", cPerson))
        ' Members are shown as "LName, P" for the person and by name for the subgroup, while the
        ' joined list holds only cTop.
        Assert.Equal(cLast & ", P|" & Name(cSub), String.Join("|", cMembers))
        Assert.Equal(Name(cTop), String.Join("|", cJoined))
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM grouplink WHERE LinkID = @p0", cPersonLink))
        Assert.Equal(Name(cSub), String.Join("|", cAfter))
        Assert.Equal(Name(cSub), cOpened)
    End Sub

    <Fact>
    Public Sub AfterASaveAddMemberRefusesAnEmptyChoiceSavesThePersonPickedAndTheXRemovesIt()
        LoginAs(AccSecurity)
        Dim cGroup As Long = NewGroup(0), cPerson As Long = NewPerson()
        Dim cTo As Object = Nothing
        Dim cMembers, cAfter As List(Of String)
        OnUi(Sub() ReopenDialog("EditGroup", cGroup.ToString, True),
             OnForm(Of EditGroup)(Sub(f)
                                      ' Ticking a right and pressing Apply saves the group (one OK
                                      ' answered) before the member button is used, which is the
                                      ' "after a save" case in the test's name.
                                      f.COpt2.Checked = True
                                      f.ApplyB.PerformClick()
                                  End Sub),
             Answer("OK"),
             OnForm(Of EditGroup)(Sub(f)
                                      f.TabControl1.SelectedIndex = 1
                                      f.AddMemberB.PerformClick()
                                  End Sub),
             OnForm(Of AddUserOrGroupToGroup)(Sub(f)
                                                  ' The add dialog opens with the group preset to
                                                  ' cGroup, as checked below, but with no person or
                                                  ' group chosen, so the test expects OK to be refused
                                                  ' with "Must specify a Person or Group before saving
                                                  ' record".
                                                  cTo = f.GroupJoinID.SelectedValue
                                                  f.OkB.PerformClick()
                                              End Sub),
             Answer("Yes"), Answer("OK"),
             OnForm(Of AddUserOrGroupToGroup)(Sub(f)
                                                  ' Once the person is picked and Apply is pressed,
                                                  ' the person is expected as the only member row back
                                                  ' in EditGroup.
                                                  Pick(f.UserID, cPerson)
                                                  f.ApplyB.Select()
                                                  f.ApplyB.PerformClick()
                                              End Sub),
             Answer("OK"),
             OnForm(Of EditGroup)(Sub(f)
                                      cMembers = Rows(f.L1)
                                      ' The same column 5 click as in the group tab test removes
                                      ' the link, after which no grouplink row may still point at
                                      ' cGroup.
                                      f.L1.CurrentCell = f.L1.Rows(0).Cells(5)
                                      Raise(f.L1, "OnCellClick", New DataGridViewCellEventArgs(5, 0))
                                  End Sub),
             Answer("Yes"), Answer("OK"),
             OnForm(Of EditGroup)(Sub(f)
                                      cAfter = Rows(f.L1)
                                      f.Close()
                                  End Sub))
        Assert.Equal(cGroup, CLng(cTo))
        Assert.Contains("Must specify a Person or Group before saving record", Messages)
        Assert.Equal(CStr(Cell("SELECT LName FROM people WHERE RecID = @p0", cPerson)) & ", P", cMembers.Single())
        Assert.Empty(cAfter)
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM grouplink WHERE GroupJoinID = @p0", cGroup))
    End Sub

    <Fact>
    Public Sub JoinGroupRefusesAnEmptyChoiceAndSavesTheGroupPicked()
        LoginAs(AccSecurity)
        Dim cGroup As Long = NewGroup(0), cTop As Long = NewGroup(AccModify)
        Dim cFrom As Object = Nothing
        Dim cJoined As List(Of String)
        OnUi(Sub() ReopenDialog("EditGroup", cGroup.ToString, True),
             OnForm(Of EditGroup)(Sub(f)
                                      f.TabControl1.SelectedIndex = 1
                                      ' Join Group opens AddGroupToGroup with the member side
                                      ' preset to cGroup; pressing OK with nothing picked is
                                      ' expected to be refused.
                                      f.JoinGroupB.PerformClick()
                                  End Sub),
             OnForm(Of AddGroupToGroup)(Sub(f)
                                            cFrom = f.GroupID.SelectedValue
                                            f.OkB.PerformClick()
                                        End Sub),
             Answer("Yes"), Answer("OK"),
             OnForm(Of AddGroupToGroup)(Sub(f)
                                            ' Choosing cTop writes one grouplink row with GroupID
                                            ' cGroup and GroupJoinID cTop, which then shows as the
                                            ' only joined group.
                                            Pick(f.GroupJoinID, cTop)
                                            f.ApplyB.Select()
                                            f.ApplyB.PerformClick()
                                        End Sub),
             Answer("OK"),
             OnForm(Of EditGroup)(Sub(f)
                                      cJoined = Rows(f.L2)
                                      f.Close()
                                  End Sub))
        Assert.Equal(cGroup, CLng(cFrom))
        Assert.Contains("Must specify a Group before saving record", Messages)
        Assert.Equal(1L, Exec("SELECT COUNT(*) FROM grouplink WHERE GroupID = @p0 AND GroupJoinID = @p1", cGroup, cTop))
        Assert.Equal(Name(cTop), String.Join("|", cJoined))
    End Sub

    <Fact>
    Public Sub AddGroupToUserRefusesAnEmptyChoiceAndSavesTheGroupPicked()
        LoginAs(AccSecurity)
        Dim cGroup As Long = NewGroup(AccView), cPerson As Long = NewPerson()
        Dim cFor As Object = Nothing
        ' As EditPerson's Add Group button opens it.
        OnUi(Sub() ReopenDialog("AddGroupToUser", cPerson.ToString, True),
             OnForm(Of AddGroupToUser)(Sub(f)
                                           ' UserID comes preset to the person passed to
                                           ' ReopenDialog; OK with no group chosen is expected to
                                           ' be refused.
                                           cFor = f.UserID.SelectedValue
                                           f.OkB.PerformClick()
                                       End Sub),
             Answer("Yes"), Answer("OK"),
             OnForm(Of AddGroupToUser)(Sub(f)
                                           Pick(f.GroupJoinID, cGroup)
                                           f.ApplyB.PerformClick()
                                       End Sub),
             Answer("OK"))
        Assert.Contains("Must specify a Group before saving record", Messages)
        Assert.Equal(cPerson, CLng(cFor))
        Assert.Equal(1L, Exec("SELECT COUNT(*) FROM grouplink WHERE UserID = @p0 AND GroupJoinID = @p1", cPerson, cGroup))
    End Sub

    <Fact>
    Public Sub RightsAtLoginComeThroughJoinedGroupsThatAreEnabled()
        Dim cName As String = Tag("u")
        Dim cID As Long = NewUser(cName, "secret1", AccView)
        ' NewUser leaves the user linked to a group of its own; that group's ID is where the chain
        ' built below starts.
        Dim cOwn As Long = CLng(Cell("SELECT GroupJoinID FROM grouplink WHERE UserID = @p0", cID))
        Dim cMid As Long = NewGroup(0), cEdit As Long = NewGroup(AccModify), cOff As Long = NewGroup(AccSecurity, False)
        ' The three links are cOwn into cMid, cMid into cEdit, and cOwn into cOff. The modify
        ' right lies two hops away through cMid, which has no rights of its own, and the security
        ' right comes only from the disabled cOff; the test expects the first to be granted and
        ' the second not.
        Exec("INSERT INTO grouplink (GroupID, GroupJoinID) VALUES (@p0, @p1), (@p1, @p2), (@p0, @p3)", cOwn, cMid, cEdit, cOff)
        CurrentUser.NewLogin()
        ' 0S is the result these tests expect from a good login; 1S and 2S appear later for
        ' refused ones.
        Assert.Equal(0S, CurrentUser.Authenticate(cName, "secret1"))
        Assert.True(CurrentUser.IsAuthorized(AccModify))
        Assert.False(CurrentUser.IsAuthorized(AccSecurity))
    End Sub

    <Fact>
    Public Sub WithoutTheSecurityRightNeitherSecurityFolderNorLoginTabIsShown()
        ' One pass without AccSecurity and one with it, each with its own new user.
        For Each cLevel As Long In {AccView, AccView Or AccSecurity}
            Dim cName As String = Tag("u")
            Dim cID As Long = NewUser(cName, "secret1", cLevel)
            Dim cFolder, cTab As Boolean
            OnUi(Sub() Forms.Main.Show(), TypeLogin(cName, "secret1"),
                 OnForm(Of Main)(Sub(f)
                                     ' Only the children of the tree's first node are searched for
                                     ' a node titled "Security groups".
                                     cFolder = f.MenuTree.Nodes(0).Nodes.Cast(Of TreeNode)().Any(Function(n) n.Text = "Security groups")
                                     ' Opens the user's own EditPerson from Main, so the tab check
                                     ' sees the dialog as this login would.
                                     ReopenDialog("EditPerson", cID.ToString, False)
                                 End Sub),
                 OnForm(Of EditPerson)(Sub(f) cTab = f.TabControl1.TabPages.Contains(f.Tab3)))
            ' Folder and tab must both be present exactly when the level includes AccSecurity.
            Assert.Equal(cLevel <> AccView, cFolder)
            Assert.Equal(cLevel <> AccView, cTab)
        Next
    End Sub

    <Fact>
    Public Sub ALockLastsThirtyMinutesAndADisabledLoginIsRefused()
        Dim cName As String = Tag("u")
        Dim cID As Long = NewUser(cName, "secret1", AccView)
        ' 29 minutes ago lies inside the thirty-minute lock, so 2S is expected.
        Exec("UPDATE people SET Locked = 1, LockDate = @p0 WHERE RecID = @p1", Date.Now.AddMinutes(-29), cID)
        CurrentUser.NewLogin()
        Assert.Equal(2S, CurrentUser.Authenticate(cName, "secret1"))
        ' 31 minutes ago is past the limit; the same Authenticate then succeeds and is expected to
        ' clear Locked.
        Exec("UPDATE people SET LockDate = @p0 WHERE RecID = @p1", Date.Now.AddMinutes(-31), cID)
        Assert.Equal(0S, CurrentUser.Authenticate(cName, "secret1"))
        Assert.False(CBool(Cell("SELECT Locked FROM people WHERE RecID = @p0", cID)))
        ' Locked ticked in EditPerson leaves no LockDate: the login counts the lock from today.
        Exec("UPDATE people SET Locked = 1, LockDate = NULL WHERE RecID = @p0", cID)
        CurrentUser.NewLogin()
        ' Because the lock is counted from the start of today, whether thirty minutes have passed
        ' depends on the time of day the test runs, so either 0S or 2S is accepted.
        Assert.Contains(CurrentUser.Authenticate(cName, "secret1"), {0S, 2S})
        Exec("UPDATE people SET LoginEnabled = 0 WHERE RecID = @p0", cID)
        CurrentUser.NewLogin()
        ' A disabled login gives 1S and leaves the user unauthenticated even with the right
        ' password.
        Assert.Equal(1S, CurrentUser.Authenticate(cName, "secret1"))
        Assert.False(CurrentUser.Authenticated)
    End Sub

    <Fact>
    Public Sub UserInfoShowsAndSavesTheUsersOwnNameEmailAndPhone()
        Dim cID As Long = LoginAs(AccView)
        Exec("UPDATE people SET Email = 'a@b.org', HPhone = '555-0101' WHERE RecID = @p0", cID)
        Dim cOld As String = CStr(Cell("SELECT UserName FROM people WHERE RecID = @p0", cID))
        Dim cNew As String = Tag("n")
        Dim cShown As String = ""
        OnUi(Sub() ReopenDialog("UserInfo", "", True),
             OnForm(Of UserInfo)(Sub(f)
                                     ' The boxes are read before any typing, showing the dialog
                                     ' loaded the signed-in user's own row.
                                     cShown = f.UserName.Text & " " & f.Email.Text & " " & f.HPhone.Text
                                     Type(f.UserName, cNew)
                                     Type(f.Email, "c@d.org")
                                     Type(f.HPhone, "555-0102")
                                     f.ApplyB.Select()
                                     f.ApplyB.PerformClick()
                                 End Sub),
             Answer("OK"), OnForm(Of UserInfo)(Sub(f) f.Close()))
        Assert.Equal(cOld & " a@b.org 555-0101", cShown)
        ' CONCAT_WS joins the three columns with single spaces, which gives the same shape as the
        ' expected string.
        Assert.Equal(cNew & " c@d.org 555-0102", CStr(Cell("SELECT CONCAT_WS(' ', UserName, Email, HPhone) FROM people WHERE RecID = @p0", cID)))
        ' The new name must also reach CurrentUser, not only the database.
        Assert.Equal(cNew, CurrentUser.UserName)
    End Sub

    <Fact>
    Public Sub PwdChangeFromUserInfoAnswersEachMistakeAndSavesAGoodChange()
        Dim cName As String = Tag("u")
        NewUser(cName, "secret1", AccView)
        CurrentUser.NewLogin()
        ' Logs in directly, without the login form, so UserInfo opens for this user.
        CurrentUser.Authenticate(cName, "secret1")
        Dim cInfo As New List(Of String)
        Dim cLeft As String = ""
        OnUi(Sub() ReopenDialog("UserInfo", "", True),
             OnForm(Of UserInfo)(Sub(f) f.ChangePwd.PerformClick()),
             OnForm(Of PwdChange)(Sub(f)
                                      ' Each of the four tries breaks one rule in the same open
                                      ' dialog. "short" has five characters, fewer than six; the
                                      ' verify box then differs; then the new password equals the
                                      ' current one; "wrong11" is long enough and matched, so only
                                      ' the current-password check can fail. The expected answers
                                      ' are listed in this order.
                                      cInfo.Add(TryPwd(f, "secret1", "short", "short"))
                                      cInfo.Add(TryPwd(f, "secret1", "secret2", "secret3"))
                                      cInfo.Add(TryPwd(f, "secret1", "secret1", "secret1"))
                                      cInfo.Add(TryPwd(f, "wrong11", "secret2", "secret2"))
                                      ' The fifth try obeys every rule; it ends with a message
                                      ' box, answered OK next, whose text must be "Your password
                                      ' has been changed.".
                                      TryPwd(f, "secret1", "secret2", "secret2")
                                  End Sub),
             Answer("OK"),
             OnForm(Of UserInfo)(Sub(f) f.ChangePwd.PerformClick()),
             OnForm(Of PwdChange)(Sub(f)
                                      ' The result equals "False" only when all three boxes are
                                      ' empty and the answer line is hidden.
                                      cLeft = f.Cpwd.Text & f.NPwd.Text & f.VPwd.Text & f.InfoLab.Visible
                                      f.Close()
                                  End Sub),
             OnForm(Of UserInfo)(Sub(f) f.Close()))
        ' Opened again, the dialog starts blank.
        Assert.Equal("False", cLeft)
        Assert.Equal("New password too short. Must be at least 6 characters.|" &
                     "Verified password did not match. Re-enter new password.|" &
                     "New password must be different than current password.|" &
                     "Incorrect current password. Try again.", String.Join("|", cInfo))
        Assert.Equal("Your password has been changed.", Messages.Last())
        CurrentUser.NewLogin()
        ' After the change, the old password is refused with 1S, the same code a disabled login
        ' gives.
        Assert.Equal(1S, CurrentUser.Authenticate(cName, "secret1"))
        Assert.Equal(0S, CurrentUser.Authenticate(cName, "secret2"))
    End Sub

    <Fact>
    Public Sub PwdChangeIsForcedAtFirstLoginAndClearsTheFlag()
        Dim cName As String = Tag("u")
        Dim cID As Long = NewUser(cName, "secret1", AccView)
        ' With PwdChangeLogin set, the next login is expected to demand a password change.
        Exec("UPDATE people SET PwdChangeLogin = 1 WHERE RecID = @p0", cID)
        ' Cancelled, the change ends the program before Main is shown.
        Dim cShown As Boolean = True
        OnUi(Sub()
                 Dim cMain As Main = Forms.Main
                 cMain.Show()
                 ' This is read after Show returns; for the expected False, the login, the
                 ' answered box and the cancelled change must all have run inside Show, leaving
                 ' the form disposed or hidden.
                 cShown = Not cMain.IsDisposed AndAlso cMain.Visible
             End Sub, TypeLogin(cName, "secret1"), Answer("OK"), OnForm(Of PwdChange)(Sub(f) f.Cancel_Button.PerformClick()))
        Assert.False(cShown)
        ' The second run completes the change, after which Main is expected to load and the flag
        ' to be cleared.
        OnUi(Sub() Forms.Main.Show(), TypeLogin(cName, "secret1"), Answer("OK"),
             OnForm(Of PwdChange)(Sub(f) TryPwd(f, "secret1", "secret2", "secret2")),
             Answer("OK"), OnForm(Of Main)(Sub(f) f.Refresh(), Function(f) f.L1.DataSource IsNot Nothing))
        Assert.Equal("Your password has been changed.", Messages.Last())
        Assert.False(CBool(Cell("SELECT PwdChangeLogin FROM people WHERE RecID = @p0", cID)))
        CurrentUser.NewLogin()
        ' Only the new password is expected to work now.
        Assert.Equal(0S, CurrentUser.Authenticate(cName, "secret2"))
    End Sub
End Class
