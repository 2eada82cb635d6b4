''' <summary>
''' A dialog whose OK button sets the OK result and hides the form instead of closing it. F1
''' anywhere on the form opens the orfill.htm help page. Checking DontRetailCk enables the four
''' price boxes. Enter, Down and Up move focus between the listed controls much as Tab does.
''' </summary>
Public Class PricesDialog


    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub helpBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpBut.Click

        Call loadhelp("orfill.htm")

    End Sub

    Private Sub PricesDialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Windows.Forms.Keys.F1 Then
            ' Reuses the help button's handler, then suppresses the key so the focused control
            ' never receives F1.
            Call helpBut_Click(0, e)
            e.SuppressKeyPress = True
        Else

        End If

    End Sub


    Private Sub DontRetailCk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DontRetailCk.CheckedChanged
        ' When checked, wholeBox gets focus with its text selected so typing replaces the old
        ' value.
        If DontRetailCk.Checked Then
            wholeBox.Enabled = True
            bulkBox.Enabled = True
            tradeBox.Enabled = True
            retailBox.Enabled = True
            wholeBox.Select()
            wholeBox.SelectAll()

        Else

            wholeBox.Enabled = False
            bulkBox.Enabled = False
            tradeBox.Enabled = False
            retailBox.Enabled = False
        End If
    End Sub

    Private Sub wholeBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles wholeBox.KeyDown, bulkBox.KeyDown, tradeBox.KeyDown, retailBox.KeyDown, roundCk.KeyDown, PricesDialogshowCk.KeyDown, NoChangeCk.KeyDown, DontRetailCk.KeyDown, averageCk.KeyDown, changepriceCk.KeyDown
        If e.KeyData = Windows.Forms.Keys.Enter Or e.KeyData = Windows.Forms.Keys.Down Then
            ' Moves forward in tab order, skipping controls that are not tab stops, including
            ' nested ones, and wrapping from the last to the first.
            Me.SelectNextControl(sender, True, True, True, True)
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Windows.Forms.Keys.Up Then

            ' Up moves backward through the same wrapping order.
            Me.SelectNextControl(sender, False, True, True, True)
            e.SuppressKeyPress = True

        Else

        End If
    End Sub

End Class
