<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditPerson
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
        Me.Label24 = New System.Windows.Forms.Label()
        Me.WorkPhone = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CellPhone = New System.Windows.Forms.TextBox()
        Me.EmailB = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Gender = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Notes = New System.Windows.Forms.TextBox()
        Me.UAHead1 = New System.Windows.Forms.PictureBox()
        Me.ParishID = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Email = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.HPhone = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StateID = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Zip = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.City = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Street = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Spouse = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShowName = New System.Windows.Forms.Label()
        Me.FName = New System.Windows.Forms.TextBox()
        Me.UAHead2 = New System.Windows.Forms.PictureBox()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.L2 = New System.Windows.Forms.DataGridView()
        Me.L2_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L2_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L2_FMT3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Locked = New System.Windows.Forms.CheckBox()
        Me.L3 = New System.Windows.Forms.DataGridView()
        Me.L3_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L3_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L3_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L3_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L3_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L3_FMT3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.AddGroupB = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LoginEnabled = New System.Windows.Forms.CheckBox()
        Me.PwdChangeLogin = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nPwd = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.UserName = New System.Windows.Forms.TextBox()
        Me.EditB = New System.Windows.Forms.Button()
        Me.OkB = New System.Windows.Forms.Button()
        Me.CancelB = New System.Windows.Forms.Button()
        Me.ApplyB = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Status = New System.Windows.Forms.ComboBox()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UAHead2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab2.SuspendLayout()
        CType(Me.L2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab3.SuspendLayout()
        CType(Me.L3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Controls.Add(Me.Tab2)
        Me.TabControl1.Controls.Add(Me.Tab3)
        Me.TabControl1.Location = New System.Drawing.Point(4, -2)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(540, 575)
        Me.TabControl1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.Label25)
        Me.Tab1.Controls.Add(Me.Label24)
        Me.Tab1.Controls.Add(Me.Status)
        Me.Tab1.Controls.Add(Me.WorkPhone)
        Me.Tab1.Controls.Add(Me.Label23)
        Me.Tab1.Controls.Add(Me.CellPhone)
        Me.Tab1.Controls.Add(Me.EmailB)
        Me.Tab1.Controls.Add(Me.Label14)
        Me.Tab1.Controls.Add(Me.Gender)
        Me.Tab1.Controls.Add(Me.Label13)
        Me.Tab1.Controls.Add(Me.Notes)
        Me.Tab1.Controls.Add(Me.UAHead1)
        Me.Tab1.Controls.Add(Me.ParishID)
        Me.Tab1.Controls.Add(Me.Label12)
        Me.Tab1.Controls.Add(Me.Label11)
        Me.Tab1.Controls.Add(Me.Email)
        Me.Tab1.Controls.Add(Me.Label10)
        Me.Tab1.Controls.Add(Me.HPhone)
        Me.Tab1.Controls.Add(Me.Label9)
        Me.Tab1.Controls.Add(Me.Label8)
        Me.Tab1.Controls.Add(Me.Label7)
        Me.Tab1.Controls.Add(Me.StateID)
        Me.Tab1.Controls.Add(Me.Label6)
        Me.Tab1.Controls.Add(Me.Zip)
        Me.Tab1.Controls.Add(Me.Label5)
        Me.Tab1.Controls.Add(Me.City)
        Me.Tab1.Controls.Add(Me.Label1)
        Me.Tab1.Controls.Add(Me.Street)
        Me.Tab1.Controls.Add(Me.Label4)
        Me.Tab1.Controls.Add(Me.Spouse)
        Me.Tab1.Controls.Add(Me.Label3)
        Me.Tab1.Controls.Add(Me.LName)
        Me.Tab1.Controls.Add(Me.Label2)
        Me.Tab1.Controls.Add(Me.ShowName)
        Me.Tab1.Controls.Add(Me.FName)
        Me.Tab1.Controls.Add(Me.UAHead2)
        Me.Tab1.Location = New System.Drawing.Point(4, 25)
        Me.Tab1.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab1.Size = New System.Drawing.Size(532, 546)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(7, 335)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 17)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "Work Phone"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WorkPhone
        '
        Me.WorkPhone.Location = New System.Drawing.Point(101, 332)
        Me.WorkPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.WorkPhone.Name = "WorkPhone"
        Me.WorkPhone.Size = New System.Drawing.Size(400, 22)
        Me.WorkPhone.TabIndex = 39
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(17, 305)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(76, 17)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Cell Phone"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CellPhone
        '
        Me.CellPhone.Location = New System.Drawing.Point(101, 302)
        Me.CellPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.CellPhone.Name = "CellPhone"
        Me.CellPhone.Size = New System.Drawing.Size(400, 22)
        Me.CellPhone.TabIndex = 37
        '
        'EmailB
        '
        Me.EmailB.Image = Global.Fenvorix.My.Resources.Resources.Email
        Me.EmailB.Location = New System.Drawing.Point(278, 357)
        Me.EmailB.Margin = New System.Windows.Forms.Padding(4)
        Me.EmailB.Name = "EmailB"
        Me.EmailB.Size = New System.Drawing.Size(38, 26)
        Me.EmailB.TabIndex = 36
        Me.EmailB.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(337, 365)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 17)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Gender"
        '
        'Gender
        '
        Me.Gender.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Gender.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Gender.FormattingEnabled = True
        Me.Gender.Location = New System.Drawing.Point(401, 362)
        Me.Gender.Margin = New System.Windows.Forms.Padding(4)
        Me.Gender.Name = "Gender"
        Me.Gender.Size = New System.Drawing.Size(99, 24)
        Me.Gender.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 442)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(189, 17)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Additional Notes / Comments"
        '
        'Notes
        '
        Me.Notes.Location = New System.Drawing.Point(20, 463)
        Me.Notes.Margin = New System.Windows.Forms.Padding(4)
        Me.Notes.Multiline = True
        Me.Notes.Name = "Notes"
        Me.Notes.Size = New System.Drawing.Size(479, 73)
        Me.Notes.TabIndex = 11
        '
        'UAHead1
        '
        Me.UAHead1.Image = Global.Fenvorix.My.Resources.Resources.Man
        Me.UAHead1.Location = New System.Drawing.Point(12, 7)
        Me.UAHead1.Margin = New System.Windows.Forms.Padding(4)
        Me.UAHead1.Name = "UAHead1"
        Me.UAHead1.Size = New System.Drawing.Size(65, 63)
        Me.UAHead1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead1.TabIndex = 28
        Me.UAHead1.TabStop = False
        '
        'ParishID
        '
        Me.ParishID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ParishID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ParishID.FormattingEnabled = True
        Me.ParishID.Location = New System.Drawing.Point(101, 394)
        Me.ParishID.Margin = New System.Windows.Forms.Padding(4)
        Me.ParishID.Name = "ParishID"
        Me.ParishID.Size = New System.Drawing.Size(399, 24)
        Me.ParishID.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(46, 398)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 17)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Parish"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(50, 362)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 17)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Email"
        '
        'Email
        '
        Me.Email.Location = New System.Drawing.Point(101, 362)
        Me.Email.Margin = New System.Windows.Forms.Padding(4)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(169, 22)
        Me.Email.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 275)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 17)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Home Phone"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HPhone
        '
        Me.HPhone.Location = New System.Drawing.Point(100, 272)
        Me.HPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.HPhone.Name = "HPhone"
        Me.HPhone.Size = New System.Drawing.Size(400, 22)
        Me.HPhone.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(45, 255)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(466, 2)
        Me.Label9.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(45, 171)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(466, 2)
        Me.Label8.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(51, 222)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "State"
        '
        'StateID
        '
        Me.StateID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.StateID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateID.FormattingEnabled = True
        Me.StateID.Location = New System.Drawing.Point(100, 217)
        Me.StateID.Margin = New System.Windows.Forms.Padding(4)
        Me.StateID.Name = "StateID"
        Me.StateID.Size = New System.Drawing.Size(169, 24)
        Me.StateID.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(297, 221)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Zip"
        '
        'Zip
        '
        Me.Zip.Location = New System.Drawing.Point(333, 219)
        Me.Zip.Margin = New System.Windows.Forms.Padding(4)
        Me.Zip.Name = "Zip"
        Me.Zip.Size = New System.Drawing.Size(165, 22)
        Me.Zip.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(294, 190)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "City"
        '
        'City
        '
        Me.City.Location = New System.Drawing.Point(333, 187)
        Me.City.Margin = New System.Windows.Forms.Padding(4)
        Me.City.Name = "City"
        Me.City.Size = New System.Drawing.Size(165, 22)
        Me.City.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 191)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Street"
        '
        'Street
        '
        Me.Street.Location = New System.Drawing.Point(100, 187)
        Me.Street.Margin = New System.Windows.Forms.Padding(4)
        Me.Street.Name = "Street"
        Me.Street.Size = New System.Drawing.Size(169, 22)
        Me.Street.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 137)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Spouse"
        '
        'Spouse
        '
        Me.Spouse.Location = New System.Drawing.Point(100, 134)
        Me.Spouse.Margin = New System.Windows.Forms.Padding(4)
        Me.Spouse.Name = "Spouse"
        Me.Spouse.Size = New System.Drawing.Size(169, 22)
        Me.Spouse.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(286, 107)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Last:"
        '
        'LName
        '
        Me.LName.Location = New System.Drawing.Point(333, 105)
        Me.LName.Margin = New System.Windows.Forms.Padding(4)
        Me.LName.Name = "LName"
        Me.LName.Size = New System.Drawing.Size(165, 22)
        Me.LName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 108)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Name First:"
        '
        'ShowName
        '
        Me.ShowName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowName.Location = New System.Drawing.Point(96, 15)
        Me.ShowName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ShowName.Name = "ShowName"
        Me.ShowName.Size = New System.Drawing.Size(404, 26)
        Me.ShowName.TabIndex = 2
        Me.ShowName.Text = "Label1"
        '
        'FName
        '
        Me.FName.Location = New System.Drawing.Point(100, 104)
        Me.FName.Margin = New System.Windows.Forms.Padding(4)
        Me.FName.Name = "FName"
        Me.FName.Size = New System.Drawing.Size(169, 22)
        Me.FName.TabIndex = 0
        '
        'UAHead2
        '
        Me.UAHead2.Image = Global.Fenvorix.My.Resources.Resources.Woman
        Me.UAHead2.Location = New System.Drawing.Point(12, 7)
        Me.UAHead2.Margin = New System.Windows.Forms.Padding(4)
        Me.UAHead2.Name = "UAHead2"
        Me.UAHead2.Size = New System.Drawing.Size(65, 63)
        Me.UAHead2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead2.TabIndex = 29
        Me.UAHead2.TabStop = False
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.Label18)
        Me.Tab2.Controls.Add(Me.Label17)
        Me.Tab2.Controls.Add(Me.L2)
        Me.Tab2.Controls.Add(Me.Label16)
        Me.Tab2.Controls.Add(Me.Label15)
        Me.Tab2.Controls.Add(Me.L1)
        Me.Tab2.Location = New System.Drawing.Point(4, 25)
        Me.Tab2.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab2.Size = New System.Drawing.Size(532, 546)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "weekends / Talks"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(47, 304)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(413, 17)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Weekend               Talk                               Date"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(7, 281)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(232, 22)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Talk History"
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
        Me.L2.Location = New System.Drawing.Point(8, 321)
        Me.L2.Margin = New System.Windows.Forms.Padding(4)
        Me.L2.Name = "L2"
        Me.L2.ReadOnly = True
        Me.L2.RowHeadersVisible = False
        Me.L2.RowHeadersWidth = 51
        Me.L2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L2.Size = New System.Drawing.Size(508, 217)
        Me.L2.TabIndex = 7
        '
        'L2_F_ID
        '
        Me.L2_F_ID.HeaderText = "F_ID"
        Me.L2_F_ID.MinimumWidth = 6
        Me.L2_F_ID.Name = "L2_F_ID"
        Me.L2_F_ID.ReadOnly = True
        Me.L2_F_ID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.L2_F_ID.Visible = False
        Me.L2_F_ID.Width = 125
        '
        'L2_NEXT_FORM
        '
        Me.L2_NEXT_FORM.HeaderText = "NEXT_FORM"
        Me.L2_NEXT_FORM.MinimumWidth = 6
        Me.L2_NEXT_FORM.Name = "L2_NEXT_FORM"
        Me.L2_NEXT_FORM.ReadOnly = True
        Me.L2_NEXT_FORM.Visible = False
        Me.L2_NEXT_FORM.Width = 125
        '
        'L2_IMG
        '
        Me.L2_IMG.HeaderText = "IMG"
        Me.L2_IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.L2_IMG.MinimumWidth = 6
        Me.L2_IMG.Name = "L2_IMG"
        Me.L2_IMG.ReadOnly = True
        Me.L2_IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.L2_IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L2_IMG.Width = 30
        '
        'L2_FMT1
        '
        Me.L2_FMT1.HeaderText = "FMT1"
        Me.L2_FMT1.MinimumWidth = 6
        Me.L2_FMT1.Name = "L2_FMT1"
        Me.L2_FMT1.ReadOnly = True
        Me.L2_FMT1.Width = 125
        '
        'L2_FMT2
        '
        Me.L2_FMT2.HeaderText = "FMT2"
        Me.L2_FMT2.MinimumWidth = 6
        Me.L2_FMT2.Name = "L2_FMT2"
        Me.L2_FMT2.ReadOnly = True
        Me.L2_FMT2.Width = 150
        '
        'L2_FMT3
        '
        Me.L2_FMT3.HeaderText = "FMT3"
        Me.L2_FMT3.MinimumWidth = 6
        Me.L2_FMT3.Name = "L2_FMT3"
        Me.L2_FMT3.ReadOnly = True
        Me.L2_FMT3.Width = 125
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(47, 34)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(413, 17)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Weekend             Position                           Date"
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
        Me.Label15.Text = "Weekend History"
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
        Me.L1.Location = New System.Drawing.Point(8, 53)
        Me.L1.Margin = New System.Windows.Forms.Padding(4)
        Me.L1.Name = "L1"
        Me.L1.ReadOnly = True
        Me.L1.RowHeadersVisible = False
        Me.L1.RowHeadersWidth = 51
        Me.L1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L1.Size = New System.Drawing.Size(508, 219)
        Me.L1.TabIndex = 4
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
        'Tab3
        '
        Me.Tab3.Controls.Add(Me.Locked)
        Me.Tab3.Controls.Add(Me.L3)
        Me.Tab3.Controls.Add(Me.AddGroupB)
        Me.Tab3.Controls.Add(Me.Label19)
        Me.Tab3.Controls.Add(Me.Label22)
        Me.Tab3.Controls.Add(Me.LoginEnabled)
        Me.Tab3.Controls.Add(Me.PwdChangeLogin)
        Me.Tab3.Controls.Add(Me.Label20)
        Me.Tab3.Controls.Add(Me.nPwd)
        Me.Tab3.Controls.Add(Me.Label21)
        Me.Tab3.Controls.Add(Me.UserName)
        Me.Tab3.Location = New System.Drawing.Point(4, 25)
        Me.Tab3.Margin = New System.Windows.Forms.Padding(4)
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Padding = New System.Windows.Forms.Padding(4)
        Me.Tab3.Size = New System.Drawing.Size(532, 546)
        Me.Tab3.TabIndex = 2
        Me.Tab3.Text = "Login / Security"
        Me.Tab3.UseVisualStyleBackColor = True
        '
        'Locked
        '
        Me.Locked.AutoSize = True
        Me.Locked.Location = New System.Drawing.Point(103, 245)
        Me.Locked.Margin = New System.Windows.Forms.Padding(4)
        Me.Locked.Name = "Locked"
        Me.Locked.Size = New System.Drawing.Size(279, 21)
        Me.Locked.TabIndex = 23
        Me.Locked.Text = "(Checked = Locked, uncheck to unlock)"
        Me.Locked.UseVisualStyleBackColor = True
        '
        'L3
        '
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
        Me.L3.Location = New System.Drawing.Point(8, 318)
        Me.L3.Margin = New System.Windows.Forms.Padding(4)
        Me.L3.Name = "L3"
        Me.L3.ReadOnly = True
        Me.L3.RowHeadersVisible = False
        Me.L3.RowHeadersWidth = 51
        Me.L3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L3.Size = New System.Drawing.Size(508, 217)
        Me.L3.TabIndex = 22
        '
        'L3_F_ID
        '
        Me.L3_F_ID.HeaderText = "F_ID"
        Me.L3_F_ID.MinimumWidth = 6
        Me.L3_F_ID.Name = "L3_F_ID"
        Me.L3_F_ID.ReadOnly = True
        Me.L3_F_ID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.L3_F_ID.Visible = False
        Me.L3_F_ID.Width = 125
        '
        'L3_NEXT_FORM
        '
        Me.L3_NEXT_FORM.HeaderText = "NEXT_FORM"
        Me.L3_NEXT_FORM.MinimumWidth = 6
        Me.L3_NEXT_FORM.Name = "L3_NEXT_FORM"
        Me.L3_NEXT_FORM.ReadOnly = True
        Me.L3_NEXT_FORM.Visible = False
        Me.L3_NEXT_FORM.Width = 125
        '
        'L3_IMG
        '
        Me.L3_IMG.HeaderText = "IMG"
        Me.L3_IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.L3_IMG.MinimumWidth = 6
        Me.L3_IMG.Name = "L3_IMG"
        Me.L3_IMG.ReadOnly = True
        Me.L3_IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.L3_IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L3_IMG.Width = 30
        '
        'L3_FMT1
        '
        Me.L3_FMT1.HeaderText = "FMT1"
        Me.L3_FMT1.MinimumWidth = 6
        Me.L3_FMT1.Name = "L3_FMT1"
        Me.L3_FMT1.ReadOnly = True
        Me.L3_FMT1.Width = 155
        '
        'L3_FMT2
        '
        Me.L3_FMT2.HeaderText = "FMT2"
        Me.L3_FMT2.MinimumWidth = 6
        Me.L3_FMT2.Name = "L3_FMT2"
        Me.L3_FMT2.ReadOnly = True
        Me.L3_FMT2.Width = 170
        '
        'L3_FMT3
        '
        Me.L3_FMT3.HeaderText = "FMT3"
        Me.L3_FMT3.MinimumWidth = 6
        Me.L3_FMT3.Name = "L3_FMT3"
        Me.L3_FMT3.ReadOnly = True
        Me.L3_FMT3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.L3_FMT3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.L3_FMT3.Text = "X"
        Me.L3_FMT3.UseColumnTextForButtonValue = True
        Me.L3_FMT3.Width = 25
        '
        'AddGroupB
        '
        Me.AddGroupB.Location = New System.Drawing.Point(464, 286)
        Me.AddGroupB.Margin = New System.Windows.Forms.Padding(4)
        Me.AddGroupB.Name = "AddGroupB"
        Me.AddGroupB.Size = New System.Drawing.Size(55, 26)
        Me.AddGroupB.TabIndex = 21
        Me.AddGroupB.Text = "Add"
        Me.AddGroupB.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(49, 297)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(413, 17)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Name                                     Description"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(9, 273)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(232, 22)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Member of"
        '
        'LoginEnabled
        '
        Me.LoginEnabled.AutoSize = True
        Me.LoginEnabled.Location = New System.Drawing.Point(103, 188)
        Me.LoginEnabled.Margin = New System.Windows.Forms.Padding(4)
        Me.LoginEnabled.Name = "LoginEnabled"
        Me.LoginEnabled.Size = New System.Drawing.Size(205, 21)
        Me.LoginEnabled.TabIndex = 17
        Me.LoginEnabled.Text = "Account is enabled for login"
        Me.LoginEnabled.UseVisualStyleBackColor = True
        '
        'PwdChangeLogin
        '
        Me.PwdChangeLogin.AutoSize = True
        Me.PwdChangeLogin.Location = New System.Drawing.Point(103, 217)
        Me.PwdChangeLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.PwdChangeLogin.Name = "PwdChangeLogin"
        Me.PwdChangeLogin.Size = New System.Drawing.Size(259, 21)
        Me.PwdChangeLogin.TabIndex = 16
        Me.PwdChangeLogin.Text = "User must change password at login"
        Me.PwdChangeLogin.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(28, 102)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 17)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Password"
        '
        'nPwd
        '
        Me.nPwd.Location = New System.Drawing.Point(103, 98)
        Me.nPwd.Margin = New System.Windows.Forms.Padding(4)
        Me.nPwd.Name = "nPwd"
        Me.nPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.nPwd.Size = New System.Drawing.Size(399, 22)
        Me.nPwd.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(19, 70)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 17)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "User Name"
        '
        'UserName
        '
        Me.UserName.Location = New System.Drawing.Point(103, 66)
        Me.UserName.Margin = New System.Windows.Forms.Padding(4)
        Me.UserName.Name = "UserName"
        Me.UserName.Size = New System.Drawing.Size(399, 22)
        Me.UserName.TabIndex = 8
        '
        'EditB
        '
        Me.EditB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditB.Location = New System.Drawing.Point(87, 580)
        Me.EditB.Margin = New System.Windows.Forms.Padding(4)
        Me.EditB.Name = "EditB"
        Me.EditB.Size = New System.Drawing.Size(100, 28)
        Me.EditB.TabIndex = 3
        Me.EditB.Text = "Edit"
        Me.EditB.UseVisualStyleBackColor = True
        '
        'OkB
        '
        Me.OkB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkB.Location = New System.Drawing.Point(195, 580)
        Me.OkB.Margin = New System.Windows.Forms.Padding(4)
        Me.OkB.Name = "OkB"
        Me.OkB.Size = New System.Drawing.Size(100, 28)
        Me.OkB.TabIndex = 1
        Me.OkB.Text = "Close"
        Me.OkB.UseVisualStyleBackColor = True
        '
        'CancelB
        '
        Me.CancelB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelB.Location = New System.Drawing.Point(304, 580)
        Me.CancelB.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelB.Name = "CancelB"
        Me.CancelB.Size = New System.Drawing.Size(100, 28)
        Me.CancelB.TabIndex = 2
        Me.CancelB.Text = "Cancel"
        Me.CancelB.UseVisualStyleBackColor = True
        '
        'ApplyB
        '
        Me.ApplyB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyB.Location = New System.Drawing.Point(412, 580)
        Me.ApplyB.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyB.Name = "ApplyB"
        Me.ApplyB.Size = New System.Drawing.Size(100, 28)
        Me.ApplyB.TabIndex = 0
        Me.ApplyB.Text = "Save"
        Me.ApplyB.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(277, 69)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 17)
        Me.Label25.TabIndex = 37
        Me.Label25.Text = "Status"
        '
        'Status
        '
        Me.Status.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Status.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Status.FormattingEnabled = True
        Me.Status.Location = New System.Drawing.Point(333, 66)
        Me.Status.Margin = New System.Windows.Forms.Padding(4)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(165, 24)
        Me.Status.TabIndex = 36
        '
        'EditPerson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 615)
        Me.Controls.Add(Me.ApplyB)
        Me.Controls.Add(Me.CancelB)
        Me.Controls.Add(Me.OkB)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "EditPerson"
        Me.Text = "EditPerson"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UAHead2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab2.ResumeLayout(False)
        CType(Me.L2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab3.ResumeLayout(False)
        Me.Tab3.PerformLayout()
        CType(Me.L3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Tab1 As TabPage
    Friend WithEvents Tab2 As TabPage
    Friend WithEvents ShowName As Label
    Friend WithEvents FName As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Spouse As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents StateID As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Zip As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents City As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Street As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents ParishID As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Email As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents HPhone As TextBox
    Friend WithEvents UAHead1 As PictureBox
    Friend WithEvents UAHead2 As PictureBox
    Friend WithEvents EditB As Button
    Friend WithEvents OkB As Button
    Friend WithEvents CancelB As Button
    Friend WithEvents ApplyB As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Notes As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Gender As ComboBox
    Friend WithEvents L1 As DataGridView
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents L2 As DataGridView
    Friend WithEvents L2_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L2_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L2_IMG As DataGridViewImageColumn
    Friend WithEvents L2_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L2_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L2_FMT3 As DataGridViewTextBoxColumn
    Friend WithEvents L1_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L1_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L1_IMG As DataGridViewImageColumn
    Friend WithEvents L1_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT3 As DataGridViewTextBoxColumn
    Friend WithEvents Tab3 As TabPage
    Friend WithEvents Label20 As Label
    Friend WithEvents nPwd As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents UserName As TextBox
    Friend WithEvents PwdChangeLogin As CheckBox
    Friend WithEvents LoginEnabled As CheckBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents AddGroupB As Button
    Friend WithEvents L3 As DataGridView
    Friend WithEvents L3_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L3_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L3_IMG As DataGridViewImageColumn
    Friend WithEvents L3_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L3_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L3_FMT3 As DataGridViewButtonColumn
    Friend WithEvents EmailB As Button
    Friend WithEvents Locked As CheckBox
    Friend WithEvents Label24 As Label
    Friend WithEvents WorkPhone As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents CellPhone As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Status As ComboBox
End Class
