Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these fields get the box's events.
    ''' Assigning a new TextBox to a field moves those handlers to the new box and detaches them
    ''' from the old one.
    ''' </summary>
    Friend WithEvents TextBox145 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox146 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox147 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox148 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox149 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox150 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox151 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox152 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox153 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox154 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox155 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox156 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox157 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox158 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox159 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox160 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declaration order does not matter for event wiring. Handles clauses bind by field name, so
    ''' renaming a field means renaming it in every Handles clause too.
    ''' </summary>
    Friend WithEvents TextBox61 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox62 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox63 As System.Windows.Forms.TextBox

End Class
