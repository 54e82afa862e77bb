''' <summary>
''' Lets an authorized user assign a security group to a user in the grouplink table, with the user
''' ID passed in through the form's Text. Load builds the record in cRec, loads it, seeds UserID and
''' GroupJoinID, fills the two combos from the database and copies field values into the controls on
''' Tab1. ShowRecord also hooks each bound control's Validated event to Setvalue. Setvalue writes
''' the edited value back into cRec and flags it modified, which enables Apply. Apply refuses a zero
''' group, saves through SaveRec and closes the form once the modified flag has been cleared.
''' </summary>
Public Class AddGroupToUser
    Private TableName As String = "grouplink"
    Private DefHeader As String = "New Record"
    Private RecHeader As String = "Security Group Assignment"
    Private cRst As New DataSet
    Private cRec As TableRecord

    '*--------------------------------------*
    '*      Form Load Operations            *
    '*--------------------------------------*

    Private Sub AddGroupToUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form closes at once for anyone without security access, before any record or combo
        ' is set up.
        If CurrentUser.IsAuthorized(AccSecurity) = False Then Me.Close() : Exit Sub
        Me.Icon = New Icon(Me.GetType, "Lock3.ico")
        cRec.TableName = TableName
        ' The lookup maps a field name to its index in dFields, and SetRec is expected to fill it.
        ' Controls are matched to fields by their Name through this lookup.
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)

        ' The caller passes the user ID in the form's Text. It has to be read here and in the
        ' SetFieldValue call below, before ShowRecord replaces Text with the header. A
        ' non-numeric value makes that CInt call throw.
        If String.IsNullOrEmpty(Text) Then
            CritMess("Unable to add Security Group!!", 2211, "No UserID Specified!")
            Close()
            Exit Sub
        End If

        ' Initiate Values
        cRec.dFields(0).fData = 0   ' ID is always in position 0
        ' LoadRec is called with ID 0, so the record it returns is treated as new and the header
        ' later shows DefHeader.
        cRec = LoadRec(cRec)

        ' If no values are initiated, set starting values for the record
        cRec = SetFieldValue(cRec, "UserID", CInt(Text))
        cRec = SetFieldValue(cRec, "GroupJoinID", 0)
        ' Reusing the Edit button's handler unlocks the tab pages when editing is allowed, so the
        ' form opens ready for input.
        EditB_Click(sender, e)

        SetCombos()
        ShowRecord()
        ' The user is fixed by the caller, so only the group can be changed. ApplyB starts
        ' disabled until a Validated event reaches SaveInfo.
        UserID.Enabled = False
        ApplyB.Enabled = False
    End Sub

    '*--------------------------------------*
    '*      Show Record                     *
    '*--------------------------------------*

    Private Sub SetNormalButtons()
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies each field into the control with the same Name on Tab1, choosing the property by
    ''' exact type name. A DBNull field leaves its control as it is, and a control type not in the
    ''' list is skipped.
    ''' </summary>
    Private Sub ShowRecord()
        With cRec
            Dim Cntl As Control

            ' Load the data for the record one at a time
            For Each Cntl In Me.Tab1.Controls
                If .dLookup.ContainsKey(Cntl.Name) Then
                    Try
                        If Not IsDBNull(.dFields(.dLookup.Item(Cntl.Name)).fData) Then
                            Select Case Cntl.GetType.Name
                                Case "ComboBox"
                                    CType(Cntl, ComboBox).SelectedValue = .dFields(.dLookup.Item(Cntl.Name)).fData
                                Case "TextBox"
                                    CType(Cntl, TextBox).Text = .dFields(.dLookup.Item(Cntl.Name)).fData
                                Case "CheckBox"
                                    CType(Cntl, CheckBox).Checked = .dFields(.dLookup.Item(Cntl.Name)).fData
                                Case "RadioButton"
                                    CType(Cntl, RadioButton).Checked = .dFields(.dLookup.Item(Cntl.Name)).fData
                                Case "CheckedListBox"
                                    CType(Cntl, CheckedListBox).SelectedIndex = .dFields(.dLookup.Item(Cntl.Name)).fData
                            End Select
                        End If
                    Catch e As ArgumentNullException
                        Err.Clear()
                    End Try
                    AddHandler Cntl.Validated, AddressOf Setvalue
                End If
            Next Cntl
            ' The header depends on the ID in field 0. For example, ID 0 gives "New Record", and
            ' ID 7 gives "Security Group Assignment7" with no space before the number.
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


    '*--------------------------------------*
    '*      Set Datagrid Events             *
    '*--------------------------------------*

    Private Sub SetListClick()
    End Sub

    ''' <summary>
    ''' Reads the row's F_ID and NEXT_FORM cells and asks ReopenDialog to open that form for that
    ''' record. It exits when the grid has no current row.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim RecNum As Long = CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value
        ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString, RecNum.ToString, False)
    End Sub

    '*--------------------------------------*
    '*      Handle changes to record        *
    '*--------------------------------------*

    Private Sub Setvalue(sender As Object, e As EventArgs)

        Dim ColName As String = String.Empty
        Dim ColValue As Object = New Object

        ' The field name is the control's Name, so a control must be named exactly after its
        ' field. For a sender type not listed here, ColName stays empty.
        Select Case sender.GetType.Name
            Case "ComboBox"
                ColName = CType(sender, ComboBox).Name
                ColValue = CType(sender, ComboBox).SelectedValue
            Case "TextBox"
                ColName = CType(sender, TextBox).Name
                ColValue = CType(sender, TextBox).Text
            Case "CheckBox"
                ColName = CType(sender, CheckBox).Name
                ColValue = CType(sender, CheckBox).Checked
            Case "RadioButton"
                ColName = CType(sender, RadioButton).Name
                ColValue = CType(sender, RadioButton).Checked
            Case "CheckedListBox"
                ColName = CType(sender, ListBox).Name
                ColValue = CType(sender, CheckedListBox).SelectedIndex
        End Select
        cRec = SetFieldValue(cRec, ColName, ColValue)

        SaveInfo()
    End Sub

    '*--------------------------------------*
    '*      Set Combo Boxes                 *
    '*--------------------------------------*

    Private Sub SetCombos()
        ' The user combo lists people ordered by last and first name, keyed by RecID. Its
        ' placeholder text is empty, so no extra row is added.
        SetComboOption("RecID",
        "concat_ws(', ',LName, FName)", "LName, FName", "",
        "people", "", UserID)
        SetComboOption("GroupID",
        "concat_ws('  -  ', GroupName, GroupDesc)", "ID", "",
        "groupings", "-- Select a Group", GroupJoinID)
    End Sub

    ''' <summary>
    ''' Builds the query as text and loads it into cRst under the table's name, then binds the combo
    ''' to ID and I_DESC. Selecting value 0 makes the placeholder row the starting choice.
    ''' </summary>
    Private Sub SetComboOption(ByVal cId As String,
    ByVal cText As String, ByVal cOrder As String,
    ByVal cWhere As String, ByVal cTable As String,
    ByVal NothingOpt As String,
    ByVal cCombo As ComboBox)
        Dim FullSql As String = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        ' For groupings this gives "SELECT 0 As ID, '-- Select a Group' As I_DESC FROM groupings
        ' UNION SELECT GroupID As ID, ... FROM groupings". UNION collapses the repeated
        ' placeholder rows into one, but if the table is empty the placeholder row is missing too.
        If NothingOpt.Length > 0 Then FullSql = "SELECT 0 As ID, '" & NothingOpt & "' As I_DESC FROM " & cTable & " UNION " & FullSql
        ' A WHERE clause appended here attaches only to the second SELECT of a union, while ORDER
        ' BY sorts the combined result.
        If cWhere.Length > 0 Then FullSql &= " WHERE " & cWhere
        If cOrder.Length > 0 Then FullSql &= " ORDER BY " & cOrder
        cRst = ComboTab(FullSql, cTable, cRst)
        cCombo.DataSource = cRst.Tables(cTable)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        cCombo.SelectedValue = 0
    End Sub

    '*--------------------------------------*
    '*      Set Captions                    *
    '*--------------------------------------*

    Private Sub SetHead()
    End Sub

    Private Sub ShowCapt()
        ' Reads UserID through the lookup, so it shows the value seeded from the form's Text.
        ShowName.Text = "Add Group to UserID " & cRec.dFields(cRec.dLookup.Item("UserID")).fData.ToString
    End Sub

    Private Sub SaveInfo()
        If cRec.ModFlag = False Then cRec.ModFlag = True
        ApplyB.Enabled = True
    End Sub

    '*--------------------------------------*
    '*      Set Pages                       *
    '*--------------------------------------*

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

    '*--------------------------------------*
    '*      Set The List Option             *
    '*--------------------------------------*

    Private Sub PageListOption(ByVal cSql As String, ByVal cListOb As DataGridView)
        ' Each grid is loaded only once and cached in cRst under the grid's Name, so later calls
        ' only refresh it. The IMG column binds to the ImageOb data column.
        If cRst.Tables.Contains(cListOb.Name) = False Then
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

    '*--------------------------------------*
    '*      Lock / Unlock Controls          *
    '*--------------------------------------*

    Private Sub LockMe()
        For Each TabPage As TabPage In TabControl1.TabPages
            LockAllControls(TabPage)
        Next TabPage
    End Sub

    Private Sub UnlockMe()
        For Each TabPage As TabPage In TabControl1.TabPages
            UnLockAllControls(TabPage)
        Next TabPage
    End Sub

    '*--------------------------------------*
    '*      Handle Button Options           *
    '*--------------------------------------*

    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        ' When editing is not allowed the controls stay locked, and the Edit button is disabled in
        ' both cases.
        If SysEditMode.EditAllowed = True Then
            CancelB.Focus()
            EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType, "Lock3.ico")
            UnlockMe()
        Else
            EditB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A modified record prompts before closing. Choosing Yes runs the same save as Apply, and No
    ''' discards the changes and closes.
    ''' </summary>
    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        If cRec.ModFlag = True Then
            Beep()
            Dim rslt As MsgBoxResult = MsgBox("Current record properties have been modified." & vbCrLf & "Do you want to save the changes?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Changes Not Saved!!")
            Select Case rslt
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    ApplyB_Click(sender, e)
                    ' A refused or failed save keeps the form open with the changes.
                    If cRec.ModFlag Then Exit Sub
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

        ' Fill in any required values
        If cRec.dFields(cRec.dLookup.Item("GroupJoinID")).fData = 0 Then
            MsgBox("Must specify a Group before saving record", vbExclamation, "No Name Specified")
            GroupJoinID.Focus()
            Exit Sub
        End If

        ' Save record only if modified
        If cRec.ModFlag = True Then
            ' SaveRec is expected to clear ModFlag on success. A flag that is still set means the
            ' save did not complete, and the form stays open.
            cRec = SaveRec(cRec)
            If cRec.ModFlag = False Then
                MsgBox("Changes to record successfully saved.",
                           vbInformation,
                           "Changes stored.")
                OkB.Focus()
                ApplyB.Enabled = False
                ShowRecord()
                LockMe()
                SetNormalButtons()
                Me.Close()
            End If
        End If
    End Sub

    '*--------------------------------------*
    '*      Handle Tab Changes              *
    '*--------------------------------------*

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

    '*--------------------------------------*
    '*      Closing routine                 *
    '*--------------------------------------*

    Private Sub AddGroupToUser_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cRst = Nothing
    End Sub

    Public Sub SetEditingMode()
        ' Uses a non-short-circuit And, so both conditions are evaluated. Edit is offered only
        ' when the user has security access and the system allows editing.
        EditB.Enabled = (CurrentUser.IsAuthorized(AccSecurity) And SysEditMode.EditAllowed)
    End Sub


    Private Sub GroupJoinID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupJoinID.SelectedIndexChanged
        ' Moving focus to OK and back makes the combo lose focus, which lets its Validated handler
        ' store the new group and enable Apply without waiting for the user to leave the field.
        OkB.Select()
        GroupJoinID.Select()
    End Sub
End Class
