''' <summary>
''' Edits one weekendtables record through a form whose controls on Tab1 are matched to record
''' fields by control name, and lists the people assigned to that table from tblassignment in the L1
''' grid. On load, cRec is built with SetRec, and the record ID is taken from the form's Text, where
''' empty means a new record with ID 0. The record is then loaded, the WeekendID combo and the grid
''' are filled, and each matched control's Validated event is wired to Setvalue. Edits flow from
''' Setvalue through SetFieldValue to SaveInfo, which sets cRec.ModFlag and enables Apply. ApplyB
''' and OkB persist through SaveRec and treat a ModFlag still set afterwards as a failed save. cRst
''' is one DataSet shared by the combo and the grid, holding tables under the names given to
''' ComboTab.
''' </summary>
Public Class EditTable
    Private TableName As String = "weekendtables"
    Private DefHeader As String = "New Record"
    Private RecHeader As String = "Weekend Tables"
    Private L1Context As ContextMenuStrip
    ''' <summary>
    ''' Exposed read-only through LinkMode; it is set to 1 only around the ReopenDialog call in
    ''' AddPersonB_Click and is 0 at all other times.
    ''' </summary>
    Private _LinkMode As Integer
    ''' <summary>
    ''' Holds a handle from GetNewDDHandle that is regenerated on every ShowRecord; L1_DragEnter
    ''' refuses a drag whose ddControlID equals it.
    ''' </summary>
    Private L1ddHandle As Long
    Public ReadOnly Property LinkMode As Integer
        Get
            Return _LinkMode
        End Get
    End Property
    ''' <summary>
    ''' Field 0 holds the record's ID, which EditTable_Load sets from the form's Text; it stays 0
    ''' for a record that has not been saved yet.
    ''' </summary>
    Public ReadOnly Property WeTableID As Long
        Get
            Return cRec.dFields(0).fData
        End Get
    End Property
    ''' <summary>
    ''' Holds the "weekends" table bound to the combo and a table named after the grid (L1);
    ''' PageListOption uses the presence of that second table to decide whether the grid is already
    ''' bound.
    ''' </summary>
    Private cRst As New DataSet

    Private cRec As TableRecord
    ''' <summary>
    ''' The order matters: the ID must be in field 0 before LoadRec, and SetCombos must bind the
    ''' combo before ShowRecord assigns its SelectedValue. An empty Text opens straight into edit
    ''' mode, while any other Text must convert with CLng.
    ''' </summary>
    Private Sub EditTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = New Icon(Me.GetType, "Lock3.ico")
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)
        If String.IsNullOrEmpty(Me.Text) Then
            cRec.dFields(0).fData = 0
            EditB_Click(sender, e)
        Else
            cRec.dFields(0).fData = CLng(Me.Text)
            LockMe()
            SetNormalButtons()
        End If
        cRec = LoadRec(cRec)
        SetCombos()
        ShowRecord()
        SetPage0()
        SetDDMode()
        ' When EditWeekend is open with LinkMode 4, the table is tied to that form's weekend: the
        ' combo and the field are set, the record is marked modified, and the combo is disabled so
        ' the weekend cannot be changed here.
        If IsLoaded("EditWeekend") AndAlso DirectCast(FrmPoint("EditWeekend"), EditWeekend).LinkMode = 4 Then
            WeekendID.SelectedValue = DirectCast(FrmPoint("EditWeekend"), EditWeekend).WeekendID
            WeekendID.Update()
            ' The field is written directly because Setvalue only runs on the combo's Validated
            ' event, which a programmatic selection does not raise.
            cRec.dFields(cRec.dLookup("WeekendID")).fData = WeekendID.SelectedValue
            cRec.dFields(cRec.dLookup("WeekendID")).ModFlag = True
            SaveInfo()
            WeekendID.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Drops and the context menu are enabled for AccModify, AccSetup or AccRector. The Edit button
    ''' checks only AccModify or AccSetup.
    ''' </summary>
    Private Sub SetDDMode()

        Dim lUnlock As Boolean = (CurrentUser.IsAuthorized(AccModify) Or CurrentUser.IsAuthorized(AccSetup) Or CurrentUser.IsAuthorized(AccRector))
        ' Dropping onto L1 is switched both on and off here, but the context menu is only ever
        ' attached, never removed.
        L1.AllowDrop = lUnlock
        If lUnlock Then
            SetContextMenus()
        End If
    End Sub
    ''' <summary>
    ''' Returns the form to view mode: Edit follows SetEditingMode, and Apply stays off until
    ''' SaveInfo runs again.
    ''' </summary>
    Private Sub SetNormalButtons()
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False
    End Sub

    ''' <summary>
    ''' Pushes cRec into each control on Tab1 whose Name is a dLookup key, picking the property by
    ''' the control's exact type name, so a control whose type name is not listed gets no value.
    ''' Values are written only for an existing record (ID not 0) and a non-null field, and a
    ''' conversion error on one field is swallowed so the rest are still filled.
    ''' </summary>
    Private Sub ShowRecord()
        For Each cCtl As Control In Tab1.Controls
            With cRec
                If .dLookup.ContainsKey(cCtl.Name) Then
                    Try

                        If Not IsDBNull(.dFields(.dLookup(cCtl.Name)).fData) And .dFields(0).fData <> 0 Then

                            Select Case cCtl.GetType.Name

                                Case "ComboBox"
                                    DirectCast(cCtl, ComboBox).SelectedValue = .dFields(.dLookup(cCtl.Name)).fData
                                Case "TextBox"
                                    DirectCast(cCtl, TextBox).Text = .dFields(.dLookup(cCtl.Name)).fData
                                Case "CheckBox"
                                    DirectCast(cCtl, CheckBox).Checked = .dFields(.dLookup(cCtl.Name)).fData
                                Case "RadioButton"
                                    DirectCast(cCtl, RadioButton).Checked = .dFields(.dLookup(cCtl.Name)).fData
                                Case "CheckedListBox"
                                    DirectCast(cCtl, CheckedListBox).SelectedIndex = .dFields(.dLookup(cCtl.Name)).fData

                            End Select
                        End If
                    Catch
                        Err.Clear()
                    End Try
                    ' Removing the handler before adding it keeps exactly one Setvalue handler per
                    ' control, because ShowRecord runs again after each Apply and after each
                    ' failed save.
                    RemoveHandler cCtl.Validated, AddressOf Setvalue
                    AddHandler cCtl.Validated, AddressOf Setvalue
                End If
            End With
        Next
        With cRec
            ' With ID 0 the caption is DefHeader; with ID 27 it becomes "Weekend Tables27".
            If .dFields(0).fData = 0 Then
                Me.Text = DefHeader
            Else
                Me.Text = RecHeader & .dFields(0).fData.ToString
            End If
        End With
        SetHead()
        ShowCapt()
        SetListClick()
    End Sub
    ''' <summary>
    ''' Runs at the end of every ShowRecord; the double-click handler is detached first so it is
    ''' never attached twice.
    ''' </summary>
    Private Sub SetListClick()
        RemoveHandler L1.DoubleClick, AddressOf ListSender
        AddHandler L1.DoubleClick, AddressOf ListSender
        L1ddHandle = GetNewDDHandle()
        SetGridSize(L1)
    End Sub
    ''' <summary>
    ''' Each item's Tag (0 Delete, 1 Secretary, 2 Table Leader) is the value ContextClick branches
    ''' on.
    ''' </summary>
    Private Sub SetContextMenus()
        L1Context = New ContextMenuStrip
        AddContextItem(L1Context, 0, "Delete")
        L1Context.Items.Add(New ToolStripSeparator)
        AddContextItem(L1Context, 1, "Secretary")
        AddContextItem(L1Context, 2, "Table Leader")
        L1.ContextMenuStrip = L1Context

    End Sub
    ''' <summary>
    ''' Adds an item that carries cTag and routes its Click to ContextClick; a failure is reported
    ''' through CritMess and is not raised.
    ''' </summary>
    Private Function AddContextItem(ByRef cMs As ContextMenuStrip, ByVal cTag As Long, ByVal cItm As String) As Boolean
        AddContextItem = False
        Try
            Dim obTsi As ToolStripMenuItem = cMs.Items.Add(cItm)
            obTsi.Tag = cTag
            AddHandler obTsi.Click, AddressOf ContextClick
        Catch ex As Exception
            CritMess(Err.Description, Err.Number, "Error in AddContextItem")
            Err.Clear()
        End Try

    End Function
    ''' <summary>
    ''' Acts on the tblassignment row under the grid's current row. A click made outside edit mode
    ''' first tries EditB_Click and stops if edit mode still isn't on. Tag 0 deletes the row, while
    ''' tags 1 and 2 invert Secretary or TableLeader and save, so a second click restores the flag.
    ''' The grid is then reloaded so the image follows the new flags.
    ''' </summary>
    Private Sub ContextClick(sender As Object, e As EventArgs)
        If Not SysEditMode.EditingMode Then
            EditB_Click(sender, e)
            If Not SysEditMode.EditingMode Then Exit Sub
        End If
        Dim obTsi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The grid is recovered from SourceControl, the control the menu was opened on.
        Dim cMenu As ContextMenuStrip = CType(obTsi.GetCurrentParent(), ContextMenuStrip)
        Dim cGrid As DataGridView = CType(cMenu.SourceControl, DataGridView)
        Dim cRow As DataGridViewRow = cGrid.CurrentRow
        If cRow Is Nothing Then Exit Sub
        ' F_ID is the alias of tblassignment.AttableID in the grid query.
        Dim nId As Long = cRow.Cells("F_ID").Value
        Dim nTag As Long = obTsi.Tag
        Dim xRec As New TableRecord
        With xRec
            .dLookup = New Dictionary(Of String, Integer)
            .TableName = "tblassignment"
            xRec = SetRec(xRec)
            .dFields(0).fData = nId
            xRec = FindRec(xRec)
            ' Case 0 does nothing here; the row is deleted below, after FindRec has loaded it like
            ' the other cases.
            Select Case nTag
                Case 0
                Case 1
                    xRec = SetFieldValue(xRec, "Secretary", Not (xRec.dFields(xRec.dLookup("Secretary")).fData))
                Case 2
                    xRec = SetFieldValue(xRec, "TableLeader", Not (xRec.dFields(xRec.dLookup("TableLeader")).fData))
            End Select
            If nTag = 0 Then
                xRec = DeleteRec(xRec)
            Else
                xRec = SaveRec(xRec)
            End If
            .dLookup = Nothing
        End With
        xRec = Nothing
        RefreshPage0()
    End Sub

    ''' <summary>
    ''' Opens the form named in the row's NEXT_FORM column, which the grid query always sets to
    ''' 'EditTableL', passing F_ID as the record ID.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim nId As Long = DirectCast(sender, DataGridView).CurrentRow.Cells("F_ID").Value
        ReopenDialog(DirectCast(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString, nId.ToString, False)
    End Sub
    ''' <summary>
    ''' The control Name must equal the field name, because SetFieldValue stores the value by that
    ''' name.
    ''' </summary>
    Private Sub Setvalue(sender As Object, e As EventArgs)
        Dim cName As String = String.Empty
        Dim cVal As Object = New Object
        ' Each type reads back the same property ShowRecord writes, so a field round-trips between
        ' control and record; an unlisted type leaves cName empty.
        Select Case sender.GetType.Name

            Case "ComboBox"
                cName = DirectCast(sender, ComboBox).Name
                cVal = DirectCast(sender, ComboBox).SelectedValue
            Case "TextBox"
                cName = DirectCast(sender, TextBox).Name
                cVal = DirectCast(sender, TextBox).Text
            Case "CheckBox"
                cName = DirectCast(sender, CheckBox).Name
                cVal = DirectCast(sender, CheckBox).Checked
            Case "RadioButton"
                cName = DirectCast(sender, RadioButton).Name
                cVal = DirectCast(sender, RadioButton).Checked
            Case "CheckedListBox"
                cName = DirectCast(sender, ListBox).Name
                cVal = DirectCast(sender, CheckedListBox).SelectedIndex

        End Select
        ' Every validated control marks the record modified, even when its value is unchanged,
        ' because SaveInfo runs unconditionally.
        cRec = SetFieldValue(cRec, cName, cVal)
        SaveInfo()
    End Sub

    Private Sub SetCombos()
        SetComboOption("WeekendID", "CONCAT(Description,' - (',DateStart,')')", "WeekendID", "", "weekends", WeekendID)
    End Sub
    ''' <summary>
    ''' Builds "SELECT id As ID, text As I_DESC FROM table", adding WHERE and ORDER BY only when
    ''' those strings are non-empty. For SetCombos this gives "SELECT WeekendID As ID, CONCAT(...)
    ''' As I_DESC FROM weekends ORDER BY WeekendID". The result lands in cRst under the table name,
    ''' and the combo is bound to it and set to value 0 until ShowRecord writes the record's own
    ''' value.
    ''' </summary>
    Private Sub SetComboOption(cId As String, cText As String, cOrder As String, cWhere As String, cTable As String, cCombo As ComboBox)
        Dim cSql = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        If cWhere.Length > 0 Then
            cSql = cSql & " WHERE " & cWhere
        End If
        If cOrder.Length > 0 Then
            cSql = cSql & " ORDER BY " & cOrder
        End If
        cRst = ComboTab(cSql, cTable, cRst)
        cCombo.DataSource = cRst.Tables(cTable)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        cCombo.SelectedValue = 0
    End Sub
    Private Sub SetHead()

    End Sub
    Private Sub ShowCapt()
        ShowName.Text = "Properties for Table ID# " & cRec.dFields(0).fData.ToString
    End Sub
    ''' <summary>
    ''' Marks cRec changed and enables Apply; OkB_Click and ApplyB_Click rely on ModFlag to decide
    ''' whether anything must be saved.
    ''' </summary>
    Private Sub SaveInfo()
        If Not cRec.ModFlag Then
            cRec.ModFlag = True
        End If
        ApplyB.Enabled = True
    End Sub
    ''' <summary>
    ''' Yields one row per person assigned to this table: F_ID, the full name (FMT1), Secretary
    ''' (FMT2) and TableLeader (FMT3). It also returns NEXT_FORM for ListSender and an image picked
    ''' by the IF, with Secretary checked before TableLeader. A row whose ImageID has no match in
    ''' imagtools is dropped by the inner join.
    ''' </summary>
    Private Sub SetPage0()

        Dim cSql As String = "SELECT icl.*, 'EditTableL' AS NEXT_FORM, imagtools.ImageOb " &
            "FROM (SELECT tblassignment.AttableID AS F_ID, CONCAT(FName,' ',LName) AS FMT1, tblassignment.Secretary AS FMT2, " &
            "tblassignment.TableLeader AS FMT3, tblassignment.WeTableID, " &
            "IF(Secretary,49,IF(TableLeader,12,16)) AS ImageID " &
            "FROM tblassignment INNER JOIN people ON tblassignment.RecID = people.RecID " &
            "WHERE tblassignment.WeTableID = " & cRec.dFields(0).fData & ")  AS icl INNER JOIN imagtools ON icl.ImageID = imagtools.ImageID;"
        PageListOption(cSql, L1)
    End Sub
    ''' <summary>
    ''' Uses the same query as SetPage0 but refills the already bound table instead of binding the
    ''' grid again.
    ''' </summary>
    Private Sub RefreshPage0()
        Dim cSql As String = "SELECT icl.*, 'EditTableL' AS NEXT_FORM, imagtools.ImageOb " &
            "FROM (SELECT tblassignment.AttableID AS F_ID, CONCAT(FName,' ',LName) AS FMT1, tblassignment.Secretary AS FMT2, " &
            "tblassignment.TableLeader AS FMT3, tblassignment.WeTableID, " &
            "IF(Secretary,49,IF(TableLeader,12,16)) AS ImageID " &
            "FROM tblassignment INNER JOIN people ON tblassignment.RecID = people.RecID " &
            "WHERE tblassignment.WeTableID = " & cRec.dFields(0).fData & ")  AS icl INNER JOIN imagtools ON icl.ImageID = imagtools.ImageID;"

        PageListRefresh(cSql, L1)
    End Sub
    Private Sub SetPage1()

    End Sub
    Private Sub SetPage2()

    End Sub
    Private Sub SetPage3()

    End Sub
    Private Sub SetPage4()

    End Sub
    ''' <summary>
    ''' Only the first call for a grid queries and binds it. Its columns must be named after the
    ''' grid plus _F_ID, _NEXT_FORM, _IMG and _FMT1 to _FMT3 (for example L1_FMT1), and each is
    ''' mapped to a query alias. Later calls only repaint, so returning to tab 0 does not requery.
    ''' </summary>
    Private Sub PageListOption(cSql As String, cListOb As DataGridView)
        Dim cName As String = cListOb.Name
        If Not cRst.Tables.Contains(cName) Then
            cRst = ComboTab(cSql, cName, cRst)
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            cListOb.Columns(cName & "_F_ID").DataPropertyName = "F_ID"
            cListOb.Columns(cName & "_NEXT_FORM").DataPropertyName = "NEXT_FORM"
            cListOb.Columns(cName & "_IMG").DataPropertyName = "ImageOb"
            cListOb.Columns(cName & "_FMT1").DataPropertyName = "FMT1"
            cListOb.Columns(cName & "_FMT2").DataPropertyName = "FMT2"
            cListOb.Columns(cName & "_FMT3").DataPropertyName = "FMT3"
            BindListColumns(cListOb)
        End If
        cListOb.Refresh()
        cListOb.Font = New Drawing.Font("Arial", 9, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Clears the existing table's rows and refills it through ComboTab, so the grid stays bound to
    ''' the same DataTable; if no table exists yet, it falls back to the full bind.
    ''' </summary>
    Private Sub PageListRefresh(cSql As String, cListOb As DataGridView)
        Dim cName As String = cListOb.Name
        If cRst.Tables.Contains(cName) Then
            cRst.Tables(cListOb.Name).Clear()
            cRst = ComboTab(cSql, cName, cRst)
            cListOb.Refresh()
        Else
            PageListOption(cSql, cListOb)
        End If
    End Sub
    ''' <summary>
    ''' Applies LockAllControls to every tab page; UnlockMe undoes this when edit mode is entered.
    ''' </summary>
    Private Sub LockMe()
        For Each cTab As TabPage In TabControl1.TabPages
            LockAllControls(cTab)
        Next
    End Sub
    Private Sub UnlockMe()
        For Each cTab As TabPage In TabControl1.TabPages
            UnLockAllControls(cTab)
        Next
    End Sub
    ''' <summary>
    ''' Called by the button and also directly from Load, ContextClick and L1_DragDrop; those
    ''' callers then check SysEditMode.EditingMode themselves. Edit is disabled on both paths, so it
    ''' cannot be pressed twice.
    ''' </summary>
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        If SysEditMode.EditAllowed Then
            CancelB.Focus()
            EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType, "Lock3.ico")
            UnlockMe()
        Else
            EditB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closes the form, first offering to save any changes: Yes saves, No discards, and Cancel
    ''' keeps the form open. A ModFlag still set after SaveRec counts as a failed save, so the
    ''' record is redisplayed and the form stays open.
    ''' </summary>
    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click

        If cRec.ModFlag Then
            Beep()
            Select Case MsgBox("Current record properties have been modified." & vbCrLf &
                       "Do you want to save the changes?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Changes Not Saved!!")
                Case MsgBoxResult.Yes
                    ' Save's own check refuses a record without its required entry.
                    If cRec.dFields(cRec.dLookup("WeekendID")).fData = 0 Then ApplyB_Click(sender, e) : Exit Sub
                    cRec = SaveRec(cRec)
                    If cRec.ModFlag Then
                        ShowRecord()
                        Exit Sub
                    Else
                        MsgBox("Changes to record successfully saved.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Changes stored.")

                    End If

                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    Exit Sub

            End Select

        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without asking, so any unsaved changes are dropped.
    ''' </summary>
    Private Sub CancelB_Click(sender As Object, e As EventArgs) Handles CancelB.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Saves without closing. A WeekendID of 0 blocks the save, and nothing happens when ModFlag is
    ''' clear. After a successful save the form is redisplayed, locked and returned to view mode.
    ''' </summary>
    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        If cRec.dFields(cRec.dLookup("WeekendID")).fData = 0 Then
            MsgBox("Must specify a weekend before saving record", MsgBoxStyle.Exclamation, "No weekend Specified")
            TableNam.Focus()
            Exit Sub
        End If
        If cRec.ModFlag Then
            cRec = SaveRec(cRec)
            If cRec.ModFlag Then
                ShowRecord()
                Exit Sub
            Else
                MsgBox("Changes to record successfully saved.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Changes stored.")
            End If
            OkB.Focus()
            ApplyB.Enabled = False
            ShowRecord()
            LockMe()
            SetNormalButtons()
        End If
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab index 0 to 4 maps to SetPage0 to SetPage4; any other index is ignored.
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

    Private Sub GoWeekend_Click(sender As Object, e As EventArgs) Handles GoWeekend.Click
        ' Opens EditWeekend with the combo's value as the record ID, but only when a weekend is
        ' selected.
        If WeekendID.SelectedValue IsNot Nothing Then ReopenDialog("EditWeekend", WeekendID.SelectedValue.ToString, False)
    End Sub

    Private Sub EditTable_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releases the form's reference to the shared DataSet on close.
        cRst = Nothing
    End Sub

    Public Sub SetEditingMode()
        ' Evaluated on every call; SetNormalButtons invokes it on loading an existing record and
        ' after each successful Apply.
        EditB.Enabled = (CurrentUser.IsAuthorized(AccModify) Or CurrentUser.IsAuthorized(AccSetup)) And SysEditMode.EditAllowed
    End Sub


    ''' <summary>
    ''' Assignments need this table's ID, so a new record is saved first if the user clicks Ok.
    ''' LinkMode is 1 only for the duration of the ReopenDialog call, and the grid is reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub AddPersonB_Click(sender As Object, e As EventArgs) Handles AddPersonB.Click
        If cRec.dFields(0).fData = 0 Then
            If MsgBox("Current Table Record must be saved before adding to this list." & vbCrLf & _
                      "Click 'Ok' to safe the record or 'Cancel' to cancel.", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Must save first") = MsgBoxResult.Ok Then
                cRec = SaveRec(cRec)
            Else
                Exit Sub
            End If
        End If
        _LinkMode = 1
        ReopenDialog("EditTableL", "", True)
        _LinkMode = 0
        RefreshPage0()
    End Sub
#Region "Drag/Drop Code"
    ''' <summary>
    ''' Adds a tblassignment row linking a person to this table. The dropped text is parsed as a
    ''' RecID (0 when not numeric) to look for an existing assignment of that person here, and if
    ''' one is found the user must answer Yes to add another. Edit mode is entered if needed, and
    ''' the new row takes its RecID from ddGroup at ddControlID with both flags False.
    ''' </summary>
    Private Sub L1_DragDrop(sender As Object, e As DragEventArgs) Handles L1.DragDrop
        Dim xRec As New TableRecord
        With xRec
            .TableName = "tblassignment"
            .dLookup = New Dictionary(Of String, Integer)
            xRec = SetRec(xRec)
            .dFields(0).fData = 0
            Dim cDropID As Long = 0
            Long.TryParse(CStr(e.Data.GetData(DataFormats.Text)), cDropID)
            xRec = FindTheRec(xRec, "SELECT * FROM tblassignment WHERE (WeTableID = " & cRec.dFields(cRec.dLookup("WeTableID")).fData & ") AND (RecID = " & cDropID & ")")
            If .dFields(0).fData <> 0 Then 'Red Flag - May not be allowed
                Beep()
                Select Case MsgBox("A record with the specified information already exists in this container." & vbCrLf & "Are you sure that you want add this record?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Are you sure??")
                    Case MsgBoxResult.Cancel, MsgBoxResult.No
                        Exit Sub
                End Select
            End If
            If Not SysEditMode.EditingMode Then
                EditB_Click(sender, e)
                If Not SysEditMode.EditingMode Then Exit Sub
            End If
            ' Field 0 is reset to 0, the value this code uses for a record not yet stored, after
            ' FindTheRec may have filled it with an existing row's ID.
            .dFields(0).fData = 0
            xRec = SetFieldValue(xRec, "WeTableID", cRec.dFields(0).fData)
            xRec = SetFieldValue(xRec, "RecID", ddGroup(ddControlID).ValueLong)
            xRec = SetFieldValue(xRec, "TableLeader", False)
            xRec = SetFieldValue(xRec, "Secretary", False)
            xRec = SaveRec(xRec)
            ' The grid is refreshed only when the save left a non-zero ID; ddControlID is cleared
            ' either way.
            If .dFields(0).fData <> 0 Then RefreshPage0()
            ddControlID = 0
            .dLookup = Nothing
        End With
        xRec = Nothing

    End Sub

    Private Sub L1_DragEnter(sender As Object, e As DragEventArgs) Handles L1.DragEnter
        ' Only text data is accepted, as a copy, and only when ddControlID differs from L1's own
        ' handle.
        If Not (ddControlID = L1ddHandle) And e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


#End Region

End Class
