Partial Class ordTopForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox343 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox344 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox345 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox346 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox347 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox348 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox349 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox350 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox351 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox352 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox353 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox354 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox355 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox356 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox357 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox358 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox359 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox360 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents namebox As System.Windows.Forms.TextBox
    Friend WithEvents toppanel As System.Windows.Forms.Panel
    Friend WithEvents topbutpanel As System.Windows.Forms.Panel
    Friend WithEvents helpBut As System.Windows.Forms.Button
    Friend WithEvents tmaxbut As System.Windows.Forms.Button
    Friend WithEvents texitbut As System.Windows.Forms.Button
    Friend WithEvents Tminbut As System.Windows.Forms.Button
End Class
