Imports System.Reflection

''' <summary>
''' The weekend form as the program opens it (ReopenDialog): its fields, Save and Close, the team, talk,
''' candidate and table lists, their Add buttons, the right-click menus and the drops.
''' </summary>
Public Class WeekendTests

    ''' <summary>
    ''' Every person is "W" plus a unique last name, so the lists show "W &lt;cLast&gt;".
    ''' </summary>
    Private Shared Function NewPerson(cLast As String) As Long
        Return Exec("INSERT INTO people (FName, LName, Gender) VALUES ('W', @p0, 1)", cLast)
    End Function

    Private Shared Function NewWeekend(cDesc As String) As Long
        ' Fixed dates, LocationID 2 and WeekendGender 2. The opening test expects both combos to
        ' show 2.
        Return Exec("INSERT INTO weekends (Description, DateStart, DateEnd, LocationID, WeekendGender) VALUES (@p0, '2027-05-07', '2027-05-09', 2, 2)", cDesc)
    End Function

    ''' <summary>Runs the weekend form on weekend cID (empty: a new one) with the given steps.</summary>
    Private Shared Sub OnWeekend(cID As String, ParamArray cSteps() As Func(Of Form, Boolean))
        ' Each run logs in as a new full-access user before the form opens. True is passed to
        ' ReopenDialog for both new and existing weekends.
        LoginAs(AccAllAccess)
        OnUi(Sub() ReopenDialog("EditWeekend", cID, True), cSteps)
    End Sub

    ''' <summary>Raises Validated as leaving a changed control does; the forms store the value then.</summary>
    Private Shared Sub Validated(ParamArray cCtls() As Control)
        For Each cCtl As Control In cCtls
            ' OnValidated is protected, so it is raised by reflection on each control in turn.
            GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cCtl, {EventArgs.Empty})
        Next
    End Sub

    ''' <summary>Drags text over a list and drops it there if the list takes it; returns the effect shown.</summary>
    Private Shared Function Drop(cList As Control, cText As String) As DragDropEffects
        ' Copy is allowed and the effect starts at None. OnDragEnter sets Effect when the list
        ' accepts the data, and only then is the drop raised. The caller sees Copy or None.
        Dim e As New DragEventArgs(New DataObject(DataFormats.Text, cText), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        GetType(Control).GetMethod("OnDragEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cList, {e})
        If e.Effect <> DragDropEffects.None Then GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cList, {e})
        Return e.Effect
    End Function

    ''' <summary>A person picked up in Main's list, as Main's drag source records it before the drag.</summary>
    Private Shared Sub DragFromMain(cPerson As Long)
        ' Takes a new drag slot, stores the person as text and as a number, and makes it the
        ' current one through ddControlID. Each drop in the tests is preceded by a fresh call.
        Dim cHandle As Long = GetNewDDHandle()
        ddGroup(cHandle).ValueText = cPerson.ToString
        ddGroup(cHandle).ValueLong = cPerson
        ddControlID = cHandle
    End Sub

    Private Shared Function Rows(cList As DataGridView, cCol As String) As List(Of String)
        ' One column's values as text, in the order the rows are displayed.
        Return cList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(cCol).Value)).ToList()
    End Function

    ''' <summary>Answers every message box with Yes (or OK) until a form of type T is on top again.</summary>
    Private Shared Function AnswerUntil(Of T As Form)() As Func(Of Form, Boolean)
        Return Function(cF As Form)
                   ' A form that is not a message box ends the step only if it is a T. A box is
                   ' answered Yes, or OK when Answer finds no Yes button and throws. The step
                   ' returns False after each box, so it goes on until T is on top.
                   If Not IsMessageBox(cF) Then Return TypeOf cF Is T
                   Try
                       Answer("Yes")(cF)
                   Catch ex As InvalidOperationException
                       Answer("OK")(cF)
                   End Try
                   Return False
               End Function
    End Function

    ''' <summary>A right-click on row cRow of the list (button press, then the context-menu message), and a click on the menu item tagged cTag.</summary>
    Private Shared Sub MenuClick(cList As DataGridView, cRow As Integer, cTag As Long)
        ' Presses the right button at the centre of the row's rectangle, then sends WM_CONTEXTMENU
        ' with lParam -1, the value for a menu raised without a mouse position. First throws if no
        ' item carries cTag.
        Dim cAt As Drawing.Rectangle = cList.GetRowDisplayRectangle(cRow, True)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cList, {New MouseEventArgs(MouseButtons.Right, 1, cAt.X + cAt.Width \ 2, cAt.Y + cAt.Height \ 2, 0)})
        Dim cMsg As Message = Message.Create(cList.Handle, &H7B, cList.Handle, New IntPtr(-1))   ' WM_CONTEXTMENU
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cList, {cMsg})
        cList.ContextMenuStrip.Items.OfType(Of ToolStripMenuItem).First(Function(i) CLng(i.Tag) = cTag).PerformClick()
    End Sub

    <Fact>
    Public Sub OpensAWeekendWithItsFieldsAndItsFourLists()
        Dim cDesc As String = Tag("Wk ")
        Dim wID As Long = NewWeekend(cDesc)
        Dim cTeam As String = Tag("Team"), cCand As String = Tag("Cand"), cSpeaker As String = Tag("Talk")
        Dim pTeam As Long = NewPerson(cTeam), pCand As Long = NewPerson(cCand)
        ' One team member (position 1) and one candidate (position 13) in a single multi-row
        ' insert.
        Exec("INSERT INTO weekendpositions (WeekendID, PersonID, PositionID) VALUES (@p0, @p1, 1), (@p0, @p2, 13)", wID, pTeam, pCand)
        ' A speaker linked with TalkID 14; L2 is expected to read "Faith" and then the speaker.
        Exec("INSERT INTO talklink (WeekendID, PersonID, TalkID) VALUES (@p0, @p1, 14)", wID, NewPerson(cSpeaker))
        Dim tID As Long = Exec("INSERT INTO weekendtables (WeekendID, TableNam) VALUES (@p0, 'Table of St Luke')", wID)
        ' The candidate is seated at the new table as its secretary, so L4 is expected to show the
        ' table and that person.
        Exec("INSERT INTO tblassignment (WeTableID, RecID, Secretary) VALUES (@p0, @p1, 1)", tID, pCand)
        Dim cGeneral As New List(Of Object), cL1, cL2, cL3, cL4 As List(Of String)
        OnWeekend(wID.ToString,
                  OnForm(Of EditWeekend)(Sub(f)
                                             ' Title, description, location, gender and whether
                                             ' Apply is on. Apply is expected to be off on a form
                                             ' that was only opened.
                                             cGeneral.AddRange({f.Text, f.Description.Text, f.LocationID.SelectedValue, f.WeekendGender.SelectedValue, f.ApplyB.Enabled})
                                             f.TabControl1.SelectedIndex = 1
                                             ' The lists sit on tabs 1 and 2. The second column of
                                             ' L2 and L4 is appended after the first.
                                             cL1 = Rows(f.L1, "L1_FMT1") : cL2 = Rows(f.L2, "L2_FMT1")
                                             cL2.AddRange(Rows(f.L2, "L2_FMT2"))
                                             f.TabControl1.SelectedIndex = 2
                                             cL3 = Rows(f.L3, "L3_FMT1") : cL4 = Rows(f.L4, "L4_FMT1")
                                             cL4.AddRange(Rows(f.L4, "L4_FMT2"))
                                             ' Nothing was changed, so Cancel closes without a
                                             ' message and no answering step follows.
                                             f.CancelB.PerformClick()
                                         End Sub))
        Assert.Equal(New Object() {"Weekend ID# " & wID, cDesc, 2, 2, False}, cGeneral.ToArray())
        Assert.Equal({"W " & cTeam}, cL1)
        Assert.Equal({"Faith", "W " & cSpeaker}, cL2)
        Assert.Equal({"W " & cCand}, cL3)
        Assert.Equal({"Table of St Luke", "W " & cCand}, cL4)
    End Sub

    <Fact>
    Public Sub AnEditEnablesSaveAndCloseOffersToSaveTheNext()
        Dim wID As Long = NewWeekend(Tag("Wk "))
        Dim cDesc As String = Tag("Renamed "), cSaveOn As Boolean
        OnWeekend(wID.ToString,
                  OnForm(Of EditWeekend)(Sub(f)
                                             ' Edit comes first; the new text is kept only once
                                             ' Validated is raised. Apply is then expected to be
                                             ' on, and the save ends in one OK box.
                                             f.EditB.PerformClick()
                                             f.Description.Text = cDesc
                                             Validated(f.Description)
                                             cSaveOn = f.ApplyB.Enabled
                                             f.ApplyB.PerformClick()
                                         End Sub),
                  Answer("OK"),
                  OnForm(Of EditWeekend)(Sub(f)
                                             ' This second edit closes through OK, which asks
                                             ' whether to save (Yes) and then reports the save
                                             ' (OK).
                                             f.EditB.PerformClick()
                                             f.Notes.Text = "Bring candles"
                                             f.Completed.Checked = True
                                             Validated(f.Notes, f.Completed)
                                             f.OkB.PerformClick()
                                         End Sub),
                  Answer("Yes"), Answer("OK"))
        Assert.True(cSaveOn)
        Assert.Equal({"Changes to record successfully saved.", "Current record properties have been modified." & vbCrLf & "Do you want to save the changes?", "Changes to record successfully saved."}, Messages.Skip(Messages.Count - 3))
        ' IF turns the Completed flag into text so that the whole row compares as one string.
        Assert.Equal(cDesc & "|Bring candles|True", CStr(Cell("SELECT CONCAT(Description, '|', Notes, '|', IF(Completed, 'True', 'False')) FROM weekends WHERE WeekendID = @p0", wID)))
    End Sub

    <Fact>
    Public Sub AddTeamSavesANewWeekendFirstAndTheMemberJoinsIt()
        Dim cDesc As String = Tag("New wk "), cLast As String = Tag("Team")
        Dim pID As Long = NewPerson(cLast)
        Dim cShown As Object = Nothing, cL1 As List(Of String) = Nothing
        OnWeekend("",
                  OnForm(Of EditWeekend)(Sub(f)
                                             ' On a new weekend, Add Team is expected to save the
                                             ' weekend first, which raises the two OK boxes
                                             ' answered next.
                                             f.Description.Text = cDesc
                                             Validated(f.Description)
                                             f.TabControl1.SelectedIndex = 1
                                             f.AddTeamB.PerformClick()
                                         End Sub),
                  Answer("OK"), Answer("OK"),
                  OnForm(Of EditServed)(Sub(f)
                                            ' EditServed is expected to open on the weekend just
                                            ' saved. The combos hold Integer values, hence CInt
                                            ' for the person and the compare below.
                                            cShown = f.WeekendID.SelectedValue
                                            f.PersonID.SelectedValue = CInt(pID)
                                            f.PositionID.SelectedValue = 5
                                            Validated(f.PersonID, f.PositionID)
                                            ' Apply saves the member (one OK box); Cancel then
                                            ' closes EditServed and EditWeekend is back on top.
                                            f.ApplyB.PerformClick()
                                        End Sub),
                  Answer("OK"),
                  OnForm(Of EditServed)(Sub(f) f.CancelB.PerformClick()),
                  OnForm(Of EditWeekend)(Sub(f)
                                             cL1 = Rows(f.L1, "L1_FMT1")
                                             f.CancelB.PerformClick()
                                         End Sub))
        ' The new weekend is found by its unique description.
        Dim wID As Long = Exec("SELECT WeekendID FROM weekends WHERE Description = @p0", cDesc)
        Assert.Equal(CInt(wID), cShown)
        Assert.Equal({"W " & cLast}, cL1)
        Assert.Equal(5L, Exec("SELECT PositionID FROM weekendpositions WHERE WeekendID = @p0 AND PersonID = @p1", wID, pID))
    End Sub

    <Fact>
    Public Sub AddTalkOpensTheTalkFormForThisWeekend()
        Dim wID As Long = NewWeekend(Tag("Wk "))
        Dim cLast As String = Tag("Talk"), pID As Long = NewPerson(cLast)
        Dim cShown As Object = Nothing, cL2 As List(Of String) = Nothing
        OnWeekend(wID.ToString,
                  OnForm(Of EditWeekend)(Sub(f)
                                             f.TabControl1.SelectedIndex = 1
                                             f.AddTalkB.PerformClick()
                                         End Sub),
                  OnForm(Of EditTalkG)(Sub(f)
                                           cShown = f.WeekendID.SelectedValue
                                           f.PersonID.SelectedValue = CInt(pID)
                                           ' TalkID 17; L2 is expected to read "Grace" and then
                                           ' the speaker.
                                           f.TalkID.SelectedValue = 17
                                           Validated(f.PersonID, f.TalkID)
                                           f.OkB.PerformClick()
                                       End Sub),
                  Answer("Yes"), Answer("OK"),
                  OnForm(Of EditWeekend)(Sub(f)
                                             cL2 = Rows(f.L2, "L2_FMT1")
                                             cL2.AddRange(Rows(f.L2, "L2_FMT2"))
                                             f.CancelB.PerformClick()
                                         End Sub))
        Assert.Equal(CInt(wID), cShown)
        Assert.Equal({"Grace", "W " & cLast}, cL2)
    End Sub

    <Fact>
    Public Sub AddCandidateLinksThePersonEnteredWhenTheFormCloses()
        Dim wID As Long = NewWeekend(Tag("Wk "))
        Dim cLast As String = Tag("Cand"), cL3 As List(Of String) = Nothing
        OnWeekend(wID.ToString,
                  OnForm(Of EditWeekend)(Sub(f)
                                             f.TabControl1.SelectedIndex = 2
                                             f.AddCandidateB.PerformClick()
                                         End Sub),
                  OnForm(Of EditPerson)(Sub(f)
                                            f.FName.Text = "W"
                                            f.LName.Text = cLast
                                            Validated(f.FName, f.LName)
                                            ' AnswerUntil answers every box that follows, however
                                            ' many, until EditWeekend is back on top.
                                            f.OkB.PerformClick()
                                        End Sub),
                  AnswerUntil(Of EditWeekend)(),
                  OnForm(Of EditWeekend)(Sub(f)
                                             cL3 = Rows(f.L3, "L3_FMT1")
                                             f.CancelB.PerformClick()
                                         End Sub))
        Assert.Equal({"W " & cLast}, cL3)
        ' The new person is expected to be linked as position 13.
        Assert.Equal(13L, Exec("SELECT PositionID FROM weekendpositions JOIN people ON PersonID = RecID WHERE WeekendID = @p0 AND LName = @p1", wID, cLast))
    End Sub

    <Fact>
    Public Sub AddTableOpensTheTableFormForThisWeekend()
        Dim wID As Long = NewWeekend(Tag("Wk "))
        Dim cShown As Object = Nothing, cL4 As List(Of String) = Nothing
        OnWeekend(wID.ToString,
                  OnForm(Of EditWeekend)(Sub(f)
                                             f.TabControl1.SelectedIndex = 2
                                             f.AddTableB.PerformClick()
                                         End Sub),
                  OnForm(Of EditTable)(Sub(f)
                                           cShown = f.WeekendID.SelectedValue
                                           ' Apply saves the table (one OK box); Cancel then
                                           ' closes EditTable.
                                           f.TableNam.Text = "Table of St Mark"
                                           Validated(f.TableNam)
                                           f.ApplyB.PerformClick()
                                       End Sub),
                  Answer("OK"),
                  OnForm(Of EditTable)(Sub(f) f.CancelB.PerformClick()),
                  OnForm(Of EditWeekend)(Sub(f)
                                             cL4 = Rows(f.L4, "L4_FMT1")
                                             f.CancelB.PerformClick()
                                         End Sub))
        Assert.Equal(CInt(wID), cShown)
        Assert.Equal({"Table of St Mark"}, cL4)
    End Sub

    <Fact>
    Public Sub RightClickMenusSetThePositionOrTalkOfTheirRowAndDelete()
        Dim wID As Long = NewWeekend(Tag("Wk "))
        Dim p1 As Long = NewPerson(Tag("A")), p2 As Long = NewPerson(Tag("B"))
        ' Position 1 sorts first and 9 second in L1, as the row comments below assume.
        Dim s1 As Long = Exec("INSERT INTO weekendpositions (WeekendID, PersonID, PositionID) VALUES (@p0, @p1, 1)", wID, p1)
        Dim s2 As Long = Exec("INSERT INTO weekendpositions (WeekendID, PersonID, PositionID) VALUES (@p0, @p1, 9)", wID, p2)
        Dim t1 As Long = Exec("INSERT INTO talklink (WeekendID, PersonID, TalkID) VALUES (@p0, @p1, 40)", wID, p1)
        OnWeekend(wID.ToString,
                  OnForm(Of EditWeekend)(Sub(f)
                                             f.TabControl1.SelectedIndex = 1
                                             MenuClick(f.L1, 1, 5)        ' second row (Kitchen) to Head of Music
                                             MenuClick(f.L2, 0, 1031)     ' the talk to Piety
                                             MenuClick(f.L1, 0, 0)        ' first row (Rector): Delete
                                         End Sub),
                  Answer("Yes"),
                  OnForm(Of EditWeekend)(Sub(f) f.CancelB.PerformClick()))
        ' s1 is gone; s2 now holds the position tagged 5; the talk item tagged 1031 is expected to
        ' store TalkID 31.
        Assert.Equal(0L, Exec("SELECT COUNT(*) FROM weekendpositions WHERE ServedID = @p0", s1))
        Assert.Equal(5L, Exec("SELECT PositionID FROM weekendpositions WHERE ServedID = @p0", s2))
        Assert.Equal(31L, Exec("SELECT TalkID FROM talklink WHERE LinkID = @p0", t1))
    End Sub

    <Fact>
    Public Sub APersonDroppedFromMainJoinsTheTeamOrGetsATalkOnce()
        Dim wID As Long = NewWeekend(Tag("Wk "))
        Dim pID As Long = NewPerson(Tag("Drop"))
        Dim cFx As New List(Of DragDropEffects)
        OnWeekend(wID.ToString,
                  OnForm(Of EditWeekend)(Sub(f)
                                             ' A press and a move over the empty team and candidate lists drag nothing.
                                             For Each cList As DataGridView In {f.L1, f.L3}
                                                 ' Press at (5,30), then move to (9,34), with both
                                                 ' lists still empty. The step must go on to the
                                                 ' drops below.
                                                 GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cList, {New MouseEventArgs(MouseButtons.Left, 1, 5, 30, 0)})
                                                 GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cList, {New MouseEventArgs(MouseButtons.Left, 0, 9, 34, 0)})
                                             Next
                                             DragFromMain(pID)
                                             ' Team, talk, then team again. The third drop meets
                                             ' the duplicate question, answered No.
                                             cFx.Add(Drop(f.L1, pID.ToString))
                                             DragFromMain(pID)
                                             cFx.Add(Drop(f.L2, pID.ToString))
                                             DragFromMain(pID)
                                             cFx.Add(Drop(f.L1, pID.ToString))
                                         End Sub),
                  Answer("No"),
                  OnForm(Of EditWeekend)(Sub(f) f.CancelB.PerformClick()))
        ' All three drags show Copy, the refused repeat included, since the list takes the data
        ' before asking.
        Assert.Equal("Copy Copy Copy", String.Join(" ", cFx))
        Assert.Equal("A record with the specified information already exists in this container." & vbCrLf & "Are you sure that you want add this record?", Messages.Last())
        ' A member dropped on the team list is expected to get position 19. A count of 1 shows the
        ' refused repeat added no row.
        Assert.Equal(19L, Exec("SELECT PositionID FROM weekendpositions WHERE WeekendID = @p0 AND PersonID = @p1", wID, pID))
        Assert.Equal(1L, Exec("SELECT COUNT(*) FROM weekendpositions WHERE WeekendID = @p0", wID))
        ' A person dropped on the talk list is expected to get TalkID 40.
        Assert.Equal(40L, Exec("SELECT TalkID FROM talklink WHERE WeekendID = @p0 AND PersonID = @p1", wID, pID))
    End Sub
End Class
