''' <summary>
''' Dialog that reads a row count from txtAddRows and, on OK, appends that many rows to
''' dgResStaticIndi on the default instance of frm12ResPointsStatic, then calls that form's AddRows
''' and closes. Cancel closes without changing the grid. On load, the fonts of the form and its
''' controls are rebuilt from CGetFonts.FntFC.
''' </summary>
Public Class frmAddRowsSta

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Empty, non-numeric, out-of-range or below-one input is refused, as in frmAddRows. CInt
        ' rounds halves to even, so "2.5" adds 2 rows. The rows are in the grid before AddRows runs.
        If Not IsNumeric(txtAddRows.Text) OrElse Math.Abs(CDbl(txtAddRows.Text)) > Integer.MaxValue OrElse CInt(txtAddRows.Text) < 1 Then
            MessageBox.Show("Enter a whole number of rows greater than zero.")
            Return
        End If
        ' Rows.Add with an integer appends that many blank rows in one call. My.Forms targets the
        ' default instance, so a separately created copy of that form would not be changed.
        CType(My.Forms.frm12ResPointsStatic.dgResStaticIndi, System.Windows.Forms.DataGridView).Rows.Add(CInt(txtAddRows.Text))
        My.Forms.frm12ResPointsStatic.AddRows()
        Me.Close()
    End Sub

    Private Sub frmAddRowsSta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFonts()
    End Sub

#Region "Subs"
    Sub SetFonts()
        ' Families(1) is the collection's second family, so it must hold at least two. The form
        ' gets 8.25 points and each listed control 9.
        Me.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtAddRows.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
#End Region
End Class
