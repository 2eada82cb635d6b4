''' <summary>
''' The order program's session globals, record layouts and small helpers. Every record is a
''' Structure of fixed-width string fields, written to random-access files by rwmod.
''' </summary>
Public Module ordModule

    Public I, J, K, H, P, Q, CNT, Row, lastrow, checkstop As Integer
    Public InvNumber, InvEndi, IvArayEndi, listallnum, listallindex, listreturn, invreturn, newinvtag As Integer
    Public custrecnum, custendi, custlisttype, subfind, partrecnum, partarayENDI, temparayENDI, plistnum As Integer
    Public pageNum, doctype, viewtype, copys, printToT, emailType, emailCleantag, exportboxs, payoptPrn As Integer
    Public password, partnew, setToQut, catnum, DocManType, hotmenu, buildendi, saleslistendi, PricesDialogshow, rf As Integer
    ''' <summary>
    ''' Pre is the order file prefix joined to "OrdTop.iv4", FILENAME is the part file name that
    ''' ".Pbf" is added to, and Rub holds the text last typed into the input dialog. CY and taxL get
    ''' their defaults in StartSession.
    ''' </summary>
    Public A, B, C, D, Rub, Pre, FILENAME, NetPath, computer, bizName, taxL, CY, CF As String
    Public datedash0, dateday0, datemonth0, dateyear0, taxyear As String
    Public keysfind, finddata, FindText, toptext, statName, agebooks, bldfile, buildpart As String
    Public cost, qty, tax, TaxPer, sell, nogst, tot, tot1, subtot, subtax, totsell, totcost, totTax As Double
    Public totlabour, labourcost, totparts, Partscost, PointsTot, taxtot, temptot, Gtot As Double
    Public listtot, listpaid, listNPaid, sublisttot, sublistpaid, sublistNPaid, CurrQtyRec As Double
    Public todaynumber As Integer
    ''' <summary>
    ''' Stays Nothing unless HEAD0(17) names a logo file that exists when StartSession runs.
    ''' </summary>
    Public LogoImage As Image

    ''' <summary>One order's top record (file Book & "OrdTop.iv4", record = order number).</summary>
    Public Structure IvTopRec
        ''' <summary>
        ''' Field order and widths are the file layout. RecLen adds these widths to get IvTopLn, so
        ''' adding, removing or resizing a field moves every record in an existing file. Numbers are
        ''' stored as text and read back with Val.
        ''' </summary>
        <VBFixedString(6)> Public recordnum0 As String
        <VBFixedString(1)> Public IPre0 As String
        <VBFixedString(6)> Public ArayRecNum0 As String
        <VBFixedString(5)> Public Actnum0 As String
        <VBFixedString(5)> Public LinkedActnum0 As String
        <VBFixedString(40)> Public name0 As String
        <VBFixedString(20)> Public first0 As String
        <VBFixedString(30)> Public contact0 As String
        <VBFixedString(40)> Public add0 As String
        <VBFixedString(25)> Public city0 As String
        <VBFixedString(8)> Public post0 As String
        <VBFixedString(40)> Public Dadd0 As String
        <VBFixedString(25)> Public Dcity0 As String
        <VBFixedString(8)> Public Dpost0 As String
        <VBFixedString(1)> Public add2tag0 As String
        <VBFixedString(15)> Public ph0 As String
        <VBFixedString(15)> Public fax0 As String
        <VBFixedString(15)> Public MOB0 As String
        <VBFixedString(15)> Public taxnum0 As String
        <VBFixedString(2)> Public term0 As String
        <VBFixedString(1)> Public md0 As String
        <VBFixedString(20)> Public job0 As String
        <VBFixedString(20)> Public order0 As String
        <VBFixedString(15)> Public code0 As String
        <VBFixedString(15)> Public spare10 As String
        <VBFixedString(2)> Public Staff0 As String
        ''' <summary>
        ''' Status letters used by AdjustStockAndSales are N, D, P, R and C. SortKey column 4 sorts
        ''' on this letter followed by hiretag0.
        ''' </summary>
        <VBFixedString(1)> Public Stat0 As String
        <VBFixedString(1)> Public hiretag0 As String
        ''' <summary>
        ''' Set to "1" by editBut_Click once an order is opened for editing. It is reread from the
        ''' file to warn other users.
        ''' </summary>
        <VBFixedString(1)> Public locktag0 As String
        <VBFixedString(1)> Public printStat0 As String
        <VBFixedString(1)> Public sentEmail0 As String
        <VBFixedString(1)> Public doctag0 As String
        <VBFixedString(2)> Public IDay0 As String
        ''' <summary>
        ''' AdjustStockAndSales uses this as the month index into a part's sales record. A blank
        ''' month reads as 0 and lands in slot 0.
        ''' </summary>
        <VBFixedString(2)> Public IMonth0 As String
        <VBFixedString(4)> Public IYear0 As String
        <VBFixedString(8)> Public crdate0 As String
        <VBFixedString(8)> Public time0 As String
        <VBFixedString(12)> Public invTotal0 As String
        <VBFixedString(12)> Public invtaxtot0 As String
        <VBFixedString(12)> Public LabourTot0 As String
        <VBFixedString(12)> Public PartPaid0 As String
        <VBFixedString(12)> Public ProfitXTaxTot0 As String
        <VBFixedString(8)> Public pointBAL0 As String
        <VBFixedString(3)> Public PageLen0 As String
        <VBFixedString(6)> Public Page2recnum0 As String
    End Structure

    ''' <summary>One order line (file Book & "OrdLine.iv4", 80 records an order).</summary>
    Public Structure IvListRec
        ''' <summary>
        ''' An order line points at its part through FileName0 and recordNum0. A blank file name or
        ''' a record number below 1 leaves the part untouched.
        ''' </summary>
        <VBFixedString(15)> Public partnum0 As String
        <VBFixedString(45)> Public partname0 As String
        <VBFixedString(10)> Public cost0 As String
        <VBFixedString(4)> Public tax0 As String
        ''' <summary>
        ''' Holds the quantity followed by any unit text, such as "5BOX". Val reads only the leading
        ''' number.
        ''' </summary>
        <VBFixedString(6)> Public Qty0 As String
        <VBFixedString(10)> Public CurrQtyRecv0 As String
        <VBFixedString(10)> Public TotQtyRecv0 As String
        <VBFixedString(6)> Public bin0 As String
        <VBFixedString(8)> Public FileName0 As String
        <VBFixedString(6)> Public recordNum0 As String
        ''' <summary>
        ''' Units of the linked part per ordered unit. AdjustStockAndSales multiplies quantities by
        ''' it and divides cost by it, and treats blank or zero as 1.
        ''' </summary>
        <VBFixedString(6)> Public linkQty0 As String
        <VBFixedString(1)> Public Points0 As String
        <VBFixedString(1)> Public TaxBeforMarkup0 As String
    End Structure

    ''' <summary>A part of a part file (*.Pbf), 416 bytes.</summary>
    Public Structure PartRec
        ''' <summary>
        ''' The widths add up to 416, which is the literal length passed to loadone and saveone for
        ''' .Pbf files. A width change here must also change those calls.
        ''' </summary>
        <VBFixedString(6)> Public recordNum0 As String
        <VBFixedString(15)> Public partnum0 As String
        <VBFixedString(45)> Public partname0 As String
        <VBFixedString(20)> Public catalogNum0 As String
        <VBFixedString(15)> Public groupNam0 As String
        <VBFixedString(60)> Public partnote0 As String
        <VBFixedString(6)> Public bin0 As String
        <VBFixedString(10)> Public buy0 As String
        <VBFixedString(10)> Public whole0 As String
        <VBFixedString(10)> Public bulk0 As String
        <VBFixedString(10)> Public trade0 As String
        <VBFixedString(10)> Public retail0 As String
        <VBFixedString(4)> Public tax0 As String
        <VBFixedString(1)> Public TaxBeforMarkup0 As String
        <VBFixedString(8)> Public Stock0 As String
        <VBFixedString(8)> Public OnOrder0 As String
        <VBFixedString(8)> Public backord0 As String
        <VBFixedString(8)> Public ReOrderAt0 As String
        <VBFixedString(1)> Public minstk0 As String
        <VBFixedString(1)> Public NormHeld0 As String
        <VBFixedString(1)> Public AddValInStock0 As String
        <VBFixedString(1)> Public AskCostAt0 As String
        <VBFixedString(1)> Public AskPrice0 As String
        <VBFixedString(1)> Public AskQut0 As String
        <VBFixedString(1)> Public Build0 As String
        <VBFixedString(15)> Public LinkPartNum0 As String
        <VBFixedString(6)> Public LinkPartQut0 As String
        <VBFixedString(6)> Public LinkPartrecnum0 As String
        <VBFixedString(6)> Public PerPack0 As String
        <VBFixedString(10)> Public PartDate0 As String
        <VBFixedString(30)> Public partpict0 As String
        <VBFixedString(1)> Public RollBackCode0 As String
        <VBFixedString(5)> Public SuppAct0 As String
        <VBFixedString(76)> Public spare0 As String
    End Structure

    ''' <summary>A supplier (file SNamedata.bw1, record = account number).</summary>
    Public Structure CustRec
        <VBFixedString(40)> Public name0 As String
        <VBFixedString(20)> Public first0 As String
        <VBFixedString(30)> Public contact0 As String
        <VBFixedString(40)> Public add0 As String
        <VBFixedString(25)> Public city0 As String
        <VBFixedString(8)> Public post0 As String
        <VBFixedString(40)> Public Dadd0 As String
        <VBFixedString(25)> Public Dcity0 As String
        <VBFixedString(8)> Public Dpost0 As String
        <VBFixedString(15)> Public ph0 As String
        <VBFixedString(15)> Public fax0 As String
        <VBFixedString(15)> Public MOB0 As String
        <VBFixedString(50)> Public email0 As String
        <VBFixedString(15)> Public taxnum0 As String
        <VBFixedString(2)> Public term0 As String
        <VBFixedString(1)> Public md0 As String
        <VBFixedString(4)> Public ccat0 As String
        <VBFixedString(10)> Public credact0 As String
        <VBFixedString(1)> Public doc0 As String
        <VBFixedString(10)> Public lastdate0 As String
        <VBFixedString(8)> Public lastinv0 As String
    End Structure

    ''' <summary>This computer's order setup (file "ordSetup" & computer & ".fil", record 1).</summary>
    Public Structure CompSetupRec
        <VBFixedString(1)> Public ordprefix0 As String
        <VBFixedString(36)> Public ordprelist0 As String
        <VBFixedString(1)> Public listbooktype0 As String
        <VBFixedString(30)> Public PartFileName0 As String
        <VBFixedString(8)> Public LastEditOrdNum0 As String
        <VBFixedString(1)> Public ordLayout0 As String
        <VBFixedString(4)> Public LEFTaline0 As String
        <VBFixedString(4)> Public TOPaline0 As String
        <VBFixedString(120)> Public ordnote10 As String
        <VBFixedString(120)> Public ordnote20 As String
        <VBFixedString(120)> Public FilledNote0 As String
        <VBFixedString(120)> Public notfillNote0 As String
        <VBFixedString(120)> Public OrdOverDueNote0 As String
        <VBFixedString(1)> Public DontCollate0 As String
        <VBFixedString(1)> Public findpartnum0 As String
        <VBFixedString(1)> Public findpartdes0 As String
        <VBFixedString(1)> Public findpartcatalog0 As String
        <VBFixedString(1)> Public findpartgroup0 As String
        <VBFixedString(1)> Public findpartnote0 As String
        <VBFixedString(1)> Public hotkeyshow0 As String
        <VBFixedString(1)> Public OAskAmounts0 As String
        <VBFixedString(1)> Public OAskPrice0 As String
        <VBFixedString(1)> Public OAskQut0 As String
        <VBFixedString(1)> Public Oautotax0 As String
        <VBFixedString(1)> Public OblueBox0 As String
        <VBFixedString(1)> Public OColumnPart0 As String
        <VBFixedString(1)> Public OprintBox0 As String
        <VBFixedString(1)> Public OPrintCode0 As String
        <VBFixedString(1)> Public OprintExTax0 As String
        <VBFixedString(1)> Public OprintLhead0 As String
        <VBFixedString(1)> Public OprintNoPart0 As String
        <VBFixedString(1)> Public OPrintSpare0 As String
        <VBFixedString(1)> Public OPrintTaxPrice0 As String
        <VBFixedString(1)> Public Oround0 As String
        <VBFixedString(1)> Public Osoundoff0 As String
        <VBFixedString(1)> Public OstockListFull0 As String
        <VBFixedString(1)> Public OxTwo0 As String
        <VBFixedString(1)> Public ReselectScan0 As String
        <VBFixedString(1)> Public wordRAP0 As String
    End Structure

    ''' <summary>The company setup shared by the suite (file AllSetup.fil, record 1, 1024 bytes).</summary>
    Public Structure AllSetupRec
        ''' <summary>
        ''' The widths add up to 1024, the literal length StartSession loads. Widening a field needs
        ''' spare0 shortened by the same amount.
        ''' </summary>
        <VBFixedString(1)> Public gstaccrual0 As String
        <VBFixedString(1)> Public nonStockList0 As String
        <VBFixedString(1)> Public notheldList0 As String
        <VBFixedString(15)> Public OrdCodeName0 As String
        <VBFixedString(15)> Public OrdSpareName0 As String
        <VBFixedString(6)> Public OrdPerBook0 As String
        <VBFixedString(6)> Public PointsPerDoll0 As String
        <VBFixedString(1)> Public TaxBeforMarkup0 As String
        <VBFixedString(4)> Public taxdefault0 As String
        <VBFixedString(10)> Public taxname0 As String
        <VBFixedString(3)> Public currency0 As String
        <VBFixedString(961)> Public spare0 As String
    End Structure

    ''' <summary>A letterhead line (file Letterhd.fil, records 1..18 = HEAD0(0..17)).</summary>
    Public Structure HeadRec
        <VBFixedString(60)> Public textdata0 As String
        <VBFixedString(30)> Public fontname0 As String
        <VBFixedString(3)> Public sizenum0 As String
        <VBFixedString(1)> Public boldtype0 As String
        <VBFixedString(1)> Public ittype0 As String
        <VBFixedString(1)> Public underline0 As String
        <VBFixedString(20)> Public colorname0 As String
        <VBFixedString(4)> Public leftpos0 As String
        <VBFixedString(4)> Public toppos0 As String
        <VBFixedString(4)> Public width0 As String
        <VBFixedString(4)> Public height0 As String
    End Structure

    ''' <summary>A staff member (file Staff.fil, record n = User0(n)).</summary>
    Public Structure UserRec
        <VBFixedString(2)> Public userNum0 As String
        <VBFixedString(20)> Public username0 As String
    End Structure

    ''' <summary>PIN, email and phone setup (file pinSetup.fil, record 1).</summary>
    Public Structure PinSetupRec
        <VBFixedString(6)> Public pinChange0 As String
        <VBFixedString(50)> Public EmailAdd0 As String
        <VBFixedString(50)> Public EmailSMTP0 As String
        <VBFixedString(1)> Public useOutlook0 As String
        <VBFixedString(20)> Public PhComPort0 As String
        <VBFixedString(6)> Public PhBaudRate0 As String
    End Structure

    ''' <summary>Display options (file Util.fil, record 1).</summary>
    Public Structure UtilRec
        <VBFixedString(1)> Public windowsXP0 As String
    End Structure

    ''' <summary>A hot key (file hotkeys.fil, records 1..164).</summary>
    Public Structure HotkeyRec
        <VBFixedString(20)> Public caption0 As String
        <VBFixedString(2)> Public color0 As String
        <VBFixedString(30)> Public finddata0 As String
        <VBFixedString(1)> Public hotmode0 As String
        <VBFixedString(1)> Public exstend0 As String
        <VBFixedString(1)> Public Precode0 As String
        <VBFixedString(1)> Public AskQut0 As String
        <VBFixedString(1)> Public AskPrice0 As String
        <VBFixedString(1)> Public fullList0 As String
        <VBFixedString(1)> Public findpartnum0 As String
        <VBFixedString(1)> Public findpartdes0 As String
        <VBFixedString(1)> Public findpartcatalog0 As String
        <VBFixedString(1)> Public findpartgroup0 As String
        <VBFixedString(1)> Public findpartnote0 As String
    End Structure

    ''' <summary>One month of a part's purchases in its sales file (*.Pbs).</summary>
    Public Structure SaleMonthRec
        ''' <summary>
        ''' The four widths make 46 bytes a month. saleLn multiplies this by 13, so a record is 598
        ''' bytes.
        ''' </summary>
        <VBFixedString(12)> Public partcost0 As String
        <VBFixedString(12)> Public partSoldEx0 As String
        <VBFixedString(12)> Public partsold0 As String
        <VBFixedString(10)> Public partsoldQut0 As String
    End Structure

    ''' <summary>A part's year of purchases, months 0..12 (record = part record number).</summary>
    Public Structure SaleFileRec
        ''' <summary>
        ''' Has no fixed-width attribute, so RecLen gives 0 for SaleFileRec. That is why saleLn is
        ''' built from SaleMonthRec instead. Indices run 0 to 12.
        ''' </summary>
        Public salesmonth0() As SaleMonthRec
    End Structure

    ''' <summary>
    ''' A numeric form of a sales month with no fixed widths, so it has no file length of its own.
    ''' </summary>
    Public Structure SaleMonth
        Public cost, SoldEx, sold, soldQut As Double
    End Structure

    Public Structure SaleAray
        Public salemonth0() As SaleMonth
    End Structure

    ''' <summary>A supplier's notes (file SNameNote.bw1, record = account number, 2000 bytes).</summary>
    Public Structure NotesRec
        <VBFixedString(2000)> Public TextNotes0 As String
    End Structure

    ''' <summary>A build list entry (*.Bld); entry 0 is the header.</summary>
    Public Structure BuildRec
        <VBFixedString(6)> Public Partfilenum0 As String
        <VBFixedString(6)> Public PartQty0 As String
    End Structure

    ''' <summary>One purchase line gathered for salesForm.</summary>
    Public Structure PlistRec
        Public order0, date0, partnum0, partname0, Qty0, cost0 As String
    End Structure

    Public IvTopRec0 As IvTopRec
    Public IvAray0() As IvTopRec
    Public ivlist0(80) As IvListRec
    Public IvListOrig0(80) As IvListRec
    Public part0(), parttemp0() As PartRec
    Public partrec0, linkpartrec0, Buildrec0 As PartRec
    Public custrec0 As CustRec
    Public custaray0() As CustRec
    Public CompSetup0 As CompSetupRec
    Public AllSetup0 As AllSetupRec
    ''' <summary>
    ''' Entries 0 to 17 match file records 1 to 18. StartSession takes the business name from entry
    ''' 1 and a logo path from entry 17.
    ''' </summary>
    Public HEAD0(17) As HeadRec
    Public User0(50) As UserRec
    Public pinSetup0 As PinSetupRec
    Public Utilfile0 As UtilRec
    Public hotkey0(164) As HotkeyRec
    Public salefileRec0 As SaleFileRec
    Public salearay0(2) As SaleAray
    Public notes0 As NotesRec
    Public PartBuild0() As BuildRec
    Public plist0() As PlistRec

    ''' <summary>
    ''' These initialisers run when the module is first used, before StartSession loads any file.
    ''' Each length follows its Structure's attributes automatically.
    ''' </summary>
    Public IvTopLn As Integer = RecLen(GetType(IvTopRec))
    Public IvListLn As Integer = RecLen(GetType(IvListRec))
    Public custln As Integer = RecLen(GetType(CustRec))
    Public compsetupln As Integer = RecLen(GetType(CompSetupRec))
    Public hotln As Integer = RecLen(GetType(HotkeyRec))
    ''' <summary>
    ''' 46 bytes a month times 13 months (0 to 12) gives 598.
    ''' </summary>
    Public saleLn As Integer = RecLen(GetType(SaleMonthRec)) * 13
    Public buildln As Integer = RecLen(GetType(BuildRec))

    ''' <summary>The bytes a record takes in its file: the sum of its fixed string widths.</summary>
    Public Function RecLen(ByVal t As Type) As Integer
        For Each fi As Reflection.FieldInfo In t.GetFields()
            Dim a As VBFixedStringAttribute = Attribute.GetCustomAttribute(fi, GetType(VBFixedStringAttribute))
            ' The function name itself is the running total, starting from 0.
            If a IsNot Nothing Then RecLen += a.Length
        Next
    End Function

    ''' <summary>Fills every fixed string field of a record with spaces.</summary>
    Public Sub BlankRec(Of T As Structure)(ByRef rec As T)
        ' The new record is boxed into a ValueType so PadFields' FieldInfo.SetValue changes that
        ' one copy. Setting fields on an unboxed structure through reflection would change a
        ' temporary copy instead.
        Dim o As ValueType = New T
        PadFields(o)
        ' Unboxes the padded copy back into the caller's variable.
        rec = o
    End Sub

    ''' <summary>Fills each fixed string field of a boxed record out to its width with spaces, as a record file holds it.</summary>
    Public Sub PadFields(ByVal rec As ValueType)
        For Each fi As Reflection.FieldInfo In rec.GetType().GetFields()
            Dim a As VBFixedStringAttribute = Attribute.GetCustomAttribute(fi, GetType(VBFixedStringAttribute))
            ' A new record's fields are Nothing, which & treats as "", so they become all spaces.
            ' Left cuts longer text to the width: width 6 turns "12" into "12    " and "1234567"
            ' into "123456".
            If a IsNot Nothing Then fi.SetValue(rec, Left(fi.GetValue(rec) & Space(a.Length), a.Length))
        Next
    End Sub

    ''' <summary>
    ''' Blanks every field of the line, Qty0 included. AddPartToInv clears only new lines this way,
    ''' so a repeated part keeps its quantity.
    ''' </summary>
    Public Sub cleanInvline(ByRef line As IvListRec)
        BlankRec(line)
    End Sub

    Public Sub cleanInvTop(ByRef top As IvTopRec)
        BlankRec(top)
    End Sub

    Public Sub clearpart(ByRef part As PartRec)
        BlankRec(part)
    End Sub

    ''' <summary>
    ''' Returns a Color rather than a packed integer, so the result can be assigned straight to
    ''' BackColor as the forms do.
    ''' </summary>
    Public Function RGB(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As Color
        Return Color.FromArgb(red, green, blue)
    End Function

    ''' <summary>Capitals the first letter of each word and leaves the rest as typed.</summary>
    Public Function BCaseF(ByVal text As String) As String
        ' Joining "" turns a Nothing argument into an empty string, so the result is "".
        Dim chars() As Char = (text & "").ToCharArray()
        For n As Integer = 0 To chars.Length - 1
            ' Only a space starts a new word, and other letters are never lowered: "mcDONALD st"
            ' becomes "McDONALD St".
            If n = 0 OrElse chars(n - 1) = " "c Then chars(n) = Char.ToUpper(chars(n))
        Next
        Return New String(chars)
    End Function

    ''' <summary>The tax held inside a tax-inclusive price at rate percent.</summary>
    Public Function GetTaxF(ByVal price As Double, ByVal base As Double, ByVal rate As Double, ByVal nogst As Double) As Double
        ' With nogst equal to 1, the tax is worked from base instead of price.
        If nogst = 1 Then price = base
        ' Takes the tax out of a tax-inclusive amount: price 110 at rate 10 gives 110 * 10 / 110 =
        ' 10.
        Return price * rate / (100 + rate)
    End Function

    ''' <summary>
    ''' Sorts items first..last of an order or part array by the list column clicked: numbers by
    ''' value, dates by yyyymmdd, text by text.
    ''' </summary>
    Public Sub ArraySort(ByVal arr As Array, ByVal column As Integer, ByVal first As Integer, ByVal last As Integer)
        ' Keys and items are parallel arrays holding the range first..last. Each key is worked out
        ' once per item.
        Dim keys(last - first) As Object
        Dim items(last - first) As Object
        For n As Integer = first To last
            items(n - first) = arr.GetValue(n)
            keys(n - first) = SortKey(items(n - first), column)
        Next
        ' Array.Sort reorders items together with keys. It is not a stable sort, so items with
        ' equal keys may change their order.
        Array.Sort(keys, items, New SortKeyComparer)
        For n As Integer = first To last
            ' Only positions first..last are written back. The rest of the array keeps its order.
            arr.SetValue(items(n - first), n)
        Next
    End Sub

    Private Class SortKeyComparer
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' SortKey returns the same type for every item in one column, so testing x decides the
            ' comparison for both values.
            If TypeOf x Is Double Then Return CDbl(x).CompareTo(CDbl(y))
            ' Text compares character by character, so "10" sorts before "9". Numeric columns
            ' therefore return Val results instead.
            Return String.Compare(CStr(x), CStr(y), StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Private Function SortKey(ByVal item As Object, ByVal column As Integer) As Object
        ' Any item that is not a PartRec is handled as an IvTopRec.
        If TypeOf item Is PartRec Then
            Dim pr As PartRec = item
            Select Case column
                Case 0 : Return Val(pr.recordNum0)
                Case 1 : Return Trim(pr.partnum0)
                Case 2 : Return Trim(pr.partname0)
                Case 3 : Return Trim(pr.catalogNum0)
                ' Columns 4 and above sort parts by buy price.
                Case Else : Return Val(pr.buy0)
            End Select
        End If
        Dim it As IvTopRec = item
        Select Case column
            Case 0 : Return Val(it.ArayRecNum0)
            ' Prefix plus a six-digit number, for example "A" and 42 give "A000042". Orders then
            ' sort numerically within each prefix.
            Case 1 : Return Trim(it.IPre0) & Format(Val(it.recordnum0), "000000")
            Case 2 : Return Val(it.Actnum0)
            Case 3 : Return Trim(it.name0) & " " & Trim(it.first0)
            Case 4 : Return it.Stat0 & it.hiretag0
            Case 5 : Return it.md0 & it.term0
            ' Time is appended so that it breaks ties within the same creation date.
            Case 6 : Return it.crdate0 & it.time0
            ' Year, then month, then day gives yyyymmdd, so text order matches date order when the
            ' fields are zero-padded.
            Case 7 : Return it.IYear0 & it.IMonth0 & it.IDay0
            Case 8 : Return it.printStat0 & it.sentEmail0
            ' Sorts by the amount still owing: a total of 100 with 40 paid gives 60.
            Case 9 : Return Val(it.invTotal0) - Val(it.PartPaid0)
            Case 10 : Return Trim(it.job0)
            Case 11 : Return Trim(it.order0)
            Case Else : Return Trim(it.contact0)
        End Select
    End Function

    ''' <summary>Draws a border of the given colour around a control in its Paint event.</summary>
    Public Sub panborder(ByVal sender As Object, ByVal e As PaintEventArgs, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer)
        ' The sender must be the control being painted, because its size sets the rectangle.
        Dim ctl As Control = sender
        Using pen As New Pen(Color.FromArgb(red, green, blue))
            ' Width and height are reduced by 1 so the right and bottom edges of the border fall
            ' inside the control.
            e.Graphics.DrawRectangle(pen, 0, 0, ctl.Width - 1, ctl.Height - 1)
        End Using
    End Sub

    ''' <summary>The program's start: session globals, setup records, then the main window.</summary>
    Public Sub Main()
        Application.EnableVisualStyles()
        ' Globals and setup records are filled before the first form is created and shown.
        StartSession()
        Application.Run(ordform)
    End Sub

    Public Sub StartSession()
        NetPath = ""
        ' Selects ordSetup1.fil here. editBut_Click saves the computer setup under the same
        ' number.
        computer = "1"
        Dim today As Date = Now
        ' Two-digit day and month and a four-digit year, kept as text for the order date fields.
        dateday0 = Format(today, "dd")
        datemonth0 = Format(today, "MM")
        dateyear0 = Format(today, "yyyy")
        datedash0 = "-"
        ' Counts every month as 30 days and every year as 360. The number still rises with the
        ' date: month 3, day 15 adds 90 + 15 = 105 to Year * 360.
        todaynumber = today.Year * 360 + today.Month * 30 + today.Day
        ' AdjustStockAndSales also falls back on this year for the sales file when an order has no
        ' year.
        taxyear = dateyear0

        ' Computer setup is read first, then the suite-wide record, whose length is the 1024 that
        ' AllSetupRec's widths add up to.
        loadone("ordSetup" & computer & ".fil", 0, 1, 7, compsetupln)
        loadone("AllSetup.fil", 0, 1, 6, 1024)
        LoadSetupFiles()
        taxL = Trim(AllSetup0.taxname0)
        ' A blank tax name defaults to "GST", and a blank currency below defaults to "$".
        If taxL = "" Then taxL = "GST"
        CY = Trim(AllSetup0.currency0)
        If CY = "" Then CY = "$"
        CF = "0.00"
        bizName = Trim(HEAD0(1).textdata0)
        LogoImage = Nothing
        If Trim(HEAD0(17).textdata0) <> "" AndAlso IO.File.Exists(DataPath(Trim(HEAD0(17).textdata0))) Then
            ' Image.FromFile keeps the file open while LogoImage holds the image.
            LogoImage = Image.FromFile(DataPath(Trim(HEAD0(17).textdata0)))
        End If
    End Sub

    ''' <summary>Opens a help page of the help folder beside the program.</summary>
    Public Sub loadhelp(ByVal page As String)
        ' The help folder is looked for beside the program, not in the data folder.
        OpenDocument(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "help", page))
    End Sub

    ''' <summary>Opens a file (help page or kept document) with the program the desktop gives its kind.</summary>
    Public Sub OpenDocument(ByVal file As String)
        ' Any failure to open is ignored, with no message.
        Try
            ' Mono's shell start opens no document (it tries to run it): the desktop's opener does.
            If IO.Path.DirectorySeparatorChar = "/"c Then Process.Start("xdg-open", Chr(34) & file & Chr(34)) Else Process.Start(file)
        Catch
        End Try
    End Sub

    ''' <summary>Starts another program of the suite from the data folder or the program's folder.</summary>
    Public Sub loadprogram(ByVal exe As String)
        ' The data folder is tried first; the program's own folder is the fallback.
        Dim path As String = DataPath(exe)
        If Not IO.File.Exists(path) Then path = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe)
        Try
            ' Under the Mono runtime the program is started through the mono launcher, with its
            ' path quoted so that spaces survive.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                Process.Start("mono", Chr(34) & path & Chr(34))
            Else
                Process.Start(path)
            End If
        Catch
            ' Any start failure ends in this message, not an exception.
            MsgBox("Could not start " & exe, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>Sends the dial command for number to the modem on a serial port.</summary>
    Public Sub DialComPort(ByVal port As String, ByVal baud As String, ByVal number As String)
        Try
            ' Appending "" covers a Nothing argument. A blank or non-numeric rate falls back to
            ' 9600.
            Dim rate As Integer = CInt(Val(baud & ""))
            If rate = 0 Then rate = 9600
            ' ATDT is the modem tone-dial command, ended by a carriage return.
            Dim dial As String = "ATDT" & Trim(number) & vbCr
            Using modem As New IO.Ports.SerialPort(port, rate)
                Try
                    ' An IOException is caught here only when the port name is an existing file
                    ' path. Then the dial text is written to that path instead.
                    modem.Open()
                Catch ex As IO.IOException When IO.File.Exists(port)
                    ' Mono 6.8 opens no pseudo terminal as a serial port (mono/mono#21203): write the device.
                    IO.File.WriteAllText(port, dial)
                    ' Leaving inside Using still disposes the port.
                    Exit Sub
                End Try
                modem.Write(dial)
            End Using
        Catch ex As Exception
            ' Any other failure, such as a bad port name, is reported rather than thrown.
            MsgBox("Could not dial on " & port & ": " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>Units of purchase that the last sign 0 call took away, by line slot I.</summary>
    Private takenBought(80) As Double

    ''' <summary>
    ''' Puts a line's effect on its part (sign 1) or takes it away (sign 0), by the order status:
    ''' Order moves the unreceived quantity to on order and the received one to stock and
    ''' purchases, Supplied moves the quantity received now from on order to stock, Finalised
    ''' adds the whole quantity to stock and purchases, Return and Credited take it away, P&amp;A does
    ''' nothing. With newCost 1 (a fill) the freight share is added to the cost of the units this
    ''' fill brings in (those beyond what the sign 0 call of line slot I took away) and the part's
    ''' buy and sell prices follow the PricesDialog choice.
    ''' </summary>
    Public Sub AdjustStockAndSales(ByVal line As IvListRec, ByVal status As String, ByVal freight As Double, ByVal newCost As Integer, ByVal sign As Integer)
        ' Lines without a part file or record number have no part to adjust.
        If Trim(line.FileName0) = "" Or Val(line.recordNum0) < 1 Then Exit Sub
        ' Sign 1 puts the line's effect on the part, and any other sign takes it away with every
        ' amount negated.
        Dim s As Double = If(sign = 1, 1, -1)
        Dim per As Double = If(Val(line.linkQty0) > 0, Val(line.linkQty0), 1)
        ' Quantities are counted in stock units: 2 ordered with linkQty 6 gives lineQty 12.
        Dim lineQty As Double = Val(line.Qty0) * per
        Dim filled As Double = Val(line.TotQtyRecv0) * per
        Dim received As Double = Val(line.CurrQtyRecv0) * per
        Dim onOrder, stock, bought As Double
        Select Case status
            ' Example: 10 ordered with 4 filled, sign 1, gives 6 onto on order, 4 into stock and 4
            ' into purchases.
            Case "N" : onOrder = s * (lineQty - filled) : stock = s * filled : bought = s * filled
            ' Only the quantity received now moves: 3 received adds 3 to stock and removes 3 from
            ' on order. Purchases stay 0, so the sales file is not touched.
            Case "D" : stock = s * received : onOrder = -s * received
            Case "P" : stock = s * lineQty : bought = s * lineQty
            Case "R", "C" : stock = -s * lineQty : bought = -s * lineQty
            ' Any other status letter leaves the part and sales file alone.
            Case Else : Exit Sub
        End Select
        Dim file As String = Trim(line.FileName0)
        Dim recnum As Integer = CInt(Val(line.recordNum0))
        ' Cost per stock unit, freight included: cost 12 plus freight 3 over 6 units gives 2.5.
        Dim unit As Double = (Val(line.cost0) + freight) / per
        Dim fresh As Double = bought
        ' A take-away records, as a positive number, the units it removed for slot I. Taking away
        ' 4 filled units stores 4.
        If sign = 0 Then takenBought(I) = -bought
        ' On a fill only the units beyond that count are new. If 7 are now filled and 4 were taken
        ' away, fresh is 3.
        If newCost = 1 Then fresh = bought - takenBought(I)
        ' partrec0 is the shared buffer that loadone fills, so the caller's part is restored after
        ' the write.
        Dim keep As PartRec = partrec0
        loadone(file & ".Pbf", 0, recnum, 1, 416)
        partrec0.OnOrder0 = (Val(partrec0.OnOrder0) + onOrder).ToString
        partrec0.Stock0 = (Val(partrec0.Stock0) + stock).ToString
        ' The price dialog runs only when filling and putting, when new units arrive, and when the
        ' unit cost differs from the stored buy price at 4 decimals.
        If newCost = 1 And sign = 1 And fresh > 0 And Math.Round(unit, 4) <> Math.Round(Val(partrec0.buy0), 4) Then NewBuyPrice(unit, fresh)
        ' The part is written back with any buy and sell price changes made by NewBuyPrice.
        saveone(file & ".Pbf", 0, recnum, 1, 416)
        partrec0 = keep
        ' With no purchase change, as in status D, the sales file is not opened.
        If bought = 0 Then Exit Sub
        Dim year As String = Trim(IvTopRec0.IYear0)
        If year = "" Then year = taxyear
        Dim month As Integer = CInt(Val(IvTopRec0.IMonth0))
        Dim taxRate As Double = Val(line.tax0)
        ' Sales are kept per part file and year, under the part's record number.
        loadone(file & year & ".Pbs", 0, recnum, 24, saleLn)
        With salefileRec0.salesmonth0(month)
            ' Freight is charged only on the fresh units. With 6 bought, cost 12, per 6, 6 fresh
            ' and freight 3, this adds 12 + 3 = 15.
            .partcost0 = (Val(.partcost0) + bought * Val(line.cost0) / per + fresh * freight / per).ToString
            .partSoldEx0 = (Val(.partSoldEx0) + bought * Val(line.cost0) / per).ToString
            ' Adds the line's tax rate to the cost: 12 at tax 10 adds 13.2.
            .partsold0 = (Val(.partsold0) + bought * Val(line.cost0) / per * (1 + taxRate / 100)).ToString
            ' The quantity is in stock units, after the link multiple.
            .partsoldQut0 = (Val(.partsoldQut0) + bought).ToString
        End With
        saveone(file & year & ".Pbs", 0, recnum, 24, saleLn)
    End Sub

    ''' <summary>Asks through PricesDialog how a filled cost changes partrec0's buy and sell prices.</summary>
    Private Sub NewBuyPrice(ByVal unit As Double, ByVal received As Double)
        ' The buy price before this fill is kept both for the average and for scaling the sell
        ' prices.
        Dim oldBuy As Double = Val(partrec0.buy0)
        Dim shown As Boolean = False
        ' The dialog shows only while PricesDialogshow is 0. Once its box is ticked, later calls
        ' in the session reuse its last checkbox choices without showing it.
        If PricesDialogshow = 0 Then
            shown = True
            PricesDialog.Label1.Text = Trim(partrec0.partnum0) & "  " & Trim(partrec0.partname0) & vbCrLf & "Buy price " & Format(oldBuy, "0.00##") & "   Cost now " & Format(unit, "0.00##")
            PricesDialog.wholeBox.Text = Trim(partrec0.whole0)
            PricesDialog.bulkBox.Text = Trim(partrec0.bulk0)
            PricesDialog.tradeBox.Text = Trim(partrec0.trade0)
            PricesDialog.retailBox.Text = Trim(partrec0.retail0)
            PricesDialog.ShowDialog()
            If PricesDialog.PricesDialogshowCk.Checked Then PricesDialogshow = 1
        End If
        ' No Change keeps the buy and sell prices exactly as stored.
        If PricesDialog.NoChangeCk.Checked Then Exit Sub
        Dim newBuy As Double = unit
        If PricesDialog.averageCk.Checked Then
            ' Stock0 already includes the received units, so they are taken off first. Stock 10
            ' after 4 received gives 6 held before. The caller passes received greater than 0, so
            ' the divisor is never 0.
            Dim stock As Double = Math.Max(Val(partrec0.Stock0) - received, 0)
            ' Weighted average: 6 units at 2 plus 4 at 3 over 10 gives 2.4.
            newBuy = (stock * oldBuy + received * unit) / (stock + received)
        End If
        partrec0.buy0 = Format(newBuy, "0.00##")
        ' With Dont Retail, sell prices change only to what was typed in the dialog, and only when
        ' it was shown in this call.
        If PricesDialog.DontRetailCk.Checked Then
            If shown Then
                partrec0.whole0 = PricesDialog.wholeBox.Text
                partrec0.bulk0 = PricesDialog.bulkBox.Text
                partrec0.trade0 = PricesDialog.tradeBox.Text
                partrec0.retail0 = PricesDialog.retailBox.Text
            End If
        ElseIf oldBuy > 0 Then
            ' Rounds to cents when Round is ticked; otherwise up to 4 decimals are kept.
            Dim fmt As String = If(PricesDialog.roundCk.Checked, "0.00", "0.00##")
            ' Each sell price keeps its markup over cost: retail 5 on buy 2 becomes 6 when buy
            ' moves to 2.4.
            partrec0.whole0 = Format(Val(partrec0.whole0) * newBuy / oldBuy, fmt)
            partrec0.bulk0 = Format(Val(partrec0.bulk0) * newBuy / oldBuy, fmt)
            partrec0.trade0 = Format(Val(partrec0.trade0) * newBuy / oldBuy, fmt)
            partrec0.retail0 = Format(Val(partrec0.retail0) * newBuy / oldBuy, fmt)
        End If
    End Sub

End Module
