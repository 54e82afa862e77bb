<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DebugF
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
        Me.Test1 = New System.Windows.Forms.Button()
        Me.UserID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.F_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.FMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FMT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FMT3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Test1
        '
        Me.Test1.Location = New System.Drawing.Point(12, 12)
        Me.Test1.Name = "Test1"
        Me.Test1.Size = New System.Drawing.Size(75, 23)
        Me.Test1.TabIndex = 0
        Me.Test1.Text = "TestLoad"
        Me.Test1.UseVisualStyleBackColor = True
        '
        'UserID
        '
        Me.UserID.Location = New System.Drawing.Point(61, 57)
        Me.UserID.Name = "UserID"
        Me.UserID.Size = New System.Drawing.Size(148, 20)
        Me.UserID.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "User ID"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.CausesValidation = False
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.F_ID, Me.IMG, Me.FMT1, Me.FMT2, Me.FMT3})
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV.Location = New System.Drawing.Point(12, 102)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(381, 321)
        Me.DGV.TabIndex = 3
        '
        'F_ID
        '
        Me.F_ID.HeaderText = "F_ID"
        Me.F_ID.Name = "F_ID"
        Me.F_ID.ReadOnly = True
        Me.F_ID.Visible = False
        '
        'IMG
        '
        Me.IMG.HeaderText = "IMG"
        Me.IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.IMG.Name = "IMG"
        Me.IMG.ReadOnly = True
        Me.IMG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IMG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.IMG.Width = 30
        '
        'FMT1
        '
        Me.FMT1.HeaderText = "FMT1"
        Me.FMT1.Name = "FMT1"
        Me.FMT1.ReadOnly = True
        '
        'FMT2
        '
        Me.FMT2.HeaderText = "FMT2"
        Me.FMT2.Name = "FMT2"
        Me.FMT2.ReadOnly = True
        Me.FMT2.Width = 150
        '
        'FMT3
        '
        Me.FMT3.HeaderText = "FMT3"
        Me.FMT3.Name = "FMT3"
        Me.FMT3.ReadOnly = True
        '
        'DebugF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 435)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UserID)
        Me.Controls.Add(Me.Test1)
        Me.Name = "DebugF"
        Me.Text = "Debug"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Test1 As Button
    Friend WithEvents UserID As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents DGV As DataGridView
    Friend WithEvents F_ID As DataGridViewTextBoxColumn
    Friend WithEvents IMG As DataGridViewImageColumn
    Friend WithEvents FMT1 As DataGridViewTextBoxColumn
    Friend WithEvents FMT2 As DataGridViewTextBoxColumn
    Friend WithEvents FMT3 As DataGridViewTextBoxColumn
End Class
