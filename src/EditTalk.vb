' Windows form for viewing and editing one row of the talks table, with a grid listing that talk's
' history. Load builds the shared cRec, treats the form's Text as the record id (empty means a new
' record), loads the row and lets ShowRecord push field values into the controls on Tab1.
' ShowRecord also hooks each bound control's Validated event to Setvalue, which copies the value
' back into cRec and marks it modified, enabling Apply. Apply and OK save through SaveRec and read
' a ModFlag still set afterwards as a failed save. cRst is one DataSet shared by combo and grid
' loads, each table cached under its own name.
Imports MySqlConnector


Public Class EditTalk
    Private TableName As String = "talks"
    Private DefHeader As String = "New Record"
    Private RecHeader As String = "Talk ID# "
    ''' <summary>
    ''' Shared by SetComboOption and PageListOption; each result is stored as a table named after
    ''' its source table or grid, which is how PageListOption knows a grid is already loaded.
    ''' </summary>
    Private cRst As New DataSet
    ''' <summary>
    ''' dFields(0) holds the record id, with 0 meaning a new unsaved record, and dLookup maps a
    ''' field or control name to its index in dFields.
    ''' </summary>
    Private cRec As TableRecord


    ''' <summary>
    ''' Order matters: the id must be set before LoadRec, and SetCombos must bind combo data sources
    ''' before ShowRecord assigns SelectedValue from the loaded fields.
    ''' </summary>
    Private Sub EditTalk_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = New Icon(Me.GetType, "Lock3.ico")

        ' TableName and an empty dLookup are set before SetRec receives the record, and its result
        ' replaces cRec.
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)

        ' The caller passes the record id as the caption text, e.g. "42", which CLng turns into
        ' the key.
        If String.IsNullOrEmpty(Me.Text) Then
            'Create a new record
            cRec.dFields(0).fData = 0
            'Set default values as needed
            cRec.dFields(cRec.dLookup("Active")).fData = True
            ' Set directly because ShowRecord leaves controls untouched while the id is 0, so
            ' Active would otherwise show unchecked although its field holds True.
            Me.Active.Checked = True

            'Set Editing Mode
            EditB_Click(sender, e)
        Else
            'Fetch/Load Record
            'Convert Control text to RecordId
            cRec.dFields(0).fData = CLng(Me.Text)
            'Lock controls on form
            LockMe()
            'Disable Cancel Button
            SetNormalButtons()
        End If

        'Load Data Table
        cRec = LoadRec(cRec)

        'Set up Combos
        SetCombos()

        'Display Data
        ShowRecord()

    End Sub

    ''' <summary>
    ''' Returns the form to view mode: Edit follows SetEditingMode's permission check and Apply
    ''' stays off until Setvalue marks a change.
    ''' </summary>
    Private Sub SetNormalButtons()
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False
    End Sub

    ''' <summary>
    ''' Walks only the direct children of Tab1; a control is bound when its Name is a key in
    ''' dLookup, e.g. a TextBox named Talk shows dFields(dLookup("Talk")). Null fields and new
    ''' records keep the control's current value.
    ''' </summary>
    Private Sub ShowRecord()
        ' * * * Normal Individual Fields

        With cRec
            For Each cCtl As Control In Me.Tab1.Controls
                If .dLookup.ContainsKey(cCtl.Name) Then
                    ' A value that fails conversion for its control is swallowed so the remaining
                    ' controls still load.
                    Try
                        ' * * * * If not Dbnull and not new
                        If Not IsDBNull(.dFields(.dLookup(cCtl.Name)).fData) _
                           And .dFields(0).fData <> 0 Then
                            ' * * * Based on Data Object type, retrieve data and insert into control
                            Select Case cCtl.GetType.Name
                                Case "ComboBox"
                                    CType(cCtl, ComboBox).SelectedValue = CLng(.dFields(.dLookup(cCtl.Name)).fData)
                                Case "TextBox"
                                    CType(cCtl, TextBox).Text = CStr(.dFields(.dLookup(cCtl.Name)).fData)
                                Case "CheckBox"
                                    CType(cCtl, CheckBox).Checked = CBool(.dFields(.dLookup(cCtl.Name)).fData)
                                Case "RadioButton"
                                    CType(cCtl, RadioButton).Checked = CBool(.dFields(.dLookup(cCtl.Name)).fData)
                                Case "CheckedListBox"
                                    CType(cCtl, CheckedListBox).SelectedIndex = CInt(.dFields(.dLookup(cCtl.Name)).fData)
                                Case "DateTimePicker"
                                    CType(cCtl, DateTimePicker).Value = CDate(.dFields(.dLookup(cCtl.Name)).fData)
                            End Select
                        End If

                    Catch
                        Err.Clear()
                    End Try
                    ' * * * Make sure we are aware of modification on screen
                    RemoveHandler cCtl.Validated, AddressOf Setvalue
                    ' Removing first keeps one Setvalue subscription per control, since ShowRecord
                    ' runs on Load and again after each save; otherwise Setvalue would run once
                    ' more per call on every Validated event.
                    AddHandler cCtl.Validated, AddressOf Setvalue
                End If
            Next


        End With

        ' Set Header and caption
        If cRec.dFields(0).fData = 0 Then
            ' E.g. id 0 gives "New Record" and id 42 gives "Talk ID# 42".
            Me.Text = DefHeader
        Else
            Me.Text = RecHeader & cRec.dFields(0).fData.ToString
        End If
        SetHead()
        ' Set Caption for header of main is visible
        ShowCapt()
        ' Establish double-click of click Handler
        SetListClick()

    End Sub
    Private Sub SetListClick()
        ' Add Handler for double-click of L1
        RemoveHandler L1.DoubleClick, AddressOf ListSender
        ' The remove-then-add pair keeps a single ListSender handler on L1 however often
        ' ShowRecord runs.
        AddHandler L1.DoubleClick, AddressOf ListSender
    End Sub

    ''' <summary>
    ''' Opens the form named in the current row's NEXT_FORM column with that row's F_ID; rows from
    ''' SetPage1 carry 'EditTalkG' and a talklink LinkID. With no current row nothing happens.
    ''' </summary>
    Private Sub ListSender(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim cRef As Long = CLng(CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value)
        Call ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString, cRef.ToString, False)
    End Sub
    ''' <summary>
    ''' Reads name and value by control type, stores them with SetFieldValue, then calls SaveInfo.
    ''' Validated fires on leaving a control whether or not its value changed, so tabbing through a
    ''' field also marks the record modified.
    ''' </summary>
    Private Sub Setvalue(ByVal sender As Object, ByVal e As EventArgs)
        Dim cName As String = String.Empty
        Dim cValue As Object = New Object()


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
                cName = CType(sender, ListBox).Name
                cValue = CType(sender, CheckedListBox).SelectedIndex
            Case "DateTimePicker"
                cName = CType(sender, DateTimePicker).Name
                cValue = CType(sender, DateTimePicker).Value
        End Select

        cRec = SetFieldValue(cRec, cName, cValue)
        SaveInfo()

    End Sub
    Private Sub SetCombos()

    End Sub
    ''' <summary>
    ''' E.g. cId "RecID", cText "Name", cTable "people", empty cWhere and cOrder "Name" give "SELECT
    ''' RecID As ID, Name As I_DESC FROM people ORDER BY Name". ID becomes the value member, which
    ''' ShowRecord matches against the stored field.
    ''' </summary>
    Private Sub SetComboOption(ByVal cId As String, ByVal cText As String, ByVal cOrder As String, ByVal cWhere As String, ByVal cTable As String, ByVal cCombo As ComboBox)

        Dim cSql As String = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        If cWhere.Length > 0 Then cSql = cSql & " WHERE " & cWhere
        If cOrder.Length > 0 Then cSql = cSql & " ORDER BY " & cOrder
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
        ' Reads the Talk control, so the caption reflects what ShowRecord has just put on screen.
        Me.ShowName.Text = "Properties for " & Me.Talk.Text
    End Sub

    ''' <summary>
    ''' Only flags the change; nothing is written until ApplyB or OkB calls SaveRec.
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
        ' One row per talklink entry for this talk: FMT1 is the person's full name, FMT2 and FMT3
        ' the weekend's description and start date, and a fixed ImageId joins imagtools for the
        ' row icon. NEXT_FORM tells ListSender which form opens a row.
        Dim cSql As String = "SELECT icl.*, ImageOb, 'EditTalkG' As NEXT_FORM" _
                             & " FROM (SELECT talklink.LinkID AS F_ID," _
                             & " CONCAT(FName,' ',LName) AS FMT1," _
                             & " weekends.Description AS FMT2, talklink.WeekendID," _
                             & " weekends.DateStart AS FMT3, 22 As ImageId" _
                             & " FROM (talklink LEFT JOIN weekends ON talklink.WeekendID = weekends.WeekendID)" _
                             & " LEFT JOIN people ON talklink.PersonID = people.RecID" _
                             & " WHERE (talklink.TalkID = " & cRec.dFields(0).fData & ")) " _
                             & "As icl LEFT JOIN imagtools ON icl.ImageID = imagtools.ImageID " _
                             & "ORDER BY WeekendID"
        ' The query runs only on the first visit to this tab, because PageListOption reuses the
        ' cached table afterwards.
        Call PageListOption(cSql, L1)
        TalkLab.Text = cRec.dFields(cRec.dLookup("Talk")).fData + " history"
    End Sub
    Private Sub SetPage2()

    End Sub
    Private Sub SetPage3()

    End Sub
    Private Sub SetPage4()

    End Sub

    ''' <summary>
    ''' Loads a grid once per form: the result is cached in cRst under the grid's name, and designer
    ''' columns prefixed with that name, e.g. "Hist_F_ID" for a grid named Hist, are bound to their
    ''' query columns before BindListColumns runs. Later calls only refresh and set the font.
    ''' </summary>
    Private Sub PageListOption(ByVal cSql As String, ByRef cListOb As DataGridView)
        Dim cTable As String = cListOb.Name
        If Not cRst.Tables.Contains(cTable) Then
            cRst = ComboTab(cSql, cTable, cRst)
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            cListOb.Columns(cTable & "_F_ID").DataPropertyName = "F_ID"
            cListOb.Columns(cTable & "_NEXT_FORM").DataPropertyName = "NEXT_FORM"
            cListOb.Columns(cTable & "_IMG").DataPropertyName = "ImageOb"
            cListOb.Columns(cTable & "_FMT1").DataPropertyName = "FMT1"
            cListOb.Columns(cTable & "_FMT2").DataPropertyName = "FMT2"
            cListOb.Columns("FMT3").DataPropertyName = "FMT3"
            BindListColumns(cListOb)
        End If
        cListOb.Refresh()
        cListOb.Font = New Font("Arial", 9, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Covers every tab page, not just Tab1; UnlockMe mirrors it.
    ''' </summary>
    Private Sub LockMe()
        ' Lock Windows to suspend data entry
        For Each pg As TabPage In TabControl1.TabPages
            LockAllControls(pg)
        Next
    End Sub
    Private Sub UnlockMe()
        ' Unlock Windows to allow data entry
        For Each pg As TabPage In TabControl1.TabPages
            UnLockAllControls(pg)
        Next
    End Sub

    ''' <summary>
    ''' When the system is not in an editable state, Edit is just disabled and the controls keep
    ''' their lock state.
    ''' </summary>
    Private Sub EditB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditB.Click
        ' Activate edit mode of database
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
    ''' Asks only when ModFlag is set. Yes saves and closes unless ModFlag survives SaveRec, in
    ''' which case the form redisplays and stays open; No closes and discards edits; Cancel keeps
    ''' the form open.
    ''' </summary>
    Private Sub OkB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkB.Click
        If cRec.ModFlag Then
            Beep()
            Select Case MsgBox("Current record properties have been modified." & vbCrLf _
                & "Do you want to save the changes?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Changes Not Saved!!")
                Case MsgBoxResult.Yes
                    ' Save's own check refuses a record without its required entry.
                    If Talk.Text = "" Then ApplyB_Click(sender, e) : Exit Sub
                    cRec = SaveRec(cRec)
                    If cRec.ModFlag Then
                        ShowRecord()
                        Exit Sub
                    Else
                        MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
                    End If
                Case MsgBoxResult.No
                    ' Close without saving
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
        End If
        Me.Close()

    End Sub

    Private Sub CancelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelB.Click
        Me.Close()
    End Sub

    Private Sub ApplyB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyB.Click
        'Save record
        If Talk.Text = "" Then
            MsgBox("Must specify a Name before saving record", MsgBoxStyle.Exclamation, "No Name Specified")
            Talk.Focus()
            Exit Sub

        End If
        ' After a successful save ShowRecord rebuilds the caption from the record's id, and the
        ' controls are relocked until Edit is pressed; a failed save leaves edit mode and Apply
        ' unchanged.
        If cRec.ModFlag Then
            cRec = SaveRec(cRec)
            If Not cRec.ModFlag Then
                MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
                OkB.Focus()
                ApplyB.Enabled = False
                ShowRecord()
                LockMe()
                SetNormalButtons()
            End If
        End If

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Each tab loads its content when selected, e.g. index 1 runs SetPage1 and fills the
        ' history grid.
        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Call SetPage0()
            Case 1
                Call SetPage1()
            Case 2
                Call SetPage2()
            Case 3
                Call SetPage3()
            Case 4
                Call SetPage4()
        End Select
    End Sub

    Private Sub EditTalk_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Drops the form's reference to the DataSet holding its combo and grid tables.
        cRst = Nothing

    End Sub


    ''' <summary>
    ''' Edit is enabled only when the user holds AccModify rights and the system allows editing,
    ''' rechecked each time the buttons are reset.
    ''' </summary>
    Public Sub SetEditingMode()
        ' Function used to set Edit button status
        EditB.Enabled = CurrentUser.IsAuthorized(AccModify) And SysEditMode.EditAllowed

    End Sub
End Class
