Imports System.Reflection

''' <summary>The main window: the lists of its tree, the last-name filter, sorting, opening rows, the New buttons, dragging, Exit.</summary>
Public Class MainTests

    ''' <summary>Shows Main as the program starts it, logged in as a user holding every right, then runs cSteps.</summary>
    Private Shared Sub OnMain(ParamArray cSteps() As Func(Of Form, Boolean))
        ' Each call makes a fresh user holding every right, so no test depends on an account that
        ' already exists.
        Dim cName As String = Tag("u")
        NewUser(cName, "secret1", AccAllAccess)
        Dim cList As New List(Of Func(Of Form, Boolean)) From {
            OnForm(Of LoginF)(Sub(f)
                                  f.UName.Text = cName
                                  f.UPwd.Text = "secret1"
                                  f.OK_Button.PerformClick()
                              End Sub)}
        ' The login step always comes first, so the caller's steps act on Main only after LoginF
        ' has been filled in with the new user's name and password and confirmed.
        cList.AddRange(cSteps)
        OnUi(Sub() Forms.Main.Show(), cList.ToArray())
    End Sub

    ''' <summary>Calls a protected or private method (an event raiser or a handler) as the program's own events do.</summary>
    Private Shared Sub Raise(cOb As Object, cMethod As String, ParamArray cArgs() As Object)
        ' Only non-public instance methods are searched, so a public or misspelled name makes
        ' GetMethod return Nothing and Invoke fail with NullReferenceException. An exception
        ' thrown by the called method arrives wrapped in a TargetInvocationException.
        cOb.GetType().GetMethod(cMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cOb, cArgs)
    End Sub

    Private Shared Function Person(cLName As String, cGender As Integer, Optional cParish As Long = 0) As Long
        Return Exec("INSERT INTO people (FName, LName, Gender, ParishID, Email) VALUES ('Al', @p0, @p1, NULLIF(@p2, 0), CONCAT(@p0, '@x'))",
                    cLName, cGender, cParish)
    End Function

    ''' <summary>
    ''' Returns the grid row whose F_ID cell equals cID, or Nothing when no row matches. CLng is
    ''' applied to each row checked before the match.
    ''' </summary>
    Private Shared Function RowOf(cGrid As DataGridView, cID As Long) As DataGridViewRow
        Return cGrid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CLng(r.Cells("F_ID").Value) = cID)
    End Function

    ''' <summary>
    ''' Leaves are addressed by position, so the result depends on the tree order Main builds.
    ''' Leaf(f, 1, 0) is the first leaf of the second folder, which the filter test sees as
    ''' Cursillistas (Men).
    ''' </summary>
    Private Shared Function Leaf(f As Main, cFolder As Integer, cLeaf As Integer) As TreeNode
        Return f.MenuTree.Nodes(0).Nodes(cFolder).Nodes(cLeaf)
    End Function

    <Fact>
    Public Sub EveryLeafListsItsRowsWithTheirEditFormAndTheCount()
        ' Every name below ends with t, which lets these rows be told apart from the rows of other
        ' tests in the shared database.
        Dim t As String = Tag("")
        ' Each pair of records differs in a single field (Orlando, Completed, Active or EnabledG),
        ' so each record of a pair is expected in a different leaf of its folder.
        Dim pIn As Long = Exec("INSERT INTO parishlist (ParishName, City, Orlando) VALUES (@p0, 'Lakeside', 1)", "PIn" & t)
        Dim pOut As Long = Exec("INSERT INTO parishlist (ParishName, City, Orlando) VALUES (@p0, 'Farport', 0)", "POut" & t)
        Dim wUp As Long = Exec("INSERT INTO weekends (Description, LocationID) VALUES (@p0, 1)", "WUp" & t)
        Dim wDone As Long = Exec("INSERT INTO weekends (Description, LocationID, Completed) VALUES (@p0, 2, 1)", "WDone" & t)
        Dim man As Long = Person("Man" & t, 1, pIn)
        Dim woman As Long = Person("Woman" & t, 2, pOut)
        Dim sd As Long = Person("Sd" & t, 1, pIn)
        Dim cand As Long = Person("Cand" & t, 1, pOut)
        ' The fifth and sixth leaves are expected to list these two weekend links. In cand's extra
        ' column the description WUp{t} appears.
        Exec("INSERT INTO weekendpositions (WeekendID, PersonID, PositionID) VALUES (@p0, @p1, 12), (@p0, @p2, 13)", wUp, sd, cand)
        Dim tAct As Long = Exec("INSERT INTO talks (Talk, Active) VALUES (@p0, 1)", "TAct" & t)
        Dim tObs As Long = Exec("INSERT INTO talks (Talk, Active) VALUES (@p0, 0)", "TObs" & t)
        Dim jAct As Long = Exec("INSERT INTO positions (PositionName, Active) VALUES (@p0, 1)", "JAct" & t)
        Dim jObs As Long = Exec("INSERT INTO positions (PositionName, Active) VALUES (@p0, 0)", "JObs" & t)
        Dim gOn As Long = Exec("INSERT INTO groupings (GroupName, GroupDesc, EnabledG) VALUES (@p0, 'on', 1)", "GOn" & t)
        Dim gOff As Long = Exec("INSERT INTO groupings (GroupName, GroupDesc, EnabledG) VALUES (@p0, 'off', 0)", "GOff" & t)
        ' Per leaf, in tree order: F_ID, NEXT_FORM, first column, and one more column as Main shows them.
        Dim want As String() = {
            $"{wUp} EditWeekend WUp{t} Diocesan Retreat Center", $"{wDone} EditWeekend WDone{t} Parish Hall",
            $"{man} EditPerson Man{t}, Al PIn{t}", $"{woman} EditPerson Woman{t}, Al POut{t}",
            $"{sd} EditPerson Sd{t}, Al Sd{t}@x", $"{cand} EditPerson Cand{t}, Al WUp{t}",
            $"{tAct} EditTalk TAct{t} Active", $"{tObs} EditTalk TObs{t} Obsolete",
            $"{jAct} EditPosition JAct{t} Active", $"{jObs} EditPosition JObs{t} Obsolete",
            $"{pIn} EditParish PIn{t} Lakeside", $"{pOut} EditParish POut{t} Farport",
            $"{gOn} EditGroup GOn{t} on", $"{gOff} EditGroup GOff{t} off"}
        ' ids(n), want(n) and other(n) all describe the n-th leaf visited. other names the extra
        ' column compared. For example, L1_FMT4 is used for the weekend leaves, where want expects
        ' the location name.
        Dim ids As Long() = {wUp, wDone, man, woman, sd, cand, tAct, tObs, jAct, jObs, pIn, pOut, gOn, gOff}
        Dim other As String() = {"L1_FMT4", "L1_FMT4", "L1_FMT2", "L1_FMT2", "L1_FMT3", "L1_FMT3", "L1_FMT2", "L1_FMT2",
                                 "L1_FMT2", "L1_FMT2", "L1_FMT2", "L1_FMT2", "L1_FMT2", "L1_FMT2"}
        Dim got As New List(Of String)
        OnMain(OnForm(Of Main)(Sub(f)
                                   For Each cFolder As TreeNode In f.MenuTree.Nodes(0).Nodes
                                       For Each cLeaf As TreeNode In cFolder.Nodes
                                           ' Exactly one entry is added for each leaf, so
                                           ' got.Count is the index of the current leaf into ids,
                                           ' want and other.
                                           Dim n As Integer = got.Count
                                           ' The reads that follow assume that selecting the node
                                           ' has already filled L1 and InfoLab for this leaf.
                                           f.MenuTree.SelectedNode = cLeaf
                                           ' A leaf past the fourteenth has no expected ID, so it
                                           ' is recorded as a missing row and fails the final
                                           ' comparison.
                                           Dim r As DataGridViewRow = If(n < ids.Length, RowOf(f.L1, ids(n)), Nothing)
                                           If r Is Nothing Then got.Add(cLeaf.Text & ": row missing") : Continue For
                                           ' The count text is appended only when InfoLab does not
                                           ' end with the grid's own row count. When the count
                                           ' matches, the entry equals its want string exactly.
                                           got.Add($"{r.Cells("F_ID").Value} {r.Cells("NEXT_FORM").Value} {r.Cells("L1_FMT1").Value} {r.Cells(other(n)).Value}" &
                                                   If(f.InfoLab.Text.EndsWith($" {f.L1.RowCount}   record object(s)"), "", " count: " & f.InfoLab.Text))
                                       Next
                                   Next
                               End Sub))
        ' Assert.Equal compares order and length, so a change in the number or order of leaves
        ' fails the test as well.
        Assert.Equal(want, got)
    End Sub

    <Fact>
    Public Sub LastNameFilterNarrowsAfterThePauseQuotesAndXClearsIt()
        Dim t As String = Tag("")
        ' The two last names differ only by the O' prefix. The quoted name must match on its own,
        ' and both names must come back once the filter is cleared.
        Person("O'Brien" & t, 1)
        Person("Brien" & t, 1)
        Dim narrowed As New List(Of String), cleared As New List(Of String)
        Dim info As String = "", box As String = Nothing
        OnMain(OnForm(Of Main)(Sub(f)
                                   f.MenuTree.SelectedNode = Leaf(f, 1, 0)
                                   ' Setting the text is expected to start FilterTimer rather than
                                   ' narrow the list at once.
                                   f.LNameSearch.Text = "O'Brien" & t
                               End Sub),
               OnForm(Of Main)(Sub(f)
                                   ' This step's condition holds it back until FilterTimer has
                                   ' stopped, so by now L1 shows the narrowed list.
                                   narrowed.AddRange(f.L1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("L1_FMT1").Value)))
                                   info = f.InfoLab.Text
                                   ' The X button is expected to empty the box and bring back the
                                   ' whole list, as the asserts on box and cleared check.
                                   f.ClearSearchB.PerformClick()
                                   box = f.LNameSearch.Text
                                   cleared.AddRange(f.L1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("L1_FMT1").Value)))
                               End Sub, Function(f) Not f.FilterTimer.Enabled))
        Assert.Equal({$"O'Brien{t}, Al"}, narrowed)
        ' InfoLab ends with the leaf's name and the row count, which here is the single O'Brien
        ' row.
        Assert.EndsWith("Cursillistas (Men)    1   record object(s)", info)
        Assert.Equal("", box)
        Assert.Contains($"Brien{t}, Al", cleared)
        Assert.Contains($"O'Brien{t}, Al", cleared)
    End Sub

    <Fact>
    Public Sub HeaderClickSortsByItsColumnAndAgainReverses()
        Dim got As New List(Of String)
        OnMain(OnForm(Of Main)(Sub(f)
                                   ' HLB1 is clicked twice and then HLB2. The first click sorts
                                   ' descending, the second reverses to ascending, and a different
                                   ' header starts ascending.
                                   For Each cLab As Label In {f.HLB1, f.HLB1, f.HLB2}
                                       ' Labels have no PerformClick, so OnClick is invoked to
                                       ' raise Click as a user's click would.
                                       Raise(cLab, "OnClick", EventArgs.Empty)
                                       got.Add(f.L1.SortedColumn.Name & " " & f.L1.SortOrder.ToString())
                                   Next
                               End Sub))
        Assert.Equal({"L1_FMT1 Descending", "L1_FMT1 Ascending", "L1_FMT2 Ascending"}, got)
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheRowInItsEditForm()
        Dim cDesc As String = Tag("Open ")
        Dim w As Long = Exec("INSERT INTO weekends (Description) VALUES (@p0)", cDesc)
        Dim shown As String = ""
        OnMain(OnForm(Of Main)(Sub(f)
                                   f.L1.CurrentCell = Nothing      ' no row, as in an empty list: nothing opens
                                   Raise(f.L1, "OnDoubleClick", EventArgs.Empty)
                                   ' Making a cell of w's row current selects the row that the
                                   ' second double-click opens. The first double-click must open
                                   ' nothing, or an extra form would precede EditWeekend.
                                   f.L1.CurrentCell = RowOf(f.L1, w).Cells("L1_FMT1")
                                   Raise(f.L1, "OnDoubleClick", EventArgs.Empty)
                               End Sub),
               OnForm(Of EditWeekend)(Sub(f) shown = f.Text & " " & f.Description.Text))
        ' The edit form's caption carries the record ID, for example "Weekend ID# 42" for w = 42.
        Assert.Equal($"Weekend ID# {w} {cDesc}", shown)
    End Sub

    <Fact>
    Public Sub EveryNewButtonOpensItsFormOnANewRecord()
        Dim buttons As New List(Of Func(Of Main, Button)) From {
            Function(f) f.NewWeekendB, Function(f) f.NewPersonB, Function(f) f.NewTalkB, Function(f) f.NewJobB,
            Function(f) f.NewParishB, Function(f) f.NewTalkAsignmentB, Function(f) f.NewJobAsignmentB,
            Function(f) f.NewSecurityB, Function(f) f.UserInfoB}
        Dim opened As New List(Of String)
        Dim cSteps As New List(Of Func(Of Form, Boolean))
        For Each cB As Func(Of Main, Button) In buttons
            ' Each click is followed by a step that records the form the click opened and then
            ' closes it, so the buttons are tried one at a time.
            cSteps.Add(OnForm(Of Main)(Sub(f) cB(f).PerformClick()))
            cSteps.Add(Function(cF As Form)
                           ' Main itself, and any form whose handle is not yet created, is passed
                           ' over with False, so the step waits for the newly shown form.
                           If TypeOf cF Is Main OrElse Not cF.IsHandleCreated Then Return False
                           opened.Add(cF.GetType().Name & ": " & cF.Text)
                           ' Close is queued with BeginInvoke, so it runs after this step has
                           ' returned rather than inside it.
                           cF.BeginInvoke(New MethodInvoker(AddressOf cF.Close))
                           Return True
                       End Function)
        Next
        OnMain(cSteps.ToArray())
        ' The expected list follows the order of buttons. UserInfoB is the only one whose caption
        ' is not "New Record".
        Assert.Equal({"EditWeekend: New Record", "EditPerson: New Record", "EditTalk: New Record", "EditPosition: New Record",
                      "EditParish: New Record", "EditTalkG: New Record", "EditServed: New Record", "EditGroup: New Record",
                      "UserInfo: User Information"}, opened)
    End Sub

    <Fact>
    Public Sub DraggingAManOntoAWeekendsTalkListAddsHim()
        Dim t As String = Tag("")
        Dim w As Long = Exec("INSERT INTO weekends (Description) VALUES (@p0)", "WDrag" & t)
        Dim man As Long = Person("Drag" & t, 1)
        Dim other As Long = Person("Other" & t, 1)
        OnMain(OnForm(Of Main)(Sub(f)
                                   ' EditWeekend for w is opened before the drag, so it is present
                                   ' to receive the drop.
                                   ReopenDialog("EditWeekend", w.ToString, False)
                                   f.MenuTree.SelectedNode = Leaf(f, 1, 0)
                                   ' With no row, as in an empty list, a press and a move drag nothing.
                                   f.L1.CurrentCell = Nothing
                                   ' L1 is passed as the sender, and the press followed by a
                                   ' one-pixel move is how a drag would begin in Main's own
                                   ' handlers.
                                   Raise(f, "L1_MouseDown", f.L1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                   Raise(f, "L1_MouseMove", f.L1, New MouseEventArgs(MouseButtons.Left, 0, 1, 1, 0))
                                   f.L1.CurrentCell = RowOf(f.L1, man).Cells("L1_FMT1")
                                   ' An earlier drag inside a weekend left its own source and person behind.
                                   Dim h As Long = GetNewDDHandle()
                                   ddGroup(h).ValueLong = other
                                   ' The leftover handle is made current, so the test checks that
                                   ' the drag from L1 puts man in place of other.
                                   ddControlID = h
                                   Raise(f, "L1_MouseDown", f.L1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                   Raise(f, "L1_MouseMove", f.L1, New MouseEventArgs(MouseButtons.Left, 0, 1, 1, 0))
                               End Sub),
               OnForm(Of EditWeekend)(Sub(f)
                                          ' The drop as Mono delivers it to the talk list, then the end of the drag.
                                          Raise(f.L2, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, man.ToString), 0, 0, 0,
                                                                                      DragDropEffects.Copy, DragDropEffects.Copy))
                                          ' Mono's X11 backend keeps its drag state in the static
                                          ' Dnd field. Clearing tracking ends the drag that
                                          ' MouseMove started, since no real mouse release
                                          ' arrives.
                                          Dim cDnd As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").
                                              GetField("Dnd", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                                          cDnd.GetType().GetField("tracking", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(cDnd, False)
                                      End Sub))
        ' The talk list must hold the dragged man and not the other person left behind by the
        ' earlier drag.
        Assert.Equal(man, CLng(Cell("SELECT PersonID FROM talklink WHERE WeekendID = @p0", w)))
    End Sub

    <Fact>
    Public Sub AListAskedForWhileTheServerIsDownLoadsOnceItIsBack()
        Dim cUp As String = Tag("Back ")
        ' This weekend is expected in the first leaf's list once loading works again.
        Exec("INSERT INTO weekends (Description, DateStart, Completed) VALUES (@p0, '2027-03-05', 0)", cUp)
        ' Nothing listens on port 1, so every connection attempt fails, as it would with the
        ' server down.
        Const cDown As String = "Server=127.0.0.1;Port=1;Database=fenvorix_db;SSL Mode=None;"
        Dim cRows As New List(Of String), cPhoto As Boolean
        OnMain(OnForm(Of Main)(Sub(f)
                                   ' Both connections are switched, so neither the list nor PICCon
                                   ' can reach the database. The step's condition waits until L1
                                   ' has a DataSource after the failed load.
                                   dbCon.ConnectionString = cDown
                                   photoCon.ConnectionString = cDown
                                   f.MenuTree.SelectedNode = Leaf(f, 0, 1)
                               End Sub, Function(f) f.L1.DataSource IsNot Nothing),
               Answer("OK"),
               OnForm(Of Main)(Sub(f) PICCon()),
               Answer("OK"),
               OnForm(Of Main)(Sub(f)
                                   ' Both connection strings are restored from the settings before
                                   ' the list is asked for again.
                                   dbCon.ConnectionString = My.MySettings.Default.DbConnection
                                   photoCon.ConnectionString = My.MySettings.Default.DbConnection
                                   cPhoto = PICCon()
                                   ' Selecting this leaf must load the list even though the
                                   ' previous load failed.
                                   f.MenuTree.SelectedNode = Leaf(f, 0, 0)
                                   cRows.AddRange(f.L1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("L1_FMT1").Value)))
                               End Sub))
        Assert.True(cPhoto)
        Assert.Contains(cUp, cRows)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Dim closed As Boolean
        OnMain(OnForm(Of Main)(Sub(f)
                                   ' IsDisposed is read right after the click, so the window must
                                   ' be closed and disposed before PerformClick returns.
                                   f.ExitB.PerformClick()
                                   closed = f.IsDisposed
                               End Sub))
        Assert.True(closed)
    End Sub
End Class
