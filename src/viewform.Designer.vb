<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewform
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
        Me.butPanel = New System.Windows.Forms.Panel
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.salesList = New System.Windows.Forms.ListView
        Me.exitBut = New System.Windows.Forms.Button
        Me.prevBut = New System.Windows.Forms.Button
        Me.nextBut = New System.Windows.Forms.Button
        Me.yearCol = New System.Windows.Forms.ColumnHeader
        Me.monthCol = New System.Windows.Forms.ColumnHeader
        Me.costCol = New System.Windows.Forms.ColumnHeader
        Me.exCol = New System.Windows.Forms.ColumnHeader
        Me.taxCol = New System.Windows.Forms.ColumnHeader
        Me.qtyCol = New System.Windows.Forms.ColumnHeader
        Me.butPanel.SuspendLayout()
        Me.SuspendLayout()
        Me.butPanel.Controls.Add(Me.exitBut)
        Me.butPanel.Controls.Add(Me.prevBut)
        Me.butPanel.Controls.Add(Me.nextBut)
        Me.butPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.butPanel.Size = New System.Drawing.Size(700, 34)
        Me.butPanel.Name = "butPanel"
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.salesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.salesList.View = System.Windows.Forms.View.Details
        Me.salesList.FullRowSelect = True
        Me.salesList.GridLines = True
        Me.salesList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.salesList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.yearCol, Me.monthCol, Me.costCol, Me.exCol, Me.taxCol, Me.qtyCol})
        Me.salesList.Visible = False
        Me.salesList.Name = "salesList"
        Me.exitBut.Location = New System.Drawing.Point(4, 3)
        Me.exitBut.Size = New System.Drawing.Size(80, 28)
        Me.exitBut.Text = "E&xit"
        Me.exitBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.exitBut.Name = "exitBut"
        Me.prevBut.Location = New System.Drawing.Point(92, 3)
        Me.prevBut.Size = New System.Drawing.Size(80, 28)
        Me.prevBut.Text = "< &Page"
        Me.prevBut.Name = "prevBut"
        Me.nextBut.Location = New System.Drawing.Point(176, 3)
        Me.nextBut.Size = New System.Drawing.Size(80, 28)
        Me.nextBut.Text = "Page &>"
        Me.nextBut.Name = "nextBut"
        Me.yearCol.Text = "Year"
        Me.yearCol.Width = 60
        Me.monthCol.Text = "Month"
        Me.monthCol.Width = 60
        Me.costCol.Text = "Cost"
        Me.costCol.Width = 90
        Me.costCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.exCol.Text = "Ex Tax"
        Me.exCol.Width = 90
        Me.exCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.taxCol.Text = "With Tax"
        Me.taxCol.Width = 90
        Me.taxCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.qtyCol.Text = "Quantity"
        Me.qtyCol.Width = 80
        Me.qtyCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.salesList)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.butPanel)
        Me.CancelButton = Me.exitBut
        Me.ClientSize = New System.Drawing.Size(700, 640)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Preview"
        Me.Name = "viewform"
        Me.butPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents salesList As System.Windows.Forms.ListView
    Friend WithEvents exitBut As System.Windows.Forms.Button
    Friend WithEvents prevBut As System.Windows.Forms.Button
    Friend WithEvents nextBut As System.Windows.Forms.Button
    Friend WithEvents yearCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents monthCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents costCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents exCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents taxCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents qtyCol As System.Windows.Forms.ColumnHeader

End Class
