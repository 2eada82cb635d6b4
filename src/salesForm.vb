''' <summary>
''' The purchase lines gathered by the order list, plist0(1..saleslistendi). A double click
''' opens that line's order; the order screen comes back here (invreturn 4).
''' </summary>
Public Class salesForm

    ' The list last shown, so a return from the order screen keeps the place.
    Private shownList() As PlistRec
    ''' <summary>
    ''' Starts at -1 so the first showing cannot match a line count of zero or more, and the list is
    ''' built.
    ''' </summary>
    Private shownEndi As Integer = -1

    Private Sub salesForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' Is compares array identity, not contents, so the list is rebuilt only when plist0 has
        ' been replaced or saleslistendi has changed since the last showing.
        If plist0 Is shownList And saleslistendi = shownEndi Then Exit Sub
        shownList = plist0
        shownEndi = saleslistendi
        Dim items(saleslistendi - 1) As ListViewItem
        For n As Integer = 1 To saleslistendi
            With plist0(n)
                ' date0 is read as year in characters 1-4, month in 5-6 and day in 7-8, and shown
                ' day/month/year.
                items(n - 1) = New ListViewItem(New String() {.order0, Mid(.date0, 7, 2) & "/" & Mid(.date0, 5, 2) & "/" & Mid(.date0, 1, 4), _
                    .partnum0, .partname0, .Qty0, Format(Val(.cost0), "0.00")})
            End With
        Next
        SalesList.BeginUpdate()
        SalesList.Items.Clear()
        SalesList.Items.AddRange(items)
        SalesList.EndUpdate()
        TopLabel.Text = "Purchases  ( " & saleslistendi.ToString & " Lines )"
    End Sub

    Private Sub SalesList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalesList.DoubleClick
        If SalesList.SelectedIndices.Count = 0 Then Exit Sub
        ' ListView rows count from 0 while plist0 counts from 1, hence the +1; this lines up
        ' because rows were added in plist0 order.
        Dim order As String = plist0(SalesList.SelectedIndices(0) + 1).order0
        ' order0 is the one-character book prefix followed by the order number, as LOADinvlines
        ' builds it from pre & number, so "A12" gives Pre "A" and InvNumber 12.
        Pre = Mid(order, 1, 1)
        InvNumber = Val(Mid(order, 2))
        loadOrder(Pre, InvNumber)
        newinvtag = 0
        invreturn = 4
        ordTopForm.Show()
        Me.Hide()
    End Sub

    Private Sub ExitBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitBut.Click
        listForm.Show()
        Me.Hide()
    End Sub

    Private Sub salesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            ' A user close is cancelled so the form stays alive for reuse and goes back to
            ' listForm like Exit; other close reasons go ahead.
            e.Cancel = True
            ExitBut_Click(sender, e)
        End If
    End Sub

End Class
