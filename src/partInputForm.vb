''' <summary>
''' Edits partrec0. OK saves it to the part file FILENAME & ".Pbf": partnew 1 adds it as a new
''' record at the end (partrecnum is set to it), partnew 0 writes record partrecnum.
''' </summary>
Public Class partInputForm

    ''' <summary>
    ''' Hiding the form also raises VisibleChanged, so the early exit stops the boxes from being
    ''' refilled from partrec0 on the way out; they are filled only when the form is shown.
    ''' </summary>
    Private Sub partInputForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        If partnew = 1 Then Me.Text = "Add a Part to " & Trim(FILENAME) Else Me.Text = "Edit Part " & partrecnum.ToString & " of " & Trim(FILENAME)
        PartNumBox.Text = Trim(partrec0.partnum0)
        DesBox.Text = Trim(partrec0.partname0)
        CatBox.Text = Trim(partrec0.catalogNum0)
        GroupNamBox.Text = Trim(partrec0.groupNam0)
        NoteBox.Text = Trim(partrec0.partnote0)
        BinBox.Text = Trim(partrec0.bin0)
        PictBox.Text = Trim(partrec0.partpict0)
        SuppActBox.Text = Trim(partrec0.SuppAct0)
        LinkNumBox.Text = Trim(partrec0.LinkPartNum0)
        LinkQtyBox.Text = Trim(partrec0.LinkPartQut0)
        LinkRecBox.Text = Trim(partrec0.LinkPartrecnum0)
        BuyBox.Text = Trim(partrec0.buy0)
        WholeBox.Text = Trim(partrec0.whole0)
        BulkBox.Text = Trim(partrec0.bulk0)
        TradeBox.Text = Trim(partrec0.trade0)
        RetailBox.Text = Trim(partrec0.retail0)
        TaxBox.Text = Trim(partrec0.tax0)
        StockBox.Text = Trim(partrec0.Stock0)
        OnOrderBox.Text = Trim(partrec0.OnOrder0)
        BackOrdBox.Text = Trim(partrec0.backord0)
        ReOrderBox.Text = Trim(partrec0.ReOrderAt0)
        PackBox.Text = Trim(partrec0.PerPack0)
        HeldBox.Text = Trim(partrec0.NormHeld0)
        ' Three of the flags are read with Val, so "1" or "1.0" checks the box and blank or any
        ' other value leaves it clear, while Build0 must equal exactly "1".
        AskCostCk.Checked = Val(partrec0.AskCostAt0) = 1
        AskPriceCk.Checked = Val(partrec0.AskPrice0) = 1
        AskQtyCk.Checked = Val(partrec0.AskQut0) = 1
        BuildCk.Checked = partrec0.Build0 = "1"
        PartNumBox.Select()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The part list leaves out parts without a number.
        If Trim(PartNumBox.Text) = "" Then
            MsgBox("Please enter a Part Number.", MsgBoxStyle.Exclamation, "Part")
            PartNumBox.Select()
            Exit Sub
        End If
        ' Every box is trimmed before it is stored, so leading or trailing spaces typed by the
        ' user never reach the record.
        partrec0.partnum0 = Trim(PartNumBox.Text)
        partrec0.partname0 = Trim(DesBox.Text)
        partrec0.catalogNum0 = Trim(CatBox.Text)
        partrec0.groupNam0 = Trim(GroupNamBox.Text)
        partrec0.partnote0 = Trim(NoteBox.Text)
        partrec0.bin0 = Trim(BinBox.Text)
        partrec0.partpict0 = Trim(PictBox.Text)
        partrec0.SuppAct0 = Trim(SuppActBox.Text)
        partrec0.LinkPartNum0 = Trim(LinkNumBox.Text)
        partrec0.LinkPartQut0 = Trim(LinkQtyBox.Text)
        partrec0.LinkPartrecnum0 = Trim(LinkRecBox.Text)
        partrec0.buy0 = Trim(BuyBox.Text)
        partrec0.whole0 = Trim(WholeBox.Text)
        partrec0.bulk0 = Trim(BulkBox.Text)
        partrec0.trade0 = Trim(TradeBox.Text)
        partrec0.retail0 = Trim(RetailBox.Text)
        partrec0.tax0 = Trim(TaxBox.Text)
        partrec0.Stock0 = Trim(StockBox.Text)
        partrec0.OnOrder0 = Trim(OnOrderBox.Text)
        partrec0.backord0 = Trim(BackOrdBox.Text)
        partrec0.ReOrderAt0 = Trim(ReOrderBox.Text)
        partrec0.PerPack0 = Trim(PackBox.Text)
        partrec0.NormHeld0 = Trim(HeldBox.Text)
        ' Each check box is written back as "1" or "0", the only values these flags get from this
        ' form.
        If AskCostCk.Checked Then partrec0.AskCostAt0 = "1" Else partrec0.AskCostAt0 = "0"
        If AskPriceCk.Checked Then partrec0.AskPrice0 = "1" Else partrec0.AskPrice0 = "0"
        If AskQtyCk.Checked Then partrec0.AskQut0 = "1" Else partrec0.AskQut0 = "0"
        If BuildCk.Checked Then partrec0.Build0 = "1" Else partrec0.Build0 = "0"

        If partnew = 1 Then
            Dim endi As Integer
            ' A new part takes the record number one past the endi that loadone reports for the
            ' file, and recordNum0 is given the same number as text.
            loadone(FILENAME & ".Pbf", endi, 1, 0, 416)
            partrecnum = endi + 1
            partrec0.recordNum0 = partrecnum.ToString
        End If
        ' New and edited parts both end here, so saveone always writes record partrecnum.
        saveone(FILENAME & ".Pbf", 0, partrecnum, 1, 416)
        ' The caller's loadparts lists part0, so the loaded copy takes the change too.
        If partrecnum > partarayENDI Then partarayENDI = partrecnum
        ' ReDim Preserve keeps the parts already loaded while making room for the new index, and
        ' it also creates the array when part0 is Nothing.
        If part0 Is Nothing OrElse UBound(part0) < partarayENDI Then ReDim Preserve part0(partarayENDI)
        part0(partrecnum) = partrec0
        ' The caller can test for OK to learn that the record was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel writes nothing, because partrec0 changes only in the OK handler, after the part
        ' number check passes.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
