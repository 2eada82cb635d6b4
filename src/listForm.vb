' Partial Windows Forms form whose constructor builds its controls through InitializeComponent and
' whose Dispose frees the designer's component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class listForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing and is released only on an explicit Dispose call, not
        ' during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents paidBut As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents savebookBut As System.Windows.Forms.Button
#End Region

    Dim sort As Integer
    Dim taglink As String
    Dim listage As String
    Dim repeat As Integer
    Dim pag As Integer
    Dim start As Integer
    ''' <summary>
    ''' Color is a structure, so z starts as Color.Empty until assigned.
    ''' </summary>
    Private z As Color
    Dim rf As Integer = 0

End Class
