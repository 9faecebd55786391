<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm01NEW
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblVerInput As System.Windows.Forms.Label

    Friend WithEvents tvProInfo As System.Windows.Forms.Panel
    Friend WithEvents lblProUnits As System.Windows.Forms.Label
    Friend WithEvents lblOutStart As System.Windows.Forms.Label
    Friend WithEvents lblSaveInputxl As System.Windows.Forms.Label
    Friend WithEvents lblSaveInput As System.Windows.Forms.Label
    Friend WithEvents tvAnalysis As System.Windows.Forms.Panel
    Friend WithEvents lblAnaStatus As System.Windows.Forms.Label
    Friend WithEvents lblGenOutput As System.Windows.Forms.Label
    Friend WithEvents lblGenOutFiles As System.Windows.Forms.Label
    Friend WithEvents tvProject As System.Windows.Forms.TreeView
    Friend WithEvents imSignal As System.Windows.Forms.ImageList

    Friend WithEvents tvRunAnalysis As System.Windows.Forms.Panel
    Friend WithEvents btnRunAnalysis As System.Windows.Forms.Button
    Friend WithEvents btnCancelAnalysis As System.Windows.Forms.Button

    Friend WithEvents staMain As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stastrip As System.Windows.Forms.StatusStrip

    Friend WithEvents pbNewImage As System.Windows.Forms.PictureBox
    Friend WithEvents tvResults As System.Windows.Forms.TreeView
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tvInput As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ClesrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblAnaComplete As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents msMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitConv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLUnitConv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStUnitConv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSpUnitConv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFUnitConv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgwCheck As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgwExcelInput As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgwFileOpenUpdate As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgwLoadMatFile As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgwOpen As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgwRun3DMove As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgwWriteDyxlsStress As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgwWriteStaticXLsOut As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgw3DMovetxtFile As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents bgw3DMoveWin As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents mnuHelpT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pgbVerifyInput As H4xCode.GaugeThisBar
    Friend WithEvents pgbSaveInput As H4xCode.GaugeThisBar
    Friend WithEvents pgbGenOutFiles As H4xCode.GaugeThisBar
    Friend WithEvents pgbSaveInputxl As H4xCode.GaugeThisBar
    Friend WithEvents pbVerLine As System.Windows.Forms.PictureBox
    Friend WithEvents pbHorLine As System.Windows.Forms.PictureBox
    Friend WithEvents dgProInfo As System.Windows.Forms.DataGridView
    Friend WithEvents dgcParameter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserForumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
End Class
