Option Strict Off
Option Explicit On
Imports C1.Win.C1Spell
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class ordTopForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' WithEvents lets handler methods bind to these controls through Handles clauses. Assigning a
	''' new control to one of these fields moves its handlers to that control, so a replacement
	''' control must be assigned through the field to keep its handlers.
	''' </summary>
	Friend WithEvents m1 As System.Windows.Forms.Button
	Friend WithEvents HotkeyExit As System.Windows.Forms.Button
	Friend WithEvents b7 As System.Windows.Forms.Button
	Friend WithEvents b6 As System.Windows.Forms.Button
	Friend WithEvents b5 As System.Windows.Forms.Button
	Friend WithEvents b4 As System.Windows.Forms.Button
	Friend WithEvents b3 As System.Windows.Forms.Button
	Friend WithEvents b2 As System.Windows.Forms.Button
	Friend WithEvents b33 As System.Windows.Forms.Button
	Friend WithEvents b25 As System.Windows.Forms.Button
	Friend WithEvents b17 As System.Windows.Forms.Button
	Friend WithEvents b9 As System.Windows.Forms.Button
	Friend WithEvents b1 As System.Windows.Forms.Button
    Friend WithEvents hotkeyBut As System.Windows.Forms.Button
    Friend WithEvents hotkeyCk As System.Windows.Forms.CheckBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents PEditBut As System.Windows.Forms.Button
    Friend WithEvents PAddBut As System.Windows.Forms.Button
    Friend WithEvents salesBut As System.Windows.Forms.Button
    Friend WithEvents ActLable As System.Windows.Forms.Label
End Class
