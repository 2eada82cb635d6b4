<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PricesDialog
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PricesDialog))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PricesDialogshowCk = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.NoChangeCk = New System.Windows.Forms.RadioButton
        Me.averageCk = New System.Windows.Forms.RadioButton
        Me.changepriceCk = New System.Windows.Forms.RadioButton
        Me.roundCk = New System.Windows.Forms.CheckBox
        Me.DontRetailCk = New System.Windows.Forms.CheckBox
        Me.helpBut = New System.Windows.Forms.Button
        Me.wholeBox = New System.Windows.Forms.TextBox
        Me.bulkBox = New System.Windows.Forms.TextBox
        Me.tradeBox = New System.Windows.Forms.TextBox
        Me.retailBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(391, 181)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(109, 34)
        Me.OK_Button.TabIndex = 8
        Me.OK_Button.Text = "OK"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(477, 61)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PricesDialogshowCk
        '
        Me.PricesDialogshowCk.AutoSize = True
        Me.PricesDialogshowCk.BackColor = System.Drawing.Color.Transparent
        Me.PricesDialogshowCk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PricesDialogshowCk.Location = New System.Drawing.Point(16, 185)
        Me.PricesDialogshowCk.Name = "PricesDialogshowCk"
        Me.PricesDialogshowCk.Size = New System.Drawing.Size(348, 19)
        Me.PricesDialogshowCk.TabIndex = 7
        Me.PricesDialogshowCk.Text = "Don't show &Box again ( Do the above for all parts on Order )"
        Me.PricesDialogshowCk.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.Controls.Add(Me.NoChangeCk)
        Me.Panel1.Controls.Add(Me.averageCk)
        Me.Panel1.Controls.Add(Me.changepriceCk)
        Me.Panel1.Location = New System.Drawing.Point(13, 82)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(486, 32)
        Me.Panel1.TabIndex = 0
        '
        'NoChangeCk
        '
        Me.NoChangeCk.AutoSize = True
        Me.NoChangeCk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoChangeCk.Location = New System.Drawing.Point(320, 6)
        Me.NoChangeCk.Name = "NoChangeCk"
        Me.NoChangeCk.Size = New System.Drawing.Size(157, 19)
        Me.NoChangeCk.TabIndex = 2
        Me.NoChangeCk.Text = "&Dont Change Buy Prices"
        Me.NoChangeCk.UseVisualStyleBackColor = True
        '
        'averageCk
        '
        Me.averageCk.AutoSize = True
        Me.averageCk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.averageCk.Location = New System.Drawing.Point(174, 6)
        Me.averageCk.Name = "averageCk"
        Me.averageCk.Size = New System.Drawing.Size(129, 19)
        Me.averageCk.TabIndex = 1
        Me.averageCk.Text = "&Average Buy Prices"
        Me.averageCk.UseVisualStyleBackColor = True
        '
        'changepriceCk
        '
        Me.changepriceCk.AutoSize = True
        Me.changepriceCk.Checked = True
        Me.changepriceCk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.changepriceCk.Location = New System.Drawing.Point(23, 6)
        Me.changepriceCk.Name = "changepriceCk"
        Me.changepriceCk.Size = New System.Drawing.Size(128, 19)
        Me.changepriceCk.TabIndex = 0
        Me.changepriceCk.TabStop = True
        Me.changepriceCk.Text = "&Change Buy Prices"
        Me.changepriceCk.UseVisualStyleBackColor = True
        '
        'roundCk
        '
        Me.roundCk.AutoSize = True
        Me.roundCk.BackColor = System.Drawing.Color.Transparent
        Me.roundCk.Checked = True
        Me.roundCk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.roundCk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.roundCk.Location = New System.Drawing.Point(15, 159)
        Me.roundCk.Name = "roundCk"
        Me.roundCk.Size = New System.Drawing.Size(461, 19)
        Me.roundCk.TabIndex = 6
        Me.roundCk.Text = "Round &Sell Prices to 2 decimal places.  NOTE: Markup percentage may change."
        Me.roundCk.UseVisualStyleBackColor = False
        '
        'DontRetailCk
        '
        Me.DontRetailCk.AutoSize = True
        Me.DontRetailCk.BackColor = System.Drawing.Color.Transparent
        Me.DontRetailCk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DontRetailCk.Location = New System.Drawing.Point(15, 133)
        Me.DontRetailCk.Name = "DontRetailCk"
        Me.DontRetailCk.Size = New System.Drawing.Size(185, 19)
        Me.DontRetailCk.TabIndex = 1
        Me.DontRetailCk.Text = "Dont auto change sell &Prices."
        Me.DontRetailCk.UseVisualStyleBackColor = False
        '
        'helpBut
        '
        Me.helpBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.helpBut.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.helpBut.BackgroundImage = CType(resources.GetObject("helpBut.BackgroundImage"), System.Drawing.Image)
        Me.helpBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.helpBut.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.helpBut.FlatAppearance.BorderSize = 0
        Me.helpBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.helpBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.helpBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.helpBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.helpBut.ForeColor = System.Drawing.Color.White
        Me.helpBut.Location = New System.Drawing.Point(485, -1)
        Me.helpBut.Margin = New System.Windows.Forms.Padding(0)
        Me.helpBut.Name = "helpBut"
        Me.helpBut.Size = New System.Drawing.Size(28, 28)
        Me.helpBut.TabIndex = 10
        Me.helpBut.TabStop = False
        Me.helpBut.Tag = "Click to get help on this window."
        Me.helpBut.UseVisualStyleBackColor = False
        '
        'wholeBox
        '
        Me.wholeBox.Enabled = False
        Me.wholeBox.Location = New System.Drawing.Point(196, 135)
        Me.wholeBox.Name = "wholeBox"
        Me.wholeBox.Size = New System.Drawing.Size(72, 20)
        Me.wholeBox.TabIndex = 2
        '
        'bulkBox
        '
        Me.bulkBox.Enabled = False
        Me.bulkBox.Location = New System.Drawing.Point(272, 135)
        Me.bulkBox.Name = "bulkBox"
        Me.bulkBox.Size = New System.Drawing.Size(72, 20)
        Me.bulkBox.TabIndex = 3
        '
        'tradeBox
        '
        Me.tradeBox.Enabled = False
        Me.tradeBox.Location = New System.Drawing.Point(348, 135)
        Me.tradeBox.Name = "tradeBox"
        Me.tradeBox.Size = New System.Drawing.Size(72, 20)
        Me.tradeBox.TabIndex = 4
        '
        'retailBox
        '
        Me.retailBox.Enabled = False
        Me.retailBox.Location = New System.Drawing.Point(424, 135)
        Me.retailBox.Name = "retailBox"
        Me.retailBox.Size = New System.Drawing.Size(72, 20)
        Me.retailBox.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(204, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Wholesale"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(290, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Bulk"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(361, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Trade"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(440, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Retail"
        '
        'PricesDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(512, 223)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.retailBox)
        Me.Controls.Add(Me.tradeBox)
        Me.Controls.Add(Me.bulkBox)
        Me.Controls.Add(Me.wholeBox)
        Me.Controls.Add(Me.helpBut)
        Me.Controls.Add(Me.DontRetailCk)
        Me.Controls.Add(Me.roundCk)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PricesDialogshowCk)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PricesDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Price Change"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PricesDialogshowCk As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NoChangeCk As System.Windows.Forms.RadioButton
    Friend WithEvents averageCk As System.Windows.Forms.RadioButton
    Friend WithEvents changepriceCk As System.Windows.Forms.RadioButton
    Friend WithEvents roundCk As System.Windows.Forms.CheckBox
    Friend WithEvents DontRetailCk As System.Windows.Forms.CheckBox
    Friend WithEvents helpBut As System.Windows.Forms.Button
    Friend WithEvents wholeBox As System.Windows.Forms.TextBox
    Friend WithEvents bulkBox As System.Windows.Forms.TextBox
    Friend WithEvents tradeBox As System.Windows.Forms.TextBox
    Friend WithEvents retailBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
