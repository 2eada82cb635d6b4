' Stand-in for the company's mail server: a small SMTP server on 127.0.0.1 that stores every
' message it receives as a .eml file. (netDumbster fails under Mono on mail with attachments.)
' Usage: mono MailServer.exe [port, default 2525] [folder, default ./MailIn]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module MailServerMain
    Private folder As String
    Private count As Integer
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Sub Main(ByVal args() As String)
        Dim port As Integer = 2525
        folder = "MailIn"
        If args.Length > 0 Then port = Integer.Parse(args(0))
        If args.Length > 1 Then folder = args(1)
        folder = Path.GetFullPath(folder)
        Directory.CreateDirectory(folder)

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        ' Ctrl+C stops the listener; a kill ends the process, and a message is only ever seen
        ' as a whole .eml because each is renamed into place after it is written.
        AddHandler Console.CancelKeyPress, Sub(s, e)
                                               e.Cancel = True
                                               listener.Stop()
                                           End Sub
        Console.WriteLine("MailServer listening on 127.0.0.1:" & port & ", saving to " & folder)
        Do
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch ex As Exception
                Exit Do
            End Try
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
        Console.WriteLine("MailServer stopped")
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Latin1)
                Dim writer As New StreamWriter(stream, Latin1)
                writer.NewLine = vbCrLf
                writer.AutoFlush = True
                Dim from As String = ""
                Dim rcpt As New List(Of String)
                writer.WriteLine("220 localhost MailServer ready")
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Dim cmd As String = line.ToUpperInvariant()
                    ' EHLO gets a single 250 line that lists no extensions, so no AUTH, STARTTLS
                    ' or SIZE is offered, unlike a full SMTP server.
                    If cmd.StartsWith("EHLO") OrElse cmd.StartsWith("HELO") Then
                        writer.WriteLine("250 localhost")
                    ElseIf cmd.StartsWith("MAIL FROM:") Then
                        from = line.Substring(10).Trim()
                        rcpt.Clear()
                        writer.WriteLine("250 OK")
                    ElseIf cmd.StartsWith("RCPT TO:") Then
                        rcpt.Add(line.Substring(8).Trim())
                        writer.WriteLine("250 OK")
                    ElseIf cmd = "DATA" Then
                        If rcpt.Count = 0 Then
                            writer.WriteLine("503 RCPT first")
                        Else
                            writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim data As New StringBuilder
                            Do
                                line = reader.ReadLine()
                                If line Is Nothing Then Exit Sub
                                If line = "." Then Exit Do
                                If line.StartsWith("..") Then line = line.Substring(1)
                                data.Append(line).Append(vbCrLf)
                            Loop
                            ' The message is only stored, never delivered or relayed to its
                            ' recipients.
                            Dim name As String = Save(data.ToString())
                            Console.WriteLine("received " & name & " from " & from & " to " & String.Join(" ", rcpt))
                            writer.WriteLine("250 OK saved " & name)
                            rcpt.Clear()
                        End If
                    ElseIf cmd = "RSET" Then
                        from = ""
                        rcpt.Clear()
                        writer.WriteLine("250 OK")
                    ElseIf cmd.StartsWith("NOOP") Then
                        writer.WriteLine("250 OK")
                    ElseIf cmd = "QUIT" Then
                        writer.WriteLine("221 Bye")
                        Exit Do
                    Else
                        writer.WriteLine("502 Command not implemented")
                    End If
                Loop
            End Using
        Catch ex As IOException
        End Try
    End Sub

    Private Function Save(ByVal data As String) As String
        Dim n As Integer = Interlocked.Increment(count)
        Dim name As String = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & n & ".eml"
        Dim full As String = Path.Combine(folder, name)
        File.WriteAllText(full & ".tmp", data, Latin1)
        File.Move(full & ".tmp", full)
        Return name
    End Function
End Module
