''' <summary>Picks the expense category of a fill into catnum (0 = cancelled).</summary>
Public Class CatExpform

    Private Sub CatExpform_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ' Clearing the result left from an earlier showing means FormClosing sets catnum to 0
        ' unless OK is pressed this time.
        DialogResult = Windows.Forms.DialogResult.None
        ' The supplier's last category is offered first.
        Dim c As Integer = Val(custrec0.ccat0)
        ' A stored category outside the box's range falls back to 1, because setting Value outside
        ' Minimum..Maximum would throw. For example, a blank field gives Val 0.
        If c < catBox.Minimum Or c > catBox.Maximum Then c = 1
        catBox.Value = c
        supLabel.Text = Trim(IvTopRec0.name0)
        catBox.Select()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        catnum = catBox.Value
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub CatExpform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult <> Windows.Forms.DialogResult.OK Then catnum = 0
    End Sub

End Class
