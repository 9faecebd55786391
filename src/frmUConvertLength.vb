' Shows a fixed table of length conversion factors between metres, inches and feet in a top-most
' window. Load fills the grid with three rows of preset text values and sizes it. It then sets the
' shared flag iUCLENGTH to 1 and applies fonts through SetFonts. Closing the form, whether through
' btOK or any other way, resets the flag to 0.
Imports CarlosAg.ExcelXmlWriter
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Public Class frmUConvertLength
    Private Sub frmUConvertLength_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Resetting the flag here rather than in btOK_Click covers every way the window can close,
        ' so iUCLENGTH holds 1 only between Load and close.
        iUCLENGTH = 0
    End Sub
    Private Sub frmUConvertLength_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.TopMost = True
        ' Items are addressed as (column, row): column 0 holds the unit name, and row r, column c
        ' gives how many of the c-th unit make one of row r's unit, e.g. row 0, column 2 reads 1 m
        ' = 39.370 inch.
        Me.dgUNITLENGTH.Rows.Add(3)
        Me.dgUNITLENGTH.AllowUserToAddRows = False
        Me.dgUNITLENGTH.Item(0, 0).Value = "m"
        Me.dgUNITLENGTH.Item(0, 1).Value = "inch"
        Me.dgUNITLENGTH.Item(0, 2).Value = "foot"
        ' The factors are stored as preformatted strings, so the grid only displays them and
        ' nothing is computed from them.
        Me.dgUNITLENGTH.Item(1, 0).Value = "1.000"
        Me.dgUNITLENGTH.Item(2, 0).Value = "39.370"
        Me.dgUNITLENGTH.Item(3, 0).Value = "3.281"
        Me.dgUNITLENGTH.Item(1, 1).Value = "0.025"
        Me.dgUNITLENGTH.Item(2, 1).Value = "1.000"
        Me.dgUNITLENGTH.Item(3, 1).Value = "0.0833"
        Me.dgUNITLENGTH.Item(1, 2).Value = "0.305"
        Me.dgUNITLENGTH.Item(2, 2).Value = "12.000"
        Me.dgUNITLENGTH.Item(3, 2).Value = "1.000"

        ' Three rows at 22 pixels take 66, and the 92-pixel grid height leaves 26 for the header
        ' and borders, so a change in row count needs both numbers adjusted.
        For iR As Integer = 0 To 2
            Me.dgUNITLENGTH.Rows(iR).Height = 22
        Next
        dgUNITLENGTH.Height = 92
        iUCLENGTH = 1

        SetFonts()
    End Sub
    Sub SetFonts()
        ' FntFC.Families(1) is the second family, so FntFC must hold at least two families before
        ' this runs; the form uses 8.25 point and the grid, columns and btOK use 9 point.
        Me.Font = New Font(FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Column1.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Column2.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Column3.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Column4.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        dgUNITLENGTH.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUNITLENGTH.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUNITLENGTH.ColumnHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUNITLENGTH.RowsDefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUNITLENGTH.RowTemplate.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        btOK.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
    Private Sub btOK_Click(sender As System.Object, e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
End Class
