''' <summary>
''' Displays a form tied to three Poisson equation buttons on frm10AspMat. Load disables those
''' buttons and sets iPOISSMODELHELP to 1, and closing re-enables them and resets the flag to 0. The
''' flag and the buttons' disabled state therefore track whether this form is open.
''' </summary>
Public Class frmPOISSMODEL

    Private Sub frmPOISSMODEL_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frm10AspMat.btnLMatModelPoissEqn.Enabled = True
        frm10AspMat.btnVMatDTModelPoissEqn.Enabled = True
        frm10AspMat.btnVMatWMPoissModelEqn.Enabled = True
        ' Handling FormClosing rather than a button click means the reset happens however the
        ' window is closed.
        iPOISSMODELHELP = 0
    End Sub

    Private Sub frmPOISSMODEL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BringToFront()
        frm10AspMat.btnLMatModelPoissEqn.Enabled = False
        frm10AspMat.btnVMatDTModelPoissEqn.Enabled = False
        frm10AspMat.btnVMatWMPoissModelEqn.Enabled = False

        SetFonts()
        iPOISSMODELHELP = 1
    End Sub
    Public Sub SetFonts()
        ' Sizes are in points: 8.25 for the form default and 9 for each label and the text box.
        Me.Font = New System.Drawing.Font(FntFC.Families(1), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        Label1.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblVMAT1MODELPOISS.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RichTextBox1.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblVMAT1MODELPOISSEac.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
