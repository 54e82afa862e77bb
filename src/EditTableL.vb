''' <summary>
''' Edits one tblassignment record, which pairs a person (RecID) with a weekend table (WeTableID);
''' the record ID comes in through the form's Text, and an empty Text starts a new record. Load
''' builds the record's field map, loads it, fills both combos from the weekend the table belongs to
''' and then copies field values into the controls. Each bound control's Validated event writes its
''' value back into cRec and enables Apply. Apply and OK save through SaveRec and treat a ModFlag
''' still set afterwards as a failed save. Combos must be filled before ShowRecord, or their
''' SelectedValue has nothing to match.
''' </summary>
Public Class EditTableL
    Dim TableName As String = "tblassignment"
    Dim DefHeader As String = "New Record"
    Dim RecHeader As String = "Table Assignment ID# "
    ''' <summary>
    ''' Caches every combo and grid source table, keyed by the table name passed to ComboTab, so the
    ''' same name is not queried twice.
    ''' </summary>
    Dim cRst As New DataSet
    ''' <summary>
    ''' dFields(0) holds the record ID, where 0 means new or deleted; dLookup maps a control or
    ''' column name to its dFields index, which is how controls are bound.
    ''' </summary>
    Dim cRec As TableRecord

    Private Sub EditTableL_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = New Icon(Me.GetType(), "Lock3.ico")
        ' SetRec needs TableName and an empty dLookup before it can build the field map; the
        ' helpers return the record, so each result is assigned back to cRec.
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)
        If String.IsNullOrEmpty(Text) Then
            ' A new record gets ID 0 and opens straight into editing; an existing one opens
            ' locked.
            cRec.dFields(0).fData = 0
            EditB_Click(sender, e)
        Else
            cRec.dFields(0).fData = CLng(Text)
            LockMe()
            SetNormalButtons()
        End If
        ' Loads only after the ID is set, since LoadRec uses dFields(0) to find the row.
        cRec = LoadRec(cRec)
        SetCombos()
        ShowRecord()
        If IsLoaded("EditTable") Then
            ' With the table form open in link mode 1, the new assignment is tied to that form's
            ' table: the combo is preset and locked, and the record is marked modified.
            If DirectCast(FrmPoint("EditTable"), EditTable).LinkMode = 1 Then
                WeTableID.SelectedValue = CInt(DirectCast(FrmPoint("EditTable"), EditTable).WeTableID)
                WeTableID.Update()
                ' The field is written here directly because Setvalue only runs on Validated,
                ' which a programmatic selection does not raise.
                cRec.dFields(cRec.dLookup("WeTableID")).fData = WeTableID.SelectedValue
                cRec.dFields(cRec.dLookup("WeTableID")).ModFlag = True
                SaveInfo()
                WeTableID.Enabled = False
            End If
        End If
    End Sub

    Private Sub SetNormalButtons()
        ' Puts the form in its read-only state: Apply is off, and Edit and Delete follow the
        ' user's rights.
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False
    End Sub

    Private Sub ShowRecord()
        With cRec
            ' Only controls on Tab1 whose Name is a dLookup key are bound; each is filled by its
            ' control type.
            For Each cBox As Control In Tab1.Controls
                If .dLookup.ContainsKey(cBox.Name) Then
                    Try
                        ' Null values and new records (ID 0) leave the control at its default, and
                        ' any conversion error is discarded per control so one bad value does not
                        ' stop the rest.
                        If Not IsDBNull(.dFields(.dLookup(cBox.Name)).fData) And
                           .dFields(0).fData <> 0 Then
                            Select Case cBox.GetType().Name
                                Case "ComboBox"
                                    CType(cBox, ComboBox).SelectedValue = .dFields(.dLookup(cBox.Name)).fData
                                Case "TextBox"
                                    CType(cBox, TextBox).Text = .dFields(.dLookup(cBox.Name)).fData
                                Case "CheckBox"
                                    CType(cBox, CheckBox).Checked = .dFields(.dLookup(cBox.Name)).fData
                                Case "RadioButton"
                                    CType(cBox, RadioButton).Checked = .dFields(.dLookup(cBox.Name)).fData
                                Case "CheckedListBox"
                                    CType(cBox, CheckedListBox).SelectedIndex = .dFields(.dLookup(cBox.Name)).fData
                            End Select
                        End If
                    Catch
                        Err.Clear()
                    End Try
                    ' ShowRecord runs again after every save, so the handler is removed before
                    ' being added, keeping one Setvalue per control.
                    RemoveHandler cBox.Validated, AddressOf Setvalue
                    AddHandler cBox.Validated, AddressOf Setvalue
                End If
            Next
            ' For example, ID 42 gives the caption "Table Assignment ID# 42", and ID 0 gives "New
            ' Record".
            If .dFields(0).fData = 0 Then
                Text = DefHeader
            Else
                Text = RecHeader & .dFields(0).fData.ToString
            End If
            SetHead()
            ShowCapt()
            SetListClick()
        End With
    End Sub

    Private Sub SetListClick()
    End Sub

    ''' <summary>
    ''' Opens the form named in the row's NEXT_FORM cell, passing its F_ID; a grid with no current
    ''' row does nothing.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim CurID As Long = CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value
        ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString, CurID.ToString, False)
    End Sub

    Private Sub Setvalue(sender As Object, e As EventArgs)
        ' The control's Name doubles as the column name; a CheckedListBox stores its selected
        ' index, not its checked items.
        Dim ColName As String = String.Empty
        Dim SetVal As New Object
        Select Case sender.GetType().Name
            Case "ComboBox"
                ColName = CType(sender, ComboBox).Name
                SetVal = CType(sender, ComboBox).SelectedValue
            Case "TextBox"
                ColName = CType(sender, TextBox).Name
                SetVal = CType(sender, TextBox).Text
            Case "CheckBox"
                ColName = CType(sender, CheckBox).Name
                SetVal = CType(sender, CheckBox).Checked
            Case "RadioButton"
                ColName = CType(sender, RadioButton).Name
                SetVal = CType(sender, RadioButton).Checked
            Case "CheckedListBox"
                ColName = CType(sender, ListBox).Name
                SetVal = CType(sender, CheckedListBox).SelectedIndex
        End Select
        cRec = SetFieldValue(cRec, ColName, SetVal)
        SaveInfo()
    End Sub

    Private Sub SetCombos()
        Dim CurRec As New TableRecord
        ' Without the table form the member's own table gives the weekend.
        If IsLoaded("EditTable") Or cRec.dFields(0).fData <> 0 Then
            CurRec.TableName = "weekendtables"
            CurRec.dLookup = New Dictionary(Of String, Integer)
            CurRec = SetRec(CurRec)
            ' The table form's WeTableID takes precedence over the stored one, so link mode shows
            ' people from the linking table's weekend.
            CurRec.dFields(0).fData = If(IsLoaded("EditTable"), DirectCast(FrmPoint("EditTable"), EditTable).WeTableID, cRec.dFields(cRec.dLookup("WeTableID")).fData)
            CurRec = LoadRec(CurRec)
            ' LoadRec leaves the ID at 0 when no row matches, and the combos are then left
            ' unfilled.
            If CurRec.dFields(0).fData = 0 Then
                CritMess("Unable to locate Table Record", 221, "Error in SetCombos")
                Exit Sub
            End If
        End If
        ' The person list is limited to people holding position 11 or 13 on that weekend; with
        ' WeekendID 5 the filter reads ((PositionID = 11) AND (WeekendID = 5)) OR ((PositionID =
        ' 13) AND (WeekendID = 5)). The whole text also becomes the cRst table key.
        SetComboOption("t1.RecID", "t1.CName", "", "", "(SELECT people.RecID, CONCAT(FName,' ',LName) AS CName " &
                        "FROM people INNER JOIN weekendpositions ON people.RecID = weekendpositions.PersonID " &
                        "WHERE ((weekendpositions.PositionID = 11) AND (weekendpositions.WeekendID = " & CurRec.dFields(CurRec.dLookup("WeekendID")).fData & ")) OR " &
                        "((weekendpositions.PositionID = 13) AND (weekendpositions.WeekendID = " & CurRec.dFields(CurRec.dLookup("WeekendID")).fData & ")) ORDER BY CONCAT(FName,' ',LName)) t1;", RecID)
        SetComboOption("WeTableID", "TableNam", "", "", "weekendtables", WeTableID)
        CurRec = Nothing
    End Sub

    ''' <summary>
    ''' Builds "SELECT id As ID, text As I_DESC FROM table" with an optional WHERE and ORDER BY; for
    ''' example ("WeTableID","TableNam","","","weekendtables") gives "SELECT WeTableID As ID,
    ''' TableNam As I_DESC FROM weekendtables".
    ''' </summary>
    Private Sub SetComboOption(ByVal cId As String, ByVal cText As String, ByVal cOrder As String, ByVal cWhere As String, ByVal cTable As String, ByVal cCombo As ComboBox)
        Dim cSql As String = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        If cWhere.Length > 0 Then cSql &= " WHERE " & cWhere
        If cOrder.Length > 0 Then cSql &= " ORDER BY " & cOrder
        cRst = ComboTab(cSql, cTable, cRst)
        cCombo.DataSource = cRst.Tables(cTable)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        ' Setting the value to 0 clears the selection until ShowRecord sets the stored value.
        cCombo.SelectedValue = 0
    End Sub

    Private Sub SetHead()

    End Sub

    Private Sub ShowCapt()
        ShowName.Text = "Properties for Link ID# " & cRec.dFields(0).fData.ToString
    End Sub

    Private Sub SaveInfo()
        ' Marks the record dirty so OK prompts before closing, and enables Apply.
        If Not cRec.ModFlag Then
            cRec.ModFlag = True
        End If
        ApplyB.Enabled = True
    End Sub

    Private Sub SetPage0()

    End Sub

    Private Sub SetPage1()

    End Sub

    Private Sub SetPage2()

    End Sub

    Private Sub SetPage3()

    End Sub

    Private Sub SetPage4()

    End Sub

    Private Sub PageListOption(cSql As String, cListOb As DataGridView)
        ' Each grid is queried once, under its own control name; later calls only refresh the
        ' cached table.
        If Not cRst.Tables.Contains(cListOb.Name) Then
            cRst = ComboTab(cSql, cListOb.Name, cRst)
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            cListOb.Columns("F_ID").DataPropertyName = "F_ID"
            cListOb.Columns("NEXT_FORM").DataPropertyName = "NEXT_FORM"
            cListOb.Columns("IMG").DataPropertyName = "ImageOb"
            cListOb.Columns("FMT1").DataPropertyName = "FMT1"
            cListOb.Columns("FMT2").DataPropertyName = "FMT2"
            cListOb.Columns("FMT3").DataPropertyName = "FMT3"
            BindListColumns(cListOb)
        End If
        cListOb.Refresh()
    End Sub

    Private Sub LockMe()
        ' Locking goes page by page, so every control on every tab is covered.
        For Each cControl As TabPage In TabControl1.TabPages
            LockAllControls(cControl)
        Next
    End Sub

    Private Sub UnlockMe()
        For Each cControl As TabPage In TabControl1.TabPages
            UnLockAllControls(cControl)
        Next
    End Sub

    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        ' The Edit button is disabled either way: after unlocking it has served its purpose, and
        ' without edit rights it cannot work.
        If SysEditMode.EditAllowed Then
            CancelB.Focus()
            EditB.Enabled = False
            Icon = New Icon(Me.GetType(), "Lock3.ico")
            UnlockMe()
        Else
            EditB.Enabled = False
        End If
    End Sub

    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        ' Unsaved changes prompt Yes/No/Cancel: No closes without saving, and Cancel or closing
        ' the box keeps the form open.
        If cRec.ModFlag Then
            Beep()
            Select Case MsgBox("Current record properties have been modified." + vbNewLine +
                                "Do you want to save the changes?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Changes Not Saved!!")
                Case MsgBoxResult.Yes
                    ' Save's own check refuses a record without its required entry.
                    If cRec.dFields(cRec.dLookup("RecID")).fData = 0 Then ApplyB_Click(sender, e) : Exit Sub
                    cRec = SaveRec(cRec)
                    ' A ModFlag still set after SaveRec means the save failed, so the record is
                    ' redisplayed and the form stays open.
                    If cRec.ModFlag Then
                        ShowRecord()
                        Exit Sub
                    Else
                        MsgBox("Changes to record successfully saved.", vbInformation, "Changes stored.")
                    End If
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
        End If
        Close()
    End Sub

    Private Sub CancelB_Click(sender As Object, e As EventArgs) Handles CancelB.Click
        Close()
    End Sub

    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        ' An assignment cannot be saved without a person; focus moves to that combo.
        If cRec.dFields(cRec.dLookup("RecID")).fData = 0 Then
            MsgBox("Must specify a Name before saving record", MsgBoxStyle.Exclamation, "No Name Specified")
            RecID.Focus()
            Exit Sub
        End If
        If cRec.ModFlag Then
            ' After a successful save the form returns to read-only and Apply is disabled until
            ' the next change.
            cRec = SaveRec(cRec)
            If cRec.ModFlag Then
                ShowRecord()
                Exit Sub
            Else
                MsgBox("Changes to record successfully saved.", vbInformation, "Changes stored.")
            End If
            OkB.Focus()
            ApplyB.Enabled = False
            ShowRecord()
            LockMe()
            SetNormalButtons()
        End If

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab indexes 0 to 4 each have their own page routine; any other index does nothing.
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

    Private Sub GoPerson_Click(sender As Object, e As EventArgs) Handles GoPerson.Click
        ' Opens the person or table form for the selected ID; with nothing selected the button
        ' does nothing.
        If RecID.SelectedValue IsNot Nothing Then ReopenDialog("EditPerson", RecID.SelectedValue.ToString, False)
    End Sub

    Private Sub GoTable_Click(sender As Object, e As EventArgs) Handles GoTable.Click
        If WeTableID.SelectedValue IsNot Nothing Then ReopenDialog("EditTable", WeTableID.SelectedValue.ToString, False)
    End Sub

    Private Sub EditTableL_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Drops the cached combo and grid tables with the form.
        cRst = Nothing
    End Sub

    Public Sub SetEditingMode()
        ' Edit needs AccModify or AccSetup, delete needs AccDelete or AccRector, and both also need EditAllowed.
        EditB.Enabled = (CurrentUser.IsAuthorized(AccModify) Or CurrentUser.IsAuthorized(AccSetup)) And SysEditMode.EditAllowed
        DeleteB.Enabled = (CurrentUser.IsAuthorized(AccDelete) Or CurrentUser.IsAuthorized(AccRector)) And SysEditMode.EditAllowed
    End Sub

    Private Sub DeleteB_Click(sender As Object, e As EventArgs) Handles DeleteB.Click
        ' A new record has nothing to delete, so the button is simply disabled.
        If cRec.dFields(0).fData = 0 Then
            CancelB.Focus()
            DeleteB.Enabled = False
            Exit Sub
        End If
        ' Goes through the Edit path first; deletion only happens if that leaves the system in
        ' editing mode.
        EditB_Click(sender, e)
        If SysEditMode.EditingMode Then
            cRec = DeleteRec(cRec)
            ' DeleteRec returning ID 0 signals success, and the form then closes; otherwise it
            ' stays open on the record.
            If cRec.dFields(0).fData = 0 Then
                MsgBox("Record deleted successfully!", vbInformation, "Record deleted")
                Close()
            End If
        End If
    End Sub
End Class
