''' <summary>
''' Reading and writing of the program's random-access record files. rectype names the global
''' record a call reads or writes; a record past the end of a file reads as a blank record.
''' </summary>
Public Module rwmod

    ''' <summary>NetPath and file, matched to a file already there whatever the case of its name.</summary>
    Public Function DataPath(ByVal file As String) As String
        Return LocalPath(NetPath & file)
    End Function

    ''' <summary>A file name as this machine spells it: \ as / where that is the separator, and the case found on disk.</summary>
    Public Function LocalPath(ByVal path As String) As String
        If IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\", "/")
        If IO.File.Exists(path) Then Return path
        Dim folder As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(path))
        If IO.Directory.Exists(folder) Then
            For Each found As String In IO.Directory.GetFiles(folder)
                If String.Compare(IO.Path.GetFileName(found), IO.Path.GetFileName(path), True) = 0 Then Return found
            Next
        End If
        Return path
    End Function

    Private Function OpenRecords(ByVal file As String, ByVal reclen As Integer, ByRef endi As Integer) As Integer
        Dim f As Integer = FreeFile()
        FileOpen(f, DataPath(file), OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, reclen)
        endi = CInt(LOF(f) \ reclen)
        Return f
    End Function

    Private Sub GetRec(Of T As Structure)(ByVal f As Integer, ByRef rec As T, ByVal recnum As Integer, ByVal endi As Integer)
        If recnum < 1 Or recnum > endi Then BlankRec(rec) : Exit Sub
        Dim v As ValueType = rec
        FileGet(f, v, recnum)
        rec = v
    End Sub

    ''' <summary>Writes a record with its short fields space-padded (Mono's FilePut pads them with zero bytes).</summary>
    Private Sub PutRec(Of T As Structure)(ByVal f As Integer, ByVal rec As T, ByVal recnum As Integer)
        Dim v As ValueType = rec
        PadFields(v)
        FilePut(f, v, recnum)
    End Sub

    ''' <summary>
    ''' Opens file, sets endi to its record count and reads record recnum into the global named by
    ''' rectype: 0 count only, 1 partrec0, 6 AllSetup0, 7 CompSetup0, 10 custrec0, 12 notes0,
    ''' 20 IvTopRec0, 23 linkpartrec0, 24 salefileRec0, 25 Buildrec0.
    ''' </summary>
    Public Sub loadone(ByVal file As String, ByRef endi As Integer, ByVal recnum As Integer, ByVal rectype As Integer, ByVal reclen As Integer)
        Dim f As Integer = OpenRecords(file, reclen, endi)
        Select Case rectype
            Case 1 : GetRec(f, partrec0, recnum, endi)
            Case 6 : GetRec(f, AllSetup0, recnum, endi)
            Case 7 : GetRec(f, CompSetup0, recnum, endi)
            Case 10 : GetRec(f, custrec0, recnum, endi)
            Case 12 : GetRec(f, notes0, recnum, endi)
            Case 20 : GetRec(f, IvTopRec0, recnum, endi)
            Case 23 : GetRec(f, linkpartrec0, recnum, endi)
            Case 25 : GetRec(f, Buildrec0, recnum, endi)
        End Select
        FileClose(f)
        If rectype = 24 Then SaleMonths(file, recnum, False)
    End Sub

    ''' <summary>Reads or writes salefileRec0, the 13 months of record recnum of a sales file.</summary>
    Private Sub SaleMonths(ByVal file As String, ByVal recnum As Integer, ByVal save As Boolean)
        Dim endi As Integer
        Dim f As Integer = OpenRecords(file, RecLen(GetType(SaleMonthRec)), endi)
        If Not save Then ReDim salefileRec0.salesmonth0(12)
        For n As Integer = 0 To 12
            If save Then
                PutRec(f, salefileRec0.salesmonth0(n), (recnum - 1) * 13 + n + 1)
            Else
                GetRec(f, salefileRec0.salesmonth0(n), (recnum - 1) * 13 + n + 1, endi)
            End If
        Next
        FileClose(f)
    End Sub

    ''' <summary>
    ''' Writes the global named by rectype to record recnum of file: 7 CompSetup0, 10 custrec0,
    ''' 12 notes0, 20 IvTopRec0, 24 salefileRec0, 25 hotkey0(recnum).
    ''' </summary>
    Public Sub saveone(ByVal file As String, ByRef endi As Integer, ByVal recnum As Integer, ByVal rectype As Integer, ByVal reclen As Integer)
        Dim f As Integer = OpenRecords(file, reclen, endi)
        Select Case rectype
            Case 1 : PutRec(f, partrec0, recnum)
            Case 6 : PutRec(f, AllSetup0, recnum)
            Case 7 : PutRec(f, CompSetup0, recnum)
            Case 10 : PutRec(f, custrec0, recnum)
            Case 12 : PutRec(f, notes0, recnum)
            Case 20 : PutRec(f, IvTopRec0, recnum)
            Case 25 : PutRec(f, hotkey0(recnum), recnum)
        End Select
        endi = CInt(LOF(f) \ reclen)
        FileClose(f)
        If rectype = 24 Then SaleMonths(file, recnum, True)
    End Sub

    ''' <summary>Reads records 1.. of a file into items(first..), blank where the file ends.</summary>
    Public Sub LoadRecords(Of T As Structure)(ByVal file As String, ByVal items() As T, ByVal first As Integer, ByVal reclen As Integer)
        Dim endi As Integer
        Dim f As Integer = OpenRecords(file, reclen, endi)
        For n As Integer = first To items.Length - 1
            GetRec(f, items(n), n - first + 1, endi)
        Next
        FileClose(f)
    End Sub

    ''' <summary>Reads every record of a file into items(1..endi).</summary>
    Public Sub LoadAll(Of T As Structure)(ByVal file As String, ByRef items() As T, ByRef endi As Integer, ByVal reclen As Integer)
        loadone(file, endi, 1, 0, reclen)
        ReDim items(endi)
        LoadRecords(file, items, 1, reclen)
    End Sub

    ''' <summary>The setup records the whole session reads: letterhead, staff, PIN and display options, suppliers.</summary>
    Public Sub LoadSetupFiles()
        LoadRecords("Letterhd.fil", HEAD0, 0, RecLen(GetType(HeadRec)))
        LoadRecords("Staff.fil", User0, 0, RecLen(GetType(UserRec)))
        Dim one(0) As PinSetupRec
        LoadRecords("pinSetup.fil", one, 0, RecLen(GetType(PinSetupRec)))
        pinSetup0 = one(0)
        Dim util(0) As UtilRec
        LoadRecords("Util.fil", util, 0, RecLen(GetType(UtilRec)))
        Utilfile0 = util(0)
        LoadAll("SNamedata.bw1", custaray0, custendi, custln)
    End Sub

    ''' <summary>Loads order number of book pre: its top into IvTopRec0, its 80 lines into ivlist0 and IvListOrig0.</summary>
    Public Sub loadOrder(ByVal pre As String, ByVal number As Integer)
        loadone(pre & "OrdTop.iv4", 0, number, 20, IvTopLn)
        Dim endi As Integer
        Dim f As Integer = OpenRecords(pre & "OrdLine.iv4", IvListLn, endi)
        For n As Integer = 1 To 80
            GetRec(f, ivlist0(n), (number - 1) * 80 + n, endi)
            IvListOrig0(n) = ivlist0(n)
        Next
        FileClose(f)
    End Sub

    ''' <summary>Writes IvTopRec0 and ivlist0 as order number of book pre.</summary>
    Public Sub saveOrder(ByVal pre As String, ByVal number As Integer)
        IvTopRec0.recordnum0 = number.ToString
        IvTopRec0.IPre0 = pre
        saveone(pre & "OrdTop.iv4", 0, number, 20, IvTopLn)
        Dim endi As Integer
        Dim f As Integer = OpenRecords(pre & "OrdLine.iv4", IvListLn, endi)
        For n As Integer = 1 To 80
            PutRec(f, ivlist0(n), (number - 1) * 80 + n)
        Next
        FileClose(f)
    End Sub

    ''' <summary>Loads the order a copy is made from; its lines start with nothing received.</summary>
    Public Sub loadOrdertocopy(ByVal pre As String, ByVal number As Integer)
        loadOrder(pre, number)
        For n As Integer = 1 To 80
            ivlist0(n).CurrQtyRecv0 = " "
            ivlist0(n).TotQtyRecv0 = " "
            IvListOrig0(n) = ivlist0(n)
        Next
    End Sub

    ''' <summary>False for an order slot that was never used (its status blank or a zero byte).</summary>
    Public Function UsedOrder(ByVal top As IvTopRec) As Boolean
        Return Trim(top.Stat0) <> "" And Asc(top.Stat0 & " ") <> 0
    End Function

    ''' <summary>Adds an order to total, filled (all of a Finalised order, else what is part paid) and unfilled.</summary>
    Public Sub AddOrderTotals(ByVal top As IvTopRec, ByRef total As Double, ByRef filled As Double, ByRef unfilled As Double)
        total = total + Val(top.invTotal0)
        If top.Stat0 = "P" Then
            filled = filled + Val(top.invTotal0)
        Else
            filled = filled + Val(top.PartPaid0)
            unfilled = unfilled + Val(top.invTotal0) - Val(top.PartPaid0)
        End If
    End Sub

    ''' <summary>
    ''' Sets number to the first order slot of file that was never used, or to the next one past
    ''' its end; 0 when the book already holds AllSetup0.OrdPerBook0 orders.
    ''' </summary>
    Public Sub FindEmptyOrder(ByVal file As String, ByVal endi As Integer, ByRef number As Integer, ByVal reclen As Integer)
        Dim top As IvTopRec
        Dim f As Integer = OpenRecords(file, reclen, endi)
        number = endi + 1
        For n As Integer = 1 To endi
            GetRec(f, top, n, endi)
            If Not UsedOrder(top) Then number = n : Exit For
        Next
        FileClose(f)
        If Val(AllSetup0.OrdPerBook0) > 0 And number > Val(AllSetup0.OrdPerBook0) Then number = 0
    End Sub

    ''' <summary>
    ''' Appends to IvAray0 the orders of book &amp; "OrdTop.iv4" that pass the list filters: staff
    ''' (0 all), payFilter (0 all, 1 pending, 2 finalised P/C), typeFilter ("0" all, "1" orders,
    ''' "2" returns R/C, "3" P&amp;A Q), supplier (0 all) and findText, looked for in the order top
    ''' (bot1 0), the top and first 20 lines (bot1 1, bot2 0) or all 80 lines (1, 1). Adds each to
    ''' the list totals, P&amp;A left out; never-used slots are not listed.
    ''' </summary>
    Public Sub LOADInvListFile(ByVal book As String, ByRef endi As Integer, ByVal findText As String, ByVal staff As Integer, ByVal payFilter As Integer, ByVal typeFilter As String, ByVal supplier As Integer, ByVal bot1 As Integer, ByVal bot2 As Integer, ByVal x As Integer, ByVal y As Integer)
        Dim topEndi, lineEndi As Integer
        Dim top As IvTopRec
        Dim line As IvListRec
        Dim ft As Integer = OpenRecords(book & "OrdTop.iv4", IvTopLn, topEndi)
        Dim fl As Integer = OpenRecords(book & "OrdLine.iv4", IvListLn, lineEndi)
        For n As Integer = 1 To topEndi
            GetRec(ft, top, n, topEndi)
            If Not UsedOrder(top) Then Continue For
            Dim stat As String = top.Stat0
            If staff <> 0 And Val(top.Staff0) <> staff Then Continue For
            If payFilter = 1 And (stat = "P" Or stat = "C") Then Continue For
            If payFilter = 2 And Not (stat = "P" Or stat = "C") Then Continue For
            If typeFilter = "1" And InStr("NDP", stat) = 0 Then Continue For
            If typeFilter = "2" And InStr("RC", stat) = 0 Then Continue For
            If typeFilter = "3" And stat <> "Q" Then Continue For
            If supplier <> 0 And Val(top.Actnum0) <> supplier Then Continue For
            If findText <> "" Then
                Dim hay As String = top.name0 & top.first0 & top.contact0 & top.add0 & top.city0 & top.post0 & top.Dadd0 & top.Dcity0 & top.Dpost0 _
                    & top.ph0 & top.fax0 & top.MOB0 & top.taxnum0 & top.job0 & top.order0 & top.code0 & top.spare10
                If bot1 = 1 Then
                    For L As Integer = 1 To If(bot2 = 1, 80, 20)
                        GetRec(fl, line, (n - 1) * 80 + L, lineEndi)
                        hay = hay & " " & line.partnum0 & line.partname0
                    Next
                End If
                If InStr(UCase(hay), findText) = 0 Then Continue For
            End If
            If stat = "N" Or stat = "Q" Or stat = "R" Or stat = "D" Then
                Dim sday As Double = Val(top.IYear0) * 360 + Val(top.IMonth0) * 30 + Val(top.term0)
                If top.md0 = "M" Then sday = sday + 30 Else sday = sday + Val(top.IDay0)
                If todaynumber > sday Then top.hiretag0 = "O" Else top.hiretag0 = " "
            Else
                top.hiretag0 = " "
            End If
            If stat <> "Q" Then AddOrderTotals(top, listtot, listpaid, listNPaid)
            endi = endi + 1
            top.ArayRecNum0 = endi.ToString
            IvAray0(endi) = top
            If endi >= IvAray0.Length - 1 Then Exit For
        Next
        FileClose(ft)
        FileClose(fl)
    End Sub

    ''' <summary>Appends the used lines 1..pageLen of order number of book pre to plist0 for salesForm.</summary>
    Public Sub LOADinvlines(ByVal pre As String, ByRef endi As Integer, ByVal pageLen As Integer, ByVal page2 As Integer, ByVal number As Integer, ByVal orderDate As String)
        Dim lineEndi As Integer
        Dim line As IvListRec
        Dim fl As Integer = OpenRecords(pre & "OrdLine.iv4", IvListLn, lineEndi)
        For L As Integer = 1 To Math.Min(pageLen, 80)
            GetRec(fl, line, (number - 1) * 80 + L, lineEndi)
            If Trim(line.partnum0) = "" And Trim(line.partname0) = "" Then Continue For
            endi = endi + 1
            plist0(endi).order0 = pre & number.ToString
            plist0(endi).date0 = orderDate
            plist0(endi).partnum0 = Trim(line.partnum0)
            plist0(endi).partname0 = Trim(line.partname0)
            plist0(endi).Qty0 = Trim(line.Qty0)
            plist0(endi).cost0 = Trim(line.cost0)
        Next
        FileClose(fl)
    End Sub

    ''' <summary>Loads every part of a part file into part0(1..endi).</summary>
    Public Sub LOADpartFile(ByVal file As String, ByRef endi As Integer, ByVal reclen As Integer)
        LoadAll(file, part0, endi, reclen)
    End Sub

    ''' <summary>Loads the hot keys hotkey0(1..164).</summary>
    Public Sub Loadhotkeys(ByVal file As String, ByVal endi As Integer, ByVal reclen As Integer)
        LoadRecords(file, hotkey0, 1, reclen)
    End Sub

    ''' <summary>Loads a build list into PartBuild0(0..buildendi); entry 0 is its header.</summary>
    Public Sub Loadbuild(ByVal file As String, ByRef buildendi As Integer, ByVal reclen As Integer)
        loadone(file, buildendi, 1, 0, reclen)
        ReDim PartBuild0(Math.Max(buildendi - 1, 0))
        LoadRecords(file, PartBuild0, 0, reclen)
        buildendi = buildendi - 1
    End Sub

End Module
