''' <summary>
''' Shows a fixed, read-only force conversion table between kN, ton, lb and kg in a grid, and
''' records in the shared iUCFORCE flag whether the form is open. Load fills the grid, applies fonts
''' through SetFonts and then sets the flag to 1, and closing the form resets it to 0. Each row
''' names a source unit in column 0, and columns 1 to 4 give how many kN, ton, lb and kg equal one
''' of that unit.
''' </summary>
Public Class frmUConvertForce

    Private Sub frmUConvertForce_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Clearing the flag on any close, whether by the OK button or the window frame, marks the
        ' form as no longer open.
        iUCFORCE = 0
    End Sub

    Private Sub frmUConvertForce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim a As Integer
        ' Keeps the table above other windows so it stays visible while values are typed
        ' elsewhere.
        MyBase.TopMost = True

        ' Adds four rows, one per unit, before any cell is addressed, because indexing a missing
        ' row would throw.
        dgUNITFORCE.Rows.Add(4)
        ' Removes the blank new-row line so that only the four unit rows are shown.
        dgUNITFORCE.AllowUserToAddRows = False
        dgUNITFORCE(0, 0).Value = "kN"
        dgUNITFORCE(0, 1).Value = "ton"
        dgUNITFORCE(0, 2).Value = "lb"
        dgUNITFORCE(0, 3).Value = "kg"

        ' The values are display text rounded to about three decimals; for example, row 0 reads as
        ' 1 kN being 224.809 lb.
        dgUNITFORCE(1, 0).Value = "1.000"
        dgUNITFORCE(2, 0).Value = "0.102"
        dgUNITFORCE(3, 0).Value = "224.809"
        dgUNITFORCE(4, 0).Value = "101.972"

        ' 1 ton equals 9.807 kN, and the 1000.000 kg in column 4 confirms these are metric tonnes.
        dgUNITFORCE(1, 1).Value = "9.807"
        dgUNITFORCE(2, 1).Value = "1.000"
        dgUNITFORCE(3, 1).Value = "2204.623"
        dgUNITFORCE(4, 1).Value = "1000.000"

        dgUNITFORCE(1, 2).Value = "0.004"
        dgUNITFORCE(2, 2).Value = "0.0005"
        dgUNITFORCE(3, 2).Value = "1.000"
        dgUNITFORCE(4, 2).Value = "0.454"

        dgUNITFORCE(1, 3).Value = "0.010"
        dgUNITFORCE(2, 3).Value = "0.001"
        dgUNITFORCE(3, 3).Value = "2.205"
        dgUNITFORCE(4, 3).Value = "1.000"

        For a = 0 To 3
            dgUNITFORCE.Rows(a).Height = 22
        Next

        ' Four rows at 22 pixels use 88 pixels, leaving 26 for the rest of the grid.
        dgUNITFORCE.Height = 114

        SetFonts()
        ' The flag is set only after the grid and fonts are ready.
        iUCFORCE = 1
    End Sub
    Public Sub SetFonts()
        ' Uses the second family of the FntFC collection, so that collection needs at least two
        ' families loaded before this runs.
        Me.Font = New System.Drawing.Font(FntFC.Families(1), 8.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgtcUNITkN.DefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgtcUNITlbf.DefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgtcUNITtons.DefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.DefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column2.DefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' The font is set on the grid, its styles and its row template so that cells render alike
        ' whichever style takes precedence.
        dgUNITFORCE.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgUNITFORCE.DefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgUNITFORCE.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgUNITFORCE.RowsDefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgUNITFORCE.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        btOK.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Closing raises FormClosed, which clears iUCFORCE.
        Me.Close()
    End Sub
End Class
