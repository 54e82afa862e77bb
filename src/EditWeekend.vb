Imports System.ComponentModel
Imports System.Data
Imports System.IO

Public Class EditWeekend
    Private TableName As String = "weekends"            ' Table we are mainly working with on this form...
    Private DefHeader As String = "New Record"          ' Default form text for Add new record
    Private RecHeader As String = "Weekend ID# "        ' Form text when opened to edit existing record
    Private L1Context As ContextMenuStrip               ' Context menu for L1
    Private L2Context As ContextMenuStrip               ' Context menu for L2
    Private L1ddHandle As Long = 0                      ' Group handle used for drag / drop control for team elements
    Private L3ddHandle As Long = 0                      ' Group handle used for drag / drop control for candidates
    Private _CandLinkID As Long                         ' New Candidate ID that was just added and needs to be linked...
    Private _LinkMode As Integer                        ' Make sure we know when we are linking a new attribute and not simple editing
    Private cRst As DataSet = New DataSet               ' Dataset object used for list updates...
    Private cRec As TableRecord                               ' Used to track the attamped record searched for...
    Private cPhoto As TableRecord                             ' Used to track photo record

#Region "Form Constants, Objects, and Properties..."
    Public ReadOnly Property LinkMode() As Integer ' Returns indication if we are in linking mode or not
        Get
            Return _LinkMode
        End Get
    End Property

    Public ReadOnly Property WeekendID() As Integer ' Returns indication of the current weekend workig with on this form...
        Get
            Return CType(cRec.dFields(0).fData, Integer)
        End Get
    End Property

    Public Property LinkCandidate() As Long
        Get
            Return _CandLinkID
        End Get
        Set(value As Long)
            _CandLinkID = value
        End Set
    End Property
#End Region

#Region "Standard Form Setup, Initialization, and Validation Ctrl..."
    Private Sub SetNormalButtons()
        ' Sub used to toggle buttons and focus to Normal / View mode settings...
        CancelB.Focus()                                              ' Set focus to the cancel button
        SetEditingMode()                                             ' Read / Set flags on allowed user modification actions
        ApplyB.Enabled = False                                       ' Disable this button
    End Sub

    Private Sub ShowRecord()
        ' Sub Used to display the data from the passed record into the appriate fields in the display... 
        Dim obCtrl As Control
        With cRec
            For Each obCtrl In Tab1.Controls
                        If .dLookup.ContainsKey(obCtrl.Name) Then
                            Try
                                If Not IsDBNull(.dFields(.dLookup.Item(obCtrl.Name)).fData) And .dFields(0).fData <> 0 Then
                                    Select Case obCtrl.GetType.Name
                                        Case "ComboBox"
                                            CType(obCtrl, ComboBox).SelectedValue = CType(.dFields(.dLookup.Item(obCtrl.Name)).fData, Integer)
                                        Case "TextBox"
                                            CType(obCtrl, TextBox).Text = CType(.dFields(.dLookup.Item(obCtrl.Name)).fData, String)
                                        Case "CheckBox"
                                            CType(obCtrl, CheckBox).Checked = CType(.dFields(.dLookup.Item(obCtrl.Name)).fData, Boolean)
                                        Case "RadioButton"
                                            CType(obCtrl, RadioButton).Checked = CType(.dFields(.dLookup.Item(obCtrl.Name)).fData, Boolean)
                                        Case "CheckedListBox"
                                            CType(obCtrl, CheckedListBox).SelectedIndex = CType(.dFields(.dLookup.Item(obCtrl.Name)).fData, Integer)
                                        Case "DateTimePicker"
                                            CType(obCtrl, DateTimePicker).Value = CType(.dFields(.dLookup.Item(obCtrl.Name)).fData, Date)
                                    End Select
                                End If
                            Catch
                                Err.Clear()
                            End Try
                            RemoveHandler obCtrl.Validated, AddressOf Setvalue
                            AddHandler obCtrl.Validated, New System.EventHandler(AddressOf Setvalue)
                            .dFields(.dLookup.Item(obCtrl.Name)).OnForm = True
                        End If
                    Next obCtrl
            If .dFields(0).fData = 0 Then
                Me.Text = DefHeader
            Else
                Me.Text = RecHeader & .dFields(0).fData.ToString
            End If
            ShowPhoto()
            SetHead()
            ShowCapt()
            SetListClick()
        End With
    End Sub

    Private Sub ShowPhoto()
        ' Procedure used to display the appropriate photo - based on storage in the respective cPhoto record
        If cPhoto.dFields(0).fData <> 0 Then        ' Only act when back tests true
            Dim obMs As MemoryStream                ' Memory Stream object to be used when retrieving the image from the photo table (convert binary -> image)
            Dim aByt(CType(cPhoto.dFields(cPhoto.dLookup.Item("FileSize")).fData, Integer)) As Byte     ' Array used to hold the photo's binary info... 
            Dim nRatio As Double                    ' Resize ratio used for photo property (to maintain aspect ratio as we change size)
            aByt = cPhoto.dFields(cPhoto.dLookup.Item("ImageOb")).fData     ' Store the Array to hold the binary information
            obMs = New MemoryStream(aByt)           ' Get the binary informaton from the Array
            PhotoOb.Image = New Bitmap(Image.FromStream(obMs))  ' Create The photo from binary information (a copy, as the stream is disposed below)...
            nRatio = PhotoOb.Image.Height / PhotoOb.Image.Width     ' Get the current height to width ratio... 
            PhotoOb.Height = PhotoOb.Width * nRatio                 ' Set the height to maintain the current ratio
            obMs.Dispose()                          ' Dispose of the Memory Stream to free system resourses
        End If
    End Sub

    Private Sub SetListClick()
        ' Setup the Double Click events on Lists / Grids...
        RemoveHandler L1.DoubleClick, AddressOf ListSender
        RemoveHandler L2.DoubleClick, AddressOf ListSender
        RemoveHandler L3.DoubleClick, AddressOf ListSender
        RemoveHandler L4.DoubleClick, AddressOf ListSender
        AddHandler L1.DoubleClick, New System.EventHandler(AddressOf ListSender)
        AddHandler L2.DoubleClick, New System.EventHandler(AddressOf ListSender)
        AddHandler L3.DoubleClick, New System.EventHandler(AddressOf ListSender)
        AddHandler L4.DoubleClick, New System.EventHandler(AddressOf ListSender)
        L1ddHandle = GetNewDDHandle()
        L3ddHandle = GetNewDDHandle()
        SetGridSize(L1)
        SetGridSize(L2)
        SetGridSize(L3)
        SetGridSize(L4)
    End Sub

    Private Sub SetContextMenus()
        ' Setup the lists of context menu options on specific objects...
        L1Context = New ContextMenuStrip
        AddContextItem(L1Context, 0, "Delete")
        L1Context.Items.Add(New ToolStripSeparator)
        AddContextItem(L1Context, 1, "Rector / Rectora")
        AddContextItem(L1Context, 2, "Backup Rector / Rectora")
        AddContextItem(L1Context, 3, "Observing Rector / Rectora")
        AddContextItem(L1Context, 4, "Bell Ringer")
        AddContextItem(L1Context, 5, "Head of Music")
        AddContextItem(L1Context, 6, "Head of Kitchen")
        AddContextItem(L1Context, 7, "Head of Setup")
        AddContextItem(L1Context, 8, "Music ")
        AddContextItem(L1Context, 9, "Kitchen")
        AddContextItem(L1Context, 10, "Setup")
        AddContextItem(L1Context, 11, "Table Leader")
        AddContextItem(L1Context, 12, "Spiritual Director")
        AddContextItem(L1Context, 15, "Backup Head of Music")
        AddContextItem(L1Context, 16, "Backup Head of Kitchen")
        AddContextItem(L1Context, 17, "Backup Head of Setup")
        AddContextItem(L1Context, 18, "Backup Bell Ringer")

        L2Context = New ContextMenuStrip
        AddContextItem(L2Context, 1000, "Delete")
        L2Context.Items.Add(New ToolStripSeparator)
        AddContextItem(L2Context, 1001, "Action")
        AddContextItem(L2Context, 1002, "Acton B/U")
        AddContextItem(L2Context, 1004, "CCIA")
        AddContextItem(L2Context, 1005, "CCIA B/U")
        AddContextItem(L2Context, 1006, "Christian Community")
        AddContextItem(L2Context, 1007, "Christian Community B/U")
        AddContextItem(L2Context, 1010, "Environment")
        AddContextItem(L2Context, 1011, "Environment B/U")
        AddContextItem(L2Context, 1014, "Faith")
        AddContextItem(L2Context, 1017, "Grace")
        AddContextItem(L2Context, 1018, "Group Reunion And Ultreya")
        AddContextItem(L2Context, 1019, "Group Reunion / Ultreya B/U")
        AddContextItem(L2Context, 1020, "Holiness")
        AddContextItem(L2Context, 1021, "Holiness B/U")
        AddContextItem(L2Context, 1022, "Ideal")
        AddContextItem(L2Context, 1023, "Ideal B/U")
        AddContextItem(L2Context, 1024, "Laity")
        AddContextItem(L2Context, 1025, "Laity B/U")
        AddContextItem(L2Context, 1026, "Leaders")
        AddContextItem(L2Context, 1027, "LeadersB/U")
        AddContextItem(L2Context, 1028, "Obstacles to Grace")
        AddContextItem(L2Context, 1031, "Piety")
        AddContextItem(L2Context, 1032, "Piety B/U")
        AddContextItem(L2Context, 1033, "Sacraments")
        AddContextItem(L2Context, 1034, "Sacraments B/U")
        AddContextItem(L2Context, 1035, "St & Ev of Env")
        AddContextItem(L2Context, 1036, "Study")
        AddContextItem(L2Context, 1037, "Study B/U")

        L1.ContextMenuStrip = L1Context
        L2.ContextMenuStrip = L2Context
    End Sub
    Private Function AddContextItem(ByRef cMs As ContextMenuStrip, ByVal cTag As Long, ByVal cItm As String) As Boolean
        ' Add another item to the specified Context Menu provided and associate it to added Click function
        Dim bRet As Boolean = False
        Try
            Dim obTsi As ToolStripMenuItem = cMs.Items.Add(cItm)
            obTsi.Tag = cTag
            AddHandler obTsi.Click, New System.EventHandler(AddressOf ContextClick)
        Catch ex As Exception
            CritMess(Err.Description, Err.Number, "Error in AddContextItem")
            Err.Clear()
        End Try
        Return bRet
    End Function
    Private Sub ContextClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Get the Context Menu Click to deterine which tool strip item was clicked and what action should be taken....
        If Not SysEditMode.EditingMode Then     ' First see if we are in editing mode, can edit the information...
            EditB_Click(sender, e)
            If Not SysEditMode.EditingMode Then Exit Sub    ' Try to get edit permission...
        End If
        Dim nId As Long                         ' This ID needs to be passed to the form to be opened as well...
        Dim nTag As Long                        ' Position to Link to (or 0 if we want to delete the position link)
        Dim obTsi As ToolStripMenuItem          ' Toolstrip item that executed the command (all we are passed)
        Dim xRec As TableRecord                       ' Record Object used to update the Team Record for this link...
        Dim cGrid As DataGridView               ' Grid object used when trying to find the ID of the selected item from Grid
        obTsi = sender                          ' Setup easier class to track...
        cGrid = CType(CType(obTsi.GetCurrentParent, ContextMenuStrip).SourceControl, DataGridView)  ' Find the parentage of the context click 
        If cGrid.CurrentRow Is Nothing Then Exit Sub
        nId = CType(cGrid.CurrentRow.Cells("F_ID").Value, Long)  ' Find the F_ID of the line that was right clicked (needed for row removal or position change)
        nTag = CType(obTsi.Tag, Long)           ' Get the Tag associated with the click
        xRec = New TableRecord
        xRec.dLookup = New Dictionary(Of String, Integer)
        If nTag >= 1000 Then
            xRec.TableName = "talklink"
        Else
            xRec.TableName = "weekendpositions"
        End If
        xRec = SetRec(xRec)
        xRec.dFields(0).fData = nId
        xRec = FindRec(xRec)
        If nTag >= 1000 Then
            nTag = nTag - 1000
            xRec = SetFieldValue(xRec, "TalkID", nTag)
        Else
            xRec = SetFieldValue(xRec, "PositionID", nTag)
        End If
        If nTag = 0 Then
            xRec = DeleteRec(xRec)        ' If the tag is 0 then we need to remove this link
        Else
            xRec = SaveRec(xRec)          ' Otherwise just make the change...
        End If
        xRec.dLookup = Nothing
        xRec = Nothing
        RefreshPage1()
    End Sub

    Private Sub ListSender(ByVal sender As Object, ByVal e As EventArgs)
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        Dim nId As Long
        Dim obGo As DataGridView
        obGo = sender
        nId = CType(obGo.CurrentRow.Cells("F_ID").Value, Long)
        ReopenDialog(obGo.CurrentRow.Cells("NEXT_FORM").Value.ToString, nId.ToString, False)
    End Sub

    Private Sub Setvalue(ByVal sender As Object, ByVal e As EventArgs)
        ' Universal sub used to assign the value in Forms.FormControlName to the current forms CurrentRec.FieldName...
        Dim cFieldName As String = String.Empty
        Dim cFieldValue As Object = New Object
        Select Case sender.GetType.Name
            Case "ComboBox"
                cFieldName = CType(sender, ComboBox).Name
                cFieldValue = CType(sender, ComboBox).SelectedValue
            Case "TextBox"
                cFieldName = CType(sender, TextBox).Name
                cFieldValue = CType(sender, TextBox).Text
            Case "CheckBox"
                cFieldName = CType(sender, CheckBox).Name
                cFieldValue = CType(sender, CheckBox).Checked
            Case "RadioButton"
                cFieldName = CType(sender, RadioButton).Name
                cFieldValue = CType(sender, RadioButton).Checked
            Case "CheckedListBox"
                cFieldName = CType(sender, ListBox).Name
                cFieldValue = CType(sender, CheckedListBox).SelectedIndex
            Case "DateTimePicker"
                cFieldName = CType(sender, DateTimePicker).Name
                cFieldValue = CType(sender, DateTimePicker).Value
        End Select
        cRec = SetFieldValue(cRec, cFieldName, cFieldValue)
        SaveInfo()
    End Sub

    Private Sub SetCombos()
        ' Setup the combo values for selection on form elements...
        SetComboOption("LocationID", "Location", "", "", "locations", LocationID)

        cRst.Tables.Add("Gender")
        cRst.Tables("Gender").Columns.Add("ID", GetType(Integer))
        cRst.Tables("Gender").Columns.Add("I_DESC", GetType(String))
        cRst.Tables("Gender").Rows.Add(0, "<Unspecified>")
        cRst.Tables("Gender").Rows.Add(1, "Male")
        cRst.Tables("Gender").Rows.Add(2, "Female")
        WeekendGender.DataSource = cRst.Tables("Gender")
        WeekendGender.DisplayMember = "I_DESC"
        WeekendGender.ValueMember = "ID"
        WeekendGender.Refresh()
        WeekendGender.SelectedValue = 0
    End Sub

    Private Sub SetComboOption(ByVal cId As String, ByVal cText As String, ByVal cOrder As String, ByVal cWhere As String, _
                               ByVal cTable As String, ByVal cCombo As ComboBox)
        ' Procedure used to set the various combo boxes on the form to have the proper options listed from the database...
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
        ' Procedure used to display the selected caption on the screen...
        ShowName.Text = "Properties for " & Description.Text
    End Sub

    Private Sub SaveInfo()
        ' Procedure used to set the Modified Flag equal to true (if it is not already) without causing recursive calls again....
        If Not cRec.ModFlag Then cRec.ModFlag = True
        ApplyB.Enabled = True
    End Sub

    Private Sub SavePhotoA()
        ' Procedure used to set the Modified Flag for Photo equal to true (if it is not already) without causing recursive calls again....
        If Not cPhoto.ModFlag Then cPhoto.ModFlag = True
        ApplyB.Enabled = True
    End Sub
#End Region

    Private Sub SetPage0()
        ' Procedure to Setup Values specific to Page 0 of the tab control...
    End Sub

#Region "Setup for Lists on each Page..."
    Private Sub SetPage1()
        ' Procedure used to populated the objects that need to be filled on the Second Tab Control Page...
        Dim cSql As String
        cSql = "SELECT ServedID AS F_ID, WeekendID, CONCAT(FName,' ',LName) AS FMT1, PositionName AS FMT2, PersonID As FMT3, ImageOb, 'EditServed' As NEXT_FORM " & _
               "FROM (((weekendpositions LEFT JOIN people ON weekendpositions.PersonID = people.RecID) " & _
               "LEFT JOIN positions ON weekendpositions.PositionID = positions.PositionID) " & _
               "LEFT JOIN imagtools ON positions.ImageID = imagtools.ImageID) LEFT JOIN parishlist ON people.ParishID = parishlist.ID " & _
               "WHERE (weekendpositions.WeekendID=" & cRec.dFields(0).fData & ") AND (weekendpositions.PositionID<>13) " & _
               "ORDER BY weekendpositions.PositionID;"
        PageListOption(cSql, L1)

        cSql = "SELECT icl.*, ImageOb, 'EditTalkG' As NEXT_FORM " & _
               "FROM (SELECT talklink.LinkID AS F_ID, talks.Talk AS FMT1, CONCAT(FName,' ',LName) AS FMT2, 22 AS ImageID " & _
               "FROM (talklink LEFT JOIN talks ON talklink.TalkID = talks.TalkID) LEFT JOIN people ON talklink.PersonID = people.RecID " & _
               "WHERE talklink.WeekEndID = " & cRec.dFields(0).fData & ") As icl " & _
               "LEFT JOIN imagtools ON icl.ImageID = imagtools.ImageID"
        PageListOption(cSql, L2)
    End Sub

    Private Sub RefreshPage1()
        ' Procedure used to repopulated the objects that need to be filled on the Second Tab Control Page - after add / delete of items...
        Dim cSql As String
        cSql = "SELECT ServedID AS F_ID, WeekendID, CONCAT(FName,' ',LName) AS FMT1, PositionName AS FMT2, PersonID As FMT3, ImageOb, 'EditServed' As NEXT_FORM " & _
               "FROM (((weekendpositions LEFT JOIN people ON weekendpositions.PersonID = people.RecID) " & _
               "LEFT JOIN positions ON weekendpositions.PositionID = positions.PositionID) " & _
               "LEFT JOIN imagtools ON positions.ImageID = imagtools.ImageID) LEFT JOIN parishlist ON people.ParishID = parishlist.ID " & _
               "WHERE (weekendpositions.WeekendID=" & cRec.dFields(0).fData & ") AND (weekendpositions.PositionID<>13) " & _
               "ORDER BY weekendpositions.PositionID;"
        PageListRefresh(cSql, L1)
        cSql = "SELECT icl.*, ImageOb, 'EditTalkG' As NEXT_FORM " & _
               "FROM (SELECT talklink.LinkID AS F_ID, talks.Talk AS FMT1, CONCAT(FName,' ',LName) AS FMT2, 22 AS ImageID " & _
               "FROM (talklink LEFT JOIN talks ON talklink.TalkID = talks.TalkID) LEFT JOIN people ON talklink.PersonID = people.RecID " & _
               "WHERE talklink.WeekEndID = " & cRec.dFields(0).fData & ") As icl " & _
               "LEFT JOIN imagtools ON icl.ImageID = imagtools.ImageID"
        PageListRefresh(cSql, L2)
    End Sub

    Private Sub SetPage2()
        ' Procedure used to populated the objects that need to be filled on the Third Tab Control Page...
        Dim cSql As String
        cSql = "SELECT ServedID AS F_ID, WeekendID, CONCAT(FName,' ',LName) AS FMT1, ParishName AS FMT2, PersonID As FMT3, ImageOb, 'EditServed' As NEXT_FORM " & _
               "FROM (((weekendpositions LEFT JOIN people ON weekendpositions.PersonID = people.RecID) " & _
               "LEFT JOIN positions ON weekendpositions.PositionID = positions.PositionID) " & _
               "LEFT JOIN imagtools ON positions.ImageID = imagtools.ImageID) LEFT JOIN parishlist ON people.ParishID = parishlist.ID " & _
               "WHERE (((weekendpositions.WeekendID)=" & cRec.dFields(0).fData & ") AND ((weekendpositions.PositionID)=13));"
        PageListOption(cSql, L3)
        cSql = "SELECT icl.*, 'EditTable' AS NEXT_FORM, imagtools.ImageOb " & _
               "FROM ( SELECT weekendtables.WeTableID AS F_ID, weekendtables.TableNam AS FMT1, Name AS FMT2, 12 AS ImageID " & _
               "FROM (SELECT AttableID, WeTableID, CONCAT(IFNULL(FName,'Unassigned'),' ',IFNULL(LName,'')) AS Name, Secretary " & _
               "FROM tblassignment INNER JOIN people ON tblassignment.RecID = people.RecID " & _
               "WHERE (tblassignment.Secretary=True)) As ucl RIGHT JOIN weekendtables ON ucl.WeTableID = weekendtables.WeTableID " & _
               "WHERE (weekendtables.WeekendID=" & cRec.dFields(0).fData & "))  AS icl INNER JOIN imagtools ON icl.ImageID = imagtools.ImageID"
        PageListOption(cSql, L4)
    End Sub

    Private Sub RefreshPage2()
        ' Procedure used to repopulated the objects that need to be filled on the Third Tab Control Page - after add / delete of items...
        Dim cSql As String
        cSql = "SELECT ServedID AS F_ID, WeekendID, CONCAT(FName,' ',LName) AS FMT1, ParishName AS FMT2, PersonID As FMT3, ImageOb, 'EditServed' As NEXT_FORM " & _
               "FROM (((weekendpositions LEFT JOIN people ON weekendpositions.PersonID = people.RecID) " & _
               "LEFT JOIN positions ON weekendpositions.PositionID = positions.PositionID) " & _
               "LEFT JOIN imagtools ON positions.ImageID = imagtools.ImageID) LEFT JOIN parishlist ON people.ParishID = parishlist.ID " & _
               "WHERE (((weekendpositions.WeekendID)=" & cRec.dFields(0).fData & ") AND ((weekendpositions.PositionID)=13));"
        PageListRefresh(cSql, L3)
        cSql = "SELECT icl.*, 'EditTable' AS NEXT_FORM, imagtools.ImageOb " & _
               "FROM ( SELECT weekendtables.WeTableID AS F_ID, weekendtables.TableNam AS FMT1, Name AS FMT2, 12 AS ImageID " & _
               "FROM (SELECT AttableID, WeTableID, CONCAT(IFNULL(FName,'Unassigned'),' ',IFNULL(LName,'')) AS Name, Secretary " & _
               "FROM tblassignment INNER JOIN people ON tblassignment.RecID = people.RecID " & _
               "WHERE (tblassignment.Secretary=True)) As ucl RIGHT JOIN weekendtables ON ucl.WeTableID = weekendtables.WeTableID " & _
               "WHERE (weekendtables.WeekendID=" & cRec.dFields(0).fData & "))  AS icl INNER JOIN imagtools ON icl.ImageID = imagtools.ImageID"
        PageListRefresh(cSql, L4)
    End Sub

    Private Sub SetPage3()
        ' Procedure to UPDATE and setup values specific to page 3 of the tab control...
    End Sub

    Private Sub SetPage4()
        ' Procedure to UPDATE and setup values specific to page 4 of the tab control...
    End Sub

    Private Sub PageListOption(ByVal cSql As String, ByRef cListOb As DataGridView)
        ' Procedure used to populate / refresh display on passed list
        Dim nFound As Long
        Dim cTable As String
        ' First, check to see if the dataset has been polulated, if so can skip past it...
        cTable = cListOb.Name
        nFound = 0
        If Not (cRst.Tables.Contains(cTable)) Then
            cRst = ComboTab(cSql, cTable, cRst)
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            cListOb.Columns(cTable & "_F_ID").DataPropertyName = "F_ID"
            cListOb.Columns(cTable & "_NEXT_FORM").DataPropertyName = "NEXT_FORM"
            cListOb.Columns(cTable & "_IMG").DataPropertyName = "ImageOb"
            cListOb.Columns(cTable & "_FMT1").DataPropertyName = "FMT1"
            cListOb.Columns(cTable & "_FMT2").DataPropertyName = "FMT2"
            BindListColumns(cListOb)
        End If
        cListOb.Refresh()
        cListOb.Font = New Font("Arial", 9, FontStyle.Regular)
    End Sub

    Private Sub PageListRefresh(ByVal cSql As String, ByVal cListOb As DataGridView)
        ' Procedure used to Reload names in the lists, refresh them if they have been already loaded.....
        Dim nFound As Long
        Dim cTable As String
        ' First, check to see if the dataset has been polulated, if so can skip past it...
        cTable = cListOb.Name
        nFound = 0
        If cRst.Tables.Contains(cTable) Then
            cRst.Tables(cListOb.Name).Clear()                           ' Clear the dataTable (list)
            cRst = ComboTab(cSql, cTable, cRst)                         ' Reload the dataTable with the proper information
            cListOb.Refresh()                                           ' Refresh the display
        Else
            PageListOption(cSql, cListOb)                               ' Try to create and populate the table...
        End If
    End Sub
#End Region

#Region "Lock / Unlock Form Elements...."
    Private Sub LockMe()
        For Each cTp As TabPage In TabControl1.TabPages
            LockAllControls(cTp)
        Next
    End Sub

    Private Sub UnlockMe()
        For Each cTp As TabPage In TabControl1.TabPages
            UnLockAllControls(cTp)
        Next
    End Sub
#End Region

#Region "Form Interface Button / Combo Click Events..."
    Private Sub EditB_Click(sender As Object, e As EventArgs) Handles EditB.Click
        ' Event Procedure used when the user clicks the edit Button in View mode. This toggles the edit mode. 
        If SysEditMode.EditAllowed Then             ' Make sure that the user has the right to edit this information...
            CancelB.Focus()                                             ' Set focus to the cancel button
            EditB.Enabled = False
            Me.Icon = New Icon(Me.GetType, "Lock3.ico")                 ' Change the Icon to the "Open" icon
            UnlockMe()                                                  ' Unlock all form elements
        Else
            EditB.Enabled = False                                       ' Disable this button
        End If
    End Sub

    Private Sub OkB_Click(sender As Object, e As EventArgs) Handles OkB.Click
        ' Event Procedure used when the user clicks the OK Button in either view or edit mode. This saves any unsaved changes, 
        ' then turns off the edit mode... 
        Dim cRes As MsgBoxResult        ' Message box result (depending on response - if there are unsaved changes made)
        '   Get the current state of the screen, if we are in edit mode save prior information...
        If cRec.ModFlag Or cPhoto.ModFlag Then
            Beep()
            cRes = MsgBox("Current record properties have been modified." & vbCrLf & "Do you want to save the changes?", _
                          MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, _
                          "Changes Not Saved!!")
            '    Allow the User to Cancel this request, exit as needed...
            If cRes = MsgBoxResult.Cancel Then
                Exit Sub
            Else                    '    Otherwise process their request...
                ' Add new record into Database
                If cRes = MsgBoxResult.Yes Then
                    ' Save's own check refuses a record without its required entry.
                    If Description.Text = "" Then ApplyB_Click(sender, e) : Exit Sub
                    ' Try to save any changes to the Photo record used for weekend Image
                    If cPhoto.ModFlag Then
                        cPhoto = SavePhoto(cPhoto)
                        If Not cPhoto.ModFlag Then
                            cRec.dFields(cRec.dLookup.Item("PhotoID")).fData = cPhoto.dFields(0).fData
                            cRec.dFields(cRec.dLookup.Item("PhotoID")).ModFlag = True
                            SaveInfo()
                        End If
                    End If
                    cRec = SaveRec(cRec)
                    ' Check to make sure it saved successfully...
                    If cRec.ModFlag Then
                        ShowRecord()
                        Exit Sub
                    Else
                        MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
                    End If
                End If
            End If
        End If
        '   If push operation to get to the current record is OK - leave editing mode
        Me.Close()
    End Sub

    Private Sub CancelB_Click(sender As Object, e As EventArgs) Handles CancelB.Click
        ' Event Procedure when the user clicks the Cancel button in edit mode. This just resets the current values to their original state.
        Me.Close()
    End Sub

    Private Sub ApplyB_Click(sender As Object, e As EventArgs) Handles ApplyB.Click
        ' Event Procedure used to save current changes. 
        If Description.Text = "" Then
            MsgBox("Must specify a Name before saving record", MsgBoxStyle.Exclamation, "No Name Specified")
            Description.Focus()
            Exit Sub
        End If
        '   Get the current state of the screen, if we are in edit mode save prior information...
        If cPhoto.ModFlag Then
            cPhoto = SavePhoto(cPhoto)
            If Not cPhoto.ModFlag Then
                cRec.dFields(cRec.dLookup.Item("PhotoID")).fData = cPhoto.dFields(0).fData
                cRec.dFields(cRec.dLookup.Item("PhotoID")).ModFlag = True
                SaveInfo()
            End If
        End If
        If cRec.ModFlag Then
            cRec = SaveRec(cRec)
            If Not cRec.ModFlag Then
                MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
            Else
                Exit Sub
            End If
        Else
            MsgBox("Changes to record successfully saved.", MsgBoxStyle.Information, "Changes stored.")
        End If
        OkB.Focus()
        ApplyB.Enabled = False
        ShowRecord()
        LockMe()
        SetNormalButtons()
    End Sub

    Private Sub WeekendGender_SelectedIndexChanged(sender As Object, e As EventArgs) Handles WeekendGender.SelectedIndexChanged
        SetHead()
    End Sub
#End Region

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' When the user switches with tabs, refresh their data on the screen...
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

    Private Sub EditWeekend_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Make sure that you release the object list as needed...
        cRst = Nothing
    End Sub

    Private Sub AddTeamB_Click(sender As Object, e As EventArgs) Handles AddTeamB.Click
        ' Procedure used to add to the team list (weekend positions list) for the current weekend selected
        If cRec.dFields(0).fData = 0 Then
            If MsgBox("Current Weekend Record must be saved before adding to this list." & vbCrLf & _
                      "Click 'Ok' to safe the record or 'Cancel' to cancel.", _
                      MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Must save first") = MsgBoxResult.Ok Then
                cRec = SaveRec(cRec)
            Else
                Exit Sub
            End If
        End If
        _LinkMode = 1
        ReopenDialog("EditServed", "", True)
        _LinkMode = 0
        RefreshPage1()
    End Sub

    Private Sub AddTalkB_Click(sender As Object, e As EventArgs) Handles AddTalkB.Click
        ' Procedure used to add to the talks list (weekend talks list) for the current weekend selected
        If cRec.dFields(0).fData = 0 Then
            If MsgBox("Current Weekend Record must be saved before adding to this list." & vbCrLf & _
                      "Click 'Ok' to safe the record or 'Cancel' to cancel.", _
                      MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Must save first") = MsgBoxResult.Ok Then
                cRec = SaveRec(cRec)
            Else
                Exit Sub
            End If
        End If
        _LinkMode = 2
        ReopenDialog("EditTalkG", "", True)
        _LinkMode = 0
        RefreshPage1()
    End Sub

    Private Sub AddCandidateB_Click(sender As Object, e As EventArgs) Handles AddCandidateB.Click
        ' Procedure used when we are adding candidates to the weekend being prepared.... (Manual Entry)
        If cRec.dFields(0).fData = 0 Then
            If MsgBox("Current Weekend Record must be saved before adding to this list." & vbCrLf & _
                      "Click 'Ok' to safe the record or 'Cancel' to cancel.", _
                      MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Must save first") = MsgBoxResult.Ok Then
                cRec = SaveRec(cRec)
            Else
                Exit Sub
            End If
        End If
        _LinkMode = 3
        _CandLinkID = 0
        ReopenDialog("EditPerson", "", True)
        _LinkMode = 0
        StoreNewCandidate(_CandLinkID, CType(cRec.dFields(0).fData, Long))
        RefreshPage2()
    End Sub

    Private Sub EditWeekend_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When we load the form for the first time, upload the list options to be used...
        ' Setup the Base record used to show all information in this form...
        Me.Icon = New Icon(Me.GetType, "Lock3.ico")
        _LinkMode = 0
        _CandLinkID = 0
        cRec.TableName = TableName                      ' Setup Table name (global variable at the top of the form)
        cRec.dLookup = New Dictionary(Of String, Integer)              ' Allocate Lookup object
        cRec = SetRec(cRec)                             ' Populate the record's field information with default info
        ' Now setup the Base record used to show and maintian all photo information...
        cPhoto.TableName = "photos"                     ' Setup photo table name
        cPhoto.dLookup = New Dictionary(Of String, Integer)            ' Allocate Lookup object
        cPhoto = SetPhoto(cPhoto)           ' Populate the photo's record field information with default info.

        SetDDMode()                                     ' Set the ability to drag / drop information into the list information
        ToggleHDRS(False)

        ' If no value was provided by the form object - tell the user it is a New record - start in edit mode...
        ' Otherwise, just display the information stored in the Description OB.
        If String.IsNullOrEmpty(Me.Text) Then
            cRec.dFields(0).fData = 0
            cRec.dFields(cRec.dLookup.Item("Completed")).fData = False
            EditB_Click(sender, e)                       ' Do not invoke the OKB press event as this occurs automatically when switching edit modes
        Else
            cRec.dFields(0).fData = CType(Me.Text, Long)     ' When we select a record - default to selected value
            LockMe()
            SetNormalButtons()
        End If
        cRec = LoadRec(cRec)                            ' Load / Read / Refresh information on the user's specified object
        cPhoto.dFields(0).fData = If(cRec.dFields(cRec.dLookup.Item("PhotoID")).fData, 0)    ' A new weekend has no PhotoID yet: its photo is new (0)
        If Not (cPhoto.dFields(0).fData Is Nothing Or cPhoto.dFields(0).fData = 0) Then
            cPhoto = LoadPhoto(cPhoto)                  ' Upload photo if there is one associated with this person...
        End If

        ' Upload combo box options to select.............
        SetCombos()
        ShowRecord()                                    ' Display the information from the specified record...
    End Sub

    Private Sub SetDDMode()
        ' Set the various drag / drop allowances, if we are not authorized to make changes - disable the ability to add people / change information...
        Dim lUnlock As Boolean = CurrentUser.IsAuthorized(AccModify) Or CurrentUser.IsAuthorized(AccSetup) Or CurrentUser.IsAuthorized(AccRector)
        PhotoOb.AllowDrop = lUnlock
        L1.AllowDrop = lUnlock
        L2.AllowDrop = lUnlock
        If lUnlock Then SetContextMenus()
    End Sub

#Region "Weekend Photo Processing Routines...."
    Private Sub ImportB_Click(sender As Object, e As EventArgs) Handles ImportB.Click
        ' Used to import a photo from the specified photo file - see if it can be retreived and then add it to the current photo...
        Dim ofdImg As OpenFileDialog = New OpenFileDialog
        If Not SysEditMode.EditingMode Then     ' First see if we are in editing mode, can edit the information...
            EditB_Click(sender, e)
            If Not SysEditMode.EditingMode Then Exit Sub    ' Try to get edit permission...
        End If
        ofdImg.Filter = "JPEG files (*.jpg)|*.jpg|GIF files (*.gif)|*.gif|Bitmap files (*.bmp)|*.bmp|All files (*.*)|*.*"
        ofdImg.FileName = cRec.dFields(cRec.dLookup.Item("Description")).fData.ToString & " Photo"
        ofdImg.ShowDialog()
        ImportPhoto(ofdImg.FileName)
        ofdImg.Dispose()
    End Sub

    Private Function ImportPhoto(ByVal cFName As String) As Boolean
        ' Function used to attempt to add / import a photo from any drag / drop file or file location gotten from the user selecting a file... 
        ' This function can be expanded to have the specified file imported properly...only need to add file information to the PHOTOS table...
        Dim lRet As Boolean
        Dim nFactor As Double
        Dim aBin() As Byte
        Dim ifPhoto As FileInfo
        Dim obMs As MemoryStream
        Dim cExt As String
        Dim lOkType As Boolean = False
        If File.Exists(cFName) Then
            cExt = Path.GetExtension(cFName).ToLower
            ' First - does the system recognize the file type specified for attachement...
            lOkType = False
            If MimeLookup.ContainsKey(cExt) AndAlso MimeLookup(cExt) = 1 Then lOkType = True       ' If file type is designation 1 then it is an image file...
            If Not lOkType Then
                Beep()
                MsgBox("Unable to open / import the specified file type!" & vbCrLf & _
                       "This import function only supports Image type files (i.e. - 'jpg', 'gif', 'bmp', 'png')." & vbCrLf & vbCrLf & _
                       "Please specify the correct file type as listed above to continue.", MsgBoxStyle.Critical, "Invalid File Type")
            Else
                ' First gather the file information...
                ifPhoto = New FileInfo(cFName)
                Dim obRead As New FileStream(cFName, FileMode.Open, FileAccess.Read)    '   Setup the Read Stream object
                ReDim aBin(CType(ifPhoto.Length, Integer))              '   Setup a byte array to hold the current file's information
                obRead.Read(aBin, 0, ifPhoto.Length)                    '   Read the file's binary contents into the allocated byte array
                obRead.Close()                                          '   Close the file object
                obMs = New MemoryStream(aBin)                           '   Now create a memory stream objet from the byte array (so we can use it in a vb.net Image object)
                PhotoOb.Image = New Bitmap(Image.FromStream(obMs))      '   Now create a real photo from the MemoryStream by converting it (a copy, as the stream is disposed below)...
                nFactor = PhotoOb.Image.Height / PhotoOb.Image.Width    '   Get the current height to width ratio... 
                PhotoOb.Height = PhotoOb.Width * nFactor                '   Set the height to maintain the current ratio
                obRead.Dispose()                                        '   Get rid of the read Stream object
                obMs.Dispose()                                        '   Get rid of the read Stream object
                ' Now set all the file information that is needed to store into the database
                With cPhoto
                    .dFields(.dLookup.Item("FileName")).fData = ifPhoto.Name
                    .dFields(.dLookup.Item("FileName")).ModFlag = True
                    .dFields(.dLookup.Item("FileDate")).fData = ifPhoto.CreationTime
                    .dFields(.dLookup.Item("FileDate")).ModFlag = True
                    .dFields(.dLookup.Item("FileSize")).fData = ifPhoto.Length
                    .dFields(.dLookup.Item("FileSize")).ModFlag = True
                    .dFields(.dLookup.Item("ImageOb")).fData = aBin
                    .dFields(.dLookup.Item("ImageOb")).ModFlag = True
                    SavePhotoA()                                        '   If the information is set OK - mark the record for save...
                End With
            End If
        End If
        Return lRet
    End Function

    Private Sub ExportB_Click(sender As Object, e As EventArgs) Handles ExportB.Click
        ' Used ot export the currently stored photo into a photo file as specified by the user...
        Dim nFr As FileStream
        Dim aBin() As Byte
        Dim ofdImg As SaveFileDialog = New SaveFileDialog
        ofdImg.Filter = "JPEG files (*.jpg)|*.jpg|All files (*.*)|*.*"
        ofdImg.FileName = cRec.dFields(cRec.dLookup.Item("Description")).fData.ToString & " Photo.jpg"
        ofdImg.CheckPathExists = True
        ofdImg.CheckFileExists = False
        If cPhoto.dFields(cPhoto.dLookup.Item("ImageOb")).fData Is Nothing Then Exit Sub ' No stored photo: there is nothing to write
        If ofdImg.ShowDialog() = DialogResult.OK Then
            nFr = New FileStream(ofdImg.FileName, FileMode.Create, FileAccess.Write)
            ReDim aBin(cPhoto.dFields(cPhoto.dLookup.Item("FileSize")).fData)
            aBin = cPhoto.dFields(cPhoto.dLookup.Item("ImageOb")).fData
            '   Here we write the information from the stored photo back to disk as a file...
            nFr.Write(aBin, 0, cPhoto.dFields(cPhoto.dLookup.Item("FileSize")).fData)
            nFr.Close()
            File.SetCreationTime(ofdImg.FileName, cPhoto.dFields(cPhoto.dLookup.Item("FileDate")).fData)
            If cPhoto.dFields(cPhoto.dLookup.Item("FileSize")).fData <> New FileInfo(ofdImg.FileName).Length Then
                MsgBox("File creation error!" & vbCrLf & ofdImg.FileName, MsgBoxStyle.Critical, "File Save Error!")
            Else
                MsgBox("File saved successfuly!" & vbCrLf & ofdImg.FileName, MsgBoxStyle.Information, "File Saved!")
            End If
            nFr.Dispose()
            ofdImg.Dispose()
        End If
    End Sub

    Private Sub PrintPhotoB_Click(sender As Object, e As EventArgs) Handles PrintPhotoB.Click
        ' Event used to process the request to print Image...
        Dim nRet As DialogResult
        Dim nTop As Integer = 0
        If PhotoOb.IsHandleCreated AndAlso PhotoOb.Image IsNot Nothing Then
            PrintG.Document = PrintA
            PrintG.PrinterSettings.Copies = 1
            If PhotoOb.Image.Height > PhotoOb.Image.Width Then
                PrintG.PrinterSettings.DefaultPageSettings.Landscape = False
            Else
                PrintG.PrinterSettings.DefaultPageSettings.Landscape = True
            End If
            PrintG.PrinterSettings.DefaultPageSettings.Margins.Top = nTop
            PrintG.PrinterSettings.DefaultPageSettings.Margins.Left = 0
            PrintG.PrinterSettings.DefaultPageSettings.Margins.Right = 0
            PrintG.PrinterSettings.DefaultPageSettings.Margins.Bottom = 0
            nRet = PrintG.ShowDialog
            If nRet = DialogResult.OK Then
                PrintA.PrinterSettings = PrintG.PrinterSettings
                PrintA.Print()
            End If
        End If
    End Sub

    Private Sub PrintA_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintA.PrintPage
        ' Procedure used to print out the current image object to the currently selected printer
        Dim X As Integer
        Dim Y As Integer
        Dim nRatio As Double = 1
        While (CInt(nRatio * PhotoOb.Image.Width) > e.PageBounds.Width - 30 Or CInt(nRatio * PhotoOb.Image.Height) > e.PageBounds.Height - 30) And nRatio > 0.02
            nRatio = nRatio - 0.01
        End While
        Dim drawWidth As Integer = PhotoOb.Image.Width * nRatio
        Dim drawHeight As Integer = PhotoOb.Image.Height * nRatio
        X = CInt((e.PageBounds.Width - drawWidth) / 2)
        Y = CInt((e.PageBounds.Height - drawHeight) / 2)
        ' Can use this object to calculate the photo dimensions on the page... 
        ' just need to set to proper values, and / or test for correct measures...
        Dim photoSize As New SizeF(
                       CSng(nRatio * PhotoOb.Image.Width / PhotoOb.Image.HorizontalResolution),
                       CSng(nRatio * PhotoOb.Image.Height / PhotoOb.Image.VerticalResolution))

        Dim photoPosition As New PointF(
                       (e.PageBounds.Width - photoSize.Width) / 2,
                       (e.PageBounds.Height - photoSize.Height) / 2)

        e.Graphics.DrawImage(PhotoOb.Image, X, Y, drawWidth, drawHeight)

    End Sub
#End Region

    Public Sub SetEditingMode()
        ' Procedure used to dynamically set the various permissions / allowances etc... based on the current 
        ' Security configuration in the system settings for the current user... (Read first, followed by edit setting...)
        EditB.Enabled = (CurrentUser.IsAuthorized(AccModify) Or CurrentUser.IsAuthorized(AccSetup)) And SysEditMode.EditAllowed
        AddTeamB.Enabled = (CurrentUser.IsAuthorized(AccEnter) Or CurrentUser.IsAuthorized(AccSetup)) And SysEditMode.EditAllowed
        AddTalkB.Enabled = (CurrentUser.IsAuthorized(AccEnter) Or CurrentUser.IsAuthorized(AccSetup)) And SysEditMode.EditAllowed
        AddCandidateB.Enabled = (CurrentUser.IsAuthorized(AccEnter) Or CurrentUser.IsAuthorized(AccSetup)) And SysEditMode.EditAllowed
        ImportB.Enabled = CurrentUser.IsAuthorized(AccEnter) And SysEditMode.EditAllowed
    End Sub

    Public Function FindTableRec(ByVal cTable As String, ByVal cField As String, ByVal cValue As String) As Long
        Dim nF_ID As Long

        Return nF_ID
    End Function

    Private Sub ImportXlB_Click(sender As Object, e As EventArgs) Handles ImportXlB.Click
        ' Event handles when the user Clicks on the Import Excel Button
        Dim ofdImg As OpenFileDialog = New OpenFileDialog
        If Not SysEditMode.EditingMode Then     ' First see if we are in editing mode, can edit the information...
            EditB_Click(sender, e)
            If Not SysEditMode.EditingMode Then Exit Sub    ' Try to get edit permission...
        End If
        If cRec.dFields(0).fData = 0 Then
            If MsgBox("Current Weekend Record must be saved before adding to this list." & vbCrLf & _
                      "Click 'Ok' to safe the record or 'Cancel' to cancel.", _
                      MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Must save first") = MsgBoxResult.Ok Then
                cRec = SaveRec(cRec)
            Else
                Exit Sub
            End If
        End If
        If cRec.dFields(0).fData <> 0 Then
            ofdImg.Filter = "Excel 2007+ files (*.xlsx)|*.xlsx|Excel 97 - 2003 files (*.xls)|*.xls|All files (*.*)|*.*"
            ofdImg.FileName = cRec.dFields(cRec.dLookup.Item("Description")).fData.ToString & " Photo"
            If ofdImg.ShowDialog() <> DialogResult.OK Then Exit Sub
            ToggleHDRS(True)
            If ImportCandidates(ofdImg.FileName, CType(cRec.dFields(0).fData, Long), CType(cRec.dFields(cRec.dLookup("WeekendGender")).fData, Short)) Then
                RefreshPage2()          ' Refresh the page (to display the newly inserted records...
                Beep()
                MsgBox("Information successfully imported from Candidate Excel Spreadsheet." & vbCrLf & _
                       "Please verify the data and correct as needed.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Import Successful!")
            End If
            ToggleHDRS(False)
        End If
    End Sub

    Private Sub AddTableB_Click(sender As Object, e As EventArgs) Handles AddTableB.Click
        ' Procedure used to add to the table list (weekend tables list) for the current weekend selected
        If cRec.dFields(0).fData = 0 Then
            If MsgBox("Current Weekend Record must be saved before adding to this list." & vbCrLf & _
                      "Click 'Ok' to safe the record or 'Cancel' to cancel.", _
                      MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Must save first") = MsgBoxResult.Ok Then
                cRec = SaveRec(cRec)
            Else
                Exit Sub
            End If
        End If
        _LinkMode = 4
        ReopenDialog("EditTable", "", True)
        _LinkMode = 0
        RefreshPage2()
    End Sub

    Private Sub L1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles L1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ddGroup(L1ddHandle).MouseDown = True
        End If
    End Sub

    Private Sub L1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles L1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ddGroup(L1ddHandle).MouseDown = False
        End If
    End Sub

    Private Sub L1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles L1.MouseMove
        Dim cDragText As String
        ' Only respond to a drag if the compare value indicates a mouse down event....
        If ddGroup(L1ddHandle).MouseDown AndAlso L1.CurrentRow IsNot Nothing Then
            cDragText = CType(L1.CurrentRow.Cells("FMT3").Value, Long)
            ddGroup(L1ddHandle).ValueText = cDragText
            ddGroup(L1ddHandle).ValueLong = CType(L1.CurrentRow.Cells("FMT3").Value, Long)
            ddControlID = L1ddHandle
            ddGroup(L1ddHandle).MouseDown = False
            L1.DoDragDrop(cDragText, DragDropEffects.Copy)
        End If
    End Sub
    Private Sub L2_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles L2.DragEnter
        If e.Data.GetDataPresent(Windows.Forms.DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub L2_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles L2.DragDrop
        Dim xRec As TableRecord
        ' Drop event to add a person to the referenced weekend....
        Dim nPersonID As Long = 0               ' Dropped Person ID (numeric only, used in the lookup query)
        Long.TryParse(CStr(e.Data.GetData(DataFormats.Text)), nPersonID)
        xRec = New TableRecord
        xRec.TableName = "talklink"
        xRec.dLookup = New Dictionary(Of String, Integer)
        xRec = SetRec(xRec)
        xRec.dFields(0).fData = 0
        xRec = FindTheRec(xRec, "SELECT * FROM talklink WHERE (WeekendID = " & cRec.dFields(cRec.dLookup.Item("WeekendID")).fData & _
                                      ") AND (PersonID = " & nPersonID & ")")
        If xRec.dFields(0).fData <> 0 Then
            ' Okay, found the record, does the user want to add it again....
            Beep()
            Select Case (MsgBox("A record with the specified information already exists in this container." & vbCrLf & _
                                "Are you sure that you want add this record?", _
                                MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Are you sure??"))
                Case MsgBoxResult.Cancel, MsgBoxResult.No
                    GoTo AddAttachDone

            End Select
        End If
        If Not SysEditMode.EditingMode Then     ' First see if we are in editing mode, can edit the information...
            EditB_Click(sender, e)
            If Not SysEditMode.EditingMode Then GoTo AddAttachDone    ' Try to get edit permission...
        End If
        xRec.dFields(0).fData = 0              ' Reset Key to 0...
        xRec = SetFieldValue(xRec, "WeekendID", cRec.dFields(cRec.dLookup.Item("WeekendID")).fData) ' Store the Weekend ID
        xRec = SetFieldValue(xRec, "TalkID", 40)                       ' Store the default Talk ID

        xRec = SetFieldValue(xRec, "PersonID", nPersonID)  ' Store the Person ID of the dropped person
        xRec = SaveRec(xRec)
        If xRec.dFields(0).fData <> 0 Then
            RefreshPage1()      ' Link was added, refresh the page with new information
        End If
        ddControlID = 0         ' Reset drag control...
        xRec.dLookup = Nothing
AddAttachDone:
        xRec = Nothing
    End Sub

    Private Sub L1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles L1.DragDrop
        ' drop event to add a person to the current weekend positions
        Dim xRec As TableRecord       ' TableRecord Object used to store the selected information when adding a link...
        Dim nPersonID As Long = 0               ' Dropped Person ID (numeric only, used in the lookup query)
        Long.TryParse(CStr(e.Data.GetData(DataFormats.Text)), nPersonID)
        xRec = New TableRecord
        xRec.TableName = "weekendpositions"
        xRec.dLookup = New Dictionary(Of String, Integer)
        xRec = SetRec(xRec)
        xRec.dFields(0).fData = 0
        xRec = FindTheRec(xRec, "SELECT * FROM weekendpositions WHERE (WeekendID = " & cRec.dFields(cRec.dLookup.Item("WeekendID")).fData & _
                                  ") AND (PersonID = " & nPersonID & ")")
        If xRec.dFields(0).fData <> 0 Then
            ' Okay, found the record, does the user want to add it again....
            Beep()
            Select Case (MsgBox("A record with the specified information already exists in this container." & vbCrLf & _
                                "Are you sure that you want add this record?", _
                                MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Are you sure??"))
                Case MsgBoxResult.Cancel, MsgBoxResult.No
                    GoTo AddAttachDone

            End Select
        End If
        If Not SysEditMode.EditingMode Then     ' First see if we are in editing mode, can edit the information...
            EditB_Click(sender, e)
            If Not SysEditMode.EditingMode Then GoTo AddAttachDone    ' Try to get edit permission...
        End If
        xRec.dFields(0).fData = 0      ' make sure the flag indicates that we are addding....
        xRec = SetFieldValue(xRec, "WeekendID", cRec.dFields(cRec.dLookup.Item("WeekendID")).fData) ' Store the Weekend ID
        xRec = SetFieldValue(xRec, "PersonID", nPersonID)    ' Store the dropped Person ID
        xRec = SetFieldValue(xRec, "PositionID", 19)    ' Store default value for candidate

        xRec = SaveRec(xRec)
        If xRec.dFields(0).fData <> 0 Then
            ' Saved positions link successfully, refresh page 1 (i.e. - position list...)
            RefreshPage1()
        End If
        xRec.dLookup = Nothing
AddAttachDone:
        xRec = Nothing
    End Sub

    Private Sub L1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles L1.DragEnter
        ' Make sure that the items can not be dragged into the same list that it was selected from
        If Not (ddControlID = L1ddHandle) And e.Data.GetDataPresent(Windows.Forms.DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub L3_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles L3.DragDrop
        ' Handle the drop of the dragged element(s)
        Dim cFiles() As String
        Dim lAccept As Boolean = False
        cFiles = e.Data.GetData(DataFormats.FileDrop)
        If UBound(cFiles) > 0 Then
            Beep()
            MsgBox("Only able to support import of 1 file at a time!" & vbCrLf & _
                   "Click ok to cancel and try dropping 1 file onto dialog.", MsgBoxStyle.Information, "Too Many Files Specified!")
        Else
            Dim cExt As String = Path.GetExtension(cFiles(0)).ToLower
            If MimeLookup.ContainsKey(cExt) AndAlso (MimeLookup(cExt) = 0 Or MimeLookup(cExt) = 2) Then lAccept = True       ' If file type is designation 0 or 2 then it is a spreadsheet file...
            If Not lAccept Then
                Beep()
                MsgBox("Unable to open / import the specified file type!" & vbCrLf & _
                       "This import function only supports Excel type files (i.e. - 'xlsx', 'xls', 'csv')." & vbCrLf & vbCrLf & _
                       "Please specify the correct file type as listed above to continue.", MsgBoxStyle.Critical, "Invalid File Type")
            Else
                If MsgBox("Import the information from " & cFiles(0).ToString & " into the Current Candidate List?" & vbCrLf & _
                          "Click 'Ok' to continue with import or 'Cancel' to cancel.", _
                          MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Please Verify Import") = MsgBoxResult.Ok Then
                    If Not SysEditMode.EditingMode Then     ' First see if we are in editing mode, can edit the information...
                        EditB_Click(sender, e)
                        If Not SysEditMode.EditingMode Then Exit Sub    ' Try to get edit permission...
                    End If
                    If cRec.dFields(0).fData = 0 Then
                        If MsgBox("Current Weekend Record must be saved before adding to this list." & vbCrLf & _
                                  "Click 'Ok' to save the record or 'Cancel' to cancel.", _
                                  MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Must save first") = MsgBoxResult.Ok Then
                            cRec = SaveRec(cRec)
                        Else
                            Exit Sub
                        End If
                    End If
                    If cRec.dFields(0).fData <> 0 Then
                        ToggleHDRS(True)
                        If ImportCandidates(cFiles(0).ToString, CType(cRec.dFields(0).fData, Long), CType(cRec.dFields(cRec.dLookup("WeekendGender")).fData, Short)) Then
                            RefreshPage2()          ' Refresh the page (to display the newly inserted records...
                            Beep()
                            MsgBox("Information successfully imported from Candidate Excel Spreadsheet." & vbCrLf & _
                                   "Please verify the data and correct as needed.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Import Successful!")
                        End If
                        ToggleHDRS(False)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub L3_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles L3.DragEnter
        ' Only allow if user tries to drop a file onto the list of candidates...
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub PhotoOb_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles PhotoOb.DragEnter
        ' Only allow if user tries to drop a file onto the photo...
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub PhotoOb_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles PhotoOb.DragDrop
        ' Procedure used to import the dragged image (or other file) over the Photo Object and if validated try to import it as an Image...
        Dim cFiles() As String
        cFiles = e.Data.GetData(DataFormats.FileDrop)
        If UBound(cFiles) > 0 Then
            Beep()
            MsgBox("Only able to support addition of 1 image to a weekend record." & vbCrLf & _
                   "Click ok to cancel and select 1 image file to import.", MsgBoxStyle.Information, "Too Many Files Specified!")
        Else
            If Not SysEditMode.EditingMode Then     ' First see if we are in editing mode, can edit the information...
                EditB_Click(sender, e)
                If Not SysEditMode.EditingMode Then Exit Sub    ' Try to get edit permission...
            End If
            If cRec.dFields(0).fData = 0 Then
                If MsgBox("Current Weekend Record must be saved before adding the image." & vbCrLf & _
                          "Click 'Ok' to save the record or 'Cancel' to cancel.", _
                          MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Must save first") = MsgBoxResult.Ok Then
                    cRec = SaveRec(cRec)
                Else
                    Exit Sub
                End If
            End If

            If cRec.dFields(0).fData <> 0 Then
                ImportPhoto(cFiles(0))
            End If
        End If
    End Sub

    Private Sub ToggleHDRS(ByVal cMode As Boolean)
        ImportLab.Visible = cMode
        ImportProgress.Visible = cMode
        TALab.Visible = Not cMode
        TAHead.Visible = Not cMode
        AddTableB.Visible = Not cMode
    End Sub

    Public Sub ShowProg(ByVal nProg As Integer)
        ImportProgress.Value = nProg
    End Sub

    Private Sub L3_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles L3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ddGroup(L3ddHandle).MouseDown = True
        End If
    End Sub

    Private Sub L3_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles L3.MouseMove
        Dim cDragText As String
        ' Only respond to a drag if the compare value indicates a mouse down event....
        If ddGroup(L3ddHandle).MouseDown AndAlso L3.CurrentRow IsNot Nothing Then
            cDragText = CType(L3.CurrentRow.Cells("FMT3").Value, Long)
            ddGroup(L3ddHandle).ValueText = cDragText
            ddGroup(L3ddHandle).ValueLong = CType(L3.CurrentRow.Cells("FMT3").Value, Long)
            ddControlID = L3ddHandle
            ddGroup(L3ddHandle).MouseDown = False
            L3.DoDragDrop(cDragText, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub L3_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles L3.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ddGroup(L3ddHandle).MouseDown = False
        End If
    End Sub
End Class
