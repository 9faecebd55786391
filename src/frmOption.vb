''' <summary>
''' Lets the user choose 50, 75 or 100 percent for the shared value i3DMOVEOPT while frm01NEW and
''' its four tree views are disabled. Load preselects the combo entry that matches the current
''' value, the change handler turns the chosen index into i_percentage, and OK writes that back,
''' re-enables frm01NEW and closes.
''' </summary>
Public Class frmOption

    ''' <summary>
    ''' Pending percentage. It stays 0 until an index is selected, so if i3DMOVEOPT held none of 50,
    ''' 75 or 100, pressing OK would store 0.
    ''' </summary>
    Dim i_percentage As Integer = 0
    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        frm01NEW.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False


        Me.BringToFront()
        ' Setting SelectedIndex raises SelectedIndexChanged, which fills i_percentage. For
        ' example, a current value of 75 selects index 1, and the handler sets i_percentage to 75.
        If i3DMOVEOPT = 50 Then
            ComboBox1.SelectedIndex = 0
        ElseIf i3DMOVEOPT = 75 Then
            ComboBox1.SelectedIndex = 1
        ElseIf i3DMOVEOPT = 100 Then
            ComboBox1.SelectedIndex = 2
        End If

        SetFonts()
    End Sub
    Public Sub SetFonts()
        Me.Font = New System.Drawing.Font(FntFC.Families(1), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RichTextBox1.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboBox1.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True

        ' The pending choice reaches the shared setting only here, on OK.
        i3DMOVEOPT = i_percentage
        frm01NEW.Enabled = True
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The index order must match the mapping in Load: indexes 0, 1 and 2 give 50, 75 and 100.
        If ComboBox1.SelectedIndex = 0 Then
            i_percentage = 50
        ElseIf ComboBox1.SelectedIndex = 1 Then
            i_percentage = 75
        ElseIf ComboBox1.SelectedIndex = 2 Then
            i_percentage = 100
        End If
    End Sub
End Class
