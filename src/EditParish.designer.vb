<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditParish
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Notes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Area = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.City = New System.Windows.Forms.TextBox()
        Me.Orlando = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.UAHead1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ParishName = New System.Windows.Forms.TextBox()
        Me.ShowName = New System.Windows.Forms.Label()
        Me.UAHead2 = New System.Windows.Forms.PictureBox()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.FLT3 = New System.Windows.Forms.Label()
        Me.FLT2 = New System.Windows.Forms.Label()
        Me.FLT1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.L1 = New System.Windows.Forms.DataGridView()
        Me.L1_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L1_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EditB = New System.Windows.Forms.Button()
        Me.OkB = New System.Windows.Forms.Button()
        Me.CancelB = New System.Windows.Forms.Button()
        Me.ApplyB = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UAHead2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab2.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(405, 358)
        Me.TabControl1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.Label8)
        Me.Tab1.Controls.Add(Me.Notes)
        Me.Tab1.Controls.Add(Me.Label2)
        Me.Tab1.Controls.Add(Me.Area)
        Me.Tab1.Controls.Add(Me.Label1)
        Me.Tab1.Controls.Add(Me.City)
        Me.Tab1.Controls.Add(Me.Orlando)
        Me.Tab1.Controls.Add(Me.Label13)
        Me.Tab1.Controls.Add(Me.UAHead1)
        Me.Tab1.Controls.Add(Me.Label4)
        Me.Tab1.Controls.Add(Me.ParishName)
        Me.Tab1.Controls.Add(Me.ShowName)
        Me.Tab1.Controls.Add(Me.UAHead2)
        Me.Tab1.Location = New System.Drawing.Point(4, 22)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1.Size = New System.Drawing.Size(397, 332)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(33, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(350, 2)
        Me.Label8.TabIndex = 46
        '
        'Notes
        '
        Me.Notes.Location = New System.Drawing.Point(80, 205)
        Me.Notes.Multiline = True
        Me.Notes.Name = "Notes"
        Me.Notes.Size = New System.Drawing.Size(297, 47)
        Me.Notes.TabIndex = 45
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Notes"
        '
        'Area
        '
        Me.Area.Location = New System.Drawing.Point(80, 144)
        Me.Area.Name = "Area"
        Me.Area.Size = New System.Drawing.Size(297, 20)
        Me.Area.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Area"
        '
        'City
        '
        Me.City.Location = New System.Drawing.Point(80, 118)
        Me.City.Name = "City"
        Me.City.Size = New System.Drawing.Size(297, 20)
        Me.City.TabIndex = 41
        '
        'Orlando
        '
        Me.Orlando.AutoSize = True
        Me.Orlando.Location = New System.Drawing.Point(314, 37)
        Me.Orlando.Name = "Orlando"
        Me.Orlando.Size = New System.Drawing.Size(63, 17)
        Me.Orlando.TabIndex = 40
        Me.Orlando.Text = "Orlando"
        Me.Orlando.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(47, 121)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "City"
        '
        'UAHead1
        '
        Me.UAHead1.Image = My.Resources.Resources.Orlando
        Me.UAHead1.Location = New System.Drawing.Point(7, 7)
        Me.UAHead1.Name = "UAHead1"
        Me.UAHead1.Size = New System.Drawing.Size(64, 59)
        Me.UAHead1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead1.TabIndex = 28
        Me.UAHead1.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Parish Name"
        '
        'ParishName
        '
        Me.ParishName.Location = New System.Drawing.Point(80, 92)
        Me.ParishName.Name = "ParishName"
        Me.ParishName.Size = New System.Drawing.Size(297, 20)
        Me.ParishName.TabIndex = 6
        '
        'ShowName
        '
        Me.ShowName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowName.Location = New System.Drawing.Point(105, 57)
        Me.ShowName.Name = "ShowName"
        Me.ShowName.Size = New System.Drawing.Size(255, 21)
        Me.ShowName.TabIndex = 2
        Me.ShowName.Text = "Label1"
        '
        'UAHead2
        '
        Me.UAHead2.Image = My.Resources.Resources.NorOrlando
        Me.UAHead2.Location = New System.Drawing.Point(7, 7)
        Me.UAHead2.Name = "UAHead2"
        Me.UAHead2.Size = New System.Drawing.Size(64, 59)
        Me.UAHead2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead2.TabIndex = 38
        Me.UAHead2.TabStop = False
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.FLT3)
        Me.Tab2.Controls.Add(Me.FLT2)
        Me.Tab2.Controls.Add(Me.FLT1)
        Me.Tab2.Controls.Add(Me.Label15)
        Me.Tab2.Controls.Add(Me.L1)
        Me.Tab2.Location = New System.Drawing.Point(4, 22)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab2.Size = New System.Drawing.Size(397, 332)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "Parishioner List"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'FLT3
        '
        Me.FLT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FLT3.Location = New System.Drawing.Point(246, 28)
        Me.FLT3.Name = "FLT3"
        Me.FLT3.Size = New System.Drawing.Size(130, 17)
        Me.FLT3.TabIndex = 8
        Me.FLT3.Text = "FMT1"
        '
        'FLT2
        '
        Me.FLT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FLT2.Location = New System.Drawing.Point(110, 28)
        Me.FLT2.Name = "FLT2"
        Me.FLT2.Size = New System.Drawing.Size(130, 17)
        Me.FLT2.TabIndex = 7
        Me.FLT2.Text = "FMT1"
        '
        'FLT1
        '
        Me.FLT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FLT1.Location = New System.Drawing.Point(35, 28)
        Me.FLT1.Name = "FLT1"
        Me.FLT1.Size = New System.Drawing.Size(130, 17)
        Me.FLT1.TabIndex = 6
        Me.FLT1.Text = "FMT1"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(6, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(174, 18)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Parishioner List"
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
        Me.L1.Location = New System.Drawing.Point(6, 47)
        Me.L1.Name = "L1"
        Me.L1.ReadOnly = True
        Me.L1.RowHeadersVisible = False
        Me.L1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L1.Size = New System.Drawing.Size(381, 279)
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
        '
        'L1_FMT2
        '
        Me.L1_FMT2.HeaderText = "FMT2"
        Me.L1_FMT2.Name = "L1_FMT2"
        Me.L1_FMT2.ReadOnly = True
        Me.L1_FMT2.Width = 150
        '
        'L1_FMT3
        '
        Me.L1_FMT3.HeaderText = "FMT3"
        Me.L1_FMT3.Name = "L1_FMT3"
        Me.L1_FMT3.ReadOnly = True
        '
        'EditB
        '
        Me.EditB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditB.Location = New System.Drawing.Point(86, 362)
        Me.EditB.Name = "EditB"
        Me.EditB.Size = New System.Drawing.Size(75, 23)
        Me.EditB.TabIndex = 1
        Me.EditB.Text = "Edit"
        Me.EditB.UseVisualStyleBackColor = True
        '
        'OkB
        '
        Me.OkB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkB.Location = New System.Drawing.Point(167, 362)
        Me.OkB.Name = "OkB"
        Me.OkB.Size = New System.Drawing.Size(75, 23)
        Me.OkB.TabIndex = 2
        Me.OkB.Text = "Close"
        Me.OkB.UseVisualStyleBackColor = True
        '
        'CancelB
        '
        Me.CancelB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelB.Location = New System.Drawing.Point(249, 362)
        Me.CancelB.Name = "CancelB"
        Me.CancelB.Size = New System.Drawing.Size(75, 23)
        Me.CancelB.TabIndex = 3
        Me.CancelB.Text = "Cancel"
        Me.CancelB.UseVisualStyleBackColor = True
        '
        'ApplyB
        '
        Me.ApplyB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyB.Location = New System.Drawing.Point(330, 362)
        Me.ApplyB.Name = "ApplyB"
        Me.ApplyB.Size = New System.Drawing.Size(75, 23)
        Me.ApplyB.TabIndex = 4
        Me.ApplyB.Text = "Save"
        Me.ApplyB.UseVisualStyleBackColor = True
        '
        'EditParish
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 397)
        Me.Controls.Add(Me.ApplyB)
        Me.Controls.Add(Me.CancelB)
        Me.Controls.Add(Me.OkB)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "EditParish"
        Me.Text = "EditTemplate21"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UAHead2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab2.ResumeLayout(False)
        CType(Me.L1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Tab1 As TabPage
    Friend WithEvents Tab2 As TabPage
    Friend WithEvents ShowName As Label
    Friend WithEvents UAHead1 As PictureBox
    Friend WithEvents EditB As Button
    Friend WithEvents OkB As Button
    Friend WithEvents CancelB As Button
    Friend WithEvents ApplyB As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents L1 As DataGridView
    Friend WithEvents FLT1 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ParishName As TextBox
    Friend WithEvents UAHead2 As PictureBox
    Friend WithEvents City As TextBox
    Friend WithEvents Orlando As CheckBox
    Friend WithEvents Notes As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Area As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents FLT3 As Label
    Friend WithEvents FLT2 As Label
    Friend WithEvents L1_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L1_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L1_IMG As DataGridViewImageColumn
    Friend WithEvents L1_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT3 As DataGridViewTextBoxColumn
End Class
