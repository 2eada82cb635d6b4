' Stands in for the suite's Stock program (Stock.exe), which keeps the supplier file and the part
' files that the order program only reads. Started plainly it notes the run in Stock.log;
' "Stock.exe sample" writes a small sample company into the current folder, in the order
' program's own record layouts (Order.ordModule, Order.rwmod).
Module StockProgram

    Const PartFile As String = "Parts"
    Dim today As String

    Sub Main(ByVal args() As String)
        If args.Length > 0 AndAlso LCase(args(0)) = "sample" Then
            WriteSample()
        Else
            IO.File.AppendAllText("Stock.log", "Stock ran " & Format(Now, "dd-MM-yyyy HH:mm:ss") & vbLf)
        End If
    End Sub

    Private Sub WriteSample()
        NetPath = ""
        today = Format(Now, "dd-MM-yyyy")

        BlankRec(custrec0)
        custrec0.name0 = "Cash Purchases"
        custrec0.term0 = "0"
        custrec0.md0 = "D"
        custrec0.ccat0 = "1"
        saveone("SNamedata.bw1", 0, 1, 10, custln)
        Supplier(2, "Harbour Hardware Supplies", "Tom", "Tom Walsh", "12 Wharf Street", "Newcastle", "2300", "02 4929 1100", "02 4929 1101", "0412 555 201", "sales@harbourhw.example.com", "51 824 753 556", "30", "M")
        Supplier(3, "Coastal Electrical Wholesale", "Mary", "Mary Chen", "8 Industrial Drive", "Mayfield", "2304", "02 4967 3300", "02 4967 3301", "0423 555 302", "orders@coastalelec.example.com", "63 112 908 417", "14", "D")
        Supplier(4, "Ridge Timber and Gates", "Alan", "Alan Price", "220 Pacific Highway", "Heatherbrae", "2324", "02 4987 4400", "02 4987 4401", "0438 555 403", "alan@ridgetimber.example.com", "27 404 551 883", "7", "D")

        NewPart(1, "BOLT-M10", "Bolt M10 x 50 galvanised", "FASTENERS", "0.45", "0.95", "120", "50", "2")
        partrec0.bin0 = "A1" : partrec0.PerPack0 = "10" : partrec0.catalogNum0 = "HH-B1050"
        SavePart()
        NewPart(2, "NUT-M10", "Nut M10 galvanised", "FASTENERS", "0.12", "0.30", "30", "40", "2")
        partrec0.bin0 = "A2" : partrec0.PerPack0 = "10" : partrec0.backord0 = "10"
        SavePart()
        NewPart(3, "WASH-M10", "Washer M10 flat galvanised", "FASTENERS", "0.05", "0.15", "0", "100", "2")
        partrec0.bin0 = "A3" : partrec0.OnOrder0 = "100"
        SavePart()
        NewPart(4, "HINGE-HD", "Gate hinge heavy duty (pair)", "GATES", "18.50", "34.95", "2", "2", "4")
        partrec0.LinkPartNum0 = "BOLT-M10" : partrec0.LinkPartQut0 = "4" : partrec0.LinkPartrecnum0 = "1"
        SavePart()
        NewPart(5, "CABLE-2.5TE", "Cable 2.5mm twin and earth 100m", "ELECTRICAL", "96.00", "159.00", "6", "3", "3")
        partrec0.partpict0 = "cable.jpg" : partrec0.AskQut0 = "1" : partrec0.RollBackCode0 = "1"
        SavePart()
        NewPart(6, "SW-1G", "Light switch single gang white", "ELECTRICAL", "3.20", "6.95", "24", "10", "3")
        SavePart()
        NewPart(7, "GATE-KIT", "Gate kit (hinges, bolts, nuts)", "GATES", "25.00", "59.00", "1", "1", "4")
        partrec0.Build0 = "1"
        SavePart()
        NewPart(8, "TIMBER-SO", "Special order hardwood post", "TIMBER", "42.00", "79.00", "0", "0", "4")
        partrec0.NormHeld0 = "0" : partrec0.AddValInStock0 = " " : partrec0.AskCostAt0 = "1" : partrec0.AskPrice0 = "1"
        SavePart()

        ' Build list of part 7: entry 0 the header (part record, number of components), then components.
        Dim bld(3) As BuildRec
        bld(0).Partfilenum0 = "7" : bld(0).PartQty0 = "3"
        bld(1).Partfilenum0 = "4" : bld(1).PartQty0 = "1"
        bld(2).Partfilenum0 = "1" : bld(2).PartQty0 = "8"
        bld(3).Partfilenum0 = "2" : bld(3).PartQty0 = "8"
        SaveRecords(PartFile & "-7.Bld", bld, 0)

        IO.Directory.CreateDirectory("Pictures")
        Using pic As New Bitmap(160, 120)
            Using g As Graphics = Graphics.FromImage(pic)
                g.Clear(Color.SteelBlue)
            End Using
            pic.Save(IO.Path.Combine("Pictures", "cable.jpg"), Imaging.ImageFormat.Jpeg)
        End Using

        BlankRec(CompSetup0)
        CompSetup0.ordprefix0 = "A"
        CompSetup0.ordprelist0 = "A"
        CompSetup0.PartFileName0 = PartFile
        CompSetup0.findpartnum0 = "1"
        CompSetup0.findpartdes0 = "1"
        CompSetup0.findpartcatalog0 = "1"
        CompSetup0.ordnote10 = "Please quote our order number on your invoice."
        saveone("ordSetup1.fil", 0, 1, 7, compsetupln)

        BlankRec(AllSetup0)
        AllSetup0.taxdefault0 = "10"
        AllSetup0.taxname0 = "GST"
        AllSetup0.currency0 = "$"
        AllSetup0.OrdPerBook0 = "9999"
        AllSetup0.OrdCodeName0 = "Cost Centre"
        AllSetup0.OrdSpareName0 = "Deliver Via"
        saveone("AllSetup.fil", 0, 1, 6, 1024)

        ' Letterhead lines 1..8 are printed; HEAD0(1).width0/height0 place the title box; HEAD0(6) is the From address.
        For n As Integer = 0 To 17
            BlankRec(HEAD0(n))
        Next
        HeadLine(1, "Bayside Building Supplies", "18", "1", 40)
        HeadLine(2, "45 Marine Parade", "10", "0", 70)
        HeadLine(3, "Nelson Bay NSW 2315", "10", "0", 86)
        HeadLine(4, "Ph 02 4981 2200   Fax 02 4981 2201", "10", "0", 102)
        HeadLine(5, "ABN 12 345 678 901", "10", "0", 118)
        HeadLine(6, "orders@baysidebuild.example.com", "10", "0", 134)
        HEAD0(1).width0 = "520" : HEAD0(1).height0 = "40"
        SaveRecords("Letterhd.fil", HEAD0, 0)

        For n As Integer = 0 To 50
            BlankRec(User0(n))
            If n > 0 Then User0(n).userNum0 = CStr(n)
        Next
        User0(1).username0 = "Ann Baker"
        User0(2).username0 = "Bill Nguyen"
        User0(3).username0 = "Carol Smith"
        SaveRecords("Staff.fil", User0, 0)

        Dim pin(0) As PinSetupRec
        BlankRec(pin(0))
        pin(0).EmailAdd0 = "orders@baysidebuild.example.com"
        pin(0).EmailSMTP0 = "127.0.0.1:2525"
        SaveRecords("pinSetup.fil", pin, 0)

        Dim util(0) As UtilRec
        BlankRec(util(0))
        SaveRecords("Util.fil", util, 0)

        ' Hot keys 1..160 are four menus of 40 keys; 161..164 hold the menus' captions and part files.
        For n As Integer = 1 To 164
            BlankRec(hotkey0(n))
        Next
        HotKey(1, "Bolts", "2", "BOLT", "1", "")
        HotKey(2, "Nuts", "3", "NUT", "1", "")
        HotKey(3, "Electrical", "4", "ELECTRICAL", "2", "group")
        HotKey(4, "Cable", "6", "CABLE", "2", "des")
        hotkey0(4).AskQut0 = "1"
        HotKey(5, "Gates", "8", "GATE", "2", "des")
        HotKey(41, "Hinges", "1", "HINGE", "2", "num")
        hotkey0(161).caption0 = "Hardware" : hotkey0(161).finddata0 = PartFile
        hotkey0(162).caption0 = "Menu 2"
        hotkey0(163).caption0 = "Menu 3"
        hotkey0(164).caption0 = "Menu 4"
        For n As Integer = 1 To 164
            saveone("hotkeys.fil", 0, n, 25, hotln)
        Next
    End Sub

    Private Sub Supplier(ByVal num As Integer, ByVal name As String, ByVal first As String, ByVal contact As String, ByVal address As String, ByVal city As String, ByVal post As String, ByVal ph As String, ByVal fax As String, ByVal mob As String, ByVal email As String, ByVal taxnum As String, ByVal term As String, ByVal md As String)
        BlankRec(custrec0)
        custrec0.name0 = name
        custrec0.first0 = first
        custrec0.contact0 = contact
        custrec0.add0 = address
        custrec0.city0 = city
        custrec0.post0 = post
        custrec0.ph0 = ph
        custrec0.fax0 = fax
        custrec0.MOB0 = mob
        custrec0.email0 = email
        custrec0.taxnum0 = taxnum
        custrec0.term0 = term
        custrec0.md0 = md
        custrec0.ccat0 = "1"
        saveone("SNamedata.bw1", 0, num, 10, custln)
    End Sub

    ''' <summary>Starts partrec0 as a held stock part; the caller sets what differs, then SavePart.</summary>
    Private Sub NewPart(ByVal num As Integer, ByVal partnum As String, ByVal name As String, ByVal group As String, ByVal buy As String, ByVal retail As String, ByVal stock As String, ByVal reorder As String, ByVal supplier As String)
        clearpart(partrec0)
        partrec0.recordNum0 = CStr(num)
        partrec0.partnum0 = partnum
        partrec0.partname0 = name
        partrec0.groupNam0 = group
        partrec0.buy0 = buy
        partrec0.trade0 = retail
        partrec0.retail0 = retail
        partrec0.tax0 = "10"
        partrec0.Stock0 = stock
        partrec0.ReOrderAt0 = reorder
        partrec0.NormHeld0 = "1"
        partrec0.AddValInStock0 = "Y"
        partrec0.PerPack0 = "1"
        partrec0.PartDate0 = today
        partrec0.SuppAct0 = supplier
    End Sub

    Private Sub SavePart()
        saveone(PartFile & ".Pbf", 0, CInt(partrec0.recordNum0), 1, 416)
    End Sub

    Private Sub HeadLine(ByVal n As Integer, ByVal text As String, ByVal size As String, ByVal bold As String, ByVal top As Integer)
        HEAD0(n).textdata0 = text
        HEAD0(n).fontname0 = "Arial"
        HEAD0(n).sizenum0 = size
        HEAD0(n).boldtype0 = bold
        HEAD0(n).colorname0 = "Black"
        HEAD0(n).leftpos0 = "40"
        HEAD0(n).toppos0 = CStr(top)
    End Sub

    ''' <summary>hotmode 1 scan, 2 find, 3 refind; tick names the find field ticked.</summary>
    Private Sub HotKey(ByVal n As Integer, ByVal caption As String, ByVal colour As String, ByVal find As String, ByVal mode As String, ByVal tick As String)
        hotkey0(n).caption0 = caption
        hotkey0(n).color0 = colour
        hotkey0(n).finddata0 = find
        hotkey0(n).hotmode0 = mode
        hotkey0(n).Precode0 = "0"
        If tick = "num" Then hotkey0(n).findpartnum0 = "1"
        If tick = "des" Then hotkey0(n).findpartdes0 = "1"
        If tick = "group" Then hotkey0(n).findpartgroup0 = "1"
    End Sub

    ''' <summary>Writes items(first..) as records 1.. of file (for the records rwmod only reads).</summary>
    Private Sub SaveRecords(Of T As Structure)(ByVal file As String, ByVal items() As T, ByVal first As Integer)
        Dim f As Integer = FreeFile()
        FileOpen(f, file, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, RecLen(GetType(T)))
        For n As Integer = first To items.Length - 1
            Dim v As ValueType = items(n)
            FilePut(f, v, n - first + 1)
        Next
        FileClose(f)
    End Sub

End Module
