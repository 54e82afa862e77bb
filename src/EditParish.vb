''' <summary>
''' Edits one parishlist record in a tabbed form, binding controls to fields by control name. On
''' load it builds and loads the record, fills the first tab and hooks each matched control's
''' Validated event, so edits flow back into the record and enable Apply. Controls stay locked until
''' Edit is pressed by a user with modify rights while system editing is allowed. Apply and OK save
''' through SaveRec and treat a cleared ModFlag as success. Selecting a tab builds that page; the
''' second tab lists parishioners in a grid, and double-clicking a row opens that person's form.
''' </summary>
Public Class EditParish
    Dim TableName As String = "parishlist"
    Dim DefHeader As String = "New Record"
    Dim RecHeader As String = "Parish ID# "
    ''' <summary>
    ''' Shared dataset that holds combo and grid tables by name; PageListOption checks it so a grid
    ''' already loaded is not queried again.
    ''' </summary>
    Dim cRst As DataSet = New DataSet
    ''' <summary>
    ''' dLookup maps a control name to its index in dFields, and dFields(0) holds the record ID,
    ''' where 0 means a new record.
    ''' </summary>
    Dim cRec As TableRecord
    Private Sub EditParish_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = New Icon(Me.GetType, "Lock3.ico")
        ' The table name and an empty name-to-index map are set before SetRec is called with the
        ' record.
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = SetRec(cRec)
        ' An empty caption means a new record; otherwise the caption carries the ID. For example,
        ' a caption of "42" loads ID 42, and ShowRecord then sets the caption to "Parish ID# 42".
        If String.IsNullOrEmpty(Me.Text) Then
            'set default Values for new record
            cRec.dFields(0).fData = 0
            ' ShowRecord does not fill controls while the ID is 0, so the default goes both into
            ' the field and directly onto the control to keep them in step.
            cRec.dFields(cRec.dLookup("Orlando")).fData = True
            Me.Orlando.Checked = True
            ' A new record opens ready to edit when the user is permitted, and locked otherwise.
            Call EditB_Click(sender, e)
        Else
            cRec.dFields(0).fData = CLng(Me.Text)
            ' An existing record opens locked, and Edit is enabled only by permission.
            Call LockMe()
            Call SetNormalButtons()
        End If
        cRec = LoadRec(cRec)

        Call SetCombos()
        Call ShowRecord()

    End Sub
    Private Sub SetNormalButtons()
        Me.CancelB.Focus()
        Me.SetEditingMode()
        Me.ApplyB.Enabled = False
    End Sub
    Private Sub ShowRecord()
        Dim cCntrl As Control
        With cRec
            For Each cCntrl In Tab1.Controls
                If .dLookup.ContainsKey(cCntrl.Name) Then
                    Try
                        ' A field is shown only when it is not DBNull and the ID is nonzero, so on
                        ' a new record the controls keep their current values.
                        If Not IsDBNull(.dFields(.dLookup(cCntrl.Name)).fData) And (.dFields(0).fData <> 0) Then
                            Select Case cCntrl.GetType.Name
                                Case "ComboBox"
                                    CType(cCntrl, ComboBox).SelectedValue = CLng(.dFields(.dLookup(cCntrl.Name)).fData)
                                Case "TextBox"
                                    CType(cCntrl, TextBox).Text = .dFields(.dLookup(cCntrl.Name)).fData
                                Case "CheckBox"
                                    CType(cCntrl, CheckBox).Checked = .dFields(.dLookup(cCntrl.Name)).fData
                                Case "RadioButton"
                                    CType(cCntrl, RadioButton).Checked = .dFields(.dLookup(cCntrl.Name)).fData
                                Case "CheckedListBox"
                                    CType(cCntrl, CheckedListBox).SelectedIndex = .dFields(.dLookup(cCntrl.Name)).fData
                                Case "DateTimePicker"
                                    CType(cCntrl, DateTimePicker).Value = .dFields(.dLookup(cCntrl.Name)).fData
                            End Select
                        End If
                    Catch
                        ' A value that cannot be put into its control is skipped, and the control
                        ' is still hooked below.
                        Err.Clear()
                    End Try
                    ' Removing before adding keeps a single handler per control, since ShowRecord
                    ' runs again after every successful Apply.
                    RemoveHandler cCntrl.Validated, AddressOf Setvalue
                    AddHandler cCntrl.Validated, AddressOf Setvalue
                End If
            Next
            If .dFields(0).fData = 0 Then
                Me.Text = DefHeader
            Else
                Me.Text = RecHeader & .dFields(0).fData.ToString
            End If
        End With
        Call SetHead()
        Call ShowCapt()
        Call SetListClick()
    End Sub
    Private Sub SetListClick()
        RemoveHandler L1.DoubleClick, AddressOf ListSender
        AddHandler L1.DoubleClick, AddressOf ListSender
    End Sub

    Private Sub ListSender(sender As Object, e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim IDx As Long = CLng(CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value)
        ' NEXT_FORM names the form to open for the row; SetPage1 fills it with EditPerson and
        ' fills F_ID with the person's RecID.
        ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString, IDx.ToString, False)
    End Sub

    ''' <summary>
    ''' Runs after a hooked control passes validation on losing focus. It writes the control's value
    ''' into the field of the same name and marks the record modified, which enables Apply.
    ''' </summary>
    Private Sub Setvalue(sender As Object, e As EventArgs)
        Dim cCntrlname As String = String.Empty
        Dim cCntrlvalue As New Object
        Select Case sender.GetType.Name
            Case "ComboBox"
                cCntrlname = CType(sender, ComboBox).Name
                cCntrlvalue = CType(sender, ComboBox).SelectedValue
            Case "TextBox"
                cCntrlname = CType(sender, TextBox).Name
                cCntrlvalue = CType(sender, TextBox).Text
            Case "CheckBox"
                cCntrlname = CType(sender, CheckBox).Name
                cCntrlvalue = CType(sender, CheckBox).Checked
            Case "RadioButton"
                cCntrlname = CType(sender, RadioButton).Name
                cCntrlvalue = CType(sender, RadioButton).Checked
            Case "CheckedListBox"
                cCntrlname = CType(sender, CheckedListBox).Name
                cCntrlvalue = CType(sender, CheckedListBox).SelectedIndex
            Case "DateTimePicker"
                cCntrlname = CType(sender, DateTimePicker).Name
                cCntrlvalue = CType(sender, DateTimePicker).Value
        End Select
        cRec = SetFieldValue(cRec, cCntrlname, cCntrlvalue)
        Call SaveInfo()
    End Sub
    Private Sub SetCombos()
    End Sub
    Private Sub SetComboOption(cId As String, cText As String, cOrder As String, cWhere As String, cTable As String, cCombo As ComboBox)
        ' For example, cId "RecID", cText "Name", table "t", empty cWhere and cOrder "Name" give
        ' "SELECT RecID As ID, Name As I_DESC FROM t ORDER BY Name".
        Dim cQry As String = "SELECT " & cId & " As ID, " & cText & " As I_DESC FROM " & cTable
        If cWhere.Length > 0 Then
            cQry = cQry & " WHERE " & cWhere
        End If
        If cOrder.Length > 0 Then
            cQry = cQry & " ORDER BY " & cOrder
        End If
        ' The result lands in cRst under the table's name and is bound with ID as value and I_DESC
        ' as display text.
        cRst = ComboTab(cQry, cTable, cRst)
        cCombo.DataSource = cRst.Tables(cTable)
        cCombo.DisplayMember = "I_DESC"
        cCombo.ValueMember = "ID"
        cCombo.Refresh()
        cCombo.SelectedValue = 0
    End Sub
    '------------------------------
    ' Display accoutrements
    '------------------------------
    Private Sub SetHead()
    End Sub
    Private Sub ShowCapt()
        Me.ShowName.Text = "Properties for " & ParishName.Text
    End Sub

    Private Sub SaveInfo()
        ' OK and Apply both check ModFlag to decide whether a save is needed.
        If Not cRec.ModFlag Then cRec.ModFlag = True
        Me.ApplyB.Enabled = True
    End Sub
    Private Sub SetPage0()

    End Sub
    Private Sub SetPage1()
        ' Lists people of this parish who have a position with PositionID 13, with the weekend
        ' description they served in. F_ID is the person's RecID, FMT1 is "LName, FName", FMT2 is
        ' the email and FMT3 is the weekend description, and a null Gender is counted as 1 when
        ' choosing ImageID.
        Dim cQry As String = "SELECT icl.*, ImageOb, 'EditPerson' As NEXT_FORM FROM " & _
            "(SELECT people.RecID AS F_ID, CONCAT(LName,', ',FName) AS FMT1, " & _
            "people.Email AS FMT2, weekends.Description AS FMT3, " & _
            "weekendpositions.PositionID, " & _
            "weekendpositions.ServedID, people.ParishID, people.LName, people.FName, " & _
            "IF(IFNULL(people.Gender,1)=1, 34, 35) As ImageID " & _
            "FROM people " & _
            "LEFT JOIN (weekendpositions " & _
            "LEFT JOIN weekends ON weekendpositions.WeekendID = " & _
            "weekends.WeekendID) ON people.RecID = weekendpositions.PersonID " & _
            "WHERE (weekendpositions.PositionID = 13) And (people.ParishID = " _
            & CLng(cRec.dFields(0).fData) & ") ORDER BY people.LName, " & _
            "people.FName) As icl LEFT JOIN imagtools ON icl.ImageID = imagtools.ImageID"
        Call PageListOption(cQry, L1)
        ' The header labels line up with the grid columns by summing the widths to their left. For
        ' example, with L1.Left 10, an image width of 40 and an FMT1 width of 150, FLT1 sits at 50
        ' and FLT2 at 200.
        FLT1.Left = L1.Left + L1_IMG.Width
        FLT2.Left = L1.Left + L1_IMG.Width + L1_FMT1.Width
        FLT3.Left = L1.Left + L1_IMG.Width + L1_FMT1.Width + L1_FMT2.Width
        FLT1.Text = "Parishioner"
        FLT2.Text = "Email"
        FLT3.Text = "Weekend #"
    End Sub
    Private Sub SetPage2()
    End Sub
    Private Sub SetPage3()
    End Sub
    Private Sub SetPage4()
    End Sub
    Private Sub PageListOption(cSql As String, ByRef cListOb As DataGridView)
        Dim cListName As String = cListOb.Name
        ' The list is queried and bound only the first time; later tab visits reuse the cached
        ' table and just refresh.
        If Not cRst.Tables.Contains(cListName) Then
            cRst = ComboTab(cSql, cListName, cRst)
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            ' Grid columns are named after the list plus a suffix, so for L1 the column "L1_F_ID"
            ' is bound to the F_ID result column.
            cListOb.Columns(cListName & "_F_ID").DataPropertyName = "F_ID"
            cListOb.Columns(cListName & "_NEXT_FORM").DataPropertyName = "NEXT_FORM"
            cListOb.Columns(cListName & "_IMG").DataPropertyName = "ImageOb"
            cListOb.Columns(cListName & "_FMT1").DataPropertyName = "FMT1"
            cListOb.Columns(cListName & "_FMT2").DataPropertyName = "FMT2"
            cListOb.Columns(cListName & "_FMT3").DataPropertyName = "FMT3"
            BindListColumns(cListOb)

        End If
        cListOb.Refresh()
        cListOb.Font = New Font("Arial", 9, FontStyle.Regular)
    End Sub
    '------------------------------
    '----< end of page setup >-----
    '------------------------------
    '-----------------------------
    ' Editing stuff
    '-----------------------------
    Private Sub LockMe()
        For Each c As TabPage In TabControl1.TabPages
            Call LockAllControls(c)
        Next
    End Sub
    Private Sub UnlockMe()
        For Each c As TabPage In TabControl1.TabPages
            Call UnLockAllControls(c)
        Next
    End Sub
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        ' Unlocking needs both system-wide edit permission and the user's AccModify right; in
        ' either case Edit is disabled afterwards.
        If SysEditMode.EditAllowed And CurrentUser.IsAuthorized(AccModify) Then
            Me.CancelB.Focus()
            Me.EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType, "Lock3.ico")
            Call UnlockMe()
        Else
            Me.EditB.Enabled = False
            Call LockMe()
        End If
    End Sub
    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        ' With no modifications the form simply closes.
        If cRec.ModFlag Then ' in edit mode with modifications
            Beep()
            Select Case MsgBox("Current record properties have been modified." & vbCrLf &
               "Do you want to save the changes?", _
               MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Changes Not Saved!!")
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    ' Save's own check refuses a record without its required entry.
                    If Me.ParishName.Text = "" Then ApplyB_Click(sender, e) : Exit Sub
                    cRec = SaveRec(cRec)
                    ' If ModFlag is still set after SaveRec, the save is treated as failed: the
                    ' record is redisplayed and the form stays open.
                    If cRec.ModFlag Then
                        Call ShowRecord()
                        Exit Sub
                    End If
                    MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, _
                    "Changes stored.")
                ' No closes and drops the changes.
                Case MsgBoxResult.No
                Case Else
                    ' Any other answer keeps the form open with the edits in place.
                    Exit Sub
            End Select
        End If
        Me.Close()
    End Sub
    Private Sub CancelB_Click(sender As Object, e As EventArgs) Handles CancelB.Click
        Me.Close()
    End Sub
    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        ' A name is required before any save; the OK path also routes an empty name here to show
        ' this warning.
        If Me.ParishName.Text = "" Then
            MsgBox("Must specify a Name before saving record",
                   MsgBoxStyle.Exclamation, "No Name Specified")
            Me.ParishName.Focus()
            Exit Sub
        End If
        If cRec.ModFlag Then 'apply changes
            cRec = SaveRec(cRec)
            ' The success path returns the form to its locked view. If the save fails, nothing
            ' changes and Apply stays enabled.
            If cRec.ModFlag = False Then
                MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, _
                "Changes stored.")
                Me.OkB.Focus()
                Me.ApplyB.Enabled = False
                Call ShowRecord()
                Call LockMe()
                ' Edit is enabled again according to permissions, and Apply is disabled until the
                ' next edit.
                Call SetNormalButtons()
            End If
        End If
    End Sub

    '-----------------------------
    '-----< end of editing >------
    '-----------------------------

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Only page 1 loads data, and because PageListOption caches the list, returning to that
        ' tab does not query again.
        Select Case TabControl1.SelectedIndex()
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

    Private Sub EditParish_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        cRst = Nothing
    End Sub

    Public Sub SetEditingMode()
        ' Edit is offered only when the user has AccModify access and editing is allowed
        ' system-wide.
        Me.EditB.Enabled = (CurrentUser.IsAuthorized(AccModify) _
            And SysEditMode.EditAllowed)

    End Sub

End Class
