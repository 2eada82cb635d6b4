Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Color
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.Win32
Imports RareFind.DigitalDocumentCreation
Imports C1.Win.C1Spell

Partial Public Class ordTopForm
  Inherits System.Windows.Forms.Form
  ''' <summary>
  ''' WithEvents lets handlers in this class attach through Handles clauses. Assigning a new TextBox
  ''' to one of these fields moves those handlers to the new box and unhooks the old one.
  ''' </summary>
  Friend WithEvents TextBox302 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox303 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox304 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox305 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox306 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox307 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox308 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox309 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox310 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox311 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox312 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox313 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox314 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox315 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox316 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox317 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox318 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox319 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox320 As System.Windows.Forms.TextBox
  ''' <summary>
  ''' Renaming or removing any of these fields stops every Handles clause naming it from compiling.
  ''' </summary>
  Friend WithEvents TextBox224 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox225 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox226 As System.Windows.Forms.TextBox
End Class
