<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AddGroupToUser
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
        Me.UserID = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UAHead1 = New System.Windows.Forms.PictureBox()
        Me.GroupJoinID = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ShowName = New System.Windows.Forms.Label()
        Me.EditB = New System.Windows.Forms.Button()
        Me.OkB = New System.Windows.Forms.Button()
        Me.CancelB = New System.Windows.Forms.Button()
        Me.ApplyB = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(540, 242)
        Me.TabControl1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.UserID)
        Me.Tab1.Controls.Add(Me.Label1)
        Me.Tab1.Controls.Add(Me.UAHead1)
        Me.Tab1.Controls.Add(Me.GroupJoinID)
        Me.Tab1.Controls.Add(Me.Label12)
        Me.Tab1.Controls.Add(Me.ShowName)
        Me.Tab1.Location = New System.Drawing.Point(4, 25)
        Me.Tab1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tab1.Size = New System.Drawing.Size(532, 213)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'UserID
        '
        Me.UserID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.UserID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UserID.FormattingEnabled = True
        Me.UserID.Location = New System.Drawing.Point(119, 127)
        Me.UserID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UserID.Name = "UserID"
        Me.UserID.Size = New System.Drawing.Size(401, 24)
        Me.UserID.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 130)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 17)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "User Name"
        '
        'UAHead1
        '
        Me.UAHead1.Image = My.Resources.Resources.Group
        Me.UAHead1.Location = New System.Drawing.Point(8, 9)
        Me.UAHead1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.UAHead1.Name = "UAHead1"
        Me.UAHead1.Size = New System.Drawing.Size(81, 91)
        Me.UAHead1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead1.TabIndex = 28
        Me.UAHead1.TabStop = False
        '
        'GroupJoinID
        '
        Me.GroupJoinID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.GroupJoinID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupJoinID.FormattingEnabled = True
        Me.GroupJoinID.Location = New System.Drawing.Point(119, 160)
        Me.GroupJoinID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupJoinID.Name = "GroupJoinID"
        Me.GroupJoinID.Size = New System.Drawing.Size(401, 24)
        Me.GroupJoinID.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 164)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 17)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "GroupName"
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
        Me.EditB.Location = New System.Drawing.Point(112, 250)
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
        Me.OkB.Location = New System.Drawing.Point(220, 250)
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
        Me.CancelB.Location = New System.Drawing.Point(329, 250)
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
        Me.ApplyB.Location = New System.Drawing.Point(437, 250)
        Me.ApplyB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ApplyB.Name = "ApplyB"
        Me.ApplyB.Size = New System.Drawing.Size(100, 28)
        Me.ApplyB.TabIndex = 4
        Me.ApplyB.Text = "Save"
        Me.ApplyB.UseVisualStyleBackColor = True
        '
        'AddGroupToUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 293)
        Me.Controls.Add(Me.ApplyB)
        Me.Controls.Add(Me.CancelB)
        Me.Controls.Add(Me.OkB)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "AddGroupToUser"
        Me.Text = "Fenvorix1"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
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
    Friend WithEvents GroupJoinID As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ShowName As Label
    Friend WithEvents UserID As ComboBox
    Friend WithEvents Label1 As Label
End Class
