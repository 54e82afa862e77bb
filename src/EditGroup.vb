''' <summary>
''' Form that shows, edits and saves one record of the groupings table. The record ID arrives in the
''' form's Text, and an empty Text means a new group. Load fills cRec through CustomMod.SetRec and
''' LoadRec, then hands it to the controls. Controls on Tab1 are matched to fields by name, and
''' their Validated events copy values back into cRec and set ModFlag. The eleven COpt check boxes
''' hold GroupLevel as a bit mask. Tab 1 lists the group's members and the groups it joins in two
''' grids, whose tables are kept in cRst, and rows there can be opened or unlinked.
''' </summary>
Public Class EditGroup
    Dim TableName As String = "groupings"
    Dim DefHeader As String = "New Record"
    Dim RecHeader As String = "Group ID# "
    ''' <summary>
    ''' Holds one DataTable per membership grid, each named after its grid ("L1", "L2"), and lives
    ''' until the form closes.
    ''' </summary>
    Dim cRst As New DataSet
    ''' <summary>
    ''' The group being edited. dFields(0) is the GroupID, where 0 means a record that has not been
    ''' saved yet, and dLookup maps field names to dFields indexes.
    ''' </summary>
    Dim cRec As TableRecord
    ''' <summary>
    ''' Eleven check boxes, indexes 0 to 10. Index i stands for bit value 2^i of GroupLevel.
    ''' </summary>
    Dim COpts(10) As CheckBox

    Private Sub EditGroup_Load(sender As Object, e As EventArgs) Handles Me.Load
        'load initial record
        If Not CustomMod.CurrentUser.IsAuthorized(AccSecurity) Then Me.Close() : Exit Sub
        ' Sets the lock icon whether or not the record opens for editing.
        Me.Icon = New Icon(Me.GetType(), "Lock3.ico")
        cRec.TableName = TableName
        cRec.dLookup = New Dictionary(Of String, Integer)
        cRec = CustomMod.SetRec(cRec)
        ' An empty Text means a new group: its ID is set to 0, EnabledG defaults to True, and
        ' editing is switched on at once. An existing ID opens locked, with normal buttons.
        If String.IsNullOrEmpty(Me.Text) Then
            cRec.dFields(0).fData = 0
            cRec.dFields(cRec.dLookup("EnabledG")).fData = True
            EditB_Click(sender, e)
        Else
            cRec.dFields(0).fData = CType(Me.Text, Long)
            Call LockMe()
            Call SetNormalButtons()
        End If
        ' LoadRec runs after the ID is set, because the ID chooses which row is read.
        cRec = CustomMod.LoadRec(cRec)
        Call SetCombos()
        ' SetBitField must run before ShowRecord, because ShowBitField reads COpts and would find
        ' it empty.
        Call SetBitField()
        Call ShowRecord()
        ' Ticking the boxes to show an existing group's stored rights is no change by the user.
        If cRec.dFields(0).fData <> 0 Then
            cRec.ModFlag = False
            ApplyB.Enabled = False
        End If
    End Sub
    Private Sub SetNormalButtons()
        CancelB.Focus()
        Call SetEditingMode()
        ApplyB.Enabled = False
    End Sub
    ''' <summary>
    ''' Writes field values into every direct child of Tab1 whose name is a key in dLookup. A new
    ''' record (ID 0) or a DBNull field leaves the control as it is. Any conversion error is
    ''' swallowed, so that one bad field does not stop the rest.
    ''' </summary>
    Private Sub ShowRecord()
        For Each mCtrl As Control In Me.Tab1.Controls
            With cRec
                If .dLookup.ContainsKey(mCtrl.Name) Then
                    ' work with the control here... that is part of the record.
                    Try
                        If Not IsDBNull(.dFields(.dLookup(mCtrl.Name)).fData) And cRec.dFields(0).fData <> 0 Then
                            Select Case mCtrl.GetType().Name
                                Case "ComboBox"
                                    CType(mCtrl, ComboBox).SelectedValue = .dFields(.dLookup(mCtrl.Name)).fData
                                Case "TextBox"
                                    CType(mCtrl, TextBox).Text = .dFields(.dLookup(mCtrl.Name)).fData
                                Case "CheckBox"
                                    CType(mCtrl, CheckBox).Checked = .dFields(.dLookup(mCtrl.Name)).fData
                                Case "RadioButton"
                                    CType(mCtrl, RadioButton).Checked = .dFields(.dLookup(mCtrl.Name)).fData
                                Case "CheckedListBox"
                                    CType(mCtrl, CheckedListBox).SelectedIndex = .dFields(.dLookup(mCtrl.Name)).fData
                            End Select
                        End If
                    Catch
                        Err.Clear()
                    End Try
                    ' Removing before adding keeps a single Setvalue handler per control, because
                    ' ShowRecord runs again after each save. Without the removal, each Validated
                    ' event would set the field twice.
                    RemoveHandler mCtrl.Validated, AddressOf Setvalue
                    AddHandler mCtrl.Validated, AddressOf Setvalue
                    .dFields(.dLookup(mCtrl.Name)).OnForm = True
                End If
            End With
        Next
        If cRec.dFields(0).fData = 0 Then
            Me.Text = DefHeader
        Else
            ' For example, ID 7 with GroupName "Admins" gives the title "Group ID# 7 - (Admins)".
            Me.Text = RecHeader & cRec.dFields(0).fData & " - (" & Me.GroupName.Text & ")"
        End If

        Call SetHead()
        Call ShowCapt()
        Call SetListClick()
        Call ShowBitField()
    End Sub
    Private Sub SetBitField()
        COpts(0) = COpt0
        COpts(1) = COpt1
        COpts(2) = COpt2
        COpts(3) = COpt3
        COpts(4) = COpt4
        COpts(5) = COpt5
        COpts(6) = COpt6
        COpts(7) = COpt7
        COpts(8) = COpt8
        COpts(9) = COpt9
        COpts(10) = COpt10
        ' All eleven boxes share one handler, so any tick rebuilds the whole GroupLevel mask.
        For I = 0 To UBound(COpts)
            AddHandler COpts(I).CheckedChanged, AddressOf GetBitFieldValue
        Next
    End Sub
    ''' <summary>
    ''' Recomputes GroupLevel from all boxes and marks the record modified. Because setting Checked
    ''' from code also raises CheckedChanged, ShowBitField triggers this as well.
    ''' </summary>
    Private Sub GetBitFieldValue(sender As Object, e As EventArgs)
        cRec = CustomMod.SetFieldValue(cRec, "GroupLevel", ReadBitField())
        SaveInfo()
    End Sub
    ''' <summary>
    ''' Bit i of GroupLevel sets COpts(i). For example, a value of 9 (binary 1001) ticks COpt0 and
    ''' COpt3 and clears the other nine boxes.
    ''' </summary>
    Private Sub ShowBitField()
        Dim mVal As Long = cRec.dFields(cRec.dLookup("GroupLevel")).fData
        Dim J As Long = 1
        Dim I As Int16
        For I = 0 To UBound(COpts)
            COpts(I).Checked = ((J And mVal) <> 0)
            J = J << 1
        Next
    End Sub
    ''' <summary>
    ''' Reverses ShowBitField. For example, ticking only COpt1 and COpt10 gives 2 Or 1024 = 1026.
    ''' Bits above 1024 in the stored value are not represented, so they are dropped on the next
    ''' tick.
    ''' </summary>
    Private Function ReadBitField() As Long
        Dim J As Long = 1
        Dim I As Int16
        Dim mVal As Long = 0
        For I = 0 To UBound(COpts)
            If COpts(I).Checked Then mVal = mVal Or J
            J = J << 1
        Next
        ReadBitField = mVal
    End Function
    Private Sub SetListClick()
        ' ShowRecord runs again after each save, so the handlers are removed first: a second
        ' GetButtonID would act on the list the first one has just emptied.
        RemoveHandler L1.DoubleClick, AddressOf ListSender
        RemoveHandler L2.DoubleClick, AddressOf ListSender
        RemoveHandler L1.CellClick, AddressOf GetButtonID
        RemoveHandler L2.CellClick, AddressOf GetButtonID
        AddHandler L1.DoubleClick, AddressOf ListSender
        AddHandler L2.DoubleClick, AddressOf ListSender
        AddHandler L1.CellClick, AddressOf GetButtonID
        AddHandler L2.CellClick, AddressOf GetButtonID
    End Sub
    Private Sub GetButtonID(sender As Object, e As DataGridViewCellEventArgs)
        ' Column 5 is the sixth grid column, the "X" button bound to FMT3, which the queries fill
        ' with the grouplink LinkID. A click on the column's header (row -1) removes nothing.
        If e.ColumnIndex = 5 And e.RowIndex >= 0 Then
            ' FMT3 is read from the current row, which a cell click has already moved to the
            ' clicked row.
            Dim LinkID As Long = CType(CType(sender, DataGridView).CurrentRow.Cells("FMT3").Value, Long)
            DeleteLink(sender, e, LinkID)
        End If
    End Sub
    Private Sub DeleteLink(sender As Object, e As EventArgs, LinkID As Long)
        ' Switches to edit mode first, so the delete only runs when editing is allowed and the
        ' user holds AccSecurity.
        Call EditB_Click(sender, e)
        If CustomMod.CurrentUser.IsAuthorized(AccSecurity) And CustomMod.SysEditMode.EditingMode Then
            Dim lRec As CustomMod.TableRecord = Nothing
            lRec.TableName = "grouplink"
            lRec.dLookup = New Dictionary(Of String, Integer)
            lRec = CustomMod.SetRec(lRec)
            lRec.dFields(0).fData = LinkID
            lRec = CustomMod.DeleteRec(lRec)
            ' DeleteRec leaving the ID at 0 is taken as success. Both grids are then requeried,
            ' because the removed link may appear in either list.
            If lRec.dFields(0).fData = 0 Then
                MsgBox("Record deleted successfully!", MsgBoxStyle.Information, "Record deleted")
                Call RefreshPage1_1()
                Call RefreshPage1_2()
            End If
            ' Clears the local record once the delete has been handled.
            lRec = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Double-clicking a row opens the form named in its NEXT_FORM column for the row's F_ID.
    ''' People open in EditPerson and groups in EditGroup, as the queries set it.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim mval As Long = CType(CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value, Long)
        CustomMod.ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString,
                        mval.ToString, False)
    End Sub
    ''' <summary>
    ''' Reads the current value from whichever control raised Validated and stores it under the
    ''' control's own name. For this reason, control names must match the field names in cRec.
    ''' </summary>
    Private Sub Setvalue(sender As Object, e As EventArgs)
        Dim nName = String.Empty
        Dim nVal As Object = New Object()
        Select Case sender.GetType().Name
            Case "ComboBox"
                nName = CType(sender, ComboBox).Name
                nVal = CType(sender, ComboBox).SelectedValue
            Case "TextBox"
                nName = CType(sender, TextBox).Name
                nVal = CType(sender, TextBox).Text
            Case "CheckBox"
                nName = CType(sender, CheckBox).Name
                nVal = CType(sender, CheckBox).Checked
            Case "RadioButton"
                nName = CType(sender, RadioButton).Name
                nVal = CType(sender, RadioButton).Checked
            Case "CheckedListBox"
                ' A CheckedListBox is read as its selected index, matching how ShowRecord writes
                ' it.
                nName = CType(sender, ListBox).Name
                nVal = CType(sender, CheckedListBox).SelectedIndex()
            Case "DateTimePicker"
                nName = CType(sender, DateTimePicker).Name
                nVal = CType(sender, DateTimePicker).Value
        End Select
        cRec = CustomMod.SetFieldValue(cRec, nName, nVal)
        Call SaveInfo()
    End Sub
    Private Sub SetCombos()

    End Sub
    Private Sub SetComboOption(ByVal cId As String, ByVal cText As String, ByVal cOrder As String, ByVal cWhere As String, ByVal cTable As String, ByVal cCombo As ComboBox)

    End Sub
    Private Sub SetHead()
        UAHead1.Visible = True
        UAHead2.Visible = False
    End Sub
    Private Sub ShowCapt()
        Me.ShowName.Text = "Properties for " & Me.GroupName.Text
    End Sub
    ''' <summary>
    ''' Any stored change enables Apply. OkB_Click and ApplyB_Click rely on ModFlag to decide
    ''' whether to save.
    ''' </summary>
    Private Sub SaveInfo()
        If Not cRec.ModFlag Then cRec.ModFlag = True
        ApplyB.Enabled = True
    End Sub
    Private Sub SetPage0()

    End Sub
    ''' <summary>
    ''' L1 lists everything that belongs to this group: people, and other groups whose GroupJoinID
    ''' is this ID. L2 lists the groups this group belongs to. Rows are ordered by FMT2, so "Person"
    ''' rows come before "Security Group" rows.
    ''' </summary>
    Private Sub SetPage1()
        Dim mSql As String = "SELECT F_ID, FMT1, FMT2, FMT3, NEXT_FORM, ImageOb, JID FROM " _
            & "(SELECT grouplink.UserID AS F_ID, CONCAT(LName,', ',FName) AS FMT1, 'Person' AS FMT2, grouplink.LinkID AS FMT3, " _
                & "'EditPerson' AS NEXT_FORM, 47 As ImageID, grouplink.GroupJoinID AS JID FROM grouplink " _
                & "INNER JOIN people ON grouplink.UserID = people.RecID " _
                & "UNION " _
                & "SELECT grouplink.GroupID AS F_ID, groupings.GroupName AS FMT1, 'Security Group' AS FMT2, grouplink.LinkID AS FMT3, " _
                & "'EditGroup' AS NEXT_FORM, 48 As ImageID, grouplink.GroupJoinID AS JID FROM grouplink " _
                & "INNER JOIN groupings ON grouplink.GroupID = groupings.GroupID) " _
          & "As mQry INNER JOIN imagtools ON mQry.ImageID = imagtools.ImageID " _
            & "WHERE JID = " & cRec.dFields(0).fData.ToString & " ORDER BY FMT2, F_ID"

        ' PageListOption queries only on the first visit, so returning to tab 1 does not reload
        ' the lists.
        PageListOption(mSql, L1)

        mSql = "SELECT F_ID, FMT1, FMT2, FMT3, NEXT_FORM, ImageOb FROM " _
            & "(SELECT GroupJoinID AS F_ID, GroupName AS FMT1, GroupDesc AS FMT2, LinkID AS FMT3, " _
                & "'EditGroup' AS NEXT_FORM, 48 AS ImageID FROM grouplink " _
                & "INNER JOIN groupings ON grouplink.GroupJoinID = groupings.GroupID " _
                & "WHERE (grouplink.GroupID = " & cRec.dFields(0).fData.ToString & ")) " _
              & "As mQry INNER JOIN imagtools ON mQry.ImageID = imagtools.ImageID "
        PageListOption(mSql, L2)
    End Sub
    ''' <summary>
    ''' Same L1 query as SetPage1, but it always refills the grid. It is used after links are added
    ''' or deleted.
    ''' </summary>
    Private Sub RefreshPage1_1()
        Dim mSql As String = "SELECT F_ID, FMT1, FMT2, FMT3, NEXT_FORM, ImageOb, JID FROM " _
            & "(SELECT grouplink.UserID AS F_ID, CONCAT(LName,', ',FName) AS FMT1, 'Person' AS FMT2, grouplink.LinkID AS FMT3, " _
                & "'EditPerson' AS NEXT_FORM, 47 As ImageID, grouplink.GroupJoinID AS JID FROM grouplink " _
                & "INNER JOIN people ON grouplink.UserID = people.RecID " _
                & "UNION " _
                & "SELECT grouplink.GroupID AS F_ID, groupings.GroupName AS FMT1, 'Security Group' AS FMT2, grouplink.LinkID AS FMT3, " _
                & "'EditGroup' AS NEXT_FORM, 48 As ImageID, grouplink.GroupJoinID AS JID FROM grouplink " _
                & "INNER JOIN groupings ON grouplink.GroupID = groupings.GroupID) " _
          & "As mQry INNER JOIN imagtools ON mQry.ImageID = imagtools.ImageID " _
            & "WHERE JID = " & cRec.dFields(0).fData.ToString & " ORDER BY FMT2, F_ID"

        PageListRefresh(mSql, L1)

    End Sub
    ''' <summary>
    ''' Same L2 query as SetPage1, always refilled.
    ''' </summary>
    Private Sub RefreshPage1_2()
        Dim mSql As String = "SELECT F_ID, FMT1, FMT2, FMT3, NEXT_FORM, ImageOb FROM " _
            & "(SELECT GroupJoinID AS F_ID, GroupName AS FMT1, GroupDesc AS FMT2, LinkID AS FMT3, " _
                & "'EditGroup' AS NEXT_FORM, 48 AS ImageID FROM grouplink " _
                & "INNER JOIN groupings ON grouplink.GroupJoinID = groupings.GroupID " _
                & "WHERE (grouplink.GroupID = " & cRec.dFields(0).fData.ToString & ")) " _
              & "As mQry INNER JOIN imagtools ON mQry.ImageID = imagtools.ImageID "
        PageListRefresh(mSql, L2)

    End Sub
    Private Sub SetPage2()

    End Sub
    Private Sub SetPage3()

    End Sub
    Private Sub SetPage4()

    End Sub
    ''' <summary>
    ''' Builds the grid's table in cRst under the grid's name and binds it. It then maps the
    ''' designer columns named grid name + "_F_ID", "_FMT1" and so on to the query columns. Later
    ''' calls for the same grid skip the query and only repaint and reset the font.
    ''' </summary>
    Private Sub PageListOption(ByVal cSql As String, ByVal cListOb As DataGridView)
        Dim cTab As String = cListOb.Name
        If Not cRst.Tables.Contains(cTab) Then
            cRst = CustomMod.ComboTab(cSql, cTab, cRst)
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            cListOb.Columns(cTab & "_F_ID").DataPropertyName = "F_ID"
            cListOb.Columns(cTab & "_NEXT_FORM").DataPropertyName = "NEXT_FORM"
            cListOb.Columns(cTab & "_IMG").DataPropertyName = "ImageOb"
            cListOb.Columns(cTab & "_FMT1").DataPropertyName = "FMT1"
            cListOb.Columns(cTab & "_FMT2").DataPropertyName = "FMT2"
            cListOb.Columns(cTab & "_FMT3").DataPropertyName = "FMT3"
            BindListColumns(cListOb)
        End If
        cListOb.Refresh()
        cListOb.Font = New Font("Arial", 9, FontStyle.Regular)

    End Sub
    Private Sub PageListRefresh(ByVal cSql As String, ByVal cListOb As DataGridView)
        Dim cTab As String = cListOb.Name
        If cRst.Tables.Contains(cTab) Then
            ' Clearing the rows before refilling keeps rows from stacking up on top of the old
            ' ones.
            cRst.Tables(cListOb.Name).Clear()
            cRst = CustomMod.ComboTab(cSql, cTab, cRst)
            cListOb.Refresh()
        Else
            ' The grid was never loaded, so the first-time binding path is taken instead.
            PageListOption(cSql, cListOb)
        End If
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
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        ' When the system does not allow editing, the button is only disabled and the controls
        ' stay locked.
        If CustomMod.SysEditMode.EditAllowed Then
            CancelB.Focus()
            EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType(), "Lock3.ico")
            Call UnlockMe()
        Else
            EditB.Enabled = False
        End If

    End Sub
    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        ' Unsaved changes prompt Yes/No/Cancel. No closes the form and drops the changes. Cancel,
        ' or any other answer, keeps the form open.
        If cRec.ModFlag Then
            Beep()
            Select Case MsgBox("Current record properties have been modified." & vbNewLine &
                               "Do you want to save the changes?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, "Changes Not Saved!!")
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    ' Save's own check refuses a record without its required entry.
                    If GroupName.Text = "" Then ApplyB_Click(sender, e) : Exit Sub
                    cRec = CustomMod.SaveRec(cRec)
                    ' ModFlag still True after SaveRec means the save did not go through. The
                    ' record is redrawn and the form stays open.
                    If cRec.ModFlag Then
                        Call ShowRecord()
                        Exit Sub
                    Else
                        MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
                    End If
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
        ' A missing name stops the save before SaveRec is reached and puts focus on the name box.
        If GroupName.Text = "" Then
            MsgBox("Must specify a Name before saving record", vbOKOnly + vbExclamation, "No Name Specified")
            GroupName.Focus()
            Exit Sub
        End If
        If cRec.ModFlag Then
            cRec = CustomMod.SaveRec(cRec)
            ' After a successful save the form goes back to read-only view, with the record
            ' redrawn from cRec.
            If Not cRec.ModFlag Then
                MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
                OkB.Focus()
                ApplyB.Enabled = False
                Call ShowRecord()
                Call LockMe()
                Call SetNormalButtons()
            End If

        End If
    End Sub

    Private Sub Gender_SelectedIndexChanged(sender As Object, e As EventArgs)
        Call SetHead()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Only tab 1 loads anything when it is selected.
        Select Case TabControl1.SelectedIndex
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
            Case Else

        End Select
    End Sub

    Private Sub EditGroup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Drops the grids' DataSet reference as the form closes.
        cRst = Nothing
    End Sub
    Sub SetEditingMode()
        ' All editing buttons need both AccSecurity and a system state that allows editing.
        EditB.Enabled = CustomMod.CurrentUser.IsAuthorized(AccSecurity) And CustomMod.SysEditMode.EditAllowed
        AddMemberB.Enabled = CustomMod.CurrentUser.IsAuthorized(AccSecurity) And CustomMod.SysEditMode.EditAllowed
        JoinGroupB.Enabled = CustomMod.CurrentUser.IsAuthorized(AccSecurity) And CustomMod.SysEditMode.EditAllowed
    End Sub

    Private Sub AddMemberB_Click(sender As Object, e As EventArgs) Handles AddMemberB.Click
        ' Opens the add-member dialog for this group's ID, then requeries L1.
        ReopenDialog("AddUserOrGroupToGroup", cRec.dFields(0).fData.ToString, True)
        RefreshPage1_1()

    End Sub

    Private Sub JoinGroupB_Click(sender As Object, e As EventArgs) Handles JoinGroupB.Click
        ' Opens the join-group dialog for this group's ID, then requeries L2.
        ReopenDialog("AddGroupToGroup", cRec.dFields(0).fData.ToString, True)
        RefreshPage1_2()
    End Sub

End Class
