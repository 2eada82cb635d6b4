Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is required for any Handles clause naming these boxes to compile; assigning a new
    ''' box to a field moves its Handles-bound handlers from the old box to the new one.
    ''' </summary>
    Friend WithEvents TextBox227 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox228 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox229 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox230 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox231 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox232 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox233 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox234 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox235 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox236 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox237 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox238 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox239 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox240 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declarations are not in numeric order, so find a box by its name rather than by counting
    ''' lines.
    ''' </summary>
    Friend WithEvents TextBox221 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox222 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox223 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox141 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox142 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox143 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox144 As System.Windows.Forms.TextBox
End Class
