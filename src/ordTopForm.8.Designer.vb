Partial Class ordTopForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents StaffBox As System.Windows.Forms.TextBox
    Friend WithEvents salespL As System.Windows.Forms.Label
    Friend WithEvents TextBox381 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox382 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox383 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox384 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox385 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox386 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox387 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox388 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox389 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox390 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox391 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox392 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox393 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox394 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox395 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox396 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox397 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox398 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox399 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox400 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox301 As System.Windows.Forms.TextBox
End Class
