' Loads the layer section of the project text file into shared arrays and shows it on the main
' form. ReadLayerTxtFile reads one line that has already been split into fields. It takes the
' layer count and the asphalt, PCC and other material counts, parses one comma-separated row per
' layer, and sizes every per-layer and per-material array. ReadAspLMat later fills the slots of a
' single asphalt material, so it can only run after that sizing. ReadLayerTxtFileC rebuilds the
' layer nodes of the input tree and the project info grid from the same arrays. All three share
' data only through module-level variables and TextSubLine, which holds each file line as an array
' of fields.
Partial Public Class FunReadOwnTxtFile

    ''' <summary>
    ''' ReadLayerTxtFile(1) MEANS WE READ FIRST LINE FROM THE .TXT2 FILE FOR LATER USE TO INITIALIZE THE APPROP. GLOB VARIABLES
    ''' </summary>
    ''' <param name="Lineno"></param>
    ''' <remarks></remarks>
    Public Shared Sub ReadLayerTxtFile(ByVal Lineno As Integer)
        'BTW THE ORDER OF LAYER SECTION IN THE FILE 'TEXT2' MUST BE AS FOLLOWS
        'KEYWORD
        'FRM09DONE
        'FRM10DONE
        'FRM10_1DONE
        'FRM11DONE
        'NOOFLAYERS       8
        'LAYERNO,LAYERTYPE,LAYERMAT,LAYERTHICKNESS,SOILUNITWEIGHT - THERE WOULD BE NLAYERS ROWS 
        'NO.OF ASPHALT, PCC,UM,DM MATERIALS. 
        '************NOTE USED 5 SPACES FOR THE ABOVE ROWS. AND CONTIINUE WITH KEYWORDS SUCH AS DATABASE FILES ETC.



        Dim myarray(3) As String
        Dim i As Integer


        ' Only fields 0, 1 and 3 are used at the head of the line; field 2 is skipped. Each string
        ' field is converted to Integer implicitly.
        iFRM09DONE = TextSubLine(Lineno)(0)
        iFRM09NOOFLOAD = TextSubLine(Lineno)(1)
        iNLAYERS = TextSubLine(Lineno)(3)

        ' ReDim without Preserve discards any earlier layer data. With zero layers the upper bound
        ' is -1, which gives empty arrays.
        ReDim GlobVar_frm09.iLAYERNO(iNLAYERS - 1), sLAYERTYPE(iNLAYERS - 1), sLAYERMAT(iNLAYERS - 1), dLAYERTHICKNESS(iNLAYERS - 1), dMATUNITWEIGHT(iNLAYERS - 1)
        ReDim GlobVar_frm10.iTMTYPE(iNLAYERS - 1)

        ' These counts decide which blocks below run. A count of zero leaves that group's arrays
        ' untouched.
        iNOOFASPMAT = TextSubLine(Lineno)(4)
        iNOOFPCCMAT = TextSubLine(Lineno)(5)
        iNOOFUMAT = TextSubLine(Lineno)(6)

        ' Layer rows start at field 7, so three layers use fields 7, 8 and 9.
        For i = 0 To iNLAYERS - 1

            ' Each row must hold at least five comma-separated values in the order number, type,
            ' material, thickness, unit weight. The Split result replaces the four-slot array
            ' declared above.
            myarray = TextSubLine(Lineno)(i + 7).Split(",")

            GlobVar_frm09.iLAYERNO(i) = myarray(0)
            sLAYERTYPE(i) = myarray(1)
            sLAYERMAT(i) = myarray(2)
            ' The invariant culture makes "12.5" parse as twelve and a half on every machine,
            ' whatever its locale.
            dLAYERTHICKNESS(i) = Double.Parse(myarray(3), Globalization.CultureInfo.InvariantCulture)
            dMATUNITWEIGHT(i) = Double.Parse(myarray(4), Globalization.CultureInfo.InvariantCulture)
        Next

        If iNOOFASPMAT > 0 Then
            ReDim GlobVar_frm10.iFRM10NOOFLOAD(iNOOFASPMAT - 1), GlobVar_frm10.iFRM10DONE(iNOOFASPMAT - 1), iTMVTYPE(iNOOFASPMAT - 1)
            ReDim dASPLMATE(iNOOFASPMAT - 1), dASPLMATCONSTPOISS(iNOOFASPMAT - 1), dASPLMATMODELPOISS(iNOOFASPMAT - 1), _
                dASPLMATMODELPOISSEQNa(iNOOFASPMAT - 1), dASPLMATMODELPOISSEQNb(iNOOFASPMAT - 1), dASPLMATDAMP(iNOOFASPMAT - 1), iASPLMATPOISSTYPE(iNOOFASPMAT - 1), iASPMATTYPE(iNOOFASPMAT - 1)
            ' The temperature and frequency tables have room for six entries per material (indices
            ' 0 to 5). The E* table is six by six.
            ReDim iASPDTENOOFTEMP(iNOOFASPMAT - 1), iASPDTENOOFFREQ(iNOOFASPMAT - 1), dASPDTEREFTEMP(iNOOFASPMAT - 1), dASPDTETEMP(iNOOFASPMAT - 1, 5), dASPDTEFREQ(iNOOFASPMAT - 1, 5), dASPDTESTAR(iNOOFASPMAT - 1, 5, 5)

            ' Each material starts with three temperatures and three frequencies until its own
            ' data is read.
            For i = 0 To iNOOFASPMAT - 1
                iASPDTENOOFTEMP(i) = 3
                iASPDTENOOFFREQ(i) = 3
            Next
            ReDim dASPDTCONSTDAMP(iNOOFASPMAT - 1), iASPDTDAMPTYPE(iNOOFASPMAT - 1), dASPDTEPHASEDAMP(iNOOFASPMAT - 1, 5, 5)
            ReDim dASPDTECONSTPOISS(iNOOFASPMAT - 1), dASPDTEMODELPOISS(iNOOFASPMAT - 1), dASPDTEMODELPOISSa(iNOOFASPMAT - 1), dASPDTEMODELPOISSb(iNOOFASPMAT - 1), iASPDTPOISSTYPE(iNOOFASPMAT - 1)
            ReDim dASPDTFREQFREQ(iNOOFASPMAT - 1), dASPDTFREQPOISS(iNOOFASPMAT - 1)
            ' Each material's frequency and Poisson arrays are jagged, and every one starts with a
            ' single element at index 0.
            For i = 0 To iNOOFASPMAT - 1
                ReDim dASPDTFREQFREQ(i)(0), dASPDTFREQPOISS(i)(0)
            Next

            ReDim dA(iNOOFASPMAT - 1), dVTS(iNOOFASPMAT - 1), iASPDTBINDERDATATYPE(iNOOFASPMAT - 1), iASPDTSUPERTNOTEMP(iNOOFASPMAT - 1), dASPDTSUPERTTEMP(iNOOFASPMAT - 1, 5), dASPDTSUPERTG(iNOOFASPMAT - 1, 5), dASPDTSUPERTPANGLE(iNOOFASPMAT - 1, 5)
            ReDim dASPDTCONVBTSPT(iNOOFASPMAT - 1), dASPDTCONVBTSPBP(iNOOFASPMAT - 1), dASPDTCONVBTAVT(iNOOFASPMAT - 1), _
                dASPDTCONVBTAVBP(iNOOFASPMAT - 1), dASPDTCONVBTKVT(iNOOFASPMAT - 1), dASPDTCONVBTKVBP(iNOOFASPMAT - 1), dASPDTCONVBTSGT(iNOOFASPMAT - 1), _
                dASPDTCONVBTSGBP(iNOOFASPMAT - 1), dASPDTCONVBTPT(iNOOFASPMAT - 1), dASPDTCONVBTPBP(iNOOFASPMAT - 1), dASPDTCONVBTBVT(iNOOFASPMAT - 1), dASPDTCONVBTBVBP(iNOOFASPMAT - 1)

            ReDim sHTEMP(iNOOFASPMAT - 1), sLTEMP(iNOOFASPMAT - 1), iHTEMPINDEX(iNOOFASPMAT - 1), iLTEMPINDEX(iNOOFASPMAT - 1)
            ReDim sSUPERBGRADE(iNOOFASPMAT - 1), sCONVBG(iNOOFASPMAT - 1), sPENG(iNOOFASPMAT - 1)
            ReDim dASPANATEMP(iNOOFASPMAT - 1), dASPANAVISCO(iNOOFASPMAT - 1)
            ReDim dASPWMAGG34(iNOOFASPMAT - 1), dASPWMAGG38(iNOOFASPMAT - 1), dASPWMAGG4(iNOOFASPMAT - 1), dASPWMAGG200(iNOOFASPMAT - 1), dASPWMVPVBEFF(iNOOFASPMAT - 1), _
                dASPWMVPVA(iNOOFASPMAT - 1), dASPWMVPUW(iNOOFASPMAT - 1), dASPWMECONSTPOISS(iNOOFASPMAT - 1), dASPWMMODELPOISS(iNOOFASPMAT - 1), dASPWMMODELPOISSa(iNOOFASPMAT - 1), dASPWMMODELPOISSb(iNOOFASPMAT - 1), iASPWMPOISSTYPE(iNOOFASPMAT - 1)
            ReDim dASPWMFREQFREQ(iNOOFASPMAT - 1), dASPWMFREQPOISS(iNOOFASPMAT - 1)
            For i = 0 To iNOOFASPMAT - 1
                ReDim dASPWMFREQFREQ(i)(0), dASPWMFREQPOISS(i)(0)
            Next

            ReDim dASPWMCONSTDAMP(iNOOFASPMAT - 1), iASPWMBINDERDATATYPE(iNOOFASPMAT - 1), dASPWMSUPERTTEMP(iNOOFASPMAT - 1, 5), _
                    dASPWMSUPERTG(iNOOFASPMAT - 1, 5), dASPWMSUPERTPANGLE(iNOOFASPMAT - 1, 5), iASPWMSUPERTNOTEMP(iNOOFASPMAT - 1)
            ReDim dASPWMCONVBTSPT(iNOOFASPMAT - 1), dASPWMCONVBTSPBP(iNOOFASPMAT - 1), dASPWMCONVBTAVT(iNOOFASPMAT - 1), dASPWMCONVBTAVBP(iNOOFASPMAT - 1), _
                  dASPWMCONVBTKVT(iNOOFASPMAT - 1), dASPWMCONVBTKVBP(iNOOFASPMAT - 1), dASPWMCONVBTSGT(iNOOFASPMAT - 1), dASPWMCONVBTSGBP(iNOOFASPMAT - 1), _
                  dASPWMCONVBTPT(iNOOFASPMAT - 1), dASPWMCONVBTPBP(iNOOFASPMAT - 1), dASPWMCONVBTBVT(iNOOFASPMAT - 1), dASPWMCONVBTBVBP(iNOOFASPMAT - 1)
            ReDim sWMHTEMP(iNOOFASPMAT - 1), sWMLTEMP(iNOOFASPMAT - 1), sWMSUPERBGRADE(iNOOFASPMAT - 1), iWMHTEMPINDEX(iNOOFASPMAT - 1), iWMLTEMPINDEX(iNOOFASPMAT - 1), sWMCONVBG(iNOOFASPMAT - 1), sWMPENG(iNOOFASPMAT - 1)
            ReDim dWMASPANATEMP(iNOOFASPMAT - 1), dWMASPANAVISCO(iNOOFASPMAT - 1)

            ReDim iASPUMNO(iNOOFASPMAT - 1), dASPUMFREQ(iNOOFASPMAT - 1), _
            dASPUMESTAR(iNOOFASPMAT - 1), dASPUMPOISS(iNOOFASPMAT - 1), dASPUMDAMP(iNOOFASPMAT - 1)
            For i = 0 To iNOOFASPMAT - 1
                ReDim dASPUMFREQ(i)(0), dASPUMESTAR(i)(0), dASPUMPOISS(i)(0), dASPUMDAMP(i)(0)
            Next

            ReDim dMESTARE(iNOOFASPMAT - 1), dMESTARANAFREQ(iNOOFASPMAT - 1), dMESTAERDAMP(iNOOFASPMAT - 1), dMESTAERPOISS(iNOOFASPMAT - 1)
            For i = 0 To iNOOFASPMAT - 1
                ' Every asphalt material gets 21 slots (indices 0 to 20) in each of these four
                ' series.
                ReDim dMESTARE(i)(20), dMESTARANAFREQ(i)(20), dMESTAERDAMP(i)(20), dMESTAERPOISS(i)(20)

            Next i

            ReDim dMESTARALPHA(iNOOFASPMAT - 1), dMESTARBETA(iNOOFASPMAT - 1), dMESTARGAMA(iNOOFASPMAT - 1), dMESTARDELTA(iNOOFASPMAT - 1), dMESTARC(iNOOFASPMAT - 1), dMESTARSHIFTA(iNOOFASPMAT - 1), dMESTARSHIFTB(iNOOFASPMAT - 1), dMESTARSHIFTC(iNOOFASPMAT - 1)

            ' The loop runs from 1 to the count and writes index i - 1. It marks each asphalt
            ' material as not done and with no loads.
            For i = 1 To iNOOFASPMAT
                GlobVar_frm10.iFRM10NOOFLOAD(i - 1) = 0
                GlobVar_frm10.iFRM10DONE(i - 1) = 0
            Next
        End If

        If iNOOFPCCMAT > 0 Then
            ' PCC materials get the same zeroed done and load flags.
            ReDim dPCCE(iNOOFPCCMAT - 1), dPCCPOISS(iNOOFPCCMAT - 1), iFRM10_1NOOFLOAD(iNOOFPCCMAT - 1), iFRM10_1DONE(iNOOFPCCMAT - 1)
            For i = 1 To iNOOFPCCMAT
                iFRM10_1NOOFLOAD(i - 1) = 0
                iFRM10_1DONE(i - 1) = 0
            Next

        End If
        If iNOOFUMAT > 0 Then
            ' The other materials also have their identifier reset to 0 along with the flags.
            ReDim sUMATSTTYPE(iNOOFUMAT - 1), iUMATSTTYPE(iNOOFUMAT - 1), dUMATCBR(iNOOFUMAT - 1), dUMATR(iNOOFUMAT - 1), dUMATE(iNOOFUMAT - 1), dUMATPOISS(iNOOFUMAT - 1), dUMATDAMP(iNOOFUMAT - 1), iFRM11NOOFLOAD(iNOOFUMAT - 1), iMATEIDENTIFIER(iNOOFUMAT - 1), iFRM11DONE(iNOOFUMAT - 1)
            For i = 1 To iNOOFUMAT
                iFRM11NOOFLOAD(i - 1) = 0
                iFRM11DONE(i - 1) = 0
                iMATEIDENTIFIER(i - 1) = 0
            Next
        End If
    End Sub


    ''' <summary>
    ''' Reads iNLAYERS, sLAYERTYPE, dLAYERTHICKNESS and sLENGTHUNIT, so it is meaningful only after
    ''' ReadLayerTxtFile has filled them.
    ''' </summary>
    Public Shared Sub ReadLayerTxtFileC()

        'DisplayInTree
        'DisplayDPwitf2datgrid.text in response to the text file TEXT2
        Dim a As String
        Dim b As String
        Dim i As Integer

        If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes.Count > 0 Then
            ' The upper bound is evaluated once when the loop starts, and each pass removes the
            ' first node. All existing layer nodes are therefore cleared.
            For i = 0 To frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes.Count - 1
                frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes.RemoveAt(0)

            Next
        End If

        If iNLAYERS > 0 Then
            ' The grid indexer is (column, row). The layer count goes to column 1 of row 4, and
            ' the layers fill rows 5 onward.
            frm01NEW.dgProInfo(1, 4).Value = CStr(iNLAYERS)
            'BTW WE NEED HERE TO ENSURE THAT ONLY SURFACE LAYER ONCE IS ALLOWED. NO ASSSIGNING LAYERS ANOTHER THAN FROM FRM09.
            For i = 0 To iNLAYERS - 1
                ' For index 0 with type "X", the key is "Layer 1" and the text is "Layer 1- X".
                b = "Layer " & CStr(i + 1) & "- " & sLAYERTYPE(i) 'FOR LAYER 8 - LIST ASPHALT ONLY FOR THE TOP NO LAYERS
                a = "Layer " & CStr(i + 1)
                frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes.Add(a, b)
                frm01NEW.tvInput.Nodes(0).Nodes(3).ExpandAll()
                ' Nodes(i) is the node just added, because the list was emptied above.
                frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(i).BackColor = Color.FromKnownColor(KnownColor.Info)
                frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(i).ForeColor = Color.FromKnownColor(KnownColor.GrayText)
                frm01NEW.dgProInfo(0, 5 + i).Value = "Layer " & CStr(i + 1)
                ' The thickness is joined directly to sLENGTHUNIT with no space, inside
                ' parentheses after the type.
                frm01NEW.dgProInfo(1, 5 + i).Value = sLAYERTYPE(i) & " (" & dLAYERTHICKNESS(i) & sLENGTHUNIT & ")"
            Next
        End If

        ' Node 2 is given image 1 for both its normal and its selected state.
        frm01NEW.tvInput.Nodes(0).Nodes(2).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(2).ImageIndex = 1
        frm01NEW.tvInput.SelectedNode = Nothing

    End Sub
    ''' <summary>
    ''' ASPHALT MIXTURE.
    ''' </summary>
    ''' <param name="Matno"></param>
    ''' <param name="AspMatNo"></param>
    ''' <param name="Lineno"></param>
    ''' <remarks></remarks>

    Public Shared Sub ReadAspLMat(ByVal Matno As Integer, ByVal AspMatNo As Integer, ByVal Lineno As Integer)

        ' AspMatNo is 1-based. iASPMATINDEX keeps the zero-based index of the material read last.
        iASPMATINDEX = AspMatNo - 1
        GlobVar_frm10.iFRM10DONE(AspMatNo - 1) = TextSubLine(Lineno)(3)
        GlobVar_frm10.iFRM10NOOFLOAD(AspMatNo - 1) = TextSubLine(Lineno)(4)
        iASPMATTYPE(AspMatNo - 1) = TextSubLine(Lineno)(5)
        ' These fields use implicit conversion, which follows the current culture, unlike the
        ' invariant parsing of the layer rows.
        dASPLMATE(AspMatNo - 1) = TextSubLine(Lineno)(6)
        dASPLMATDAMP(AspMatNo - 1) = TextSubLine(Lineno)(7)
        ' Matno indexes per-layer arrays, so here it is the layer's 1-based number rather than the
        ' material number.
        dMATUNITWEIGHT(Matno - 1) = TextSubLine(Lineno)(8)
        iASPLMATPOISSTYPE(AspMatNo - 1) = TextSubLine(Lineno)(9)

        GlobVar_frm10.iTMTYPE(Matno - 1) = TextSubLine(Lineno)(10)

        ' With Poisson type 0 the constant is in field 13. Any other type reads a and b from
        ' fields 13 and 14 and the ratio from field 15. Fields 11 and 12 are not read.
        If iASPLMATPOISSTYPE(AspMatNo - 1) = 0 Then
            dASPLMATCONSTPOISS(AspMatNo - 1) = TextSubLine(Lineno)(13)
        Else
            dASPLMATMODELPOISSEQNa(AspMatNo - 1) = TextSubLine(Lineno)(13)
            dASPLMATMODELPOISSEQNb(AspMatNo - 1) = TextSubLine(Lineno)(14)
            dASPLMATMODELPOISS(AspMatNo - 1) = TextSubLine(Lineno)(15)
        End If
    End Sub

End Class
