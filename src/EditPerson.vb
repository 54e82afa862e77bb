' Shows and edits one person record held in cRec, a CustomMod.TableRecord whose key is dFields(0),
' with 0 meaning not yet saved. The caller passes the id through the form's Text. Load builds the
' record, fills the combos, then ShowRecord copies field data into every control on Tab1 and Tab3
' whose Name is a field name and hooks that control's Validated event to Setvalue. Setvalue writes
' edits back into cRec and sets ModFlag, which enables Apply. Tabs 1 and 2 fill grids L1 to L3
' from SQL into the shared DataSet cRst. Apply and OK save through SavePerson and treat a cleared
' ModFlag as success.
Imports System.ComponentModel
Public Class EditPerson
    ''' <summary>
    ''' SetRec uses this table name to build the record's field list and its name-to-index dLookup.
    ''' </summary>
    Dim TableName As String = "people"
    Dim DefHeader As String = "New Record"
    Dim RecHeader As String = "Cursillista ID# "
    ''' <summary>
    ''' Shared DataSet that holds the combo tables, named after their source table, the Gender table
    ''' cRst3, and the grid tables, named after their grid (L1, L2, L3).
    ''' </summary>
    Dim cRst As New DataSet
    ''' <summary>
    ''' Working copy of the person record, replaced by the result of each CustomMod call that takes
    ''' it.
    ''' </summary>
    Dim cRec As CustomMod.TableRecord
    Private Sub EditPerson_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = New System.Drawing.Icon(Me.GetType, "Lock3.ico")
        ' TableName and an empty dLookup must be set before SetRec, which returns the record with
        ' dFields and dLookup filled in.
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = CustomMod.SetRec(cRec)
        ' An empty caption means the caller opened the form for a new person; otherwise the
        ' caption holds the key.
        If String.IsNullOrEmpty(Me.Text) Then
            cRec.dFields(0).fData = 0
            ' A new person starts with Status 1 so the Status combo shows that entry once the
            ' record is shown.
            cRec.dFields(cRec.dLookup("Status")).fData = 1  '  active
            ' For a new record the controls are unlocked at once if editing is allowed.
            EditB_Click(sender, e)
        Else
            ' CLng throws if the caption is not numeric, so callers must pass only a key here.
            cRec.dFields(0).fData = CLng(Me.Text)
            LockMe()
            SetNormalButtons()
        End If
        cRec = CustomMod.LoadRec(cRec)
        ' Combos get their DataSource before ShowRecord so that setting SelectedValue from field
        ' data can match an item.
        SetCombos()
        ShowRecord()
    End Sub
    ''' <summary>
    ''' Used after loading or saving an existing record: buttons follow the user's rights, and Apply
    ''' stays off until Setvalue marks a change.
    ''' </summary>
    Private Sub SetNormalButtons()
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False
    End Sub
    ''' <summary>
    ''' Controls whose Name is not a key in dLookup are skipped, so only controls named exactly
    ''' after a people field take part in loading and saving.
    ''' </summary>
    Private Sub ShowRecord()
        Dim cItem As Control
        With cRec
            For Each cItem In Tab1.Controls
                If .dLookup.ContainsKey(cItem.Name) Then
                    Try
                        ' Values are written only for a non-null field on a record with a key; a
                        ' new record keeps the combo defaults. Both conditions are evaluated
                        ' because And does not short-circuit.
                        If Not IsDBNull(.dFields(.dLookup(cItem.Name)).fData) And .dFields(0).fData <> 0 Then
                            Select Case cItem.GetType.Name
                                Case "ComboBox" : CType(cItem, ComboBox).SelectedValue = .dFields(.dLookup(cItem.Name)).fData
                                Case "TextBox" : CType(cItem, TextBox).Text = .dFields(.dLookup(cItem.Name)).fData
                                Case "CheckBox" : CType(cItem, CheckBox).Checked = .dFields(.dLookup(cItem.Name)).fData
                                Case "RadioButton" : CType(cItem, RadioButton).Checked = .dFields(.dLookup(cItem.Name)).fData
                                Case "CheckedListBox" : CType(cItem, CheckedListBox).SelectedIndex = .dFields(.dLookup(cItem.Name)).fData
                            End Select
                        End If
                    Catch ex As Exception
                        ' A field that cannot be converted for its control is skipped so the
                        ' remaining controls still load.
                        Err.Clear()
                    End Try
                    ' Removing before adding keeps one Setvalue subscription per control, since
                    ' ShowRecord runs again after each save.
                    RemoveHandler cItem.Validated, AddressOf Setvalue
                    AddHandler cItem.Validated, AddressOf Setvalue
                    ' OnForm marks the field as bound to a visible control.
                    .dFields(.dLookup(cItem.Name)).OnForm = True
                End If
            Next
            For Each cItem In Tab3.Controls
                If .dLookup.ContainsKey(cItem.Name) Then
                    Try
                        If Not IsDBNull(.dFields(.dLookup(cItem.Name)).fData) And .dFields(0).fData <> 0 Then
                            Select Case cItem.GetType.Name
                                Case "ComboBox" : CType(cItem, ComboBox).SelectedValue = .dFields(.dLookup(cItem.Name)).fData
                                Case "TextBox" : CType(cItem, TextBox).Text = .dFields(.dLookup(cItem.Name)).fData
                                Case "CheckBox" : CType(cItem, CheckBox).Checked = .dFields(.dLookup(cItem.Name)).fData
                                Case "RadioButton" : CType(cItem, RadioButton).Checked = .dFields(.dLookup(cItem.Name)).fData
                                Case "CheckedListBox" : CType(cItem, CheckedListBox).SelectedIndex = .dFields(.dLookup(cItem.Name)).fData
                            End Select
                        End If
                    Catch ex As Exception
                        Err.Clear()
                    End Try
                    RemoveHandler cItem.Validated, AddressOf Setvalue
                    AddHandler cItem.Validated, AddressOf Setvalue
                    .dFields(.dLookup(cItem.Name)).OnForm = True
                End If
            Next
            ' With key 42, LName "Smith" and FName "Ann" the caption becomes "Cursillista ID# 42 -
            ' (Smith, Ann)"; the names come from the text boxes just filled.
            If .dFields(0).fData = 0 Then
                Me.Text = DefHeader
            Else
                Me.Text = RecHeader & .dFields(0).fData & " - (" & LName.Text & ", " & FName.Text & ")"
            End If
        End With
        SetHead()
        ShowCapt()
        SetListClick()
    End Sub
    Private Sub SetListClick()
        ' ShowRecord runs again after each save, so the handlers are removed first: a second
        ' GetButtonID would act on the list the first one has just emptied.
        RemoveHandler L1.DoubleClick, AddressOf ListSender
        RemoveHandler L2.DoubleClick, AddressOf ListSender
        RemoveHandler L3.DoubleClick, AddressOf ListSender
        RemoveHandler L3.CellClick, AddressOf GetButtonID
        AddHandler L1.DoubleClick, AddressOf ListSender
        AddHandler L2.DoubleClick, AddressOf ListSender
        AddHandler L3.DoubleClick, AddressOf ListSender
        AddHandler L3.CellClick, AddressOf GetButtonID
        ' Each grid is resized after its handlers are set.
        CustomMod.SetGridSize(L1)
        CustomMod.SetGridSize(L2)
        CustomMod.SetGridSize(L3)
    End Sub
    Private Sub GetButtonID(sender As Object, e As DataGridViewCellEventArgs)
        ' Column 5 is the sixth column in L3's order, the "X" button column. It carries
        ' grouplink.LinkID, so a click there removes the membership and not the group. A click on
        ' the column's header (row -1) removes nothing.
        If e.ColumnIndex = 5 And e.RowIndex >= 0 Then
            Dim LinkID As Long = CType(sender, DataGridView).CurrentRow.Cells("FMT3").Value
            DeleteLink(sender, e, LinkID)
        End If
    End Sub
    ''' <summary>
    ''' EditB_Click runs first to unlock the form when allowed; the delete goes ahead only if
    ''' SysEditMode.EditingMode is then true. A separate grouplink record is built with LinkID as
    ''' its key and passed to DeleteRec.
    ''' </summary>
    Private Sub DeleteLink(sender As Object, e As EventArgs, LinkID As Long)
        EditB_Click(sender, e)
        If CustomMod.SysEditMode.EditingMode Then
            Dim FieldSet As New CustomMod.TableRecord
            With FieldSet
                .TableName = "grouplink"
                .dLookup = New Dictionary(Of String, Integer)
                FieldSet = CustomMod.SetRec(FieldSet)
                .dFields(0).fData = LinkID
                FieldSet = CustomMod.DeleteRec(FieldSet)
                ' DeleteRec returning key 0 is taken as success; otherwise no message is shown and
                ' L3 is left as it is.
                If .dFields(0).fData = 0 Then
                    MsgBox("Record deleted successfully!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Record deleted")
                    RefreshPage2()
                End If
            End With
            FieldSet = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Shared double-click handler for L1, L2 and L3: the row's NEXT_FORM cell names the form to
    ''' open and F_ID is passed as its id text, e.g. EditServed with ServedID from L1 or EditGroup
    ''' with GroupJoinID from L3.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        ' A grid with no rows has no current row, so nothing opens.
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim ChildID As Long = CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value
        CustomMod.ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString, ChildID.ToString, False)
    End Sub
    ''' <summary>
    ''' The control's Name is the field name. The value is read according to the control's type
    ''' name; for an unlisted type fldName stays empty when passed to SetFieldValue.
    ''' </summary>
    Private Sub Setvalue(sender As Object, e As EventArgs)
        Dim fldName As String = String.Empty
        Dim fVal As Object = New Object
        Select Case sender.GetType.Name
            Case "ComboBox" : fldName = CType(sender, ComboBox).Name : fVal = CType(sender, ComboBox).SelectedValue
            Case "TextBox" : fldName = CType(sender, TextBox).Name : fVal = CType(sender, TextBox).Text
            Case "CheckBox" : fldName = CType(sender, CheckBox).Name : fVal = CType(sender, CheckBox).Checked
            Case "RadioButton" : fldName = CType(sender, RadioButton).Name : fVal = CType(sender, RadioButton).Checked
            ' SelectedIndex is stored, mirroring ShowRecord, which sets SelectedIndex from the
            ' field.
            Case "CheckedListBox" : fldName = CType(sender, ListBox).Name : fVal = CType(sender, CheckedListBox).SelectedIndex
            Case "DateTimePicker" : fldName = CType(sender, DateTimePicker).Name : fVal = CType(sender, DateTimePicker).Value
        End Select
        cRec = CustomMod.SetFieldValue(cRec, fldName, fVal)
        SaveInfo()
    End Sub
    ''' <summary>
    ''' Called once from Load. The three lookup combos come from the database; Gender uses a local
    ''' table whose ids 0, 1 and 2 drive SetHead.
    ''' </summary>
    Private Sub SetCombos()
        SetComboOption("ID", "CONCAT(ParishName,' - (',City,')')", "ParishName", "", "parishlist", ParishID)
        SetComboOption("StateID", "StateText", "StateText", "", "statelist", StateID)
        SetComboOption("StatusID", "StatusText", "StatusText", "", "status", Status)
        ' Tables.Add throws if cRst3 already exists, which is why this runs only at load.
        cRst.Tables.Add("cRst3")
        cRst.Tables("cRst3").Columns.Add("ID", GetType(Long))
        cRst.Tables("cRst3").Columns.Add("I_DESC", GetType(String))
        cRst.Tables("cRst3").Rows.Add(0, "<Unspecified>")
        cRst.Tables("cRst3").Rows.Add(1, "Male")
        cRst.Tables("cRst3").Rows.Add(2, "Female")
        Gender.DataSource = cRst.Tables("cRst3")
        Gender.DisplayMember = "I_DESC"
        Gender.ValueMember = "ID"
        Gender.Refresh()
        Gender.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Builds e.g. "SELECT StateID As ID, StateText As I_DESC FROM statelist ORDER BY StateText";
    ''' an empty cWhere or cOrder drops that clause. ComboTab loads the result into a cRst table
    ''' named after cTable.
    ''' </summary>
    Private Sub SetComboOption(cId As String, cText As String, cOrder As String, cWhere As String, cTable As String, cCombo As ComboBox)
        Dim cSql As String = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        If cWhere.Length > 0 Then
            cSql &= " WHERE " & cWhere
        End If
        If cOrder.Length > 0 Then
            cSql &= " ORDER BY " & cOrder
        End If
        cRst = CustomMod.ComboTab(cSql, cTable, cRst)
        cCombo.DataSource = cRst.Tables(cTable)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        ' Each combo starts on value 0 until ShowRecord sets the stored value.
        cCombo.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Both headers start hidden. Only an Int64 Gender value other than 0 shows one: 1 shows
    ''' UAHead1, any other value shows UAHead2.
    ''' </summary>
    Private Sub SetHead()
        UAHead1.Visible = False
        UAHead2.Visible = False
        Try
            ' Before ValueMember is set, SelectedValue is not the Int64 ID, so the type is checked
            ' first.
            If Gender.SelectedValue.GetType.Name = "Int64" Then
                If Gender.SelectedValue <> 0 Then
                    If Gender.SelectedValue = 1 Then
                        UAHead1.Visible = True
                    Else
                        UAHead1.Visible = False
                    End If
                    UAHead2.Visible = Not UAHead1.Visible
                End If
            End If
        Catch ex As Exception
            ' A missing selection makes SelectedValue Nothing; the exception is swallowed and both
            ' headers stay hidden.
            Err.Clear()
        End Try
    End Sub
    Private Sub ShowCapt()
        ShowName.Text = "Properties for " & LName.Text & ", " & FName.Text
    End Sub
    ''' <summary>
    ''' Any edit marks the record modified and enables Apply.
    ''' </summary>
    Private Sub SaveInfo()
        If Not cRec.ModFlag Then
            cRec.ModFlag = True
        End If
        ApplyB.Enabled = True
    End Sub

    Private Sub SetPage0()

    End Sub
    ''' <summary>
    ''' Runs each time tab 1 is selected, but PageListOption queries only on the first visit, once
    ''' tables L1 and L2 exist in cRst. L1 lists positions served and L2 talks given, both filtered
    ''' by the person's key.
    ''' </summary>
    Private Sub SetPage1()
        ' The RIGHT JOIN keeps every weekendpositions row even without a matching weekend; a
        ' missing date shows "???", others as mm/dd/yy.
        Dim cSql As String = "SELECT ServedID As F_ID, PositionName AS FMT2, " & "weekends.Description AS FMT1, IFNULL(DATE_FORMAT(DateStart,'%m/%d/%y'),'???') AS FMT3, positions.PositionID, ImageOb, 'EditServed' As NEXT_FORM" &
            " FROM ((weekends RIGHT JOIN weekendpositions ON weekends.WeekendID = weekendpositions.WeekendID)" &
            " LEFT JOIN positions ON weekendpositions.PositionID = positions.PositionID)" &
            " LEFT JOIN imagtools ON positions.ImageID = imagtools.ImageID" &
            " WHERE (PersonID = " & cRec.dFields(0).fData.ToString & ")" &
            " ORDER BY weekends.WeekendID;"
        PageListOption(cSql, L1)
        ' Every talk row gets ImageID 22 in the inner query so the outer join can attach its
        ' image; a missing weekend shows "Not Listed".
        cSql = "SELECT F_ID, FMT1, FMT2, FMT3, 'EditTalkG' As NEXT_FORM, ImageOb FROM (SELECT LinkID AS F_ID, talks.Talk AS FMT2, " &
            "IFNULL(weekends.Description,'Not Listed') AS FMT1, IFNULL(DATE_FORMAT(DateStart,'%m/%d/%y'),'???') AS FMT3, talks.TalkID, 22 As ImageID FROM " &
            "(talklink LEFT JOIN talks ON talklink.TalkID = talks.TalkID) LEFT JOIN weekends ON talklink.WeekendID = weekends.WeekendID " &
            "WHERE (talklink.PersonID = " & cRec.dFields(0).fData.ToString & ") ) " &
            " AS sl1 INNER JOIN imagtools ON sl1.ImageID = imagtools.ImageID ORDER BY F_ID"
        PageListOption(cSql, L2)
    End Sub
    ''' <summary>
    ''' Lists the person's grouplink rows joined to their groups. F_ID is the group id, which
    ''' ListSender opens in EditGroup; FMT3 is the link id, used by GetButtonID to delete the
    ''' membership.
    ''' </summary>
    Private Sub SetPage2()
        Dim cSql As String = "SELECT F_ID, FMT1, FMT2, FMT3, NEXT_FORM, ImageOb FROM (SELECT grouplink.GroupJoinID AS F_ID, groupings.GroupName AS FMT1, groupings.GroupDesc AS FMT2," & " grouplink.LinkID AS FMT3, 'EditGroup' AS NEXT_FORM, 48 AS ImageID FROM grouplink INNER JOIN groupings ON grouplink.GroupJoinID = groupings.GroupID " &
                    "WHERE (grouplink.UserID = " & cRec.dFields(0).fData.ToString & "))As mQry INNER JOIN imagtools ON mQry.ImageID = imagtools.ImageID "
        PageListOption(cSql, L3)
    End Sub
    ''' <summary>
    ''' The same list as SetPage2, routed through PageListRefresh so rows reload after a membership
    ''' is added or deleted even though table L3 already exists.
    ''' </summary>
    Private Sub RefreshPage2()
        Dim cSql As String = "SELECT F_ID, FMT1, FMT2, FMT3, NEXT_FORM, ImageOb FROM (SELECT grouplink.GroupJoinID AS F_ID, groupings.GroupName AS FMT1, groupings.GroupDesc AS FMT2," &
                    " LinkID AS FMT3, 'EditGroup' AS NEXT_FORM, 48 AS ImageID FROM grouplink INNER JOIN groupings ON grouplink.GroupJoinID = groupings.GroupID" &
                                " WHERE (grouplink.UserID = " & cRec.dFields(0).fData.ToString & "))As mQry INNER JOIN imagtools ON mQry.ImageID = imagtools.ImageID "
        PageListRefresh(cSql, L3)
    End Sub
    Private Sub SetPage3()

    End Sub
    Private Sub SetPage4()

    End Sub
    ''' <summary>
    ''' Fills only when cRst has no table named after the grid. Designer columns are named grid name
    ''' plus suffix, e.g. L3_FMT3, and are bound here to the query's aliases, so those columns must
    ''' exist on the grid.
    ''' </summary>
    Private Sub PageListOption(cSql As String, cListOb As DataGridView)
        Dim cTab As String = cListOb.Name
        If Not cRst.Tables.Contains(cTab) Then
            cRst = CustomMod.ComboTab(cSql, cTab, cRst)
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            cListOb.Columns(cTab & "_F_ID").DataPropertyName = "F_ID"
            cListOb.Columns(cTab & "_NEXT_FORM").DataPropertyName = "NEXT_FORM"
            cListOb.Columns(cTab & "_IMG").DataPropertyName = "ImageOb"
            cListOb.Columns(cTab & "_FMT1").DataPropertyName = "FMT1"
            cListOb.Columns(cTab & "_FMT2").DataPropertyName = "FMT2"
            cListOb.Columns(cTab & "_FMT3").DataPropertyName = "FMT3"
            BindListColumns(cListOb)
        End If
        cListOb.Refresh()
        cListOb.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Clears the existing rows and lets ComboTab refill the same table, which the grid is already
    ''' bound to; on a first call the full setup runs instead.
    ''' </summary>
    Private Sub PageListRefresh(cSql As String, cListOb As DataGridView)
        Dim cTab As String = cListOb.Name
        If cRst.Tables.Contains(cTab) Then
            cRst.Tables(cListOb.Name).Clear()
            cRst = CustomMod.ComboTab(cSql, cTab, cRst)
            cListOb.Refresh()
        Else
            PageListOption(cSql, cListOb)
        End If
    End Sub
    ''' <summary>
    ''' Locks every tab page, including ones not yet shown.
    ''' </summary>
    Private Sub LockMe()
        For Each cPage As TabPage In TabControl1.TabPages
            CustomMod.LockAllControls(cPage)
        Next cPage
    End Sub
    Private Sub UnlockMe()
        For Each cPage As TabPage In TabControl1.TabPages
            CustomMod.UnLockAllControls(cPage)
        Next cPage
    End Sub


    ''' <summary>
    ''' Also called from Load for a new record and from DeleteLink. EditB ends disabled whether or
    ''' not editing is allowed; only an allowed edit unlocks the pages.
    ''' </summary>
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        If CustomMod.SysEditMode.EditAllowed Then
            CancelB.Focus()
            EditB.Enabled = False
            Me.Icon = New System.Drawing.Icon(Me.GetType, "Lock3.ico")
            UnlockMe()
        Else
            EditB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' An unmodified record closes at once. After Yes, a ModFlag still set after SavePerson means
    ''' the save did not finish, so the form redisplays the record and stays open.
    ''' </summary>
    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        If cRec.ModFlag Then
            Beep()
            Select Case MsgBox("Current record properties have been modified." & vbCrLf &
            "Do you want to save the changes?",
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Changes Not Saved!!")
                Case MsgBoxResult.Cancel 'abort actions
                    Exit Sub
                Case MsgBoxResult.Yes 'save changes
                    ' Save's own check refuses a record without its required entry.
                    If FName.Text = "" Then ApplyB_Click(sender, e) : Exit Sub
                    SavePerson()
                    If cRec.ModFlag Then
                        ShowRecord()
                        Exit Sub
                    Else
                        MsgBox("Changes to record successfully saved.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Changes stored.")
                    End If
                ' No falls through to Close, discarding the edits held in cRec.
                Case MsgBoxResult.No 'disregard changes
                Case Else
                    Exit Sub
            End Select
        End If
        Me.Close()
    End Sub

    Private Sub CancelB_Click(sender As Object, e As EventArgs) Handles CancelB.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' FName must be filled before any save. If SavePerson leaves ModFlag set, the form stays
    ''' unlocked with Apply still enabled.
    ''' </summary>
    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        If FName.Text = "" Then
            MsgBox("Must specify a Name before saving record", MsgBoxStyle.Exclamation, "No Name Specified")
            FName.Focus()
            Exit Sub
        End If
        If cRec.ModFlag Then
            SavePerson()
            If Not cRec.ModFlag Then
                MsgBox("Changes to record successfully saved.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Changes stored.")
                OkB.Focus()
                ApplyB.Enabled = False
                ShowRecord()
                LockMe()
                SetNormalButtons()
            End If
        End If
    End Sub

    Private Sub Gender_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Gender.SelectedIndexChanged
        SetHead()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Index 2 is Tab3's page while that page is present.
        Select Case TabControl1.SelectedIndex
            Case 0
                SetPage0()
            Case 1
                SetPage1()
            Case 2
                SetPage2()
            Case 3
                SetPage3()
            Case 4
                SetPage4()
        End Select
    End Sub
    ''' <summary>
    ''' When shown modally for a saved record while EditWeekend is open in link mode 3, the person's
    ''' key is handed to it as LinkCandidate; an unsaved new record, key 0, hands nothing.
    ''' </summary>
    Private Sub EditPerson_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Modal And cRec.dFields(0).fData <> 0 Then
            If CustomMod.IsLoaded("EditWeekend") Then
                If DirectCast(CustomMod.FrmPoint("EditWeekend"), EditWeekend).LinkMode = 3 Then
                    DirectCast(CustomMod.FrmPoint("EditWeekend"), EditWeekend).LinkCandidate = cRec.dFields(0).fData
                End If
            End If
        End If
        cRst = Nothing
    End Sub
    Public Sub SetEditingMode()
        ' Edit needs AccModify and AddGroup needs AccSecurity, each also requiring the system-wide
        ' EditAllowed.
        EditB.Enabled = CustomMod.CurrentUser.IsAuthorized(AccModify) And CustomMod.SysEditMode.EditAllowed
        AddGroupB.Enabled = CustomMod.CurrentUser.IsAuthorized(AccSecurity) And CustomMod.SysEditMode.EditAllowed
        If Not CustomMod.CurrentUser.IsAuthorized(AccSecurity) Then
            ' Without AccSecurity the last tab is removed, so tab index 2 never occurs and SetPage2
            ' is not reached.
            TabControl1.TabPages.Remove(Tab3)
        End If
        ' Email needs any one of the three rights.
        EmailB.Enabled = CustomMod.CurrentUser.IsAuthorized(AccEnter) Or CustomMod.CurrentUser.IsAuthorized(AccRector) Or CustomMod.CurrentUser.IsAuthorized(AccSecratariate)
    End Sub
    Private Sub nPwd_Validated(sender As Object, e As EventArgs) Handles nPwd.Validated
        ' The record key goes into HashPwd, so the stored value depends on the id. Pwd is set
        ' here by name because the control is not named after the field.
        Dim pVal As String = CustomMod.CurrentUser.HashPwd(nPwd.Text, cRec.dFields(0).fData)
        cRec = CustomMod.SetFieldValue(cRec, "Pwd", pVal)
        SaveInfo()
    End Sub
    ''' <summary>
    ''' Relies on SaveRec clearing ModFlag on success and giving a new record its key.
    ''' </summary>
    Private Sub SavePerson()
        ' A new person gets its id from the first save, so a password typed for it is hashed again with
        ' that id, as the login hashes it, and saved.
        Dim NewRec As Boolean = (cRec.dFields(0).fData = 0)
        cRec = CustomMod.SaveRec(cRec)
        If NewRec And nPwd.Text <> "" And Not cRec.ModFlag Then
            ' Reloading puts the newly assigned key into cRec before the password is hashed again.
            cRec = CustomMod.LoadRec(cRec)
            nPwd_Validated(nPwd, EventArgs.Empty)
            cRec = CustomMod.SaveRec(cRec)
        End If
    End Sub
    Private Sub AddGroupB_Click(sender As Object, e As EventArgs) Handles AddGroupB.Click
        ' The person's key is passed as the dialog's id text; L3 is reloaded afterwards so a new
        ' membership shows.
        CustomMod.ReopenDialog("AddGroupToUser", cRec.dFields(0).fData.ToString, True)
        RefreshPage2()
    End Sub
    Private Sub EmailB_Click(sender As Object, e As EventArgs) Handles EmailB.Click
        ' Sending needs an address; an empty Email box stops here with a warning.
        If Email.Text.Length = 0 Then
            Beep()
            MsgBox("This person does not have an email address assigned to send to." & vbCrLf &
                   "Must assign an email address before sending email.", MsgBoxStyle.Exclamation, "No email address!")
        Else
            CustomMod.ReopenDialog("SendMail", Email.Text, True)
        End If
    End Sub
End Class
