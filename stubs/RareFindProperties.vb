' Stands in for the RareFind DigitalDocumentCreation export library (third-party, not available):
' the export formats and the property classes that listForm.Designer.vb and listForm.PrintJob.vb set.
Namespace RareFind.DigitalDocumentCreation
    Public Enum DocumentFormats
        TXT
        HTML
        JPEG
        XLS
        PDF
    End Enum

    Public Class SaveProperties
        Public FileName As String = ""
        Public ViewCreatedFile As Boolean
        Public OpenFolder As Boolean
        Public CreateNewFolder As Boolean
    End Class

    Public Class PageInfo
    End Class

    Public Class DocumentProperties
    End Class

    Public Class ImageProperties
    End Class

    ' Base of each format's properties: where the export is saved.
    Public Class Main
        Public Save As New SaveProperties
        Public PageProperties As New PageInfo
    End Class

    Public Module PrinterFonts
    End Module

    Public Module PrintTables
    End Module
End Namespace

Namespace RareFind.DigitalDocumentCreation.WordDocument
    Public Class DocOutputAccuracy
    End Class

    Public Class DOCExport
        Inherits Main
        Public DocumentInfo As DocumentProperties
        Public GraphicDataInBinary As Boolean
        Public Image As ImageProperties
        Public OutputAccuracy As DocOutputAccuracy
    End Class
End Namespace

Namespace RareFind.DigitalDocumentCreation.ExcelDocument
    Public Class CellProperties
    End Class

    Public Class ObjectProperties
    End Class

    Public Class SheetProperties
    End Class

    Public Class ExcelExport
        Inherits Main
        Public Cells As CellProperties
        Public Objects As ObjectProperties
        Public Sheets As SheetProperties
    End Class
End Namespace

Namespace RareFind.DigitalDocumentCreation.HTMLDocument
    Public Class HTMLJavaScript
    End Class

    Public Class HTMLPageNavigation
        Public ShowNavigator As Boolean
    End Class

    Public Class HTMLPages
        Public AllPagesInSingleFile As Boolean
        Public PageEndLines As Boolean
    End Class

    Public Class HTMLStyleSheet
        Public SaveStylesInCSSFile As Boolean
    End Class

    Public Class HTMLExport
        Inherits Main
        Public DocumentInfo As DocumentProperties
        Public GenerateIndexPage As Boolean
        Public Image As ImageProperties
        Public ImageFolder As String = ""
        Public JavaScript As HTMLJavaScript
        Public Navigator As New HTMLPageNavigation
        Public Pages As New HTMLPages
        Public StyleSheet As New HTMLStyleSheet
    End Class
End Namespace

Namespace RareFind.DigitalDocumentCreation.Images
    Public Class ImageProperties
    End Class

    Public Class ImageExport
        Inherits Main
        Public ImageAttributes As ImageProperties
    End Class
End Namespace

Namespace RareFind.DigitalDocumentCreation.PDFDocument
    Public Class PDFCompression
    End Class

    Public Class PDFDocumentSecurity
    End Class

    Public Class PDFFontEmbedding
    End Class

    Public Class PDFSlideShow
    End Class

    Public Class PDFViewerPreferences
    End Class

    Public Class PDFExport
        Inherits Main
        Public Compression As PDFCompression
        Public DocumentInfo As DocumentProperties
        Public DocumentSecurity As PDFDocumentSecurity
        Public FontEmbedding As PDFFontEmbedding
        Public Image As ImageProperties
        Public SlideShow As PDFSlideShow
        Public ViewerPreferences As PDFViewerPreferences
    End Class
End Namespace

Namespace RareFind.DigitalDocumentCreation.XMLDocument
    Public Class XMLProperties
    End Class

    Public Class XMLExport
        Inherits Main
        Public XMLSettings As XMLProperties
    End Class
End Namespace

' ordTopForm.TotalsAndPartColumn.vb imports DigitalDocument and uses nothing from it.
Public Module DigitalDocument
End Module
