Public Class EditPosition
    ''' <summary>
    ''' Table name handed to the record controller in Load. Field names in that table must match the
    ''' control names that ShowRecord and Setvalue look up in dLookup, such as PositionName and
    ''' Active.
    ''' </summary>
    Dim TableName As String = "positions"
    Dim DefHeader As String = "New Record"
    Dim RecHeader As String = "Position ID# "
    ''' <summary>
    ''' Shared DataSet that collects the combo and grid tables. PageListOption checks whether a
    ''' table named after a grid is already in it and, if so, skips the query. FormClosing sets it
    ''' to Nothing.
    ''' </summary>
    Dim cRst As DataSet = New DataSet
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' SET RECORD CONTROLLER STRUCTURE
    ''' 
    Dim cRec As TableRecord

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' SET DATA RECORD
    ''' 
    Private Sub EditPosition_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = New Icon(Me.GetType, "Lock3.ico")
        ''    LOAD RECORD HEADER
        ''    
        ''''''''''''''''''''''''''''''''''''''''''''''
        ''    LOAD MEMBER PROPERTIES
        ''    
        cRec.TableName = TableName
        ' dLookup must exist before SetRec is called. Afterwards it maps each field name to its
        ' index in dFields, and every later lookup by control name depends on it. Each helper
        ' returns the record, and the result is stored back in cRec.
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)
        ''    SET DEFAULT MEMBER VALUES
        ''    'ONLY INITIAL DATE AND DEFAULT DATA RECORD VALUES
        If String.IsNullOrEmpty(Me.Text) Then
            ' An empty caption means a new record. Key 0 marks it as unsaved, which makes
            ' ShowRecord leave the controls untouched and show DefHeader. Active defaults to True
            ' in both the record and its checkbox so they agree.
            cRec.dFields(0).fData = 0
            cRec.dFields(cRec.dLookup("Active")).fData = True
            Active.Checked = True
            ' New records go straight to the edit check, which unlocks the tabs only when editing
            ' is permitted.
            EditB_Click(sender, e)
        Else

            ' For an existing record the caption carries its key, so a caption of "12" loads
            ' position 12. The form then opens locked until EditB is used.
            cRec.dFields(0).fData = CLng(Me.Text)
            LockMe()
            SetNormalButtons()

        End If
        ' LoadRec runs only after the key field has been set in either branch, so it receives the
        ' key it needs.
        cRec = LoadRec(cRec)
        SetCombos()
        ShowRecord()
    End Sub
    ''' <summary>
    ''' Returns the form to viewing state: Edit depends on the permission check, and Apply stays off
    ''' until a field is validated.
    ''' </summary>
    Private Sub SetNormalButtons()
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies record values into the Tab1 controls whose Name matches a field in dLookup,
    ''' converting by control type. It then wires each control's Validated event so that edits flow
    ''' back through Setvalue.
    ''' </summary>
    Private Sub ShowRecord()
        With cRec
            For Each cCtl As Control In Tab1.Controls
                If .dLookup.ContainsKey(cCtl.Name) Then
                    Try
                        ' Values are pushed only for a saved record (key not 0) and a non-null
                        ' field. On a new record the controls keep their defaults, such as Active
                        ' being checked.
                        If Not IsDBNull(.dFields(.dLookup(cCtl.Name)).fData) And .dFields(0).fData <> 0 Then
                            Select Case cCtl.GetType.Name
                                Case "ComboBox"
                                    CType(cCtl, ComboBox).SelectedValue = CLng(.dFields(.dLookup(cCtl.Name)).fData)
                                    cCtl.Refresh()
                                Case "TextBox"
                                    CType(cCtl, TextBox).Text = .dFields(.dLookup(cCtl.Name)).fData
                                Case "CheckBox"
                                    CType(cCtl, CheckBox).Checked = CBool(.dFields(.dLookup(cCtl.Name)).fData)
                                Case "RadioButton"
                                    CType(cCtl, RadioButton).Checked = CBool(.dFields(.dLookup(cCtl.Name)).fData)
                                Case "CheckedListBox"
                                    CType(cCtl, CheckedListBox).SelectedIndex = CInt(.dFields(.dLookup(cCtl.Name)).fData)
                                Case "DateTimePicker"
                                    CType(cCtl, DateTimePicker).Value = .dFields(.dLookup(cCtl.Name)).fData
                            End Select
                        End If
                    Catch
                        ' A failed conversion or assignment for one control is discarded so that
                        ' the remaining controls still get filled.
                        Err.Clear()
                    End Try
                    ' Removing the handler before adding it keeps exactly one Setvalue handler per
                    ' control, even though ShowRecord runs again after every save.
                    RemoveHandler cCtl.Validated, AddressOf Setvalue
                    AddHandler cCtl.Validated, New EventHandler(AddressOf Setvalue)
                End If
            Next
            If .dFields(0).fData = 0 Then
                Me.Text = DefHeader
            Else
                ' Key 17 gives the caption "Position ID# 17". This overwrites the caption that
                ' Load read as the key.
                Me.Text = RecHeader & .dFields(0).fData.ToString
            End If
            SetHead()
            ShowCapt()
            SetListClick()
        End With
    End Sub

    Private Sub SetListClick()
        RemoveHandler L1.DoubleClick, AddressOf ListSender
        AddHandler L1.DoubleClick, New EventHandler(AddressOf ListSender)
    End Sub

    ''' <summary>
    ''' Opens the form named in the row's NEXT_FORM column for the row's F_ID. For the history grid
    ''' that is EditServed with the ServedID.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim fID = CLng(CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value)
        ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString, fID.ToString, False)
    End Sub

    ''' <summary>
    ''' Reverse of ShowRecord: reads the validated control's value according to its type and stores
    ''' it under the control's name. For a type not listed, cName stays empty and cValue stays a
    ''' bare Object.
    ''' </summary>
    Private Sub Setvalue(sender As Object, e As EventArgs)
        Dim cName As String = String.Empty
        Dim cValue As New Object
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
                ' CheckedListBox derives from ListBox, so this cast reaches its Name.
                cName = CType(sender, ListBox).Name
                cValue = CType(sender, CheckedListBox).SelectedIndex
            Case "DateTimePicker"
                cName = CType(sender, DateTimePicker).Name
                cValue = CType(sender, DateTimePicker).Value
            Case Else
        End Select
        cRec = SetFieldValue(cRec, cName, cValue)
        ' Any validation marks the record as modified, even when the value did not change.
        SaveInfo()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''  Create TAB LISTINGS
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub SetCombos()
    End Sub

    ''' <summary>
    ''' Aliases the id column as ID and the text column as I_DESC, which become ValueMember and
    ''' DisplayMember. For example, cId "PositionID", cText "PositionName", cTable "positions" and
    ''' cOrder "PositionName" produce "SELECT PositionID As ID, PositionName As I_DESC FROM
    ''' positions ORDER BY PositionName". An empty cWhere or cOrder omits that clause.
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
        ' Selects the row whose ID is 0, if there is one. ShowRecord later selects the record's
        ' stored value.
        cCombo.SelectedValue = 0
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''  ATTACH IMAGE TO HEADER PICTURE BOX
    Private Sub SetHead()

    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''  ASSIGN DESCRIPTION VALUES TO FORM PROPERTY DESCRIPTIONS
    Private Sub ShowCapt()
        ' The caption follows whatever PositionName holds when ShowRecord runs.
        ShowName.Text = "Properties for " & PositionName.Text
    End Sub


    ''' <summary>
    ''' ModFlag is the dirty marker read by OkB and ApplyB. Those callers treat a flag still set
    ''' after SaveRec as a failed save.
    ''' </summary>
    Private Sub SaveInfo()
        If cRec.ModFlag = False Then
            cRec.ModFlag = True
        End If
        ApplyB.Enabled = True
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''     POPULATE PAGES HERE
    Private Sub SetPage0()

    End Sub

    ''' <summary>
    ''' Lists each weekend assignment of this position, keyed by ServedID. The person's name, the
    ''' weekend description and the start date go in FMT1 to FMT3, and NEXT_FORM is fixed to
    ''' EditServed for double-clicks. The filter uses the current key.
    ''' </summary>
    Private Sub SetPage1()
        Dim cSQL As String
        'Need Only one layer
        cSQL = "SELECT weekendpositions.ServedID AS F_ID, CONCAT(FName,' ',LName) AS FMT1, weekends.Description AS FMT2, weekends.DateStart AS FMT3, imagtools.ImageOb, weekendpositions.PositionID, weekendpositions.WeekendID, 'EditServed' As NEXT_FORM " &
            "FROM imagtools RIGHT JOIN (((weekendpositions LEFT JOIN weekends ON weekendpositions.WeekendID = weekends.WeekendID) LEFT JOIN people ON weekendpositions.PersonID = people.RecID) LEFT JOIN positions ON weekendpositions.PositionID = positions.PositionID) ON imagtools.ImageID = positions.ImageID " &
            "WHERE (weekendpositions.PositionID = " & cRec.dFields(0).fData & ") " &
            "ORDER BY weekendpositions.WeekendID"
        ' Because PageListOption queries only once per grid, selecting the tab again reuses the
        ' first result.
        PageListOption(cSQL, L1)
        ' The label uses the stored PositionName field, not the current text box contents.
        PosLab.Text = cRec.dFields(cRec.dLookup("PositionName")).fData + " history"
    End Sub

    Private Sub SetPage2()

    End Sub

    Private Sub SetPage3()

    End Sub

    Private Sub SetPage4()

    End Sub

    ''' <summary>
    ''' The grid's designer columns must be named with the grid's name as a prefix, such as L1_F_ID,
    ''' so they can be bound to the query aliases. The result table is also named after the grid.
    ''' </summary>
    Private Sub PageListOption(cSql As String, ByRef cListOb As DataGridView)
        Dim listTable As String = cListOb.Name
        If Not cRst.Tables.Contains(listTable) Then
            cRst = CustomMod.ComboTab(cSql, listTable, cRst)
            With cListOb
                .DataSource = cRst.Tables(cListOb.Name)
                .Columns(listTable & "_F_ID").DataPropertyName = "F_ID"
                .Columns(listTable & "_NEXT_FORM").DataPropertyName = "NEXT_FORM"
                .Columns(listTable & "_IMG").DataPropertyName = "ImageOb"
                .Columns(listTable & "_FMT1").DataPropertyName = "FMT1"
                .Columns(listTable & "_FMT2").DataPropertyName = "FMT2"
                .Columns("FMT3").DataPropertyName = "FMT3"
            End With
            BindListColumns(cListOb)
        End If
        cListOb.Refresh()
        ' The font is reapplied on every call, including when the data was already loaded.
        cListOb.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''LOCK AND UNLOCK CONTROLS
    Private Sub LockMe()
        ' Locks every tab page, not only Tab1.
        For Each tName As TabPage In TabControl1.TabPages
            LockAllControls(tName)
        Next
    End Sub

    Private Sub UnlockMe()
        For Each tName As TabPage In TabControl1.TabPages
            UnLockAllControls(tName)
        Next
    End Sub


    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''     ENABLE CONTROLS AND ADJUST FOR EDITING
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        ' Both system edit mode and the user's modify access are required to unlock. EditB ends up
        ' disabled on either path.
        If SysEditMode.EditAllowed And CurrentUser.IsAuthorized(AccModify) Then
            '    unlock the fields for editing
            CancelB.Focus()
            EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType, "Lock3.ico")
            UnlockMe()
        Else
            EditB.Enabled = False
            LockMe()
        End If
    End Sub

    ''' <summary>
    ''' With no unsaved changes the form simply closes. Otherwise, Yes saves and closes only if
    ''' ModFlag clears; a failed save redisplays the record and stays open. No closes and discards
    ''' the changes. Cancel, or dismissing the prompt, keeps the form open.
    ''' </summary>
    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        If cRec.ModFlag Then
            Beep()
            Select Case MsgBox("Current record properties have been modified." & vbNewLine &
                               "Do you want to save the changes?",
                               MsgBoxStyle.Exclamation + vbYesNoCancel, "Changes Not Saved!!")
                Case MsgBoxResult.Yes
                    ' Save's own check refuses a record without its required entry.
                    If PositionName.Text = "" Then ApplyB_Click(sender, e) : Exit Sub
                    cRec = SaveRec(cRec)
                    If cRec.ModFlag Then
                        ShowRecord()
                        Exit Sub
                    Else
                        MsgBox("Changes to record successfully saved.",
                            MsgBoxStyle.Information, "Changes stored.")
                    End If
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    Exit Sub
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
    ''' Saves without closing. After a successful save the form returns to locked viewing state. If
    ''' the save fails, it stays in edit mode with Apply still enabled.
    ''' </summary>
    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        If PositionName.Text = "" Then
            MsgBox("Must specify a Name before saving record",
            MsgBoxStyle.Exclamation, "No Name Specified")
            PositionName.Focus()
            Exit Sub
        End If
        If cRec.ModFlag Then
            cRec = SaveRec(cRec)
            If Not cRec.ModFlag Then
                MsgBox("Changes to record successfully saved.",
                MsgBoxStyle.Information, "Changes stored.")
                OkB.Focus()
                ApplyB.Enabled = False
                ShowRecord()
                LockMe()
                SetNormalButtons()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pages are filled when their tab is selected, by index. An index outside 0 to 4 does nothing.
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
            Case Else

        End Select
    End Sub

    Private Sub EditPosition_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Drops the shared DataSet along with its cached combo and grid tables.
        cRst = Nothing
    End Sub

    Public Sub SetEditingMode()
        ' Editing needs both AccModify and the system edit mode.
        EditB.Enabled = CurrentUser.IsAuthorized(AccModify) And SysEditMode.EditAllowed
    End Sub
End Class
