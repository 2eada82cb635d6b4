Imports RareFind.DigitalDocumentCreation
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.VisualBasic.DateAndTime
Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these fields receive the boxes' events.
    ''' Assigning a different TextBox to a field moves those handlers to the new control, and
    ''' setting a field to Nothing detaches them, so replace a box through its field.
    ''' </summary>
    Friend WithEvents TextBox247 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox248 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox249 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox250 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox251 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox252 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox253 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox254 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox255 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox256 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox257 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox258 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox259 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox260 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
#End Region

End Class
