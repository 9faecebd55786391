Imports ThreeDMove.ModuleEnums
Imports ThreeDMove.frmAdjustIso_Dyna
Imports MathLibrary
Imports ThreeDMove.clsGenInput
Imports ThreeDMove.mod3DInputs
Imports ThreeDMove.Loading_Initial_Data_for_Output_Window
Imports ThreeDMove.CommandButtonsFrm3DMove
Imports ThreeDMove.mod3DMoveAnalysEquation
Imports BackgroundWorkerEx.TeamAgile.Threading
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HPSF
Imports System
Imports System.Math
Imports System.Security
Imports System.Windows
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Resources
Imports ThreeDMove.mod3DMoveGeneralOutput
Imports ThreeDMove.Globule

Partial Public Class frm01NEW

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This runs on every change of Enabled, in both directions.
    ''' </summary>
    Private Sub frm01NEW_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        'when the form is disabled display the 3DMove window is disabled condition
        If Me.Enabled = False Then
            'change the colors of the form to simulate the disabled condition
            Me.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.White)
            ' Child controls with no colour of their own take the form's ForeColor.
            Me.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            Me.msMenu.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Me.msMenu.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            ' Only this branch sets the tree line colour; the other branch leaves it unchanged.
            Me.tvInput.LineColor = Color.Black
        Else
            'change the colors of the form to simulate the enabled condition
            Me.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.White)
            Me.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            Me.msMenu.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Me.msMenu.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
        End If
    End Sub

    '*********************************************
    'This sub sets the fonts and sizes of the 3DMove form
    Private Sub SetFonts()

        'Sets the form fonts
        Me.Font = New Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Every control here except the two command buttons reads family index 1, and the form
        ' font above reads it first, so the collection must hold at least two families or the
        ' first assignment throws and no font is set.
        Me.tvProject.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tvInput.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tvAnalysis.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tvProInfo.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tvRunAnalysis.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tvResults.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' Item(0) requires the project tree to already have a root node, or this line throws.
        Me.tvProject.Nodes.Item(0).NodeFont = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The analysis status label is the only label drawn bold.
        Me.lblAnaStatus.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerInput.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveInput.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveInputxl.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenOutput.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenOutFiles.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutStart.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The two command buttons are the only controls using family index 0, at 16 pt bold, which
        ' is about 21 px at 96 DPI.
        Me.btnRunAnalysis.Font = New Font(CGetFonts.FntFC.Families(0), 16.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelAnalysis.Font = New Font(CGetFonts.FntFC.Families(0), 16.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' Items on the menu and status strip take their strip's font unless they have their own,
        ' which the status label has from the next lines.
        Me.msMenu.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.stastrip.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.staMain.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The grid uses 9 pt rather than the 9.75 pt of the trees and labels.
        Me.dgProInfo.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Column headers use their own style, so they need their own font besides the data cells.
        Me.dgProInfo.ColumnHeadersDefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Column, row and template styles can override the grid default, so every level is set to
        ' the same 9 pt font and the cell font is the same whichever level wins.
        Me.dgProInfo.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgProInfo.RowsDefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The row template only affects rows added after this line, so rows already in the grid
        ' keep their earlier style.
        Me.dgProInfo.RowTemplate.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgcParameter.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgcValue.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    End Sub

End Class
