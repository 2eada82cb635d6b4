''' <summary>
''' Confirms a fill: shows the amount (tot, with tax) and tax (taxtot) the caller summed, and on OK
''' appends it to the creditors' record Creditors.txt. Cancel sets catnum to 0.
''' </summary>
Public Class Payinputform

    Private Sub Payinputform_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        DialogResult = Windows.Forms.DialogResult.None
        supLabel.Text = Trim(IvTopRec0.Actnum0) & "  " & Trim(IvTopRec0.name0)
        ordLabel.Text = Pre & InvNumber.ToString
        amountLabel.Text = Format(tot, "0.00")
        taxLabel.Text = Format(taxtot, "0.00")
        catLabel.Text = catnum.ToString
        OK_Button.Select()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim f As Integer = FreeFile()
        FileOpen(f, DataPath("Creditors.txt"), OpenMode.Append)
        WriteLine(f, dateday0 & "/" & datemonth0 & "/" & dateyear0, Trim(IvTopRec0.Actnum0), Trim(IvTopRec0.name0), Pre & InvNumber.ToString, Format(tot, "0.00"), Format(taxtot, "0.00"), catnum)
        FileClose(f)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Payinputform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult <> Windows.Forms.DialogResult.OK Then catnum = 0
    End Sub

End Class
