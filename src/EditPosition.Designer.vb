<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditPosition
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.Description = New System.Windows.Forms.TextBox()
        Me.Active = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.UAHead1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PositionName = New System.Windows.Forms.TextBox()
        Me.ShowName = New System.Windows.Forms.Label()
        Me.UAHead2 = New System.Windows.Forms.PictureBox()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PosLab = New System.Windows.Forms.Label()
        Me.L1 = New System.Windows.Forms.DataGridView()
        Me.L1_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L1_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FMT3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EditB = New System.Windows.Forms.Button()
        Me.OkB = New System.Windows.Forms.Button()
        Me.CancelB = New System.Windows.Forms.Button()
        Me.ApplyB = New System.Windows.Forms.Button()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UAHead2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab2.SuspendLayout()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Controls.Add(Me.Tab2)
        Me.TabControl1.Location = New System.Drawing.Point(3, -2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(405, 291)
        Me.TabControl1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.Description)
        Me.Tab1.Controls.Add(Me.Active)
        Me.Tab1.Controls.Add(Me.Label13)
        Me.Tab1.Controls.Add(Me.UAHead1)
        Me.Tab1.Controls.Add(Me.Label4)
        Me.Tab1.Controls.Add(Me.PositionName)
        Me.Tab1.Controls.Add(Me.ShowName)
        Me.Tab1.Controls.Add(Me.UAHead2)
        Me.Tab1.Location = New System.Drawing.Point(4, 22)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1.Size = New System.Drawing.Size(397, 265)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'Description
        '
        Me.Description.Location = New System.Drawing.Point(80, 118)
        Me.Description.Multiline = True
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(297, 62)
        Me.Description.TabIndex = 41
        '
        'Active
        '
        Me.Active.AutoSize = True
        Me.Active.Location = New System.Drawing.Point(321, 199)
        Me.Active.Name = "Active"
        Me.Active.Size = New System.Drawing.Size(56, 17)
        Me.Active.TabIndex = 40
        Me.Active.Text = "Active"
        Me.Active.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 121)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Description"
        '
        'UAHead1
        '
        Me.UAHead1.Image = My.Resources.Resources.ActiveJob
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
        Me.Label4.Location = New System.Drawing.Point(30, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Position"
        '
        'PositionName
        '
        Me.PositionName.Location = New System.Drawing.Point(80, 92)
        Me.PositionName.Name = "PositionName"
        Me.PositionName.Size = New System.Drawing.Size(297, 20)
        Me.PositionName.TabIndex = 6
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
        Me.UAHead2.Image = My.Resources.Resources.ObsoleteJob
        Me.UAHead2.Location = New System.Drawing.Point(7, 7)
        Me.UAHead2.Name = "UAHead2"
        Me.UAHead2.Size = New System.Drawing.Size(64, 59)
        Me.UAHead2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead2.TabIndex = 38
        Me.UAHead2.TabStop = False
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.Label16)
        Me.Tab2.Controls.Add(Me.PosLab)
        Me.Tab2.Controls.Add(Me.L1)
        Me.Tab2.Location = New System.Drawing.Point(4, 22)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab2.Size = New System.Drawing.Size(397, 265)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "History Of Position"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(35, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(310, 14)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Team Member                 Team Position Served"
        '
        'PosLab
        '
        Me.PosLab.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLab.ForeColor = System.Drawing.Color.Blue
        Me.PosLab.Location = New System.Drawing.Point(6, 10)
        Me.PosLab.Name = "PosLab"
        Me.PosLab.Size = New System.Drawing.Size(290, 18)
        Me.PosLab.TabIndex = 5
        Me.PosLab.Text = "Position Serevd History"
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
        Me.L1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.L1_F_ID, Me.L1_NEXT_FORM, Me.L1_IMG, Me.L1_FMT1, Me.L1_FMT2, Me.FMT3})
        Me.L1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.L1.Location = New System.Drawing.Point(6, 47)
        Me.L1.Name = "L1"
        Me.L1.ReadOnly = True
        Me.L1.RowHeadersVisible = False
        Me.L1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L1.Size = New System.Drawing.Size(381, 208)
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
        'FMT3
        '
        Me.FMT3.HeaderText = "FMT3"
        Me.FMT3.Name = "FMT3"
        Me.FMT3.ReadOnly = True
        '
        'EditB
        '
        Me.EditB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditB.Location = New System.Drawing.Point(65, 295)
        Me.EditB.Name = "EditB"
        Me.EditB.Size = New System.Drawing.Size(75, 23)
        Me.EditB.TabIndex = 1
        Me.EditB.Text = "Edit"
        Me.EditB.UseVisualStyleBackColor = True
        '
        'OkB
        '
        Me.OkB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkB.Location = New System.Drawing.Point(146, 295)
        Me.OkB.Name = "OkB"
        Me.OkB.Size = New System.Drawing.Size(75, 23)
        Me.OkB.TabIndex = 2
        Me.OkB.Text = "Close"
        Me.OkB.UseVisualStyleBackColor = True
        '
        'CancelB
        '
        Me.CancelB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelB.Location = New System.Drawing.Point(228, 295)
        Me.CancelB.Name = "CancelB"
        Me.CancelB.Size = New System.Drawing.Size(75, 23)
        Me.CancelB.TabIndex = 3
        Me.CancelB.Text = "Cancel"
        Me.CancelB.UseVisualStyleBackColor = True
        '
        'ApplyB
        '
        Me.ApplyB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyB.Location = New System.Drawing.Point(309, 295)
        Me.ApplyB.Name = "ApplyB"
        Me.ApplyB.Size = New System.Drawing.Size(75, 23)
        Me.ApplyB.TabIndex = 4
        Me.ApplyB.Text = "Save"
        Me.ApplyB.UseVisualStyleBackColor = True
        '
        'EditPosition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 332)
        Me.Controls.Add(Me.ApplyB)
        Me.Controls.Add(Me.CancelB)
        Me.Controls.Add(Me.OkB)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "EditPosition"
        Me.Text = "EditTemplate21"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UAHead2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab2.ResumeLayout(False)
        CType(Me.L1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Label16 As Label
    Friend WithEvents PosLab As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents PositionName As TextBox
    Friend WithEvents UAHead2 As PictureBox
    Friend WithEvents Description As TextBox
    Friend WithEvents Active As CheckBox
    Friend WithEvents L1_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L1_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents L1_IMG As DataGridViewImageColumn
    Friend WithEvents L1_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents FMT3 As DataGridViewTextBoxColumn
    Friend WithEvents BindingSource1 As BindingSource
End Class
