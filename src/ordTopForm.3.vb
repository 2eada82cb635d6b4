Imports RareFind.DigitalDocumentCreation


Partial Public Class ordTopForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers bind with Handles clauses. Assigning a new control to one of these
    ''' fields moves its handlers to the new control, and dropping WithEvents breaks every Handles
    ''' clause that names the field.
    ''' </summary>
    Friend WithEvents toplabel As System.Windows.Forms.Label
    Friend WithEvents botpanel As System.Windows.Forms.Panel
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents helpbox As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents viewBut As System.Windows.Forms.Button
    Friend WithEvents editBut As System.Windows.Forms.Button
    Friend WithEvents StockBut As System.Windows.Forms.Button
    Friend WithEvents EditTopPanel As System.Windows.Forms.Panel
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents ListSizeSmBut As System.Windows.Forms.Button
    Friend WithEvents ScanBox As System.Windows.Forms.TextBox
    Friend WithEvents OkScanBut As System.Windows.Forms.Button
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons clear each other only when they share a parent container, so moving one to
    ''' another panel lets both stay checked.
    ''' </summary>
    Friend WithEvents FindCk As System.Windows.Forms.RadioButton
    Friend WithEvents ScanCk As System.Windows.Forms.RadioButton
    Friend WithEvents PartsList As System.Windows.Forms.ListView
    Friend WithEvents recnum As System.Windows.Forms.ColumnHeader
    Friend WithEvents Part As System.Windows.Forms.ColumnHeader
    Friend WithEvents des As System.Windows.Forms.ColumnHeader
    Friend WithEvents Price As System.Windows.Forms.ColumnHeader
    Friend WithEvents catalogue As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListSizeLgBut As System.Windows.Forms.Button
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents fileBox As System.Windows.Forms.TextBox
    Friend WithEvents RefindCK As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' These are CheckBoxes, so any number of them can be checked at once.
    ''' </summary>
    Friend WithEvents partnumCk As System.Windows.Forms.CheckBox
    Friend WithEvents descripCk As System.Windows.Forms.CheckBox
    Friend WithEvents catalogCk As System.Windows.Forms.CheckBox
    Friend WithEvents groupCk As System.Windows.Forms.CheckBox
    Friend WithEvents noteCk As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This type comes from the VB6 compatibility assembly, so that reference must stay in the
    ''' project.
    ''' </summary>
    Friend WithEvents FileListBox As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents StockPanel As System.Windows.Forms.Panel
    Friend WithEvents StatPanel As System.Windows.Forms.Panel
    Friend WithEvents FilledCk As System.Windows.Forms.RadioButton
    Friend WithEvents OrdCk As System.Windows.Forms.RadioButton
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents firstBox As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
End Class
