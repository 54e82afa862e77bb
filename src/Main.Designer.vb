<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Upcoming")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Completed", 2, 2)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("weekends", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Men", 3, 3)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Women", 4, 4)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Spiritual Directors", 5, 5)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Candidates", 6, 6)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cursillistas", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Active", 7, 7)
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Obsolete", 8, 8)
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Talks", New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode10})
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Active", 9, 9)
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Obsolete", 10, 10)
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Weekend Assignments", New System.Windows.Forms.TreeNode() {TreeNode12, TreeNode13})
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Telvivik Diocese", 11, 11)
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Outside Telvivik", 12, 12)
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Parishes", New System.Windows.Forms.TreeNode() {TreeNode15, TreeNode16})
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Telvivik Diocese Fenvorix History", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode8, TreeNode11, TreeNode14, TreeNode17})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuTree = New System.Windows.Forms.TreeView()
        Me.MenuImages = New System.Windows.Forms.ImageList(Me.components)
        Me.L1 = New System.Windows.Forms.DataGridView()
        Me.L1_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L1_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.UserInfoLab = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UserInfoB = New System.Windows.Forms.Button()
        Me.WeekendLockB = New System.Windows.Forms.Button()
        Me.NewSecurityB = New System.Windows.Forms.Button()
        Me.LockStateB = New System.Windows.Forms.Button()
        Me.NewJobAsignmentB = New System.Windows.Forms.Button()
        Me.NewTalkAsignmentB = New System.Windows.Forms.Button()
        Me.NewParishB = New System.Windows.Forms.Button()
        Me.NewJobB = New System.Windows.Forms.Button()
        Me.NewTalkB = New System.Windows.Forms.Button()
        Me.NewPersonB = New System.Windows.Forms.Button()
        Me.NewWeekendB = New System.Windows.Forms.Button()
        Me.ExitB = New System.Windows.Forms.Button()
        Me.MidPanel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BotPanel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.HD1 = New System.Windows.Forms.Panel()
        Me.HLB1 = New System.Windows.Forms.Label()
        Me.MidPanel2 = New System.Windows.Forms.Panel()
        Me.InfoLab = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.HD2 = New System.Windows.Forms.Panel()
        Me.HLB2 = New System.Windows.Forms.Label()
        Me.HD3 = New System.Windows.Forms.Panel()
        Me.HLB3 = New System.Windows.Forms.Label()
        Me.HD4 = New System.Windows.Forms.Panel()
        Me.HLB4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RevLab = New System.Windows.Forms.Label()
        Me.HelpLab = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LNameSearch = New System.Windows.Forms.TextBox()
        Me.FilterTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LnameFiltLab = New System.Windows.Forms.Label()
        Me.ClearSearchB = New System.Windows.Forms.Button()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopPanel.SuspendLayout()
        Me.MidPanel1.SuspendLayout()
        Me.BotPanel1.SuspendLayout()
        Me.HD1.SuspendLayout()
        Me.MidPanel2.SuspendLayout()
        Me.HD2.SuspendLayout()
        Me.HD3.SuspendLayout()
        Me.HD4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuTree
        '
        Me.MenuTree.ImageIndex = 0
        Me.MenuTree.ImageList = Me.MenuImages
        Me.MenuTree.Location = New System.Drawing.Point(1, 97)
        Me.MenuTree.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuTree.Name = "MenuTree"
        TreeNode1.ImageKey = "OpenWKnd.png"
        TreeNode1.Name = "Wup"
        TreeNode1.SelectedImageKey = "OpenWKnd.png"
        TreeNode1.Text = "Upcoming"
        TreeNode2.ImageIndex = 2
        TreeNode2.Name = "WComp"
        TreeNode2.SelectedImageIndex = 2
        TreeNode2.Text = "Completed"
        TreeNode3.Name = "weekends"
        TreeNode3.SelectedImageKey = "(default)"
        TreeNode3.Text = "weekends"
        TreeNode4.ImageIndex = 3
        TreeNode4.Name = "Men"
        TreeNode4.SelectedImageIndex = 3
        TreeNode4.Text = "Men"
        TreeNode5.ImageIndex = 4
        TreeNode5.Name = "Women"
        TreeNode5.SelectedImageIndex = 4
        TreeNode5.Text = "Women"
        TreeNode6.ImageIndex = 5
        TreeNode6.Name = "SpiritualD"
        TreeNode6.SelectedImageIndex = 5
        TreeNode6.Text = "Spiritual Directors"
        TreeNode7.ImageIndex = 6
        TreeNode7.Name = "Candidates"
        TreeNode7.SelectedImageIndex = 6
        TreeNode7.Text = "Candidates"
        TreeNode8.Name = "people"
        TreeNode8.Text = "Cursillistas"
        TreeNode9.ImageIndex = 7
        TreeNode9.Name = "TAct"
        TreeNode9.SelectedImageIndex = 7
        TreeNode9.Text = "Active"
        TreeNode10.ImageIndex = 8
        TreeNode10.Name = "TObs"
        TreeNode10.SelectedImageIndex = 8
        TreeNode10.Text = "Obsolete"
        TreeNode11.Name = "Talks"
        TreeNode11.Text = "Talks"
        TreeNode12.ImageIndex = 9
        TreeNode12.Name = "PAct"
        TreeNode12.SelectedImageIndex = 9
        TreeNode12.Text = "Active"
        TreeNode13.ImageIndex = 10
        TreeNode13.Name = "PObs"
        TreeNode13.SelectedImageIndex = 10
        TreeNode13.Text = "Obsolete"
        TreeNode14.Name = "Positions"
        TreeNode14.Text = "Weekend Assignments"
        TreeNode15.ImageIndex = 11
        TreeNode15.Name = "TelvivikD"
        TreeNode15.SelectedImageIndex = 11
        TreeNode15.Text = "Telvivik Diocese"
        TreeNode16.ImageIndex = 12
        TreeNode16.Name = "NTelvivikD"
        TreeNode16.SelectedImageIndex = 12
        TreeNode16.Text = "Outside Telvivik"
        TreeNode17.Name = "Parishes"
        TreeNode17.Text = "Parishes"
        TreeNode18.Name = "Home"
        TreeNode18.Text = "Telvivik Diocese Fenvorix History"
        Me.MenuTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode18})
        Me.MenuTree.Scrollable = False
        Me.MenuTree.SelectedImageIndex = 0
        Me.MenuTree.Size = New System.Drawing.Size(281, 458)
        Me.MenuTree.TabIndex = 6
        '
        'MenuImages
        '
        Me.MenuImages.ImageStream = CType(resources.GetObject("MenuImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.MenuImages.TransparentColor = System.Drawing.Color.Transparent
        Me.MenuImages.Images.SetKeyName(0, "Home.png")
        Me.MenuImages.Images.SetKeyName(1, "OpenWKnd.png")
        Me.MenuImages.Images.SetKeyName(2, "ClosedWKnd.png")
        Me.MenuImages.Images.SetKeyName(3, "Man.png")
        Me.MenuImages.Images.SetKeyName(4, "Woman.png")
        Me.MenuImages.Images.SetKeyName(5, "SD.png")
        Me.MenuImages.Images.SetKeyName(6, "Flame.png")
        Me.MenuImages.Images.SetKeyName(7, "ActTalk.png")
        Me.MenuImages.Images.SetKeyName(8, "ObsTalk.png")
        Me.MenuImages.Images.SetKeyName(9, "ActJob.png")
        Me.MenuImages.Images.SetKeyName(10, "ObsJob.png")
        Me.MenuImages.Images.SetKeyName(11, "Telvivik.png")
        Me.MenuImages.Images.SetKeyName(12, "NotTelvivik.png")
        Me.MenuImages.Images.SetKeyName(13, "Opened.png")
        Me.MenuImages.Images.SetKeyName(14, "Closed.png")
        Me.MenuImages.Images.SetKeyName(15, "Group.png")
        '
        'L1
        '
        Me.L1.AllowUserToAddRows = False
        Me.L1.AllowUserToDeleteRows = False
        Me.L1.AllowUserToOrderColumns = True
        Me.L1.AllowUserToResizeColumns = False
        Me.L1.AllowUserToResizeRows = False
        Me.L1.BackgroundColor = System.Drawing.Color.White
        Me.L1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.L1.CausesValidation = False
        Me.L1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.L1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.L1.ColumnHeadersVisible = False
        Me.L1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.L1_F_ID, Me.L1_NEXT_FORM, Me.L1_IMG, Me.L1_FMT1, Me.L1_FMT2, Me.L1_FMT3, Me.L1_FMT4})
        Me.L1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.L1.Location = New System.Drawing.Point(287, 97)
        Me.L1.Margin = New System.Windows.Forms.Padding(4)
        Me.L1.Name = "L1"
        Me.L1.ReadOnly = True
        Me.L1.RowHeadersVisible = False
        Me.L1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.L1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L1.Size = New System.Drawing.Size(893, 711)
        Me.L1.TabIndex = 7
        '
        'L1_F_ID
        '
        Me.L1_F_ID.HeaderText = "F_ID"
        Me.L1_F_ID.MinimumWidth = 6
        Me.L1_F_ID.Name = "L1_F_ID"
        Me.L1_F_ID.ReadOnly = True
        Me.L1_F_ID.Visible = False
        Me.L1_F_ID.Width = 125
        '
        'L1_NEXT_FORM
        '
        Me.L1_NEXT_FORM.HeaderText = "NEXT_FORM"
        Me.L1_NEXT_FORM.MinimumWidth = 6
        Me.L1_NEXT_FORM.Name = "L1_NEXT_FORM"
        Me.L1_NEXT_FORM.ReadOnly = True
        Me.L1_NEXT_FORM.Visible = False
        Me.L1_NEXT_FORM.Width = 125
        '
        'L1_IMG
        '
        Me.L1_IMG.HeaderText = "IMG"
        Me.L1_IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.L1_IMG.MinimumWidth = 6
        Me.L1_IMG.Name = "L1_IMG"
        Me.L1_IMG.ReadOnly = True
        Me.L1_IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.L1_IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L1_IMG.Width = 30
        '
        'L1_FMT1
        '
        Me.L1_FMT1.HeaderText = "FMT1"
        Me.L1_FMT1.MinimumWidth = 6
        Me.L1_FMT1.Name = "L1_FMT1"
        Me.L1_FMT1.ReadOnly = True
        Me.L1_FMT1.Width = 125
        '
        'L1_FMT2
        '
        Me.L1_FMT2.HeaderText = "FMT2"
        Me.L1_FMT2.MinimumWidth = 6
        Me.L1_FMT2.Name = "L1_FMT2"
        Me.L1_FMT2.ReadOnly = True
        Me.L1_FMT2.Width = 150
        '
        'L1_FMT3
        '
        Me.L1_FMT3.HeaderText = "FMT3"
        Me.L1_FMT3.MinimumWidth = 6
        Me.L1_FMT3.Name = "L1_FMT3"
        Me.L1_FMT3.ReadOnly = True
        Me.L1_FMT3.Width = 125
        '
        'L1_FMT4
        '
        Me.L1_FMT4.HeaderText = "FMT4"
        Me.L1_FMT4.MinimumWidth = 6
        Me.L1_FMT4.Name = "L1_FMT4"
        Me.L1_FMT4.ReadOnly = True
        Me.L1_FMT4.Width = 125
        '
        'TopPanel
        '
        Me.TopPanel.Controls.Add(Me.ClearSearchB)
        Me.TopPanel.Controls.Add(Me.LnameFiltLab)
        Me.TopPanel.Controls.Add(Me.LNameSearch)
        Me.TopPanel.Controls.Add(Me.UserInfoLab)
        Me.TopPanel.Controls.Add(Me.Label4)
        Me.TopPanel.Controls.Add(Me.UserInfoB)
        Me.TopPanel.Controls.Add(Me.WeekendLockB)
        Me.TopPanel.Controls.Add(Me.NewSecurityB)
        Me.TopPanel.Controls.Add(Me.LockStateB)
        Me.TopPanel.Controls.Add(Me.NewJobAsignmentB)
        Me.TopPanel.Controls.Add(Me.NewTalkAsignmentB)
        Me.TopPanel.Controls.Add(Me.NewParishB)
        Me.TopPanel.Controls.Add(Me.NewJobB)
        Me.TopPanel.Controls.Add(Me.NewTalkB)
        Me.TopPanel.Controls.Add(Me.NewPersonB)
        Me.TopPanel.Controls.Add(Me.NewWeekendB)
        Me.TopPanel.Controls.Add(Me.ExitB)
        Me.TopPanel.Location = New System.Drawing.Point(1, 0)
        Me.TopPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(1179, 47)
        Me.TopPanel.TabIndex = 8
        '
        'UserInfoLab
        '
        Me.UserInfoLab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserInfoLab.Location = New System.Drawing.Point(921, 23)
        Me.UserInfoLab.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UserInfoLab.Name = "UserInfoLab"
        Me.UserInfoLab.Size = New System.Drawing.Size(131, 20)
        Me.UserInfoLab.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(921, 7)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Logged in as:"
        '
        'UserInfoB
        '
        Me.UserInfoB.Image = CType(resources.GetObject("UserInfoB.Image"), System.Drawing.Image)
        Me.UserInfoB.Location = New System.Drawing.Point(1079, 2)
        Me.UserInfoB.Margin = New System.Windows.Forms.Padding(4)
        Me.UserInfoB.Name = "UserInfoB"
        Me.UserInfoB.Size = New System.Drawing.Size(45, 42)
        Me.UserInfoB.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.UserInfoB, "View / Change your profile settings.")
        Me.UserInfoB.UseVisualStyleBackColor = True
        '
        'WeekendLockB
        '
        Me.WeekendLockB.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.WeekendLockB.Image = My.Resources.Resources.Weunlock
        Me.WeekendLockB.Location = New System.Drawing.Point(4, 2)
        Me.WeekendLockB.Margin = New System.Windows.Forms.Padding(4)
        Me.WeekendLockB.Name = "WeekendLockB"
        Me.WeekendLockB.Size = New System.Drawing.Size(45, 42)
        Me.WeekendLockB.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.WeekendLockB, "(Green) Weekend lock is available to Rector or Setup authorized persons")
        Me.WeekendLockB.UseVisualStyleBackColor = True
        '
        'NewSecurityB
        '
        Me.NewSecurityB.Image = My.Resources.Resources.Group_Ico
        Me.NewSecurityB.Location = New System.Drawing.Point(603, 2)
        Me.NewSecurityB.Margin = New System.Windows.Forms.Padding(4)
        Me.NewSecurityB.Name = "NewSecurityB"
        Me.NewSecurityB.Size = New System.Drawing.Size(45, 42)
        Me.NewSecurityB.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.NewSecurityB, "Create New Security Group for Access Level Control")
        Me.NewSecurityB.UseVisualStyleBackColor = True
        '
        'LockStateB
        '
        Me.LockStateB.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LockStateB.Image = My.Resources.Resources.GreenLock
        Me.LockStateB.Location = New System.Drawing.Point(55, 2)
        Me.LockStateB.Margin = New System.Windows.Forms.Padding(4)
        Me.LockStateB.Name = "LockStateB"
        Me.LockStateB.Size = New System.Drawing.Size(45, 42)
        Me.LockStateB.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.LockStateB, "(Green) Database is unlocked and available for edit")
        Me.LockStateB.UseVisualStyleBackColor = True
        '
        'NewJobAsignmentB
        '
        Me.NewJobAsignmentB.Image = CType(resources.GetObject("NewJobAsignmentB.Image"), System.Drawing.Image)
        Me.NewJobAsignmentB.Location = New System.Drawing.Point(557, 2)
        Me.NewJobAsignmentB.Margin = New System.Windows.Forms.Padding(4)
        Me.NewJobAsignmentB.Name = "NewJobAsignmentB"
        Me.NewJobAsignmentB.Size = New System.Drawing.Size(45, 42)
        Me.NewJobAsignmentB.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.NewJobAsignmentB, "Create New Weekend Position Assignment")
        Me.NewJobAsignmentB.UseVisualStyleBackColor = True
        '
        'NewTalkAsignmentB
        '
        Me.NewTalkAsignmentB.Image = CType(resources.GetObject("NewTalkAsignmentB.Image"), System.Drawing.Image)
        Me.NewTalkAsignmentB.Location = New System.Drawing.Point(512, 2)
        Me.NewTalkAsignmentB.Margin = New System.Windows.Forms.Padding(4)
        Me.NewTalkAsignmentB.Name = "NewTalkAsignmentB"
        Me.NewTalkAsignmentB.Size = New System.Drawing.Size(45, 42)
        Me.NewTalkAsignmentB.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.NewTalkAsignmentB, "Create New Weekend Talk Assignment")
        Me.NewTalkAsignmentB.UseVisualStyleBackColor = True
        '
        'NewParishB
        '
        Me.NewParishB.Image = CType(resources.GetObject("NewParishB.Image"), System.Drawing.Image)
        Me.NewParishB.Location = New System.Drawing.Point(467, 2)
        Me.NewParishB.Margin = New System.Windows.Forms.Padding(4)
        Me.NewParishB.Name = "NewParishB"
        Me.NewParishB.Size = New System.Drawing.Size(45, 42)
        Me.NewParishB.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.NewParishB, "Create New Parish Record")
        Me.NewParishB.UseVisualStyleBackColor = True
        '
        'NewJobB
        '
        Me.NewJobB.Image = My.Resources.Resources.NewJob
        Me.NewJobB.Location = New System.Drawing.Point(421, 2)
        Me.NewJobB.Margin = New System.Windows.Forms.Padding(4)
        Me.NewJobB.Name = "NewJobB"
        Me.NewJobB.Size = New System.Drawing.Size(45, 42)
        Me.NewJobB.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.NewJobB, "Create New Job Position")
        Me.NewJobB.UseVisualStyleBackColor = True
        '
        'NewTalkB
        '
        Me.NewTalkB.Image = CType(resources.GetObject("NewTalkB.Image"), System.Drawing.Image)
        Me.NewTalkB.Location = New System.Drawing.Point(376, 2)
        Me.NewTalkB.Margin = New System.Windows.Forms.Padding(4)
        Me.NewTalkB.Name = "NewTalkB"
        Me.NewTalkB.Size = New System.Drawing.Size(45, 42)
        Me.NewTalkB.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.NewTalkB, "Create New Talk Record")
        Me.NewTalkB.UseVisualStyleBackColor = True
        '
        'NewPersonB
        '
        Me.NewPersonB.Image = My.Resources.Resources.NewPeop
        Me.NewPersonB.Location = New System.Drawing.Point(331, 2)
        Me.NewPersonB.Margin = New System.Windows.Forms.Padding(4)
        Me.NewPersonB.Name = "NewPersonB"
        Me.NewPersonB.Size = New System.Drawing.Size(45, 42)
        Me.NewPersonB.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.NewPersonB, "Create New Person Record")
        Me.NewPersonB.UseVisualStyleBackColor = True
        '
        'NewWeekendB
        '
        Me.NewWeekendB.Image = My.Resources.Resources.NewWknd
        Me.NewWeekendB.Location = New System.Drawing.Point(285, 2)
        Me.NewWeekendB.Margin = New System.Windows.Forms.Padding(4)
        Me.NewWeekendB.Name = "NewWeekendB"
        Me.NewWeekendB.Size = New System.Drawing.Size(45, 42)
        Me.NewWeekendB.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.NewWeekendB, "Create New Weekend Record")
        Me.NewWeekendB.UseVisualStyleBackColor = True
        '
        'ExitB
        '
        Me.ExitB.Image = My.Resources.Resources.ExitImg
        Me.ExitB.Location = New System.Drawing.Point(1129, 2)
        Me.ExitB.Margin = New System.Windows.Forms.Padding(4)
        Me.ExitB.Name = "ExitB"
        Me.ExitB.Size = New System.Drawing.Size(45, 42)
        Me.ExitB.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ExitB, "Exit / Quit the program")
        Me.ExitB.UseVisualStyleBackColor = True
        '
        'MidPanel1
        '
        Me.MidPanel1.Controls.Add(Me.Label1)
        Me.MidPanel1.Location = New System.Drawing.Point(1, 47)
        Me.MidPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.MidPanel1.Name = "MidPanel1"
        Me.MidPanel1.Size = New System.Drawing.Size(284, 25)
        Me.MidPanel1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Object Folder(s)"
        '
        'BotPanel1
        '
        Me.BotPanel1.Controls.Add(Me.Label2)
        Me.BotPanel1.Location = New System.Drawing.Point(1, 71)
        Me.BotPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.BotPanel1.Name = "BotPanel1"
        Me.BotPanel1.Size = New System.Drawing.Size(284, 25)
        Me.BotPanel1.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Fenvorix Objects ..."
        '
        'HD1
        '
        Me.HD1.Controls.Add(Me.HLB1)
        Me.HD1.Location = New System.Drawing.Point(287, 71)
        Me.HD1.Margin = New System.Windows.Forms.Padding(4)
        Me.HD1.Name = "HD1"
        Me.HD1.Size = New System.Drawing.Size(83, 25)
        Me.HD1.TabIndex = 15
        '
        'HLB1
        '
        Me.HLB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HLB1.Location = New System.Drawing.Point(12, 6)
        Me.HLB1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HLB1.Name = "HLB1"
        Me.HLB1.Size = New System.Drawing.Size(64, 16)
        Me.HLB1.TabIndex = 0
        Me.HLB1.Text = "Label1"
        '
        'MidPanel2
        '
        Me.MidPanel2.Controls.Add(Me.InfoLab)
        Me.MidPanel2.Controls.Add(Me.Panel2)
        Me.MidPanel2.Location = New System.Drawing.Point(287, 47)
        Me.MidPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.MidPanel2.Name = "MidPanel2"
        Me.MidPanel2.Size = New System.Drawing.Size(893, 25)
        Me.MidPanel2.TabIndex = 14
        '
        'InfoLab
        '
        Me.InfoLab.AutoSize = True
        Me.InfoLab.Location = New System.Drawing.Point(24, 5)
        Me.InfoLab.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.InfoLab.Name = "InfoLab"
        Me.InfoLab.Size = New System.Drawing.Size(51, 17)
        Me.InfoLab.TabIndex = 18
        Me.InfoLab.Text = "Label1"
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(443, 25)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(213, 25)
        Me.Panel2.TabIndex = 17
        '
        'HD2
        '
        Me.HD2.Controls.Add(Me.HLB2)
        Me.HD2.Location = New System.Drawing.Point(377, 71)
        Me.HD2.Margin = New System.Windows.Forms.Padding(4)
        Me.HD2.Name = "HD2"
        Me.HD2.Size = New System.Drawing.Size(83, 25)
        Me.HD2.TabIndex = 16
        '
        'HLB2
        '
        Me.HLB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HLB2.Location = New System.Drawing.Point(15, 6)
        Me.HLB2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HLB2.Name = "HLB2"
        Me.HLB2.Size = New System.Drawing.Size(56, 16)
        Me.HLB2.TabIndex = 0
        Me.HLB2.Text = "Label2"
        '
        'HD3
        '
        Me.HD3.Controls.Add(Me.HLB3)
        Me.HD3.Location = New System.Drawing.Point(468, 71)
        Me.HD3.Margin = New System.Windows.Forms.Padding(4)
        Me.HD3.Name = "HD3"
        Me.HD3.Size = New System.Drawing.Size(83, 25)
        Me.HD3.TabIndex = 17
        '
        'HLB3
        '
        Me.HLB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HLB3.Location = New System.Drawing.Point(16, 5)
        Me.HLB3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HLB3.Name = "HLB3"
        Me.HLB3.Size = New System.Drawing.Size(57, 16)
        Me.HLB3.TabIndex = 0
        Me.HLB3.Text = "Label3"
        '
        'HD4
        '
        Me.HD4.Controls.Add(Me.HLB4)
        Me.HD4.Location = New System.Drawing.Point(559, 71)
        Me.HD4.Margin = New System.Windows.Forms.Padding(4)
        Me.HD4.Name = "HD4"
        Me.HD4.Size = New System.Drawing.Size(83, 25)
        Me.HD4.TabIndex = 18
        '
        'HLB4
        '
        Me.HLB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HLB4.Location = New System.Drawing.Point(15, 5)
        Me.HLB4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HLB4.Name = "HLB4"
        Me.HLB4.Size = New System.Drawing.Size(48, 16)
        Me.HLB4.TabIndex = 0
        Me.HLB4.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(29, 751)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 22)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Telvivik Diocese"
        '
        'RevLab
        '
        Me.RevLab.AutoSize = True
        Me.RevLab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RevLab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RevLab.Location = New System.Drawing.Point(29, 772)
        Me.RevLab.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RevLab.Name = "RevLab"
        Me.RevLab.Size = New System.Drawing.Size(77, 17)
        Me.RevLab.TabIndex = 21
        Me.RevLab.Text = "Rev. 0.001"
        '
        'HelpLab
        '
        Me.HelpLab.Location = New System.Drawing.Point(29, 816)
        Me.HelpLab.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HelpLab.Name = "HelpLab"
        Me.HelpLab.Size = New System.Drawing.Size(1119, 16)
        Me.HelpLab.TabIndex = 22
        Me.HelpLab.Text = "Label5"
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.FenvorixRooster
        Me.PictureBox1.InitialImage = My.Resources.Resources.Fenvorix
        Me.PictureBox1.Location = New System.Drawing.Point(48, 615)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(168, 132)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'LNameSearch
        '
        Me.LNameSearch.Location = New System.Drawing.Point(696, 19)
        Me.LNameSearch.Name = "LNameSearch"
        Me.LNameSearch.Size = New System.Drawing.Size(152, 22)
        Me.LNameSearch.TabIndex = 14
        '
        'FilterTimer
        '
        '
        'LnameFiltLab
        '
        Me.LnameFiltLab.AutoSize = True
        Me.LnameFiltLab.Location = New System.Drawing.Point(695, 2)
        Me.LnameFiltLab.Name = "LnameFiltLab"
        Me.LnameFiltLab.Size = New System.Drawing.Size(111, 17)
        Me.LnameFiltLab.TabIndex = 15
        Me.LnameFiltLab.Text = "Last Name Filter"
        '
        'ClearSearchB
        '
        Me.ClearSearchB.Location = New System.Drawing.Point(851, 18)
        Me.ClearSearchB.Name = "ClearSearchB"
        Me.ClearSearchB.Size = New System.Drawing.Size(30, 24)
        Me.ClearSearchB.TabIndex = 16
        Me.ClearSearchB.Text = "X"
        Me.ClearSearchB.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ClearSearchB.UseVisualStyleBackColor = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1187, 843)
        Me.Controls.Add(Me.HelpLab)
        Me.Controls.Add(Me.RevLab)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.HD4)
        Me.Controls.Add(Me.HD3)
        Me.Controls.Add(Me.HD2)
        Me.Controls.Add(Me.HD1)
        Me.Controls.Add(Me.MidPanel2)
        Me.Controls.Add(Me.BotPanel1)
        Me.Controls.Add(Me.MidPanel1)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.MenuTree)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Main"
        Me.Text = "Main"
        CType(Me.L1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopPanel.ResumeLayout(False)
        Me.TopPanel.PerformLayout()
        Me.MidPanel1.ResumeLayout(False)
        Me.MidPanel1.PerformLayout()
        Me.BotPanel1.ResumeLayout(False)
        Me.BotPanel1.PerformLayout()
        Me.HD1.ResumeLayout(False)
        Me.MidPanel2.ResumeLayout(False)
        Me.MidPanel2.PerformLayout()
        Me.HD2.ResumeLayout(False)
        Me.HD3.ResumeLayout(False)
        Me.HD4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuTree As TreeView
    Friend WithEvents MenuImages As ImageList
    Friend WithEvents L1 As DataGridView
    Friend WithEvents TopPanel As Panel
    Friend WithEvents ExitB As Button
    Friend WithEvents MidPanel1 As Panel
    Friend WithEvents BotPanel1 As Panel
    Friend WithEvents HD1 As Panel
    Friend WithEvents MidPanel2 As Panel
    Friend WithEvents NewWeekendB As Button
    Friend WithEvents NewPersonB As Button
    Friend WithEvents NewTalkB As Button
    Friend WithEvents NewParishB As Button
    Friend WithEvents NewJobB As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents HLB1 As Label
    Friend WithEvents HD2 As Panel
    Friend WithEvents HLB2 As Label
    Friend WithEvents HD3 As Panel
    Friend WithEvents HLB3 As Label
    Friend WithEvents HD4 As Panel
    Friend WithEvents HLB4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents InfoLab As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents RevLab As Label
    Friend WithEvents NewJobAsignmentB As Button
    Friend WithEvents NewTalkAsignmentB As Button
    Friend WithEvents HelpLab As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents L1_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L1_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L1_IMG As DataGridViewImageColumn
    Friend WithEvents L1_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT3 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT4 As DataGridViewTextBoxColumn
    Friend WithEvents LockStateB As Button
    Friend WithEvents NewSecurityB As Button
    Friend WithEvents WeekendLockB As Button
    Friend WithEvents UserInfoB As Button
    Friend WithEvents UserInfoLab As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents LNameSearch As TextBox
    Friend WithEvents FilterTimer As Timer
    Friend WithEvents ClearSearchB As Button
    Friend WithEvents LnameFiltLab As Label
End Class
