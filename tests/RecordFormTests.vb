Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>The record forms of people, parishes, talks and positions, opened as Main opens them.</summary>
Public Class RecordFormTests

    ''' <summary>Logs in a user who may edit, send mail and manage security, with an email address of his own.</summary>
    Private Shared Sub LogIn()
        Dim cName As String = Tag("u")
        ' The rights are bit flags combined with Or. NewUser's result is used as a people RecID,
        ' so the account's own email lives on its person row, which SendMail needs.
        Dim cID As Long = NewUser(cName, "secret1", AccEnter Or AccModify Or AccSecurity)
        Exec("UPDATE people SET Email = 'me@example.org' WHERE RecID = @p0", cID)
        ' NewLogin resets CurrentUser before signing in. Authenticate returns 0S on success, and
        ' the assert requires that value.
        CurrentUser.NewLogin()
        Assert.Equal(0S, CurrentUser.Authenticate(cName, "secret1"))
    End Sub

    ''' <summary>Raises a control's event (Validated, DoubleClick, CellClick...) as a user's act would.</summary>
    Private Shared Sub Raise(cOb As Control, cEvent As String, cArgs As EventArgs)
        ' "On" is prefixed to the event name, so "DoubleClick" calls OnDoubleClick. cArgs must
        ' have the type that raiser takes, for example DataGridViewCellEventArgs for CellClick.
        ' Exceptions thrown by the raiser come wrapped in TargetInvocationException.
        cOb.GetType().GetMethod("On" & cEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cOb, {cArgs})
    End Sub

    ''' <summary>Types cValue into a text box and leaves it.</summary>
    Private Shared Sub TypeIn(cBox As Control, cValue As String)
        ' Setting Text alone does not leave the box. Validated is raised after it, so whatever the
        ' form does when the box is left also runs.
        cBox.Text = cValue
        Raise(cBox, "Validated", EventArgs.Empty)
    End Sub

    Private Shared Function Find(f As Form, cName As String) As Control
        ' The search goes through nested containers such as tab pages. Index 0 takes the first
        ' match and throws IndexOutOfRangeException when none is found.
        Return f.Controls.Find(cName, True)(0)
    End Function

    ''' <summary>A step that acts on the open form named cForm.</summary>
    Private Shared Function OnNamed(cForm As String, cAct As Action(Of Form)) As Func(Of Form, Boolean)
        ' OnForm(Of Form) accepts any form, and the predicate narrows it by Name. This lets Theory
        ' rows name their forms as strings.
        Return OnForm(Of Form)(cAct, Function(f) f.Name = cForm)
    End Function

    <Fact>
    Public Sub NewPersonSavedWithAPasswordCanLogInWithIt()
        LogIn()
        Dim cName As String = Tag("n")
        ' An empty ID opens EditPerson on a new record, the same form Main's New button opens.
        OnUi(Sub() ReopenDialog("EditPerson", "", True),
             OnForm(Of EditPerson)(Sub(f)
                                       TypeIn(f.FName, "Nell")
                                       TypeIn(f.LName, cName)
                                       TypeIn(f.UserName, cName)
                                       f.LoginEnabled.Checked = True
                                       ' Checking the box through code does not leave it, so
                                       ' Validated is raised by hand, as TypeIn does for text
                                       ' boxes.
                                       Raise(f.LoginEnabled, "Validated", EventArgs.Empty)
                                       TypeIn(f.nPwd, "nellpw1")
                                       ' Two messages are expected after Apply, and the last of
                                       ' them must report the save. Cancel then closes the form.
                                       f.ApplyB.PerformClick()
                                   End Sub),
             Answer("OK"), Answer("OK"),
             OnForm(Of EditPerson)(Sub(f) f.CancelB.PerformClick()))
        Assert.Contains("successfully saved", Messages.Last())
        ' Here Exec's result is the count of rows matching the new last name with Status 1.
        Assert.Equal(1L, Exec("SELECT COUNT(*) FROM people WHERE LName = @p0 AND Status = 1", cName))
        ' A fresh login with the typed password shows that Apply stored a password the login code
        ' accepts.
        CurrentUser.NewLogin()
        Assert.Equal(0S, CurrentUser.Authenticate(cName, "nellpw1"))
    End Sub

    <Fact>
    Public Sub PersonChangedAndClosedWithYesIsSavedAndShownOnReopen()
        LogIn()
        Dim cID As Long = Exec("INSERT INTO people (FName, LName, Gender) VALUES ('Ann', @p0, 2)", Tag("p"))
        Dim cApply As Boolean
        OnUi(Sub() ReopenDialog("EditPerson", cID.ToString, True),
             OnForm(Of EditPerson)(Sub(f)
                                       ' EditB unlocks the saved record so the boxes can be
                                       ' changed.
                                       f.EditB.PerformClick()
                                       TypeIn(f.City, "Ogdenville")
                                       TypeIn(f.Zip, "12345-6789-0123-4567")   ' too long for the column: this save fails
                                       ' Read before saving: typing into an opened record must
                                       ' enable Apply.
                                       cApply = f.ApplyB.Enabled
                                       ' OK with unsaved changes is answered Yes, and the failing
                                       ' save's message is answered OK. The next step still finds
                                       ' EditPerson open, so the form stays open after a failed
                                       ' save.
                                       f.OkB.PerformClick()
                                   End Sub),
             Answer("Yes"), Answer("OK"),
             OnForm(Of EditPerson)(Sub(f)
                                       ' With a Zip that fits, the same OK, Yes, OK sequence saves
                                       ' both City and Zip.
                                       TypeIn(f.Zip, "49007")
                                       f.OkB.PerformClick()
                                   End Sub),
             Answer("Yes"), Answer("OK"))
        Assert.True(cApply)
        ' CONCAT_WS joins the two columns with a space, so one value checks both the City and the
        ' Zip.
        Assert.Equal("Ogdenville 49007", Cell("SELECT CONCAT_WS(' ', City, Zip) FROM people WHERE RecID = @p0", cID))
        Dim cCity As String = "", cGender As Object = Nothing
        OnUi(Sub() ReopenDialog("EditPerson", cID.ToString, True),
             OnForm(Of EditPerson)(Sub(f)
                                       cCity = f.City.Text
                                       ' Gender 2 was inserted, so a SelectedValue of 2 shows that
                                       ' reopening binds the combo to the stored value.
                                       cGender = f.Gender.SelectedValue
                                       f.CancelB.PerformClick()
                                   End Sub))
        Assert.Equal("Ogdenville", cCity)
        Assert.Equal(2L, CLng(cGender))
    End Sub

    ''' <summary>A person with a parish, a position served, a candidacy, a talk given and a group.</summary>
    Private Shared Function NewHistory() As Dictionary(Of String, Long)
        ' Each key names the form its ID opens, so the Theory's cForm and cNext index this
        ' dictionary directly. "Link" is the grouplink row that the X-column test removes.
        Dim d As New Dictionary(Of String, Long)
        d("EditParish") = Exec("INSERT INTO parishlist (ParishName) VALUES (@p0)", Tag("par"))
        d("EditPerson") = Exec("INSERT INTO people (FName, LName, Gender, ParishID, Email) VALUES ('Pat', @p0, 1, @p1, 'pat@example.org')", Tag("p"), d("EditParish"))
        Dim w1 As Long = Exec("INSERT INTO weekends (Description, DateStart) VALUES (@p0, '2026-01-02')", Tag("w"))
        Dim w2 As Long = Exec("INSERT INTO weekends (Description, DateStart) VALUES (@p0, '2026-02-02')", Tag("w"))
        d("EditTalk") = Exec("INSERT INTO talks (Talk) VALUES (@p0)", Tag("t"))
        d("EditPosition") = Exec("INSERT INTO positions (PositionName) VALUES (@p0)", Tag("q"))
        d("EditServed") = Exec("INSERT INTO weekendpositions (WeekendID, PersonID, PositionID) VALUES (@p0, @p1, @p2)", w1, d("EditPerson"), d("EditPosition"))
        ' The ID of this second weekend link on w2 is not kept, because the lists' first rows are
        ' expected to open the w1 records stored in d.
        Exec("INSERT INTO weekendpositions (WeekendID, PersonID, PositionID) VALUES (@p0, @p1, 13)", w2, d("EditPerson"))
        d("EditTalkG") = Exec("INSERT INTO talklink (WeekendID, PersonID, TalkID) VALUES (@p0, @p1, @p2)", w1, d("EditPerson"), d("EditTalk"))
        d("EditGroup") = Exec("INSERT INTO groupings (GroupName, GroupLevel) VALUES (@p0, 1)", Tag("g"))
        d("Link") = Exec("INSERT INTO grouplink (UserID, GroupJoinID) VALUES (@p0, @p1)", d("EditPerson"), d("EditGroup"))
        Return d
    End Function

    <Theory>
    <InlineData("EditPerson", 1, "L1", "EditServed")>
    <InlineData("EditPerson", 1, "L2", "EditTalkG")>
    <InlineData("EditPerson", 2, "L3", "EditGroup")>
    <InlineData("EditParish", 1, "L1", "EditPerson")>
    <InlineData("EditTalk", 1, "L1", "EditTalkG")>
    <InlineData("EditPosition", 1, "L1", "EditServed")>
    Public Sub ListRowOpensTheRecordBehindIt(cForm As String, cTab As Integer, cList As String, cNext As String)
        LogIn()
        Dim d As Dictionary(Of String, Long) = NewHistory()
        Dim cText As String = ""
        OnUi(Sub() ReopenDialog(cForm, d(cForm).ToString, True),
             OnNamed(cForm, Sub(f)
                                ' The tab holding cList is selected first, and the grid is then
                                ' looked up by name.
                                CType(Find(f, "TabControl1"), TabControl).SelectedIndex = cTab
                                Dim cGrid As DataGridView = Find(f, cList)
                                cGrid.CurrentCell = Nothing       ' no row: nothing opens
                                Raise(cGrid, "DoubleClick", EventArgs.Empty)
                                ' The first row's FMT1 cell is made current, so the second
                                ' double-click opens that row's record.
                                cGrid.CurrentCell = cGrid.Rows(0).Cells(cList & "_FMT1")
                                Raise(cGrid, "DoubleClick", EventArgs.Empty)
                            End Sub),
             OnNamed(cNext, Sub(f)
                                cText = f.Text
                                ' The opened form is closed here and the original form is closed
                                ' in the next step, so no form is left open.
                                f.Close()
                            End Sub),
             OnNamed(cForm, Sub(f) f.Close()))
        ' The ID must follow "# " and be followed by a space or the end of the caption. This way
        ' ID 42 does not match a caption "# 421".
        Assert.Matches("# " & d(cNext) & "( |$)", cText)
    End Sub

    <Fact>
    Public Sub GroupXColumnRemovesTheMembershipAfterASave()
        LogIn()
        Dim d As Dictionary(Of String, Long) = NewHistory()
        Dim cRows As Integer = -1
        Dim cErr As Exception = Nothing
        OnUi(Sub() ReopenDialog("EditPerson", d("EditPerson").ToString, True),
             OnForm(Of EditPerson)(Sub(f)
                                       ' Saving first clears any pending changes, so the removal's
                                       ' prompts are the only ones answered below.
                                       f.EditB.PerformClick()
                                       TypeIn(f.Zip, "49007")
                                       f.ApplyB.PerformClick()
                                   End Sub),
             Answer("OK"),
             OnForm(Of EditPerson)(Sub(f)
                                       f.TabControl1.SelectedIndex = 2
                                       f.L3.CurrentCell = f.L3.Rows(0).Cells("L3_FMT1")
                                       ' A click on the X column's header (row -1), handed to the handler as .NET raises it, removes nothing.
                                       GetType(EditPerson).GetMethod("GetButtonID", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.L3, New DataGridViewCellEventArgs(5, -1)})
                                   End Sub),
             OnForm(Of EditPerson)(Sub(f)
                                       Try
                                           ' Column 5 of row 0 is clicked; per the test's name,
                                           ' this is the X column. The raiser's exception would
                                           ' arrive wrapped, so InnerException keeps the handler's
                                           ' own exception for the Null assert.
                                           Raise(f.L3, "CellClick", New DataGridViewCellEventArgs(5, 0))
                                       Catch ex As Exception
                                           cErr = ex.InnerException
                                       End Try
                                   End Sub),
             Answer("Yes"), Answer("OK"),
             OnForm(Of EditPerson)(Sub(f)
                                       ' After Yes and OK, the membership list must be empty, and
                                       ' the grouplink row must be gone from the table.
                                       cRows = f.L3.Rows.Count
                                       f.Close()
                                   End Sub))
        Assert.Null(cErr)
        Assert.Equal(0, cRows)
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM grouplink WHERE LinkID = @p0", d("Link")))
        ' The Zip saved before the removal must be unchanged.
        Assert.Equal("49007", Cell("SELECT Zip FROM people WHERE RecID = @p0", d("EditPerson")))
    End Sub

    <Fact>
    Public Sub AddGroupJoinsThePersonToTheChosenGroup()
        LogIn()
        Dim cID As Long = Exec("INSERT INTO people (FName, LName) VALUES ('Al', @p0)", Tag("p"))
        Dim cGroup As String = Tag("g")
        Dim gID As Long = Exec("INSERT INTO groupings (GroupName, GroupLevel) VALUES (@p0, 1)", cGroup)
        Dim cShown As String = ""
        OnUi(Sub() ReopenDialog("EditPerson", cID.ToString, True),
             OnForm(Of EditPerson)(Sub(f)
                                       f.TabControl1.SelectedIndex = 2
                                       f.AddGroupB.PerformClick()
                                   End Sub),
             OnForm(Of AddGroupToUser)(Sub(f)
                                           ' FindStringExact returns the index of the group's
                                           ' exact name, or -1 if it is not listed.
                                           f.GroupJoinID.SelectedIndex = f.GroupJoinID.FindStringExact(cGroup)
                                           ' Validated is raised because setting SelectedIndex in
                                           ' code does not leave the combo.
                                           Raise(f.GroupJoinID, "Validated", EventArgs.Empty)
                                           f.ApplyB.PerformClick()
                                       End Sub),
             Answer("OK"),
             OnForm(Of EditPerson)(Sub(f)
                                       ' The group list is read after the add is confirmed, and
                                       ' its first row must show the new group.
                                       cShown = CStr(f.L3.Rows(0).Cells("L3_FMT1").Value)
                                       f.Close()
                                   End Sub))
        Assert.Equal(1L, Exec("SELECT COUNT(*) FROM grouplink WHERE UserID = @p0 AND GroupJoinID = @p1", cID, gID))
        Assert.Equal(cGroup, cShown)
    End Sub

    <Fact>
    Public Sub EmailButtonOpensSendMailToThePersonsAddress()
        LogIn()
        Dim d As Dictionary(Of String, Long) = NewHistory()
        Dim cTo As String = ""
        OnUi(Sub() ReopenDialog("EditPerson", d("EditPerson").ToString, True),
             OnForm(Of EditPerson)(Sub(f) f.EmailB.PerformClick()),
             OnForm(Of SendMail)(Sub(f)
                                     cTo = f.ToAdd.Text
                                     f.Cancel_Button.PerformClick()
                                 End Sub),
             OnForm(Of EditPerson)(Sub(f) f.Close()))
        Assert.Equal("pat@example.org", cTo)
    End Sub

    ''' <summary>New records from Main's New buttons; cCheck reads the default the database gives the row.</summary>
    <Theory>
    <InlineData("EditParish", "ParishName", "SELECT Orlando + 0 FROM parishlist WHERE ParishName = @p0", 1)>
    <InlineData("EditTalk", "Talk", "SELECT Active + 0 FROM talks WHERE Talk = @p0", 1)>
    <InlineData("EditPosition", "PositionName", "SELECT ImageID FROM positions WHERE PositionName = @p0", 20)>
    Public Sub NewRecordIsSavedWithItsDefaults(cForm As String, cBox As String, cCheck As String, cDefault As Long)
        LogIn()
        Dim cName As String = Tag("n")
        OnUi(Sub() ReopenDialog(cForm, "", True),
             OnNamed(cForm, Sub(f)
                                ' An empty name followed by OK and Yes must refuse the save. That
                                ' refusal is the second-to-last message checked below, and the
                                ' form stays open.
                                TypeIn(Find(f, cBox), "")
                                CType(Find(f, "OkB"), Button).PerformClick()
                            End Sub),
             Answer("Yes"), Answer("OK"),
             OnNamed(cForm, Sub(f)
                                ' With a name typed in, Apply saves the new record, and its OK is
                                ' the last message.
                                TypeIn(Find(f, cBox), cName)
                                CType(Find(f, "ApplyB"), Button).PerformClick()
                            End Sub),
             Answer("OK"), OnNamed(cForm, Sub(f) f.Close()))
        ' "+ 0" turns a bit column into a number, so it compares with cDefault as a Long.
        Assert.Equal(cDefault, Exec(cCheck, cName))
        ' The refusal is second to last because the later save adds one more message.
        Assert.Equal("Must specify a Name before saving record", Messages(Messages.Count - 2))
    End Sub

    <Theory>
    <InlineData("EditParish", "ParishName")>
    <InlineData("EditPosition", "PositionName")>
    Public Sub WithoutTheEditRightANewRecordOpensLocked(cForm As String, cBox As String)
        LoginAs(AccView)
        Dim cLocked As Boolean
        OnUi(Sub() ReopenDialog(cForm, "", True),
             OnNamed(cForm, Sub(f)
                                ' Only AccView is held, so the name box of a new record must be
                                ' read-only.
                                cLocked = CType(Find(f, cBox), TextBox).ReadOnly
                                f.Close()
                            End Sub))
        Assert.True(cLocked)
    End Sub

    <Theory>
    <InlineData("EditParish", "INSERT INTO parishlist (ParishName) VALUES (@p0)", "SELECT Area FROM parishlist WHERE ID = @p0", "Area")>
    <InlineData("EditTalk", "INSERT INTO talks (Talk) VALUES (@p0)", "SELECT Description FROM talks WHERE TalkID = @p0", "Description")>
    <InlineData("EditPosition", "INSERT INTO positions (PositionName) VALUES (@p0)", "SELECT Description FROM positions WHERE PositionID = @p0", "Description")>
    Public Sub EditOfASavedRecordEnablesSaveAndStoresIt(cForm As String, cInsert As String, cCheck As String, cBox As String)
        LogIn()
        Dim cID As Long = Exec(cInsert, Tag("r"))
        Dim cApply As Boolean
        OnUi(Sub() ReopenDialog(cForm, cID.ToString, True),
             OnNamed(cForm, Sub(f)
                                CType(Find(f, "EditB"), Button).PerformClick()
                                ' cBox names both the text box and the column that cCheck reads.
                                TypeIn(Find(f, cBox), "changed")
                                ' Read before saving: a change to an opened record must enable
                                ' Apply.
                                cApply = Find(f, "ApplyB").Enabled
                                CType(Find(f, "ApplyB"), Button).PerformClick()
                            End Sub),
             Answer("OK"), OnNamed(cForm, Sub(f) f.Close()))
        Assert.True(cApply)
        ' Cell returns the stored column value for cID, which must be the typed text.
        Assert.Equal("changed", Cell(cCheck, cID))
    End Sub
End Class
