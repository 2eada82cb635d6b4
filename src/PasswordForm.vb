''' <summary>Asks for the change PIN. Callers prime password (12) and read 0 as refused.</summary>
Public Class PasswordForm

    Private Sub PasswordForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each showing empties the box and clears the previous result, so an earlier OK cannot
        ' carry over.
        If Visible Then pinBox.Text = "" : pinBox.Select() : DialogResult = Windows.Forms.DialogResult.None
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Trim(pinBox.Text) = Trim(pinSetup0.pinChange0) Then
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox("Incorrect Pin", MsgBoxStyle.Critical, "Pin")
            ' Setting Cancel closes the dialog after the message, and FormClosing then sets
            ' password to 0.
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub PasswordForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close except OK, including the window's close button, leaves password at 0, which
        ' callers read as refused.
        If DialogResult <> Windows.Forms.DialogResult.OK Then password = 0
    End Sub

End Class
