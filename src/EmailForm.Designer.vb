<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.HostLabel = New System.Windows.Forms.Label
        Me.FromLabel = New System.Windows.Forms.Label
        Me.FromTxt = New System.Windows.Forms.TextBox
        Me.ToLabel = New System.Windows.Forms.Label
        Me.ToTxt = New System.Windows.Forms.TextBox
        Me.SubjectLabel = New System.Windows.Forms.Label
        Me.SubjectTxt = New System.Windows.Forms.TextBox
        Me.MessageTxt = New System.Windows.Forms.TextBox
        Me.lheadCk = New System.Windows.Forms.CheckBox
        Me.AttachLabel = New System.Windows.Forms.Label
        Me.Attachlst = New System.Windows.Forms.ListBox
        Me.AttachBut = New System.Windows.Forms.Button
        Me.SendBut = New System.Windows.Forms.Button
        Me.CancelBut = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'HostLabel
        '
        Me.HostLabel.Location = New System.Drawing.Point(12, 9)
        Me.HostLabel.Name = "HostLabel"
        Me.HostLabel.Size = New System.Drawing.Size(536, 18)
        Me.HostLabel.TabIndex = 0
        '
        'FromLabel
        '
        Me.FromLabel.Location = New System.Drawing.Point(12, 33)
        Me.FromLabel.Name = "FromLabel"
        Me.FromLabel.Size = New System.Drawing.Size(70, 20)
        Me.FromLabel.TabIndex = 1
        Me.FromLabel.Text = "From:"
        '
        'FromTxt
        '
        Me.FromTxt.Location = New System.Drawing.Point(88, 30)
        Me.FromTxt.Name = "FromTxt"
        Me.FromTxt.Size = New System.Drawing.Size(460, 20)
        Me.FromTxt.TabIndex = 2
        '
        'ToLabel
        '
        Me.ToLabel.Location = New System.Drawing.Point(12, 59)
        Me.ToLabel.Name = "ToLabel"
        Me.ToLabel.Size = New System.Drawing.Size(70, 20)
        Me.ToLabel.TabIndex = 3
        Me.ToLabel.Text = "To:"
        '
        'ToTxt
        '
        Me.ToTxt.Location = New System.Drawing.Point(88, 56)
        Me.ToTxt.Name = "ToTxt"
        Me.ToTxt.Size = New System.Drawing.Size(460, 20)
        Me.ToTxt.TabIndex = 4
        '
        'SubjectLabel
        '
        Me.SubjectLabel.Location = New System.Drawing.Point(12, 85)
        Me.SubjectLabel.Name = "SubjectLabel"
        Me.SubjectLabel.Size = New System.Drawing.Size(70, 20)
        Me.SubjectLabel.TabIndex = 5
        Me.SubjectLabel.Text = "Subject:"
        '
        'SubjectTxt
        '
        Me.SubjectTxt.Location = New System.Drawing.Point(88, 82)
        Me.SubjectTxt.Name = "SubjectTxt"
        Me.SubjectTxt.Size = New System.Drawing.Size(460, 20)
        Me.SubjectTxt.TabIndex = 6
        '
        'MessageTxt
        '
        Me.MessageTxt.AcceptsReturn = True
        Me.MessageTxt.Location = New System.Drawing.Point(15, 110)
        Me.MessageTxt.Multiline = True
        Me.MessageTxt.Name = "MessageTxt"
        Me.MessageTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageTxt.Size = New System.Drawing.Size(533, 190)
        Me.MessageTxt.TabIndex = 7
        '
        'lheadCk
        '
        Me.lheadCk.Location = New System.Drawing.Point(15, 306)
        Me.lheadCk.Name = "lheadCk"
        Me.lheadCk.Size = New System.Drawing.Size(300, 22)
        Me.lheadCk.TabIndex = 8
        Me.lheadCk.Text = "Put the letterhead above the message"
        '
        'AttachLabel
        '
        Me.AttachLabel.Location = New System.Drawing.Point(12, 334)
        Me.AttachLabel.Name = "AttachLabel"
        Me.AttachLabel.Size = New System.Drawing.Size(100, 18)
        Me.AttachLabel.TabIndex = 9
        Me.AttachLabel.Text = "Attachments:"
        '
        'Attachlst
        '
        Me.Attachlst.HorizontalScrollbar = True
        Me.Attachlst.Location = New System.Drawing.Point(15, 355)
        Me.Attachlst.Name = "Attachlst"
        Me.Attachlst.Size = New System.Drawing.Size(413, 56)
        Me.Attachlst.TabIndex = 10
        '
        'AttachBut
        '
        Me.AttachBut.Location = New System.Drawing.Point(438, 355)
        Me.AttachBut.Name = "AttachBut"
        Me.AttachBut.Size = New System.Drawing.Size(110, 28)
        Me.AttachBut.TabIndex = 11
        Me.AttachBut.Text = "Attach File..."
        '
        'SendBut
        '
        Me.SendBut.Location = New System.Drawing.Point(318, 424)
        Me.SendBut.Name = "SendBut"
        Me.SendBut.Size = New System.Drawing.Size(110, 32)
        Me.SendBut.TabIndex = 12
        Me.SendBut.Text = "Send"
        '
        'CancelBut
        '
        Me.CancelBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBut.Location = New System.Drawing.Point(438, 424)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(110, 32)
        Me.CancelBut.TabIndex = 13
        Me.CancelBut.Text = "Cancel"
        '
        'EmailForm
        '
        Me.AcceptButton = Me.SendBut
        Me.CancelButton = Me.CancelBut
        Me.ClientSize = New System.Drawing.Size(560, 468)
        Me.Controls.Add(Me.HostLabel)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.FromTxt)
        Me.Controls.Add(Me.ToLabel)
        Me.Controls.Add(Me.ToTxt)
        Me.Controls.Add(Me.SubjectLabel)
        Me.Controls.Add(Me.SubjectTxt)
        Me.Controls.Add(Me.MessageTxt)
        Me.Controls.Add(Me.lheadCk)
        Me.Controls.Add(Me.AttachLabel)
        Me.Controls.Add(Me.Attachlst)
        Me.Controls.Add(Me.AttachBut)
        Me.Controls.Add(Me.SendBut)
        Me.Controls.Add(Me.CancelBut)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmailForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send Email"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HostLabel As System.Windows.Forms.Label
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents FromTxt As System.Windows.Forms.TextBox
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents ToTxt As System.Windows.Forms.TextBox
    Friend WithEvents SubjectLabel As System.Windows.Forms.Label
    Friend WithEvents SubjectTxt As System.Windows.Forms.TextBox
    Friend WithEvents MessageTxt As System.Windows.Forms.TextBox
    Friend WithEvents lheadCk As System.Windows.Forms.CheckBox
    Friend WithEvents AttachLabel As System.Windows.Forms.Label
    Friend WithEvents Attachlst As System.Windows.Forms.ListBox
    Friend WithEvents AttachBut As System.Windows.Forms.Button
    Friend WithEvents SendBut As System.Windows.Forms.Button
    Friend WithEvents CancelBut As System.Windows.Forms.Button
End Class
