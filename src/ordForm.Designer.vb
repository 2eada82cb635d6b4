<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ordForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.addbut = New System.Windows.Forms.Button
        Me.listbut = New System.Windows.Forms.Button
        Me.exitbut = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PreToTotBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.FromNumBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.toNumBox = New System.Windows.Forms.TextBox
        Me.TotBut = New System.Windows.Forms.Button
        Me.prnTotBut = New System.Windows.Forms.Button
        Me.CapTotCostLabel = New System.Windows.Forms.Label
        Me.TotCostLabel = New System.Windows.Forms.Label
        Me.CapTotMarkExLabel = New System.Windows.Forms.Label
        Me.TotMarkExLabel = New System.Windows.Forms.Label
        Me.CapExTaxTotLabel = New System.Windows.Forms.Label
        Me.ExTaxTotLabel = New System.Windows.Forms.Label
        Me.CapTaxTotLabel = New System.Windows.Forms.Label
        Me.TaxTotLabel = New System.Windows.Forms.Label
        Me.CapInvTotLabel = New System.Windows.Forms.Label
        Me.InvTotLabel = New System.Windows.Forms.Label
        Me.CapPartPaidLabel = New System.Windows.Forms.Label
        Me.PartPaidLabel = New System.Windows.Forms.Label
        Me.CapOStandingLabel = New System.Windows.Forms.Label
        Me.OStandingLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        Me.addbut.Location = New System.Drawing.Point(20, 20)
        Me.addbut.Name = "addbut"
        Me.addbut.Size = New System.Drawing.Size(150, 40)
        Me.addbut.Text = "New Order"
        Me.Controls.Add(Me.addbut)
        Me.listbut.Location = New System.Drawing.Point(190, 20)
        Me.listbut.Name = "listbut"
        Me.listbut.Size = New System.Drawing.Size(150, 40)
        Me.listbut.Text = "Order List"
        Me.Controls.Add(Me.listbut)
        Me.exitbut.Location = New System.Drawing.Point(360, 20)
        Me.exitbut.Name = "exitbut"
        Me.exitbut.Size = New System.Drawing.Size(150, 40)
        Me.exitbut.Text = "Exit"
        Me.Controls.Add(Me.exitbut)
        Me.Label1.Location = New System.Drawing.Point(20, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Book"
        Me.Controls.Add(Me.Label1)
        Me.PreToTotBox.Location = New System.Drawing.Point(90, 88)
        Me.PreToTotBox.Name = "PreToTotBox"
        Me.PreToTotBox.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.PreToTotBox)
        Me.Label3.Location = New System.Drawing.Point(150, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Text = "From No."
        Me.Controls.Add(Me.Label3)
        Me.FromNumBox.Location = New System.Drawing.Point(215, 88)
        Me.FromNumBox.Name = "FromNumBox"
        Me.FromNumBox.Size = New System.Drawing.Size(70, 20)
        Me.Controls.Add(Me.FromNumBox)
        Me.Label4.Location = New System.Drawing.Point(300, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 20)
        Me.Label4.Text = "To No."
        Me.Controls.Add(Me.Label4)
        Me.toNumBox.Location = New System.Drawing.Point(355, 88)
        Me.toNumBox.Name = "toNumBox"
        Me.toNumBox.Size = New System.Drawing.Size(70, 20)
        Me.Controls.Add(Me.toNumBox)
        Me.TotBut.Location = New System.Drawing.Point(440, 84)
        Me.TotBut.Name = "TotBut"
        Me.TotBut.Size = New System.Drawing.Size(70, 28)
        Me.TotBut.Text = "Totals"
        Me.Controls.Add(Me.TotBut)
        Me.prnTotBut.Location = New System.Drawing.Point(440, 330)
        Me.prnTotBut.Name = "prnTotBut"
        Me.prnTotBut.Size = New System.Drawing.Size(70, 40)
        Me.prnTotBut.Text = "Print Totals"
        Me.Controls.Add(Me.prnTotBut)
        Me.CapTotCostLabel.Location = New System.Drawing.Point(20, 130)
        Me.CapTotCostLabel.Name = "CapTotCostLabel"
        Me.CapTotCostLabel.Size = New System.Drawing.Size(150, 20)
        Me.CapTotCostLabel.Text = "Total Cost"
        Me.Controls.Add(Me.CapTotCostLabel)
        Me.TotCostLabel.Location = New System.Drawing.Point(180, 130)
        Me.TotCostLabel.Name = "TotCostLabel"
        Me.TotCostLabel.Size = New System.Drawing.Size(150, 20)
        Me.TotCostLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotCostLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Controls.Add(Me.TotCostLabel)
        Me.CapTotMarkExLabel.Location = New System.Drawing.Point(20, 160)
        Me.CapTotMarkExLabel.Name = "CapTotMarkExLabel"
        Me.CapTotMarkExLabel.Size = New System.Drawing.Size(150, 20)
        Me.CapTotMarkExLabel.Text = "Freight Cost"
        Me.Controls.Add(Me.CapTotMarkExLabel)
        Me.TotMarkExLabel.Location = New System.Drawing.Point(180, 160)
        Me.TotMarkExLabel.Name = "TotMarkExLabel"
        Me.TotMarkExLabel.Size = New System.Drawing.Size(150, 20)
        Me.TotMarkExLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotMarkExLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Controls.Add(Me.TotMarkExLabel)
        Me.CapExTaxTotLabel.Location = New System.Drawing.Point(20, 190)
        Me.CapExTaxTotLabel.Name = "CapExTaxTotLabel"
        Me.CapExTaxTotLabel.Size = New System.Drawing.Size(150, 20)
        Me.CapExTaxTotLabel.Text = "Ex Tax Total"
        Me.Controls.Add(Me.CapExTaxTotLabel)
        Me.ExTaxTotLabel.Location = New System.Drawing.Point(180, 190)
        Me.ExTaxTotLabel.Name = "ExTaxTotLabel"
        Me.ExTaxTotLabel.Size = New System.Drawing.Size(150, 20)
        Me.ExTaxTotLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExTaxTotLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Controls.Add(Me.ExTaxTotLabel)
        Me.CapTaxTotLabel.Location = New System.Drawing.Point(20, 220)
        Me.CapTaxTotLabel.Name = "CapTaxTotLabel"
        Me.CapTaxTotLabel.Size = New System.Drawing.Size(150, 20)
        Me.CapTaxTotLabel.Text = "Tax Total"
        Me.Controls.Add(Me.CapTaxTotLabel)
        Me.TaxTotLabel.Location = New System.Drawing.Point(180, 220)
        Me.TaxTotLabel.Name = "TaxTotLabel"
        Me.TaxTotLabel.Size = New System.Drawing.Size(150, 20)
        Me.TaxTotLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TaxTotLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Controls.Add(Me.TaxTotLabel)
        Me.CapInvTotLabel.Location = New System.Drawing.Point(20, 250)
        Me.CapInvTotLabel.Name = "CapInvTotLabel"
        Me.CapInvTotLabel.Size = New System.Drawing.Size(150, 20)
        Me.CapInvTotLabel.Text = "Full Total"
        Me.Controls.Add(Me.CapInvTotLabel)
        Me.InvTotLabel.Location = New System.Drawing.Point(180, 250)
        Me.InvTotLabel.Name = "InvTotLabel"
        Me.InvTotLabel.Size = New System.Drawing.Size(150, 20)
        Me.InvTotLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InvTotLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Controls.Add(Me.InvTotLabel)
        Me.CapPartPaidLabel.Location = New System.Drawing.Point(20, 280)
        Me.CapPartPaidLabel.Name = "CapPartPaidLabel"
        Me.CapPartPaidLabel.Size = New System.Drawing.Size(150, 20)
        Me.CapPartPaidLabel.Text = "Amount Filled"
        Me.Controls.Add(Me.CapPartPaidLabel)
        Me.PartPaidLabel.Location = New System.Drawing.Point(180, 280)
        Me.PartPaidLabel.Name = "PartPaidLabel"
        Me.PartPaidLabel.Size = New System.Drawing.Size(150, 20)
        Me.PartPaidLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PartPaidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Controls.Add(Me.PartPaidLabel)
        Me.CapOStandingLabel.Location = New System.Drawing.Point(20, 310)
        Me.CapOStandingLabel.Name = "CapOStandingLabel"
        Me.CapOStandingLabel.Size = New System.Drawing.Size(150, 20)
        Me.CapOStandingLabel.Text = "Un-filled Total"
        Me.Controls.Add(Me.CapOStandingLabel)
        Me.OStandingLabel.Location = New System.Drawing.Point(180, 310)
        Me.OStandingLabel.Name = "OStandingLabel"
        Me.OStandingLabel.Size = New System.Drawing.Size(150, 20)
        Me.OStandingLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OStandingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Controls.Add(Me.OStandingLabel)
        Me.ClientSize = New System.Drawing.Size(530, 390)
        Me.Name = "ordForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents addbut As System.Windows.Forms.Button
    Friend WithEvents listbut As System.Windows.Forms.Button
    Friend WithEvents exitbut As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PreToTotBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FromNumBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents toNumBox As System.Windows.Forms.TextBox
    Friend WithEvents TotBut As System.Windows.Forms.Button
    Friend WithEvents prnTotBut As System.Windows.Forms.Button
    Friend WithEvents CapTotCostLabel As System.Windows.Forms.Label
    Friend WithEvents TotCostLabel As System.Windows.Forms.Label
    Friend WithEvents CapTotMarkExLabel As System.Windows.Forms.Label
    Friend WithEvents TotMarkExLabel As System.Windows.Forms.Label
    Friend WithEvents CapExTaxTotLabel As System.Windows.Forms.Label
    Friend WithEvents ExTaxTotLabel As System.Windows.Forms.Label
    Friend WithEvents CapTaxTotLabel As System.Windows.Forms.Label
    Friend WithEvents TaxTotLabel As System.Windows.Forms.Label
    Friend WithEvents CapInvTotLabel As System.Windows.Forms.Label
    Friend WithEvents InvTotLabel As System.Windows.Forms.Label
    Friend WithEvents CapPartPaidLabel As System.Windows.Forms.Label
    Friend WithEvents PartPaidLabel As System.Windows.Forms.Label
    Friend WithEvents CapOStandingLabel As System.Windows.Forms.Label
    Friend WithEvents OStandingLabel As System.Windows.Forms.Label
End Class
