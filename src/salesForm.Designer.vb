<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class salesForm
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
        Me.SalesList = New System.Windows.Forms.ListView
        Me.ExitBut = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TopLabel
        '
        Me.TopLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopLabel.Location = New System.Drawing.Point(12, 9)
        Me.TopLabel.Name = "TopLabel"
        Me.TopLabel.Size = New System.Drawing.Size(860, 24)
        Me.TopLabel.TabIndex = 2
        Me.TopLabel.Text = "Purchases"
        '
        'SalesList
        '
        Me.SalesList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SalesList.Columns.Add("Order", 80)
        Me.SalesList.Columns.Add("Date", 85)
        Me.SalesList.Columns.Add("Part", 130)
        Me.SalesList.Columns.Add("Description", 330)
        Me.SalesList.Columns.Add("Qty", 70, System.Windows.Forms.HorizontalAlignment.Right)
        Me.SalesList.Columns.Add("Cost", 90, System.Windows.Forms.HorizontalAlignment.Right)
        Me.SalesList.FullRowSelect = True
        Me.SalesList.HideSelection = False
        Me.SalesList.Location = New System.Drawing.Point(12, 38)
        Me.SalesList.MultiSelect = False
        Me.SalesList.Name = "SalesList"
        Me.SalesList.Size = New System.Drawing.Size(860, 470)
        Me.SalesList.TabIndex = 0
        Me.SalesList.View = System.Windows.Forms.View.Details
        '
        'ExitBut
        '
        Me.ExitBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitBut.Location = New System.Drawing.Point(772, 516)
        Me.ExitBut.Name = "ExitBut"
        Me.ExitBut.Size = New System.Drawing.Size(100, 32)
        Me.ExitBut.TabIndex = 1
        Me.ExitBut.Text = "E&xit"
        '
        'salesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.CancelButton = Me.ExitBut
        Me.ClientSize = New System.Drawing.Size(884, 560)
        Me.Controls.Add(Me.ExitBut)
        Me.Controls.Add(Me.SalesList)
        Me.Controls.Add(Me.TopLabel)
        Me.Name = "salesForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchases"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopLabel As System.Windows.Forms.Label
    Friend WithEvents SalesList As System.Windows.Forms.ListView
    Friend WithEvents ExitBut As System.Windows.Forms.Button

End Class
