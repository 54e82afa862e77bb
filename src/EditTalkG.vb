' Shows and edits one talklink record, which links a person, a talk and a weekend. Load reads the
' record ID from the form's Text, builds and loads the record buffer cRec, fills the three lookup
' combos and then copies field values into the matching controls. Each bound control's Validated
' event writes its value back into cRec and enables Apply. Nothing reaches the database until
' Apply or OK calls CustomMod.SaveRec, and both refuse to save while PersonID is 0. The caller
' must set Text before Load, because an empty Text opens a new record.
Imports System.Runtime
Imports MySqlConnector
Public Class EditTalkG
    Private TableName As String = "talklink"
    Private DefHeader As String = "New Record"
    Private RecHeader As String = "Talk Assignment ID# "
    ''' <summary>
    ''' Shared DataSet that holds every lookup table under its table name. Combos and grids bind
    ''' directly to tables inside it, so it must outlive them until the form closes.
    ''' </summary>
    Private cRst As New DataSet
    ''' <summary>
    ''' dFields(0) holds the record ID, where 0 means an unsaved record, and dLookup maps each field
    ''' name to its index in dFields.
    ''' </summary>
    Private cRec As CustomMod.TableRecord

    Private Sub EditTalkG_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = New Icon(Me.GetType(), "Lock3.ico")
        ' TableName and an empty dLookup must be set before SetRec, because the record it returns
        ' replaces cRec.
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = CustomMod.SetRec(cRec)

        ' With an empty Text the ID is 0 and the form goes straight into edit mode. Otherwise CLng
        ' turns a caption such as "42" into ID 42 and the form opens locked, and a non-numeric
        ' caption would throw here.
        If String.IsNullOrEmpty(Me.Text) Then
            cRec.dFields(0).fData = 0
            EditB_Click(sender, e)
        Else
            cRec.dFields(0).fData = CLng(Me.Text)
            LockMe()
            SetNormalButtons()
        End If
        ' The ID is set before LoadRec, and the combos are filled before ShowRecord so their data
        ' sources exist when SelectedValue is assigned.
        cRec = CustomMod.LoadRec(cRec)
        SetCombos()
        ShowRecord()
        ' When EditWeekend is open with LinkMode 2, its weekend is forced into this record,
        ' flagged modified and locked in the combo. AndAlso keeps the cast from running when that
        ' form is not loaded.
        If CustomMod.IsLoaded("EditWeekend") AndAlso CType(CustomMod.FrmPoint("EditWeekend"), EditWeekend).LinkMode = 2 Then
            WeekendID.SelectedValue = CType(CustomMod.FrmPoint("EditWeekend"), EditWeekend).WeekendID
            WeekendID.Update()
            cRec.dFields(cRec.dLookup("WeekendID")).fData = WeekendID.SelectedValue
            cRec.dFields(cRec.dLookup("WeekendID")).ModFlag = True
            SaveInfo()
            WeekendID.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Nothing is pending after load or a save, so Apply starts disabled, and Edit and Delete
    ''' follow the user's rights.
    ''' </summary>
    Private Sub SetNormalButtons()
        CancelB.Focus()
        SetEditingMode()
        ApplyB.Enabled = False
    End Sub

    Private Sub ShowRecord()
        With cRec
            ' Only controls placed directly on Tab1 are bound, and only when a control's Name
            ' matches a field name in dLookup.
            For Each ctl As Control In Tab1.Controls
                If cRec.dLookup.ContainsKey(ctl.Name) Then
                    Try
                        ' Values are copied only for an existing record with a non-null field. A
                        ' failed conversion is swallowed so the other controls still get filled.
                        If Not IsDBNull(cRec.dFields(cRec.dLookup(ctl.Name)).fData) And cRec.dFields(0).fData <> 0 Then
                            ' Matching uses the exact runtime type name, so subclasses of these
                            ' controls are left unfilled.
                            Select Case ctl.GetType().Name
                                Case "ComboBox"
                                    CType(ctl, ComboBox).SelectedValue = cRec.dFields(cRec.dLookup(ctl.Name)).fData
                                Case "TextBox"
                                    CType(ctl, TextBox).Text = cRec.dFields(cRec.dLookup(ctl.Name)).fData
                                Case "CheckBox"
                                    CType(ctl, CheckBox).Checked = CBool(cRec.dFields(cRec.dLookup(ctl.Name)).fData)
                                Case "RadioButton"
                                    CType(ctl, RadioButton).Checked = cRec.dFields(cRec.dLookup(ctl.Name)).fData
                                Case "CheckedListBox"
                                    CType(ctl, CheckedListBox).SelectedIndex = cRec.dFields(cRec.dLookup(ctl.Name)).fData
                            End Select
                        End If
                    Catch
                        Err.Clear()
                    End Try
                    ' The handler is removed before it is added so that repeated ShowRecord calls,
                    ' after Apply or a failed save, never attach Setvalue twice.
                    RemoveHandler ctl.Validated, AddressOf Setvalue
                    AddHandler ctl.Validated, AddressOf Setvalue
                End If
            Next
        End With
        ' ID 15 gives the caption "Talk Assignment ID# 15". This overwrites the Text that Load
        ' read as the ID.
        If cRec.dFields(0).fData = 0 Then
            Me.Text = DefHeader
        Else
            Me.Text = RecHeader & cRec.dFields(0).fData.ToString
        End If
        SetHead()
        ShowCapt()
        SetListClick()
    End Sub

    Private Sub SetListClick()
    End Sub

    Private Sub ListSender(sender As Object, e As EventArgs)
        ' A grid with no current row exits here before any cell is read.
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        ' Opens the form named in the row's NEXT_FORM cell with the row's F_ID.
        Dim nId As Long = CType(sender, Windows.Forms.DataGridView).CurrentRow.Cells("F_ID").Value
        CustomMod.ReopenDialog(CType(sender, Windows.Forms.DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString,
                               nId.ToString, False)
    End Sub

    ''' <summary>
    ''' Every validation marks the record modified, even when the value did not change. For a
    ''' CheckedListBox the selected index is stored, not its checked items.
    ''' </summary>
    Private Sub Setvalue(sender As Object, e As EventArgs)
        Dim vName As String = String.Empty
        Dim vValue As Object = New Object
        With cRec
            Select Case sender.GetType().Name
                Case "ComboBox"
                    vName = CType(sender, ComboBox).Name
                    vValue = CType(sender, ComboBox).SelectedValue

                Case "TextBox"
                    vName = CType(sender, TextBox).Name
                    vValue = CType(sender, TextBox).Text

                Case "CheckBox"
                    vName = CType(sender, CheckBox).Name
                    vValue = CType(sender, CheckBox).Checked

                Case "RadioButton"
                    vName = CType(sender, RadioButton).Name
                    vValue = CType(sender, RadioButton).Checked

                Case "CheckedListBox"
                    vName = CType(sender, ListBox).Name
                    vValue = CType(sender, CheckedListBox).SelectedIndex

            End Select
        End With
        cRec = CustomMod.SetFieldValue(cRec, vName, vValue)
        SaveInfo()
    End Sub

    ''' <summary>
    ''' All three calls share cRst, with each table stored under its database table name. People are
    ''' shown as "LName, FName" and weekends as their description with the start date in
    ''' parentheses.
    ''' </summary>
    Private Sub SetCombos()
        SetComboOption("RecID", "CONCAT(LName,', ',FName)", "LName, FName", "", "people", PersonID)
        SetComboOption("TalkID", "Talk", "", "", "talks", TalkID)
        SetComboOption("WeekendID", "CONCAT(Description,' - (',DateStart,')')", "WeekendID", "", "weekends", WeekendID)
    End Sub
    Private Sub SetComboOption(cId As String, cText As String, cOrder As String, cWhere As String, cTable As String, cCombo As ComboBox)
        ' For example, TalkID gives "SELECT TalkID As ID, Talk As I_DESC FROM talks". WHERE and
        ' ORDER BY are added only when non-empty.
        Dim cSql As String = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        If cWhere.Length > 0 Then cSql &= " WHERE " & cWhere
        If cOrder.Length > 0 Then cSql &= " ORDER BY " & cOrder
        cRst = CustomMod.ComboTab(cSql, cTable, cRst)
        cCombo.DataSource = cRst.Tables(cTable)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        ' The combo starts on value 0 until ShowRecord sets the stored value.
        cCombo.SelectedValue = 0
    End Sub
    Private Sub SetHead()
    End Sub

    Private Sub ShowCapt()
        ' A new record shows ID 0 in this label.
        ShowName.Text = "Properties for Link ID# " & cRec.dFields(0).fData.ToString
    End Sub

    ''' <summary>
    ''' Only flags the record and enables Apply. The database is written by ApplyB_Click or
    ''' OkB_Click.
    ''' </summary>
    Private Sub SaveInfo()
        If Not cRec.ModFlag Then cRec.ModFlag = True
        ApplyB.Enabled = True
    End Sub

    Private Sub SetPage0()
        ' General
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
    ''' A grid's table is fetched only the first time its name is seen, and later calls just refresh
    ''' it. The grid must already have columns named F_ID, NEXT_FORM, IMG and FMT1 to FMT3, and IMG
    ''' binds to the ImageOb field.
    ''' </summary>
    Private Sub PageListOption(cSql As String, cListOb As DataGridView)
        If Not cRst.Tables.Contains(cListOb.Name) Then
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
        For Each pg As TabPage In TabControl1.TabPages
            CustomMod.LockAllControls(pg)
        Next
    End Sub

    Private Sub UnlockMe()
        For Each pg As TabPage In TabControl1.TabPages
            CustomMod.UnLockAllControls(pg)
        Next
    End Sub

    ''' <summary>
    ''' Unlocks every tab page only while the global EditAllowed switch is on. The Edit button is
    ''' disabled in both branches. Load calls this for new records, and Delete calls it before
    ''' deleting.
    ''' </summary>
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        If CustomMod.SysEditMode.EditAllowed Then
            CancelB.Focus()
            EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType(), "Lock3.ico")
            UnlockMe()
        Else
            EditB.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Pending changes prompt Yes, No or Cancel. No closes without saving, while Cancel or a closed
    ''' box keeps the form open.
    ''' </summary>
    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        Dim Answer As Integer
        If cRec.ModFlag Then
            Beep()
            Answer = MsgBox("Current record properties have been modified." & vbCrLf &
                            "Do you want to save the changes?", vbYesNoCancel + vbExclamation,
                            "Changes Not Saved!!")
            If Answer = vbCancel Then ' Don't do anything
                Exit Sub
            ElseIf Answer = vbYes Then ' Save record and then load next form
                ' Save's own check refuses a record without its required entry.
                If cRec.dFields(cRec.dLookup("PersonID")).fData = 0 Then ApplyB_Click(sender, e) : Exit Sub
                ' A ModFlag that is still set after SaveRec is treated as a failed save, so the
                ' form redisplays and stays open.
                cRec = CustomMod.SaveRec(cRec)
                If cRec.ModFlag Then
                    ShowRecord()
                    Exit Sub
                Else
                    MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
                End If
            ElseIf Answer = vbNo Then ' don't Save record and then load next form
            Else
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    Private Sub CancelB_Click(sender As Object, e As EventArgs) Handles CancelB.Click
        Me.Close()
    End Sub

    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        ' The same required-name rule applies here as in OkB_Click. Focus moves to the person
        ' combo so the user can pick one.
        If cRec.dFields(cRec.dLookup("PersonID")).fData = 0 Then
            MsgBox("Must specify a Name before saving record", MsgBoxStyle.Exclamation, "No Name Specified")
            PersonID.Focus()
            Exit Sub
        End If
        If cRec.ModFlag Then
            cRec = CustomMod.SaveRec(cRec)
            ' A cleared ModFlag means the save succeeded, so the form redisplays, relocks and
            ' resets its buttons. On failure the form stays unlocked with Apply enabled.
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

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Each tab index runs its own setup routine, and indexes above 4 do nothing.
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
        ' The related weekend, person or talk form opens only when the combo has a selection.
        If WeekendID.SelectedValue IsNot Nothing Then CustomMod.ReopenDialog("EditWeekend", WeekendID.SelectedValue.ToString, False)
    End Sub

    Private Sub GoPerson_Click(sender As Object, e As EventArgs) Handles GoPerson.Click
        If PersonID.SelectedValue IsNot Nothing Then CustomMod.ReopenDialog("EditPerson", PersonID.SelectedValue.ToString, False)
    End Sub

    Private Sub GoTalk_Click(sender As Object, e As EventArgs) Handles GoTalk.Click
        If TalkID.SelectedValue IsNot Nothing Then CustomMod.ReopenDialog("EditTalk", TalkID.SelectedValue.ToString, False)
    End Sub
    Private Sub EditTalkG_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clean up global structures
        cRst = Nothing
    End Sub

    Public Sub SetEditingMode()
        ' Edit needs AccModify or AccSetup, and delete needs AccDelete or AccRector. Both also require the global
        ' EditAllowed switch.
        EditB.Enabled = (CustomMod.CurrentUser.IsAuthorized(AccModify) Or CustomMod.CurrentUser.IsAuthorized(AccSetup)) And CustomMod.SysEditMode.EditAllowed
        DeleteB.Enabled = (CustomMod.CurrentUser.IsAuthorized(AccDelete) Or CustomMod.CurrentUser.IsAuthorized(AccRector)) And CustomMod.SysEditMode.EditAllowed
    End Sub

    Private Sub DeleteB_Click(sender As Object, e As EventArgs) Handles DeleteB.Click
        ' A record that was never saved cannot be deleted, so the button is simply disabled.
        If cRec.dFields(0).fData = 0 Then
            CancelB.Focus()
            DeleteB.Enabled = False
            Exit Sub
        End If
        ' The form is unlocked first, and the delete runs only if the global EditingMode is on.
        EditB_Click(sender, e)
        If CustomMod.SysEditMode.EditingMode Then
            cRec = CustomMod.DeleteRec(cRec)
            ' DeleteRec signals success by resetting the ID to 0. Otherwise the form stays open
            ' with no message.
            If cRec.dFields(0).fData = 0 Then
                MsgBox("Record deleted successfully!", MsgBoxStyle.Information, "Record deleted")
                Me.Close()
            End If
        End If
    End Sub
End Class
