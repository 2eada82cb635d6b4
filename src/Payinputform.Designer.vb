<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Payinputform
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
        Me.supLabel = New System.Windows.Forms.Label
        Me.ordCap = New System.Windows.Forms.Label
        Me.ordLabel = New System.Windows.Forms.Label
        Me.amountCap = New System.Windows.Forms.Label
        Me.amountLabel = New System.Windows.Forms.Label
        Me.taxCap = New System.Windows.Forms.Label
        Me.taxLabel = New System.Windows.Forms.Label
        Me.catCap = New System.Windows.Forms.Label
        Me.catLabel = New System.Windows.Forms.Label
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.supLabel.Location = New System.Drawing.Point(12, 12)
        Me.supLabel.Size = New System.Drawing.Size(276, 18)
        Me.supLabel.Text = ""
        Me.supLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.supLabel.Name = "supLabel"
        Me.ordCap.Location = New System.Drawing.Point(12, 40)
        Me.ordCap.Size = New System.Drawing.Size(100, 18)
        Me.ordCap.Text = "Order"
        Me.ordCap.Name = "ordCap"
        Me.ordLabel.Location = New System.Drawing.Point(120, 40)
        Me.ordLabel.Size = New System.Drawing.Size(160, 18)
        Me.ordLabel.Text = ""
        Me.ordLabel.Name = "ordLabel"
        Me.amountCap.Location = New System.Drawing.Point(12, 64)
        Me.amountCap.Size = New System.Drawing.Size(100, 18)
        Me.amountCap.Text = "Amount"
        Me.amountCap.Name = "amountCap"
        Me.amountLabel.Location = New System.Drawing.Point(120, 64)
        Me.amountLabel.Size = New System.Drawing.Size(160, 18)
        Me.amountLabel.Text = ""
        Me.amountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.amountLabel.Name = "amountLabel"
        Me.taxCap.Location = New System.Drawing.Point(12, 88)
        Me.taxCap.Size = New System.Drawing.Size(100, 18)
        Me.taxCap.Text = "Tax"
        Me.taxCap.Name = "taxCap"
        Me.taxLabel.Location = New System.Drawing.Point(120, 88)
        Me.taxLabel.Size = New System.Drawing.Size(160, 18)
        Me.taxLabel.Text = ""
        Me.taxLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.taxLabel.Name = "taxLabel"
        Me.catCap.Location = New System.Drawing.Point(12, 112)
        Me.catCap.Size = New System.Drawing.Size(100, 18)
        Me.catCap.Text = "Category"
        Me.catCap.Name = "catCap"
        Me.catLabel.Location = New System.Drawing.Point(120, 112)
        Me.catLabel.Size = New System.Drawing.Size(160, 18)
        Me.catLabel.Text = ""
        Me.catLabel.Name = "catLabel"
        Me.OK_Button.Location = New System.Drawing.Point(112, 144)
        Me.OK_Button.Size = New System.Drawing.Size(80, 28)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        Me.Cancel_Button.Location = New System.Drawing.Point(200, 144)
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 28)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.catLabel)
        Me.Controls.Add(Me.catCap)
        Me.Controls.Add(Me.taxLabel)
        Me.Controls.Add(Me.taxCap)
        Me.Controls.Add(Me.amountLabel)
        Me.Controls.Add(Me.amountCap)
        Me.Controls.Add(Me.ordLabel)
        Me.Controls.Add(Me.ordCap)
        Me.Controls.Add(Me.supLabel)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(300, 184)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fill to Creditors"
        Me.Name = "Payinputform"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents supLabel As System.Windows.Forms.Label
    Friend WithEvents ordCap As System.Windows.Forms.Label
    Friend WithEvents ordLabel As System.Windows.Forms.Label
    Friend WithEvents amountCap As System.Windows.Forms.Label
    Friend WithEvents amountLabel As System.Windows.Forms.Label
    Friend WithEvents taxCap As System.Windows.Forms.Label
    Friend WithEvents taxLabel As System.Windows.Forms.Label
    Friend WithEvents catCap As System.Windows.Forms.Label
    Friend WithEvents catLabel As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
