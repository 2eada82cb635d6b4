<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class utilform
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
        Me.PrintPanel = New System.Windows.Forms.Panel
        Me.printBut = New System.Windows.Forms.Button
        Me.condPrintbut = New System.Windows.Forms.Button
        Me.binBut = New System.Windows.Forms.Button
        Me.viewbut = New System.Windows.Forms.Button
        Me.binViewBut = New System.Windows.Forms.Button
        Me.setupBut = New System.Windows.Forms.Button
        Me.exportBut = New System.Windows.Forms.Button
        Me.printCancelBut = New System.Windows.Forms.Button
        Me.formatPanel = New System.Windows.Forms.Panel
        Me.txtBut = New System.Windows.Forms.Button
        Me.htmBut = New System.Windows.Forms.Button
        Me.jpgBut = New System.Windows.Forms.Button
        Me.xlsBut = New System.Windows.Forms.Button
        Me.pdfBut = New System.Windows.Forms.Button
        Me.formatCancelBut = New System.Windows.Forms.Button
        Me.EmailPanel = New System.Windows.Forms.Panel
        Me.htmlBut = New System.Windows.Forms.Button
        Me.pdfMailBut = New System.Windows.Forms.Button
        Me.ShowCk = New System.Windows.Forms.CheckBox
        Me.folderCk = New System.Windows.Forms.CheckBox
        Me.emailCancelBut = New System.Windows.Forms.Button
        Me.inputPanel = New System.Windows.Forms.Panel
        Me.InputLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.TextBox = New System.Windows.Forms.TextBox
        Me.inputOkBut = New System.Windows.Forms.Button
        Me.inputCancelBut = New System.Windows.Forms.Button
        Me.PrintPanel.SuspendLayout()
        Me.formatPanel.SuspendLayout()
        Me.EmailPanel.SuspendLayout()
        Me.inputPanel.SuspendLayout()
        Me.SuspendLayout()
        Me.PrintPanel.Controls.Add(Me.printBut)
        Me.PrintPanel.Controls.Add(Me.condPrintbut)
        Me.PrintPanel.Controls.Add(Me.binBut)
        Me.PrintPanel.Controls.Add(Me.viewbut)
        Me.PrintPanel.Controls.Add(Me.binViewBut)
        Me.PrintPanel.Controls.Add(Me.setupBut)
        Me.PrintPanel.Controls.Add(Me.exportBut)
        Me.PrintPanel.Controls.Add(Me.printCancelBut)
        Me.PrintPanel.Location = New System.Drawing.Point(4, 4)
        Me.PrintPanel.Size = New System.Drawing.Size(215, 200)
        Me.PrintPanel.Visible = False
        Me.PrintPanel.Name = "PrintPanel"
        Me.printBut.Location = New System.Drawing.Point(4, 0)
        Me.printBut.Size = New System.Drawing.Size(207, 28)
        Me.printBut.Text = "&Print"
        Me.printBut.Name = "printBut"
        Me.condPrintbut.Location = New System.Drawing.Point(4, 0)
        Me.condPrintbut.Size = New System.Drawing.Size(207, 28)
        Me.condPrintbut.Text = "Print &Condensed List"
        Me.condPrintbut.Visible = False
        Me.condPrintbut.Name = "condPrintbut"
        Me.binBut.Location = New System.Drawing.Point(4, 0)
        Me.binBut.Size = New System.Drawing.Size(207, 28)
        Me.binBut.Text = "Print &Bin Slip"
        Me.binBut.Visible = False
        Me.binBut.Name = "binBut"
        Me.viewbut.Location = New System.Drawing.Point(4, 0)
        Me.viewbut.Size = New System.Drawing.Size(207, 28)
        Me.viewbut.Text = "Pre&view"
        Me.viewbut.Name = "viewbut"
        Me.binViewBut.Location = New System.Drawing.Point(4, 0)
        Me.binViewBut.Size = New System.Drawing.Size(207, 28)
        Me.binViewBut.Text = "Previe&w Bin Slip"
        Me.binViewBut.Visible = False
        Me.binViewBut.Name = "binViewBut"
        Me.setupBut.Location = New System.Drawing.Point(4, 0)
        Me.setupBut.Size = New System.Drawing.Size(207, 28)
        Me.setupBut.Text = "Printer &Setup"
        Me.setupBut.Name = "setupBut"
        Me.exportBut.Location = New System.Drawing.Point(4, 0)
        Me.exportBut.Size = New System.Drawing.Size(207, 28)
        Me.exportBut.Text = "&Export"
        Me.exportBut.Name = "exportBut"
        Me.printCancelBut.Location = New System.Drawing.Point(4, 0)
        Me.printCancelBut.Size = New System.Drawing.Size(207, 28)
        Me.printCancelBut.Text = "Cancel"
        Me.printCancelBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.printCancelBut.Name = "printCancelBut"
        Me.formatPanel.Controls.Add(Me.txtBut)
        Me.formatPanel.Controls.Add(Me.htmBut)
        Me.formatPanel.Controls.Add(Me.jpgBut)
        Me.formatPanel.Controls.Add(Me.xlsBut)
        Me.formatPanel.Controls.Add(Me.pdfBut)
        Me.formatPanel.Controls.Add(Me.formatCancelBut)
        Me.formatPanel.Location = New System.Drawing.Point(4, 4)
        Me.formatPanel.Size = New System.Drawing.Size(215, 200)
        Me.formatPanel.Visible = False
        Me.formatPanel.Name = "formatPanel"
        Me.txtBut.Location = New System.Drawing.Point(4, 0)
        Me.txtBut.Size = New System.Drawing.Size(207, 28)
        Me.txtBut.Text = "&TXT  Text"
        Me.txtBut.Tag = "1"
        Me.txtBut.Name = "txtBut"
        Me.htmBut.Location = New System.Drawing.Point(4, 0)
        Me.htmBut.Size = New System.Drawing.Size(207, 28)
        Me.htmBut.Text = "&HTML  Web Page"
        Me.htmBut.Tag = "2"
        Me.htmBut.Name = "htmBut"
        Me.jpgBut.Location = New System.Drawing.Point(4, 0)
        Me.jpgBut.Size = New System.Drawing.Size(207, 28)
        Me.jpgBut.Text = "&JPEG  Picture"
        Me.jpgBut.Tag = "3"
        Me.jpgBut.Name = "jpgBut"
        Me.xlsBut.Location = New System.Drawing.Point(4, 0)
        Me.xlsBut.Size = New System.Drawing.Size(207, 28)
        Me.xlsBut.Text = "&XLS  Spreadsheet"
        Me.xlsBut.Tag = "4"
        Me.xlsBut.Name = "xlsBut"
        Me.pdfBut.Location = New System.Drawing.Point(4, 0)
        Me.pdfBut.Size = New System.Drawing.Size(207, 28)
        Me.pdfBut.Text = "&PDF  Document"
        Me.pdfBut.Tag = "5"
        Me.pdfBut.Name = "pdfBut"
        Me.formatCancelBut.Location = New System.Drawing.Point(4, 0)
        Me.formatCancelBut.Size = New System.Drawing.Size(207, 28)
        Me.formatCancelBut.Text = "Cancel"
        Me.formatCancelBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.formatCancelBut.Name = "formatCancelBut"
        Me.EmailPanel.Controls.Add(Me.htmlBut)
        Me.EmailPanel.Controls.Add(Me.pdfMailBut)
        Me.EmailPanel.Controls.Add(Me.ShowCk)
        Me.EmailPanel.Controls.Add(Me.folderCk)
        Me.EmailPanel.Controls.Add(Me.emailCancelBut)
        Me.EmailPanel.Location = New System.Drawing.Point(4, 4)
        Me.EmailPanel.Size = New System.Drawing.Size(215, 200)
        Me.EmailPanel.Visible = False
        Me.EmailPanel.Name = "EmailPanel"
        Me.htmlBut.Location = New System.Drawing.Point(4, 0)
        Me.htmlBut.Size = New System.Drawing.Size(207, 28)
        Me.htmlBut.Text = "Email as &HTML"
        Me.htmlBut.Tag = "1"
        Me.htmlBut.Name = "htmlBut"
        Me.pdfMailBut.Location = New System.Drawing.Point(4, 0)
        Me.pdfMailBut.Size = New System.Drawing.Size(207, 28)
        Me.pdfMailBut.Text = "Email as &PDF Attachment"
        Me.pdfMailBut.Tag = "2"
        Me.pdfMailBut.Name = "pdfMailBut"
        Me.ShowCk.Location = New System.Drawing.Point(8, 0)
        Me.ShowCk.Size = New System.Drawing.Size(203, 20)
        Me.ShowCk.Text = "&Show PDF when made"
        Me.ShowCk.Name = "ShowCk"
        Me.folderCk.Location = New System.Drawing.Point(8, 0)
        Me.folderCk.Size = New System.Drawing.Size(203, 20)
        Me.folderCk.Text = "Open PDF &Folder"
        Me.folderCk.Name = "folderCk"
        Me.emailCancelBut.Location = New System.Drawing.Point(4, 0)
        Me.emailCancelBut.Size = New System.Drawing.Size(207, 28)
        Me.emailCancelBut.Text = "Cancel"
        Me.emailCancelBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.emailCancelBut.Name = "emailCancelBut"
        Me.inputPanel.Controls.Add(Me.InputLabel)
        Me.inputPanel.Controls.Add(Me.NoteLabel)
        Me.inputPanel.Controls.Add(Me.TextBox)
        Me.inputPanel.Controls.Add(Me.inputOkBut)
        Me.inputPanel.Controls.Add(Me.inputCancelBut)
        Me.inputPanel.Location = New System.Drawing.Point(4, 4)
        Me.inputPanel.Size = New System.Drawing.Size(215, 200)
        Me.inputPanel.Visible = False
        Me.inputPanel.Name = "inputPanel"
        Me.InputLabel.Location = New System.Drawing.Point(4, 0)
        Me.InputLabel.Size = New System.Drawing.Size(207, 34)
        Me.InputLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.InputLabel.Text = "Input"
        Me.InputLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.InputLabel.Name = "InputLabel"
        Me.NoteLabel.Location = New System.Drawing.Point(4, 0)
        Me.NoteLabel.Size = New System.Drawing.Size(207, 16)
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NoteLabel.Visible = False
        Me.NoteLabel.Name = "NoteLabel"
        Me.TextBox.Location = New System.Drawing.Point(4, 0)
        Me.TextBox.Size = New System.Drawing.Size(207, 20)
        Me.TextBox.Name = "TextBox"
        Me.inputOkBut.Location = New System.Drawing.Point(4, 0)
        Me.inputOkBut.Size = New System.Drawing.Size(207, 28)
        Me.inputOkBut.Text = "OK"
        Me.inputOkBut.Name = "inputOkBut"
        Me.inputCancelBut.Location = New System.Drawing.Point(4, 0)
        Me.inputCancelBut.Size = New System.Drawing.Size(207, 28)
        Me.inputCancelBut.Text = "Cancel"
        Me.inputCancelBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.inputCancelBut.Name = "inputCancelBut"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.inputPanel)
        Me.Controls.Add(Me.EmailPanel)
        Me.Controls.Add(Me.formatPanel)
        Me.Controls.Add(Me.PrintPanel)
        Me.ClientSize = New System.Drawing.Size(223, 240)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print"
        Me.Name = "utilform"
        Me.PrintPanel.ResumeLayout(False)
        Me.formatPanel.ResumeLayout(False)
        Me.EmailPanel.ResumeLayout(False)
        Me.inputPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents printBut As System.Windows.Forms.Button
    Friend WithEvents condPrintbut As System.Windows.Forms.Button
    Friend WithEvents binBut As System.Windows.Forms.Button
    Friend WithEvents viewbut As System.Windows.Forms.Button
    Friend WithEvents binViewBut As System.Windows.Forms.Button
    Friend WithEvents setupBut As System.Windows.Forms.Button
    Friend WithEvents exportBut As System.Windows.Forms.Button
    Friend WithEvents printCancelBut As System.Windows.Forms.Button
    Friend WithEvents formatPanel As System.Windows.Forms.Panel
    Friend WithEvents txtBut As System.Windows.Forms.Button
    Friend WithEvents htmBut As System.Windows.Forms.Button
    Friend WithEvents jpgBut As System.Windows.Forms.Button
    Friend WithEvents xlsBut As System.Windows.Forms.Button
    Friend WithEvents pdfBut As System.Windows.Forms.Button
    Friend WithEvents formatCancelBut As System.Windows.Forms.Button
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents htmlBut As System.Windows.Forms.Button
    Friend WithEvents pdfMailBut As System.Windows.Forms.Button
    Friend WithEvents ShowCk As System.Windows.Forms.CheckBox
    Friend WithEvents folderCk As System.Windows.Forms.CheckBox
    Friend WithEvents emailCancelBut As System.Windows.Forms.Button
    Friend WithEvents inputPanel As System.Windows.Forms.Panel
    Friend WithEvents InputLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents inputOkBut As System.Windows.Forms.Button
    Friend WithEvents inputCancelBut As System.Windows.Forms.Button

End Class
