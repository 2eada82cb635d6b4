Partial Class ordTopForm
Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox280 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox281 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox282 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox283 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox284 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox285 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox286 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox287 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox288 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox289 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox290 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox291 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox292 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox293 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox294 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox295 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox296 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox297 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox298 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox299 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox300 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox321 As System.Windows.Forms.TextBox
End Class
