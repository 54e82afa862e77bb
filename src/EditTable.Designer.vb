<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EditTable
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
        Me.AddPersonB = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableNam = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.L1 = New System.Windows.Forms.DataGridView()
        Me.L1_IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.L1_FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_FMT3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.L1_NEXT_FORM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoWeekend = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WeekendID = New System.Windows.Forms.ComboBox()
        Me.UAHead1 = New System.Windows.Forms.PictureBox()
        Me.ShowName = New System.Windows.Forms.Label()
        Me.EditB = New System.Windows.Forms.Button()
        Me.OkB = New System.Windows.Forms.Button()
        Me.CancelB = New System.Windows.Forms.Button()
        Me.ApplyB = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Location = New System.Drawing.Point(4, -2)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(540, 550)
        Me.TabControl1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.AddPersonB)
        Me.Tab1.Controls.Add(Me.Label4)
        Me.Tab1.Controls.Add(Me.TableNam)
        Me.Tab1.Controls.Add(Me.Label16)
        Me.Tab1.Controls.Add(Me.L1)
        Me.Tab1.Controls.Add(Me.GoWeekend)
        Me.Tab1.Controls.Add(Me.Label1)
        Me.Tab1.Controls.Add(Me.WeekendID)
        Me.Tab1.Controls.Add(Me.UAHead1)
        Me.Tab1.Controls.Add(Me.ShowName)
        Me.Tab1.Location = New System.Drawing.Point(4, 25)
        Me.Tab1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab1.Size = New System.Drawing.Size(532, 521)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'AddPersonB
        '
        Me.AddPersonB.Location = New System.Drawing.Point(464, 212)
        Me.AddPersonB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.AddPersonB.Name = "AddPersonB"
        Me.AddPersonB.Size = New System.Drawing.Size(55, 26)
        Me.AddPersonB.TabIndex = 46
        Me.AddPersonB.Text = "Add"
        Me.AddPersonB.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 156)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 17)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Table Name"
        '
        'TableNam
        '
        Me.TableNam.Location = New System.Drawing.Point(119, 153)
        Me.TableNam.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableNam.Name = "TableNam"
        Me.TableNam.Size = New System.Drawing.Size(395, 22)
        Me.TableNam.TabIndex = 44
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(35, 213)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(481, 23)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Table Member                    Secretary          Tbl Ldr"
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
        Me.L1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.L1_IMG, Me.L1_FMT1, Me.L1_FMT2, Me.L1_FMT3, Me.L1_F_ID, Me.L1_NEXT_FORM})
        Me.L1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.L1.Location = New System.Drawing.Point(11, 240)
        Me.L1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.L1.Name = "L1"
        Me.L1.ReadOnly = True
        Me.L1.RowHeadersVisible = False
        Me.L1.RowTemplate.Height = 24
        Me.L1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.L1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.L1.Size = New System.Drawing.Size(508, 236)
        Me.L1.TabIndex = 41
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
        '
        'L1_FMT3
        '
        Me.L1_FMT3.HeaderText = "FMT3"
        Me.L1_FMT3.Name = "L1_FMT3"
        Me.L1_FMT3.ReadOnly = True
        Me.L1_FMT3.Width = 200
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
        'GoWeekend
        '
        Me.GoWeekend.Location = New System.Drawing.Point(461, 108)
        Me.GoWeekend.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GoWeekend.Name = "GoWeekend"
        Me.GoWeekend.Size = New System.Drawing.Size(55, 28)
        Me.GoWeekend.TabIndex = 40
        Me.GoWeekend.Text = "Load"
        Me.GoWeekend.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 114)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 17)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Weekend"
        '
        'WeekendID
        '
        Me.WeekendID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.WeekendID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.WeekendID.FormattingEnabled = True
        Me.WeekendID.Location = New System.Drawing.Point(119, 111)
        Me.WeekendID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.WeekendID.Name = "WeekendID"
        Me.WeekendID.Size = New System.Drawing.Size(335, 24)
        Me.WeekendID.TabIndex = 36
        '
        'UAHead1
        '
        Me.UAHead1.Image = My.Resources.Resources.Table
        Me.UAHead1.Location = New System.Drawing.Point(16, 18)
        Me.UAHead1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UAHead1.Name = "UAHead1"
        Me.UAHead1.Size = New System.Drawing.Size(81, 80)
        Me.UAHead1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead1.TabIndex = 28
        Me.UAHead1.TabStop = False
        '
        'ShowName
        '
        Me.ShowName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowName.Location = New System.Drawing.Point(124, 41)
        Me.ShowName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ShowName.Name = "ShowName"
        Me.ShowName.Size = New System.Drawing.Size(376, 26)
        Me.ShowName.TabIndex = 2
        Me.ShowName.Text = "Label1"
        '
        'EditB
        '
        Me.EditB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditB.Location = New System.Drawing.Point(112, 555)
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
        Me.OkB.Location = New System.Drawing.Point(220, 555)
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
        Me.CancelB.Location = New System.Drawing.Point(329, 555)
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
        Me.ApplyB.Location = New System.Drawing.Point(437, 555)
        Me.ApplyB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ApplyB.Name = "ApplyB"
        Me.ApplyB.Size = New System.Drawing.Size(100, 28)
        Me.ApplyB.TabIndex = 4
        Me.ApplyB.Text = "Save"
        Me.ApplyB.UseVisualStyleBackColor = True
        '
        'EditTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 596)
        Me.Controls.Add(Me.ApplyB)
        Me.Controls.Add(Me.CancelB)
        Me.Controls.Add(Me.OkB)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "EditTable"
        Me.Text = "Fenvorix1"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        CType(Me.L1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents EditB As Button
    Friend WithEvents OkB As Button
    Friend WithEvents CancelB As Button
    Friend WithEvents ApplyB As Button
    Friend WithEvents Tab1 As TabPage
    Friend WithEvents UAHead1 As PictureBox
    Friend WithEvents ShowName As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents WeekendID As ComboBox
    Friend WithEvents GoWeekend As Button
    Friend WithEvents L1 As DataGridView
    Friend WithEvents Label16 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TableNam As TextBox
    Friend WithEvents L1_IMG As DataGridViewImageColumn
    Friend WithEvents L1_FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents L1_FMT3 As DataGridViewTextBoxColumn
    Friend WithEvents L1_F_ID As DataGridViewTextBoxColumn
    Friend WithEvents L1_NEXT_FORM As DataGridViewTextBoxColumn
    Friend WithEvents AddPersonB As Button
End Class
