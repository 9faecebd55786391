' Small dialog that asks how many rows to add to the dgResDynamicIndi grid on
' frm13ResPointsDynamic, adds them, then calls that form's AddRows method. Invalid input leaves
' the dialog open and changes nothing.
Imports NPOI
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports CarlosAg.ExcelXmlWriter

Public Class frmAddRows
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OrElse short-circuits, so CDbl and CInt run only on numeric text within the Integer
        ' range; CInt rounds, so "2.6" adds 3 rows while "0.4" rounds to 0 and is rejected.
        If Not IsNumeric(txtAddRows.Text) OrElse Math.Abs(CDbl(txtAddRows.Text)) > Integer.MaxValue OrElse CInt(txtAddRows.Text) < 1 Then
            Exit Sub
        End If
        frm13ResPointsDynamic.dgResDynamicIndi.Rows.Add(CInt(txtAddRows.Text))
        ' AddRows runs after the new rows already exist in the grid.
        frm13ResPointsDynamic.AddRows()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtAddRows_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddRows.TextChanged

    End Sub

    Private Sub frmAddRows_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFonts()
    End Sub
    Sub SetFonts()
        With Me

            .Font = New Font(CGetFonts.FntFC.Families(1), 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Label1.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .txtAddRows.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .btnCancel.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .btnOK.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        End With
    End Sub

End Class
