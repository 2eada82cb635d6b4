' Prints an order list and its related pages through shared drawing helpers and form-level pen and
' font state (PFontSize, PFontBold, PForeColor, PDrawWidth), which each routine sets before it
' draws and which carries over between calls. PrintListLine draws one order row from IvAray0 and
' moves the caller's vertical position T down. PrintTotalspage draws a summary page from labels on
' ordform. PrintLetterhead draws a logo and header text from HEAD0. OrderStatus turns the current
' record's status into a document title held in Rub.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports C1.Win.C1Spell
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class listForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' T is passed by reference, so the caller's running vertical position ends below this row,
    ''' ready for the next one.
    ''' </summary>
    Private Sub PrintListLine(ByVal e As Object, ByRef T As Integer, ByVal AC As Integer)
        Dim C, LL As String
        Dim m As Double
        LL = IvAray0(AC).IPre0
        ' Val then ToString drops leading zeros, so a record number of "00042" with prefix "A"
        ' prints as "A42".
        m = Val(IvAray0(AC).recordnum0)
        C = LL & m.ToString
        Call PrintText(e, C, 41, T, False)
        ' Orders with a linked account number get a "#" in front of the account number.
        If Val(IvAray0(AC).LinkedActnum0) > 0 Then
            m = Val(IvAray0(AC).Actnum0)
            C = "#" & m.ToString
            Call PrintText(e, C, 83, T, False)

        Else
            m = Val(IvAray0(AC).Actnum0)
            C = m.ToString
            Call PrintText(e, C, 83, T, False)

        End If
        ' Clearing listage first means a status code not matched below prints an empty status
        ' column.
        listage = ""
        If IvAray0(AC).Stat0 = "N" Then
            If IvAray0(AC).hiretag0 <> "O" Then
                listage = " Order"
            Else
                listage = "Od-Ord."
            End If

        End If
        If IvAray0(AC).Stat0 = "R" Then
            ' A hiretag0 of "O" chooses the shorter "Od-" or "-OD" form of each status label.
            If IvAray0(AC).hiretag0 <> "O" Then
                listage = " Return"

            Else
                listage = "Od-Ret."
            End If

        End If
        If IvAray0(AC).Stat0 = "C" Then
            listage = "Credited"
        End If
        If IvAray0(AC).Stat0 = "P" Then
            listage = "Finalised"
        End If
        If IvAray0(AC).Stat0 = "Q" Then
            If IvAray0(AC).hiretag0 <> "O" Then
                listage = "P / A"
            Else
                listage = "P / A-OD"
            End If
        End If
        If IvAray0(AC).Stat0 = "D" Then
            If IvAray0(AC).hiretag0 <> "O" Then
                listage = "Supplied"
            Else
                listage = "Supply-OD"
            End If

        End If
        Call PrintText(e, listage, 85, T, True)
        C = IvAray0(AC).term0 & "-" & IvAray0(AC).md0
        Call PrintText(e, C, 129, T, True)
        ' Only the third and fourth characters of the year are printed, giving a two-digit year.
        C = IvAray0(AC).IDay0 & "-" & IvAray0(AC).IMonth0 & "-" & Mid(IvAray0(AC).IYear0, 3, 2)
        Call PrintText(e, C, 161, T, True)
        ' The flag column starts as two spaces, and Right(A, 2) keeps the last two characters: "
        ' " for neither flag, " P", " E", or "PE" when both are set.
        A = "  "

        If Val(IvAray0(AC).printStat0) = 1 Then A = A & "P"
        If Val(IvAray0(AC).sentEmail0) = 1 Then A = A & "E"
        C = Strings.Right(A, 2)
        Call PrintText(e, C, 212, T, True)

        Call TextLongprint(e, Trim(IvAray0(AC).name0) & "  " & Trim(IvAray0(AC).first0), 175, 235, T, 1, 10, 0)
        ' Steps T back by 10, the spacing passed to TextLongprint, before the columns after the
        ' name are printed.
        T = T - 10
        ' The unpaid balance (invTotal0 minus PartPaid0, so 100 and 40 give 60) prints only for
        ' statuses N, R and D; an empty status also matches, because InStr returns a position for
        ' an empty search string.
        If InStr("NRD", IvAray0(AC).Stat0) > 0 Then
            C = Format(Val(IvAray0(AC).invTotal0) - Val(IvAray0(AC).PartPaid0), "c") & " "
            Call PrintText(e, C, 484, T, False)
        End If
        C = Trim(IvAray0(AC).job0)
        Call PrintText(e, C, 487, T, True)
        C = Trim(IvAray0(AC).ph0)
        Call PrintText(e, C, 685, T, False)
        C = Format(Val(IvAray0(AC).invTotal0), "c")
        Call PrintText(e, C, 764, T, False)
        ' When P is 0, a second detail line and a ruled line follow, so T moves down 12 + 14 + 2 =
        ' 28; otherwise the row is single and T moves down 13.
        If P = 0 Then
            T = T + 12
            ' crdate0 is read as a yyyymmdd string: characters 7-8, 5-6 and 3-4 are rearranged
            ' into dd-mm-yy.
            C = Mid(Trim(IvAray0(AC).crdate0), 7, 2) & "-" & Mid(Trim(IvAray0(AC).crdate0), 5, 2) & "-" & Mid(Trim(IvAray0(AC).crdate0), 3, 2)
            Call PrintText(e, C, 161, T, True)
            C = Trim(IvAray0(AC).contact0)
            Call PrintText(e, C, 237, T, True)
            C = Trim(IvAray0(AC).order0)
            Call PrintText(e, C, 487, T, True)
            C = Trim(IvAray0(AC).MOB0)
            Call PrintText(e, C, 685, T, False)
            T = T + 14
            PDrawWidth = 0.25
            Call PrintLine(e, 0, T, 765, T)
            T = T + 2

        Else
            T = T + 13
        End If

    End Sub
    Public Sub PrintTotalspage(ByVal e As Object)
        ' Any drawing error jumps to a message box, and pageNum is still reset.
        On Error GoTo NextTotalsError

        PForeColor = Color.Black
        Call PrintTopBox(e, toptext, 0)

        PFontBold = True    ' Font type is bold when True
        PFontItalic = True  ' Font is italic when True
        Dim T As Integer
        Dim leftpos As Integer
        leftpos = 5
        T = 70
        PFontName = "times new roman"
        PFontUnderline = False      'Font is underlined if True
        PFontItalic = False
        PFontSize = 12
        Rub = "From Order No. " & ordform.PreToTotBox.Text & Trim(ordform.FromNumBox.Text) & " To No. " & ordform.PreToTotBox.Text & Trim(ordform.toNumBox.Text)
        Call PrintText(e, Rub, 260, T - 32, True)
        PFontSize = 12

        T = T + 30
        PFontSize = 12
        T = T + 60
        Call PrintText(e, "Total Cost =", 250, T, False)

        PDrawWidth = 0.5
        ' Each total row puts its label at x 250, a box 200 wide starting 3 above the text, and
        ' the value at 445, just inside the box's right edge at 450.
        Call PrintRectangle(e, 250, T - 3, 200, 23, 0.0, 3)
        Call PrintText(e, ordform.TotCostLabel.Text, 445, T, False)
        T = T + 35
        Call PrintText(e, "Freight Cost =", 250, T, False)


        PDrawWidth = 0.5
        Call PrintRectangle(e, 250, T - 3, 200, 23, 0, 3)
        Call PrintText(e, ordform.TotMarkExLabel.Text, 445, T, False)

        T = T + 60
        Call PrintText(e, "Ex" & taxL & " Total =", 250, T, False)

        PDrawWidth = 0.5
        Call PrintRectangle(e, 250, T - 3, 200, 23, 0.0, 3)
        Call PrintText(e, ordform.ExTaxTotLabel.Text, 445, T, False)
        T = T + 35
        Call PrintText(e, taxL & " Total =", 250, T, False)

        PDrawWidth = 0.5
        Call PrintRectangle(e, 250, T - 3, 200, 23, 0.0, 3)
        Call PrintText(e, ordform.TaxTotLabel.Text, 445, T, False)

        T = T + 45
        PFontBold = True
        Call PrintText(e, "FULL TOTAL =", 250, T, False)
        PFontBold = False
        PDrawWidth = 0.5
        Call PrintRectangle(e, 250, T - 3, 200, 23, 0.0, 3)
        Call PrintText(e, ordform.InvTotLabel.Text, 445, T, False)

        T = T + 45
        PFontBold = True
        Call PrintText(e, "AMOUNT FILLED =", 250, T, False)
        PFontBold = False
        PDrawWidth = 0.5
        Call PrintRectangle(e, 250, T - 3, 200, 23, 0.0, 3)
        Call PrintText(e, ordform.PartPaidLabel.Text, 445, T, False)

        T = T + 45
        PFontBold = True
        Call PrintText(e, "UN-FILLED TOTAL =", 250, T, False)
        PFontBold = False
        PDrawWidth = 0.5
        Call PrintRectangle(e, 250, T - 3, 200, 23, 0.0, 3)
        Call PrintText(e, ordform.OStandingLabel.Text, 445, T, False)

        ' Resetting pageNum on both the normal and the error path lets the next print job start
        ' its page count again.
        pageNum = 0
        Exit Sub
NextTotalsError:
        MsgBox(" Error in document " & Str(Err.Number) & Err.Description)
        pageNum = 0
    End Sub

    Public Sub PrintLetterhead(ByVal e As Object)
        Dim i As Integer
        On Error GoTo HeadError

        ' Entry 17 of HEAD0 holds the logo's placement; a width or height under 1 is replaced by 5
        ' and stored back into HEAD0.
        If Val(HEAD0(17).width0) < 1 Then HEAD0(17).width0 = "5"
        If Val(HEAD0(17).height0) < 1 Then HEAD0(17).height0 = "5"
        Call PrintImage(e, LogoImage, CInt(Val(Trim(HEAD0(17).leftpos0))), CInt(Val(Trim(HEAD0(17).toppos0))), CInt(Val(Trim(HEAD0(17).width0))), CInt(Val(Trim(HEAD0(17).height0))))


        ' Entries 1 to 8 are the header text lines; each one sets its own font, so earlier
        ' settings do not carry into the next.
        For i = 1 To 8

            PFontName = Trim(HEAD0(i).fontname0)
            PFontSize = CInt(Val(Trim(HEAD0(i).sizenum0)))
            ' A missing or zero font size falls back to 8.
            If PFontSize = 0 Then
                PFontSize = 8
            End If
            PFontBold = (Val(Trim(HEAD0(i).boldtype0)) = 1)
            PFontItalic = (Val(Trim(HEAD0(i).ittype0)) = 1)
            PFontUnderline = (Val(Trim(HEAD0(i).underline0)) = 1)
            ' Color.FromName returns a colour whose ARGB value is 0 for an unrecognised name, so
            ' such a line draws with that colour.
            PForeColor = Color.FromName(Trim(HEAD0(i).colorname0))
            Call PrintText(e, Trim(HEAD0(i).textdata0), CInt(Val(HEAD0(i).leftpos0)), CInt(Val(HEAD0(i).toppos0)), True)

        Next i
        ' Colour is reset to black so later printing is not tinted by the last header line.
        PForeColor = Color.Black

        Exit Sub
HeadError:
        MsgBox(" Error in Letter Head " & Str(Err.Number) & Err.Description)
        PForeColor = Color.Black

    End Sub

    Public Sub PrintImage(ByRef PrintArgs As Object, ByRef Image As System.Drawing.Image, _
    ByVal LeftPos As Integer, ByVal TopPos As Integer, ByVal Width As Integer, ByVal Height As Integer)
        ' A failed draw, such as a LogoImage of Nothing, is skipped without a message.
        On Error Resume Next

        ' alinex and aliney shift every image by the same offsets.
        PrintArgs.Graphics.DrawImage(Image, LeftPos + alinex, TopPos + aliney, Width, Height)
    End Sub


    ''' <summary>
    ''' Later checks override earlier ones, so P = 1 always yields "Stock Bin Slip"; an unmatched
    ''' status leaves ivname and Rub unchanged.
    ''' </summary>
    Public Sub OrderStatus(ByRef ivname As String)
        If IvTopRec0.Stat0 = "P" Then ivname = "Order" : Rub = "Received Order"
        If IvTopRec0.Stat0 = "N" Then ivname = "Order" : Rub = "ORDER"
        If IvTopRec0.Stat0 = "D" Then ivname = "Order" : Rub = "ORDER"
        If IvTopRec0.Stat0 = "R" Then ivname = "Return" : Rub = "Returned Goods"
        If IvTopRec0.Stat0 = "C" Then ivname = "Return" : Rub = "Credit Received"
        If IvTopRec0.Stat0 = "Q" Then ivname = " P & A" : Rub = "Price & Availability Only"
        If P = 1 Then ivname = "Order" : Rub = "Stock Bin Slip"
    End Sub

End Class
