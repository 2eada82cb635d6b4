''' <summary>
''' Documents (any files) kept for a supplier (DocManType 0, folder Documents\Supp + account) or
''' an order (DocManType 1, folder Documents\Ord + book + number) in the data folder. On exit
''' custrec0.doc0 (saved) or IvTopRec0.doctag0 says whether any are kept.
''' </summary>
Public Class docmanform

    ''' <summary>
    ''' The folder is set on each showing for the current supplier or order, and every other handler
    ''' works inside it.
    ''' </summary>
    Private folder As String

    Private Sub docmanform_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        If DocManType = 0 Then
            folder = DataPath("Documents\Supp" & custrecnum.ToString)
        Else
            ' Prefix and number are joined, so Pre "A" with order 12 gives "Documents\OrdA12".
            folder = DataPath("Documents\Ord" & Trim(Pre) & InvNumber.ToString)
        End If
        FillList()
    End Sub

    Private Sub FillList()
        DocList.Items.Clear()
        ' The folder is created only when the first document is added, so a missing folder simply
        ' means an empty list.
        If Not IO.Directory.Exists(folder) Then Exit Sub
        For Each f As String In IO.Directory.GetFiles(folder)
            DocList.Items.Add(IO.Path.GetFileName(f))
        Next
        If DocList.Items.Count > 0 Then DocList.SelectedIndex = 0
    End Sub

    Private Sub AddBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBut.Click
        Using dlg As New OpenFileDialog
            dlg.Title = "Add a Document"
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            IO.Directory.CreateDirectory(folder)
            ' A file with the same name replaces the copy already kept.
            IO.File.Copy(dlg.FileName, IO.Path.Combine(folder, IO.Path.GetFileName(dlg.FileName)), True)
        End Using
        FillList()
    End Sub

    Private Sub OpenBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBut.Click, DocList.DoubleClick
        If DocList.SelectedIndex < 0 Then Beep() : Exit Sub
        ' DocList.Text is the selected file name, and it is joined to the folder.
        OpenDocument(IO.Path.Combine(folder, DocList.Text))
    End Sub

    Private Sub DelBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelBut.Click
        If DocList.SelectedIndex < 0 Then Beep() : Exit Sub
        If MsgBox("Delete the document " & DocList.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Delete Document") <> MsgBoxResult.Yes Then Exit Sub
        IO.File.Delete(IO.Path.Combine(folder, DocList.Text))
        FillList()
    End Sub

    Private Sub ExitBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitBut.Click
        Me.Close()
    End Sub

    Private Sub docmanform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim kept As String = "0"
        ' The flag follows the list as it stands at close, which has been refreshed after every
        ' add and delete.
        If DocList.Items.Count > 0 Then kept = "1"
        If DocManType = 0 Then
            custrec0.doc0 = kept
            ' Only the supplier flag is written to file here. The order flag is changed in
            ' IvTopRec0 in memory only.
            saveone("SNamedata.bw1", 0, custrecnum, 10, custln)
        Else
            IvTopRec0.doctag0 = kept
        End If
    End Sub

End Class
