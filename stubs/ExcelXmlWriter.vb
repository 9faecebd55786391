' Stand-in for CarlosAg.ExcelXmlWriter: builds a workbook in memory and Save writes it as a
' SpreadsheetML 2003 (XML Spreadsheet) file. Only the members the result writers call.
Imports System.Globalization
Imports System.Xml

Namespace CarlosAg.ExcelXmlWriter
    Public Enum DataType
        NotSet
        [String]
        Number
        [Boolean]
        DateTime
        [Error]
    End Enum
    Public Enum StyleHorizontalAlignment
        Automatic
        Left
        Center
        Right
        Fill
        Justify
        CenterAcrossSelection
        Distributed
        JustifyDistributed
    End Enum
    Public Enum StyleVerticalAlignment
        Automatic
        Top
        Bottom
        Center
        Justify
        Distributed
        JustifyDistributed
    End Enum
    Public Enum UnderlineStyle
        None
        [Single]
        [Double]
        SingleAccounting
        DoubleAccounting
    End Enum
    Public Enum StylePosition
        NotSet
        Left
        Top
        Right
        Bottom
        DiagonalLeft
        DiagonalRight
    End Enum
    Public Enum LineStyleOption
        NotSet
        None
        Continuous
        Dash
        Dot
        DashDot
        DashDotDot
        SlantDashDot
        [Double]
    End Enum

    Friend Module SpreadsheetMl
        Friend Const NsSpreadsheet As String = "urn:schemas-microsoft-com:office:spreadsheet"
        Friend Const NsOffice As String = "urn:schemas-microsoft-com:office:office"
        Friend Const NsExcel As String = "urn:schemas-microsoft-com:office:excel"

        Friend Sub WriteSs(ByVal w As XmlWriter, ByVal name As String, ByVal value As Object)
            w.WriteAttributeString("ss", name, NsSpreadsheet, Convert.ToString(value, CultureInfo.InvariantCulture))
        End Sub

        Friend Sub WriteX(ByVal w As XmlWriter, ByVal name As String, ByVal value As Object)
            w.WriteAttributeString("x", name, NsExcel, Convert.ToString(value, CultureInfo.InvariantCulture))
        End Sub
    End Module

    Public Class Workbook
        Public ReadOnly Property Properties As New DocumentProperties
        Public ReadOnly Property ExcelWorkbook As New ExcelWorkbook
        Public ReadOnly Property Styles As New WorksheetStyleCollection
        Public ReadOnly Property Worksheets As New WorksheetCollection

        Public Sub Save(ByVal filename As String)
            Dim settings As New XmlWriterSettings With {.Indent = True, .Encoding = New System.Text.UTF8Encoding(False)}
            Using w As XmlWriter = XmlWriter.Create(filename, settings)
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("", "Workbook", NsSpreadsheet)
                w.WriteAttributeString("xmlns", "o", Nothing, NsOffice)
                w.WriteAttributeString("xmlns", "x", Nothing, NsExcel)
                w.WriteAttributeString("xmlns", "ss", Nothing, NsSpreadsheet)
                w.WriteAttributeString("xmlns", "html", Nothing, "http://www.w3.org/TR/REC-html40")
                Properties.Write(w)
                ExcelWorkbook.Write(w)
                w.WriteStartElement("", "Styles", NsSpreadsheet)
                For Each s As WorksheetStyle In Styles
                    s.Write(w)
                Next
                w.WriteEndElement()
                For Each sheet As Worksheet In Worksheets
                    sheet.Write(w)
                Next
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
        End Sub
    End Class

    Public Class DocumentProperties
        Public Property Author As String
        Public Property LastAuthor As String
        Public Property Created As DateTime
        Public Property Company As String
        Public Property Version As String

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "DocumentProperties", NsOffice)
            If Author IsNot Nothing Then w.WriteElementString("", "Author", NsOffice, Author)
            If LastAuthor IsNot Nothing Then w.WriteElementString("", "LastAuthor", NsOffice, LastAuthor)
            If Created <> DateTime.MinValue Then w.WriteElementString("", "Created", NsOffice, Created.ToUniversalTime().ToString("yyyy-MM-dd\THH:mm:ss\Z", CultureInfo.InvariantCulture))
            If Company IsNot Nothing Then w.WriteElementString("", "Company", NsOffice, Company)
            If Version IsNot Nothing Then w.WriteElementString("", "Version", NsOffice, Version)
            w.WriteEndElement()
        End Sub
    End Class

    Public Class ExcelWorkbook
        Public Property WindowHeight As Integer
        Public Property WindowWidth As Integer
        Public Property WindowTopX As Integer
        Public Property WindowTopY As Integer
        Public Property ProtectStructure As Boolean
        Public Property ProtectWindows As Boolean

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "ExcelWorkbook", NsExcel)
            w.WriteElementString("", "WindowHeight", NsExcel, WindowHeight.ToString(CultureInfo.InvariantCulture))
            w.WriteElementString("", "WindowWidth", NsExcel, WindowWidth.ToString(CultureInfo.InvariantCulture))
            w.WriteElementString("", "WindowTopX", NsExcel, WindowTopX.ToString(CultureInfo.InvariantCulture))
            w.WriteElementString("", "WindowTopY", NsExcel, WindowTopY.ToString(CultureInfo.InvariantCulture))
            w.WriteElementString("", "ProtectStructure", NsExcel, If(ProtectStructure, "True", "False"))
            w.WriteElementString("", "ProtectWindows", NsExcel, If(ProtectWindows, "True", "False"))
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetStyleCollection
        Inherits System.Collections.ObjectModel.Collection(Of WorksheetStyle)

        Public Overloads Function Add(ByVal id As String) As WorksheetStyle
            Dim s As New WorksheetStyle(id)
            Add(s)
            Return s
        End Function
    End Class

    Public Class WorksheetStyle
        Public ReadOnly Property ID As String
        Public Property Name As String
        Public Property NumberFormat As String
        Public ReadOnly Property Font As New WorksheetStyleFont
        Public ReadOnly Property Alignment As New WorksheetStyleAlignment
        Public ReadOnly Property Borders As New WorksheetStyleBorderCollection

        Public Sub New(ByVal id As String)
            Me.ID = id
        End Sub

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "Style", NsSpreadsheet)
            WriteSs(w, "ID", ID)
            If Name IsNot Nothing Then WriteSs(w, "Name", Name)
            Alignment.Write(w)
            If Borders.Count > 0 Then
                w.WriteStartElement("", "Borders", NsSpreadsheet)
                For Each b As WorksheetStyleBorder In Borders
                    b.Write(w)
                Next
                w.WriteEndElement()
            End If
            Font.Write(w)
            If NumberFormat IsNot Nothing Then
                w.WriteStartElement("", "NumberFormat", NsSpreadsheet)
                WriteSs(w, "Format", NumberFormat)
                w.WriteEndElement()
            End If
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetStyleFont
        Public Property Bold As Boolean
        Public Property Underline As UnderlineStyle
        Public Property FontName As String
        Public Property Size As Integer
        Public Property Color As String

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "Font", NsSpreadsheet)
            If FontName IsNot Nothing Then WriteSs(w, "FontName", FontName)
            If Size > 0 Then WriteSs(w, "Size", Size)
            If Color IsNot Nothing Then WriteSs(w, "Color", Color)
            If Bold Then WriteSs(w, "Bold", 1)
            If Underline <> UnderlineStyle.None Then WriteSs(w, "Underline", Underline)
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetStyleAlignment
        Public Property Horizontal As StyleHorizontalAlignment
        Public Property Vertical As StyleVerticalAlignment

        Friend Sub Write(ByVal w As XmlWriter)
            If Horizontal = StyleHorizontalAlignment.Automatic AndAlso Vertical = StyleVerticalAlignment.Automatic Then Return
            w.WriteStartElement("", "Alignment", NsSpreadsheet)
            If Horizontal <> StyleHorizontalAlignment.Automatic Then WriteSs(w, "Horizontal", Horizontal)
            If Vertical <> StyleVerticalAlignment.Automatic Then WriteSs(w, "Vertical", Vertical)
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetStyleBorderCollection
        Inherits System.Collections.ObjectModel.Collection(Of WorksheetStyleBorder)

        Public Overloads Function Add(ByVal position As StylePosition, ByVal lineStyle As LineStyleOption, ByVal weight As Integer, Optional ByVal color As String = Nothing) As WorksheetStyleBorder
            Dim b As New WorksheetStyleBorder With {.Position = position, .LineStyle = lineStyle, .Weight = weight, .Color = color}
            Add(b)
            Return b
        End Function
    End Class

    Public Class WorksheetStyleBorder
        Public Property Position As StylePosition
        Public Property LineStyle As LineStyleOption
        Public Property Weight As Integer
        Public Property Color As String

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "Border", NsSpreadsheet)
            WriteSs(w, "Position", Position)
            If LineStyle <> LineStyleOption.NotSet Then WriteSs(w, "LineStyle", LineStyle)
            If Weight > 0 Then WriteSs(w, "Weight", Weight)
            If Color IsNot Nothing Then WriteSs(w, "Color", Color)
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetCollection
        Inherits System.Collections.ObjectModel.Collection(Of Worksheet)

        Public Overloads Function Add(ByVal name As String) As Worksheet
            Dim sheet As New Worksheet(name)
            Add(sheet)
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Public ReadOnly Property Name As String
        Public ReadOnly Property Table As New WorksheetTable
        Public ReadOnly Property Options As New WorksheetOptions

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "Worksheet", NsSpreadsheet)
            WriteSs(w, "Name", Name)
            Table.Write(w)
            Options.Write(w)
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetTable
        Public Property DefaultRowHeight As Single
        Public Property ExpandedColumnCount As Integer
        Public Property ExpandedRowCount As Integer
        Public Property FullColumns As Integer
        Public Property FullRows As Integer
        Public ReadOnly Property Columns As New WorksheetColumnCollection
        Public ReadOnly Property Rows As New WorksheetRowCollection

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "Table", NsSpreadsheet)
            If ExpandedColumnCount > 0 Then WriteSs(w, "ExpandedColumnCount", ExpandedColumnCount)
            If ExpandedRowCount > 0 Then WriteSs(w, "ExpandedRowCount", ExpandedRowCount)
            If FullColumns > 0 Then WriteX(w, "FullColumns", FullColumns)
            If FullRows > 0 Then WriteX(w, "FullRows", FullRows)
            If DefaultRowHeight > 0 Then WriteSs(w, "DefaultRowHeight", DefaultRowHeight)
            For Each c As WorksheetColumn In Columns
                w.WriteStartElement("", "Column", NsSpreadsheet)
                If c.Width > 0 Then WriteSs(w, "Width", c.Width)
                If c.Span > 0 Then WriteSs(w, "Span", c.Span)
                w.WriteEndElement()
            Next
            For Each r As WorksheetRow In Rows
                r.Write(w)
            Next
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of WorksheetColumn)

        Public Overloads Function Add() As WorksheetColumn
            Dim c As New WorksheetColumn
            Add(c)
            Return c
        End Function
    End Class

    Public Class WorksheetColumn
        Public Property Width As Integer
        Public Property Span As Integer
    End Class

    Public Class WorksheetRowCollection
        Inherits System.Collections.ObjectModel.Collection(Of WorksheetRow)

        Public Overloads Function Add() As WorksheetRow
            Dim r As New WorksheetRow
            Add(r)
            Return r
        End Function
    End Class

    Public Class WorksheetRow
        Public Property AutoFitHeight As Boolean = True
        Public ReadOnly Property Cells As New WorksheetCellCollection

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "Row", NsSpreadsheet)
            If Not AutoFitHeight Then WriteSs(w, "AutoFitHeight", 0)
            For Each c As WorksheetCell In Cells
                c.Write(w)
            Next
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetCellCollection
        Inherits System.Collections.ObjectModel.Collection(Of WorksheetCell)

        Public Overloads Function Add(ByVal text As String, ByVal type As DataType, ByVal styleID As String) As WorksheetCell
            Dim c As New WorksheetCell With {.Text = text, .Type = type, .StyleID = styleID}
            Add(c)
            Return c
        End Function
    End Class

    Public Class WorksheetCell
        Public Property Text As String
        Public Property Type As DataType
        Public Property StyleID As String

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "Cell", NsSpreadsheet)
            If StyleID IsNot Nothing Then WriteSs(w, "StyleID", StyleID)
            ' A cell with no text has no Data element: an empty Number is no number.
            If Not String.IsNullOrEmpty(Text) Then
                w.WriteStartElement("", "Data", NsSpreadsheet)
                WriteSs(w, "Type", If(Type = DataType.NotSet, DataType.String, Type))
                w.WriteString(Text)
                w.WriteEndElement()
            End If
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetOptions
        Public ReadOnly Property PageSetup As New WorksheetPageSetup

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "WorksheetOptions", NsExcel)
            PageSetup.Write(w)
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetPageSetup
        Public ReadOnly Property Header As New WorksheetPageHeaderFooter
        Public ReadOnly Property Footer As New WorksheetPageHeaderFooter
        Public ReadOnly Property PageMargins As New WorksheetPageMargins

        Friend Sub Write(ByVal w As XmlWriter)
            w.WriteStartElement("", "PageSetup", NsExcel)
            w.WriteStartElement("", "Header", NsExcel)
            WriteX(w, "Margin", Header.Margin)
            w.WriteEndElement()
            w.WriteStartElement("", "Footer", NsExcel)
            WriteX(w, "Margin", Footer.Margin)
            w.WriteEndElement()
            w.WriteStartElement("", "PageMargins", NsExcel)
            WriteX(w, "Bottom", PageMargins.Bottom)
            WriteX(w, "Left", PageMargins.Left)
            WriteX(w, "Right", PageMargins.Right)
            WriteX(w, "Top", PageMargins.Top)
            w.WriteEndElement()
            w.WriteEndElement()
        End Sub
    End Class

    Public Class WorksheetPageHeaderFooter
        Public Property Margin As Single
    End Class

    Public Class WorksheetPageMargins
        Public Property Top As Single
        Public Property Bottom As Single
        Public Property Left As Single
        Public Property Right As Single
    End Class
End Namespace
