''' <summary>
''' Print preview of listForm.PrintDocument1 (viewtype = doctype), or with viewtype 8 a part's
''' purchases by month for three tax years from salearay0.
''' </summary>
Public Class viewform
    Private keep As System.Drawing.Printing.PrintController

    Private Sub viewform_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Mono's preview leaves its own controller on the document (Print then prints nothing), and
        ' it prints instead of previewing when the print dialog has put a status controller there.
        If Not Visible Then
            If keep IsNot Nothing Then listForm.PrintDocument1.PrintController = keep
            keep = Nothing
            Exit Sub
        End If
        salesList.Visible = (viewtype = 8)
        PrintPreviewControl1.Visible = (viewtype <> 8)
        prevBut.Visible = (viewtype <> 8)
        nextBut.Visible = (viewtype <> 8)
        If viewtype = 8 Then
            Text = "Purchases  " & Trim(partrec0.partnum0) & "  " & Trim(partrec0.partname0)
            FillSales()
        Else
            Text = "Print Preview"
            If keep Is Nothing Then keep = listForm.PrintDocument1.PrintController
            listForm.PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
            PrintPreviewControl1.Document = listForm.PrintDocument1
            PrintPreviewControl1.StartPage = 0
            PrintPreviewControl1.InvalidatePreview()
        End If
    End Sub

    Private Sub FillSales()
        salesList.Items.Clear()
        For y As Integer = 0 To 2
            Dim t As New SaleMonth
            For m As Integer = 0 To 12
                Dim s As SaleMonth = salearay0(y).salemonth0(m)
                AddRow(Str(Val(taxyear) - y), If(m = 0, "0", MonthName(m, True)), s)
                t.cost += s.cost : t.SoldEx += s.SoldEx : t.sold += s.sold : t.soldQut += s.soldQut
            Next
            AddRow("", "Total", t)
        Next
    End Sub

    Private Sub AddRow(ByVal year As String, ByVal month As String, ByVal s As SaleMonth)
        salesList.Items.Add(New ListViewItem(New String() {Trim(year), month, Format(s.cost, "0.00"), Format(s.SoldEx, "0.00"), Format(s.sold, "0.00"), s.soldQut.ToString}))
    End Sub

    Private Sub prevBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles prevBut.Click
        If PrintPreviewControl1.StartPage > 0 Then PrintPreviewControl1.StartPage -= 1
    End Sub

    Private Sub nextBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nextBut.Click
        PrintPreviewControl1.StartPage += 1
    End Sub

End Class
