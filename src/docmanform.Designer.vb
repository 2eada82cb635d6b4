<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class docmanform
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.listNameLabel = New System.Windows.Forms.Label
        Me.DocList = New System.Windows.Forms.ListBox
        Me.AddBut = New System.Windows.Forms.Button
        Me.OpenBut = New System.Windows.Forms.Button
        Me.DelBut = New System.Windows.Forms.Button
        Me.ExitBut = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'listNameLabel
        '
        Me.listNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listNameLabel.Location = New System.Drawing.Point(12, 9)
        Me.listNameLabel.Name = "listNameLabel"
        Me.listNameLabel.Size = New System.Drawing.Size(560, 22)
        Me.listNameLabel.TabIndex = 5
        Me.listNameLabel.Text = "Documents"
        '
        'DocList
        '
        Me.DocList.IntegralHeight = False
        Me.DocList.Location = New System.Drawing.Point(12, 36)
        Me.DocList.Name = "DocList"
        Me.DocList.Size = New System.Drawing.Size(440, 300)
        Me.DocList.Sorted = True
        Me.DocList.TabIndex = 0
        '
        'AddBut
        '
        Me.AddBut.Location = New System.Drawing.Point(464, 36)
        Me.AddBut.Name = "AddBut"
        Me.AddBut.Size = New System.Drawing.Size(108, 32)
        Me.AddBut.TabIndex = 1
        Me.AddBut.Text = "&Add"
        '
        'OpenBut
        '
        Me.OpenBut.Location = New System.Drawing.Point(464, 76)
        Me.OpenBut.Name = "OpenBut"
        Me.OpenBut.Size = New System.Drawing.Size(108, 32)
        Me.OpenBut.TabIndex = 2
        Me.OpenBut.Text = "&Open"
        '
        'DelBut
        '
        Me.DelBut.Location = New System.Drawing.Point(464, 116)
        Me.DelBut.Name = "DelBut"
        Me.DelBut.Size = New System.Drawing.Size(108, 32)
        Me.DelBut.TabIndex = 3
        Me.DelBut.Text = "&Delete"
        '
        'ExitBut
        '
        Me.ExitBut.Location = New System.Drawing.Point(464, 304)
        Me.ExitBut.Name = "ExitBut"
        Me.ExitBut.Size = New System.Drawing.Size(108, 32)
        Me.ExitBut.TabIndex = 4
        Me.ExitBut.Text = "E&xit"
        '
        'docmanform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.CancelButton = Me.ExitBut
        Me.ClientSize = New System.Drawing.Size(584, 348)
        Me.Controls.Add(Me.ExitBut)
        Me.Controls.Add(Me.DelBut)
        Me.Controls.Add(Me.OpenBut)
        Me.Controls.Add(Me.AddBut)
        Me.Controls.Add(Me.DocList)
        Me.Controls.Add(Me.listNameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "docmanform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documents"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents listNameLabel As System.Windows.Forms.Label
    Friend WithEvents DocList As System.Windows.Forms.ListBox
    Friend WithEvents AddBut As System.Windows.Forms.Button
    Friend WithEvents OpenBut As System.Windows.Forms.Button
    Friend WithEvents DelBut As System.Windows.Forms.Button
    Friend WithEvents ExitBut As System.Windows.Forms.Button

End Class
