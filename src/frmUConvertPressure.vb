''' <summary>
''' Shows kPa and psi conversion factors in a two-row grid inside a top-most window, laid out like
''' the length window. Load fills the grid with preset text values and sizes it. It then applies
''' fonts through SetFonts and only after that sets the shared flag iUCPRESSURE to 1. The FormClosed
''' handler resets the flag to 0 whichever way the form closes, including through btOK. Each cell at
''' column c, row r gives how many of the c-th unit equal one of row r's unit, so row 1 reads 1 psi
''' = 6.895 kPa.
''' </summary>
Public Class frmUConvertPressure
    Private Sub frmUConvertPressure_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        iUCPRESSURE = 0
    End Sub
    Private Sub frmUConvertPressure_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    Private Sub frmUConvertPressure_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.TopMost = True
        Me.dgUNITPRSSURE.Rows.Add(2)
        Me.dgUNITPRSSURE.AllowUserToAddRows = False
        Me.dgUNITPRSSURE.Item(0, 0).Value = "kPa"
        Me.dgUNITPRSSURE.Item(0, 1).Value = "psi"
        Me.dgUNITPRSSURE.Item(1, 0).Value = "1.000"
        Me.dgUNITPRSSURE.Item(2, 0).Value = "0.145"
        Me.dgUNITPRSSURE.Item(1, 1).Value = "6.895"
        Me.dgUNITPRSSURE.Item(2, 1).Value = "1.000"

        For iR As Integer = 0 To 1
            Me.dgUNITPRSSURE.Rows(iR).Height = 22
        Next
        ' Two 22-pixel rows make 44, leaving 26 of the 70-pixel height for the header and borders,
        ' the same allowance as the length grid.
        dgUNITPRSSURE.Height = 70

        SetFonts()
        iUCPRESSURE = 1
    End Sub
    Sub SetFonts()
        ' The form itself uses 8.25 point, while the grid, its columns and btOK use 9 point, all
        ' from the second family in FntFC.
        Me.Font = New Font(FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        dgtcUNITkN.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgtcUNITtons.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Column1.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        dgUNITPRSSURE.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUNITPRSSURE.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUNITPRSSURE.ColumnHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUNITPRSSURE.RowsDefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUNITPRSSURE.RowTemplate.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        btOK.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
    Private Sub btOK_Click(sender As System.Object, e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
End Class
