' Collects an axle name and three non-negative lengths (L1, L2, S1), checks them as they are
' typed, and on OK commits them with the staged tire and load selections into shared global state.
' Load closes frm07_1Userdataload, disables frm01NEW and its tree views, sets the unit codes and
' labels, and shows the staged ("c"-suffixed) tire values. The TextChanged handlers keep the flag
' array a in step, and OK is enabled only when its four slots add up to 4. OK promotes staged
' values to committed ones, has FunWriteLoadFile.InterReadVar convert the interpolation files,
' sizes the Fourier grid, clears the done flags of the other sections and re-enables frm01NEW.
' Cancel commits nothing and sets done flags for the case that is already committed, while
' Previous hands control back to frm07_1Userdataload.
Imports TabControlC
Imports System.Runtime.InteropServices
Public Class frm07_2Userdataload
    ''' <summary>
    ''' Set in Load to "in" or "m" and copied into the three unit labels. It stays empty if iUNITS
    ''' is neither 0 nor 1.
    ''' </summary>
    Dim s_lengthunit As String = ""
    ''' <summary>
    ''' Four validity flags, indices 0 to 3. Slot 0 is set to 1 in Load, and slots 1, 2 and 3 track
    ''' L1, L2 and S1. The axle name has no slot, so an empty name does not block OK.
    ''' </summary>
    Dim a(3) As Integer
    Dim d_Forurierarea_Length As Double = 0 'Fourier Width
    ''' <summary>
    ''' Overwritten in btnOK_Click by NoofFourierAreaDiv before it is read.
    ''' </summary>
    Dim i_NoofFourierDiv As Integer = 513 'Number of Fourier Divisions
    ''' <summary>
    ''' Grid step chosen in btnOK_Click. Both choices are the same 5 mm: 0.005 m, or 5 / 25.4 =
    ''' 0.19685 in.
    ''' </summary>
    Dim d_LoadDx As Double = 0

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' A committed case number that differs from the staged one means the load case changed.
        ' The counters and done flags of forms 12 to 14 are then reset, and input tree nodes 1 and
        ' 2 go back to image 0.
        If (GlobVar_frm04.iLCASENO <> GlobVar_frm04.iLCASENOc) Then
            GlobVar_frm12.iFRM12DONE = 0
            GlobVar_frm12.iFRM12NOOFLOAD = 0 'This was included on 4-20-2011
            GlobVar_frm13.iFRM13DONE = 0
            GlobVar_frm13.iFRM13NOOFLOAD = 0
            GlobVar_frm14.iFRM14DONE = 0
            GlobVar_frm14.iFRM14NOOFLOAD = 0
            'Added the following lines: 09-27-2013
            frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(1).ImageIndex = 0
            frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(2).ImageIndex = 0

        End If
        ' This must follow the comparison above. If the staged case were committed first, the two
        ' numbers would always match and the reset would never run.
        GlobVar_frm04.sLCASE = GlobVar_frm04.sLCASEc : GlobVar_frm04.iLCASENO = GlobVar_frm04.iLCASENOc

        ' The image offsets are zeroed here, so they add nothing to the load-area width and length
        ' computed below.
        GlobVar_frm12.dimageXC = 0.0#
        GlobVar_frm12.dimageYC = 0.0#
        GlobVar_frm12.dimageXE = 0.0#
        GlobVar_frm12.dimageYE = 0.0#

        GlobVar_frm13.iwidth = 0.0#
        GlobVar_frm13.ilength = 0.0#

        ' Only a truly empty name gets the default. Text made only of spaces is kept as typed.
        If (txtAXLENAME.Text = String.Empty) Then
            GlobVar_frm07_2.sAXLENAME = "Axle 1"
        Else
            GlobVar_frm07_2.sAXLENAME = txtAXLENAME.Text
        End If

        ' Any other unit code leaves d_LoadDx unchanged. NoofFourierAreaDiv divides by this value.
        If (GlobVar_frm02.iUNITS = 0) Then
            d_LoadDx = 0.1968503937007874
        ElseIf (GlobVar_frm02.iUNITS = 1) Then
            d_LoadDx = 0.005
        End If

        ' Set Global Varibles for section 7_2
        GlobVar_frm07_2.dUL1 = CDbl(txtL1.Text)
        ' CDbl throws on text that is not numeric. OK is only enabled after the TextChanged
        ' handlers have accepted all three boxes. These globals must be set before InterReadVar,
        ' which takes dUL1, dUL2 and dUS1 as arguments.
        GlobVar_frm07_2.dUL2 = CDbl(txtL2.Text)
        GlobVar_frm07_2.dUS1 = CDbl(txtS1.Text)
        ' The image copies of L1, L2 and S1 are kept separately from the section 7_2 copies, which
        ' InterReadVar receives.
        GlobVar_frm12.dimageL1 = CDbl(txtL1.Text)
        GlobVar_frm12.dimageL2 = CDbl(txtL2.Text)
        GlobVar_frm12.dimageS1 = CDbl(txtS1.Text)
        ' End Set Global Varibles for section 7_2

        ' Set Global Varibles for the section 7_1
        Dim d_LoadFactor1 As Double = 0.0 : Dim d_LoadFactor2 As Double = 0.0
        Dim s_interfilename1 As String = GlobVar_frm07_1.sINTERFILENAMEPATH1c
        Dim s_interfilename2 As String = GlobVar_frm07_1.sINTERFILENAMEPATH2c
        ' The same instance serves both branches. No file conversion happens if iLOADTYPEc is
        ' neither 0 nor 1.
        Dim frmLoadFile As New FunWriteLoadFile
        If (GlobVar_frm07_1.iLOADTYPEc = 0) Then
            ' With a single load file, the first path is passed twice with literal weights of 1.0.
            ' dLF1 and dLF2 are not updated in this branch and keep whatever values they held
            ' before.
            d_LoadFactor1 = 1.0 : d_LoadFactor2 = 1.0
            frmLoadFile.InterReadVar(s_interfilename1, s_interfilename1, 1.0, 1.0, GlobVar_frm07_1.dFRDc, GlobVar_frm07_1.dFRCc, GlobVar_frm07_1.dFBCc, GlobVar_frm02.iTFUNIT, GlobVar_frm02.iTLUNIT, GlobVar_frm07_2.dUL1, GlobVar_frm07_2.dUL2, GlobVar_frm07_2.dUS1, GlobVar_frm02.iUNITS)
        ElseIf (GlobVar_frm07_1.iLOADTYPEc = 1) Then
            ' These are linear interpolation weights between the minimum and maximum load files,
            ' and they always sum to 1. For example, min 20, max 30 and load 26 give LF1 = 0.4 and
            ' LF2 = 0.6. If max equals min, the Double division gives NaN or Infinity instead of
            ' raising.
            d_LoadFactor1 = (GlobVar_frm07_1.dTIREINTERMAXLOADc - GlobVar_frm07_1.dTIREINTERLOADc) / (GlobVar_frm07_1.dTIREINTERMAXLOADc - GlobVar_frm07_1.dTIREINTERMINLOADc)
            d_LoadFactor2 = (GlobVar_frm07_1.dTIREINTERLOADc - GlobVar_frm07_1.dTIREINTERMINLOADc) / (GlobVar_frm07_1.dTIREINTERMAXLOADc - GlobVar_frm07_1.dTIREINTERMINLOADc)
            ' The weights are stored so that later sections can reuse them without recomputing.
            GlobVar_frm07_2.dLF1 = d_LoadFactor1
            GlobVar_frm07_2.dLF2 = d_LoadFactor2
            'Below function just calculates and conver file to the units for the console
            frmLoadFile.InterReadVar(s_interfilename1, s_interfilename2, d_LoadFactor1, d_LoadFactor2, GlobVar_frm07_1.dFRDc, GlobVar_frm07_1.dFRCc, GlobVar_frm07_1.dFBCc, GlobVar_frm02.iTFUNIT, GlobVar_frm02.iTLUNIT, GlobVar_frm07_2.dUL1, GlobVar_frm07_2.dUL2, GlobVar_frm07_2.dUS1, GlobVar_frm02.iUNITS)

        End If

        ' End of Set Global Varibles for the section 7_1

        'SET Global Varibles for the section 4 
        GlobVar_frm04.dLOADAREAWIDTH = GlobVar_frm12.dimageYC + GlobVar_frm12.dimageYE + GlobVar_frm12.dimageS1
        ' With the image offsets zeroed, the width reduces to S1 and the length to L1 + L2. For
        ' example, L1 = 48 and L2 = 0 give a length of 48.
        GlobVar_frm04.dLOADAREALENGTH = GlobVar_frm07_2.dUL1 + GlobVar_frm07_2.dUL2 + GlobVar_frm12.dimageXC + GlobVar_frm12.dimageXE
        '10'7'2014
        'UPDATED BLOCK
        i_NoofFourierDiv = NoofFourierAreaDiv(GlobVar_frm04.dLOADAREALENGTH, d_LoadDx)
        ' Traced in US units with a length of 48: NoofFourierAreaDiv returns 1025, so the Fourier
        ' length is 1025 * 0.19685 = 201.77 in.
        d_Forurierarea_Length = i_NoofFourierDiv * d_LoadDx
        ' The same count is used in both directions, so the Fourier grid is square.
        GlobVar_frm04.iLOADNOOFDIVX = i_NoofFourierDiv ' Setting up the number of divisions in x direction 
        GlobVar_frm04.iLOADNOOFDIVY = i_NoofFourierDiv ' Setting up the number of divisions in y direction 

        ' This is the midpoint of the Fourier length and the load-area length. Continuing the
        ' example, (201.77 + 48) / 2 = 124.89 in.
        GlobVar_frm04.dLOADINGAREACENTER = (d_Forurierarea_Length + GlobVar_frm04.dLOADAREALENGTH) / 2 ' This is the center on which applied load will be placed 7
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER 'Not sure if this is already set for frm12 but including it here 7/9/2014

        'END UPDATED BLOCK
        'End of Set Global Varibles for the section 4

        ' Initialize Global Varibles for the section 7_1
        GlobVar_frm07_1.sTIRETYPE = GlobVar_frm07_1.sTIRETYPEc
        ' This is the only place where the staged selections from the previous form become the
        ' committed values. Cancel skips this block, so the committed values stay as they were.
        ' The dLOADFACTOR globals here are copied from their own staged copies, not from the
        ' weights computed above.
        GlobVar_frm07_1.sTIRETYPENO = GlobVar_frm07_1.sTIRETYPENOc
        GlobVar_frm07_1.sMEASDEVICE = GlobVar_frm07_1.sMEASDEVICEc
        GlobVar_frm07_1.sMEASDEVICESDUAL = GlobVar_frm07_1.sMEASDEVICESDUALc
        GlobVar_frm07_1.sTIREPRESSURE = GlobVar_frm07_1.sTIREPRESSUREc
        GlobVar_frm07_1.sTIREPRESSURENO = GlobVar_frm07_1.sTIREPRESSURENOc
        GlobVar_frm07_1.sTIRELOAD = GlobVar_frm07_1.sTIRELOADc
        GlobVar_frm07_1.sTIRELOADNO = GlobVar_frm07_1.sTIRELOADNOc
        GlobVar_frm07_1.sTIREINTERMINLOADNO = GlobVar_frm07_1.sTIREINTERMINLOADNOc
        GlobVar_frm07_1.sTIREINTERMAXLOADNO = GlobVar_frm07_1.sTIREINTERMAXLOADNOc
        GlobVar_frm07_1.sSPEED = GlobVar_frm07_1.sSPEEDc
        GlobVar_frm07_1.sSPEEDNO = GlobVar_frm07_1.sSPEEDNOc
        GlobVar_frm07_1.iTYPREFRIC = GlobVar_frm07_1.iTYPREFRICc
        GlobVar_frm07_1.dFRICCOEFF = GlobVar_frm07_1.dFRICCOEFFc
        GlobVar_frm07_1.dTIREINTERMINLOAD = GlobVar_frm07_1.dTIREINTERMINLOADc
        GlobVar_frm07_1.dTIREINTERMAXLOAD = GlobVar_frm07_1.dTIREINTERMAXLOADc
        GlobVar_frm07_1.dTIREINTERLOAD = GlobVar_frm07_1.dTIREINTERLOADc
        GlobVar_frm07_1.iLOADTYPE = GlobVar_frm07_1.iLOADTYPEc
        GlobVar_frm07_1.dLOADFACTOR1 = GlobVar_frm07_1.dLOADFACTOR1c
        GlobVar_frm07_1.dLOADFACTOR2 = GlobVar_frm07_1.dLOADFACTOR2c
        GlobVar_frm07_1.dFRD = GlobVar_frm07_1.dFRDc
        GlobVar_frm07_1.dFRC = GlobVar_frm07_1.dFRCc
        GlobVar_frm07_1.dFBC = GlobVar_frm07_1.dFBCc
        GlobVar_frm07_1.sDATABASENAME = GlobVar_frm07_1.sDATABASENAMEc
        GlobVar_frm07_1.sINTERFILENAMEPATH1 = GlobVar_frm07_1.sINTERFILENAMEPATH1c
        GlobVar_frm07_1.sINTERFILENAMEPATH2 = GlobVar_frm07_1.sINTERFILENAMEPATH2c
        GlobVar_frm07_1.sINTER_FILENAME1 = GlobVar_frm07_1.sINTER_FILENAME1c
        GlobVar_frm07_1.sINTER_FILENAME2 = GlobVar_frm07_1.sINTER_FILENAME2c
        ' End of the Initialize Global Varibles for the section 7_1

        GlobVar_frm07_2.iFRM07_2NOOFLOAD = GlobVar_frm07_2.iFRM07_2NOOFLOAD + 1 'This will make the program writes section 7 as many time as the user requests
        GlobVar_frm04.iFRMLOADSIGNAL = 1
        ' Input tree node 0's first child gets image 1, and the selection is cleared so that the
        ' same node can be clicked again.
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1 ' Set Tree Node Image to checkbox checked
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1
        frm01NEW.tvInput.SelectedNode = Nothing
        ' Setting Global Varibles for Other Sections
        GlobVar_frm05.iFRM05DONE = 0
        GlobVar_frm07.iFRM07DONE = 0
        GlobVar_frm07_2.iFRM07_2DONE = 1
        GlobVar_frm07_4.iFRM07_4DONE = 0
        GlobVar_frm07_06.iFRM07_06DONE = 0
        GlobVar_frm06.iFRM06DONE = 0
        ' End Setting Global Varibles for Other Sections
        GlobVar_frm04.iFRMLOADFINISH = 1

        ' This undoes the disabling done in Load. It must happen before btnRunAnalysis_enabled is
        ' called, which then works on an enabled main form.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing

        frm01NEW.btnRunAnalysis_enabled()
        GC.Collect()
        Dispose()
        Close()
    End Sub


''' <summary>
''' Estimates a raw count as length * 3.2 / step - 1 and snaps it up to 513, 1025 or 2049, which are
''' 2^n + 1 sizes. Assigning the Double to an Integer rounds it to the nearest whole number. A raw
''' count of zero or less gives 513, and any count above 1024 gives 2049, so the result never
''' exceeds 2049. Example: 48 * 3.2 / 0.19685 - 1 rounds to 779, which selects 1025. A zero step
''' makes the quotient infinite, and the Integer conversion then throws.
''' </summary>
Private Function NoofFourierAreaDiv(ByVal _LoadAreaLength As Double, ByVal _Dx As Double) As Integer
    Dim NoofDiv As Integer
    Dim NoofFourierDiv As Integer = 1 'Number of Fourier Divisions
    NoofDiv = 1
    NoofFourierDiv = _LoadAreaLength * 3.2 / _Dx - 1
    If NoofFourierDiv <= 512 Then
        NoofDiv = 513
    ElseIf NoofFourierDiv <= 1024 And NoofFourierDiv >= 513 Then
        NoofDiv = 1025
    ElseIf NoofFourierDiv >= 1025 Then
        NoofDiv = 2049
    End If
    Return NoofDiv
End Function

''' <summary>
''' Handles btnPrevious. It leaves frm01NEW disabled because the reopened form takes over input.
''' iPREClICK records for other code that the user went back.
''' </summary>
Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
    GlobVar_frm07_2.iPREClICK = 1
    frm07_1Userdataload.Show(frm01NEW)
    Me.Close()
End Sub

''' <summary>
''' Nothing from this form is committed. The flags are set by the committed case number, not the
''' staged one. Cell (column 1, row 3) of dgProInfo gets that case's description. For case 3 both
''' 07_1 and 07_2 are marked done, and any other case clears the 07_1 done flag. Case numbers
''' outside 1 to 6 change no flags and only re-enable the main form.
''' </summary>
Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    If GlobVar_frm04.iLCASENO <> 3 Then GlobVar_frm07_1.iFRM07_1DONE = 0

    If GlobVar_frm04.iLCASENO = 1 Then 'Pre-Defined Load Cases
        frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
        GlobVar_frm05.iFRM05DONE = 1
        GlobVar_frm04.iFRMLOADFINISH = 1

    ElseIf GlobVar_frm04.iLCASENO = 2 Then 'User-Selected  Pre-Defined Axle/Tire Configuration (Uniform Pressure)
        frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & vbNewLine & "Axle/Tire Configuration (Uniform Pressure)"
        GlobVar_frm07.iFRM07DONE = 1
        GlobVar_frm04.iFRMLOADFINISH = 1

    ElseIf GlobVar_frm04.iLCASENO = 3 Then 'User-Selected Tire Configuration and Contact Pressure Distribution from Database
        frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
        GlobVar_frm07_1.iFRM07_1DONE = 1
        GlobVar_frm07_2.iFRM07_2DONE = 1
        GlobVar_frm04.iFRMLOADFINISH = 1

    ElseIf GlobVar_frm04.iLCASENO = 4 Then 'Semi-Trailor Truck Including Vehicle Dynamics
        frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
        GlobVar_frm07_3.iFRM07_3DONE = 1
        GlobVar_frm07_4.iFRM07_4DONE = 1
        GlobVar_frm04.iFRMLOADFINISH = 1

    ElseIf GlobVar_frm04.iLCASENO = 5 Then 'Special Non-Highway Vehicles
        frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
        GlobVar_frm07_05.iFRM07_05DONE = 1
        GlobVar_frm07_06.iFRM07_06DONE = 1
        GlobVar_frm04.iFRMLOADFINISH = 1

    ElseIf GlobVar_frm04.iLCASENO = 6 Then 'User-Input Tire Configuration and Contact Pressure Distribution
        frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
        GlobVar_frm06.iFRM06DONE = 1
        GlobVar_frm06.iFRM06DONE = 1
        GlobVar_frm04.iFRMLOADFINISH = 1

    End If
    frm01NEW.Enabled = True
    frm01NEW.tvProject.Enabled = True
    frm01NEW.tvInput.Enabled = True
    frm01NEW.tvProInfo.Enabled = True
    frm01NEW.tvResults.Enabled = True
    frm01NEW.tvInput.SelectedNode = Nothing
    GC.Collect()
    Dispose()
    Close()
End Sub

''' <summary>
''' frm01NEW and its tree views are disabled for as long as this form is open. They are re-enabled
''' only by OK or Cancel.
''' </summary>
Private Sub frm07_2Userdataload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    Me.BringToFront()
    frm07_1Userdataload.Close()
    'Sets up the main form for input's
    frm01NEW.Enabled = False
    frm01NEW.tvInput.Enabled = False
    frm01NEW.tvProInfo.Enabled = False
    frm01NEW.tvProject.Enabled = False
    frm01NEW.tvResults.Enabled = False

    ' Both buttons start disabled. The TextChanged handlers, or the revisit branch below, turn OK
    ' back on.
    btnOK.Enabled = False
    btnNext.Enabled = False

    If GlobVar_frm02.iUNITS = 1 Then
        GlobVar_frm02.sSTRESSUNIT = "kPa" 'Stress (Pressure)
        GlobVar_frm02.sFORCEUNIT = "kN" 'Force
        GlobVar_frm02.sLENGTHUNIT = "m"  'Length
        GlobVar_frm02.sLENGTHUNITMM = "mm"  'Length
        GlobVar_frm02.sSPEEDUNIT = "km/h"
        GlobVar_frm02.sTEMPUNIT = "°C" 'Temperature
        GlobVar_frm02.sSYSUNITS = "SI Units"
        ' These unit codes are what btnOK_Click later passes to InterReadVar as iTFUNIT and
        ' iTLUNIT.
        GlobVar_frm02.iTFUNIT = 1
        GlobVar_frm02.iTLUNIT = 1
        GlobVar_frm02.iTVLUNIT = 6
        GlobVar_frm02.iTVTUNIT = 1
    ElseIf GlobVar_frm02.iUNITS = 0 Then
        GlobVar_frm02.iTFUNIT = 5
        GlobVar_frm02.iTLUNIT = 5
        GlobVar_frm02.iTVLUNIT = 7
        GlobVar_frm02.iTVTUNIT = 1
        GlobVar_frm02.sSYSUNITS = "US Customary Units"
        GlobVar_frm02.sSTRESSUNIT = "psi"
        GlobVar_frm02.sFORCEUNIT = "lb"
        GlobVar_frm02.sLENGTHUNIT = "in"
        GlobVar_frm02.sLENGTHUNITMM = "in"
        GlobVar_frm02.sSPEEDUNIT = "mph"
        GlobVar_frm02.sTEMPUNIT = "°F"
    End If

    ' The base slot is always valid, so the three length flags decide whether the sum reaches 4.
    a(0) = 1

    If GlobVar_frm02.iUNITS = 0 Then
        s_lengthunit = "in"
    ElseIf GlobVar_frm02.iUNITS = 1 Then
        s_lengthunit = "m"
    End If

    lblL1Units.Text = s_lengthunit
    lblL2Units.Text = s_lengthunit
    lblS1Units.Text = s_lengthunit

    txtSelTireType.Text = GlobVar_frm07_1.sTIRETYPEc
    txtSelTireConfig.Text = GlobVar_frm07_1.sMEASDEVICEc
    txtSelTirePressure.Text = GlobVar_frm07_1.sTIREPRESSUREc
    txtSelTireLoad.Text = GlobVar_frm07_1.sTIRELOADc
    txtSelSpeed.Text = GlobVar_frm07_1.sSPEEDc
    ' Friction type 2 shows dFRCc with its sign flipped, and type 3 shows dFBCc as stored. Any
    ' other type leaves the label and box unchanged.
    If GlobVar_frm07_1.iTYPREFRICc = 0 Then
        lblCfric.Text = "Coefficient of Friction"
        txtSelFric.Text = "0.0"
    ElseIf GlobVar_frm07_1.iTYPREFRICc = 1 Then
        lblCfric.Text = "Coefficient of Rolling Friction"
        txtSelFric.Text = "Default"
    ElseIf GlobVar_frm07_1.iTYPREFRICc = 2 Then
        lblCfric.Text = "Coefficient of Rolling Friction"
        txtSelFric.Text = GlobVar_frm07_1.dFRCc * (-1.0)
    ElseIf GlobVar_frm07_1.iTYPREFRICc = 3 Then
        lblCfric.Text = "Coefficient of Bracking Friction"
        txtSelFric.Text = GlobVar_frm07_1.dFBCc
    End If

    ' On a revisit, the saved values are written back into the boxes. Each assignment fires that
    ' box's TextChanged handler, which sets the flags. The iANALYSIS test then decides the final
    ' state of OK, overriding what the handlers chose.
    If GlobVar_frm07_2.iFRM07_2NOOFLOAD > 0 Then
        txtAXLENAME.Text = GlobVar_frm07_2.sAXLENAME
        txtL1.Text = GlobVar_frm07_2.dUL1
        txtL2.Text = GlobVar_frm07_2.dUL2
        txtS1.Text = GlobVar_frm07_2.dUS1

        If Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End If
    txtAXLENAME.Focus()
    ' Fonts are applied last, after every control has been filled.
    SetFonts()
End Sub


    ''' <summary>
    ''' Every control uses family index 1 of CGetFonts.FntFC, so that collection must hold at least
    ''' two families. The form itself gets 8.25 pt, and each listed control gets 9 pt. Each call
    ''' builds a new Font object for every control.
    ''' </summary>
    Private Sub SetFonts()
        Font = New Font(CGetFonts.FntFC.Families(1), 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbAxleSpacing.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbNote.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbPreNote.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label10.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label3.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label6.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label8.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblCfric.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL1.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL1Units.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL2.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL2Units.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblS1.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblS1Units.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblSpeed.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblUserID.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtAXLENAME.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtL1.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtL2.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtS1.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtSelFric.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtSelSpeed.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtSelTireConfig.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtSelTireLoad.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtSelTirePressure.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtSelTireType.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtNote.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnNext.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPrevious.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New Font(CGetFonts.FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    ''' <summary>
    ''' An empty name only turns the box red. The OK test is rerun because this handler can fire
    ''' after the length flags have changed.
    ''' </summary>
    Private Sub txtAXLENAME_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAXLENAME.TextChanged
        If txtAXLENAME.Text <> "" Then
            txtAXLENAME.BackColor = Color.White
        Else
            txtAXLENAME.BackColor = Color.Red
        End If

        ' And is not short-circuited here, but both operands are plain comparisons, so that has no
        ' effect.
        If a(0) + a(1) + a(2) + a(3) = 4 And Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub txtL1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL1.TextChanged

        ' Negative or non-numeric text clears slot 1. Zero is accepted.
        If IsNumeric(txtL1.Text) Then
            If CDbl(txtL1.Text) >= 0.0 Then
                txtL1.ForeColor = Color.Black
                a(1) = 1
            Else
                txtL1.ForeColor = Color.Red
                a(1) = 0
            End If
        Else
            txtL1.ForeColor = Color.Red
            a(1) = 0
        End If

        ' Cross-check between the two lengths: L2 may not be positive while L1 is zero. In that
        ' case L2 turns red, but this handler clears slot 1, not slot 2. For example, L1 = 0 and
        ' L2 = 12 leave a(1) = 0, so OK stays disabled. CDbl is only reached when both boxes are
        ' numeric.
        If IsNumeric(txtL1.Text) And IsNumeric(txtL2.Text) Then
            If CDbl(txtL1.Text) = 0.0 And CDbl(txtL2.Text) > 0.0 Then
                txtL2.ForeColor = Color.Red
                a(1) = 0
            ElseIf CDbl(txtL2.Text) >= 0.0 Then
                txtL2.ForeColor = Color.Black
                a(2) = 1
            End If
        End If

        If a(0) + a(1) + a(2) + a(3) = 4 And Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Mirrors txtL1_TextChanged. The cross-check here clears slot 2 instead of slot 1, so the
    ''' rejected pair blocks OK whichever box was edited last.
    ''' </summary>
    Private Sub txtL2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL2.TextChanged

        If IsNumeric(txtL2.Text) Then
            If CDbl(txtL2.Text) >= 0.0 Then
                txtL2.ForeColor = Color.Black
                a(2) = 1
            Else
                txtL2.ForeColor = Color.Red
                a(2) = 0
            End If
        Else
            txtL2.ForeColor = Color.Red
            a(2) = 0
        End If

        If IsNumeric(txtL1.Text) And IsNumeric(txtL2.Text) Then
            If CDbl(txtL1.Text) = 0.0 And CDbl(txtL2.Text) > 0.0 Then
                txtL2.ForeColor = Color.Red
                a(2) = 0
            ElseIf CDbl(txtL1.Text) >= 0.0 Then
                a(1) = 1
            End If
        End If

        ' Every handler also requires iANALYSIS = 0.
        If a(0) + a(1) + a(2) + a(3) = 4 And Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' S1 is checked on its own: any non-negative number, including zero, sets slot 3.
    ''' </summary>
    Private Sub txtS1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtS1.TextChanged

        If IsNumeric(txtS1.Text) Then
            If CDbl(txtS1.Text) >= 0.0 Then
                txtS1.ForeColor = Color.Black
                a(3) = 1
            Else
                txtS1.ForeColor = Color.Red
                a(3) = 0
            End If
        Else
            txtS1.ForeColor = Color.Red
            a(3) = 0
        End If

        If a(0) + a(1) + a(2) + a(3) = 4 And Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If

    End Sub


End Class
