''' <summary>Edits hot key hotkey0(hotindex) and saves it to hotkeys.fil.</summary>
Public Class HotKeyEditForm
    Public hotindex As Integer

    ''' <summary>
    ''' The order of these boxes pairs index n with flag field n in both the Visible and OK
    ''' handlers. Reordering this list alone would swap settings.
    ''' </summary>
    Private Function Ticks() As CheckBox()
        Return New CheckBox() {extendCk, precodeCk, askQutCk, askPriceCk, fullListCk, partnumCk, descripCk, catalogCk, groupCk, noteCk}
    End Function

    Private Sub HotKeyEditForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Text = "Hot Key " & hotindex
        With hotkey0(hotindex)
            captionBox.Text = Trim(.caption0)
            findBox.Text = Trim(.finddata0)
            ' A stored colour outside 0..8 is shown as entry 0.
            colorBox.SelectedIndex = If(Val(.color0) >= 0 And Val(.color0) <= 8, Val(.color0), 0)
            ' A hotmode0 of 1 or below, including blank, shows as scan; 2 is find and 3 is refind.
            ' Above 3, no mode box is ticked.
            scanCk.Checked = Val(.hotmode0) <= 1
            findCk.Checked = Val(.hotmode0) = 2
            refindCk.Checked = Val(.hotmode0) = 3
            Dim v() As String = {.exstend0, .Precode0, .AskQut0, .AskPrice0, .fullList0, .findpartnum0, .findpartdes0, .findpartcatalog0, .findpartgroup0, .findpartnote0}
            Dim t() As CheckBox = Ticks()
            For n As Integer = 0 To 9
                t(n).Checked = Val(v(n)) = 1
            Next
        End With
        captionBox.Select()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim t() As CheckBox = Ticks()
        Dim v(9) As String
        For n As Integer = 0 To 9
            If t(n).Checked Then v(n) = "1" Else v(n) = "0"
        Next
        With hotkey0(hotindex)
            .caption0 = captionBox.Text
            .finddata0 = findBox.Text
            .color0 = colorBox.SelectedIndex.ToString
            ' Scan, or no mode box ticked, saves as "1", so a stored 0 or blank comes back as 1
            ' after OK.
            If findCk.Checked Then .hotmode0 = "2" Else If refindCk.Checked Then .hotmode0 = "3" Else .hotmode0 = "1"
            .exstend0 = v(0) : .Precode0 = v(1) : .AskQut0 = v(2) : .AskPrice0 = v(3) : .fullList0 = v(4)
            .findpartnum0 = v(5) : .findpartdes0 = v(6) : .findpartcatalog0 = v(7) : .findpartgroup0 = v(8) : .findpartnote0 = v(9)
        End With
        ' Only the edited key's record is written, after all its fields have been set above.
        saveone("hotkeys.fil", 0, hotindex, 25, hotln)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
