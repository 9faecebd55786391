' Prepares the form's input grids, default arrays and option buttons when it loads. Grid rows and
' columns are sized first. The two 3-by-3 jagged arrays and the frequency and temperature vectors
' are then sized to match the counts of 3, and the temperature limits are chosen from
' GlobVar_frm02.iUNITS. GlobVar_frm04_1.iANATYPE decides whether txtVMatAMPTUW is enabled, so both
' globals must be set before the form loads.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgVMatAMPTEStar.Cursor = Cursors.Arrow
        ' Rows are added before their heights are set, because Rows(0) through Rows(4) exist only
        ' after this call.
        dgVMatAMPTEStar.Rows.Add(5)
        dgVMatAMPTEStar.Columns(0).Width = 100
        dgVMatAMPTEStar.Columns(1).Width = 100
        dgVMatAMPTEStar.Columns(2).Width = 100
        dgVMatAMPTEStar.Columns(3).Width = 100

        dgVMatAMPTEStar.Rows(0).Height = 25
        dgVMatAMPTEStar.Rows(1).Height = 25
        dgVMatAMPTEStar.Rows(2).Height = 25
        dgVMatAMPTEStar.Rows(3).Height = 25
        dgVMatAMPTEStar.Rows(4).Height = 25

        dgVMatAMPTPhaseDamp.Rows.Add(5)
        dgVMatAMPTPhaseDamp.Rows(0).Height = 25
        dgVMatAMPTPhaseDamp.Rows(1).Height = 25
        dgVMatAMPTPhaseDamp.Rows(2).Height = 25
        dgVMatAMPTPhaseDamp.Rows(3).Height = 25
        dgVMatAMPTPhaseDamp.Rows(4).Height = 25
        dgVMatAMPTPhaseDamp.Columns(0).Width = 100
        dgVMatAMPTPhaseDamp.Columns(1).Width = 100
        dgVMatAMPTPhaseDamp.Columns(2).Width = 100
        dgVMatAMPTPhaseDamp.Columns(3).Width = 100

        ' This grid gets its four columns in code, so they must exist before Rows.Add and the
        ' width settings below.
        dgVMatAMPTFreqPoiss.Columns.Add("Col1", "col1")
        dgVMatAMPTFreqPoiss.Columns.Add("Col2", "col2")
        dgVMatAMPTFreqPoiss.Columns.Add("Col3", "col3")
        dgVMatAMPTFreqPoiss.Columns.Add("Col4", "col4")
        dgVMatAMPTFreqPoiss.Rows.Add(2)
        dgVMatAMPTFreqPoiss.Columns(0).Width = 125
        dgVMatAMPTFreqPoiss.Columns(1).Width = 50
        dgVMatAMPTFreqPoiss.Columns(2).Width = 50
        dgVMatAMPTFreqPoiss.Columns(3).Width = 50
        dgVMatAMPTFreqPoiss.Columns(0).ReadOnly = True
        dgVMatAMPTFreqPoiss.Rows(0).Height = 25
        dgVMatAMPTFreqPoiss.Rows(1).Height = 25
        dgVMatAMPTFreqPoiss.Width = 278
        dgVMatAMPTFreqPoiss.Height = 53

        i_vmatampt_estarnotemp = 3
        i_vmatampt_estarnofreq = 3

        ' Each jagged array is 3 by 3 to match the counts of 3 set just above, so index 3 would be
        ' out of range.
        d_vmatampt_estar = New Double(2)() {}
        d_vmatampt_estar(0) = New Double(2) {}
        d_vmatampt_estar(1) = New Double(2) {}
        d_vmatampt_estar(2) = New Double(2) {}
        d_vmatampt_phasedamp = New Double(2)() {}
        d_vmatampt_phasedamp(0) = New Double(2) {}
        d_vmatampt_phasedamp(1) = New Double(2) {}
        d_vmatampt_phasedamp(2) = New Double(2) {}

        ReDim d_vmatampt_estarfreq(2)
        ' The temperature vector is resized but left at zeros, while the frequency vector gets
        ' defaults below.
        ReDim d_vmatampt_estartemp(2)

        d_vmatampt_estarfreq(0) = 0.1
        d_vmatampt_estarfreq(1) = 0.5
        d_vmatampt_estarfreq(2) = 1.0

        cbbVMatAMPTEstarNoTemp.SelectedIndex = 0
        cbbVMatAMPTEstarNoFreq.SelectedIndex = 0

        ' Any iUNITS other than 0 or 1 leaves both limits unchanged. The two pairs agree under
        ' Fahrenheit-to-Celsius conversion, e.g. (167 − 32) × 5/9 = 75.
        If GlobVar_frm02.iUNITS = 0 Then
            d_vmatampt_estarmintemp = -13.0
            d_vmatampt_estarmaxtemp = 167.0
        ElseIf GlobVar_frm02.iUNITS = 1 Then
            d_vmatampt_estarmintemp = -25.0
            d_vmatampt_estarmaxtemp = 75.0
        End If


        If GlobVar_frm04_1.iANATYPE = 0 Then
            txtVMatAMPTUW.Enabled = False
            lblVMatAMPTUWu.Enabled = False
            txtVMatAMPTUW.Text = ""
        Else
            txtVMatAMPTUW.Enabled = True
            lblVMatAMPTUWu.Enabled = True
            txtVMatAMPTUW.Text = ""
        End If

        rbVMatAMPTTest.Checked = True


        ' Clearing each option first makes the final True assignment a real change, so any
        ' CheckedChanged handler runs even if that button was already checked.
        rbVMatAMPTConstDamp.Checked = False
        rbVMatAMPTPhaseDamp.Checked = False
        rbVMatAMPTConstDamp.Checked = True

        rbVMatAMPTConstPoiss.Checked = False
        rbVMatAMPTModelPoiss.Checked = False
        rbVMatAMPTFreqPoiss.Checked = False
        rbVMatAMPTConstPoiss.Checked = True
        dgVMATAMPTFitPara.Rows.Add(4)

    End Sub

End Class
