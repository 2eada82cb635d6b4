Partial Public Class ordTopForm
	Inherits System.Windows.Forms.Form
	Public colorbut(9) As Color
	''' <summary>
	''' Visual Basic array bounds are inclusive, so each box array holds 81 entries, indexes 0
	''' through 80.
	''' </summary>
	Dim partbox(80) As TextBox
	Dim costbox(80) As TextBox
	Dim taxbox(80) As TextBox
	Dim Qtybox(80) As TextBox
	Dim recvbox(80) As TextBox
	Dim hotbut(44) As Button
	Dim sort As Integer = 1
	Dim InvMode As Integer = 0

	Public Sub New()
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			' components stays Nothing when the designer adds none.
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

End Class
