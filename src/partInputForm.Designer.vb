<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class partInputForm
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
        Me.PartNumBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.DesBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CatBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupNamBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.NoteBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.BinBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuppActBox = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.LinkNumBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.LinkQtyBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.LinkRecBox = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.BuyBox = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.WholeBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.BulkBox = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TradeBox = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.RetailBox = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TaxBox = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.StockBox = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.OnOrderBox = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.BackOrdBox = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ReOrderBox = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.PackBox = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.HeldBox = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.AskCostCk = New System.Windows.Forms.CheckBox
        Me.AskPriceCk = New System.Windows.Forms.CheckBox
        Me.AskQtyCk = New System.Windows.Forms.CheckBox
        Me.BuildCk = New System.Windows.Forms.CheckBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        'PartNumBox
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "Part Number"
        Me.PartNumBox.Location = New System.Drawing.Point(112, 12)
        Me.PartNumBox.MaxLength = 15
        Me.PartNumBox.Name = "PartNumBox"
        Me.PartNumBox.Size = New System.Drawing.Size(150, 20)
        Me.PartNumBox.TabIndex = 0
        'DesBox
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Text = "Description"
        Me.DesBox.Location = New System.Drawing.Point(112, 40)
        Me.DesBox.MaxLength = 45
        Me.DesBox.Name = "DesBox"
        Me.DesBox.Size = New System.Drawing.Size(330, 20)
        Me.DesBox.TabIndex = 1
        'CatBox
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Text = "Catalogue"
        Me.CatBox.Location = New System.Drawing.Point(112, 68)
        Me.CatBox.MaxLength = 20
        Me.CatBox.Name = "CatBox"
        Me.CatBox.Size = New System.Drawing.Size(180, 20)
        Me.CatBox.TabIndex = 2
        'GroupNamBox
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Text = "Group"
        Me.GroupNamBox.Location = New System.Drawing.Point(112, 96)
        Me.GroupNamBox.MaxLength = 15
        Me.GroupNamBox.Name = "GroupNamBox"
        Me.GroupNamBox.Size = New System.Drawing.Size(150, 20)
        Me.GroupNamBox.TabIndex = 3
        'NoteBox
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Text = "Note"
        Me.NoteBox.Location = New System.Drawing.Point(112, 124)
        Me.NoteBox.MaxLength = 60
        Me.NoteBox.Name = "NoteBox"
        Me.NoteBox.Size = New System.Drawing.Size(330, 20)
        Me.NoteBox.TabIndex = 4
        'BinBox
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 155)
        Me.Label6.Text = "Bin"
        Me.BinBox.Location = New System.Drawing.Point(112, 152)
        Me.BinBox.MaxLength = 6
        Me.BinBox.Name = "BinBox"
        Me.BinBox.Size = New System.Drawing.Size(70, 20)
        Me.BinBox.TabIndex = 5
        'PictBox
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 183)
        Me.Label7.Text = "Picture"
        Me.PictBox.Location = New System.Drawing.Point(112, 180)
        Me.PictBox.MaxLength = 30
        Me.PictBox.Name = "PictBox"
        Me.PictBox.Size = New System.Drawing.Size(250, 20)
        Me.PictBox.TabIndex = 6
        'SuppActBox
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 211)
        Me.Label8.Text = "Supplier Acc"
        Me.SuppActBox.Location = New System.Drawing.Point(112, 208)
        Me.SuppActBox.MaxLength = 5
        Me.SuppActBox.Name = "SuppActBox"
        Me.SuppActBox.Size = New System.Drawing.Size(70, 20)
        Me.SuppActBox.TabIndex = 7
        'LinkNumBox
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 239)
        Me.Label9.Text = "Link Part"
        Me.LinkNumBox.Location = New System.Drawing.Point(112, 236)
        Me.LinkNumBox.MaxLength = 15
        Me.LinkNumBox.Name = "LinkNumBox"
        Me.LinkNumBox.Size = New System.Drawing.Size(150, 20)
        Me.LinkNumBox.TabIndex = 8
        'LinkQtyBox
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 267)
        Me.Label10.Text = "Link Qty"
        Me.LinkQtyBox.Location = New System.Drawing.Point(112, 264)
        Me.LinkQtyBox.MaxLength = 6
        Me.LinkQtyBox.Name = "LinkQtyBox"
        Me.LinkQtyBox.Size = New System.Drawing.Size(70, 20)
        Me.LinkQtyBox.TabIndex = 9
        'LinkRecBox
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 295)
        Me.Label11.Text = "Link Record"
        Me.LinkRecBox.Location = New System.Drawing.Point(112, 292)
        Me.LinkRecBox.MaxLength = 6
        Me.LinkRecBox.Name = "LinkRecBox"
        Me.LinkRecBox.Size = New System.Drawing.Size(70, 20)
        Me.LinkRecBox.TabIndex = 10
        'BuyBox
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(460, 15)
        Me.Label12.Text = "Buy Price"
        Me.BuyBox.Location = New System.Drawing.Point(560, 12)
        Me.BuyBox.MaxLength = 10
        Me.BuyBox.Name = "BuyBox"
        Me.BuyBox.Size = New System.Drawing.Size(90, 20)
        Me.BuyBox.TabIndex = 11
        'WholeBox
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(460, 43)
        Me.Label13.Text = "Wholesale"
        Me.WholeBox.Location = New System.Drawing.Point(560, 40)
        Me.WholeBox.MaxLength = 10
        Me.WholeBox.Name = "WholeBox"
        Me.WholeBox.Size = New System.Drawing.Size(90, 20)
        Me.WholeBox.TabIndex = 12
        'BulkBox
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(460, 71)
        Me.Label14.Text = "Bulk"
        Me.BulkBox.Location = New System.Drawing.Point(560, 68)
        Me.BulkBox.MaxLength = 10
        Me.BulkBox.Name = "BulkBox"
        Me.BulkBox.Size = New System.Drawing.Size(90, 20)
        Me.BulkBox.TabIndex = 13
        'TradeBox
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(460, 99)
        Me.Label15.Text = "Trade"
        Me.TradeBox.Location = New System.Drawing.Point(560, 96)
        Me.TradeBox.MaxLength = 10
        Me.TradeBox.Name = "TradeBox"
        Me.TradeBox.Size = New System.Drawing.Size(90, 20)
        Me.TradeBox.TabIndex = 14
        'RetailBox
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(460, 127)
        Me.Label16.Text = "Retail"
        Me.RetailBox.Location = New System.Drawing.Point(560, 124)
        Me.RetailBox.MaxLength = 10
        Me.RetailBox.Name = "RetailBox"
        Me.RetailBox.Size = New System.Drawing.Size(90, 20)
        Me.RetailBox.TabIndex = 15
        'TaxBox
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(460, 155)
        Me.Label17.Text = "Tax Code"
        Me.TaxBox.Location = New System.Drawing.Point(560, 152)
        Me.TaxBox.MaxLength = 4
        Me.TaxBox.Name = "TaxBox"
        Me.TaxBox.Size = New System.Drawing.Size(50, 20)
        Me.TaxBox.TabIndex = 16
        'StockBox
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(460, 183)
        Me.Label18.Text = "Stock"
        Me.StockBox.Location = New System.Drawing.Point(560, 180)
        Me.StockBox.MaxLength = 8
        Me.StockBox.Name = "StockBox"
        Me.StockBox.Size = New System.Drawing.Size(80, 20)
        Me.StockBox.TabIndex = 17
        'OnOrderBox
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(460, 211)
        Me.Label19.Text = "On Order"
        Me.OnOrderBox.Location = New System.Drawing.Point(560, 208)
        Me.OnOrderBox.MaxLength = 8
        Me.OnOrderBox.Name = "OnOrderBox"
        Me.OnOrderBox.Size = New System.Drawing.Size(80, 20)
        Me.OnOrderBox.TabIndex = 18
        'BackOrdBox
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(460, 239)
        Me.Label20.Text = "Back Order"
        Me.BackOrdBox.Location = New System.Drawing.Point(560, 236)
        Me.BackOrdBox.MaxLength = 8
        Me.BackOrdBox.Name = "BackOrdBox"
        Me.BackOrdBox.Size = New System.Drawing.Size(80, 20)
        Me.BackOrdBox.TabIndex = 19
        'ReOrderBox
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(460, 267)
        Me.Label21.Text = "Reorder At"
        Me.ReOrderBox.Location = New System.Drawing.Point(560, 264)
        Me.ReOrderBox.MaxLength = 8
        Me.ReOrderBox.Name = "ReOrderBox"
        Me.ReOrderBox.Size = New System.Drawing.Size(80, 20)
        Me.ReOrderBox.TabIndex = 20
        'PackBox
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(460, 295)
        Me.Label22.Text = "Pack"
        Me.PackBox.Location = New System.Drawing.Point(560, 292)
        Me.PackBox.MaxLength = 6
        Me.PackBox.Name = "PackBox"
        Me.PackBox.Size = New System.Drawing.Size(70, 20)
        Me.PackBox.TabIndex = 21
        'HeldBox
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(460, 323)
        Me.Label23.Text = "Normally Held"
        Me.HeldBox.Location = New System.Drawing.Point(560, 320)
        Me.HeldBox.MaxLength = 1
        Me.HeldBox.Name = "HeldBox"
        Me.HeldBox.Size = New System.Drawing.Size(30, 20)
        Me.HeldBox.TabIndex = 22
        'AskCostCk
        Me.AskCostCk.AutoSize = True
        Me.AskCostCk.Location = New System.Drawing.Point(112, 320)
        Me.AskCostCk.Name = "AskCostCk"
        Me.AskCostCk.TabIndex = 23
        Me.AskCostCk.Text = "Ask Cost"
        'AskPriceCk
        Me.AskPriceCk.AutoSize = True
        Me.AskPriceCk.Location = New System.Drawing.Point(272, 320)
        Me.AskPriceCk.Name = "AskPriceCk"
        Me.AskPriceCk.TabIndex = 24
        Me.AskPriceCk.Text = "Ask Price"
        'AskQtyCk
        Me.AskQtyCk.AutoSize = True
        Me.AskQtyCk.Location = New System.Drawing.Point(112, 344)
        Me.AskQtyCk.Name = "AskQtyCk"
        Me.AskQtyCk.TabIndex = 25
        Me.AskQtyCk.Text = "Ask Quantity"
        'BuildCk
        Me.BuildCk.AutoSize = True
        Me.BuildCk.Location = New System.Drawing.Point(272, 344)
        Me.BuildCk.Name = "BuildCk"
        Me.BuildCk.TabIndex = 26
        Me.BuildCk.Text = "Has a Build List"
        'OK_Button
        Me.OK_Button.Location = New System.Drawing.Point(560, 360)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 32)
        Me.OK_Button.TabIndex = 27
        Me.OK_Button.Text = "OK"
        'Cancel_Button
        Me.Cancel_Button.Location = New System.Drawing.Point(670, 360)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 32)
        Me.Cancel_Button.TabIndex = 28
        Me.Cancel_Button.Text = "Cancel"
        '
        'partInputForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(784, 404)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.BuildCk)
        Me.Controls.Add(Me.AskQtyCk)
        Me.Controls.Add(Me.AskPriceCk)
        Me.Controls.Add(Me.AskCostCk)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.HeldBox)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.PackBox)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ReOrderBox)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.BackOrdBox)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.OnOrderBox)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.StockBox)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TaxBox)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.RetailBox)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TradeBox)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.BulkBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.WholeBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BuyBox)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LinkRecBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LinkQtyBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LinkNumBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.SuppActBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BinBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NoteBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupNamBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CatBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DesBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PartNumBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "partInputForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Part"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PartNumBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DesBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CatBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupNamBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NoteBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BinBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SuppActBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkNumBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkQtyBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkRecBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BuyBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents WholeBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BulkBox As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TradeBox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RetailBox As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TaxBox As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents StockBox As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents OnOrderBox As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents BackOrdBox As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ReOrderBox As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PackBox As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents HeldBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents AskCostCk As System.Windows.Forms.CheckBox
    Friend WithEvents AskPriceCk As System.Windows.Forms.CheckBox
    Friend WithEvents AskQtyCk As System.Windows.Forms.CheckBox
    Friend WithEvents BuildCk As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
