''' <summary>
''' The assignment and table forms: EditServed (a position assignment), EditTalkG (a talk assignment),
''' EditTable (a weekend's table and its members) and EditTableL (a table member), opened as the
''' program opens them, on rows each test puts in the database.
''' </summary>
Public Class AssignmentFormTests

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test runs logged in with the enter,
    ''' modify and delete rights combined as bit flags.
    ''' </summary>
    Public Sub New()
        LoginAs(AccEnter Or AccModify Or AccDelete)
    End Sub

    ''' <summary>
    ''' Returns what Exec gives for the insert, which the tests use as the new person's ID;
    ''' Tag(cTag) supplies the last name.
    ''' </summary>
    Private Shared Function Person(cTag As String) As Long
        Return Exec("INSERT INTO people (FName, LName, Gender) VALUES ('T', @p0, 1)", Tag(cTag))
    End Function

    ''' <summary>
    ''' Each weekend gets a Tag-made description and the same start date.
    ''' </summary>
    Private Shared Function Weekend() As Long
        Return Exec("INSERT INTO weekends (Description, DateStart) VALUES (@p0, '2027-05-07')", Tag("W"))
    End Function

    ''' <summary>
    ''' Returns the new weekendpositions row's ID, which EditServed is opened with and which the
    ''' asserts query as ServedID.
    ''' </summary>
    Private Shared Function Served(cWk As Long, cPerson As Long, cPos As Long) As Long
        Return Exec("INSERT INTO weekendpositions (WeekendID, PersonID, PositionID) VALUES (@p0, @p1, @p2)", cWk, cPerson, cPos)
    End Function

    ''' <summary>
    ''' Returns the new tblassignment row's ID. It is matched later as AttableID and as the F_ID
    ''' cell of EditTable's list.
    ''' </summary>
    Private Shared Function Member(cTable As Long, cPerson As Long) As Long
        Return Exec("INSERT INTO tblassignment (WeTableID, RecID) VALUES (@p0, @p1)", cTable, cPerson)
    End Function

    ''' <summary>Raises the Validated event, as leaving the control does.</summary>
    Private Shared Sub Leave(cCtl As Control)
        ' OnValidated is protected, so reflection is how it is run from outside. Pick and the text
        ' edits call this after setting a value, so the form's Validated handling runs as if the
        ' user had moved away.
        GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cCtl, {EventArgs.Empty})
    End Sub

    Private Shared Sub Pick(cCombo As ComboBox, cID As Long)
        ' CInt matches the Integer values the combo boxes hold, as the asserts comparing
        ' SelectedValue with CInt show.
        cCombo.SelectedValue = CInt(cID)
        Leave(cCombo)
    End Sub

    ''' <summary>Raises a protected event of a control (OnDoubleClick, OnDragDrop, ...).</summary>
    Private Shared Sub Raise(cCtl As Control, cName As String, cArgs As EventArgs)
        ' cName must be the exact name of a protected Control method taking one EventArgs.
        ' Otherwise GetMethod returns Nothing and the Invoke call fails.
        GetType(Control).GetMethod(cName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cCtl, {cArgs})
    End Sub

    ''' <summary>A right-click as the window system delivers it: button down and up, then the context-menu message.</summary>
    Private Shared Sub RightClick(cCtl As Control, cAt As Drawing.Point)
        ' WndProc is looked up once and fed the three messages in order. The button messages carry
        ' the point in client coordinates, and the context-menu message carries it in screen
        ' coordinates.
        Dim cWndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim cScreen = cCtl.PointToScreen(cAt)
        ' Each lParam packs Y in the high 16 bits and X in the low ones. For example, the point
        ' (12, 30) gives 30 << 16 Or 12 = 1966092, since the shift binds tighter than Or.
        For Each cMsg In {Message.Create(cCtl.Handle, &H204, New IntPtr(2), New IntPtr(cAt.Y << 16 Or cAt.X)),
                          Message.Create(cCtl.Handle, &H205, IntPtr.Zero, New IntPtr(cAt.Y << 16 Or cAt.X)),
                          Message.Create(cCtl.Handle, &H7B, cCtl.Handle, New IntPtr(cScreen.Y << 16 Or cScreen.X))}
            cWndProc.Invoke(cCtl, {cMsg})
        Next
    End Sub

    ''' <summary>Opens a record's form as a list row does; activating it lets Mono run the steps' timer.</summary>
    Private Shared Sub Open(cForm As String, cID As Long)
        ReopenDialog(cForm, cID.ToString(), False)
        FrmPoint(cForm).Activate()
    End Sub

    Private Shared Function RowOf(cGrid As DataGridView, cID As Long) As DataGridViewRow
        ' First throws when no row has that F_ID, which fails the test instead of acting on a
        ' wrong row.
        Return cGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells("F_ID").Value) = cID)
    End Function

    ''' <summary>On a new record nothing is chosen yet, and its Go buttons open nothing.</summary>
    Private Shared Sub GoButtonsOpenNothingOnANew(Of T As Form)(cButtons As Func(Of T, Button()))
        ' Starting at -1 makes the assert fail if the form step never runs.
        Dim cOpened As Integer = -1
        ' An empty ID with True opens the form on a new record, as the tests that create records
        ' do.
        OnUi(Sub() ReopenDialog(GetType(T).Name, "", True),
             OnForm(Of T)(Sub(f)
                              ' Counting open forms before and after the clicks catches any form a
                              ' Go button opens.
                              Dim cBefore As Integer = Application.OpenForms.Count
                              For Each cB As Button In cButtons(f)
                                  cB.PerformClick()
                              Next
                              cOpened = Application.OpenForms.Count - cBefore
                              ' Closing the form here keeps it out of the calling test's later
                              ' steps.
                              f.Close()
                          End Sub))
        Assert.Equal(0, cOpened)
    End Sub

    ' ---- EditServed ----

    <Fact>
    Public Sub NewPositionAssignmentIsSaved()
        Dim cWk = Weekend(), cP = Person("S")
        ' The three picks set person, position 4 and weekend, and each raises Validated the way a
        ' user's choice would.
        OnUi(Sub() ReopenDialog("EditServed", "", True),
             OnForm(Of EditServed)(Sub(f)
                                       Pick(f.PersonID, cP)
                                       Pick(f.PositionID, 4)
                                       Pick(f.WeekendID, cWk)
                                       ' Apply saves and leaves the form open, so after the OK
                                       ' message the last step closes it with Cancel.
                                       f.ApplyB.PerformClick()
                                   End Sub),
             Answer("OK"),
             OnForm(Of EditServed)(Sub(f) f.CancelB.PerformClick()))
        Assert.Equal(1L, Exec("SELECT COUNT(*) FROM weekendpositions WHERE WeekendID = @p0 AND PersonID = @p1 AND PositionID = 4", cWk, cP))
    End Sub

    <Fact>
    Public Sub EditingAPositionAssignmentEnablesSaveAndStoresTheChange()
        Dim cID = Served(Weekend(), Person("S"), 4)
        Dim cSaveOn As Boolean, cShown As String = ""
        OnUi(Sub() Open("EditServed", cID),
             OnForm(Of EditServed)(Sub(f)
                                       ' The title ties the form to the row it was opened on.
                                       cShown = f.Text
                                       f.EditB.PerformClick()
                                       Pick(f.PositionID, 8)
                                       ' Apply is read right after the change and before the
                                       ' click, so the assert shows the change alone enabled it.
                                       cSaveOn = f.ApplyB.Enabled
                                       f.ApplyB.PerformClick()
                                   End Sub),
             Answer("OK"),
             OnForm(Of EditServed)(Sub(f) f.CancelB.PerformClick()))
        Assert.Equal("Weekend Served ID# " & cID, cShown)
        Assert.True(cSaveOn)
        Assert.Equal(8L, Exec("SELECT PositionID FROM weekendpositions WHERE ServedID = @p0", cID))
    End Sub

    <Fact>
    Public Sub ClosingAChangedAssignmentAsksAndSavesOnYes()
        ' The second weekend is made first to give the edit a different weekend to move to.
        Dim cWk2 = Weekend()
        Dim cID = Served(Weekend(), Person("S"), 4)
        OnUi(Sub() Open("EditServed", cID),
             OnForm(Of EditServed)(Sub(f)
                                       f.EditB.PerformClick()
                                       Pick(f.WeekendID, cWk2)
                                       ' OK on a changed record asks to save. Yes saves, and a
                                       ' message follows that OK answers, which is why the
                                       ' question is the second-last message.
                                       f.OkB.PerformClick()
                                   End Sub),
             Answer("Yes"), Answer("OK"))
        Assert.Contains("Do you want to save the changes?", Messages(Messages.Count - 2))
        Assert.Equal(cWk2, Exec("SELECT WeekendID FROM weekendpositions WHERE ServedID = @p0", cID))
        ' After saving on close, the form must no longer be loaded.
        Assert.False(IsLoaded("EditServed"))
    End Sub

    <Fact>
    Public Sub DeletingAPositionAssignmentRemovesIt()
        Dim cID = Served(Weekend(), Person("S"), 4)
        ' Delete asks for confirmation; Yes deletes, and OK answers the message after it.
        OnUi(Sub() Open("EditServed", cID),
             OnForm(Of EditServed)(Sub(f) f.DeleteB.PerformClick()),
             Answer("Yes"), Answer("OK"))
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM weekendpositions WHERE ServedID = @p0", cID))
    End Sub

    <Fact>
    Public Sub PositionAssignmentGoToButtonsOpenWeekendPersonAndPosition()
        Dim cWk = Weekend(), cP = Person("S")
        Dim cID = Served(cWk, cP, 4)
        Dim cOpened As New List(Of String)
        ' First, on a new record, none of the three Go buttons may open a form.
        GoButtonsOpenNothingOnANew(Of EditServed)(Function(f) {f.GoWeekend, f.GoPerson, f.GoPosition})
        ' Each step clicks the next Go button on the EditServed that stays open, chaining Weekend,
        ' Person and Position, so cOpened holds the three titles in that order.
        OnUi(Sub() Open("EditServed", cID),
             OnForm(Of EditServed)(Sub(f) f.GoWeekend.PerformClick()),
             OnForm(Of EditWeekend)(Sub(f)
                                        cOpened.Add(f.Text)
                                        CType(FrmPoint("EditServed"), EditServed).GoPerson.PerformClick()
                                    End Sub),
             OnForm(Of EditPerson)(Sub(f)
                                       cOpened.Add(f.Text)
                                       CType(FrmPoint("EditServed"), EditServed).GoPosition.PerformClick()
                                   End Sub),
             OnForm(Of EditPosition)(Sub(f) cOpened.Add(f.Text)))
        ' Titles are matched by their start, so text after the ID is not checked.
        Assert.StartsWith("Weekend ID# " & cWk, cOpened(0))
        Assert.StartsWith("Cursillista ID# " & cP, cOpened(1))
        Assert.StartsWith("Position ID# 4", cOpened(2))
    End Sub

    ' ---- EditTalkG ----

    <Fact>
    Public Sub NewTalkAssignmentIsSaved()
        Dim cWk = Weekend(), cP = Person("T")
        ' Talk 14 stands in the same place as position 4 in the EditServed test.
        OnUi(Sub() ReopenDialog("EditTalkG", "", True),
             OnForm(Of EditTalkG)(Sub(f)
                                      Pick(f.PersonID, cP)
                                      Pick(f.TalkID, 14)
                                      Pick(f.WeekendID, cWk)
                                      f.ApplyB.PerformClick()
                                  End Sub),
             Answer("OK"),
             OnForm(Of EditTalkG)(Sub(f) f.CancelB.PerformClick()))
        Assert.Equal(1L, Exec("SELECT COUNT(*) FROM talklink WHERE WeekendID = @p0 AND PersonID = @p1 AND TalkID = 14", cWk, cP))
    End Sub

    <Fact>
    Public Sub EditingATalkAssignmentEnablesSaveAndStoresTheChange()
        ' The talk link is inserted directly; its ID is the LinkID queried below.
        Dim cID = Exec("INSERT INTO talklink (WeekendID, PersonID, TalkID) VALUES (@p0, @p1, 14)", Weekend(), Person("T"))
        Dim cSaveOn As Boolean
        OnUi(Sub() Open("EditTalkG", cID),
             OnForm(Of EditTalkG)(Sub(f)
                                      f.EditB.PerformClick()
                                      ' Moving from talk 14 to 17 is the change that must enable
                                      ' Apply.
                                      Pick(f.TalkID, 17)
                                      cSaveOn = f.ApplyB.Enabled
                                      f.ApplyB.PerformClick()
                                  End Sub),
             Answer("OK"))
        Assert.True(cSaveOn)
        Assert.Equal(17L, Exec("SELECT TalkID FROM talklink WHERE LinkID = @p0", cID))
    End Sub

    <Fact>
    Public Sub TalkAssignmentGoToButtonsOpenTalkPersonAndWeekendAndDeleteRemovesIt()
        Dim cWk = Weekend(), cP = Person("T")
        Dim cID = Exec("INSERT INTO talklink (WeekendID, PersonID, TalkID) VALUES (@p0, @p1, 14)", cWk, cP)
        Dim cOpened As New List(Of String)
        ' A function rather than a variable, so each step finds the open EditTalkG by name when it
        ' runs.
        Dim cTalkG = Function() CType(FrmPoint("EditTalkG"), EditTalkG)
        GoButtonsOpenNothingOnANew(Of EditTalkG)(Function(f) {f.GoTalk, f.GoPerson, f.GoWeekend})
        OnUi(Sub() Open("EditTalkG", cID),
             OnForm(Of EditTalkG)(Sub(f) f.GoTalk.PerformClick()),
             OnForm(Of EditTalk)(Sub(f)
                                     ' EditTalk is checked by its Talk box, which for talk 14 must
                                     ' read Faith.
                                     cOpened.Add(CStr(f.Talk.Text))
                                     cTalkG().GoPerson.PerformClick()
                                 End Sub),
             OnForm(Of EditPerson)(Sub(f)
                                       cOpened.Add(f.Text)
                                       cTalkG().GoWeekend.PerformClick()
                                   End Sub),
             OnForm(Of EditWeekend)(Sub(f)
                                        cOpened.Add(f.Text)
                                        ' BeginInvoke queues the Delete click on EditTalkG so it
                                        ' runs after this step returns. Its Yes and OK answers are
                                        ' the next steps.
                                        cTalkG().BeginInvoke(New MethodInvoker(AddressOf cTalkG().DeleteB.PerformClick))
                                    End Sub),
             Answer("Yes"), Answer("OK"))
        Assert.Equal("Faith", cOpened(0))
        Assert.StartsWith("Cursillista ID# " & cP, cOpened(1))
        Assert.StartsWith("Weekend ID# " & cWk, cOpened(2))
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM talklink WHERE LinkID = @p0", cID))
    End Sub

    ' ---- EditTable ----

    <Fact>
    Public Sub TableListsItsMembersAndARowOpensTheMember()
        Dim cWk = Weekend(), cP = Person("M")
        ' A table of the weekend with one member; the list must show exactly that member.
        Dim cT = Exec("INSERT INTO weekendtables (WeekendID, TableNam) VALUES (@p0, 'T1')", cWk)
        Dim cM = Member(cT, cP)
        Dim cRows As New List(Of Long), cMember As String = "", cTable As Object = Nothing
        OnUi(Sub() Open("EditTable", cT),
             OnForm(Of EditTable)(Sub(f)
                                      cRows.AddRange(f.L1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CLng(r.Cells("F_ID").Value)))
                                      ' Setting the current cell picks the row that the
                                      ' double-click then opens.
                                      f.L1.CurrentCell = RowOf(f.L1, cM).Cells("L1_FMT1")
                                      Raise(f.L1, "OnDoubleClick", EventArgs.Empty)
                                  End Sub, Function(f) f.L1.DataSource IsNot Nothing),
             OnForm(Of EditTableL)(Sub(f)
                                       cMember = f.Text
                                       cTable = f.WeTableID.SelectedValue
                                   End Sub))
        Assert.Equal({cM}, cRows.ToArray())
        Assert.Equal("Table Assignment ID# " & cM, cMember)
        ' The member form's table combo must come preset to this table.
        Assert.Equal(CInt(cT), cTable)
    End Sub

    <Fact>
    Public Sub AddOpensANewMemberOfThisTableFromThatWeekendsLeadersAndCandidates()
        ' cLeader and cCand serve this weekend as positions 11 and 13, while cOther serves only
        ' another weekend and must not be offered.
        Dim cWk = Weekend(), cLeader = Person("L"), cCand = Person("C"), cOther = Person("O")
        Served(cWk, cLeader, 11)
        Served(cWk, cCand, 13)
        Served(Weekend(), cOther, 11)
        Dim cT = Exec("INSERT INTO weekendtables (WeekendID, TableNam) VALUES (@p0, 'T1')", cWk)
        Dim cOffered As New List(Of Long), cTable As Object = Nothing, cRows As New List(Of Long)
        OnUi(Sub() Open("EditTable", cT),
             OnForm(Of EditTable)(Sub(f) f.AddPersonB.PerformClick(), Function(f) f.L1.DataSource IsNot Nothing),
             OnForm(Of EditTableL)(Sub(f)
                                       f.GoPerson.PerformClick()     ' no person chosen yet: opens nothing
                                       ' Collects the person IDs the combo offers, read from its
                                       ' data table.
                                       cOffered.AddRange(CType(f.RecID.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CLng(r("ID"))))
                                       cTable = f.WeTableID.SelectedValue
                                       Pick(f.RecID, cCand)
                                       f.ApplyB.PerformClick()
                                   End Sub),
             Answer("OK"),
             OnForm(Of EditTableL)(Sub(f) f.CancelB.PerformClick()),
             OnForm(Of EditTable)(Sub(f) cRows.AddRange(f.L1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CLng(r.Cells("F_ID").Value)))))
        ' Both lists are sorted so that only their members, not their order, are compared.
        Assert.Equal({cCand, cLeader}.OrderBy(Function(x) x), cOffered.OrderBy(Function(x) x))
        Assert.Equal(CInt(cT), cTable)
        ' The new member's ID comes from the database, and after the member form closes the
        ' table's list must show it as its only row.
        Dim cNew = Exec("SELECT AttableID FROM tblassignment WHERE WeTableID = @p0 AND RecID = @p1", cT, cCand)
        Assert.Equal({cNew}, cRows.ToArray())
    End Sub

    <Fact>
    Public Sub MenuTogglesSecretaryAndLeaderAndDeletesTheRightClickedRow()
        Dim cWk = Weekend()
        Dim cT = Exec("INSERT INTO weekendtables (WeekendID, TableNam) VALUES (@p0, 'T1')", cWk)
        Dim cFirst = Member(cT, Person("A")), cSecond = Member(cT, Person("B"))
        ' Right-clicks 5 pixels inside the row's column 1 cell, then clicks the menu item with the
        ' given text.
        Dim cMenu = Sub(f As EditTable, cRow As Long, cItem As String)
                        Dim cR = f.L1.GetCellDisplayRectangle(1, RowOf(f.L1, cRow).Index, False)
                        RightClick(f.L1, New Drawing.Point(cR.X + 5, cR.Y + 5))
                        f.L1.ContextMenuStrip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = cItem).PerformClick()
                    End Sub
        OnUi(Sub() Open("EditTable", cT),
             OnForm(Of EditTable)(Sub(f)
                                      ' The current cell is on the first row while the menu works
                                      ' on the second, so the test shows the menu acts on the
                                      ' right-clicked row.
                                      f.L1.CurrentCell = RowOf(f.L1, cFirst).Cells("L1_FMT1")
                                      cMenu(f, cSecond, "Secretary")
                                      cMenu(f, cSecond, "Table Leader")
                                      ' Delete asks first, and the single Yes answers it; the step
                                      ' waits until both members are listed.
                                      cMenu(f, cFirst, "Delete")
                                  End Sub, Function(f) f.L1.Rows.Count = 2),
             Answer("Yes"))
        ' Both flags, set by two menu clicks on the second member, must read true.
        Assert.Equal({True, True}, {CBool(Cell("SELECT Secretary FROM tblassignment WHERE AttableID = @p0", cSecond)),
                                    CBool(Cell("SELECT TableLeader FROM tblassignment WHERE AttableID = @p0", cSecond))})
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM tblassignment WHERE AttableID = @p0", cFirst))
    End Sub

    <Fact>
    Public Sub DroppedPersonIsAddedToTheTable()
        Dim cWk = Weekend(), cP = Person("D")
        Dim cT = Exec("INSERT INTO weekendtables (WeekendID, TableNam) VALUES (@p0, 'T1')", cWk)
        Dim cEffect As DragDropEffects, cRows As Integer
        OnUi(Sub() Open("EditTable", cT),
             OnForm(Of EditTable)(Sub(f)
                                      ' What Main's drag sets before the drop: the person in its drag slot.
                                      Dim cSrc As Long = GetNewDDHandle()
                                      ddGroup(cSrc).ValueText = cP.ToString()
                                      ddGroup(cSrc).ValueLong = cP
                                      ddControlID = cSrc
                                      ' The menu of the empty list has no row to act on.
                                      RightClick(f.L1, New Drawing.Point(5, 5))
                                      f.L1.ContextMenuStrip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Delete").PerformClick()
                                      ' The arguments allow Copy and start with Effect None, so
                                      ' Copy after DragEnter shows the handler accepted the drag.
                                      Dim cArgs As New DragEventArgs(New DataObject(DataFormats.Text, cP.ToString()), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                                      Raise(f.L1, "OnDragEnter", cArgs)
                                      cEffect = cArgs.Effect
                                      ' The same arguments go to the drop, which must add one
                                      ' member with both flags off and show it as the list's only
                                      ' row.
                                      Raise(f.L1, "OnDragDrop", cArgs)
                                      cRows = f.L1.Rows.Count
                                  End Sub, Function(f) f.L1.DataSource IsNot Nothing))
        Assert.Equal(DragDropEffects.Copy, cEffect)
        Assert.Equal(1L, Exec("SELECT COUNT(*) FROM tblassignment WHERE WeTableID = @p0 AND RecID = @p1 AND Secretary = 0 AND TableLeader = 0", cT, cP))
        Assert.Equal(1, cRows)
    End Sub

    <Fact>
    Public Sub EditingATableNameEnablesSaveAndStoresItAndGoToWeekendOpensIt()
        Dim cWk = Weekend()
        Dim cT = Exec("INSERT INTO weekendtables (WeekendID, TableNam) VALUES (@p0, 'T1')", cWk)
        Dim cSaveOn As Boolean, cOpened As String = ""
        ' A new table with no weekend: Go to weekend opens nothing, and Close with Yes refuses to save it.
        Dim cName As String = Tag("T")
        OnUi(Sub() ReopenDialog("EditTable", "", True),
             OnForm(Of EditTable)(Sub(f)
                                      f.GoWeekend.PerformClick()
                                      f.TableNam.Text = cName
                                      Leave(f.TableNam)
                                      ' OK on the changed new record asks to save. Yes brings the
                                      ' refusal message, answered with OK, and the form stays open
                                      ' until Cancel.
                                      f.OkB.PerformClick()
                                  End Sub),
             Answer("Yes"), Answer("OK"), OnForm(Of EditTable)(Sub(f) f.CancelB.PerformClick()))
        Assert.Equal("Must specify a weekend before saving record", Messages.Last())
        ' No row has the typed name, so nothing was stored.
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM weekendtables WHERE TableNam = @p0", cName))
        ' An existing table is renamed through Edit and Apply, then Go to weekend opens its
        ' weekend.
        OnUi(Sub() Open("EditTable", cT),
             OnForm(Of EditTable)(Sub(f)
                                      f.EditB.PerformClick()
                                      f.TableNam.Text = "Renamed"
                                      Leave(f.TableNam)
                                      cSaveOn = f.ApplyB.Enabled
                                      f.ApplyB.PerformClick()
                                  End Sub),
             Answer("OK"),
             OnForm(Of EditTable)(Sub(f) f.GoWeekend.PerformClick()),
             OnForm(Of EditWeekend)(Sub(f) cOpened = f.Text))
        Assert.True(cSaveOn)
        Assert.Equal("Renamed", Cell("SELECT TableNam FROM weekendtables WHERE WeTableID = @p0", cT))
        Assert.StartsWith("Weekend ID# " & cWk, cOpened)
    End Sub

    <Fact>
    Public Sub AssignmentsAndTablesAddedFromAWeekendTakeThatWeekend()
        Dim cWk = Weekend()
        Dim cTaken As New List(Of Object), cName As String = Tag("T")
        ' Selects the tab first, because PerformClick does nothing for a button that cannot be
        ' selected, as one on a hidden tab page cannot. It then queues the click to run after the
        ' current step.
        Dim cAdd = Sub(cTab As TabPage, cButton As Button)
                       Dim f = CType(FrmPoint("EditWeekend"), EditWeekend)
                       f.TabControl1.SelectedTab = cTab
                       f.BeginInvoke(New MethodInvoker(AddressOf cButton.PerformClick))
                   End Sub
        ' The steps chain three Add buttons of one EditWeekend, closing each form before the next
        ' opens, and record the weekend each new form comes preset with.
        OnUi(Sub() Open("EditWeekend", cWk),
             OnForm(Of EditWeekend)(Sub(f) cAdd(f.Tab2, f.AddTeamB)),
             OnForm(Of EditServed)(Sub(f)
                                       cTaken.Add(f.WeekendID.SelectedValue)
                                       f.CancelB.PerformClick()
                                       Dim w = CType(FrmPoint("EditWeekend"), EditWeekend)
                                       cAdd(w.Tab2, w.AddTalkB)
                                   End Sub),
             OnForm(Of EditTalkG)(Sub(f)
                                      cTaken.Add(f.WeekendID.SelectedValue)
                                      f.CancelB.PerformClick()
                                      Dim w = CType(FrmPoint("EditWeekend"), EditWeekend)
                                      cAdd(w.Tab3, w.AddTableB)
                                  End Sub),
             OnForm(Of EditTable)(Sub(f)
                                      cTaken.Add(f.WeekendID.SelectedValue)
                                      f.TableNam.Text = cName
                                      Leave(f.TableNam)
                                      ' Only the table is saved, so the query below finds it by
                                      ' name along with the weekend it took.
                                      f.ApplyB.PerformClick()
                                  End Sub),
             Answer("OK"),
             OnForm(Of EditTable)(Sub(f) f.CancelB.PerformClick()))
        ' All three forms must come preset with this weekend's ID, as Integer.
        Assert.Equal({CInt(cWk), CInt(cWk), CInt(cWk)}, cTaken.ToArray())
        Assert.Equal(cWk, Exec("SELECT WeekendID FROM weekendtables WHERE TableNam = @p0", cName))
    End Sub

    ' ---- EditTableL ----

    <Fact>
    Public Sub EditingATableMemberEnablesSaveAndStoresTheChange()
        Dim cWk = Weekend(), cP = Person("M")
        ' The person serves this weekend, so the member form can offer them.
        Served(cWk, cP, 13)
        Dim cT = Exec("INSERT INTO weekendtables (WeekendID, TableNam) VALUES (@p0, 'T1')", cWk)
        Dim cM = Member(cT, cP)
        Dim cSaveOn As Boolean
        OnUi(Sub() Open("EditTable", cT),
             OnForm(Of EditTable)(Sub(f)
                                      f.L1.CurrentCell = RowOf(f.L1, cM).Cells("L1_FMT1")
                                      Raise(f.L1, "OnDoubleClick", EventArgs.Empty)
                                  End Sub, Function(f) f.L1.DataSource IsNot Nothing),
             OnForm(Of EditTableL)(Sub(f)
                                       f.EditB.PerformClick()
                                       ' Ticking Secretary and raising Validated is the change
                                       ' that must enable Apply.
                                       f.Secretary.Checked = True
                                       Leave(f.Secretary)
                                       cSaveOn = f.ApplyB.Enabled
                                       f.ApplyB.PerformClick()
                                   End Sub),
             Answer("OK"))
        Assert.True(cSaveOn)
        Assert.True(CBool(Cell("SELECT Secretary FROM tblassignment WHERE AttableID = @p0", cM)))
    End Sub

    <Fact>
    Public Sub TableMemberGoToButtonsOpenPersonAndTableAndDeleteRemovesIt()
        Dim cWk = Weekend(), cP = Person("M")
        Served(cWk, cP, 11)
        Dim cT = Exec("INSERT INTO weekendtables (WeekendID, TableNam) VALUES (@p0, 'T1')", cWk)
        Dim cM = Member(cT, cP)
        Dim cOpened As New List(Of String)
        Dim cMember = Function() CType(FrmPoint("EditTableL"), EditTableL)
        Dim cShown As Object = Nothing
        ' Opened on its own, as a person's history opens it, without the table's form.
        OnUi(Sub() Open("EditTableL", cM),
             OnForm(Of EditTableL)(Sub(f)
                                       ' The person combo must show the member's person.
                                       cShown = f.RecID.SelectedValue
                                       f.GoPerson.PerformClick()
                                   End Sub),
             OnForm(Of EditPerson)(Sub(f)
                                       cOpened.Add(f.Text)
                                       cMember().GoTable.PerformClick()
                                   End Sub),
             OnForm(Of EditTable)(Sub(f)
                                      cOpened.Add(f.Text)
                                      ' Delete is queued on EditTableL so it runs after this step
                                      ' returns; Yes and OK answer it.
                                      cMember().BeginInvoke(New MethodInvoker(AddressOf cMember().DeleteB.PerformClick))
                                  End Sub),
             Answer("Yes"), Answer("OK"))
        Assert.Equal(cP, CLng(cShown))
        Assert.StartsWith("Cursillista ID# " & cP, cOpened(0))
        ' EditTable's title is Weekend Tables followed directly by the table ID.
        Assert.Equal("Weekend Tables" & cT, cOpened(1))
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM tblassignment WHERE AttableID = @p0", cM))
    End Sub
End Class
