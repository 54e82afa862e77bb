''' <summary>
''' Shows and edits the signed-in user's own row of the people table, binding form controls by name
''' to record fields. On load the table name and an empty control lookup are set, SetRec fills the
''' field list, field 0 is set to the user's ID, and LoadRec reads the row. ShowRecord then copies
''' field values into the matching controls and hooks each control's Validated event to Setvalue.
''' Setvalue writes an edited value back into the shared cRec, and SaveInfo flags it modified and
''' enables Apply. Apply and OK save through SaveRec, where a cleared ModFlag means success, then
''' copy the name and e-mail into CurrentUser.
''' </summary>
Public Class UserInfo
    Dim TableName As String = "people"
    Dim RecHeader As String = "User Information"
    Dim cRst As New DataSet
    Dim cRec As TableRecord
    Private Sub UserInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cRec.TableName = TableName
        'set up the display lookup on the form
        cRec.dLookup = New Dictionary(Of String, Integer)
        'get the table's field list
        cRec = SetRec(cRec)
        Me.Text = RecHeader
        ' Field 0 is the key that ShowRecord checks against zero; setting it before LoadRec picks
        ' out this user's own row.
        cRec.dFields(0).fData = CurrentUser.UserID  'self
        'retrieve record
        cRec = LoadRec(cRec)
        ' This must follow LoadRec so the controls get the loaded values and not empty fields.
        ShowRecord()
    End Sub

    Private Sub ShowRecord()
        With cRec
            For Each ctl As Control In Me.Controls
                'debug, intercept control name here
                If .dLookup.ContainsKey(ctl.Name) Then
                    Try
                        'has value for control, and key field value not zero
                        'load value into visible control
                        If Not IsDBNull(.dFields(.dLookup(ctl.Name)).fData) And .dFields(0).fData <> 0 Then
                            ' The match is on the exact type name, so a subclass of one of these
                            ' controls hits no case and is left unset.
                            Select Case ctl.GetType.Name
                                Case "ComboBox"
                                    CType(ctl, ComboBox).SelectedValue = .dFields(.dLookup(ctl.Name)).fData
                                Case "TextBox"
                                    CType(ctl, TextBox).Text = .dFields(.dLookup(ctl.Name)).fData
                                Case "CheckBox"
                                    CType(ctl, CheckBox).Checked = .dFields(.dLookup(ctl.Name)).fData
                                Case "RadioButton"
                                    CType(ctl, RadioButton).Checked = .dFields(.dLookup(ctl.Name)).fData
                                Case "CheckedListBox"
                                    ' For a CheckedListBox the field holds a list index, the same
                                    ' value Setvalue stores from SelectedIndex.
                                    CType(ctl, CheckedListBox).SelectedIndex = .dFields(.dLookup(ctl.Name)).fData
                            End Select
                        End If
                    Catch
                        Err.Clear()
                    End Try
                    ' ShowRecord runs again after each save, so removing the handler first keeps
                    ' one subscription per control and Setvalue fires once per edit.
                    RemoveHandler ctl.Validated, AddressOf Setvalue
                    AddHandler ctl.Validated, AddressOf Setvalue
                    .dFields(.dLookup(ctl.Name)).OnForm = True
                End If
            Next
        End With
    End Sub

    Private Sub Setvalue(ByVal sender As Object, ByVal e As System.EventArgs)
        'intercept control name here
        Dim cName As String = String.Empty
        Dim cvalue As New Object
        ' Validated fires when focus leaves a control, so each edit is recorded as the user moves
        ' on. A type with no case leaves cName empty, and that empty name still goes to
        ' SetFieldValue.
        Select Case sender.GetType.Name
            Case "ComboBox"
                cName = CType(sender, ComboBox).Name
                cvalue = CType(sender, ComboBox).SelectedValue
            Case "TextBox"
                cName = CType(sender, TextBox).Name
                cvalue = CType(sender, TextBox).Text
            Case "CheckBox"
                cName = CType(sender, CheckBox).Name
                cvalue = CType(sender, CheckBox).Checked
            Case "RadioButton"
                cName = CType(sender, RadioButton).Name
                cvalue = CType(sender, RadioButton).Checked
            Case "CheckedListBox"
                cName = CType(sender, ListBox).Name
                cvalue = CType(sender, CheckedListBox).SelectedIndex
            Case "DateTimePicker"
                cName = CType(sender, DateTimePicker).Name
                cvalue = CType(sender, DateTimePicker).Value
        End Select
        cRec = SetFieldValue(cRec, cName, cvalue)
        SaveInfo()
    End Sub

    Private Sub SaveInfo()
        ' By this point Setvalue has already put the value in cRec, but when editing mode is off
        ' the form closes without enabling Apply.
        If Not SysEditMode.EditingMode Then
            Beep()
            MsgBox("Unable to make changes to profile at this time." & vbCrLf & _
                   "The database is currently locked by another user." & vbCrLf & _
                   "Read only mode active!", vbInformation, "Unable to change password.")
            Me.Close()
            Return
        End If
        ' Any validated edit marks the record modified.
        If Not cRec.ModFlag Then
            cRec.ModFlag = True  'treat as new so record will be inserted
        End If
        ApplyB.Enabled = True
    End Sub

    Private Sub CancelB_Click(sender As Object, e As EventArgs) Handles CancelB.Click
        Me.Close()
    End Sub

    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        If cRec.ModFlag Then
            cRec = SaveRec(cRec)
            ' If ModFlag is still set after SaveRec, no message is shown, UpdateClogin is skipped
            ' and Apply stays enabled.
            If cRec.ModFlag = False Then
                'successfully saved
                MsgBox("Changes to profile successfully saved.", vbInformation, "Changes stored.")
                'update security information
                UpdateClogin()
                OkB.Focus()
                ApplyB.Enabled = False
                ' This puts the saved record back on the controls and hooks their handlers again.
                ShowRecord()
            End If
        End If
    End Sub

    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        'check for update
        If cRec.ModFlag Then
            Beep()
            ' Yes closes only if the save clears ModFlag, otherwise the record is shown again and
            ' the form stays open. No closes without saving, and Cancel or any other answer leaves
            ' the form open.
            Select Case MsgBox("Current profile informatino has been modified." & vbCrLf & _
                               "Do you want to save the changes?", vbYesNoCancel + vbExclamation, "Changes Not Saved!!")
                Case vbCancel
                    Exit Sub
                Case vbYes
                    'update
                    cRec = SaveRec(cRec)
                    If cRec.ModFlag Then
                        ShowRecord()
                        Exit Sub
                    End If
                    MsgBox("Changes to profile successfully saved.", vbInformation, "Changes stored.")
                    'update security information
                    UpdateClogin()
                Case vbNo
                    'close without saving
                Case Else
                    Exit Sub
            End Select
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the user name and e-mail go to CurrentUser. The phone number is not copied.
    ''' </summary>
    Private Sub UpdateClogin()
        'update changes to clogin
        CurrentUser.UserName = UserName.Text
        ' The values come from the text boxes, so CurrentUser gets what is on screen.
        CurrentUser.EmailAdd = Email.Text
    End Sub

    Private Sub ChangePwd_Click(sender As Object, e As EventArgs) Handles ChangePwd.Click
        ' ShowDialog is modal and holds this form until the password dialog closes.
        PwdChange.ShowDialog()
    End Sub
End Class
