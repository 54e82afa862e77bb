''' <summary>
''' Edits one row of the weekendpositions table, which ties a person, a position and a weekend
''' together. On load the record id comes from the form's Text, where empty means a new record with
''' id 0. LoadRec then fills cRec, and the three combos are bound from lookup tables in the shared
''' cRst dataset. ShowRecord copies field values into the Tab1 controls and attaches Setvalue, which
''' writes edits back into cRec and marks it modified. Apply and OK save through SaveRec, and a save
''' counts as done only when ModFlag comes back cleared. Delete counts as done only when DeleteRec
''' returns the id as 0.
''' </summary>
Public Class EditServed

    ''' <summary>
    ''' Passed to the record helpers through cRec.TableName before SetRec runs.
    ''' </summary>
    Private TableName As String = "weekendpositions"

    Private DefHeader As String = "New Record"
    ''' <summary>
    ''' The caption becomes this prefix plus the id, for example "Weekend Served ID# 42". DefHeader
    ''' is used instead while the id is 0.
    ''' </summary>
    Private RecHeader As String = "Weekend Served ID# "

    ''' <summary>
    ''' Holds each lookup table under its own name, filled by SetComboOption and PageListOption, and
    ''' released when the form closes.
    ''' </summary>
    Private cRst As New DataSet

    ''' <summary>
    ''' Field 0 holds the record id, and dLookup maps a field name to its index in dFields. Every
    ''' helper returns the updated record, which is assigned back here.
    ''' </summary>
    Dim cRec As TableRecord
    ''' <summary>
    ''' The order matters here: SetRec runs before the id is set, the id is set before LoadRec, and
    ''' the combos are bound before ShowRecord so their SelectedValue can match the stored ids.
    ''' </summary>
    Private Sub EditServed_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = New Icon(Me.GetType(), "Lock3.ico")
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)

        ' CLng on a non-numeric Text throws, so callers must pass either nothing or a numeric id.
        If String.IsNullOrEmpty(Me.Text) Then
            'Building new!!!!
            cRec.dFields(0).fData = 0
            ' A new record goes straight into editing, but the controls unlock only when
            ' SysEditMode.EditAllowed is set.
            Call EditB_Click(sender, e)
        Else
            'Loading record!!!!
            cRec.dFields(0).fData = CLng(Me.Text)
            Call LockMe()
            Call SetNormalButtons()
        End If

        cRec = LoadRec(cRec)
        Call SetCombos()
        Call ShowRecord()

        'Integrate with Weekend Form!
        If IsLoaded("EditWeekend") Then
            ' In LinkMode 1 the weekend is taken from the open weekend form and the combo is
            ' disabled, so the link cannot be changed here.
            If CType(FrmPoint("EditWeekend"), EditWeekend).LinkMode = 1 Then
                Me.WeekendID.SelectedValue = CType(FrmPoint("EditWeekend"), EditWeekend).WeekendID
                Me.WeekendID.Update()
                ' The field is written directly because a programmatic SelectedValue change does
                ' not raise Validated, so Setvalue would never run.
                Me.cRec.dFields(Me.cRec.dLookup("WeekendID")).fData = Me.WeekendID.SelectedValue
                Me.cRec.dFields(Me.cRec.dLookup("WeekendID")).ModFlag = True
                Call SaveInfo()
                Me.WeekendID.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaves Apply disabled until the next edit, with Edit and Delete re-evaluated from the user's
    ''' permissions.
    ''' </summary>
    Private Sub SetNormalButtons()
        CancelB.Focus()
        Call SetEditingMode()
        ApplyB.Enabled = False
    End Sub

    ''' <summary>
    ''' Only direct children of Tab1 whose Name matches a field name are filled. While the id is 0
    ''' no values are pushed, so a new record keeps the combo defaults.
    ''' </summary>
    Private Sub ShowRecord()
        With cRec
            For Each cControl As Control In Me.Tab1.Controls
                If .dLookup.ContainsKey(cControl.Name) Then
                    Try
                        If Not IsDBNull(.dFields(.dLookup(cControl.Name)).fData) And .dFields(0).fData <> 0 Then
                            ' The match is on the exact runtime type name, so a control derived
                            ' from one of these types is skipped.
                            Select Case cControl.GetType().Name
                                Case "ComboBox"
                                    CType(cControl, ComboBox).SelectedValue = .dFields(.dLookup(cControl.Name)).fData
                                Case "TextBox"
                                    CType(cControl, TextBox).Text = CType(.dFields(.dLookup(cControl.Name)).fData, String)
                                Case "CheckBox"
                                    CType(cControl, CheckBox).Checked = CType(.dFields(.dLookup(cControl.Name)).fData, Boolean)
                                Case "RadioButton"
                                    CType(cControl, RadioButton).Checked = CType(.dFields(.dLookup(cControl.Name)).fData, Boolean)
                                Case "CheckedListBox"
                                    CType(cControl, CheckedListBox).SelectedIndex = CType(.dFields(.dLookup(cControl.Name)).fData, Integer)
                            End Select
                        End If
                    Catch
                        ' A failed conversion leaves the control showing its earlier value.
                        Err.Clear()
                    End Try
                    ' Removing before adding keeps Setvalue attached only once, even though
                    ' ShowRecord runs again after every successful Apply.
                    RemoveHandler cControl.Validated, AddressOf Setvalue
                    AddHandler cControl.Validated, AddressOf Setvalue
                End If
            Next

            If .dFields(0).fData = 0 Then
                Me.Text = DefHeader
            Else
                Me.Text = RecHeader & .dFields(0).fData.ToString
            End If
            Call SetHead()
            Call ShowCapt()
            Call SetListClick()
        End With
    End Sub

    Private Sub SetListClick()

    End Sub

    ''' <summary>
    ''' Opens the form named in the current row's NEXT_FORM cell on the row's F_ID, and does nothing
    ''' when no row is current.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim mRec As Long
        mRec = CLng(CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value)
        Call ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString(), mRec.ToString(), False)
    End Sub


    ''' <summary>
    ''' Validated handler that copies a control's value into the field of the same name and marks
    ''' the record dirty.
    ''' </summary>
    Private Sub Setvalue(sender As Object, e As EventArgs)
        Dim cName As String = String.Empty
        Dim cValue As Object = New Object()
        Select Case sender.GetType().Name
            Case "ComboBox"
                cName = CType(sender, ComboBox).Name
                cValue = CType(sender, ComboBox).SelectedValue
            Case "TextBox"
                cName = CType(sender, TextBox).Name
                cValue = CType(sender, TextBox).Text
            Case "CheckBox"
                cName = CType(sender, CheckBox).Name
                cValue = CType(sender, CheckBox).Checked
            Case "RadioButton"
                cName = CType(sender, RadioButton).Name
                cValue = CType(sender, RadioButton).Checked
            Case "CheckedListBox"
                ' The name is read through ListBox, which CheckedListBox derives from.
                cName = CType(sender, ListBox).Name
                cValue = CType(sender, CheckedListBox).SelectedIndex
        End Select
        cRec = SetFieldValue(cRec, cName, cValue)
        Call SaveInfo()
    End Sub


    ''' <summary>
    ''' RecID, PositionID and WeekendID become each combo's value column. People are listed in
    ''' last-name, then first-name order.
    ''' </summary>
    Private Sub SetCombos()
        Call SetComboOption("RecID", "CONCAT(LName,', ',FName)", "LName, FName", "", "people", PersonID)
        Call SetComboOption("PositionID", "PositionName", "", "", "positions", PositionID)
        Call SetComboOption("WeekendID", "CONCAT(Description,' - (',DateStart,')')", "WeekendID", "", "weekends", WeekendID)
    End Sub

    ''' <summary>
    ''' Builds, for example, "SELECT PositionID As ID, PositionName As I_DESC FROM positions",
    ''' adding WHERE and ORDER BY only when those arguments are non-empty.
    ''' </summary>
    Private Sub SetComboOption(ByVal cId As String, ByVal cText As String, ByVal cOrder As String, ByVal cWhere As String, ByVal cTable As String, ByVal cCombo As ComboBox)
        Dim cSql As String
        cSql = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        If cWhere.Length > 0 Then cSql = cSql & " WHERE " & cWhere
        If cOrder.Length > 0 Then cSql = cSql & " ORDER BY " & cOrder

        cRst = ComboTab(cSql, cTable, cRst)
        cCombo.DataSource = cRst.Tables(cTable)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        ' Clears the selection unless a row has ID 0, and ShowRecord sets the saved value
        ' afterwards.
        cCombo.SelectedValue = 0
    End Sub

    Private Sub SetHead()

    End Sub

    ''' <summary>
    ''' Shows 0 for a record not yet saved.
    ''' </summary>
    Private Sub ShowCapt()
        Me.ShowName.Text = "Properties for ID# " & cRec.dFields(0).fData.ToString
    End Sub

    ''' <summary>
    ''' OkB_Click relies on this flag to decide whether to prompt before closing.
    ''' </summary>
    Private Sub SaveInfo()
        If Not cRec.ModFlag Then cRec.ModFlag = True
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

    ''' <summary>
    ''' A grid is queried only the first time its name is missing from cRst. Later calls just
    ''' refresh, so the data stays from that first query.
    ''' </summary>
    Private Sub PageListOption(cSql As String, cListOb As DataGridView)
        If Not cRst.Tables.Contains(cListOb.Name) Then
            cRst = ComboTab(cSql, cListOb.Name, cRst)
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            cListOb.Columns("F_ID").DataPropertyName = "F_ID"
            cListOb.Columns("NEXT_FORM").DataPropertyName = "NEXT_FORM"
            ' The IMG column reads the ImageOb field of the result.
            cListOb.Columns("IMG").DataPropertyName = "ImageOb"
            cListOb.Columns("FMT1").DataPropertyName = "FMT1"
            cListOb.Columns("FMT2").DataPropertyName = "FMT2"
            cListOb.Columns("FMT3").DataPropertyName = "FMT3"
            BindListColumns(cListOb)
        End If
        cListOb.Refresh()
    End Sub

    Private Sub LockMe()
        For Each cControl As TabPage In Me.TabControl1.TabPages
            Call LockAllControls(cControl)
        Next
    End Sub

    Private Sub UnlockMe()
        For Each cControl As TabPage In Me.TabControl1.TabPages
            Call UnLockAllControls(cControl)
        Next
    End Sub

    ''' <summary>
    ''' Without edit permission the button is only disabled and the controls stay locked.
    ''' </summary>
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        If SysEditMode.EditAllowed Then
            Me.CancelB.Focus()
            Me.EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType(), "Lock3.ico")
            Call UnlockMe()
        Else
            Me.EditB.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Cancel, or any other way of dismissing the prompt, keeps the form open. No closes it and
    ''' drops the changes.
    ''' </summary>
    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        If cRec.ModFlag Then
            ' Verify changes
            Beep()
            Select Case MsgBox("Current record properties have been modified." & vbCrLf & "Do you want to save the changes?", vbYesNoCancel + vbExclamation, "Changes Not Saved!!")
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    ' Save's own check refuses a record without its required entry.
                    If cRec.dFields(cRec.dLookup("PersonID")).fData = 0 Then ApplyB_Click(sender, e) : Exit Sub
                    ' If ModFlag is still set after SaveRec, the save did not succeed, so the
                    ' record is redisplayed and the form stays open.
                    cRec = SaveRec(cRec)
                    If cRec.ModFlag Then
                        Call ShowRecord()
                        Exit Sub
                    End If
                    MsgBox("Changes to record successfully saved.", vbInformation, "Changes stored.")
                Case MsgBoxResult.No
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
    ''' The person check runs even when nothing changed. A save runs only when the record is flagged
    ''' as modified.
    ''' </summary>
    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        If cRec.dFields(cRec.dLookup("PersonID")).fData = 0 Then
            MsgBox("Must specify a Name before saving record", MsgBoxStyle.Exclamation, "No Name Specified")
            PersonID.Focus()
            Exit Sub
        End If

        If (cRec.ModFlag) Then
            cRec = SaveRec(cRec)
            If cRec.ModFlag = False Then
                MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
                OkB.Focus()
                ApplyB.Enabled = False
                ' Redisplays the record, which updates the caption with the id assigned to a new
                ' record, then locks the controls again.
                Call ShowRecord()
                Call LockMe()
                Call SetNormalButtons()
            End If
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab indexes above 4 do nothing.
        Select Case Me.TabControl1.SelectedIndex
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
        ' Each Go button opens the related record's own form on the id selected in its combo.
        If Me.WeekendID.SelectedValue IsNot Nothing Then Call ReopenDialog("EditWeekend", Me.WeekendID.SelectedValue.ToString(), False)
    End Sub

    Private Sub GoPerson_Click(sender As Object, e As EventArgs) Handles GoPerson.Click
        If Me.PersonID.SelectedValue IsNot Nothing Then Call ReopenDialog("EditPerson", Me.PersonID.SelectedValue.ToString(), False)
    End Sub

    Private Sub GoPosition_Click(sender As Object, e As EventArgs) Handles GoPosition.Click
        If Me.PositionID.SelectedValue IsNot Nothing Then Call ReopenDialog("EditPosition", Me.PositionID.SelectedValue.ToString(), False)
    End Sub

    Private Sub EditServed_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cRst = Nothing
    End Sub

    ''' <summary>
    ''' Called from SetNormalButtons, so permissions are checked again after the load and after each
    ''' successful Apply.
    ''' </summary>
    Sub SetEditingMode()

        ' Edit needs AccModify or AccSetup, delete needs AccDelete or AccRector, and both also need
        ' SysEditMode.EditAllowed.
        Me.EditB.Enabled = (CurrentUser.IsAuthorized(AccModify) Or CurrentUser.IsAuthorized(AccSetup)) And SysEditMode.EditAllowed
        Me.DeleteB.Enabled = (CurrentUser.IsAuthorized(AccDelete) Or CurrentUser.IsAuthorized(AccRector)) And SysEditMode.EditAllowed

    End Sub

    Private Sub DeleteB_Click(sender As Object, e As EventArgs) Handles DeleteB.Click
        ' A record with id 0 has nothing stored to delete, so the button is just disabled.
        If cRec.dFields(0).fData = 0 Then
            Me.CancelB.Focus()
            Me.DeleteB.Enabled = False
            Exit Sub
        End If
        ' Delete passes through the edit check first, and DeleteRec runs only if
        ' SysEditMode.EditingMode is then set.
        Call EditB_Click(sender, e)
        If SysEditMode.EditingMode Then
            cRec = DeleteRec(cRec)
            ' DeleteRec returning id 0 is taken as success, after which the form closes.
            If cRec.dFields(0).fData = 0 Then
                MsgBox("Record deleted successfully!", MsgBoxStyle.Information, "Record deleted")
                Me.Close()
            End If
        End If
    End Sub

End Class
