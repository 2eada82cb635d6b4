Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The send dialog. Callers fill Host, From, To, Subject, Message, HTMLMessage and Attachments,
''' show it, and on OK send with SendSMTPEmail (or, with Outlook on in setup, SendOutlookEmail
''' without showing it).
''' </summary>
Public Class EmailForm

    Public Enum EmailModError
        None
        NoHost
        BadAddress
        AttachmentMissing
        SendFailed
    End Enum

    Public Host As String = ""
    Public From As String = ""
    Public [To] As String = ""
    Public Subject As String = ""
    Public Message As String = ""
    Public HTMLMessage As String = ""
    Public Attachments() As String
    ''' <summary>Send the letterhead pictures that the HTML shows along with the mail.</summary>
    Public attachLHeadFile As Boolean

    Private Sub EmailForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        HostLabel.Text = "Mail server: " & Trim(Host)
        FromTxt.Text = Trim(From)
        ToTxt.Text = Trim([To])
        SubjectTxt.Text = Trim(Subject)
        MessageTxt.Text = Message
        ' With nothing to attach, an old list from an earlier mail is not shown.
        If Attachments Is Nothing Then Attachlst.Items.Clear()
        MessageTxt.Select()
        MessageTxt.SelectionStart = 0
    End Sub

    Private Sub SendBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendBut.Click
        ' The typed values are kept, so a dialog shown again after a failed send still has them.
        From = FromTxt.Text
        [To] = ToTxt.Text
        Subject = SubjectTxt.Text
        Message = MessageTxt.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub AttachBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttachBut.Click
        Dim dlg As New OpenFileDialog
        dlg.Title = "Attach File"
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Attachlst.Items.Add(dlg.FileName)
        ReDim Attachments(Attachlst.Items.Count - 1)
        Attachlst.Items.CopyTo(Attachments, 0)
    End Sub

    ''' <summary>
    ''' Sends through the mail server mHost ("name" or "name:port", port 25 if none). mTo may be
    ''' one address and mCC a comma list of copies. The mail is HTML when mHTML is not blank or the
    ''' letterhead is ticked: letterhead, then the message, then mHTML. On failure Rub names what to
    ''' check, for the caller's message.
    ''' </summary>
    Public Function SendSMTPEmail(ByVal mHost As String, ByVal mMessage As String, ByVal mHTML As String, ByVal mFrom As String, ByVal mTo As String, ByVal mCC As String, ByVal mSubject As String, ByVal mAttachments() As String) As EmailModError
        Dim port As Integer = 25
        Dim p As Integer
        mHost = Trim(mHost)
        If mHost = "" Then
            Rub = "mail server (SMTP) in setup"
            Return EmailModError.NoHost
        End If
        p = InStr(mHost, ":")
        If p > 0 Then
            port = Val(Mid(mHost, p + 1))
            mHost = Trim(mHost.Substring(0, p - 1))
        End If

        Dim mail As New MailMessage
        Try
            mail.From = New MailAddress(Trim(mFrom))
            mail.To.Add(Trim(mTo))
            If Trim(mCC) <> "" Then mail.CC.Add(Trim(mCC))
        Catch ex As Exception
            Rub = "e-mail addresses (" & ex.Message & ")"
            Return EmailModError.BadAddress
        End Try
        mail.Subject = Trim(mSubject)
        mail.Body = mMessage

        If Trim(mHTML) <> "" Or lheadCk.Checked Then
            Dim top As String = ""
            If lheadCk.Checked Then top = letterheadhtml() & "<br>"
            top &= Replace(Replace(WebUtility.HtmlEncode(mMessage), vbCrLf, "<br>"), vbLf, "<br>") & "<br>"
            Dim body As String = JoinHtml(top, mHTML)
            ' Local pictures go inside the mail and the HTML points at them by content id.
            Dim pics As New List(Of LinkedResource)
            If attachLHeadFile Or lheadCk.Checked Then
                For Each src As String In ImageSources(body)
                    Dim f As String = LocalPath(Trim(src))
                    If File.Exists(f) Then
                        Dim lr As New LinkedResource(f, "image/" & Replace(LCase(Mid(Path.GetExtension(f), 2)), "jpg", "jpeg"))
                        lr.ContentId = "pic" & (pics.Count + 1)
                        body = body.Replace("src=""" & src & """", "src=""cid:" & lr.ContentId & """")
                        pics.Add(lr)
                    End If
                Next
            End If
            Dim view As AlternateView = AlternateView.CreateAlternateViewFromString(body, System.Text.Encoding.UTF8, "text/html")
            For Each lr As LinkedResource In pics
                view.LinkedResources.Add(lr)
            Next
            mail.AlternateViews.Add(view)
        End If

        If mAttachments IsNot Nothing Then
            For Each a As String In mAttachments
                If Trim(a) = "" Then Continue For
                Dim f As String = LocalPath(Trim(a))
                If Not File.Exists(f) Then
                    Rub = "attachment " & a
                    Release(mail)
                    Return EmailModError.AttachmentMissing
                End If
                mail.Attachments.Add(New Attachment(f))
            Next
        End If

        Try
            Using client As New SmtpClient(mHost, port)
                client.Send(mail)
            End Using
        Catch ex As Exception
            Rub = "mail server " & mHost & ":" & port & " (" & ex.Message
            If ex.InnerException IsNot Nothing Then Rub &= ": " & ex.InnerException.Message
            Rub &= ")"
            Return EmailModError.SendFailed
        Finally
            Release(mail)
        End Try
        Return EmailModError.None
    End Function

    ''' <summary>Disposes the mail and its attachments (Mono's MailMessage.Dispose leaves their files open).</summary>
    Private Sub Release(ByVal mail As MailMessage)
        For Each a As Attachment In mail.Attachments
            a.Dispose()
        Next
        mail.Dispose()
    End Sub

    ''' <summary>
    ''' Hands the mail to Outlook and sends it: mMessage (HTML) above mHTML. Of several addresses
    ''' in mTo ("a@x, b@y") the first gets the mail and the rest a copy.
    ''' </summary>
    Public Sub SendOutlookEmail(ByVal mMessage As String, ByVal mHTML As String, ByVal mTo As String, ByVal mSubject As String, ByVal mAttachments() As String)
        Try
            Dim app As New Outlook.Application
            Dim mail As Outlook.MailItem = CType(app.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)
            Dim p As Integer = InStr(mTo, ",")
            If p > 1 Then
                mail.To = Trim(mTo.Substring(0, p - 1))
                mail.CC = Trim(Mid(mTo, p + 1))
            Else
                mail.To = Trim(mTo)
            End If
            mail.Subject = Trim(mSubject)
            mail.HTMLBody = JoinHtml(mMessage, mHTML)
            If mAttachments IsNot Nothing Then
                For Each a As String In mAttachments
                    If Trim(a) <> "" Then mail.Attachments.Add(LocalPath(Trim(a)))
                Next
            End If
            If attachLHeadFile Then
                For Each src As String In ImageSources(mail.HTMLBody)
                    Dim f As String = LocalPath(Trim(src))
                    If File.Exists(f) Then mail.Attachments.Add(f)
                Next
            End If
            mail.Send()
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox("ERROR in sending mail through Outlook " & ex.Message, MsgBoxStyle.Critical, "EMAIL ERROR")
            DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
    End Sub

    ''' <summary>
    ''' The letterhead as HTML: the logo (HEAD0(17)) and the text lines HEAD0(1..8) in their own
    ''' font, size (8 if blank), bold, italic, underline and colour, as the printed letterhead.
    ''' </summary>
    Public Function letterheadhtml() As String
        Dim h As New System.Text.StringBuilder
        h.Append("<div align=""center"">")
        If Trim(HEAD0(17).textdata0) <> "" AndAlso File.Exists(DataPath(Trim(HEAD0(17).textdata0))) Then
            h.Append("<img src=""" & DataPath(Trim(HEAD0(17).textdata0)) & """")
            If Val(HEAD0(17).width0) > 0 Then h.Append(" width=""" & Val(HEAD0(17).width0) & """")
            If Val(HEAD0(17).height0) > 0 Then h.Append(" height=""" & Val(HEAD0(17).height0) & """")
            h.Append(" alt=""""><br>")
        End If
        For k As Integer = 1 To 8
            If Trim(HEAD0(k).textdata0) = "" Then Continue For
            Dim size As Integer = Val(Trim(HEAD0(k).sizenum0))
            If size = 0 Then size = 8
            Dim style As String = "font-size:" & size & "pt"
            If Trim(HEAD0(k).fontname0) <> "" Then style &= ";font-family:'" & Trim(HEAD0(k).fontname0) & "'"
            If Val(HEAD0(k).boldtype0) = 1 Then style &= ";font-weight:bold"
            If Val(HEAD0(k).ittype0) = 1 Then style &= ";font-style:italic"
            If Val(HEAD0(k).underline0) = 1 Then style &= ";text-decoration:underline"
            Dim c As Color = Color.FromName(Trim(HEAD0(k).colorname0))
            If c.A > 0 Then style &= ";color:#" & c.R.ToString("x2") & c.G.ToString("x2") & c.B.ToString("x2")
            h.Append("<span style=""" & style & """>" & WebUtility.HtmlEncode(Trim(HEAD0(k).textdata0)) & "</span><br>")
        Next
        h.Append("</div>")
        Return h.ToString()
    End Function

    ''' <summary>top put at the start of the body of html (a whole document or a piece).</summary>
    Private Function JoinHtml(ByVal top As String, ByVal html As String) As String
        Dim b As Integer = html.IndexOf("<body", StringComparison.OrdinalIgnoreCase)
        If b >= 0 Then
            b = html.IndexOf(">", b) + 1
            Return html.Substring(0, b) & top & html.Substring(b)
        End If
        Return "<html><body>" & top & html & "</body></html>"
    End Function

    Private Function ImageSources(ByVal html As String) As List(Of String)
        ImageSources = New List(Of String)
        For Each m As Match In Regex.Matches(html, "<img src=""([^""]+)""", RegexOptions.IgnoreCase)
            If Not ImageSources.Contains(m.Groups(1).Value) Then ImageSources.Add(m.Groups(1).Value)
        Next
    End Function
End Class
