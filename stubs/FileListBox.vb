' Stands in for the VB6 compatibility control Microsoft.VisualBasic.Compatibility.VB6.FileListBox
' (not on this machine): a ListBox of the names of the files in Path that match Pattern.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Class FileListBox
        Inherits System.Windows.Forms.ListBox

        Private folder As String = ""
        Private filePattern As String = "*.Pbf"

        ''' <summary>The folder listed; blank is the current folder.</summary>
        Public Property Path As String
            Get
                Return folder
            End Get
            Set(ByVal value As String)
                folder = value
                ListFiles()
            End Set
        End Property

        Public Property Pattern As String
            Get
                Return filePattern
            End Get
            Set(ByVal value As String)
                filePattern = value
                ListFiles()
            End Set
        End Property

        Public Overrides Sub Refresh()
            ListFiles()
            MyBase.Refresh()
        End Sub

        ''' <summary>Lists the matching file names, ignoring case as Windows does.</summary>
        Private Sub ListFiles()
            Items.Clear()
            Dim dir As String = If(Trim(folder) = "", IO.Directory.GetCurrentDirectory(), folder)
            If Not IO.Directory.Exists(dir) Then Exit Sub
            Dim names As New System.Collections.Generic.List(Of String)
            For Each found As String In IO.Directory.GetFiles(dir)
                Dim name As String = IO.Path.GetFileName(found)
                If LCase(name) Like LCase(filePattern) Then names.Add(name)
            Next
            names.Sort(StringComparer.OrdinalIgnoreCase)
            Items.AddRange(names.ToArray())
        End Sub
    End Class
End Namespace
