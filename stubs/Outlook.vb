' Stand-in for Microsoft Office Outlook (Microsoft.Office.Interop.Outlook), the mail program the
' order program hands e-mail to when Outlook is turned on in setup. Send writes the message as a
' text file into OutlookSent under the current folder, or under %OUTLOOK_STUB_DIR% when set.
Imports System.IO

Namespace Microsoft.Office.Interop.Outlook
    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Class Application
        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            Return New MailItem
        End Function
    End Class

    Public Class Attachments
        Friend ReadOnly Files As New System.Collections.Generic.List(Of String)
        Public Function Add(ByVal Source As Object) As Object
            Files.Add(CStr(Source))
            Return Source
        End Function
    End Class

    Public Class MailItem
        Public [To] As String = ""
        Public CC As String = ""
        Public Subject As String = ""
        Public HTMLBody As String = ""
        Public ReadOnly Attachments As New Attachments

        Public Sub Send()
            Dim dir As String = Environment.GetEnvironmentVariable("OUTLOOK_STUB_DIR")
            If dir = "" Then dir = Directory.GetCurrentDirectory()
            dir = Path.Combine(dir, "OutlookSent")
            Directory.CreateDirectory(dir)
            Dim w As New System.Text.StringBuilder
            w.AppendLine("To: " & [To])
            w.AppendLine("CC: " & CC)
            w.AppendLine("Subject: " & Subject)
            For Each f As String In Attachments.Files
                w.AppendLine("Attachment: " & Path.GetFileName(f.Replace("\", "/")))
            Next
            w.AppendLine()
            w.AppendLine(HTMLBody)
            File.WriteAllText(Path.Combine(dir, DateTime.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".txt"), w.ToString())
        End Sub
    End Class
End Namespace
