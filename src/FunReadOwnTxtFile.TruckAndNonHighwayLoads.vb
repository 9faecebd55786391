' Restores truck and non-highway vehicle loading inputs from one split line of a saved text file
' into the shared GlobVar_ stores, then marks those input steps as finished on the main form. Each
' sub with a Lineno argument reads TextSubLine(Lineno) by fixed field position, and each load type
' has its own column layout: tire data, uniform circular, uniform elliptical, uniform rectangular,
' and off-road. These readers also fill the image positions and the loading area, then copy the
' loading area center into GlobVar_frm13.dRESDYX. ReadTruckLoadC and ReadOffLoadC take no line and
' act on flags the readers leave in the globals, so they belong after the matching reader.
Partial Public Class FunReadOwnTxtFile

#Region "Read Trcuk LoadDataTire from own type of txt files"


    ''' <summary>
    ''' Reads the tire-data layout, taking positions 1 to 7 and 9 to 33 of the line; positions 0 and
    ''' 8 are never read. Fields are assigned one by one, so a short line that makes indexing fail
    ''' leaves the earlier globals already overwritten.
    ''' </summary>
    Public Shared Sub ReadTruckLoadDataTire(ByVal Lineno As Integer)
        ' Wheel/Single Steering axle
        GlobVar_frm07_4.sSELAXLE = TextSubLine(Lineno)(1)
        GlobVar_frm07_4.iSELAXLE = TextSubLine(Lineno)(2)
        GlobVar_frm07_4.dTIRELOAD = TextSubLine(Lineno)(3)
        GlobVar_frm07_4.iFRCORFBC = TextSubLine(Lineno)(4)
        GlobVar_frm07_4.dFC = TextSubLine(Lineno)(5)
        GlobVar_frm07_4.iSELLOADTYPE = TextSubLine(Lineno)(6)
        GlobVar_frm07_4.sTIRETYPE = TextSubLine(Lineno)(7)
        GlobVar_frm07_4.iTIRETYPEINDEX = TextSubLine(Lineno)(9)
        GlobVar_frm07_4.sMEASDEVICE = TextSubLine(Lineno)(10)
        GlobVar_frm07_4.iMEASDEVICEINDEX = TextSubLine(Lineno)(11)
        GlobVar_frm07_4.sTIREPRESSURE = TextSubLine(Lineno)(12)
        GlobVar_frm07_4.iTIREPRESSUREINDEX = TextSubLine(Lineno)(13)
        GlobVar_frm07_4.sAVGSPEED = TextSubLine(Lineno)(14)
        GlobVar_frm07_4.iSPEEDINDEX = TextSubLine(Lineno)(15)
        GlobVar_frm07_4.iFRM07_4DONE = TextSubLine(Lineno)(16)
        GlobVar_frm07_4.iFRM07_4NOOFLOAD = TextSubLine(Lineno)(17)

        '-------- SE Setup The Image Location
        GlobVar_frm12.dimageL1 = TextSubLine(Lineno)(18)
        GlobVar_frm12.dimageL2 = TextSubLine(Lineno)(19)
        GlobVar_frm12.dimageS1 = TextSubLine(Lineno)(20)
        GlobVar_frm12.dimageXC = TextSubLine(Lineno)(21)
        GlobVar_frm12.dimageXE = TextSubLine(Lineno)(22)
        GlobVar_frm12.dimageYC = TextSubLine(Lineno)(23)
        GlobVar_frm12.dimageYE = TextSubLine(Lineno)(24)
        '-------- frm04 loading locations
        GlobVar_frm04.dLOADAREAWIDTH = TextSubLine(Lineno)(25)
        GlobVar_frm04.dLOADINGAREACENTER = TextSubLine(Lineno)(26)
        GlobVar_frm04.iFRMLOADFINISH = TextSubLine(Lineno)(27)

        ' CInt rounds to the nearest integer, with ties going to the even value. For example,
        ' "12.5" gives 12 and "13.5" gives 14, so any fraction in the interpolation limits is
        ' dropped.
        GlobVar_frm07_4.dTIREINTERMAXLOAD = CInt(TextSubLine(Lineno)(28))
        GlobVar_frm07_4.dTIREINTERMINLOAD = CInt(TextSubLine(Lineno)(29))
        GlobVar_frm07_4.sINTERFILENAME1 = TextSubLine(Lineno)(30)
        GlobVar_frm07_4.sINTERFILENAME2 = TextSubLine(Lineno)(31)
        GlobVar_frm07_4.sINTERFILENAMEPATH1 = TextSubLine(Lineno)(32)
        GlobVar_frm07_4.sINTERFILENAMEPATH2 = TextSubLine(Lineno)(33)

        ' This must stay after the loading area center is read at position 26. If it ran earlier,
        ' it would copy the value left by a previous load.
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER

    End Sub


    ''' <summary>
    ''' Reads the circular layout, which skips position 7 and takes position 11 as the circle value.
    ''' The shared block follows at fixed offsets: image positions at 14 to 20 and the loading area
    ''' at 21 to 23.
    ''' </summary>
    Public Shared Sub ReadTruckLoadUniformC(ByVal Lineno As Integer)

        ' unifrom circular loading

        GlobVar_frm07_4.sSELAXLE = TextSubLine(Lineno)(1)
        GlobVar_frm07_4.iSELAXLE = TextSubLine(Lineno)(2)
        GlobVar_frm07_4.dTIRELOAD = TextSubLine(Lineno)(3)
        GlobVar_frm07_4.iFRCORFBC = TextSubLine(Lineno)(4)
        GlobVar_frm07_4.dFC = TextSubLine(Lineno)(5)
        GlobVar_frm07_4.iSELLOADTYPE = TextSubLine(Lineno)(6)
        GlobVar_frm07_4.dTIREPRESSURE = TextSubLine(Lineno)(8)
        GlobVar_frm07_4.iSELLOADGEO = TextSubLine(Lineno)(9)
        GlobVar_frm07_4.sSELLOADGEO = TextSubLine(Lineno)(10)
        GlobVar_frm07_4.dCIRCALR = TextSubLine(Lineno)(11)


        GlobVar_frm07_4.iFRM07_4DONE = TextSubLine(Lineno)(12)
        GlobVar_frm07_4.iFRM07_4NOOFLOAD = TextSubLine(Lineno)(13)

        '-------- Setup The Image Location
        GlobVar_frm12.dimageL1 = TextSubLine(Lineno)(14)
        GlobVar_frm12.dimageL2 = TextSubLine(Lineno)(15)
        GlobVar_frm12.dimageS1 = TextSubLine(Lineno)(16)
        GlobVar_frm12.dimageXC = TextSubLine(Lineno)(17)
        GlobVar_frm12.dimageXE = TextSubLine(Lineno)(18)
        GlobVar_frm12.dimageYC = TextSubLine(Lineno)(19)
        GlobVar_frm12.dimageYE = TextSubLine(Lineno)(20)

        '-------- frm04 loading locations
        GlobVar_frm04.dLOADAREAWIDTH = TextSubLine(Lineno)(21)
        GlobVar_frm04.dLOADINGAREACENTER = TextSubLine(Lineno)(22)
        GlobVar_frm04.iFRMLOADFINISH = TextSubLine(Lineno)(23)

        ' These two reads overwrite the values taken from positions 12 and 13, so positions 24 and
        ' 25 decide the final count and done flag. Count now comes first here, the reverse of the
        ' earlier pair.
        GlobVar_frm07_4.iFRM07_4NOOFLOAD = TextSubLine(Lineno)(24)
        GlobVar_frm07_4.iFRM07_4DONE = TextSubLine(Lineno)(25)
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER
    End Sub

    ''' <summary>
    ''' Reads the elliptical layout. It has the same positions as the circular one, except that
    ''' position 11 fills dELLIPSEL, so both formats must keep identical column counts.
    ''' </summary>
    Public Shared Sub ReadTruckLoadUniformE(ByVal Lineno As Integer)

        ' unifrom elliptical

        ' Wheel/Single Steering axle
        GlobVar_frm07_4.sSELAXLE = TextSubLine(Lineno)(1)
        GlobVar_frm07_4.iSELAXLE = TextSubLine(Lineno)(2)

        GlobVar_frm07_4.dTIRELOAD = TextSubLine(Lineno)(3)
        GlobVar_frm07_4.iFRCORFBC = TextSubLine(Lineno)(4)
        GlobVar_frm07_4.dFC = TextSubLine(Lineno)(5)
        GlobVar_frm07_4.iSELLOADTYPE = TextSubLine(Lineno)(6)


        GlobVar_frm07_4.dTIREPRESSURE = TextSubLine(Lineno)(8)
        GlobVar_frm07_4.iSELLOADGEO = TextSubLine(Lineno)(9)
        GlobVar_frm07_4.sSELLOADGEO = TextSubLine(Lineno)(10)
        GlobVar_frm07_4.dELLIPSEL = TextSubLine(Lineno)(11)

        GlobVar_frm07_4.iFRM07_4DONE = TextSubLine(Lineno)(12)
        GlobVar_frm07_4.iFRM07_4NOOFLOAD = TextSubLine(Lineno)(13)

        '-------- SE Setup The Image Location
        GlobVar_frm12.dimageL1 = TextSubLine(Lineno)(14)
        GlobVar_frm12.dimageL2 = TextSubLine(Lineno)(15)
        GlobVar_frm12.dimageS1 = TextSubLine(Lineno)(16)
        GlobVar_frm12.dimageXC = TextSubLine(Lineno)(17)
        GlobVar_frm12.dimageXE = TextSubLine(Lineno)(18)
        GlobVar_frm12.dimageYC = TextSubLine(Lineno)(19)
        GlobVar_frm12.dimageYE = TextSubLine(Lineno)(20)

        '-------- frm04 loading locations
        GlobVar_frm04.dLOADAREAWIDTH = TextSubLine(Lineno)(21)
        GlobVar_frm04.dLOADINGAREACENTER = TextSubLine(Lineno)(22)
        GlobVar_frm04.iFRMLOADFINISH = TextSubLine(Lineno)(23)

        GlobVar_frm07_4.iFRM07_4NOOFLOAD = TextSubLine(Lineno)(24)
        GlobVar_frm07_4.iFRM07_4DONE = TextSubLine(Lineno)(25)
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER
    End Sub

    ''' <summary>
    ''' Reads the rectangular layout, which carries three shape values at positions 11 to 13 instead
    ''' of one. Everything after them shifts by two compared with the circular layout. For example,
    ''' dimageL1 moves from position 14 to 16, and the final count and done pair moves from 24/25 to
    ''' 26/27.
    ''' </summary>
    Public Shared Sub ReadTruckLoadUniformR(ByVal Lineno As Integer)

        ' unifrom Rectangle

        ' Wheel/Single Steering axle
        GlobVar_frm07_4.sSELAXLE = TextSubLine(Lineno)(1)
        GlobVar_frm07_4.iSELAXLE = TextSubLine(Lineno)(2)

        GlobVar_frm07_4.dTIRELOAD = TextSubLine(Lineno)(3)
        GlobVar_frm07_4.iFRCORFBC = TextSubLine(Lineno)(4)
        GlobVar_frm07_4.dFC = TextSubLine(Lineno)(5)
        GlobVar_frm07_4.iSELLOADTYPE = TextSubLine(Lineno)(6)


        GlobVar_frm07_4.dTIREPRESSURE = TextSubLine(Lineno)(8)
        GlobVar_frm07_4.iSELLOADGEO = TextSubLine(Lineno)(9)
        GlobVar_frm07_4.sSELLOADGEO = TextSubLine(Lineno)(10)
        GlobVar_frm07_4.dRECTASPRATIO = TextSubLine(Lineno)(11)
        GlobVar_frm07_4.dRECTCALA = TextSubLine(Lineno)(12)
        GlobVar_frm07_4.dRECTCALB = TextSubLine(Lineno)(13)

        GlobVar_frm07_4.iFRM07_4DONE = TextSubLine(Lineno)(14)
        GlobVar_frm07_4.iFRM07_4NOOFLOAD = TextSubLine(Lineno)(15)

        '-------- SE Setup The Image Location
        GlobVar_frm12.dimageL1 = TextSubLine(Lineno)(16)
        GlobVar_frm12.dimageL2 = TextSubLine(Lineno)(17)
        GlobVar_frm12.dimageS1 = TextSubLine(Lineno)(18)
        GlobVar_frm12.dimageXC = TextSubLine(Lineno)(19)
        GlobVar_frm12.dimageXE = TextSubLine(Lineno)(20)
        GlobVar_frm12.dimageYC = TextSubLine(Lineno)(21)
        GlobVar_frm12.dimageYE = TextSubLine(Lineno)(22)

        '-------- frm04 loading locations
        GlobVar_frm04.dLOADAREAWIDTH = TextSubLine(Lineno)(23)
        GlobVar_frm04.dLOADINGAREACENTER = TextSubLine(Lineno)(24)
        GlobVar_frm04.iFRMLOADFINISH = TextSubLine(Lineno)(25)

        ' As in the other uniform readers, these reads replace the values taken from positions 14
        ' and 15.
        GlobVar_frm07_4.iFRM07_4NOOFLOAD = TextSubLine(Lineno)(26)
        GlobVar_frm07_4.iFRM07_4DONE = TextSubLine(Lineno)(27)
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER
    End Sub

#End Region

#Region "Read TruckLoad  txt file "
    ''' <summary>
    ''' Updates the main form after a truck load has been read, so it depends on iFRM07_4DONE
    ''' already having been set by one of the readers above. The first input tree node switches to
    ''' image index 1 only when that flag equals 1. Clearing SelectedNode afterwards stops a
    ''' selected node from showing its selected image instead of the new one.
    ''' </summary>
    Public Shared Sub ReadTruckLoadC()
        '---------------------- Change text color for frm07_04
        If GlobVar_frm07_4.iFRM07_4DONE = 1 Then
            frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1
            frm01NEW.tvInput.SelectedNode = Nothing
        End If

        ' Fills cell (1, 3) of the project info grid with the vehicle description, whichever
        ' reader supplied the data.
        frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"

        ' Forces the loading-area finish flag to 1, replacing whatever value was read from the
        ' file. The loading-area node is then marked with image index 1 only when iANATYPE is 0.
        GlobVar_frm04.iFRMLOADFINISH = 1

        'loading completed
        If GlobVar_frm04_1.iANATYPE = 0 Then
            '---------------------- Change text color for frm04 (Loading Area Setup)
            frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        End If

    End Sub

#End Region

#Region "Read OffLoad txt file "
    ''' <summary>
    ''' Reads the off-road layout, positions 1 to 52, across three stores. Positions 1 to 27 hold
    ''' vehicle, axle, tire and load values for GlobVar_frm07_05. Positions 28 to 40 hold
    ''' critical-location values for GlobVar_frm07_06. Positions 41 to 50 hold the image and loading
    ''' area fields, and positions 51 and 52 hold the done flag and load count.
    ''' </summary>
    Public Shared Sub ReadOffLoadtxtFile(ByVal Lineno As Integer)

        ' frm07_05
        GlobVar_frm07_05.iFRM07_05DONE = TextSubLine(Lineno)(1)
        GlobVar_frm07_05.iFRM07_05NOOFLOAD = TextSubLine(Lineno)(2)

        GlobVar_frm07_05.sVEHICLETYPE = TextSubLine(Lineno)(3)
        GlobVar_frm07_05.iVEHICLETYPEINDEX = TextSubLine(Lineno)(4)

        GlobVar_frm07_05.sVEHICLEMANU = TextSubLine(Lineno)(5)
        GlobVar_frm07_05.iVEHICLEMANUINDEX = TextSubLine(Lineno)(6)


        GlobVar_frm07_05.sVEHICLEPID = TextSubLine(Lineno)(7)
        GlobVar_frm07_05.iVEHICLEPIDINDEX = TextSubLine(Lineno)(8)


        GlobVar_frm07_05.sFRONTAXLECONFIG = TextSubLine(Lineno)(9)
        GlobVar_frm07_05.sREARAXLECONFIG = TextSubLine(Lineno)(10)

        GlobVar_frm07_05.dL1 = TextSubLine(Lineno)(11)
        GlobVar_frm07_05.dL2 = TextSubLine(Lineno)(12)
        GlobVar_frm07_05.dS1 = TextSubLine(Lineno)(13)

        GlobVar_frm07_05.dEDGETOLC = TextSubLine(Lineno)(14)

        GlobVar_frm07_05.sTIRETYPE = TextSubLine(Lineno)(15)
        GlobVar_frm07_05.iTIRETYPEINDEX = TextSubLine(Lineno)(16)

        GlobVar_frm07_05.dLOADEDAREA = TextSubLine(Lineno)(17)

        GlobVar_frm07_05.dFRONTEMPTYLOAD = TextSubLine(Lineno)(18)
        GlobVar_frm07_05.dREAREMPTYLOAD = TextSubLine(Lineno)(19)

        GlobVar_frm07_05.dLOADCENTER = TextSubLine(Lineno)(20)
        GlobVar_frm07_05.dPAYLOAD = TextSubLine(Lineno)(21)
        GlobVar_frm07_05.dFRONTAXLELOADP = TextSubLine(Lineno)(22)
        GlobVar_frm07_05.dREARAXLELOADP = TextSubLine(Lineno)(23)

        GlobVar_frm07_05.dFRONTAXLELOAD = TextSubLine(Lineno)(24)
        GlobVar_frm07_05.dREARAXLELOAD = TextSubLine(Lineno)(25)

        GlobVar_frm07_05.dFRONTTIRELOAD = TextSubLine(Lineno)(26)
        GlobVar_frm07_05.dREARTIRELOAD = TextSubLine(Lineno)(27)

        'Critical Location Setup

        ' frm07_06
        GlobVar_frm07_06.iSELAXLE = TextSubLine(Lineno)(28)
        GlobVar_frm07_06.sSELAXLE = TextSubLine(Lineno)(29)

        GlobVar_frm07_06.iFRICTYPE = TextSubLine(Lineno)(30)
        GlobVar_frm07_06.dFRIC = TextSubLine(Lineno)(31)
        GlobVar_frm07_06.dTIRELOAD = TextSubLine(Lineno)(32)
        GlobVar_frm07_06.dTIREPRESSURE = TextSubLine(Lineno)(33)
        GlobVar_frm07_06.iLOADSHAPE = TextSubLine(Lineno)(34)
        GlobVar_frm07_06.sLOADSHAPE = TextSubLine(Lineno)(35)

        ' The circle, ellipse and rectangle values are all read whatever iLOADSHAPE holds. Every
        ' line must therefore carry all five columns so that later positions stay aligned.
        GlobVar_frm07_06.dCIRR = TextSubLine(Lineno)(36)

        GlobVar_frm07_06.dELLL = TextSubLine(Lineno)(37)

        GlobVar_frm07_06.dRECTa = TextSubLine(Lineno)(38)
        GlobVar_frm07_06.dRECTb = TextSubLine(Lineno)(39)
        GlobVar_frm07_06.dRECTASP = TextSubLine(Lineno)(40)

        ' frm12
        GlobVar_frm12.dimageL1 = TextSubLine(Lineno)(41)
        GlobVar_frm12.dimageL2 = TextSubLine(Lineno)(42)
        GlobVar_frm12.dimageS1 = TextSubLine(Lineno)(43)
        GlobVar_frm12.dimageXC = TextSubLine(Lineno)(44)
        ' The image order here is XC, YC, XE, YE, unlike the truck layouts.
        GlobVar_frm12.dimageYC = TextSubLine(Lineno)(45)
        GlobVar_frm12.dimageXE = TextSubLine(Lineno)(46)
        GlobVar_frm12.dimageYE = TextSubLine(Lineno)(47)

        ' frm04 - Loading area setup
        GlobVar_frm04.dLOADINGAREACENTER = TextSubLine(Lineno)(48)
        ' The loading area center comes before its width here (positions 48 then 49), the reverse
        ' of the truck layouts.
        GlobVar_frm04.dLOADAREAWIDTH = TextSubLine(Lineno)(49)
        GlobVar_frm04.iFRMLOADFINISH = TextSubLine(Lineno)(50)

        GlobVar_frm07_06.iFRM07_06DONE = TextSubLine(Lineno)(51)
        GlobVar_frm07_06.iFRM07_06NOOFLOAD = TextSubLine(Lineno)(52)

        ' Temperory loacations for frm13
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER

    End Sub

    ''' <summary>
    ''' Mirrors ReadTruckLoadC for off-road data. It marks the first tree node only when
    ''' iFRM07_06DONE is 1, so ReadOffLoadtxtFile must have run first.
    ''' </summary>
    Public Shared Sub ReadOffLoadC()


        '---------------------- Change text color for frm06 (offload)
        If GlobVar_frm07_06.iFRM07_06DONE = 1 Then
            frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1
            frm01NEW.tvInput.SelectedNode = Nothing
        End If

        ' Writes the off-road vehicle description into the same grid cell used for trucks,
        ' replacing any earlier description.
        frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"

        ' As in the truck path, the finish flag is forced to 1 whatever the file held. The
        ' loading-area node is marked only when iANATYPE is 0.
        GlobVar_frm04.iFRMLOADFINISH = 1

        'loading completed
        If GlobVar_frm04_1.iANATYPE = 0 Then

            '---------------------- Change text color for frm04 (Loading Area Setup)
            frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        End If
    End Sub

#End Region


End Class
