<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditTalkG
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
        Me.GoWeekend = New System.Windows.Forms.Button()
        Me.GoTalk = New System.Windows.Forms.Button()
        Me.GoPerson = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WeekendID = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TalkID = New System.Windows.Forms.ComboBox()
        Me.UAHead1 = New System.Windows.Forms.PictureBox()
        Me.PersonID = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ShowName = New System.Windows.Forms.Label()
        Me.EditB = New System.Windows.Forms.Button()
        Me.OkB = New System.Windows.Forms.Button()
        Me.CancelB = New System.Windows.Forms.Button()
        Me.ApplyB = New System.Windows.Forms.Button()
        Me.DeleteB = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        CType(Me.UAHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Location = New System.Drawing.Point(3, -2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(405, 241)
        Me.TabControl1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.GoWeekend)
        Me.Tab1.Controls.Add(Me.GoTalk)
        Me.Tab1.Controls.Add(Me.GoPerson)
        Me.Tab1.Controls.Add(Me.Label1)
        Me.Tab1.Controls.Add(Me.WeekendID)
        Me.Tab1.Controls.Add(Me.Label14)
        Me.Tab1.Controls.Add(Me.TalkID)
        Me.Tab1.Controls.Add(Me.UAHead1)
        Me.Tab1.Controls.Add(Me.PersonID)
        Me.Tab1.Controls.Add(Me.Label12)
        Me.Tab1.Controls.Add(Me.Label9)
        Me.Tab1.Controls.Add(Me.ShowName)
        Me.Tab1.Location = New System.Drawing.Point(4, 22)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1.Size = New System.Drawing.Size(397, 215)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "General"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'GoWeekend
        '
        Me.GoWeekend.Location = New System.Drawing.Point(346, 151)
        Me.GoWeekend.Name = "GoWeekend"
        Me.GoWeekend.Size = New System.Drawing.Size(41, 23)
        Me.GoWeekend.TabIndex = 40
        Me.GoWeekend.Text = "Load"
        Me.GoWeekend.UseVisualStyleBackColor = True
        '
        'GoTalk
        '
        Me.GoTalk.Location = New System.Drawing.Point(346, 124)
        Me.GoTalk.Name = "GoTalk"
        Me.GoTalk.Size = New System.Drawing.Size(41, 23)
        Me.GoTalk.TabIndex = 39
        Me.GoTalk.Text = "Load"
        Me.GoTalk.UseVisualStyleBackColor = True
        '
        'GoPerson
        '
        Me.GoPerson.Location = New System.Drawing.Point(346, 97)
        Me.GoPerson.Name = "GoPerson"
        Me.GoPerson.Size = New System.Drawing.Size(41, 23)
        Me.GoPerson.TabIndex = 38
        Me.GoPerson.Text = "Load"
        Me.GoPerson.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 156)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Weekend"
        '
        'WeekendID
        '
        Me.WeekendID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.WeekendID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.WeekendID.FormattingEnabled = True
        Me.WeekendID.Location = New System.Drawing.Point(89, 153)
        Me.WeekendID.Name = "WeekendID"
        Me.WeekendID.Size = New System.Drawing.Size(252, 21)
        Me.WeekendID.TabIndex = 36
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 129)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Talk Given"
        '
        'TalkID
        '
        Me.TalkID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TalkID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TalkID.FormattingEnabled = True
        Me.TalkID.Location = New System.Drawing.Point(89, 126)
        Me.TalkID.Name = "TalkID"
        Me.TalkID.Size = New System.Drawing.Size(252, 21)
        Me.TalkID.TabIndex = 34
        '
        'UAHead1
        '
        Me.UAHead1.Image = My.Resources.Resources.Speach
        Me.UAHead1.Location = New System.Drawing.Point(9, 15)
        Me.UAHead1.Name = "UAHead1"
        Me.UAHead1.Size = New System.Drawing.Size(61, 65)
        Me.UAHead1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UAHead1.TabIndex = 28
        Me.UAHead1.TabStop = False
        '
        'PersonID
        '
        Me.PersonID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.PersonID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PersonID.FormattingEnabled = True
        Me.PersonID.Location = New System.Drawing.Point(89, 99)
        Me.PersonID.Name = "PersonID"
        Me.PersonID.Size = New System.Drawing.Size(252, 21)
        Me.PersonID.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Servant Name"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(37, 199)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(350, 2)
        Me.Label9.TabIndex = 18
        '
        'ShowName
        '
        Me.ShowName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowName.Location = New System.Drawing.Point(93, 33)
        Me.ShowName.Name = "ShowName"
        Me.ShowName.Size = New System.Drawing.Size(282, 21)
        Me.ShowName.TabIndex = 2
        Me.ShowName.Text = "Label1"
        '
        'EditB
        '
        Me.EditB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditB.Location = New System.Drawing.Point(84, 245)
        Me.EditB.Name = "EditB"
        Me.EditB.Size = New System.Drawing.Size(75, 23)
        Me.EditB.TabIndex = 1
        Me.EditB.Text = "Edit"
        Me.EditB.UseVisualStyleBackColor = True
        '
        'OkB
        '
        Me.OkB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkB.Location = New System.Drawing.Point(165, 245)
        Me.OkB.Name = "OkB"
        Me.OkB.Size = New System.Drawing.Size(75, 23)
        Me.OkB.TabIndex = 2
        Me.OkB.Text = "Close"
        Me.OkB.UseVisualStyleBackColor = True
        '
        'CancelB
        '
        Me.CancelB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelB.Location = New System.Drawing.Point(247, 245)
        Me.CancelB.Name = "CancelB"
        Me.CancelB.Size = New System.Drawing.Size(75, 23)
        Me.CancelB.TabIndex = 3
        Me.CancelB.Text = "Cancel"
        Me.CancelB.UseVisualStyleBackColor = True
        '
        'ApplyB
        '
        Me.ApplyB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyB.Location = New System.Drawing.Point(328, 245)
        Me.ApplyB.Name = "ApplyB"
        Me.ApplyB.Size = New System.Drawing.Size(75, 23)
        Me.ApplyB.TabIndex = 4
        Me.ApplyB.Text = "Save"
        Me.ApplyB.UseVisualStyleBackColor = True
        '
        'DeleteB
        '
        Me.DeleteB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteB.Location = New System.Drawing.Point(2, 245)
        Me.DeleteB.Name = "DeleteB"
        Me.DeleteB.Size = New System.Drawing.Size(57, 23)
        Me.DeleteB.TabIndex = 6
        Me.DeleteB.Text = "Delete"
        Me.DeleteB.UseVisualStyleBackColor = True
        '
        'EditTalkG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 280)
        Me.Controls.Add(Me.DeleteB)
        Me.Controls.Add(Me.ApplyB)
        Me.Controls.Add(Me.CancelB)
        Me.Controls.Add(Me.OkB)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "EditTalkG"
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
    Friend WithEvents Label14 As Label
    Friend WithEvents TalkID As ComboBox
    Friend WithEvents UAHead1 As PictureBox
    Friend WithEvents PersonID As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents ShowName As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents WeekendID As ComboBox
    Friend WithEvents GoPerson As Button
    Friend WithEvents GoWeekend As Button
    Friend WithEvents GoTalk As Button
    Friend WithEvents DeleteB As Button
End Class
