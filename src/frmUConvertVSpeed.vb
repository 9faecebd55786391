' Shows a small always-on-top reference grid of speed conversion factors between km/h, mph and
' m/s, and lets the user close it with OK. The shared iUCVSPEED is set to 1 when the form loads
' and back to 0 when it closes, so it tracks whether the window is up. SetFonts restyles the form
' and grid from a shared font collection.
Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms

Public Class frmUConvertVSpeed

    Private Sub frmUConvertVSpeed_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        iUCVSPEED = 0
    End Sub

    Private Sub frmUConvertVSpeed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        ' Three rows are added before user row-adding is switched off. Switching it off removes
        ' the blank new-row line, so only the three unit rows remain.
        Me.dgUNITSPEED.Rows.Add(3)
        Me.dgUNITSPEED.AllowUserToAddRows = False
        ' Item takes column then row. Column 0 holds the unit names, and columns 1 to 3 hold one
        ' unit of the row's name expressed in km/h, mph and m/s. For example, row mph, column 1
        ' reads 1.609.
        Me.dgUNITSPEED.Item(0, 0).Value = "km/h"
        Me.dgUNITSPEED.Item(0, 1).Value = "mph"
        Me.dgUNITSPEED.Item(0, 2).Value = "m/s"
        Me.dgUNITSPEED.Item(1, 0).Value = "1.000"
        Me.dgUNITSPEED.Item(2, 0).Value = "0.621"
        Me.dgUNITSPEED.Item(3, 0).Value = "0.278"
        Me.dgUNITSPEED.Item(1, 1).Value = "1.609"
        Me.dgUNITSPEED.Item(2, 1).Value = "1.000"
        Me.dgUNITSPEED.Item(3, 1).Value = "0.447"
        Me.dgUNITSPEED.Item(1, 2).Value = "3.600"
        Me.dgUNITSPEED.Item(2, 2).Value = "2.237"
        Me.dgUNITSPEED.Item(3, 2).Value = "1.000"

        ' The fixed row height of 22 and the grid height of 92 are set together so the three rows
        ' fit without a scrollbar. Changing one means changing the other.
        For iCntr As Integer = 0 To 2
            Me.dgUNITSPEED.Rows(iCntr).Height = 22
        Next

        Me.dgUNITSPEED.Height = 92

        iUCVSPEED = 1
    End Sub
    ''' <summary>
    ''' Uses the second family in CGetFonts.FntFC, so that collection must hold at least two
    ''' families. The form uses 8.25 pt and the grid and button use 9 pt.
    ''' </summary>
    Public Sub SetFonts()
        Me.Font = New Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgtcUNITkN.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgtcUNITtons.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgtcUNITlbf.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgUNITSPEED.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgUNITSPEED.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgUNITSPEED.ColumnHeadersDefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgUNITSPEED.RowsDefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgUNITSPEED.RowTemplate.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btOK.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
    Private Sub btOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
End Class
