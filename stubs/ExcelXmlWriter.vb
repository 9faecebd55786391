' Stand-in for CarlosAg.ExcelXmlWriter: writes SpreadsheetML 2003 workbooks.
Namespace CarlosAg.ExcelXmlWriter
    Public Class Workbook
    End Class
    Public Class Worksheet
    End Class
    Public Class WorksheetCollection
    End Class
    Public Class WorksheetStyle
    End Class
    Public Class WorksheetStyleCollection
    End Class
    Public Class WorksheetRow
    End Class
    Public Class WorksheetColumn
    End Class
    Public Enum DataType
        [String]
        Number
    End Enum
End Namespace
