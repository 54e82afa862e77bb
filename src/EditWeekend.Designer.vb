<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditWeekend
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.Completed = New System.Windows.Forms.CheckBox()
        Me.DateEnd = New System.Windows.Forms.DateTimePicker()
        Me.DateStart = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.WeekendGender = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Notes = New System.Windows.Forms.TextBox()
        Me.UAHead1 = New System.Windows.Forms.PictureBox()
        Me.LocationID = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WeekendNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Description = New System.Windows.Forms.TextBox()
        Me.ShowName = New System.Windows.Forms.Label()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.AddTalkB = New System.Windows.Forms.Button()
        Me.AddTeamB = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.L2 = New System.Windows.Forms.DataGridView()
        Me.L2_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L2_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.L1 = New System.Windows.Forms.DataGridView()
        Me.L1_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L1_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tab3 = New System.Windows.Forms.TabPage()
        Me.ImportProgress = New System.Windows.Forms.ProgressBar()
        Me.AddTableB = New System.Windows.Forms.Button()
        Me.TALab = New System.Windows.Forms.Label()
        Me.TAHead = New System.Windows.Forms.Label()
        Me.L4 = New System.Windows.Forms.DataGridView()
        Me.L4_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L4_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L4_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L4_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L4_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImportXlB = New System.Windows.Forms.Button()
        Me.AddCandidateB = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.L3 = New System.Windows.Forms.DataGridView()
        Me.ImportLab = New System.Windows.Forms.Label()
        Me.Tab4 = New System.Windows.Forms.TabPage()
        Me.ImportB = New System.Windows.Forms.Button()
        Me.ExportB = New System.Windows.Forms.Button()
        Me.PrintPhotoB = New System.Windows.Forms.Button()
        Me.PhotoOb = New System.Windows.Forms.PictureBox()
        Me.EditB = New System.Windows.Forms.Button()
        Me.OkB = New System.Windows.Forms.Button()
        Me.CancelB = New System.Windows.Forms.Button()
        Me.ApplyB = New System.Windows.Forms.Button()
        Me.PrintA = New System.Drawing.Printing.PrintDocument()
        Me.PrintG = New System.Windows.Forms.PrintDialog()
        Me.L3_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L3_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L3_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L3_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L3_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L3_FMT3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab2.SuspendLayout()
        CType(Me.L2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab3.SuspendLayout()
        CType(Me.L4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.L3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab4.SuspendLayout()
        CType(Me.PhotoOb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Controls.Add(Me.Tab2)
        Me.TabControl1.Controls.Add(Me.Tab3)
        Me.TabControl1.Controls.Add(Me.Tab4)
        Me.TabControl1.Location = New System.Drawing.Point(4, -2)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(540, 575)
        Me.TabControl1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.Completed)
        Me.Tab1.Controls.Add(Me.DateEnd)
        Me.Tab1.Controls.Add(Me.DateStart)
        Me.Tab1.Controls.Add(Me.Label14)
        Me.Tab1.Controls.Add(Me.WeekendGender)
        Me.Tab1.Controls.Add(Me.Label13)
        Me.Tab1.Controls.Add(Me.Notes)
        Me.Tab1.Controls.Add(Me.UAHead1)
        Me.Tab1.Controls.Add(Me.LocationID)
        Me.Tab1.Controls.Add(Me.Label12)
        Me.Tab1.Controls.Add(Me.Label11)
        Me.Tab1.Controls.Add(Me.Label10)
        Me.Tab1.Controls.Add(Me.Label9)
        Me.Tab1.Controls.Add(Me.Label1)
        Me.Tab1.Controls.Add(Me.WeekendNumber)
        Me.Tab1.Controls.Add(Me.Label4)
        Me.Tab1.Controls.Add(Me.Description)
        Me.Tab1.Controls.Add(Me.ShowName)
        Me.Tab1.Location = New System.Drawing.Point(4, 25)
        Me.Tab1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab1.Size = New System.Drawing.Size(532, 546)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'Completed
        '
        Me.Completed.AutoSize = True
        Me.Completed.Location = New System.Drawing.Point(399, 46)
        Me.Completed.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Completed.Name = "Completed"
        Me.Completed.Size = New System.Drawing.Size(97, 21)
        Me.Completed.TabIndex = 38
        Me.Completed.Text = "Completed"
        Me.Completed.UseVisualStyleBackColor = True
        '
        'DateEnd
        '
        Me.DateEnd.Location = New System.Drawing.Point(117, 324)
        Me.DateEnd.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DateEnd.Name = "DateEnd"
        Me.DateEnd.Size = New System.Drawing.Size(381, 22)
        Me.DateEnd.TabIndex = 37
        '
        'DateStart
        '
        Me.DateStart.Location = New System.Drawing.Point(117, 292)
        Me.DateStart.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DateStart.Name = "DateStart"
        Me.DateStart.Size = New System.Drawing.Size(381, 22)
        Me.DateStart.TabIndex = 36
        Me.DateStart.UseWaitCursor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(49, 202)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 17)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Weekend Gender"
        '
        'WeekendGender
        '
        Me.WeekendGender.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.WeekendGender.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.WeekendGender.FormattingEnabled = True
        Me.WeekendGender.Location = New System.Drawing.Point(179, 198)
        Me.WeekendGender.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.WeekendGender.Name = "WeekendGender"
        Me.WeekendGender.Size = New System.Drawing.Size(320, 24)
        Me.WeekendGender.TabIndex = 34
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 390)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(189, 17)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Additional Notes / Comments"
        '
        'Notes
        '
        Me.Notes.Location = New System.Drawing.Point(20, 410)
        Me.Notes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Notes.Multiline = True
        Me.Notes.Name = "Notes"
        Me.Notes.Size = New System.Drawing.Size(479, 109)
        Me.Notes.TabIndex = 31
        '
        'UAHead1
        '
        Me.UAHead1.Image = My.Resources.Fenvorix
        Me.UAHead1.Location = New System.Drawing.Point(12, 7)
        Me.UAHead1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UAHead1.Name = "UAHead1"
        Me.UAHead1.Size = New System.Drawing.Size(117, 101)
        Me.UAHead1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead1.TabIndex = 28
        Me.UAHead1.TabStop = False
        '
        'LocationID
        '
        Me.LocationID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.LocationID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.LocationID.FormattingEnabled = True
        Me.LocationID.Location = New System.Drawing.Point(117, 260)
        Me.LocationID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LocationID.Name = "LocationID"
        Me.LocationID.Size = New System.Drawing.Size(381, 24)
        Me.LocationID.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(45, 263)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 17)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Location"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 329)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 17)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "End Date"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(36, 297)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 17)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Start Date"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(45, 241)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(466, 2)
        Me.Label9.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 170)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Weekend Number #"
        '
        'WeekendNumber
        '
        Me.WeekendNumber.Location = New System.Drawing.Point(179, 166)
        Me.WeekendNumber.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.WeekendNumber.Name = "WeekendNumber"
        Me.WeekendNumber.Size = New System.Drawing.Size(320, 22)
        Me.WeekendNumber.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 138)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(163, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Description (Mens #xx...)"
        '
        'Description
        '
        Me.Description.Location = New System.Drawing.Point(179, 134)
        Me.Description.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(320, 22)
        Me.Description.TabIndex = 6
        '
        'ShowName
        '
        Me.ShowName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowName.Location = New System.Drawing.Point(140, 70)
        Me.ShowName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ShowName.Name = "ShowName"
        Me.ShowName.Size = New System.Drawing.Size(340, 26)
        Me.ShowName.TabIndex = 2
        Me.ShowName.Text = "Label1"
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.AddTalkB)
        Me.Tab2.Controls.Add(Me.AddTeamB)
        Me.Tab2.Controls.Add(Me.Label2)
        Me.Tab2.Controls.Add(Me.Label3)
        Me.Tab2.Controls.Add(Me.L2)
        Me.Tab2.Controls.Add(Me.Label16)
        Me.Tab2.Controls.Add(Me.Label15)
        Me.Tab2.Controls.Add(Me.L1)
        Me.Tab2.Location = New System.Drawing.Point(4, 25)
        Me.Tab2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab2.Size = New System.Drawing.Size(532, 546)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "Team/Talks"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'AddTalkB
        '
        Me.AddTalkB.Location = New System.Drawing.Point(461, 293)
        Me.AddTalkB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.AddTalkB.Name = "AddTalkB"
        Me.AddTalkB.Size = New System.Drawing.Size(55, 26)
        Me.AddTalkB.TabIndex = 11
        Me.AddTalkB.Text = "Add"
        Me.AddTalkB.UseVisualStyleBackColor = True
        '
        'AddTeamB
        '
        Me.AddTeamB.Location = New System.Drawing.Point(461, 30)
        Me.AddTeamB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.AddTeamB.Name = "AddTeamB"
        Me.AddTeamB.Size = New System.Drawing.Size(55, 26)
        Me.AddTeamB.TabIndex = 10
        Me.AddTeamB.Text = "Add"
        Me.AddTeamB.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(47, 302)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(413, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Talk Assigned                 Speaker Assigned"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(8, 278)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(232, 22)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Talk Assignments"
        '
        'L2
        '
        Me.L2.AllowDrop = True
        Me.L2.AllowUserToAddRows = False
        Me.L2.AllowUserToDeleteRows = False
        Me.L2.AllowUserToResizeColumns = False
        Me.L2.AllowUserToResizeRows = False
        Me.L2.BackgroundColor = System.Drawing.Color.White
        Me.L2.CausesValidation = False
        Me.L2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.L2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.L2.ColumnHeadersVisible = False
        Me.L2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.L2_F_ID, Me.L2_NEXT_FORM, Me.L2_IMG, Me.L2_FMT1, Me.L2_FMT2})
        Me.L2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.L2.Location = New System.Drawing.Point(8, 320)
        Me.L2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.L2.Name = "L2"
        Me.L2.ReadOnly = True
        Me.L2.RowHeadersVisible = False
        Me.L2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L2.Size = New System.Drawing.Size(508, 215)
        Me.L2.TabIndex = 7
        '
        'L2_F_ID
        '
        Me.L2_F_ID.HeaderText = "F_ID"
        Me.L2_F_ID.Name = "L2_F_ID"
        Me.L2_F_ID.ReadOnly = True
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
        Me.L2_IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.L2_IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L2_IMG.Width = 30
        '
        'L2_FMT1
        '
        Me.L2_FMT1.HeaderText = "FMT1"
        Me.L2_FMT1.Name = "L2_FMT1"
        Me.L2_FMT1.ReadOnly = True
        Me.L2_FMT1.Width = 150
        '
        'L2_FMT2
        '
        Me.L2_FMT2.HeaderText = "FMT2"
        Me.L2_FMT2.Name = "L2_FMT2"
        Me.L2_FMT2.ReadOnly = True
        Me.L2_FMT2.Width = 200
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(47, 38)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(413, 17)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Team Member                 Team Position Served"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(8, 12)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(232, 22)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Team List"
        '
        'L1
        '
        Me.L1.AllowDrop = True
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
        Me.L1.Location = New System.Drawing.Point(8, 58)
        Me.L1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.L1.Name = "L1"
        Me.L1.ReadOnly = True
        Me.L1.RowHeadersVisible = False
        Me.L1.RowTemplate.Height = 24
        Me.L1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L1.Size = New System.Drawing.Size(508, 217)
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
        Me.L1_FMT1.Width = 150
        '
        'L1_FMT2
        '
        Me.L1_FMT2.HeaderText = "FMT2"
        Me.L1_FMT2.Name = "L1_FMT2"
        Me.L1_FMT2.ReadOnly = True
        Me.L1_FMT2.Width = 200
        '
        'L1_FMT3
        '
        Me.L1_FMT3.HeaderText = "FMT3"
        Me.L1_FMT3.Name = "L1_FMT3"
        Me.L1_FMT3.ReadOnly = True
        Me.L1_FMT3.Visible = False
        Me.L1_FMT3.Width = 5
        '
        'Tab3
        '
        Me.Tab3.Controls.Add(Me.ImportProgress)
        Me.Tab3.Controls.Add(Me.AddTableB)
        Me.Tab3.Controls.Add(Me.TALab)
        Me.Tab3.Controls.Add(Me.TAHead)
        Me.Tab3.Controls.Add(Me.L4)
        Me.Tab3.Controls.Add(Me.ImportXlB)
        Me.Tab3.Controls.Add(Me.AddCandidateB)
        Me.Tab3.Controls.Add(Me.Label5)
        Me.Tab3.Controls.Add(Me.Label6)
        Me.Tab3.Controls.Add(Me.L3)
        Me.Tab3.Controls.Add(Me.ImportLab)
        Me.Tab3.Location = New System.Drawing.Point(4, 25)
        Me.Tab3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab3.Size = New System.Drawing.Size(532, 546)
        Me.Tab3.TabIndex = 2
        Me.Tab3.Text = "Candidates / Tables"
        Me.Tab3.UseVisualStyleBackColor = True
        '
        'ImportProgress
        '
        Me.ImportProgress.Location = New System.Drawing.Point(119, 297)
        Me.ImportProgress.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ImportProgress.Name = "ImportProgress"
        Me.ImportProgress.Size = New System.Drawing.Size(397, 12)
        Me.ImportProgress.TabIndex = 17
        '
        'AddTableB
        '
        Me.AddTableB.Location = New System.Drawing.Point(461, 294)
        Me.AddTableB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.AddTableB.Name = "AddTableB"
        Me.AddTableB.Size = New System.Drawing.Size(55, 26)
        Me.AddTableB.TabIndex = 16
        Me.AddTableB.Text = "Add"
        Me.AddTableB.UseVisualStyleBackColor = True
        '
        'TALab
        '
        Me.TALab.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TALab.ForeColor = System.Drawing.Color.Blue
        Me.TALab.Location = New System.Drawing.Point(8, 281)
        Me.TALab.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TALab.Name = "TALab"
        Me.TALab.Size = New System.Drawing.Size(232, 22)
        Me.TALab.TabIndex = 15
        Me.TALab.Text = "Table Assignments"
        '
        'TAHead
        '
        Me.TAHead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TAHead.Location = New System.Drawing.Point(47, 303)
        Me.TAHead.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TAHead.Name = "TAHead"
        Me.TAHead.Size = New System.Drawing.Size(413, 17)
        Me.TAHead.TabIndex = 14
        Me.TAHead.Text = "Table Name                        Secretary"
        '
        'L4
        '
        Me.L4.AllowUserToAddRows = False
        Me.L4.AllowUserToDeleteRows = False
        Me.L4.AllowUserToResizeColumns = False
        Me.L4.AllowUserToResizeRows = False
        Me.L4.BackgroundColor = System.Drawing.Color.White
        Me.L4.CausesValidation = False
        Me.L4.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.L4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.L4.ColumnHeadersVisible = False
        Me.L4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.L4_F_ID, Me.L4_NEXT_FORM, Me.L4_IMG, Me.L4_FMT1, Me.L4_FMT2})
        Me.L4.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.L4.Location = New System.Drawing.Point(8, 322)
        Me.L4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.L4.Name = "L4"
        Me.L4.ReadOnly = True
        Me.L4.RowHeadersVisible = False
        Me.L4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L4.Size = New System.Drawing.Size(508, 213)
        Me.L4.TabIndex = 13
        '
        'L4_F_ID
        '
        Me.L4_F_ID.HeaderText = "F_ID"
        Me.L4_F_ID.Name = "L4_F_ID"
        Me.L4_F_ID.ReadOnly = True
        Me.L4_F_ID.Visible = False
        '
        'L4_NEXT_FORM
        '
        Me.L4_NEXT_FORM.HeaderText = "NEXT_FORM"
        Me.L4_NEXT_FORM.Name = "L4_NEXT_FORM"
        Me.L4_NEXT_FORM.ReadOnly = True
        Me.L4_NEXT_FORM.Visible = False
        '
        'L4_IMG
        '
        Me.L4_IMG.HeaderText = "IMG"
        Me.L4_IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.L4_IMG.Name = "L4_IMG"
        Me.L4_IMG.ReadOnly = True
        Me.L4_IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.L4_IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L4_IMG.Width = 30
        '
        'L4_FMT1
        '
        Me.L4_FMT1.HeaderText = "FMT1"
        Me.L4_FMT1.Name = "L4_FMT1"
        Me.L4_FMT1.ReadOnly = True
        Me.L4_FMT1.Width = 150
        '
        'L4_FMT2
        '
        Me.L4_FMT2.HeaderText = "FMT2"
        Me.L4_FMT2.Name = "L4_FMT2"
        Me.L4_FMT2.ReadOnly = True
        Me.L4_FMT2.Width = 200
        '
        'ImportXlB
        '
        Me.ImportXlB.Location = New System.Drawing.Point(365, 30)
        Me.ImportXlB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ImportXlB.Name = "ImportXlB"
        Me.ImportXlB.Size = New System.Drawing.Size(92, 26)
        Me.ImportXlB.TabIndex = 12
        Me.ImportXlB.Text = "Import"
        Me.ImportXlB.UseVisualStyleBackColor = True
        '
        'AddCandidateB
        '
        Me.AddCandidateB.Location = New System.Drawing.Point(461, 30)
        Me.AddCandidateB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.AddCandidateB.Name = "AddCandidateB"
        Me.AddCandidateB.Size = New System.Drawing.Size(55, 26)
        Me.AddCandidateB.TabIndex = 11
        Me.AddCandidateB.Text = "Add"
        Me.AddCandidateB.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(47, 38)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(413, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Candidate  Name              Parish Name"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(8, 12)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(232, 22)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Candidate List"
        '
        'L3
        '
        Me.L3.AllowDrop = True
        Me.L3.AllowUserToAddRows = False
        Me.L3.AllowUserToDeleteRows = False
        Me.L3.AllowUserToResizeColumns = False
        Me.L3.AllowUserToResizeRows = False
        Me.L3.BackgroundColor = System.Drawing.Color.White
        Me.L3.CausesValidation = False
        Me.L3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.L3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.L3.ColumnHeadersVisible = False
        Me.L3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.L3_F_ID, Me.L3_NEXT_FORM, Me.L3_IMG, Me.L3_FMT1, Me.L3_FMT2, Me.L3_FMT3})
        Me.L3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.L3.Location = New System.Drawing.Point(8, 58)
        Me.L3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.L3.Name = "L3"
        Me.L3.ReadOnly = True
        Me.L3.RowHeadersVisible = False
        Me.L3.RowTemplate.Height = 24
        Me.L3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L3.Size = New System.Drawing.Size(508, 214)
        Me.L3.TabIndex = 5
        '
        'ImportLab
        '
        Me.ImportLab.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportLab.ForeColor = System.Drawing.Color.Blue
        Me.ImportLab.Location = New System.Drawing.Point(15, 276)
        Me.ImportLab.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ImportLab.Name = "ImportLab"
        Me.ImportLab.Size = New System.Drawing.Size(120, 33)
        Me.ImportLab.TabIndex = 18
        Me.ImportLab.Text = "Importing... please wait..."
        '
        'Tab4
        '
        Me.Tab4.Controls.Add(Me.ImportB)
        Me.Tab4.Controls.Add(Me.ExportB)
        Me.Tab4.Controls.Add(Me.PrintPhotoB)
        Me.Tab4.Controls.Add(Me.PhotoOb)
        Me.Tab4.Location = New System.Drawing.Point(4, 25)
        Me.Tab4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab4.Name = "Tab4"
        Me.Tab4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab4.Size = New System.Drawing.Size(532, 546)
        Me.Tab4.TabIndex = 3
        Me.Tab4.Text = "Weekend Photo"
        Me.Tab4.UseVisualStyleBackColor = True
        '
        'ImportB
        '
        Me.ImportB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportB.Location = New System.Drawing.Point(204, 503)
        Me.ImportB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ImportB.Name = "ImportB"
        Me.ImportB.Size = New System.Drawing.Size(100, 28)
        Me.ImportB.TabIndex = 4
        Me.ImportB.Text = "Import"
        Me.ImportB.UseVisualStyleBackColor = True
        '
        'ExportB
        '
        Me.ExportB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportB.Location = New System.Drawing.Point(312, 503)
        Me.ExportB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ExportB.Name = "ExportB"
        Me.ExportB.Size = New System.Drawing.Size(100, 28)
        Me.ExportB.TabIndex = 3
        Me.ExportB.Text = "Export"
        Me.ExportB.UseVisualStyleBackColor = True
        '
        'PrintPhotoB
        '
        Me.PrintPhotoB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintPhotoB.Location = New System.Drawing.Point(420, 503)
        Me.PrintPhotoB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PrintPhotoB.Name = "PrintPhotoB"
        Me.PrintPhotoB.Size = New System.Drawing.Size(100, 28)
        Me.PrintPhotoB.TabIndex = 2
        Me.PrintPhotoB.Text = "Print"
        Me.PrintPhotoB.UseVisualStyleBackColor = True
        '
        'PhotoOb
        '
        Me.PhotoOb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PhotoOb.Location = New System.Drawing.Point(8, 7)
        Me.PhotoOb.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PhotoOb.Name = "PhotoOb"
        Me.PhotoOb.Size = New System.Drawing.Size(511, 376)
        Me.PhotoOb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PhotoOb.TabIndex = 0
        Me.PhotoOb.TabStop = False
        '
        'EditB
        '
        Me.EditB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditB.Location = New System.Drawing.Point(87, 580)
        Me.EditB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.EditB.Name = "EditB"
        Me.EditB.Size = New System.Drawing.Size(100, 28)
        Me.EditB.TabIndex = 1
        Me.EditB.Text = "Edit"
        Me.EditB.UseVisualStyleBackColor = True
        '
        'OkB
        '
        Me.OkB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkB.Location = New System.Drawing.Point(195, 580)
        Me.OkB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OkB.Name = "OkB"
        Me.OkB.Size = New System.Drawing.Size(100, 28)
        Me.OkB.TabIndex = 2
        Me.OkB.Text = "Close"
        Me.OkB.UseVisualStyleBackColor = True
        '
        'CancelB
        '
        Me.CancelB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelB.Location = New System.Drawing.Point(304, 580)
        Me.CancelB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CancelB.Name = "CancelB"
        Me.CancelB.Size = New System.Drawing.Size(100, 28)
        Me.CancelB.TabIndex = 3
        Me.CancelB.Text = "Cancel"
        Me.CancelB.UseVisualStyleBackColor = True
        '
        'ApplyB
        '
        Me.ApplyB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyB.Location = New System.Drawing.Point(412, 580)
        Me.ApplyB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ApplyB.Name = "ApplyB"
        Me.ApplyB.Size = New System.Drawing.Size(100, 28)
        Me.ApplyB.TabIndex = 4
        Me.ApplyB.Text = "Save"
        Me.ApplyB.UseVisualStyleBackColor = True
        '
        'PrintG
        '
        Me.PrintG.UseEXDialog = True
        '
        'L3_F_ID
        '
        Me.L3_F_ID.HeaderText = "F_ID"
        Me.L3_F_ID.Name = "L3_F_ID"
        Me.L3_F_ID.ReadOnly = True
        Me.L3_F_ID.Visible = False
        '
        'L3_NEXT_FORM
        '
        Me.L3_NEXT_FORM.HeaderText = "NEXT_FORM"
        Me.L3_NEXT_FORM.Name = "L3_NEXT_FORM"
        Me.L3_NEXT_FORM.ReadOnly = True
        Me.L3_NEXT_FORM.Visible = False
        '
        'L3_IMG
        '
        Me.L3_IMG.HeaderText = "IMG"
        Me.L3_IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.L3_IMG.Name = "L3_IMG"
        Me.L3_IMG.ReadOnly = True
        Me.L3_IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.L3_IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L3_IMG.Width = 30
        '
        'L3_FMT1
        '
        Me.L3_FMT1.HeaderText = "FMT1"
        Me.L3_FMT1.Name = "L3_FMT1"
        Me.L3_FMT1.ReadOnly = True
        Me.L3_FMT1.Width = 150
        '
        'L3_FMT2
        '
        Me.L3_FMT2.HeaderText = "FMT2"
        Me.L3_FMT2.Name = "L3_FMT2"
        Me.L3_FMT2.ReadOnly = True
        Me.L3_FMT2.Width = 200
        '
        'L3_FMT3
        '
        Me.L3_FMT3.HeaderText = "FMT3"
        Me.L3_FMT3.Name = "L3_FMT3"
        Me.L3_FMT3.ReadOnly = True
        Me.L3_FMT3.Visible = False
        Me.L3_FMT3.Width = 5
        '
        'EditWeekend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 615)
        Me.Controls.Add(Me.ApplyB)
        Me.Controls.Add(Me.CancelB)
        Me.Controls.Add(Me.OkB)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "EditWeekend"
        Me.Text = "EditWeekend"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab2.ResumeLayout(False)
        CType(Me.L2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab3.ResumeLayout(False)
        CType(Me.L4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.L3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab4.ResumeLayout(False)
        CType(Me.PhotoOb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Tab1 As TabPage
    Friend WithEvents Tab2 As TabPage
    Friend WithEvents ShowName As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Description As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents WeekendNumber As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents LocationID As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents UAHead1 As PictureBox
    Friend WithEvents EditB As Button
    Friend WithEvents OkB As Button
    Friend WithEvents CancelB As Button
    Friend WithEvents ApplyB As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Notes As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents WeekendGender As ComboBox
    Friend WithEvents L1 As DataGridView
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents DateEnd As DateTimePicker
    Friend WithEvents DateStart As DateTimePicker
    Friend WithEvents Tab3 As TabPage
    Friend WithEvents AddTalkB As Button
    Friend WithEvents AddTeamB As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents L2 As DataGridView
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents L3 As DataGridView
    Friend WithEvents AddCandidateB As Button
    Friend WithEvents Completed As CheckBox
    Friend WithEvents L2_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L2_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L2_IMG As DataGridViewImageColumn
    Friend WithEvents L2_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L2_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents Tab4 As TabPage
    Friend WithEvents PhotoOb As PictureBox
    Friend WithEvents ImportB As Button
    Friend WithEvents ExportB As Button
    Friend WithEvents PrintPhotoB As Button
    Friend WithEvents PrintA As Printing.PrintDocument
    Friend WithEvents PrintG As PrintDialog
    Friend WithEvents ImportXlB As Button
    Friend WithEvents L4 As DataGridView
    Friend WithEvents AddTableB As Button
    Friend WithEvents TALab As Label
    Friend WithEvents TAHead As Label
    Friend WithEvents L4_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L4_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L4_IMG As DataGridViewImageColumn
    Friend WithEvents L4_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L4_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L1_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L1_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L1_IMG As DataGridViewImageColumn
    Friend WithEvents L1_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT3 As DataGridViewTextBoxColumn
    Friend WithEvents ImportProgress As ProgressBar
    Friend WithEvents ImportLab As Label
    Friend WithEvents L3_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L3_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L3_IMG As DataGridViewImageColumn
    Friend WithEvents L3_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L3_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L3_FMT3 As DataGridViewTextBoxColumn
End Class
