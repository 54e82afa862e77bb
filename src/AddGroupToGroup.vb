' A Windows Forms dialog that adds a row to the grouplink table, linking the group whose ID
' arrives as the form's Text to another group picked from a combo box. On load it builds a
' TableRecord and seeds GroupID and GroupJoinID. It unlocks the tabs if editing is allowed, fills
' both combos from groupings, then pushes field values into the controls. ShowRecord attaches a
' Validated handler, so each edit is copied back into cRec and sets ModFlag, which enables Apply.
' Apply rejects a zero GroupJoinID and saves through SaveRec; OK asks before discarding unsaved
' changes.
Imports System.ComponentModel
Imports Fenvorix.CustomMod

Public Class AddGroupToGroup
    Private ReadOnly TableName As String = "grouplink"
    Private ReadOnly DefHeader As String = "New Record"
    Private ReadOnly RecHeader As String = "Security Group Assignment"
    ''' <summary>
    ''' Shared DataSet holding every combo and list table, each under its own table name; it is
    ''' released when the form closes.
    ''' </summary>
    Dim cRst As New DataSet
    ''' <summary>
    ''' Every helper (SetRec, LoadRec, SetFieldValue, SaveRec) returns the record, so changes only
    ''' take effect through the reassignment.
    ''' </summary>
    Dim cRec As TableRecord

    Private Sub AddGroupToGroup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = New Icon(Me.GetType(), "Lock3.ico")
        ' TableName and an empty dLookup are set before SetRec; later steps find a control's field
        ' index through dLookup by control name.
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)
        ' The caller passes the group ID as the form's Text, so empty Text leaves nothing to
        ' assign and the form closes.
        If String.IsNullOrEmpty(Text) Then
            CritMess("Unable to add Security Group!!", 2211, "No GroupID Specified!")
            Close()
            Exit Sub
        End If
        ' Field 0 is the value ShowRecord puts in the caption, and 0 there selects the new-record
        ' caption.
        cRec.dFields(0).fData = 0
        cRec = LoadRec(cRec)
        cRec = SetFieldValue(cRec, "GroupID", CInt(Text))
        ' A GroupJoinID of 0 matches the placeholder row of the join combo, so Apply refuses the
        ' record until a real group is chosen.
        cRec = SetFieldValue(cRec, "GroupJoinID", 0)
        ' Reuses the Edit button handler to unlock the tab controls when editing is allowed.
        EditB_Click(sender, e)
        ' Combos are filled before ShowRecord so that assigning SelectedValue finds matching rows.
        SetCombos()
        ShowRecord()
        ' The source group stays fixed to the passed ID, and Apply waits until an edit sets
        ' ModFlag.
        GroupID.Enabled = False
        ApplyB.Enabled = False
    End Sub

    Private Sub SetNormalButtons()
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False
    End Sub

    Private Sub ShowRecord()
        With cRec
            ' Only controls whose Name is a key in dLookup are bound; the key gives the index into
            ' dFields.
            For Each cControl As Control In Tab1.Controls
                If .dLookup.ContainsKey(cControl.Name) Then

                    'MAKE NULL GO TO NOTHING OPTION
                    Try
                        ' A DBNull field is skipped, so the control keeps whatever it already
                        ' shows.
                        If Not IsDBNull(.dFields(.dLookup.Item(cControl.Name)).fData) Then
                            Select Case cControl.GetType.Name
                                Case "ComboBox"
                                    CType(cControl, ComboBox).SelectedValue = .dFields(.dLookup.Item(cControl.Name)).fData
                                Case "TextBox"
                                    CType(cControl, TextBox).Text = .dFields(.dLookup.Item(cControl.Name)).fData
                                Case "CheckBox"
                                    CType(cControl, CheckBox).Checked = .dFields(.dLookup.Item(cControl.Name)).fData
                                Case "RadioButton"
                                    CType(cControl, RadioButton).Checked = .dFields(.dLookup.Item(cControl.Name)).fData
                                Case "CheckedListBox"
                                    CType(cControl, CheckedListBox).SelectedIndex = .dFields(.dLookup.Item(cControl.Name)).fData
                            End Select
                        End If
                    Catch ex As ArgumentNullException
                        ' The exception is discarded and the control keeps its current value.
                        Err.Clear()
                    End Try
                    AddHandler cControl.Validated, AddressOf Setvalue
                End If
            Next cControl
            ' Example: field 0 = 0 gives "New Record"; field 0 = 15 gives "Security Group
            ' Assignment15", with no space before the number.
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

    Private Sub ListSender(ByVal sender As Object, ByVal e As EventArgs)
        ' With no current row there is no record to open.
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim cFormName As String
        Dim cRecNo As Long
        ' F_ID and NEXT_FORM from the selected row choose which form ReopenDialog opens and for
        ' which record.
        cRecNo = CType(CType(sender, DataGridView).CurrentRow.Cells.Item("F_ID").Value, Long)
        cFormName = CType(sender, DataGridView).CurrentRow.Cells.Item("NEXT_FORM").Value.ToString
        ReopenDialog(cFormName, cRecNo.ToString, False)
    End Sub

    Private Sub Setvalue(ByVal sender As Object, ByVal e As EventArgs)
        Dim cName As String = String.Empty
        Dim cValue As New Object
        ' Each control type gives its value differently, so the Select reads the property that
        ' ShowRecord writes for that type.
        Select Case sender.GetType.Name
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
                cName = CType(sender, CheckedListBox).Name
                cValue = CType(sender, CheckedListBox).SelectedIndex
        End Select
        ' The value is stored under the control's name, then SaveInfo marks the record modified.
        cRec = SetFieldValue(cRec, cName, cValue)
        SaveInfo()
    End Sub

    Private Sub SetCombos()
        ' Both combos list groupings. The first uses GroupID as its value and has no placeholder;
        ' the second uses ID, is sorted by ID and starts with a 0 placeholder.
        SetComboOption("GroupID", "concat_ws('  -  ',GroupName, GroupDesc)", "GroupID", "", "groupings", "", GroupID)
        SetComboOption("GroupID", "concat_ws('  -  ',GroupName, GroupDesc)", "ID", "", "groupings", "-- Select a Group", GroupJoinID)
    End Sub

    Private Sub SetComboOption(cId As String, cText As String, cOrder As String, cWhere As String, cTable As String, NothingOpt As String, cCombo As ComboBox)
        Dim cSql As String
        ' The random suffix gives each call its own table in the shared cRst, so the two combos do
        ' not overwrite each other's data.
        Dim cTableName = cTable & "_" & RandomString(6)
        cSql = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        If NothingOpt.Length > 0 Then
            ' Example: NothingOpt "-- Select a Group" gives "SELECT 0 As ID, '-- Select a Group'
            ' As I_DESC FROM groupings UNION SELECT ..."; UNION collapses the repeated placeholder
            ' rows to one.
            cSql = "SELECT 0 As ID, '" & NothingOpt & "' As I_DESC FROM " & cTable & " UNION " & cSql
        End If
        If cWhere.Length > 0 Then
            ' Appended after the UNION, the WHERE clause filters only the second SELECT.
            cSql = cSql & " WHERE " & cWhere
        End If
        If cOrder.Length > 0 Then
            cSql = cSql & " ORDER BY " & cOrder
        End If
        cRst = ComboTab(cSql, cTableName, cRst)
        cCombo.DataSource = cRst.Tables(cTableName)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        ' Selects the placeholder row when one was added.
        cCombo.SelectedValue = 0
    End Sub

    Private Sub SetHead()
    End Sub

    Private Sub ShowCapt()
        ShowName.Text = "Add this group to another group"
    End Sub

    Private Sub SaveInfo()
        ' ModFlag is what OK and Apply check for unsaved changes; Apply is enabled on every edit.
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
        ' Each grid's table is loaded only once per form; later calls just refresh the grid.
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
        For Each cTab As TabPage In TabControl1.TabPages
            LockAllControls(cTab)
        Next cTab
    End Sub

    Private Sub UnlockMe()
        For Each cTab As TabPage In TabControl1.TabPages
            UnLockAllControls(cTab)
        Next cTab
    End Sub

    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        ' EditB is disabled in both branches, but controls are unlocked only when editing is
        ' allowed.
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
        If cRec.ModFlag Then
            Beep()
            ' No closes the form and discards the edits; Cancel or any other answer keeps it open.
            Select Case MsgBox("Current record properties have been modified." & vbCrLf & "Do you want to save the changes?", vbYesNoCancel + vbExclamation, "Changes Not Saved!!")
                Case vbCancel
                    Exit Sub
                Case vbYes
                    ApplyB_Click(sender, e)
                    ' A refused or failed save keeps the form open with the changes.
                    If cRec.ModFlag Then Exit Sub
                Case vbNo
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
        ' Zero means the placeholder row is still selected in the join combo.
        If cRec.dFields(cRec.dLookup.Item("GroupJoinID")).fData = 0 Then
            MsgBox("Must specify a Group before saving record", vbExclamation, "No Name Specified")
            GroupJoinID.Focus()
            Exit Sub
        End If
        If cRec.ModFlag Then
            cRec = SaveRec(cRec)
            ' The record returned by SaveRec reports success through a cleared ModFlag; if the
            ' flag is still set, the form stays open with the edits.
            If Not cRec.ModFlag Then
                MsgBox("Changes to record successfully saved.", vbInformation, "Changes stored.")
                OkB.Focus()
                ApplyB.Enabled = False
                ShowRecord()
                LockMe()
                SetNormalButtons()
                Close()
            End If
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Indexes 0 to 4 map to the page setup routines; any other index does nothing.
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

    Private Sub AddGroupToGroup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Drops the shared DataSet and every combo and list table it holds.
        cRst = Nothing
    End Sub
    Public Sub SetEditingMode()
        ' Edit access needs AccSecurity and the global edit mode. `And` evaluates both sides.
        EditB.Enabled = CurrentUser.IsAuthorized(AccSecurity) And SysEditMode.EditAllowed
    End Sub

End Class
