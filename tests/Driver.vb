''' <summary>
''' Drives the program as a user would, in this process: a fresh company folder per test, the
''' program's own default form instances, and message boxes and dialogs answered from the test.
''' </summary>
Public Module Driver

    Public Folder As String
    Private ReadOnly SystemPath As String = Environment.GetEnvironmentVariable("PATH")
    ''' <summary>Texts of the message boxes answered so far in this test.</summary>
    Public Messages As New List(Of String)
    Private ReadOnly answers As New List(Of Func(Of Form, Boolean))
    Private WithEvents clock As Timer
    Private clockThread As Threading.Thread

    ''' <summary>Makes an empty company folder holding the program's sounds, makes it current and starts the session.</summary>
    Public Sub NewCompany()
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            open.Dispose()
        Next
        ' The old default instances go, and their fonts are freed here rather than on the finalizer
        ' thread while the next test draws (Mono's libgdiplus frees fonts unsafely across threads).
        Dim forms As Object = MyForms()
        For Each p As Reflection.PropertyInfo In forms.GetType().GetProperties()
            If GetType(Form).IsAssignableFrom(p.PropertyType) Then p.SetValue(forms, Nothing, Nothing)
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Folder = Path.Combine(Path.GetTempPath(), "ordtest-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Folder)
        For Each wav As String In Directory.GetFiles(Path.Combine(RepoRoot(), "company"))
            File.Copy(wav, Path.Combine(Folder, Path.GetFileName(wav)))
        Next
        Environment.CurrentDirectory = Folder
        ' The desktop's opener only notes what the program opens (in opened.txt); no viewer starts.
        Dim bin As String = Path.Combine(Folder, "bin")
        Directory.CreateDirectory(bin)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Path.Combine(Folder, "opened.txt") & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & SystemPath)
        Messages.Clear()
        answers.Clear()
        If clockThread IsNot Threading.Thread.CurrentThread Then
            clock = New Timer With {.Interval = 40}
            clockThread = Threading.Thread.CurrentThread
        End If
        clock.Enabled = True
    End Sub

    ''' <summary>Starts the program's session on the current company folder.</summary>
    Public Sub StartProgram()
        StartSession()
    End Sub

    ''' <summary>Writes the stand-in Stock program's sample company into the current folder and starts the session on it.</summary>
    Public Sub SampleCompany()
        Dim stock As String = Path.Combine(RepoRoot(), "stubs", "Stock", "bin", "Debug", "net48", "Stock.exe")
        Using run As Process = Process.Start(New ProcessStartInfo("mono", Chr(34) & stock & Chr(34) & " sample") With {.WorkingDirectory = Folder, .UseShellExecute = False})
            run.WaitForExit()
        End Using
        StartProgram()
    End Sub

    Public Function RepoRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(dir, "company")) AndAlso Directory.Exists(Path.Combine(dir, "src"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return dir
    End Function

    ''' <summary>The program's default instance of a form (what its code calls ordTopForm, listForm ...).</summary>
    Public Function Screen(Of T As Form)() As T
        Dim forms As Object = MyForms()
        Return forms.GetType().GetProperty(GetType(T).Name).GetValue(forms, Nothing)
    End Function

    ''' <summary>The program's My.Forms, which holds its default form instances.</summary>
    Private Function MyForms() As Object
        Dim project As Type = GetType(ordForm).Assembly.GetType("Order.My.MyProject")
        Return project.GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing, Nothing)
    End Function

    ''' <summary>Answers the next message box with the button whose caption is given ("OK", "Yes", "No", "Cancel").</summary>
    Public Sub Answer(ByVal button As String)
        answers.Add(Function(f As Form)
                        If Not f.GetType().Name.Contains("MessageBox") Then Return False
                        Messages.Add(MessageText(f))
                        For Each c As Control In f.Controls
                            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = button Then CType(c, Button).PerformClick() : Return True
                        Next
                        Throw New InvalidOperationException("no button " & button)
                    End Function)
    End Sub

    ''' <summary>
    ''' Acts on the next dialog of type T once it shows, e.g. clicks its OK button. The act runs after
    ''' the answering tick, so a message box it brings up is answered in turn.
    ''' </summary>
    Public Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        answers.Add(Function(f As Form)
                        If Not TypeOf f Is T OrElse Not f.Visible Then Return False
                        f.BeginInvoke(New MethodInvoker(Sub() act(CType(f, T))))
                        Return True
                    End Function)
    End Sub

    ''' <summary>The order list, opened from the main window.</summary>
    Public Function OpenList() As listForm
        Screen(Of ordForm)().Show()
        Screen(Of ordForm)().listbut.PerformClick()
        Pump()
        Return Screen(Of listForm)()
    End Function

    ''' <summary>The order list from the main window showing all orders of the book (All Supplier, OK).</summary>
    Public Function ListAll() As listForm
        ListAll = OpenList()
        ListAll.AllActBut.PerformClick()
        ListAll.OkTopBut.PerformClick()
        Pump()
    End Function

    ''' <summary>Highlights row index of the order list.</summary>
    Public Sub ShowRow(ByVal index As Integer)
        With Screen(Of listForm)().Listall
            .SelectedIndices.Clear()
            .Items(index).Focused = True
            .Items(index).Selected = True
        End With
    End Sub

    ''' <summary>Opens the order in row index of the full order list on the order screen.</summary>
    Public Sub OpenOrder(ByVal index As Integer)
        ListAll()
        ShowRow(index)
        Screen(Of listForm)().showbut.PerformClick()
    End Sub

    ''' <summary>The user goes to a box and types; its Leave runs when the next box is selected.</summary>
    Public Sub Typed(ByVal box As TextBox, ByVal text As String)
        box.Select()
        box.Text = text
    End Sub

    ''' <summary>Hides every open screen, for the next test.</summary>
    Public Sub HideScreens()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Hide()
        Next
    End Sub

    Public Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>Presses keys (xdotool names, e.g. ctrl+Right) on the keyboard into control c, as a user does.</summary>
    Public Sub KeyStroke(ByVal c As Control, ByVal keys As String)
        Pump()
        Using run As Process = Process.Start(New ProcessStartInfo("xdotool", "windowfocus --sync " & c.Handle.ToInt64() & " key " & keys) With {.UseShellExecute = False})
            run.WaitForExit()
        End Using
        ' The program's own message loop takes them (DoEvents skips the form's dialog key handling).
        Dim running As New ApplicationContext(c.FindForm())
        Dim stopper As New Timer With {.Interval = 300, .Enabled = True}
        AddHandler stopper.Tick, Sub()
                                     stopper.Dispose()
                                     running.ExitThread()
                                 End Sub
        Application.Run(running)
    End Sub

    Public Sub Press(ByVal c As Control, ByVal k As Keys)
        Raise(c, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Private Function MessageText(ByVal f As Form) As String
        For Each fi As Reflection.FieldInfo In f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower().Contains("text") Then Return CStr(fi.GetValue(f))
        Next
        Return f.Text
    End Function

    Private Sub clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles clock.Tick
        If answers.Count = 0 Then Exit Sub
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If answers(0)(f) Then answers.RemoveAt(0) : Exit Sub
        Next
    End Sub

    ''' <summary>The files the desktop's opener was given, once it has opened count of them.</summary>
    Public Function Opened(ByVal count As Integer) As String()
        Dim log As String = Path.Combine(Folder, "opened.txt")
        For n As Integer = 1 To 50
            If File.Exists(log) AndAlso File.ReadAllLines(log).Length >= count Then Exit For
            Pump(100)
        Next
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    ''' <summary>True when every queued answer was used.</summary>
    Public Function AllAnswered() As Boolean
        Return answers.Count = 0
    End Function

    ''' <summary>Lets the screens process their pending events and timers for a while.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 100)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>Saves an order record and its lines as the program does.</summary>
    Public Sub SaveSampleOrder(ByVal book As String, ByVal number As Integer, ByVal stat As String, ByVal name As String, ByVal total As Double, Optional ByVal paid As Double = 0, Optional ByVal tax As Double = 0, Optional ByVal freight As Double = 0)
        cleanInvTop(IvTopRec0)
        For n As Integer = 1 To 80
            cleanInvline(ivlist0(n))
        Next
        IvTopRec0.Stat0 = stat
        IvTopRec0.name0 = name
        IvTopRec0.Actnum0 = "00002"
        IvTopRec0.IDay0 = dateday0 : IvTopRec0.IMonth0 = datemonth0 : IvTopRec0.IYear0 = dateyear0
        IvTopRec0.crdate0 = dateyear0 & datemonth0 & dateday0
        IvTopRec0.invTotal0 = Format(total, "0.00")
        IvTopRec0.invtaxtot0 = Format(tax, "0.00")
        IvTopRec0.LabourTot0 = Format(freight, "0.00")
        IvTopRec0.PartPaid0 = Format(paid, "0.00")
        IvTopRec0.printStat0 = "0" : IvTopRec0.sentEmail0 = "0" : IvTopRec0.locktag0 = "0"
        IvTopRec0.term0 = "30" : IvTopRec0.md0 = "D" : IvTopRec0.Staff0 = "01"
        IvTopRec0.PageLen0 = "0"
        saveOrder(book, number)
    End Sub

End Module
