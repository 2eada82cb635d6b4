''' <summary>
''' Small shared dialog: the caller shows one panel (PrintPanel, formatPanel, EmailPanel or
''' inputPanel) and reads the answer from K, I or Rub after ShowDialog.
''' </summary>
Public Class utilform
    ''' <summary>
    ''' Set when the form is shown so FormClosing knows which answer variable to reset on a cancel.
    ''' </summary>
    Private shownPanel As Panel

    Private Sub utilform_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ' Cleared at each showing so FormClosing sees OK only if a button of this showing set it.
        DialogResult = Windows.Forms.DialogResult.None
        Dim pan As Panel = Nothing
        ' Only the first visible panel in this order is laid out; if a caller leaves several
        ' visible, the earlier one wins.
        For Each p As Panel In New Panel() {PrintPanel, formatPanel, EmailPanel, inputPanel}
            If p.Visible Then pan = p : Exit For
        Next
        ' With no panel visible the form keeps its designed size and shownPanel stays Nothing, so
        ' a cancel resets no answer.
        If pan Is Nothing Then Exit Sub
        shownPanel = pan
        ' Visible controls are stacked from the top so hidden buttons leave no gap.
        Dim y As Integer = 4
        ' Controls are stacked in collection order; three visible buttons 23 high get tops 4, 31
        ' and 58, and the panel height becomes 85.
        For Each c As Control In pan.Controls
            If c.Visible Then c.Top = y : y += c.Height + 4
        Next
        pan.Height = y
        ClientSize = New Size(ClientSize.Width, y + 8)
        If pan Is PrintPanel Then Text = "Print" : AcceptButton = printBut : CancelButton = printCancelBut
        If pan Is formatPanel Then Text = "Export Format" : AcceptButton = pdfBut : CancelButton = formatCancelBut
        If pan Is EmailPanel Then Text = "Email" : AcceptButton = htmlBut : CancelButton = emailCancelBut
        If pan Is inputPanel Then
            Text = "Input" : AcceptButton = inputOkBut : CancelButton = inputCancelBut
            ' Focus and select-all let the user type straight over the text the caller put in
            ' TextBox.
            TextBox.Select()
            TextBox.SelectAll()
        End If
    End Sub

    Private Sub utilform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Esc, Cancel and the close box all give the cancel answer of the panel shown.
        If DialogResult <> Windows.Forms.DialogResult.OK Then
            ' K 0, I 0 and a blank Rub are the cancel answers callers test after ShowDialog.
            If shownPanel Is PrintPanel Or shownPanel Is EmailPanel Then K = 0
            If shownPanel Is formatPanel Then I = 0
            If shownPanel Is inputPanel Then Rub = ""
        End If
        ' Every panel is hidden so the next caller's single Visible = True decides what shows.
        PrintPanel.Visible = False
        formatPanel.Visible = False
        EmailPanel.Visible = False
        inputPanel.Visible = False
        ' Callers show these only for the documents they suit.
        condPrintbut.Visible = False
        binBut.Visible = False
        binViewBut.Visible = False
        shownPanel = Nothing
    End Sub

    ''' <summary>
    ''' K gets the action (1 print, 2 setup, 3 export, 4 view) and P is 1 for condPrintbut, binBut
    ''' and binViewBut; setting DialogResult closes the modal dialog.
    ''' </summary>
    Private Sub Done(ByVal kk As Integer, ByVal pp As Integer)
        K = kk
        P = pp
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub printBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printBut.Click
        Done(1, 0)
    End Sub
    Private Sub condPrintbut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles condPrintbut.Click
        Done(1, 1)
    End Sub
    Private Sub binBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles binBut.Click
        Done(1, 1)
    End Sub
    Private Sub setupBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles setupBut.Click
        Done(2, 0)
    End Sub
    Private Sub exportBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exportBut.Click
        Done(3, 0)
    End Sub
    Private Sub viewbut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles viewbut.Click
        Done(4, 0)
    End Sub
    Private Sub binViewBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles binViewBut.Click
        Done(4, 1)
    End Sub

    Private Sub formatBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBut.Click, htmBut.Click, jpgBut.Click, xlsBut.Click, pdfBut.Click
        ' Each format button's Tag holds the number stored in I.
        I = Val(sender.Tag)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub emailBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles htmlBut.Click, pdfMailBut.Click
        ' The Tag of htmlBut or pdfMailBut gives the number stored in K.
        K = Val(sender.Tag)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub inputOkBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles inputOkBut.Click
        ' The text is copied only on OK; on a cancel FormClosing sets Rub blank instead.
        Rub = TextBox.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
