' Runs the main window. At load it works through startup checks (system init, connection, login,
' editing options, password change), and the first failure closes or exits before any layout is
' done. It then builds the menu tree and fills the list grid L1 with the upcoming-weekends query.
' Selecting a leaf in the tree gives a numeric code that SelectMainQuery maps to column weights,
' header captions and a stored-procedure call. SetMainQuery lays out the four header panels, sizes
' the grid columns, reloads the rows through PageListOption and sorts by the first column. Header
' clicks re-sort the grid, and double clicks and drags pass a row's F_ID on; for the two person
' lists a debounced name filter rebuilds the query.
Imports MySqlConnector
Imports System.ComponentModel

Public Class Main
    Private TableName As String = "parishlist"
    Private DefHeader As String = "Diocese of Telvivik - Fenvorix Historical Database - (Rev: " & MyRev.ToString & ")"
    ''' <summary>
    ''' Taken once at load from GetNewDDHandle; the three mouse handlers use it as this grid's index
    ''' into ddGroup.
    ''' </summary>
    Private L1ddHandle As Long
    ''' <summary>
    ''' Holds the loaded rows, one table per grid, each keyed by the grid's Name; PageListOption
    ''' drops and re-adds that table on every load.
    ''' </summary>
    Private cRst As New DataSet
    ''' <summary>
    ''' Menu code of the current list, but only for the person lists 10 and 11; every other list
    ''' leaves it at -1. SelectMainQuery uses it to show the filter box, and FilterTimer_Tick uses
    ''' it to pick the query.
    ''' </summary>
    Private cIndexV As Integer
    Private cToolTip As ToolTip

    Private Sub SetPage0()
    End Sub

    ''' <summary>
    ''' Loads cSql into the table named after the grid, then points the grid's fixed columns at the
    ''' result fields F_ID, ImageOb and F_M1 to F_M4. Column names are the grid name plus a suffix,
    ''' so for L1 they are L1_F_ID, L1_IMG and L1_FMT1 to L1_FMT4, the same names HdrClick and
    ''' SetMainQuery use.
    ''' </summary>
    Private Sub PageListOption(cSql As String, ByRef cListOb As DataGridView)
        Dim cViewName As String = cListOb.Name
        ' The old table must go first so the new result can be stored under the same name.
        If cRst.Tables.Contains(cViewName) Then
            cRst.Tables.Remove(cViewName)
        End If
        ' If ComboTab returns Nothing, the grid keeps its previous rows and cRst stays for the next load.
        If Not ComboTab(cSql, cViewName, cRst) Is Nothing Then
            cListOb.DataSource = cRst.Tables(cListOb.Name)
            cListOb.Columns(cViewName & "_F_ID").DataPropertyName = "F_ID"
            cListOb.Columns(cViewName & "_IMG").DataPropertyName = "ImageOb"
            cListOb.Columns(cViewName & "_FMT1").DataPropertyName = "F_M1"
            cListOb.Columns(cViewName & "_FMT2").DataPropertyName = "F_M2"
            cListOb.Columns(cViewName & "_FMT3").DataPropertyName = "F_M3"
            cListOb.Columns(cViewName & "_FMT4").DataPropertyName = "F_M4"
            BindListColumns(cListOb)
            cListOb.Refresh()
            cListOb.Font = New Font("Arial", 9, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' The order matters. SysInit, CCCon, the login dialog and EditingOpts all run before
    ''' CurrentUser is checked, and none of the tree, handler or grid setup runs unless every check
    ''' passes.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = New System.Drawing.Icon(Me.GetType, "Fenvorix2.ico")
        LnameFiltLab.Visible = False
        LNameSearch.Text = ""
        LNameSearch.Visible = False
        ClearSearchB.Visible = False
        ' Clearing LNameSearch just above raises TextChanged, which starts the timer; disabling it
        ' here stops a filter reload at startup.
        FilterTimer.Enabled = False
        cToolTip = New ToolTip()
        If SysInit() <> 0 Then
            Me.Close()
            Exit Sub
        End If
        If CCCon() = False Then
            Me.Close()
            Exit Sub
        End If
        ' The dialog result lands in cLgn, but only CurrentUser.Authenticated below decides
        ' whether the program goes on.
        cLgn = LoginF.ShowDialog
        If EditingOpts() = False Then
            Me.Close()
            Exit Sub
        End If
        If CurrentUser.Authenticated = False Then
            Beep()
            MsgBox("Unauthorized use of this system is not allowed." & vbCrLf &
               "Shutting down the program.", MsgBoxStyle.Exclamation, "User Unknown")
            Application.Exit()
            Exit Sub
        End If
        If CurrentUser.MustChangePwd = True Then
            Beep()
            MsgBox("You must change your password to continue.", MsgBoxStyle.Information, "Password expired!")
            cLgn = PwdChange.ShowDialog
            ' Without the new password the program goes no further.
            If cLgn <> DialogResult.OK Then
                Application.Exit()
                Exit Sub
            End If
        End If
        ' The security-group folder is added before SetTree, so it is expanded and given the
        ' folder icon along with the others.
        If CurrentUser.IsAuthorized(AccSecurity) Then
            AddGroupList()
        End If
        ' SizeTree must follow SetTree because it counts the nodes that are expanded at that
        ' moment.
        SetPage0()
        SetTree()
        SizeTree()
        AddHandler TopPanel.Paint, AddressOf Panel3d
        AddHandler MidPanel1.Paint, AddressOf Panel3d
        AddHandler MidPanel2.Paint, AddressOf Panel3d
        AddHandler BotPanel1.Paint, AddressOf Panel3d
        AddHandler HD1.Paint, AddressOf Panel3d
        AddHandler HD2.Paint, AddressOf Panel3d
        AddHandler HD3.Paint, AddressOf Panel3d
        AddHandler HD4.Paint, AddressOf Panel3d
        ' The four header labels share one handler, which tells them apart by control name.
        AddHandler HLB1.Click, AddressOf HdrClick
        AddHandler HLB2.Click, AddressOf HdrClick
        AddHandler HLB3.Click, AddressOf HdrClick
        AddHandler HLB4.Click, AddressOf HdrClick
        AddHandler L1.DoubleClick, AddressOf ListSender
        ' The handle must exist before the first list is shown, since the mouse handlers index
        ' ddGroup with it.
        L1ddHandle = GetNewDDHandle()
        ' Same call as menu code 0 in SelectMainQuery. cIndexV keeps its default 0 here, so the
        ' filter controls stay hidden.
        SetMainQuery(180, 130, 130, 230, "Weekend #", "Start Date", "End Date", "Location", _
                     "CALL qryNetMnWkndU", "Upcoming weekends", _
                     "", True, False, False, True)
        HelpLab.Text = ""
        UserInfoLab.Text = CurrentUser.UserName
        SetEditingMode()
        ' Only direct children of TopPanel whose runtime type name is exactly Button get hover
        ' help; buttons inside nested containers or of derived types are skipped.
        For Each ctrl As Control In TopPanel.Controls
            If ctrl.GetType.Name = "Button" Then
                AddHandler ctrl.MouseEnter, AddressOf ButtonHelp
            End If
        Next
        RevLab.Text = "Rev. " & MyRev.ToString
    End Sub

    ''' <summary>
    ''' Appends a Security groups folder as the root's last child, with two leaves. Its position
    ''' among the root's children becomes the tens digit in MenuTree_AfterSelect. The first leaf's
    ''' icon is set after adding; the second uses the Add overload that takes key, text and both
    ''' image indexes.
    ''' </summary>
    Private Sub AddGroupList()
        With MenuTree
            .Nodes(0).Nodes.Add("Security groups")
            .Nodes(0).LastNode.Nodes.Add("groups")
            .Nodes(0).LastNode.LastNode.ImageIndex = 15
            .Nodes(0).LastNode.LastNode.SelectedImageIndex = 15
            .Nodes(0).LastNode.Nodes.Add("", "disabled groups", 15, 15)
        End With
    End Sub

    ''' <summary>
    ''' Clicking the label over the column already sorted reverses that column; clicking any other
    ''' label sorts its column ascending. Example: with L1 sorted by L1_FMT2 descending, HLB2 gives
    ''' L1_FMT2 ascending, and HLB3 gives L1_FMT3 ascending.
    ''' </summary>
    Private Sub HdrClick(sender As Object, e As EventArgs)
        Dim cSortDir As ListSortDirection
        Dim cL1SortCol As String
        Dim cLabLev As String
        If Not L1.SortedColumn Is Nothing Then
            cL1SortCol = L1.SortedColumn.Name
            ' The sort order is compared as text, so any value other than Ascending, including
            ' None, leads to an ascending sort below.
            cLabLev = L1.SortOrder.ToString()
        Else
            cL1SortCol = ""
            cLabLev = ""
        End If
        Select Case CType(sender, Label).Name
            Case "HLB1"
                If cL1SortCol = "L1_FMT1" Then
                    If cLabLev = "Ascending" Then
                        cSortDir = ListSortDirection.Descending
                    Else
                        cSortDir = ListSortDirection.Ascending
                    End If
                Else
                    cL1SortCol = "L1_FMT1"
                    cSortDir = ListSortDirection.Ascending
                End If
            Case "HLB2"
                If cL1SortCol = "L1_FMT2" Then
                    If cLabLev = "Ascending" Then
                        cSortDir = ListSortDirection.Descending
                    Else
                        cSortDir = ListSortDirection.Ascending
                    End If
                Else
                    cL1SortCol = "L1_FMT2"
                    cSortDir = ListSortDirection.Ascending
                End If
            Case "HLB3"
                If cL1SortCol = "L1_FMT3" Then
                    If cLabLev = "Ascending" Then
                        cSortDir = ListSortDirection.Descending
                    Else
                        cSortDir = ListSortDirection.Ascending
                    End If
                Else
                    cL1SortCol = "L1_FMT3"
                    cSortDir = ListSortDirection.Ascending
                End If
            Case "HLB4"
                If cL1SortCol = "L1_FMT4" Then
                    If cLabLev = "Ascending" Then
                        cSortDir = ListSortDirection.Descending
                    Else
                        cSortDir = ListSortDirection.Ascending
                    End If
                Else
                    cL1SortCol = "L1_FMT4"
                    cSortDir = ListSortDirection.Ascending
                End If
        End Select
        L1.Sort(L1.Columns(cL1SortCol), cSortDir)
    End Sub

    ''' <summary>
    ''' Expands the root and each direct child, and gives each child icon 13, the icon BeforeExpand
    ''' uses. Folders therefore start in the expanded look.
    ''' </summary>
    Private Sub SetTree()
        With MenuTree
            .Nodes(0).Expand()
            For Each aNode As TreeNode In .Nodes(0).Nodes
                aNode.Expand()
                aNode.ImageIndex = 13
                aNode.SelectedImageIndex = 13
            Next
        End With
    End Sub

    ''' <summary>
    ''' Icon 14 marks a collapsed folder and 13 an expanded one; the node named Home keeps its own
    ''' icon.
    ''' </summary>
    Private Sub MenuTree_BeforeCollapse(sender As Object, e As TreeViewCancelEventArgs) Handles MenuTree.BeforeCollapse
        If Not e.Node.Name = "Home" Then
            e.Node.ImageIndex = 14
            e.Node.SelectedImageIndex = 14
        End If
    End Sub

    Private Sub MenuTree_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles MenuTree.BeforeExpand
        If Not e.Node.Name = "Home" Then
            e.Node.ImageIndex = 13
            e.Node.SelectedImageIndex = 13
        End If
    End Sub

    Private Sub MenuTree_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles MenuTree.AfterSelect
        ' Nodes named Home, and nodes whose parent is named Home, load nothing, so only nodes two
        ' levels below the root reach SelectMainQuery.
        If Not e.Node.Name = "Home" Then
            If Not e.Node.Parent.Name = "Home" Then
                ' Leaves map to a two-digit code: the folder's index times 10 plus the leaf's
                ' index. For example, Cursillistas (1) > Women (1) gives 11. The folder added by
                ' AddGroupList sits at index 5, so its leaves give 50 and 51.
                SelectMainQuery(e.Node.Index + e.Node.Parent.Index * 10)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the filter controls and cIndexV before every list change, so the filter box reappears
    ''' only for codes 10 and 11. Width arguments are relative weights, not pixels, and a weight of
    ''' 0 hides that header. A code with no Case still resets the filter but leaves the grid's rows
    ''' as they were.
    ''' </summary>
    Private Sub SelectMainQuery(cIndex As Integer)
        cIndexV = -1
        LnameFiltLab.Visible = False
        LNameSearch.Text = ""
        LNameSearch.Visible = False
        ClearSearchB.Visible = False
        ' Clearing LNameSearch above raises TextChanged and restarts the timer; disabling it
        ' afterwards keeps a stale tick from reloading the list.
        FilterTimer.Enabled = False
        Select Case cIndex
            Case 0
                SetMainQuery(180, 130, 130, 230, "Weekend #", "Start Date", "End Date", "Location",
                             "CALL qryNetMnWkndU", "Upcoming weekends",
                             "", True, False, False, True)
            Case 1
                SetMainQuery(180, 130, 130, 230, "Weekend #", "Start Date", "End Date", "Location",
                             "CALL qryNetMnWkndC", "Completed weekends",
                             "", True, False, False, True)
            Case 10
                SetMainQuery(180, 170, 170, 150, "Name", "Parish", "Email", "Phone Number",
                             "CALL qryNetMnPrsn(1, '')", "Cursillistas (Men)",
                             "", True, True, True, True)
                ' Recorded only for the person lists. It lets FilterTimer_Tick rebuild the same
                ' query, with 1 for the men's list and 2 for the women's, when the filter text
                ' changes.
                cIndexV = 10
            Case 11
                SetMainQuery(180, 170, 170, 150, "Name", "Parish", "Email", "Phone Number",
                             "CALL qryNetMnPrsn(2, '')", "Cursillistas (Women)",
                             "", True, True, True, True)
                cIndexV = 11
            Case 12
                SetMainQuery(180, 170, 170, 150, "Name", "Parish", "Email", "Phone Number",
                             "CALL qryNetMnPrsnSD", "Sprititual Directors",
                             "", True, True, True, True)
            Case 13
                SetMainQuery(180, 210, 130, 150, "Name", "Parish", "Weekend", "Phone Number",
                             "CALL qryNetMnPrsnCand", "Upcoming Candidates",
                             "", True, True, True, True)
            Case 20
                SetMainQuery(200, 180, 290, 0, "Talk", "Status", "Description", "",
                             "CALL qryNetMnTalkAct", "Active talks",
                             "", True, False, True, False)
            Case 21
                SetMainQuery(200, 180, 290, 0, "Talk", "Status", "Description", "",
                             "CALL qryNetMnTalkInact", "Inactive talks",
                             "", True, False, True, False)
            Case 30
                SetMainQuery(200, 180, 290, 0, "Position", "Status", "Description", "",
                             "CALL qryNetMnPosAct", "Active Assignments",
                             "", True, False, True, False)
            Case 31
                SetMainQuery(200, 180, 290, 0, "Name", "Parish", "Weekend", "",
                             "CALL qryNetMnPosInact", "Inactive Assignments",
                             "", True, False, True, False)
            Case 40
                SetMainQuery(180, 200, 100, 190, "Parish", "City", "Area", "Notes",
                             "CALL qryNetMnParishOrl", "Telvivik Diocese Parishes",
                             "", True, True, False, True)
            Case 41
                SetMainQuery(180, 200, 100, 190, "Parish", "City", "Area", "Notes",
                             "CALL qryNetMnParishNotOrl", "Parishes Outside Telvivik",
                             "", True, True, False, True)
            Case 50
                SetMainQuery(250, 420, 0, 0, "Group Name", "Description", "", "",
                             "CALL qryGroupEnabled", "Fenvorix Security groups",
                             "", True, True, True, True)
            Case 51
                SetMainQuery(250, 420, 0, 0, "Group Name", "Description", "", "",
                             "CALL qryGroupDisabled", "Disabled Fenvorix Security groups",
                             "", True, True, True, True)
        End Select
        If cIndexV = 10 Or cIndexV = 11 Then
            LnameFiltLab.Visible = True
            LNameSearch.Visible = True
            ClearSearchB.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Splits L1's width among the four headers in proportion to the weights, sizes each grid
    ''' column to its header, loads the rows and sorts them. Example: weights 180, 130, 130 and 230
    ''' total 670, so a 670-pixel grid gives headers of 180, 130, 130 and 230. Each panel is drawn
    ''' one pixel narrower.
    ''' </summary>
    Private Sub SetMainQuery(l1Wid As Long, l2Wid As Long, l3Wid As Long, l4Wid As Long,
                        l1Text As String, l2Text As String, l3Text As String, l4Text As String,
                        sqlText As String, infoTag As String, nxtForm As String,
                        alLeft1 As Boolean, alLeft2 As Boolean, alLeft3 As Boolean, alLeft4 As Boolean)
        Dim cWidTot As Long = l1Wid + l2Wid + l3Wid + l4Wid
        ' Each header starts at the right edge of the one before it; the first starts at
        ' BotPanel1's right edge.
        HeaderSet(HD1, HLB1, l1Wid / cWidTot * L1.Width, l1Text, BotPanel1.Left + BotPanel1.Width, alLeft1)
        HeaderSet(HD2, HLB2, l2Wid / cWidTot * L1.Width, l2Text, HD1.Left + HD1.Width, alLeft2)
        HeaderSet(HD3, HLB3, l3Wid / cWidTot * L1.Width, l3Text, HD2.Left + HD2.Width, alLeft3)
        HeaderSet(HD4, HLB4, l4Wid / cWidTot * L1.Width, l4Text, HD3.Left + HD3.Width + 1, alLeft4)
        ColumnSet(L1.Columns("L1_FMT1"), alLeft1, HD1.Width - 30)
        ColumnSet(L1.Columns("L1_FMT2"), alLeft2, HD2.Width)
        ColumnSet(L1.Columns("L1_FMT3"), alLeft3, HD3.Width)
        ColumnSet(L1.Columns("L1_FMT4"), alLeft4, HD4.Width)
        PageListOption(sqlText, L1)
        ' Every reload resets the sort to the first column ascending, so a sort chosen through the
        ' header labels is lost on a list change or a filter refresh.
        L1.Sort(L1.Columns("L1_FMT1"), ListSortDirection.Ascending)
        ' The row count is read after loading, so while the name filter is active it shows the
        ' filtered number.
        InfoLab.Text = "Telvivik Diocese Fenvorix Tracking System - " & infoTag & "    " & L1.RowCount.ToString & "   record object(s)"
    End Sub

    ''' <summary>
    ''' A false cLeftAlign centers the cells rather than right-aligning them.
    ''' </summary>
    Private Sub ColumnSet(cColumn As DataGridViewColumn, cLeftAlign As Boolean, cWid As Long)
        cColumn.Width = cWid
        If cLeftAlign Then
            cColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Else
            cColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End If
    End Sub

    ''' <summary>
    ''' A zero width hides both the panel and the label and returns without moving them. A hidden
    ''' panel keeps its old Left, and SetMainQuery still places the next header from it.
    ''' </summary>
    Private Sub HeaderSet(cHdrP As Panel, cHdrL As Label, cWid As Long, cText As String, cLeft As Long, cAlLeft As Boolean)
        If cWid = 0 Then
            cHdrP.Visible = False
            cHdrL.Visible = False
            Exit Sub
        Else
            cHdrP.Visible = True
            cHdrL.Visible = True
        End If
        ' The one-pixel offset and the one-pixel narrower panel leave a gap between neighbouring
        ' headers; the label is inset 2 pixels on each side inside its panel.
        cHdrP.Left = cLeft + 1
        cHdrP.Width = cWid - 1
        cHdrL.Left = 2
        cHdrL.Width = cHdrP.Width - 4
        cHdrL.Text = cText
        cHdrL.Visible = True
        ' Header captions are always centered, whatever alignment the column cells get.
        cHdrL.TextAlign = ContentAlignment.MiddleCenter
        cHdrP.Refresh()
    End Sub

    ''' <summary>
    ''' Adds one to Cnt for N and for every descendant reachable through expanded nodes. It recurses
    ''' into children only when N has children and is expanded. Example: an expanded root with two
    ''' expanded folders of two leaves each gives 1 + 2 + 4 = 7.
    ''' </summary>
    Private Sub EnumChildren(N As TreeNode, ByRef Cnt As Integer)
        Dim M As TreeNode
        If N.Nodes.Count > 0 And N.IsExpanded Then
            M = N.FirstNode
            Do
                EnumChildren(M, Cnt)
                ' Stops after the child whose index matches the last child's index, so each child
                ' is counted exactly once.
                If M.Index = N.LastNode.Index Then
                    Exit Do
                End If
                M = M.NextNode
            Loop
        End If
        Cnt += 1
    End Sub

    ''' <summary>
    ''' Fits the tree to its visible rows so it needs no scrolling, at 20 pixels per row plus 10.
    ''' With 7 visible nodes the height is 150; with the root collapsed only the root counts, giving
    ''' 30.
    ''' </summary>
    Private Sub SizeTree()
        Dim cRootNode As TreeNode = MenuTree.Nodes.Item(0)
        Dim Cnt As Integer
        If cRootNode.IsExpanded Then
            Cnt = 0
            EnumChildren(cRootNode, Cnt)
        Else
            Cnt = 1
        End If
        MenuTree.Height = 20 * Cnt + 10
    End Sub

    ''' <summary>
    ''' Resizing happens in the After events because IsExpanded already holds the new state there.
    ''' </summary>
    Private Sub MenuTree_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles MenuTree.AfterCollapse
        SizeTree()
    End Sub

    Private Sub MenuTree_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles MenuTree.AfterExpand
        SizeTree()
    End Sub

    Private Sub Panel3d(sender As Object, e As PaintEventArgs)
        ControlPaint.DrawBorder3D(e.Graphics, CType(sender, Panel).ClientRectangle, Border3DStyle.Raised,
                                  Border3DSide.All)
    End Sub

    ''' <summary>
    ''' A double click opens the dialog named in the row's NEXT_FORM cell and passes the row's F_ID
    ''' as text. The False third argument sets this apart from the New buttons, which pass True and
    ''' an empty id.
    ''' </summary>
    Private Sub ListSender(sender As Object, e As EventArgs)
        Dim lvId As Long
        ' With no current row, for example on an empty list, there is nothing to open.
        If CType(sender, DataGridView).CurrentRow Is Nothing Then Exit Sub
        lvId = CType(sender, DataGridView).CurrentRow.Cells("F_ID").Value
        ReopenDialog(CType(sender, DataGridView).CurrentRow.Cells("NEXT_FORM").Value.ToString, lvId.ToString, False)
    End Sub

    Private Sub ExitB_Click(sender As Object, e As EventArgs) Handles ExitB.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the hovered button's ToolTip1 text in HelpLab; the text stays until another button is
    ''' entered.
    ''' </summary>
    Private Sub ButtonHelp(sender As Object, e As EventArgs)
        HelpLab.Text = ToolTip1.GetToolTip(CType(sender, Control))
    End Sub

    Private Sub NewWeekendB_Click(sender As Object, e As EventArgs) Handles NewWeekendB.Click
        ReopenDialog("EditWeekend", "", True)
    End Sub

    Private Sub NewPersonB_Click(sender As Object, e As EventArgs) Handles NewPersonB.Click
        ReopenDialog("EditPerson", "", True)
    End Sub

    Private Sub NewTalkB_Click(sender As Object, e As EventArgs) Handles NewTalkB.Click
        ReopenDialog("EditTalk", "", True)
    End Sub

    Private Sub NewJobB_Click(sender As Object, e As EventArgs) Handles NewJobB.Click
        ReopenDialog("EditPosition", "", True)
    End Sub

    Private Sub NewParishB_Click(sender As Object, e As EventArgs) Handles NewParishB.Click
        ReopenDialog("EditParish", "", True)
    End Sub

    Private Sub NewTalkAsignmentB_Click(sender As Object, e As EventArgs) Handles NewTalkAsignmentB.Click
        ReopenDialog("EditTalkG", "", True)
    End Sub

    Private Sub NewJobAsignmentB_Click(sender As Object, e As EventArgs) Handles NewJobAsignmentB.Click
        ReopenDialog("EditServed", "", True)
    End Sub

    Public Sub SetEditingMode()
    End Sub

    Private Sub NewSecurityB_Click(sender As Object, e As EventArgs) Handles NewSecurityB.Click
        ReopenDialog("EditGroup", "", True)
    End Sub

    ''' <summary>
    ''' The name label is re-read after the dialog, so any change it makes to CurrentUser.UserName
    ''' shows at once.
    ''' </summary>
    Private Sub UserInfoB_Click(sender As Object, e As EventArgs) Handles UserInfoB.Click
        ReopenDialog("UserInfo", "", True)
        UserInfoLab.Text = CurrentUser.UserName
    End Sub

    Private Sub WeekendLockB_Click(sender As Object, e As EventArgs) Handles WeekendLockB.Click
    End Sub

    ''' <summary>
    ''' A left press only arms the drag; the drag itself starts in L1_MouseMove.
    ''' </summary>
    Private Sub L1_MouseDown(sender As Object, e As MouseEventArgs) Handles L1.MouseDown
        If e.Button = MouseButtons.Left Then
            ddGroup(L1ddHandle).MouseDown = True
        End If
    End Sub

    ''' <summary>
    ''' The first move while armed, with a current row, starts a copy drag that carries the row's
    ''' F_ID as drag text and in ddGroup. Any other move just clears the flag, so one press starts
    ''' at most one drag.
    ''' </summary>
    Private Sub L1_MouseMove(sender As Object, e As MouseEventArgs) Handles L1.MouseMove
        Dim cTxt As String
        If ddGroup(L1ddHandle).MouseDown AndAlso L1.CurrentRow IsNot Nothing Then
            ' CLng then CStr turns the cell value into whole-number text before it becomes the
            ' drag data.
            cTxt = CStr(CLng(L1.CurrentRow.Cells("F_ID").Value))
            ddGroup(L1ddHandle).ValueText = cTxt
            ddGroup(L1ddHandle).ValueLong = L1.CurrentRow.Cells("F_ID").Value
            ' ddControlID is set before the drag, because the drop handlers read ddGroup(ddControlID)
            ' while DoDragDrop runs. The flag is cleared first, because Mono's DoDragDrop hands queued
            ' moves back to this handler before it returns.
            ddControlID = L1ddHandle
            ddGroup(L1ddHandle).MouseDown = False
            L1.DoDragDrop(cTxt, DragDropEffects.Copy)
        End If
        ddGroup(L1ddHandle).MouseDown = False
    End Sub

    Private Sub L1_MouseUp(sender As Object, e As MouseEventArgs) Handles L1.MouseUp
        If e.Button = MouseButtons.Left Then
            ddGroup(L1ddHandle).MouseDown = False
        End If
    End Sub

    ''' <summary>
    ''' Each keystroke restarts the 500 ms timer, so the list reloads only once typing pauses for
    ''' half a second.
    ''' </summary>
    Private Sub LNameSearch_TextChanged(sender As Object, e As EventArgs) Handles LNameSearch.TextChanged
        FilterTimer.Stop()
        FilterTimer.Interval = 500
        FilterTimer.Enabled = True
        FilterTimer.Start()
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes each pause give exactly one reload.
    ''' </summary>
    Private Sub FilterTimer_Tick(sender As Object, e As EventArgs) Handles FilterTimer.Tick
        FilterTimer.Enabled = False
        ' Backslashes and single quotes are doubled so the text fits inside the single-quoted
        ' argument of the CALL text; for example O'Brien becomes O''Brien.
        Dim cSafeName As String = LNameSearch.Text.Replace("\", "\\").Replace("'", "''")
        ' Any other cIndexV does nothing, so the filter has no effect outside the two person
        ' lists.
        Select Case cIndexV
            Case 10
                SetMainQuery(180, 170, 170, 150, "Name", "Parish", "Email", "Phone Number",
                             "CALL qryNetMnPrsn(1, '" & cSafeName & "')", "Cursillistas (Men)",
                             "", True, True, True, True)
            Case 11
                SetMainQuery(180, 170, 170, 150, "Name", "Parish", "Email", "Phone Number",
                             "CALL qryNetMnPrsn(2, '" & cSafeName & "')", "Cursillistas (Women)",
                             "", True, True, True, True)
        End Select
    End Sub

    ''' <summary>
    ''' Clearing the text starts the timer through TextChanged. Calling the tick directly reloads
    ''' the unfiltered list at once, and the tick's first line cancels that pending timer.
    ''' </summary>
    Private Sub ClearSearchB_Click(sender As Object, e As EventArgs) Handles ClearSearchB.Click
        LNameSearch.Text = ""
        FilterTimer_Tick(sender, e)
    End Sub
End Class
