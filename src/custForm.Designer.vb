<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class custForm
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
        Me.TopLabel = New System.Windows.Forms.Label
        Me.CustList = New System.Windows.Forms.ListView
        Me.SelectBut = New System.Windows.Forms.Button
        Me.ExitBut = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TopLabel
        '
        Me.TopLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopLabel.Location = New System.Drawing.Point(12, 9)
        Me.TopLabel.Name = "TopLabel"
        Me.TopLabel.Size = New System.Drawing.Size(760, 24)
        Me.TopLabel.TabIndex = 3
        Me.TopLabel.Text = "Suppliers"
        '
        'CustList
        '
        Me.CustList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CustList.Columns.Add("Name", 220)
        Me.CustList.Columns.Add("Acc", 60)
        Me.CustList.Columns.Add("First", 100)
        Me.CustList.Columns.Add("Contact", 120)
        Me.CustList.Columns.Add("City", 120)
        Me.CustList.Columns.Add("Phone", 110)
        Me.CustList.FullRowSelect = True
        Me.CustList.HideSelection = False
        Me.CustList.Location = New System.Drawing.Point(12, 38)
        Me.CustList.MultiSelect = False
        Me.CustList.Name = "CustList"
        Me.CustList.Size = New System.Drawing.Size(760, 470)
        Me.CustList.TabIndex = 0
        Me.CustList.View = System.Windows.Forms.View.Details
        '
        'SelectBut
        '
        Me.SelectBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectBut.Location = New System.Drawing.Point(560, 516)
        Me.SelectBut.Name = "SelectBut"
        Me.SelectBut.Size = New System.Drawing.Size(100, 32)
        Me.SelectBut.TabIndex = 1
        Me.SelectBut.Text = "&Select"
        '
        'ExitBut
        '
        Me.ExitBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitBut.Location = New System.Drawing.Point(672, 516)
        Me.ExitBut.Name = "ExitBut"
        Me.ExitBut.Size = New System.Drawing.Size(100, 32)
        Me.ExitBut.TabIndex = 2
        Me.ExitBut.Text = "E&xit"
        '
        'custForm
        '
        Me.AcceptButton = Me.SelectBut
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.CancelButton = Me.ExitBut
        Me.ClientSize = New System.Drawing.Size(784, 560)
        Me.Controls.Add(Me.ExitBut)
        Me.Controls.Add(Me.SelectBut)
        Me.Controls.Add(Me.CustList)
        Me.Controls.Add(Me.TopLabel)
        Me.Name = "custForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Suppliers"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopLabel As System.Windows.Forms.Label
    Friend WithEvents CustList As System.Windows.Forms.ListView
    Friend WithEvents SelectBut As System.Windows.Forms.Button
    Friend WithEvents ExitBut As System.Windows.Forms.Button

End Class
