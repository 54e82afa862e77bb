<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EditGroup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.COpt8 = New System.Windows.Forms.CheckBox()
        Me.COpt10 = New System.Windows.Forms.CheckBox()
        Me.COpt9 = New System.Windows.Forms.CheckBox()
        Me.COpt7 = New System.Windows.Forms.CheckBox()
        Me.COpt6 = New System.Windows.Forms.CheckBox()
        Me.COpt5 = New System.Windows.Forms.CheckBox()
        Me.COpt4 = New System.Windows.Forms.CheckBox()
        Me.COpt3 = New System.Windows.Forms.CheckBox()
        Me.COpt2 = New System.Windows.Forms.CheckBox()
        Me.COpt1 = New System.Windows.Forms.CheckBox()
        Me.COpt0 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EnabledG = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupDesc = New System.Windows.Forms.TextBox()
        Me.UAHead1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShowName = New System.Windows.Forms.Label()
        Me.GroupName = New System.Windows.Forms.TextBox()
        Me.UAHead2 = New System.Windows.Forms.PictureBox()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.JoinGroupB = New System.Windows.Forms.Button()
        Me.AddMemberB = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.L2 = New System.Windows.Forms.DataGridView()
        Me.L2_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L2_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_FMT3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.L1 = New System.Windows.Forms.DataGridView()
        Me.L1_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L1_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.EditB = New System.Windows.Forms.Button()
        Me.OkB = New System.Windows.Forms.Button()
        Me.CancelB = New System.Windows.Forms.Button()
        Me.ApplyB = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UAHead2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab2.SuspendLayout()
        CType(Me.L2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Controls.Add(Me.Tab2)
        Me.TabControl1.Location = New System.Drawing.Point(3, -2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(405, 467)
        Me.TabControl1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.COpt8)
        Me.Tab1.Controls.Add(Me.COpt10)
        Me.Tab1.Controls.Add(Me.COpt9)
        Me.Tab1.Controls.Add(Me.COpt7)
        Me.Tab1.Controls.Add(Me.COpt6)
        Me.Tab1.Controls.Add(Me.COpt5)
        Me.Tab1.Controls.Add(Me.COpt4)
        Me.Tab1.Controls.Add(Me.COpt3)
        Me.Tab1.Controls.Add(Me.COpt2)
        Me.Tab1.Controls.Add(Me.COpt1)
        Me.Tab1.Controls.Add(Me.COpt0)
        Me.Tab1.Controls.Add(Me.Label3)
        Me.Tab1.Controls.Add(Me.Label1)
        Me.Tab1.Controls.Add(Me.EnabledG)
        Me.Tab1.Controls.Add(Me.Label13)
        Me.Tab1.Controls.Add(Me.GroupDesc)
        Me.Tab1.Controls.Add(Me.UAHead1)
        Me.Tab1.Controls.Add(Me.Label8)
        Me.Tab1.Controls.Add(Me.Label2)
        Me.Tab1.Controls.Add(Me.ShowName)
        Me.Tab1.Controls.Add(Me.GroupName)
        Me.Tab1.Controls.Add(Me.UAHead2)
        Me.Tab1.Location = New System.Drawing.Point(4, 22)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1.Size = New System.Drawing.Size(397, 441)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'COpt8
        '
        Me.COpt8.AutoSize = True
        Me.COpt8.Location = New System.Drawing.Point(209, 343)
        Me.COpt8.Name = "COpt8"
        Me.COpt8.Size = New System.Drawing.Size(113, 17)
        Me.COpt8.TabIndex = 45
        Me.COpt8.Text = "Database Security"
        Me.COpt8.UseVisualStyleBackColor = True
        '
        'COpt10
        '
        Me.COpt10.AutoSize = True
        Me.COpt10.Location = New System.Drawing.Point(209, 389)
        Me.COpt10.Name = "COpt10"
        Me.COpt10.Size = New System.Drawing.Size(75, 17)
        Me.COpt10.TabIndex = 44
        Me.COpt10.Text = "All Access"
        Me.COpt10.UseVisualStyleBackColor = True
        '
        'COpt9
        '
        Me.COpt9.AutoSize = True
        Me.COpt9.Location = New System.Drawing.Point(209, 366)
        Me.COpt9.Name = "COpt9"
        Me.COpt9.Size = New System.Drawing.Size(126, 17)
        Me.COpt9.TabIndex = 43
        Me.COpt9.Text = "Design Level Access"
        Me.COpt9.UseVisualStyleBackColor = True
        '
        'COpt7
        '
        Me.COpt7.AutoSize = True
        Me.COpt7.Location = New System.Drawing.Point(209, 319)
        Me.COpt7.Name = "COpt7"
        Me.COpt7.Size = New System.Drawing.Size(104, 17)
        Me.COpt7.TabIndex = 42
        Me.COpt7.Text = "Database Admin"
        Me.COpt7.UseVisualStyleBackColor = True
        '
        'COpt6
        '
        Me.COpt6.AutoSize = True
        Me.COpt6.Location = New System.Drawing.Point(209, 296)
        Me.COpt6.Name = "COpt6"
        Me.COpt6.Size = New System.Drawing.Size(144, 17)
        Me.COpt6.TabIndex = 41
        Me.COpt6.Text = "Secretariat Level Access"
        Me.COpt6.UseVisualStyleBackColor = True
        '
        'COpt5
        '
        Me.COpt5.AutoSize = True
        Me.COpt5.Location = New System.Drawing.Point(209, 273)
        Me.COpt5.Name = "COpt5"
        Me.COpt5.Size = New System.Drawing.Size(121, 17)
        Me.COpt5.TabIndex = 40
        Me.COpt5.Text = "Setup Level Access"
        Me.COpt5.UseVisualStyleBackColor = True
        '
        'COpt4
        '
        Me.COpt4.AutoSize = True
        Me.COpt4.Location = New System.Drawing.Point(24, 366)
        Me.COpt4.Name = "COpt4"
        Me.COpt4.Size = New System.Drawing.Size(168, 17)
        Me.COpt4.TabIndex = 39
        Me.COpt4.Text = "Rector/Rectora Level Access"
        Me.COpt4.UseVisualStyleBackColor = True
        '
        'COpt3
        '
        Me.COpt3.AutoSize = True
        Me.COpt3.Location = New System.Drawing.Point(24, 343)
        Me.COpt3.Name = "COpt3"
        Me.COpt3.Size = New System.Drawing.Size(83, 17)
        Me.COpt3.TabIndex = 38
        Me.COpt3.Text = "Delete Data"
        Me.COpt3.UseVisualStyleBackColor = True
        '
        'COpt2
        '
        Me.COpt2.AutoSize = True
        Me.COpt2.Location = New System.Drawing.Point(24, 319)
        Me.COpt2.Name = "COpt2"
        Me.COpt2.Size = New System.Drawing.Size(83, 17)
        Me.COpt2.TabIndex = 37
        Me.COpt2.Text = "Data Modify"
        Me.COpt2.UseVisualStyleBackColor = True
        '
        'COpt1
        '
        Me.COpt1.AutoSize = True
        Me.COpt1.Location = New System.Drawing.Point(24, 296)
        Me.COpt1.Name = "COpt1"
        Me.COpt1.Size = New System.Drawing.Size(77, 17)
        Me.COpt1.TabIndex = 36
        Me.COpt1.Text = "Data Write"
        Me.COpt1.UseVisualStyleBackColor = True
        '
        'COpt0
        '
        Me.COpt0.AutoSize = True
        Me.COpt0.Location = New System.Drawing.Point(24, 273)
        Me.COpt0.Name = "COpt0"
        Me.COpt0.Size = New System.Drawing.Size(78, 17)
        Me.COpt0.TabIndex = 35
        Me.COpt0.Text = "Data Read"
        Me.COpt0.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 238)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Authorization Rights"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(34, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(350, 2)
        Me.Label1.TabIndex = 33
        '
        'EnabledG
        '
        Me.EnabledG.AutoSize = True
        Me.EnabledG.Location = New System.Drawing.Point(300, 13)
        Me.EnabledG.Name = "EnabledG"
        Me.EnabledG.Size = New System.Drawing.Size(65, 17)
        Me.EnabledG.TabIndex = 12
        Me.EnabledG.Text = "Enabled"
        Me.EnabledG.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Description"
        '
        'GroupDesc
        '
        Me.GroupDesc.Location = New System.Drawing.Point(15, 143)
        Me.GroupDesc.Multiline = True
        Me.GroupDesc.Name = "GroupDesc"
        Me.GroupDesc.Size = New System.Drawing.Size(360, 47)
        Me.GroupDesc.TabIndex = 11
        '
        'UAHead1
        '
        Me.UAHead1.Image = My.Resources.Resources.Group
        Me.UAHead1.Location = New System.Drawing.Point(9, 6)
        Me.UAHead1.Name = "UAHead1"
        Me.UAHead1.Size = New System.Drawing.Size(49, 51)
        Me.UAHead1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead1.TabIndex = 28
        Me.UAHead1.TabStop = False
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(34, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(350, 2)
        Me.Label8.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Group Name"
        '
        'ShowName
        '
        Me.ShowName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowName.Location = New System.Drawing.Point(72, 33)
        Me.ShowName.Name = "ShowName"
        Me.ShowName.Size = New System.Drawing.Size(303, 21)
        Me.ShowName.TabIndex = 2
        Me.ShowName.Text = "Label1"
        '
        'GroupName
        '
        Me.GroupName.Location = New System.Drawing.Point(79, 75)
        Me.GroupName.Name = "GroupName"
        Me.GroupName.Size = New System.Drawing.Size(296, 20)
        Me.GroupName.TabIndex = 0
        '
        'UAHead2
        '
        Me.UAHead2.Image = My.Resources.Resources.Woman
        Me.UAHead2.Location = New System.Drawing.Point(9, 6)
        Me.UAHead2.Name = "UAHead2"
        Me.UAHead2.Size = New System.Drawing.Size(49, 51)
        Me.UAHead2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead2.TabIndex = 29
        Me.UAHead2.TabStop = False
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.JoinGroupB)
        Me.Tab2.Controls.Add(Me.AddMemberB)
        Me.Tab2.Controls.Add(Me.Label18)
        Me.Tab2.Controls.Add(Me.Label17)
        Me.Tab2.Controls.Add(Me.L2)
        Me.Tab2.Controls.Add(Me.Label16)
        Me.Tab2.Controls.Add(Me.Label15)
        Me.Tab2.Controls.Add(Me.L1)
        Me.Tab2.Location = New System.Drawing.Point(4, 22)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab2.Size = New System.Drawing.Size(397, 441)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "Members / Member of"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'JoinGroupB
        '
        Me.JoinGroupB.Location = New System.Drawing.Point(346, 239)
        Me.JoinGroupB.Name = "JoinGroupB"
        Me.JoinGroupB.Size = New System.Drawing.Size(41, 21)
        Me.JoinGroupB.TabIndex = 23
        Me.JoinGroupB.Text = "Join"
        Me.JoinGroupB.UseVisualStyleBackColor = True
        '
        'AddMemberB
        '
        Me.AddMemberB.Location = New System.Drawing.Point(346, 21)
        Me.AddMemberB.Name = "AddMemberB"
        Me.AddMemberB.Size = New System.Drawing.Size(41, 21)
        Me.AddMemberB.TabIndex = 22
        Me.AddMemberB.Text = "Add"
        Me.AddMemberB.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(35, 247)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(310, 14)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Name                                     Description"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(5, 228)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(174, 18)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Member of"
        '
        'L2
        '
        Me.L2.AllowUserToAddRows = False
        Me.L2.AllowUserToDeleteRows = False
        Me.L2.AllowUserToResizeColumns = False
        Me.L2.AllowUserToResizeRows = False
        Me.L2.BackgroundColor = System.Drawing.Color.White
        Me.L2.CausesValidation = False
        Me.L2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.L2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.L2.ColumnHeadersVisible = False
        Me.L2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.L2_F_ID, Me.L2_NEXT_FORM, Me.L2_IMG, Me.L2_FMT1, Me.L2_FMT2, Me.L2_FMT3})
        Me.L2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.L2.Location = New System.Drawing.Point(6, 261)
        Me.L2.Name = "L2"
        Me.L2.ReadOnly = True
        Me.L2.RowHeadersVisible = False
        Me.L2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L2.Size = New System.Drawing.Size(381, 176)
        Me.L2.TabIndex = 7
        '
        'L2_F_ID
        '
        Me.L2_F_ID.HeaderText = "F_ID"
        Me.L2_F_ID.Name = "L2_F_ID"
        Me.L2_F_ID.ReadOnly = True
        Me.L2_F_ID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.L2_F_ID.Visible = False
        '
        'L2_NEXT_FORM
        '
        Me.L2_NEXT_FORM.HeaderText = "NEXT_FORM"
        Me.L2_NEXT_FORM.Name = "L2_NEXT_FORM"
        Me.L2_NEXT_FORM.ReadOnly = True
        Me.L2_NEXT_FORM.Visible = False
        '
        'L2_IMG
        '
        Me.L2_IMG.HeaderText = "IMG"
        Me.L2_IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.L2_IMG.Name = "L2_IMG"
        Me.L2_IMG.ReadOnly = True
        Me.L2_IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.L2_IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L2_IMG.Width = 30
        '
        'L2_FMT1
        '
        Me.L2_FMT1.HeaderText = "FMT1"
        Me.L2_FMT1.Name = "L2_FMT1"
        Me.L2_FMT1.ReadOnly = True
        Me.L2_FMT1.Width = 155
        '
        'L2_FMT2
        '
        Me.L2_FMT2.HeaderText = "FMT2"
        Me.L2_FMT2.Name = "L2_FMT2"
        Me.L2_FMT2.ReadOnly = True
        Me.L2_FMT2.Width = 170
        '
        'L2_FMT3
        '
        Me.L2_FMT3.HeaderText = "FMT3"
        Me.L2_FMT3.Name = "L2_FMT3"
        Me.L2_FMT3.ReadOnly = True
        Me.L2_FMT3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.L2_FMT3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L2_FMT3.Text = "X"
        Me.L2_FMT3.UseColumnTextForButtonValue = True
        Me.L2_FMT3.Width = 25
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(35, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(310, 14)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Name                                   Type (User / Group)"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(6, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(174, 18)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Members (of this group)"
        '
        'L1
        '
        Me.L1.AllowUserToAddRows = False
        Me.L1.AllowUserToDeleteRows = False
        Me.L1.AllowUserToResizeColumns = False
        Me.L1.AllowUserToResizeRows = False
        Me.L1.BackgroundColor = System.Drawing.Color.White
        Me.L1.CausesValidation = False
        Me.L1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.L1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.L1.ColumnHeadersVisible = False
        Me.L1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.L1_F_ID, Me.L1_NEXT_FORM, Me.L1_IMG, Me.L1_FMT1, Me.L1_FMT2, Me.L1_FMT3})
        Me.L1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.L1.Location = New System.Drawing.Point(6, 43)
        Me.L1.Name = "L1"
        Me.L1.ReadOnly = True
        Me.L1.RowHeadersVisible = False
        Me.L1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L1.Size = New System.Drawing.Size(381, 178)
        Me.L1.TabIndex = 4
        '
        'L1_F_ID
        '
        Me.L1_F_ID.HeaderText = "F_ID"
        Me.L1_F_ID.Name = "L1_F_ID"
        Me.L1_F_ID.ReadOnly = True
        Me.L1_F_ID.Visible = False
        '
        'L1_NEXT_FORM
        '
        Me.L1_NEXT_FORM.HeaderText = "NEXT_FORM"
        Me.L1_NEXT_FORM.Name = "L1_NEXT_FORM"
        Me.L1_NEXT_FORM.ReadOnly = True
        Me.L1_NEXT_FORM.Visible = False
        '
        'L1_IMG
        '
        Me.L1_IMG.HeaderText = "IMG"
        Me.L1_IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.L1_IMG.Name = "L1_IMG"
        Me.L1_IMG.ReadOnly = True
        Me.L1_IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.L1_IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L1_IMG.Width = 30
        '
        'L1_FMT1
        '
        Me.L1_FMT1.HeaderText = "FMT1"
        Me.L1_FMT1.Name = "L1_FMT1"
        Me.L1_FMT1.ReadOnly = True
        Me.L1_FMT1.Width = 155
        '
        'L1_FMT2
        '
        Me.L1_FMT2.HeaderText = "FMT2"
        Me.L1_FMT2.Name = "L1_FMT2"
        Me.L1_FMT2.ReadOnly = True
        Me.L1_FMT2.Width = 170
        '
        'L1_FMT3
        '
        Me.L1_FMT3.HeaderText = "FMT3"
        Me.L1_FMT3.Name = "L1_FMT3"
        Me.L1_FMT3.ReadOnly = True
        Me.L1_FMT3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.L1_FMT3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L1_FMT3.Text = "X"
        Me.L1_FMT3.UseColumnTextForButtonValue = True
        Me.L1_FMT3.Width = 25
        '
        'EditB
        '
        Me.EditB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditB.Location = New System.Drawing.Point(65, 471)
        Me.EditB.Name = "EditB"
        Me.EditB.Size = New System.Drawing.Size(75, 23)
        Me.EditB.TabIndex = 3
        Me.EditB.Text = "Edit"
        Me.EditB.UseVisualStyleBackColor = True
        '
        'OkB
        '
        Me.OkB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkB.Location = New System.Drawing.Point(146, 471)
        Me.OkB.Name = "OkB"
        Me.OkB.Size = New System.Drawing.Size(75, 23)
        Me.OkB.TabIndex = 1
        Me.OkB.Text = "Close"
        Me.OkB.UseVisualStyleBackColor = True
        '
        'CancelB
        '
        Me.CancelB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelB.Location = New System.Drawing.Point(228, 471)
        Me.CancelB.Name = "CancelB"
        Me.CancelB.Size = New System.Drawing.Size(75, 23)
        Me.CancelB.TabIndex = 2
        Me.CancelB.Text = "Cancel"
        Me.CancelB.UseVisualStyleBackColor = True
        '
        'ApplyB
        '
        Me.ApplyB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyB.Location = New System.Drawing.Point(309, 471)
        Me.ApplyB.Name = "ApplyB"
        Me.ApplyB.Size = New System.Drawing.Size(75, 23)
        Me.ApplyB.TabIndex = 0
        Me.ApplyB.Text = "Save"
        Me.ApplyB.UseVisualStyleBackColor = True
        '
        'EditGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 500)
        Me.Controls.Add(Me.ApplyB)
        Me.Controls.Add(Me.CancelB)
        Me.Controls.Add(Me.OkB)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "EditGroup"
        Me.Text = "EditGroup"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UAHead2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab2.ResumeLayout(False)
        CType(Me.L2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Tab1 As TabPage
    Friend WithEvents Tab2 As TabPage
    Friend WithEvents ShowName As Label
    Friend WithEvents GroupName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents UAHead1 As PictureBox
    Friend WithEvents UAHead2 As PictureBox
    Friend WithEvents EditB As Button
    Friend WithEvents OkB As Button
    Friend WithEvents CancelB As Button
    Friend WithEvents ApplyB As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents GroupDesc As TextBox
    Friend WithEvents EnabledG As CheckBox
    Friend WithEvents L1 As DataGridView
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents L2 As DataGridView
    Friend WithEvents COpt0 As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents COpt2 As CheckBox
    Friend WithEvents COpt1 As CheckBox
    Friend WithEvents COpt10 As CheckBox
    Friend WithEvents COpt9 As CheckBox
    Friend WithEvents COpt7 As CheckBox
    Friend WithEvents COpt6 As CheckBox
    Friend WithEvents COpt5 As CheckBox
    Friend WithEvents COpt4 As CheckBox
    Friend WithEvents COpt3 As CheckBox
    Friend WithEvents COpt8 As CheckBox
    Friend WithEvents JoinGroupB As Button
    Friend WithEvents AddMemberB As Button
    Friend WithEvents L2_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L2_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L2_IMG As DataGridViewImageColumn
    Friend WithEvents L2_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L2_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L2_FMT3 As DataGridViewButtonColumn
    Friend WithEvents L1_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L1_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L1_IMG As DataGridViewImageColumn
    Friend WithEvents L1_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT3 As DataGridViewButtonColumn
End Class
