' Reads the asphalt material records of a project text file into shared arrays and updates the
' input tree and grids of the open forms. Each reader takes a field list from TextSubLine(Lineno)
' at fixed field positions and stores the values at index MatNo - 1 or AspMatNo - 1, so both
' numbers are one-based. Comma lists inside a field are split, and Double.Parse with the invariant
' culture reads them, so they expect a dot as the decimal mark. Some readers depend on counts
' stored by others: ReadAspVMatPhaseDamp reuses the temperature and frequency counts that
' ReadAspVMatEstar stored for the same AspMatNo. ReadAspLMatC and ReadAspVMatDTC mark a layer's
' tree node as complete and enable the OK button of frm10AspMat.
Partial Public Class FunReadOwnTxtFile


#Region "ReadAspLMat_()"
    ''' <summary>
    ''' Sets image index 1 on the layer's node under the fourth child of the tree root. It then
    ''' counts how many of the iNLAYERS layer nodes carry that image. For example, with iNLAYERS =
    ''' 3, nodes 1 and 3 already marked and MatNo = 2, k reaches 3 and the parent node is marked
    ''' too.
    ''' </summary>
    Public Shared Sub ReadAspLMatC(ByVal MatNo As Integer)
        Dim i As Integer
        Dim k As Integer
        k = 0
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).ImageIndex = 1
        For i = 0 To iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(i).ImageIndex = 1 Then
                k = k + 1
            End If
        Next i
        ' The parent node is marked only when every layer node is marked. A single unmarked layer
        ' leaves the parent unchanged.
        If k = iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If

        frm01NEW.tvInput.SelectedNode = Nothing
        frm10AspMat.btnOK.Enabled = True
    End Sub

#End Region

#Region "ReadAspVMat_()"

#Region "ReadAspV_Eq-star type"
    ''' <summary>
    ''' Fields used: 2 is the temperature count, 3 the frequency count, 4 the TM type, 5 the
    ''' frequency list and 6 the temperature list. Fields 7 onward hold one E* row per temperature.
    ''' The material type is set to 1, which ReadAspVMatDTC later reads to choose dASPANATEMP for
    ''' the analysis temperature row.
    ''' </summary>
    Public Shared Sub ReadAspVMatEstar(ByVal MatNo As Integer, ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim No As Integer
        Dim TempFreq() As String
        Dim Dummy(0 To 0, 0 To 0) As String
        Dim FrmBtmNo As Integer
        Dim LineNumber As Integer
        i = 0
        iASPMATTYPE(AspMatNo - 1) = 1

        iASPDTENOOFTEMP(AspMatNo - 1) = TextSubLine(Lineno)(2)
        iASPDTENOOFFREQ(AspMatNo - 1) = TextSubLine(Lineno)(3)
        iTMTYPE(MatNo - 1) = TextSubLine(Lineno)(4)

        ' This ReDim sets a size, but the next line replaces TempFreq with whatever array
        ' ExtractNumbers returns.
        ReDim TempFreq(0 To iASPDTENOOFFREQ(AspMatNo - 1) - 1)
        TempFreq = ExtractNumbers(TextSubLine(Lineno)(5), ",", iASPDTENOOFFREQ(AspMatNo - 1))

        For i = 0 To iASPDTENOOFFREQ(AspMatNo - 1) - 1
            dASPDTEFREQ(AspMatNo - 1, i) = Double.Parse(TempFreq(i), Globalization.CultureInfo.InvariantCulture)
        Next i

        ReDim TempFreq(0 To iASPDTENOOFTEMP(AspMatNo - 1) - 1)
        TempFreq = ExtractNumbers(TextSubLine(Lineno)(6), ",", iASPDTENOOFTEMP(AspMatNo - 1))
        For i = 0 To iASPDTENOOFTEMP(AspMatNo - 1) - 1
            dASPDTETEMP(AspMatNo - 1, i) = Double.Parse(TempFreq(i), Globalization.CultureInfo.InvariantCulture)
        Next i

        ' Row i of the table comes from field 7 + i, and j runs over the frequencies. For example,
        ' with 2 temperatures and 3 frequencies, fields 7 and 8 each hold 3 comma-separated
        ' values, stored at [i, 0..2].
        For i = 0 To iASPDTENOOFTEMP(AspMatNo - 1) - 1
            TempFreq = ExtractNumbers(TextSubLine(Lineno)(7 + i), ",", iASPDTENOOFFREQ(AspMatNo - 1) - 1)
            For j = 0 To iASPDTENOOFFREQ(AspMatNo - 1) - 1
                dASPDTESTAR(AspMatNo - 1, i, j) = Double.Parse(TempFreq(j), Globalization.CultureInfo.InvariantCulture)
            Next j
        Next i


        ' The field after the last table row is not read. With 2 temperatures, the table uses
        ' fields 7 and 8, field 9 is skipped, the reference temperature is field 10, the load
        ' count is field 12 and the done flag is field 14.
        No = iASPDTENOOFTEMP(AspMatNo - 1) + 8
        dASPDTEREFTEMP(AspMatNo - 1) = TextSubLine(Lineno)(No)

        iFRM10NOOFLOAD(AspMatNo - 1) = TextSubLine(Lineno)(No + 2)
        iFRM10DONE(AspMatNo - 1) = TextSubLine(Lineno)(No + 4)

    End Sub
#End Region

#Region "ReadASPVMatConstPoiss()"
    ''' <summary>
    ''' Field 2 gives the Poisson type and field 4 the constant value. Both are assigned from text
    ''' by implicit conversion, and field 3 is not read.
    ''' </summary>
    Public Shared Sub ReadAspVMatConstPoiss(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        iASPDTPOISSTYPE(AspMatNo - 1) = TextSubLine(Lineno)(2)
        dASPDTECONSTPOISS(AspMatNo - 1) = TextSubLine(Lineno)(4)
    End Sub
#End Region

#Region "ReadASPVMatModelPoiss()"
    ''' <summary>
    ''' Field 4 must hold at least three comma-separated numbers: the base value, then the a and b
    ''' coefficients. With fewer, the index into TempFreq fails.
    ''' </summary>
    Public Shared Sub ReadAspVMatModelPoiss(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        Dim TempFreq(0 To 2) As String
        iASPDTPOISSTYPE(AspMatNo - 1) = TextSubLine(Lineno)(2)
        TempFreq = TextSubLine(Lineno)(4).Split(",")

        dASPDTEMODELPOISS(AspMatNo - 1) = Double.Parse(TempFreq(0), Globalization.CultureInfo.InvariantCulture)
        dASPDTEMODELPOISSa(AspMatNo - 1) = Double.Parse(TempFreq(1), Globalization.CultureInfo.InvariantCulture)
        dASPDTEMODELPOISSb(AspMatNo - 1) = Double.Parse(TempFreq(2), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region

#Region "ReadASPVMatfreqPoiss()"
    ''' <summary>
    ''' Field 4 gives the frequency count, and both per-material arrays are resized to indexes 0
    ''' through that count. Field 5 supplies the frequencies and field 6 the Poisson ratios.
    ''' </summary>
    Public Shared Sub ReadAspVMatfreqPoiss(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        Dim i As Integer
        Dim Counter As Integer
        Dim NumberofFreq As Integer
        Counter = 0 : NumberofFreq = 0
        iASPDTPOISSTYPE(AspMatNo - 1) = TextSubLine(Lineno)(2)
        NumberofFreq = TextSubLine(Lineno)(4)
        ' ReDim without Preserve drops any values stored earlier for this material before the
        ' lists are read again.
        ReDim dASPDTFREQFREQ(AspMatNo - 1)(0 To NumberofFreq)
        ReDim dASPDTFREQPOISS(AspMatNo - 1)(0 To NumberofFreq)
        Dim Values() As String
        Values = TextSubLine(Lineno)(5).Split(",")
        For i = 0 To Values.GetUpperBound(0)
            ' Entries that do not parse as numbers, such as empty entries between commas, are
            ' skipped. Counter advances only on parsed values, so "1,,10" stores 1 at index 0 and
            ' 10 at index 1.
            If Double.TryParse(Values(i), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing) Then
                dASPDTFREQFREQ(AspMatNo - 1)(Counter) = Double.Parse(Values(i), Globalization.CultureInfo.InvariantCulture)
                Counter = Counter + 1
            End If
        Next
        Values = TextSubLine(Lineno)(6).Split(",")
        Counter = 0
        For i = 0 To Values.GetUpperBound(0)
            If Double.TryParse(Values(i), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing) Then
                dASPDTFREQPOISS(AspMatNo - 1)(Counter) = Double.Parse(Values(i), Globalization.CultureInfo.InvariantCulture)
                Counter = Counter + 1
            End If
        Next
    End Sub
#End Region

#Region "ReadAspVMatConstDamp()"
    ''' <summary>
    ''' Field 2 gives the damping type and field 4 the constant damping value.
    ''' </summary>
    Public Shared Sub ReadAspVMatConstDamp(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        iASPDTDAMPTYPE(AspMatNo - 1) = TextSubLine(Lineno)(2)
        dASPDTCONSTDAMP(AspMatNo - 1) = TextSubLine(Lineno)(4)

    End Sub
#End Region

#Region "ReadAspVMatPhaseAng()"
    ''' <summary>
    ''' The array sizes and loop bounds come from iASPDTENOOFFREQ and iASPDTENOOFTEMP.
    ''' ReadAspVMatEstar must therefore have run for the same AspMatNo first; otherwise the counts
    ''' are whatever the arrays held before. Row i of the phase angles comes from field 4 + i.
    ''' </summary>
    Public Shared Sub ReadAspVMatPhaseDamp(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        Dim TempFreq(0 To iASPDTENOOFFREQ(AspMatNo - 1) - 1) As String
        Dim i As Integer
        Dim j As Integer

        iASPDTDAMPTYPE(AspMatNo - 1) = TextSubLine(Lineno)(2)

        For i = 0 To iASPDTENOOFTEMP(AspMatNo - 1) - 1
            TempFreq = TextSubLine(Lineno)(i + 4).Split(",")

            For j = 0 To iASPDTENOOFFREQ(AspMatNo - 1) - 1
                dASPDTEPHASEDAMP(AspMatNo - 1, i, j) = Double.Parse(TempFreq(j), Globalization.CultureInfo.InvariantCulture)
            Next j
        Next i
    End Sub
#End Region

#Region "ReadASPVMatBinderL11()"
    ''' <summary>
    ''' Field 3 gives the binder data type and field 4 the temperature count n. Fields 5, 6 and 7
    ''' are comma lists read for their first n entries into the temperature, G and phase angle
    ''' arrays.
    ''' </summary>
    Public Shared Sub ReadAspVmatBinderL11(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim TempFreq() As String
        iASPDTBINDERDATATYPE(MatNo - 1) = TextSubLine(Lineno)(3)
        iASPDTSUPERTNOTEMP(MatNo - 1) = TextSubLine(Lineno)(4)
        ReDim TempFreq(0 To iASPDTSUPERTNOTEMP(MatNo - 1) - 1)
        TempFreq = TextSubLine(Lineno)(5).Split(",")
        For i = 0 To iASPDTSUPERTNOTEMP(MatNo - 1) - 1
            dASPDTSUPERTTEMP(MatNo - 1, i) = Double.Parse(TempFreq(i), Globalization.CultureInfo.InvariantCulture)
        Next
        TempFreq = TextSubLine(Lineno)(6).Split(",")
        For i = 0 To iASPDTSUPERTNOTEMP(MatNo - 1) - 1
            dASPDTSUPERTG(MatNo - 1, i) = Double.Parse(TempFreq(i), Globalization.CultureInfo.InvariantCulture)
        Next
        TempFreq = TextSubLine(Lineno)(7).Split(",")
        For j = 0 To iASPDTSUPERTNOTEMP(MatNo - 1) - 1
            dASPDTSUPERTPANGLE(MatNo - 1, j) = Double.Parse(TempFreq(j), Globalization.CultureInfo.InvariantCulture)
        Next
        ' Field 8 holds four comma values in the order dA, dVTS, analysis temperature, analysis
        ' viscosity. The other binder readers use the same order in their last field.
        ReDim TempFreq(0 To 3)
        TempFreq = TextSubLine(Lineno)(8).Split(",")
        dA(MatNo - 1) = Double.Parse(TempFreq(0), Globalization.CultureInfo.InvariantCulture)
        dVTS(MatNo - 1) = Double.Parse(TempFreq(1), Globalization.CultureInfo.InvariantCulture)
        dASPANATEMP(MatNo - 1) = Double.Parse(TempFreq(2), Globalization.CultureInfo.InvariantCulture)
        dASPANAVISCO(MatNo - 1) = Double.Parse(TempFreq(3), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region
#Region "ReadASPVMatBinderL12()"
    ''' <summary>
    ''' Fields 4 through 15 are twelve single values, each converted implicitly into its own
    ''' per-material array. Field 16 then holds the four trailing values.
    ''' </summary>
    Public Shared Sub ReadAspVmatBinderL12(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        Dim TempFreq(0 To 3) As String
        'offline analysis Binder data type
        iASPDTBINDERDATATYPE(AspMatNo - 1) = TextSubLine(Lineno)(3)
        dASPDTCONVBTSPT(AspMatNo - 1) = TextSubLine(Lineno)(4)
        dASPDTCONVBTSPBP(AspMatNo - 1) = TextSubLine(Lineno)(5)
        dASPDTCONVBTAVT(AspMatNo - 1) = TextSubLine(Lineno)(6)
        dASPDTCONVBTAVBP(AspMatNo - 1) = TextSubLine(Lineno)(7)
        dASPDTCONVBTKVT(AspMatNo - 1) = TextSubLine(Lineno)(8)
        dASPDTCONVBTKVBP(AspMatNo - 1) = TextSubLine(Lineno)(9)
        dASPDTCONVBTPT(AspMatNo - 1) = TextSubLine(Lineno)(10)
        dASPDTCONVBTPBP(AspMatNo - 1) = TextSubLine(Lineno)(11)
        dASPDTCONVBTBVT(AspMatNo - 1) = TextSubLine(Lineno)(12)
        dASPDTCONVBTBVBP(AspMatNo - 1) = TextSubLine(Lineno)(13)
        dASPDTCONVBTSGT(AspMatNo - 1) = TextSubLine(Lineno)(14)
        dASPDTCONVBTSGBP(AspMatNo - 1) = TextSubLine(Lineno)(15)
        ReDim TempFreq(0 To 3)
        TempFreq = TextSubLine(Lineno)(16).Split(",")
        dA(AspMatNo - 1) = Double.Parse(TempFreq(0), Globalization.CultureInfo.InvariantCulture)
        dVTS(AspMatNo - 1) = Double.Parse(TempFreq(1), Globalization.CultureInfo.InvariantCulture)
        dASPANATEMP(AspMatNo - 1) = Double.Parse(TempFreq(2), Globalization.CultureInfo.InvariantCulture)
        dASPANAVISCO(AspMatNo - 1) = Double.Parse(TempFreq(3), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region

#Region "ReadAspVmatBinderL21()"
    ''' <summary>
    ''' Field 4 holds two indexes, high then low, converted implicitly to integers. Field 5 holds
    ''' the matching two texts, stored as strings.
    ''' </summary>
    Public Shared Sub ReadAspVmatBinderL21(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim TempFreq(0 To 1) As String
        iASPDTBINDERDATATYPE(MatNo - 1) = TextSubLine(Lineno)(3)
        TempFreq = TextSubLine(Lineno)(4).Split(",")
        iHTEMPINDEX(MatNo - 1) = TempFreq(0)
        iLTEMPINDEX(MatNo - 1) = TempFreq(1)

        TempFreq = TextSubLine(Lineno)(5).Split(",")
        sHTEMP(MatNo - 1) = TempFreq(0)
        sLTEMP(MatNo - 1) = TempFreq(1)

        ReDim TempFreq(0 To 3)
        TempFreq = TextSubLine(Lineno)(6).Split(",")
        dA(MatNo - 1) = Double.Parse(TempFreq(0), Globalization.CultureInfo.InvariantCulture)
        dVTS(MatNo - 1) = Double.Parse(TempFreq(1), Globalization.CultureInfo.InvariantCulture)
        dASPANATEMP(MatNo - 1) = Double.Parse(TempFreq(2), Globalization.CultureInfo.InvariantCulture)
        dASPANAVISCO(MatNo - 1) = Double.Parse(TempFreq(3), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region
#Region "ReadAspVmatBinderL22()"
    ''' <summary>
    ''' Field 4 is kept as text in sCONVBG, and field 5 gives the four trailing values.
    ''' </summary>
    Public Shared Sub ReadAspVmatBinderL22(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim TempFreq(0 To 3) As String
        'offline analysis Binder data type
        iASPDTBINDERDATATYPE(MatNo - 1) = TextSubLine(Lineno)(3)
        sCONVBG(MatNo - 1) = TextSubLine(Lineno)(4)

        TempFreq = TextSubLine(Lineno)(5).Split(",")
        dA(MatNo - 1) = Double.Parse(TempFreq(0), Globalization.CultureInfo.InvariantCulture)
        dVTS(MatNo - 1) = Double.Parse(TempFreq(1), Globalization.CultureInfo.InvariantCulture)
        dASPANATEMP(MatNo - 1) = Double.Parse(TempFreq(2), Globalization.CultureInfo.InvariantCulture)
        dASPANAVISCO(MatNo - 1) = Double.Parse(TempFreq(3), Globalization.CultureInfo.InvariantCulture)

    End Sub
#End Region

#Region "ReadAspVmatBinderL23()"
    ''' <summary>
    ''' Field 4 is kept as text in sPENG, and field 5 gives the four trailing values.
    ''' </summary>
    Public Shared Sub ReadAspVmatBinderL23(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim TempFreq(0 To 3) As String
        'offline analysis Binder data type
        iASPDTBINDERDATATYPE(MatNo - 1) = TextSubLine(Lineno)(3)

        sPENG(MatNo - 1) = TextSubLine(Lineno)(4)

        TempFreq = TextSubLine(Lineno)(5).Split(",")
        dA(MatNo - 1) = Double.Parse(TempFreq(0), Globalization.CultureInfo.InvariantCulture)
        dVTS(MatNo - 1) = Double.Parse(TempFreq(1), Globalization.CultureInfo.InvariantCulture)
        dASPANATEMP(MatNo - 1) = Double.Parse(TempFreq(2), Globalization.CultureInfo.InvariantCulture)
        dASPANAVISCO(MatNo - 1) = Double.Parse(TempFreq(3), Globalization.CultureInfo.InvariantCulture)

    End Sub
#End Region

#Region "Reading dynamic rate constant"
    ''' <summary>
    ''' Marks the tree nodes in the same way as ReadAspLMatC. It then writes one analysis
    ''' temperature row per asphalt layer into dgProInfo.
    ''' </summary>
    Public Shared Sub ReadAspVMatDTC(ByVal MatNo As Integer)
        Dim No As Integer

        Dim NLayerNo As Integer
        Dim LoadNo As Integer
        Dim Header As Integer

        Dim i As Integer
        Dim AspMat As Integer
        Dim j As Integer

        Dim k As Integer
        No = 0
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).ImageIndex = 1
        For k = 0 To iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(k).ImageIndex = 1 Then
                No = No + 1
            End If
        Next k
        If No = iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If

        frm01NEW.tvInput.SelectedNode = Nothing
        frm10AspMat.btnOK.Enabled = True

        AspMat = -1
        NLayerNo = 5 + iNLAYERS
        LoadNo = 0
        Header = 0
        ' For each layer, AspMat counts the asphalt layers from 0 through i, which gives the
        ' zero-based index into the asphalt arrays. For layer types Asphalt, Asphalt, Base, layer
        ' i = 1 maps to AspMat = 1.
        For i = 0 To iNLAYERS - 1
            AspMat = -1
            For j = 0 To i
                If sLAYERTYPE(j) = "Asphalt" Then AspMat = AspMat + 1
            Next j
            ' The sub returns at the first layer that is not asphalt. Only the leading asphalt
            ' layers get a row.
            If sLAYERTYPE(i) <> "Asphalt" Then
                AspMat = -1
                Exit Sub
            End If
            ' Type 1 shows dASPANATEMP and type 2 shows dWMASPANATEMP. A layer of any other type
            ' gets no row and does not advance LoadNo.
            If iASPMATTYPE(AspMat) = 1 Then
                ' The header is written once, at row 5 + iNLAYERS. Layer rows follow from row 6 +
                ' iNLAYERS. With iNLAYERS = 3, the header goes in row 8 and the first layer in row
                ' 9.
                If Header = 0 Then
                    frm01NEW.dgProInfo(0, 5 + iNLAYERS).Value = "Analysis Temperature"
                    Header = Header + 1
                End If
                frm01NEW.dgProInfo(0, 6 + iNLAYERS + LoadNo).Value = "Layer " & (i + 1)
                frm01NEW.dgProInfo(1, 6 + iNLAYERS + LoadNo).Value = dASPANATEMP(AspMat) & " " & sTEMPUNIT
                LoadNo = LoadNo + 1
            ElseIf iASPMATTYPE(AspMat) = 2 Then
                If Header = 0 Then
                    frm01NEW.dgProInfo(0, 5 + iNLAYERS).Value = "Analysis Temperature"
                    Header = Header + 1
                End If
                frm01NEW.dgProInfo(0, 6 + iNLAYERS + LoadNo).Value = "Layer " & (i + 1)
                frm01NEW.dgProInfo(1, 6 + iNLAYERS + LoadNo).Value = dWMASPANATEMP(AspMat) & " " & sTEMPUNIT
                LoadNo = LoadNo + 1
            End If
        Next i
    End Sub
#End Region

#End Region

#Region "ReadASPVMatEstarCurve()"
    ''' <summary>
    ''' Fields 8 to 12 are five curve coefficients and fields 13 to 15 are three shift coefficients;
    ''' fields 16 and below 8 are not read. Temp is sized here, but each Split result replaces it.
    ''' </summary>
    Public Shared Sub ReadAspVmatEstarCurve(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim Temp() As String
        Dim i As Integer
        ReDim Temp(0 To 3)

        dMESTARALPHA(MatNo - 1) = TextSubLine(Lineno)(8)
        dMESTARBETA(MatNo - 1) = TextSubLine(Lineno)(9)
        dMESTARDELTA(MatNo - 1) = TextSubLine(Lineno)(10)
        dMESTARGAMA(MatNo - 1) = TextSubLine(Lineno)(11)
        dMESTARC(MatNo - 1) = TextSubLine(Lineno)(12)

        dMESTARSHIFTA(MatNo - 1) = TextSubLine(Lineno)(13)
        dMESTARSHIFTB(MatNo - 1) = TextSubLine(Lineno)(14)
        dMESTARSHIFTC(MatNo - 1) = TextSubLine(Lineno)(15)

        ' Reads 21 rows from fields 17 through 37. Each row holds four comma values: E, frequency,
        ' damping and Poisson ratio. No ReDim happens here, so the inner arrays for MatNo - 1 must
        ' already have at least 21 slots.
        For i = 0 To 20
            Temp = TextSubLine(Lineno)(17 + i).Split(",")
            dMESTARE(MatNo - 1)(i) = Double.Parse(Temp(0), Globalization.CultureInfo.InvariantCulture)
            dMESTARANAFREQ(MatNo - 1)(i) = Double.Parse(Temp(1), Globalization.CultureInfo.InvariantCulture)
            dMESTAERDAMP(MatNo - 1)(i) = Double.Parse(Temp(2), Globalization.CultureInfo.InvariantCulture)
            dMESTAERPOISS(MatNo - 1)(i) = Double.Parse(Temp(3), Globalization.CultureInfo.InvariantCulture)
        Next i


    End Sub
#End Region

End Class
