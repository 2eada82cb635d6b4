' Stands in for the ComponentOne spell checker C1.Win.C1Spell.C1Spell (not served): hands the
' checking on to WeCantSpell.Hunspell with Debian's hunspell dictionary (en_AU, else en_US).
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports WeCantSpell.Hunspell

Namespace C1.Win.C1Spell
    Public Class C1Spell
        Inherits System.ComponentModel.Component

        Private Shared words As WordList
        Private Shared ReadOnly wordPattern As New Regex("\b[A-Za-z][A-Za-z']*\b")
        Private ReadOnly typed As New Dictionary(Of Control, Color)

        ''' <summary>True when the last CheckString was cancelled.</summary>
        Public Property CancelSpelling As Boolean

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Private Shared Function Dictionary() As WordList
            If words Is Nothing Then
                For Each lang As String In New String() {"en_AU", "en_US"}
                    Dim dic As String = "/usr/share/hunspell/" & lang & ".dic"
                    If IO.File.Exists(dic) Then
                        words = WordList.CreateFromFiles(dic, IO.Path.ChangeExtension(dic, ".aff"))
                        Exit For
                    End If
                Next
            End If
            Return words
        End Function

        Private Shared Function Unknown(ByVal word As String) As Boolean
            Return Dictionary() IsNot Nothing AndAlso Not words.Check(word)
        End Function

        ''' <summary>Shows each unknown word of text to replace, skip or cancel; returns the text as corrected.</summary>
        Public Function CheckString(ByVal text As String) As String
            CancelSpelling = False
            If text Is Nothing Then Return text
            Dim pos As Integer = 0
            Do
                Dim m As Match = wordPattern.Match(text, pos)
                If Not m.Success Then Exit Do
                pos = m.Index + m.Length
                If Unknown(m.Value) Then
                    Using dlg As New SpellDialog(m.Value, words.Suggest(m.Value))
                        Select Case dlg.ShowDialog()
                            Case DialogResult.OK
                                text = text.Substring(0, m.Index) & dlg.Word & text.Substring(pos)
                                pos = m.Index + dlg.Word.Length
                            Case DialogResult.Cancel
                                CancelSpelling = True
                                Exit Do
                        End Select
                    End Using
                End If
            Loop
            Return text
        End Function

        ''' <summary>Marks the box while typing: its text turns red while it holds an unknown word.</summary>
        Public Sub CheckTyping(ByVal box As Control)
            If Not typed.ContainsKey(box) Then
                typed(box) = box.ForeColor
                AddHandler box.TextChanged, AddressOf MarkBox
            End If
            MarkBox(box, EventArgs.Empty)
        End Sub

        Private Sub MarkBox(ByVal sender As Object, ByVal e As EventArgs)
            Dim box As Control = sender
            Dim bad As Boolean = False
            For Each m As Match In wordPattern.Matches(box.Text)
                If Unknown(m.Value) Then bad = True : Exit For
            Next
            If bad Then
                If box.ForeColor <> Color.Red Then typed(box) = box.ForeColor
                box.ForeColor = Color.Red
            ElseIf box.ForeColor = Color.Red Then
                box.ForeColor = typed(box)
            End If
        End Sub

        ''' <summary>One unknown word with its suggestions: Replace (OK), Skip (Ignore), Cancel.</summary>
        Public Class SpellDialog
            Inherits Form
            Private ReadOnly wordBox As New TextBox
            Private ReadOnly suggestList As New ListBox

            Public ReadOnly Property Word As String
                Get
                    Return wordBox.Text
                End Get
            End Property

            Public Sub New(ByVal unknownWord As String, ByVal suggestions As IEnumerable(Of String))
                Text = "Spelling"
                FormBorderStyle = FormBorderStyle.FixedDialog
                StartPosition = FormStartPosition.CenterParent
                MinimizeBox = False : MaximizeBox = False
                ClientSize = New Size(300, 200)
                Dim lbl As New Label With {.Text = "Not in dictionary: " & unknownWord, .Location = New Point(10, 10), .AutoSize = True}
                wordBox.SetBounds(10, 32, 180, 20)
                suggestList.SetBounds(10, 58, 180, 130)
                For Each s As String In suggestions
                    suggestList.Items.Add(s)
                Next
                wordBox.Text = If(suggestList.Items.Count > 0, CStr(suggestList.Items(0)), unknownWord)
                AddHandler suggestList.SelectedIndexChanged, Sub() wordBox.Text = CStr(suggestList.SelectedItem)
                AddHandler suggestList.DoubleClick, Sub() DialogResult = DialogResult.OK
                Dim replaceBut As New Button With {.Text = "Replace", .DialogResult = DialogResult.OK}
                Dim skipBut As New Button With {.Text = "Skip", .DialogResult = DialogResult.Ignore}
                Dim cancelBut As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                replaceBut.SetBounds(205, 30, 85, 25)
                skipBut.SetBounds(205, 60, 85, 25)
                cancelBut.SetBounds(205, 90, 85, 25)
                Controls.AddRange(New Control() {lbl, wordBox, suggestList, replaceBut, skipBut, cancelBut})
                AcceptButton = replaceBut
                CancelButton = cancelBut
            End Sub
        End Class
    End Class
End Namespace
