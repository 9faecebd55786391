' Stand-in for Microsoft.Office.Interop.Excel: Excel is a host program, and there is no COM here.
' Workbooks are read and written with NPOI; making the application visible shows its workbooks in
' the Excel.exe that the registry's App Paths\excel.exe key names (the host stand-in under
' stubs/Engine/Host). Only the members the program calls.
Imports System.IO
Imports NPOI.SS.UserModel

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlBordersIndex
        xlDiagonalDown = 5
        xlDiagonalUp = 6
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum
    Public Enum XlLineStyle
        xlLineStyleNone = -4142
        xlContinuous = 1
        xlDash = -4115
        xlDot = -4118
        xlDouble = -4119
    End Enum
    Public Enum XlBorderWeight
        xlHairline = 1
        xlThin = 2
        xlMedium = -4138
        xlThick = 4
    End Enum

    Public Class Application
        Private b_Visible As Boolean
        Friend Clipboard As Range
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public Property Visible As Boolean
            Get
                Return b_Visible
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Not b_Visible Then
                    Dim folder As String = CStr(Global.Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\excel.exe", "Path", ""))
                    For Each book As Workbook In Workbooks
                        Process.Start(New ProcessStartInfo(Path.Combine(folder, "Excel.exe"), """" & book.FullName & """") With {.UseShellExecute = False})
                    Next
                End If
                b_Visible = value
            End Set
        End Property

        Public Sub Quit()
            For Each book As Workbook In Workbooks.ToArray()
                book.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Function Open(ByVal filename As String) As Workbook
            Dim book As New Workbook(app, filename)
            Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Book As IWorkbook
        Friend ReadOnly BorderStyles As New Dictionary(Of String, ICellStyle)
        Public ReadOnly Property FullName As String
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(ByVal app As Application, ByVal filename As String)
            Me.App = app
            FullName = filename
            Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
                Book = WorkbookFactory.Create(fs)
            End Using
            Worksheets = New Sheets(Me)
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        Public Sub Save()
            Using fs As New FileStream(FullName, FileMode.Create, FileAccess.Write)
                Book.Write(fs)
            End Using
        End Sub

        Public Sub Close(Optional ByVal saveChanges As Boolean = False)
            If saveChanges Then Save()
            App.Workbooks.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly owner As Workbook

        Friend Sub New(ByVal owner As Workbook)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return owner.Book.NumberOfSheets
            End Get
        End Property

        ''' <summary>A sheet by its 1-based number or by its name.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Worksheet
            Get
                Dim i As Integer
                If TypeOf index Is String Then
                    i = owner.Book.GetSheetIndex(CStr(index))
                    If i < 0 Then Throw New ArgumentException("No sheet named " & CStr(index))
                Else
                    i = CInt(index) - 1
                End If
                Return New Worksheet(owner, owner.Book.GetSheetAt(i))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Owner As Workbook
        Friend ReadOnly Sheet As ISheet
        Friend Selection As Range

        Friend Sub New(ByVal owner As Workbook, ByVal sheet As ISheet)
            Me.Owner = owner
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Sheet.SheetName
            End Get
        End Property

        Public Sub Activate()
            Owner.Book.SetActiveSheet(Owner.Book.GetSheetIndex(Sheet))
        End Sub

        ''' <summary>The value of the cell at a 1-based row and column.</summary>
        Public Property Cells(ByVal row As Integer, ByVal column As Integer) As Object
            Get
                Return New Range(Me, row - 1, column - 1, 1, 1).Value
            End Get
            Set(ByVal value As Object)
                Dim r As New Range(Me, row - 1, column - 1, 1, 1)
                r.Value = value
            End Set
        End Property

        ''' <summary>The range at an A1 address (one cell, as "A5").</summary>
        Public Function Range(ByVal address As String) As Range
            Dim cell As New NPOI.SS.Util.CellReference(address)
            Return New Range(Me, cell.Row, cell.Col, 1, 1)
        End Function

        ''' <summary>Pastes the copied range at the selected cell.</summary>
        Public Sub Paste()
            Dim source As Range = Owner.App.Clipboard
            For r As Integer = 0 To source.RowCount - 1
                For c As Integer = 0 To source.ColumnCount - 1
                    Dim fromCell As ICell = source.GetCell(r, c)
                    Dim toCell As ICell = Selection.GetCell(r, c)
                    toCell.CellStyle = fromCell.CellStyle
                    If fromCell.CellType = CellType.Numeric Then
                        toCell.SetCellValue(fromCell.NumericCellValue)
                    Else
                        toCell.SetCellValue(fromCell.ToString())
                    End If
                Next
            Next
        End Sub
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row0, col0 As Integer
        Friend ReadOnly RowCount, ColumnCount As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row0 As Integer, ByVal col0 As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Me.sheet = sheet
            Me.row0 = row0
            Me.col0 = col0
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub

        Friend Function GetCell(ByVal r As Integer, ByVal c As Integer) As ICell
            Dim row As IRow = If(sheet.Sheet.GetRow(row0 + r), sheet.Sheet.CreateRow(row0 + r))
            Return If(row.GetCell(col0 + c), row.CreateCell(col0 + c))
        End Function

        Public Function Resize(ByVal rowSize As Integer, ByVal columnSize As Integer) As Range
            Return New Range(sheet, row0, col0, rowSize, columnSize)
        End Function

        Public Sub [Select]()
            sheet.Selection = Me
        End Sub

        Public Sub Copy()
            sheet.Owner.App.Clipboard = Me
        End Sub

        ''' <summary>One cell's value, or a 2-D array of values set cell by cell.</summary>
        Public Property Value As Object
            Get
                Dim cell As ICell = GetCell(0, 0)
                If cell.CellType = CellType.Numeric Then Return cell.NumericCellValue
                Return cell.ToString()
            End Get
            Set(ByVal value As Object)
                Dim values As Array = TryCast(value, Array)
                For r As Integer = 0 To RowCount - 1
                    For c As Integer = 0 To ColumnCount - 1
                        Dim v As Object = If(values Is Nothing, value, values.GetValue(r, c))
                        Dim text As String = Convert.ToString(v)
                        If IsNumeric(text) Then
                            GetCell(r, c).SetCellValue(CDbl(text))
                        Else
                            GetCell(r, c).SetCellValue(text)
                        End If
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property Borders(ByVal index As XlBordersIndex) As Border
            Get
                Return New Border(Me, index)
            End Get
        End Property

        ''' <summary>Sets one border line style on the cells of this range that lie on the edge.</summary>
        Friend Sub SetBorder(ByVal index As XlBordersIndex, ByVal style As BorderStyle)
            For r As Integer = 0 To RowCount - 1
                For c As Integer = 0 To ColumnCount - 1
                    Dim side As String = Nothing
                    Select Case index
                        Case XlBordersIndex.xlEdgeTop : If r = 0 Then side = "Top"
                        Case XlBordersIndex.xlEdgeBottom : If r = RowCount - 1 Then side = "Bottom"
                        Case XlBordersIndex.xlEdgeLeft : If c = 0 Then side = "Left"
                        Case XlBordersIndex.xlEdgeRight : If c = ColumnCount - 1 Then side = "Right"
                        Case XlBordersIndex.xlInsideHorizontal : If r > 0 Then side = "Top"
                        Case XlBordersIndex.xlInsideVertical : If c > 0 Then side = "Left"
                    End Select
                    If side Is Nothing Then Continue For
                    Dim cell As ICell = GetCell(r, c)
                    ' One new style for each old style, side and line, as a workbook holds few styles.
                    Dim key As String = cell.CellStyle.Index & side & style
                    Dim cs As ICellStyle = Nothing
                    If Not sheet.Owner.BorderStyles.TryGetValue(key, cs) Then
                        cs = sheet.Owner.Book.CreateCellStyle()
                        cs.CloneStyleFrom(cell.CellStyle)
                        Select Case side
                            Case "Top" : cs.BorderTop = style
                            Case "Bottom" : cs.BorderBottom = style
                            Case "Left" : cs.BorderLeft = style
                            Case "Right" : cs.BorderRight = style
                        End Select
                        sheet.Owner.BorderStyles(key) = cs
                    End If
                    cell.CellStyle = cs
                Next
            Next
        End Sub
    End Class

    Public Class Border
        Private ReadOnly range As Range
        Private ReadOnly index As XlBordersIndex
        Private i_LineStyle As XlLineStyle = XlLineStyle.xlContinuous
        Private i_Weight As XlBorderWeight = XlBorderWeight.xlThin

        Friend Sub New(ByVal range As Range, ByVal index As XlBordersIndex)
            Me.range = range
            Me.index = index
        End Sub

        Public Property LineStyle As XlLineStyle
            Get
                Return i_LineStyle
            End Get
            Set(ByVal value As XlLineStyle)
                i_LineStyle = value
                Apply()
            End Set
        End Property

        Public Property Weight As XlBorderWeight
            Get
                Return i_Weight
            End Get
            Set(ByVal value As XlBorderWeight)
                i_Weight = value
                Apply()
            End Set
        End Property

        ''' <summary>An OLE colour; the borders are drawn in the automatic (black) colour.</summary>
        Public Property Color As Integer

        Private Sub Apply()
            Dim style As BorderStyle
            If i_LineStyle = XlLineStyle.xlLineStyleNone Then
                style = BorderStyle.None
            ElseIf i_Weight = XlBorderWeight.xlMedium Then
                style = BorderStyle.Medium
            ElseIf i_Weight = XlBorderWeight.xlThick Then
                style = BorderStyle.Thick
            ElseIf i_Weight = XlBorderWeight.xlHairline Then
                style = BorderStyle.Hair
            Else
                style = BorderStyle.Thin
            End If
            range.SetBorder(index, style)
        End Sub
    End Class
End Namespace
