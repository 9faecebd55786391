' Copies one delimited row of a project text file into the shared GlobVar_* settings, reading each
' field by its position in TextSubLine(Lineno) and converting it with CInt or CDbl.
' ReadDataListLoad and ReadDataInterLoad read the same fields 1 to 17, then iLOADTYPE picks which
' longer layout follows. In each layout, the frm07_2, frm12 and frm04 values are read only when
' the row's frm07_2 done flag is 1. ReadDataLoadC takes no row: it acts on flags that the readers
' have already stored, so it has to run after them. The two truck readers fill the same frm07_3
' geometry and tire values from two different column layouts.
Partial Public Class FunReadOwnTxtFile
    'Declaring string to store readed lines information from text file

#Region "READ 1010"
    ''READ DATA FROM TEXT FILE AND LOAD IT TO CONTROLS FOR LOADING CONDITION
    Public Shared Sub ReadDataListLoad(ByVal Lineno As Integer)
        ' Field 0 is never read, here or in the other readers; values start at index 1. Text that
        ' isn't numeric makes CInt or CDbl throw, and a row with too few fields makes the indexing
        ' fail. Either way, every assignment made before the failing field stays in place.
        GlobVar_frm07_1.iFRM07_1DONE = CInt(TextSubLine(Lineno)(1))
        ' The count may be written with decimals and is rounded to an integer, so "3.0" gives 3.
        ' CDbl parses with the current culture's decimal separator.
        GlobVar_frm07_1.iFRM07_1NOOFLOAD = CInt(CDbl(TextSubLine(Lineno)(2)))
        GlobVar_frm07_1.sTIRETYPE = TextSubLine(Lineno)(3)
        GlobVar_frm07_1.sTIRETYPENO = TextSubLine(Lineno)(4)
        GlobVar_frm07_1.sMEASDEVICE = TextSubLine(Lineno)(5)
        GlobVar_frm07_1.sMEASDEVICESDUAL = TextSubLine(Lineno)(6)
        GlobVar_frm07_1.sTIREPRESSURE = TextSubLine(Lineno)(7)
        GlobVar_frm07_1.sTIREPRESSURENO = TextSubLine(Lineno)(8)

        GlobVar_frm07_1.sDATABASENAME = TextSubLine(Lineno)(9)
        GlobVar_frm07_1.sSPEED = TextSubLine(Lineno)(10)
        GlobVar_frm07_1.sSPEEDNO = TextSubLine(Lineno)(11)
        GlobVar_frm07_1.iTYPREFRIC = CInt(TextSubLine(Lineno)(12))
        GlobVar_frm07_1.dFRICCOEFF = CDbl(TextSubLine(Lineno)(13))
        GlobVar_frm07_1.dFRC = CDbl(TextSubLine(Lineno)(14))
        GlobVar_frm07_1.dFBC = CDbl(TextSubLine(Lineno)(15))
        GlobVar_frm07_1.dFRD = CDbl(TextSubLine(Lineno)(16))
        GlobVar_frm07_1.iLOADTYPE = CInt(TextSubLine(Lineno)(17))
        ' The remaining fields are read only for load type 0. For any other value, the tire load,
        ' the file path and all frm07_2, frm12 and frm04 values keep whatever they held before the
        ' call.
        If GlobVar_frm07_1.iLOADTYPE = 0 Then
            GlobVar_frm07_1.sTIRELOAD = TextSubLine(Lineno)(18)
            GlobVar_frm07_1.sTIRELOADNO = TextSubLine(Lineno)(19)
            GlobVar_frm07_1.sINTERFILENAMEPATH1 = TextSubLine(Lineno)(20)
            GlobVar_frm07_2.iFRM07_2DONE = CInt(TextSubLine(Lineno)(21))
            GlobVar_frm07_2.iFRM07_2NOOFLOAD = CInt(TextSubLine(Lineno)(22))
            ' The axle, image and loading-area fields exist only when field 21 is 1. Otherwise the
            ' row stops after field 22.
            If GlobVar_frm07_2.iFRM07_2DONE = 1 Then
                GlobVar_frm07_2.sAXLENAME = TextSubLine(Lineno)(23)
                GlobVar_frm07_2.dUL1 = CDbl(TextSubLine(Lineno)(24))
                GlobVar_frm07_2.dUL2 = CDbl(TextSubLine(Lineno)(25))
                GlobVar_frm07_2.dUS1 = CDbl(TextSubLine(Lineno)(26))
                GlobVar_frm07_2.dLF1 = CDbl(TextSubLine(Lineno)(27))
                GlobVar_frm07_2.dLF2 = CDbl(TextSubLine(Lineno)(28))

                GlobVar_frm12.dimageL1 = CDbl(TextSubLine(Lineno)(29))
                GlobVar_frm12.dimageL2 = CDbl(TextSubLine(Lineno)(30))
                GlobVar_frm12.dimageS1 = CDbl(TextSubLine(Lineno)(31))
                GlobVar_frm12.dimageXC = CDbl(TextSubLine(Lineno)(32))
                GlobVar_frm12.dimageXE = CDbl(TextSubLine(Lineno)(33))
                GlobVar_frm12.dimageYC = CDbl(TextSubLine(Lineno)(34))
                GlobVar_frm12.dimageYE = CDbl(TextSubLine(Lineno)(35))

                GlobVar_frm04.dLOADAREAWIDTH = CDbl(TextSubLine(Lineno)(36))
                GlobVar_frm04.dLOADINGAREACENTER = CDbl(TextSubLine(Lineno)(37))
                GlobVar_frm04.iFRMLOADFINISH = CInt(TextSubLine(Lineno)(38))

                GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER

            End If

        End If
    End Sub
#End Region

    ''' <summary>
    ''' READ DATA FROM TEXT FILE AND LOAD TO CONTROLS FOR Inter Pressure
    ''' </summary>
    ''' <param name="Lineno"></param>
    ''' <remarks></remarks>
    Public Shared Sub ReadDataInterLoad(ByVal Lineno As Integer)
        ' Field 1 of this layout holds the frm07_1 load count, not a done flag, so iFRM07_1DONE is
        ' left unchanged. Fields 3 to 17 match ReadDataListLoad.
        GlobVar_frm07_1.iFRM07_1NOOFLOAD = CInt(TextSubLine(Lineno)(1))
        GlobVar_frm07_2.iFRM07_2NOOFLOAD = CInt(CDbl(TextSubLine(Lineno)(2)))
        GlobVar_frm07_1.sTIRETYPE = TextSubLine(Lineno)(3)
        GlobVar_frm07_1.sTIRETYPENO = TextSubLine(Lineno)(4)
        GlobVar_frm07_1.sMEASDEVICE = TextSubLine(Lineno)(5)
        GlobVar_frm07_1.sMEASDEVICESDUAL = TextSubLine(Lineno)(6)
        GlobVar_frm07_1.sTIREPRESSURE = TextSubLine(Lineno)(7)
        GlobVar_frm07_1.sTIREPRESSURENO = TextSubLine(Lineno)(8)

        GlobVar_frm07_1.sDATABASENAME = TextSubLine(Lineno)(9)
        GlobVar_frm07_1.sSPEED = TextSubLine(Lineno)(10)
        GlobVar_frm07_1.sSPEEDNO = TextSubLine(Lineno)(11)
        GlobVar_frm07_1.iTYPREFRIC = CInt(TextSubLine(Lineno)(12))
        GlobVar_frm07_1.dFRICCOEFF = CDbl(TextSubLine(Lineno)(13))
        GlobVar_frm07_1.dFRC = CDbl(TextSubLine(Lineno)(14))
        GlobVar_frm07_1.dFBC = CDbl(TextSubLine(Lineno)(15))
        GlobVar_frm07_1.dFRD = CDbl(TextSubLine(Lineno)(16))
        GlobVar_frm07_1.iLOADTYPE = CInt(TextSubLine(Lineno)(17))
        ' The load type 1 layout adds interpolation loads, file names, paths and factors in fields
        ' 18 to 29. That is nine more fields than the type 0 layout, so every later field sits
        ' nine places further on. The axle name, for example, is field 32 here and field 23 in
        ' ReadDataListLoad.
        If GlobVar_frm07_1.iLOADTYPE = 1 Then
            GlobVar_frm07_1.sTIRELOAD = TextSubLine(Lineno)(18)
            GlobVar_frm07_1.dTIREINTERLOAD = CDbl(TextSubLine(Lineno)(19))
            GlobVar_frm07_1.sTIREINTERMAXLOADNO = TextSubLine(Lineno)(20)
            GlobVar_frm07_1.sTIREINTERMINLOADNO = TextSubLine(Lineno)(21)
            GlobVar_frm07_1.dTIREINTERMAXLOAD = CDbl(TextSubLine(Lineno)(22))
            GlobVar_frm07_1.dTIREINTERMINLOAD = CDbl(TextSubLine(Lineno)(23))
            GlobVar_frm07_1.sINTER_FILENAME1 = TextSubLine(Lineno)(24)
            GlobVar_frm07_1.sINTER_FILENAME2 = TextSubLine(Lineno)(25)
            GlobVar_frm07_1.sINTERFILENAMEPATH1 = TextSubLine(Lineno)(26)
            GlobVar_frm07_1.sINTERFILENAMEPATH2 = TextSubLine(Lineno)(27)
            GlobVar_frm07_1.dLOADFACTOR1 = CDbl(TextSubLine(Lineno)(28))
            GlobVar_frm07_1.dLOADFACTOR2 = CDbl(TextSubLine(Lineno)(29))
            GlobVar_frm07_2.iFRM07_2DONE = CInt(TextSubLine(Lineno)(30))
            GlobVar_frm07_2.iFRM07_2NOOFLOAD = CInt(TextSubLine(Lineno)(31))
            If GlobVar_frm07_2.iFRM07_2DONE = 1 Then
                GlobVar_frm07_2.sAXLENAME = TextSubLine(Lineno)(32)
                GlobVar_frm07_2.dUL1 = CDbl(TextSubLine(Lineno)(33))
                GlobVar_frm07_2.dUL2 = CDbl(TextSubLine(Lineno)(34))
                GlobVar_frm07_2.dUS1 = CDbl(TextSubLine(Lineno)(35))
                GlobVar_frm07_2.dLF1 = CDbl(TextSubLine(Lineno)(36))
                GlobVar_frm07_2.dLF2 = CDbl(TextSubLine(Lineno)(37))

                GlobVar_frm12.dimageL1 = CDbl(TextSubLine(Lineno)(38))
                GlobVar_frm12.dimageL2 = CDbl(TextSubLine(Lineno)(39))
                GlobVar_frm12.dimageS1 = CDbl(TextSubLine(Lineno)(40))
                GlobVar_frm12.dimageXC = CDbl(TextSubLine(Lineno)(41))
                GlobVar_frm12.dimageXE = CDbl(TextSubLine(Lineno)(42))
                GlobVar_frm12.dimageYC = CDbl(TextSubLine(Lineno)(43))
                GlobVar_frm12.dimageYE = CDbl(TextSubLine(Lineno)(44))

                GlobVar_frm04.dLOADAREAWIDTH = CDbl(TextSubLine(Lineno)(45))
                GlobVar_frm04.dLOADINGAREACENTER = CDbl(TextSubLine(Lineno)(46))
                GlobVar_frm04.iFRMLOADFINISH = CInt(TextSubLine(Lineno)(47))

                GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER

            End If

        End If
    End Sub

#Region "Load C"
    ''LOAD DATA FROM TEXT FILE
    Public Shared Sub ReadDataLoadC()
        ' When the frm07_2 step is marked done, the first child of the input tree's root is
        ' switched to image 1 and the tree's selection is cleared. My.Forms refers to the default
        ' instance of frm01NEW and creates it if it doesn't exist yet.
        If GlobVar_frm07_2.iFRM07_2DONE = 1 Then
            My.Forms.frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
            My.Forms.frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1
            My.Forms.frm01NEW.tvInput.SelectedNode = Nothing
        End If
        ' The finish flag is set to 1 on every call, replacing any value read from field 38 or 47
        ' by the row readers.
        GlobVar_frm04.iFRMLOADFINISH = 1
        ' The second child node changes its image only when iANATYPE is 0. Otherwise it keeps its
        ' current image.
        If GlobVar_frm04_1.iANATYPE = 0 Then
            My.Forms.frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
            My.Forms.frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        End If
        ' Column 1, row 3 of the project-info grid always gets this fixed description, whatever
        ' values were loaded.
        My.Forms.frm01NEW.dgProInfo(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
    End Sub
#End Region

#Region "Load 7-3 Non Breaking"
    ''LOAD DATA FROM TEXT FILE
    Public Shared Sub ReadTruckLoadNonBreaking(ByVal Lineno As Integer)
        ''ASSIGN VALUES TO CONTROLS FROM TEXT FILE
        GlobVar_frm07_3.iBRAKINGCONDTION = CInt(TextSubLine(Lineno)(11))

        ' In this layout the fields don't appear in index order. Field 11 is the braking
        ' condition, fields 13 to 18 are the axle configurations, fields 1 to 10 are geometry, and
        ' field 12 is skipped.
        GlobVar_frm07_3.sSAXLECONFIG = TextSubLine(Lineno)(13)
        GlobVar_frm07_3.iSAXLECONFIG = CInt(TextSubLine(Lineno)(14))
        GlobVar_frm07_3.sDAXLECONFIG = TextSubLine(Lineno)(15)
        GlobVar_frm07_3.iDAXLECONFIG = CInt(TextSubLine(Lineno)(16))
        GlobVar_frm07_3.sTAXLECONFIG = TextSubLine(Lineno)(17)
        GlobVar_frm07_3.iTAXLECONFIG = CInt(TextSubLine(Lineno)(18))
        ' Fields 1 to 10 fill the same geometry values that ReadTruckLoadBreaking reads from
        ' fields 6 to 15.
        GlobVar_frm07_3.dAL1 = CDbl(TextSubLine(Lineno)(1))
        GlobVar_frm07_3.dAL2 = CDbl(TextSubLine(Lineno)(2))

        GlobVar_frm07_3.dH1 = CDbl(TextSubLine(Lineno)(3))
        GlobVar_frm07_3.dH2 = CDbl(TextSubLine(Lineno)(4))
        GlobVar_frm07_3.dH3 = CDbl(TextSubLine(Lineno)(5))

        GlobVar_frm07_3.dD1 = CDbl(TextSubLine(Lineno)(6))
        GlobVar_frm07_3.dD2 = CDbl(TextSubLine(Lineno)(7))
        GlobVar_frm07_3.dD3 = CDbl(TextSubLine(Lineno)(8))

        GlobVar_frm07_3.dW1 = CDbl(TextSubLine(Lineno)(9))
        GlobVar_frm07_3.dW2 = CDbl(TextSubLine(Lineno)(10))


        ' From here to the end, the fields line up with ReadTruckLoadBreaking's fields 30 to 47,
        ' eleven places earlier. The frm04 load-case values and the braking gradient and push
        ' pressure values are not read in this layout, so they keep their previous values.
        GlobVar_frm07_3.dSPEEDATBRAKE = CDbl(TextSubLine(Lineno)(19))
        GlobVar_frm07_3.dSTOPDIST = CDbl(TextSubLine(Lineno)(20))
        GlobVar_frm07_3.dSLOPE = CDbl(TextSubLine(Lineno)(21))
        GlobVar_frm07_3.dDL1 = CDbl(TextSubLine(Lineno)(22))
        GlobVar_frm07_3.dDS1 = CDbl(TextSubLine(Lineno)(23))
        GlobVar_frm07_3.dTL1 = CDbl(TextSubLine(Lineno)(24))
        GlobVar_frm07_3.dTS1 = CDbl(TextSubLine(Lineno)(25))
        GlobVar_frm07_3.dLOADEDRADIUS = CDbl(TextSubLine(Lineno)(26))
        GlobVar_frm07_3.iDRIVENOOFTIRES = CInt(TextSubLine(Lineno)(27))
        GlobVar_frm07_3.iTRAILNOOFTIRES = CInt(TextSubLine(Lineno)(28))
        GlobVar_frm07_3.dSTEERTIRELOAD = CDbl(TextSubLine(Lineno)(29))
        GlobVar_frm07_3.dDRIVETIRELOAD = CDbl(TextSubLine(Lineno)(30))
        GlobVar_frm07_3.dTRAILTIRELOAD = CDbl(TextSubLine(Lineno)(31))
        GlobVar_frm07_3.dSTEERFBC = CDbl(TextSubLine(Lineno)(32))
        GlobVar_frm07_3.dDRIVEFBC = CDbl(TextSubLine(Lineno)(33))
        GlobVar_frm07_3.dTRAILFBC = CDbl(TextSubLine(Lineno)(34))
        ' The done flag and load count are the last two fields, 35 and 36. A row shorter than 37
        ' fields fails here after all the earlier values have been stored.
        GlobVar_frm07_3.iFRM07_3DONE = CInt(TextSubLine(Lineno)(35))
        GlobVar_frm07_3.iFRM7_3NOOFLOAD = CInt(TextSubLine(Lineno)(36))
    End Sub
#End Region

#Region "Load 7-3 Breaking"
    ''LOAD DATA FROM TEXT FILE
    Public Shared Sub ReadTruckLoadBreaking(ByVal Lineno As Integer)
        ''ASSIGN VALUES TO CONTROLS FROM TEXT FILE
        GlobVar_frm04.sLCASE = TextSubLine(Lineno)(1)
        ' Fields 1 to 5 hold the frm04 load case name, its number, the type, the done flag and the
        ' load count. They push every frm07_3 field five places later than in the non-breaking
        ' layout.
        GlobVar_frm04.iLCASENO = CInt(TextSubLine(Lineno)(2))
        GlobVar_frm04.iTLTYPE = CInt(TextSubLine(Lineno)(3))
        GlobVar_frm04.iFRM04DONE = CInt(TextSubLine(Lineno)(4))
        GlobVar_frm04.iFRM04NOOFLOAD = CInt(TextSubLine(Lineno)(5))
        GlobVar_frm07_3.dAL1 = CDbl(TextSubLine(Lineno)(6))
        GlobVar_frm07_3.dAL2 = CDbl(TextSubLine(Lineno)(7))

        GlobVar_frm07_3.dH1 = CDbl(TextSubLine(Lineno)(8))
        GlobVar_frm07_3.dH2 = CDbl(TextSubLine(Lineno)(9))
        GlobVar_frm07_3.dH3 = CDbl(TextSubLine(Lineno)(10))

        GlobVar_frm07_3.dD1 = CDbl(TextSubLine(Lineno)(11))
        GlobVar_frm07_3.dD2 = CDbl(TextSubLine(Lineno)(12))
        GlobVar_frm07_3.dD3 = CDbl(TextSubLine(Lineno)(13))

        GlobVar_frm07_3.dW1 = CDbl(TextSubLine(Lineno)(14))
        GlobVar_frm07_3.dW2 = CDbl(TextSubLine(Lineno)(15))

        ' Field 16 is the braking condition and field 17 is skipped, matching the gap at field 12
        ' in the non-breaking layout.
        GlobVar_frm07_3.iBRAKINGCONDTION = CInt(TextSubLine(Lineno)(16))

        GlobVar_frm07_3.sSAXLECONFIG = TextSubLine(Lineno)(18)
        GlobVar_frm07_3.iSAXLECONFIG = CInt(TextSubLine(Lineno)(19))
        GlobVar_frm07_3.sDAXLECONFIG = TextSubLine(Lineno)(20)
        GlobVar_frm07_3.iDAXLECONFIG = CInt(TextSubLine(Lineno)(21))
        GlobVar_frm07_3.sTAXLECONFIG = TextSubLine(Lineno)(22)
        GlobVar_frm07_3.iTAXLECONFIG = CInt(TextSubLine(Lineno)(23))

        ' Fields 24 to 29 exist only in this layout. They are the steer, drive and trailer values
        ' for the two groups, BG and push pressure.
        GlobVar_frm07_3.dSTEERBG = CDbl(TextSubLine(Lineno)(24))
        GlobVar_frm07_3.dDRIVEBG = CDbl(TextSubLine(Lineno)(25))
        GlobVar_frm07_3.dTRAILERBG = CDbl(TextSubLine(Lineno)(26))

        GlobVar_frm07_3.dSTEERPUSHPRESSURE = CDbl(TextSubLine(Lineno)(27))
        GlobVar_frm07_3.dDRIVEPUSHPRESSURE = CDbl(TextSubLine(Lineno)(28))
        GlobVar_frm07_3.dTRAILERPUSHPRESSURE = CDbl(TextSubLine(Lineno)(29))

        ' Fields 30 to 47 mirror the non-breaking fields 19 to 36 in the same order.
        GlobVar_frm07_3.dSPEEDATBRAKE = CDbl(TextSubLine(Lineno)(30))
        GlobVar_frm07_3.dSTOPDIST = CDbl(TextSubLine(Lineno)(31))
        GlobVar_frm07_3.dSLOPE = CDbl(TextSubLine(Lineno)(32))
        GlobVar_frm07_3.dDL1 = CDbl(TextSubLine(Lineno)(33))
        GlobVar_frm07_3.dDS1 = CDbl(TextSubLine(Lineno)(34))
        GlobVar_frm07_3.dTL1 = CDbl(TextSubLine(Lineno)(35))
        GlobVar_frm07_3.dTS1 = CDbl(TextSubLine(Lineno)(36))
        GlobVar_frm07_3.dLOADEDRADIUS = CDbl(TextSubLine(Lineno)(37))
        GlobVar_frm07_3.iDRIVENOOFTIRES = CInt(TextSubLine(Lineno)(38))
        GlobVar_frm07_3.iTRAILNOOFTIRES = CInt(TextSubLine(Lineno)(39))
        GlobVar_frm07_3.dSTEERTIRELOAD = CDbl(TextSubLine(Lineno)(40))
        GlobVar_frm07_3.dDRIVETIRELOAD = CDbl(TextSubLine(Lineno)(41))
        GlobVar_frm07_3.dTRAILTIRELOAD = CDbl(TextSubLine(Lineno)(42))
        GlobVar_frm07_3.dSTEERFBC = CDbl(TextSubLine(Lineno)(43))
        GlobVar_frm07_3.dDRIVEFBC = CDbl(TextSubLine(Lineno)(44))
        GlobVar_frm07_3.dTRAILFBC = CDbl(TextSubLine(Lineno)(45))
        ' This layout needs at least 48 fields. A shorter row fails on the index after all the
        ' earlier fields have been stored.
        GlobVar_frm07_3.iFRM07_3DONE = CInt(TextSubLine(Lineno)(46))
        GlobVar_frm07_3.iFRM7_3NOOFLOAD = CInt(TextSubLine(Lineno)(47))

    End Sub
#End Region

End Class
