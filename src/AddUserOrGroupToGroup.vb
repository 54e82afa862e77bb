' A Windows form that adds one row to the grouplink table, linking either a person or a group to a
' target group whose ID the caller puts in the form's Text. On load it checks security access,
' builds a blank record through SetRec and LoadRec, and seeds its fields. It then unlocks the
' pages, fills three combo boxes and shows the record. Each Tab1 control whose name matches a
' record field is shown by ShowRecord and wired to Setvalue, which copies edits back into cRec and
' enables Apply. Apply requires exactly one of person or group, saves through SaveRec and closes
' when the save clears ModFlag.
Imports CustomMod
Imports MySqlConnector
Public Class AddUserOrGroupToGroup
    Private TableName As String = "grouplink"
    ''' <summary>
    ''' ShowRecord uses DefHeader as the caption when the record ID field is 0. Otherwise it appends
    ''' the ID directly to RecHeader, so ID 12 gives "Security Group Assignment12".
    ''' </summary>
    Private DefHeader As String = "New Record"
    Private RecHeader As String = "Security Group Assignment"
    ''' <summary>
    ''' Shared store for every combo and grid table. ComboTab receives it and returns it, and each
    ''' table is looked up by name.
    ''' </summary>
    Private cRst As New DataSet
    ''' <summary>
    ''' Working record: dFields holds the values and dLookup maps a field name to its index in
    ''' dFields. The field at index 0 is the record ID.
    ''' </summary>
    Private cRec As TableRecord

    Private Sub AddUserOrGroupToGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Unauthorized users never see the form; it closes before any record or combo is built.
        If CurrentUser.IsAuthorized(AccSecurity) = False Then
            Me.Close()
            Exit Sub
        End If
        Me.Icon = New Icon(Me.GetType, "Lock3.ico")
        ' The table name and an empty lookup dictionary are set before SetRec receives the record
        ' and hands it back.
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)
        ' The caller passes the target group's ID in the form's Text before showing it. It must be
        ' read here and in the SetFieldValue call below, because ShowRecord later overwrites Text with the header.
        If String.IsNullOrEmpty(Me.Text) Then
            CritMess("Unable to add User or Group!!", 2211, "No GroupID Specified!")
            Me.Close()
            Exit Sub
        End If
        ' A zero ID before LoadRec marks a new record, which later makes ShowRecord show
        ' DefHeader.
        cRec.dFields(0).fData = 0
        cRec = LoadRec(cRec)
        ' The group being joined comes from the form's Text. CInt needs it to be numeric. GroupID
        ' and UserID start at 0, meaning nothing chosen.
        cRec = SetFieldValue(cRec, "GroupJoinID", CInt(Me.Text))
        cRec = SetFieldValue(cRec, "GroupID", 0)
        cRec = SetFieldValue(cRec, "UserID", 0)
        ' Called directly so the form opens with its pages unlocked whenever editing is allowed.
        EditB_Click(sender, e)
        ' The combos need their data sources before ShowRecord assigns SelectedValue, or the
        ' stored IDs would have no matching item.
        SetCombos()
        ShowRecord()
        UserID.Enabled = True
        GroupID.Enabled = True
        ' The target group is fixed; only the person or group being added can change. Apply stays
        ' off until a Validated event marks a change.
        GroupJoinID.Enabled = False
        ApplyB.Enabled = False

    End Sub
    ''' <summary>
    ''' Used after a save: moves focus, re-evaluates the Edit button through SetEditingMode and
    ''' disables Apply.
    ''' </summary>
    Private Sub SetNormalButtons()
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False

    End Sub
    ''' <summary>
    ''' For each Tab1 control whose name is a dLookup key, writes the field's value according to the
    ''' control type. A DBNull value leaves the control as it was.
    ''' </summary>
    Private Sub ShowRecord()
        With cRec
            For Each cc As Control In Tab1.Controls
                If .dLookup.ContainsKey(cc.Name) Then
                    Try
                        If Not IsDBNull(.dFields(.dLookup(cc.Name)).fData) Then
                            Select Case cc.GetType.Name
                                Case "ComboBox"
                                    DirectCast(cc, ComboBox).SelectedValue = .dFields(.dLookup(cc.Name)).fData
                                Case "TextBox"
                                    DirectCast(cc, TextBox).Text = .dFields(.dLookup(cc.Name)).fData
                                Case "CheckBox"
                                    DirectCast(cc, CheckBox).Checked = .dFields(.dLookup(cc.Name)).fData
                                Case "RadioButton"
                                    DirectCast(cc, RadioButton).Checked = .dFields(.dLookup(cc.Name)).fData
                                Case "CheckedListBox"
                                    DirectCast(cc, CheckedListBox).SelectedIndex = .dFields(.dLookup(cc.Name)).fData
                            End Select

                        End If
                    Catch ex As ArgumentNullException
                        Err.Clear()
                    End Try
                    ' Binds edits back to the record: leaving the control runs Setvalue for the
                    ' field of the same name.
                    AddHandler cc.Validated, AddressOf Setvalue
                End If
            Next
            If .dFields(0).fData = 0 Then
                Me.Text = DefHeader
            Else
                Me.Text = RecHeader & .dFields(0).fData.ToString
            End If
            SetHead()
            ShowCapt()
            SetListClick()
        End With
    End Sub
    Private Sub SetListClick()
    End Sub
    ''' <summary>
    ''' Opens the form named in the current grid row's NEXT_FORM cell for that row's F_ID. It does
    ''' nothing when no row is current.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        With DirectCast(sender, DataGridView)
            Dim ThisOb As Long
            ThisOb = CLng(.CurrentRow.Cells("F_ID").Value)
            ReopenDialog(.CurrentRow.Cells("NEXT_FORM").Value.ToString, ThisOb.ToString, False)
        End With
    End Sub

    ''' <summary>
    ''' Reverse of ShowRecord: the control's Name is the field name, and its type decides whether
    ''' SelectedValue, Text, Checked or SelectedIndex is stored. SaveInfo then flags the change.
    ''' </summary>
    Private Sub Setvalue(sender As Object, e As EventArgs)
        Dim uName As String = String.Empty
        Dim uValue = New Object
        Select Case sender.GetType.Name
            Case "ComboBox"
                uName = DirectCast(sender, ComboBox).Name
                uValue = DirectCast(sender, ComboBox).SelectedValue
            Case "TextBox"
                uName = DirectCast(sender, TextBox).Name
                uValue = DirectCast(sender, TextBox).Text
            Case "CheckBox"
                uName = DirectCast(sender, CheckBox).Name
                uValue = DirectCast(sender, CheckBox).Checked
            Case "RadioButton"
                uName = DirectCast(sender, RadioButton).Name
                uValue = DirectCast(sender, RadioButton).Checked
            Case "CheckedListBox"
                ' The cast to ListBox works because CheckedListBox derives from it.
                uName = DirectCast(sender, ListBox).Name
                uValue = DirectCast(sender, CheckedListBox).SelectedIndex

        End Select

        cRec = SetFieldValue(cRec, uName, uValue)
        SaveInfo()

    End Sub

    Private Sub SetCombos()
        ' People are shown as "last, first" with a 0 row meaning no person. Both group combos read
        ' from groupings, but GroupJoinID gets no 0 row, so only real groups appear in it.
        SetComboOption("RecID", "concat_ws(', ',LName, FName)", "I_DESC", "", "people", "-- Select a Person", UserID)
        SetComboOption("GroupID", "concat_ws('  -  ',GroupName, GroupDesc)", "ID", "", "groupings", "-- or Select a Group", GroupID)
        SetComboOption("GroupID", "concat_ws('  -  ',GroupName, GroupDesc)", "GroupID", "", "groupings", "", GroupJoinID)
    End Sub

    ''' <summary>
    ''' Builds one SELECT and binds its result to the combo. For UserID it produces "SELECT 0 As ID,
    ''' '-- Select a Person' As I_DESC FROM people UNION SELECT RecID As ID, ... FROM people ORDER
    ''' BY I_DESC". UNION merges the repeated zero rows into one.
    ''' </summary>
    Private Sub SetComboOption(cId As String,
                               cText As String,
                               cOrder As String,
                               cWhere As String,
                               cTable As String,
                               NothingOpt As String,
                               cCombo As ComboBox)
        'ID as forms value, I_DESC as Displayed text
        Dim cSql As String = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        ' A random suffix gives each call its own table in cRst, so the two combos built from
        ' groupings do not share a table name.
        Dim cTab As String = cTable & "_" & CustomMod.RandomString(6)
        If NothingOpt.Length > 0 Then    'some combo boxes may not allow a no selection
            cSql = "SELECT 0 As ID, '" & NothingOpt & "' As I_DESC FROM " & cTable & " UNION " & cSql
        End If
        If cWhere.Length > 0 Then
            ' The WHERE is appended after the UNION, so it filters only the second SELECT.
            cSql = cSql & " WHERE " & cWhere
        End If
        If cOrder.Length > 0 Then 'order can be overridden
            cSql = cSql & " ORDER BY " & cOrder
        End If
        cRst = CustomMod.ComboTab(cSql, cTab, cRst)
        cCombo.DataSource = cRst.Tables(cTab)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        ' Preselects the zero "nothing" row; ShowRecord sets the stored value afterward.
        cCombo.SelectedValue = 0
    End Sub
    Private Sub SetHead()
        'if necessary set header information here.
    End Sub
    Private Sub ShowCapt()
        ShowName.Text = "Add User or Group to this Group"
    End Sub
    ''' <summary>
    ''' ModFlag is what OkB_Click and ApplyB_Click test to decide whether anything needs saving.
    ''' </summary>
    Private Sub SaveInfo()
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

    ''' <summary>
    ''' Loads a grid's data only once. If cRst already holds a table named after the grid, the grid
    ''' is just refreshed. The IMG column binds to the ImageOb field.
    ''' </summary>
    Private Sub PageListOption(cSql As String, cListOb As DataGridView)
        If cRst.Tables.Contains(cListOb.Name) = False Then
            cRst = CustomMod.ComboTab(cSql, cListOb.Name, cRst)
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
        For Each tp As TabPage In TabControl1.TabPages
            CustomMod.LockAllControls(tp)
        Next
    End Sub
    Private Sub UnlockMe()
        For Each tp As TabPage In TabControl1.TabPages
            CustomMod.UnLockAllControls(tp)
        Next
    End Sub

    ''' <summary>
    ''' Edit is disabled in both branches; only the allowed branch unlocks every tab page.
    ''' </summary>
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        If SysEditMode.EditAllowed = True Then
            CancelB.Focus()
            EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType, "Lock3.ico")
            UnlockMe()
        Else 'Read only mode
            EditB.Enabled = False
        End If
    End Sub

    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click

        ' Yes saves and closes only if the save cleared ModFlag. Cancel, or dismissing the box,
        ' keeps the form open. No closes and drops the edits.
        If cRec.ModFlag Then
            Beep()
            Select Case MsgBox("Current record properties have been modified." & vbCrLf & "Do you want to save the changes?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Changes Not Saved!!")
                Case MsgBoxResult.Yes
                    ApplyB_Click(sender, e)
                    ' A refused or failed save keeps the form open with the changes.
                    If cRec.ModFlag Then Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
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

    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click

        ' Example: GroupID 4 and UserID 7 together are rejected, and both combos and fields are
        ' reset to 0.
        If (cRec.dFields(cRec.dLookup("GroupID")).fData <> 0) And (cRec.dFields(cRec.dLookup("UserID")).fData <> 0) Then
            MsgBox("Select only one (Person or Group) to add to this Group.", MsgBoxStyle.Exclamation, "Peron and Group can not be specified together.")
            UserID.SelectedValue = 0
            GroupID.SelectedValue = 0
            cRec = SetFieldValue(cRec, "UserID", 0)
            cRec = SetFieldValue(cRec, "GroupID", 0)
            UserID.Focus()
            Exit Sub
        End If
        ' Both at 0 means nothing was chosen.
        If (cRec.dFields(cRec.dLookup("GroupID")).fData = 0) And (cRec.dFields(cRec.dLookup("UserID")).fData = 0) Then
            MsgBox("Must specify a Person or Group before saving record", MsgBoxStyle.Exclamation, "No Person or Group Specified")
            UserID.Focus()
            Exit Sub
        End If

        If cRec.ModFlag Then
            ' SaveRec reports success by returning the record with ModFlag cleared.
            cRec = SaveRec(cRec)
            If cRec.ModFlag = False Then
                MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Changes stored.")
                OkB.Focus()
                ApplyB.Enabled = False
                ShowRecord()
                LockMe()
                SetNormalButtons()
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the matching SetPage routine for tab indexes 0 to 4; other indexes do nothing.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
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


    Private Sub AddUserOrGroupToGroup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cRst = Nothing

    End Sub
    Public Sub SetEditingMode()
        ' Edit is enabled only when the user holds AccSecurity and the system allows editing.
        EditB.Enabled = CurrentUser.IsAuthorized(AccSecurity) And SysEditMode.EditAllowed
    End Sub
End Class
