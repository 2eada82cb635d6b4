<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HotKeyEditForm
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.captionBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.colorBox = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.findBox = New System.Windows.Forms.TextBox
        Me.scanCk = New System.Windows.Forms.RadioButton
        Me.findCk = New System.Windows.Forms.RadioButton
        Me.refindCk = New System.Windows.Forms.RadioButton
        Me.extendCk = New System.Windows.Forms.CheckBox
        Me.precodeCk = New System.Windows.Forms.CheckBox
        Me.askQutCk = New System.Windows.Forms.CheckBox
        Me.askPriceCk = New System.Windows.Forms.CheckBox
        Me.fullListCk = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.partnumCk = New System.Windows.Forms.CheckBox
        Me.descripCk = New System.Windows.Forms.CheckBox
        Me.catalogCk = New System.Windows.Forms.CheckBox
        Me.groupCk = New System.Windows.Forms.CheckBox
        Me.noteCk = New System.Windows.Forms.CheckBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.Text = "&Caption"
        Me.Label1.Name = "Label1"
        Me.captionBox.Location = New System.Drawing.Point(90, 12)
        Me.captionBox.Size = New System.Drawing.Size(200, 20)
        Me.captionBox.MaxLength = 20
        Me.captionBox.Name = "captionBox"
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.Text = "C&olour"
        Me.Label2.Name = "Label2"
        Me.colorBox.Location = New System.Drawing.Point(90, 38)
        Me.colorBox.Size = New System.Drawing.Size(200, 21)
        Me.colorBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.colorBox.Items.AddRange(New Object() {"0 Pink", "1 Goldenrod", "2 Blue", "3 Lime Green", "4 Sky Blue", "5 Gray", "6 Tomato", "7 Orchid", "8 Orange"})
        Me.colorBox.Name = "colorBox"
        Me.Label3.Location = New System.Drawing.Point(12, 66)
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.Text = "&Find Text"
        Me.Label3.Name = "Label3"
        Me.findBox.Location = New System.Drawing.Point(90, 64)
        Me.findBox.Size = New System.Drawing.Size(200, 20)
        Me.findBox.MaxLength = 30
        Me.findBox.Name = "findBox"
        Me.scanCk.Location = New System.Drawing.Point(90, 90)
        Me.scanCk.Size = New System.Drawing.Size(70, 20)
        Me.scanCk.Text = "&Scan"
        Me.scanCk.Name = "scanCk"
        Me.findCk.Location = New System.Drawing.Point(160, 90)
        Me.findCk.Size = New System.Drawing.Size(70, 20)
        Me.findCk.Text = "F&ind"
        Me.findCk.Name = "findCk"
        Me.refindCk.Location = New System.Drawing.Point(230, 90)
        Me.refindCk.Size = New System.Drawing.Size(70, 20)
        Me.refindCk.Text = "&Refind"
        Me.refindCk.Name = "refindCk"
        Me.extendCk.Location = New System.Drawing.Point(12, 116)
        Me.extendCk.Size = New System.Drawing.Size(150, 20)
        Me.extendCk.Text = "&Extend typed text"
        Me.extendCk.Name = "extendCk"
        Me.precodeCk.Location = New System.Drawing.Point(160, 116)
        Me.precodeCk.Size = New System.Drawing.Size(150, 20)
        Me.precodeCk.Text = "Fill &box only"
        Me.precodeCk.Name = "precodeCk"
        Me.askQutCk.Location = New System.Drawing.Point(12, 140)
        Me.askQutCk.Size = New System.Drawing.Size(150, 20)
        Me.askQutCk.Text = "Ask &Quantity"
        Me.askQutCk.Name = "askQutCk"
        Me.askPriceCk.Location = New System.Drawing.Point(160, 140)
        Me.askPriceCk.Size = New System.Drawing.Size(150, 20)
        Me.askPriceCk.Text = "Ask &Price"
        Me.askPriceCk.Name = "askPriceCk"
        Me.fullListCk.Location = New System.Drawing.Point(12, 164)
        Me.fullListCk.Size = New System.Drawing.Size(150, 20)
        Me.fullListCk.Text = "Fu&ll List"
        Me.fullListCk.Name = "fullListCk"
        Me.Label4.Location = New System.Drawing.Point(12, 192)
        Me.Label4.Size = New System.Drawing.Size(200, 18)
        Me.Label4.Text = "Find in:"
        Me.Label4.Name = "Label4"
        Me.partnumCk.Location = New System.Drawing.Point(12, 212)
        Me.partnumCk.Size = New System.Drawing.Size(150, 20)
        Me.partnumCk.Text = "Part &Number"
        Me.partnumCk.Name = "partnumCk"
        Me.descripCk.Location = New System.Drawing.Point(160, 212)
        Me.descripCk.Size = New System.Drawing.Size(150, 20)
        Me.descripCk.Text = "&Description"
        Me.descripCk.Name = "descripCk"
        Me.catalogCk.Location = New System.Drawing.Point(12, 236)
        Me.catalogCk.Size = New System.Drawing.Size(150, 20)
        Me.catalogCk.Text = "Ca&talogue"
        Me.catalogCk.Name = "catalogCk"
        Me.groupCk.Location = New System.Drawing.Point(160, 236)
        Me.groupCk.Size = New System.Drawing.Size(150, 20)
        Me.groupCk.Text = "&Group"
        Me.groupCk.Name = "groupCk"
        Me.noteCk.Location = New System.Drawing.Point(12, 260)
        Me.noteCk.Size = New System.Drawing.Size(150, 20)
        Me.noteCk.Text = "Note"
        Me.noteCk.Name = "noteCk"
        Me.OK_Button.Location = New System.Drawing.Point(122, 292)
        Me.OK_Button.Size = New System.Drawing.Size(80, 28)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Name = "OK_Button"
        Me.Cancel_Button.Location = New System.Drawing.Point(210, 292)
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 28)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.noteCk)
        Me.Controls.Add(Me.groupCk)
        Me.Controls.Add(Me.catalogCk)
        Me.Controls.Add(Me.descripCk)
        Me.Controls.Add(Me.partnumCk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.fullListCk)
        Me.Controls.Add(Me.askPriceCk)
        Me.Controls.Add(Me.askQutCk)
        Me.Controls.Add(Me.precodeCk)
        Me.Controls.Add(Me.extendCk)
        Me.Controls.Add(Me.refindCk)
        Me.Controls.Add(Me.findCk)
        Me.Controls.Add(Me.scanCk)
        Me.Controls.Add(Me.findBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.colorBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.captionBox)
        Me.Controls.Add(Me.Label1)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(310, 332)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hot Key"
        Me.Name = "HotKeyEditForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents captionBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents colorBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents findBox As System.Windows.Forms.TextBox
    Friend WithEvents scanCk As System.Windows.Forms.RadioButton
    Friend WithEvents findCk As System.Windows.Forms.RadioButton
    Friend WithEvents refindCk As System.Windows.Forms.RadioButton
    Friend WithEvents extendCk As System.Windows.Forms.CheckBox
    Friend WithEvents precodeCk As System.Windows.Forms.CheckBox
    Friend WithEvents askQutCk As System.Windows.Forms.CheckBox
    Friend WithEvents askPriceCk As System.Windows.Forms.CheckBox
    Friend WithEvents fullListCk As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents partnumCk As System.Windows.Forms.CheckBox
    Friend WithEvents descripCk As System.Windows.Forms.CheckBox
    Friend WithEvents catalogCk As System.Windows.Forms.CheckBox
    Friend WithEvents groupCk As System.Windows.Forms.CheckBox
    Friend WithEvents noteCk As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
