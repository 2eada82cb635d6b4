''' <summary>
''' The main window: new orders, the order list, and the order totals for a range of order
''' numbers of one book.
''' </summary>
Public Class ordForm

    Private Sub ordForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Purchase Orders - " & bizName & " - " & CurDir()
        PreToTotBox.Text = Trim(CompSetup0.ordprefix0)
        ' With no order prefix set, the totals book falls back to "A", so the box is never left
        ' blank.
        If PreToTotBox.Text = "" Then PreToTotBox.Text = "A"
    End Sub

    Public Sub addbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addbut.Click
        subfind = 0
        custlisttype = 1
        custForm.Show()
        Me.Hide()
    End Sub

    Private Sub listbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listbut.Click
        listreturn = 0
        listForm.Show()
        Me.Hide()
    End Sub

    ''' <summary>Adds up the orders FromNumBox to toNumBox of book PreToTotBox; P&amp;A orders and unused slots are left out.</summary>
    Private Sub TotBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TotBut.Click
        Dim book As String = UCase(Trim(PreToTotBox.Text))
        Dim total, taxes, freight, filled, unfilled As Double
        Dim endi As Integer
        Dim tops() As IvTopRec = Nothing
        PreToTotBox.Text = book
        ' The book code is prefixed to the file name, so each book has its own file; LoadAll fills
        ' tops and sets endi.
        LoadAll(book & "OrdTop.iv4", tops, endi, IvTopLn)
        ' The range is clamped to 1..endi: From 0 and To 500 with endi 120 runs 1 to 120, a blank
        ' box counts as 0, and From above To adds nothing.
        For n As Integer = Math.Max(1, CInt(Val(FromNumBox.Text))) To Math.Min(endi, CInt(Val(toNumBox.Text)))
            ' And, not AndAlso, so Stat0 is read even when UsedOrder is false.
            If UsedOrder(tops(n)) And tops(n).Stat0 <> "Q" Then
                AddOrderTotals(tops(n), total, filled, unfilled)
                taxes = taxes + Val(tops(n).invtaxtot0)
                freight = freight + Val(tops(n).LabourTot0)
            End If
        Next
        ' Cost leaves out tax and freight: total 110, taxes 10, freight 5 gives 95.
        TotCostLabel.Text = Format(total - taxes - freight, "currency")
        TotMarkExLabel.Text = Format(freight, "currency")
        ExTaxTotLabel.Text = Format(total - taxes, "currency")
        TaxTotLabel.Text = Format(taxes, "currency")
        InvTotLabel.Text = Format(total, "currency")
        PartPaidLabel.Text = Format(filled, "currency")
        OStandingLabel.Text = Format(unfilled, "currency")
    End Sub

    Private Sub prnTotBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prnTotBut.Click
        ' The totals are recomputed first so the printout matches the current boxes.
        TotBut_Click(sender, e)
        doctype = 7
        toptext = "Order Totals"
        copys = 1
        listForm.printtype()
    End Sub

    Private Sub exitbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitbut.Click
        Application.Exit()
    End Sub

End Class
