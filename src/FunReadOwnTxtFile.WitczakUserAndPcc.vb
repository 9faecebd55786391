' Loads asphalt, user-defined and PCC material data for pavement layers from records that are
' already split into fields, and then updates the main form to show what has been loaded. Each
' Read method takes one record, TextSubLine(Lineno), and copies fields by fixed position into slot
' number - 1 of the shared GlobVar_frm10 or GlobVar_frm10_1 arrays, so material numbers are
' 1-based while array slots are 0-based. Asphalt data for one material comes from several records:
' a base record sets the material type, and separate records add Poisson, damping, binder or E*
' curve data under the same material number. The methods ending in C run after the data is read:
' they set image 1 on the layer's node in frm01NEW.tvInput, set it on the parent once every layer
' node has it, and for asphalt fill the analysis temperature rows of frm01NEW.dgProInfo.
Partial Public Class FunReadOwnTxtFile

#Region "Menu - Material Library - Add User Aspmat"

#Region "StiffModGdd method with prop for Aspmat"
    ''' <summary>
    ''' Copies fields 3 to 12 into slot AspMatNo - 1: field 3 is the done flag, field 4 the load
    ''' count, field 5 the asphalt material type, and fields 6 to 12 are seven numeric mix values.
    ''' These string fields go through implicit Visual Basic conversion, which follows the current
    ''' culture, unlike the invariant-culture Double.Parse calls used elsewhere in this class.
    ''' </summary>
    Public Shared Sub ReadAspVMatWitProp(ByVal MatNo As Integer, ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        '1 Stiffness Section (Asphalt)
        '1.1 Modulus Section Based on G*
        'Material No To to GlobVar_frm10

        GlobVar_frm10.iFRM10DONE(AspMatNo - 1) = TextSubLine(Lineno)(3)
        GlobVar_frm10.iFRM10NOOFLOAD(AspMatNo - 1) = TextSubLine(Lineno)(4)


        'Asph Mat Type =1 (StiffModGdd with Prop)
        GlobVar_frm10.iASPMATTYPE(AspMatNo - 1) = TextSubLine(Lineno)(5)
        GlobVar_frm10.dASPWMAGG34(AspMatNo - 1) = TextSubLine(Lineno)(6)
        GlobVar_frm10.dASPWMAGG38(AspMatNo - 1) = TextSubLine(Lineno)(7)
        GlobVar_frm10.dASPWMAGG4(AspMatNo - 1) = TextSubLine(Lineno)(8)
        GlobVar_frm10.dASPWMAGG200(AspMatNo - 1) = TextSubLine(Lineno)(9)
        GlobVar_frm10.dASPWMVPVBEFF(AspMatNo - 1) = TextSubLine(Lineno)(10)
        GlobVar_frm10.dASPWMVPVA(AspMatNo - 1) = TextSubLine(Lineno)(11)
        GlobVar_frm10.dASPWMVPUW(AspMatNo - 1) = TextSubLine(Lineno)(12)


    End Sub
#End Region
#Region "StiffModGdd method with const poiss"
    ''' <summary>
    ''' Stores the Poisson selection from field 2 and a single constant Poisson value from field 4;
    ''' field 3 is not read.
    ''' </summary>
    Public Shared Sub ReadAspVMatWitConstPoiss(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        'Read Poiss selection
        GlobVar_frm10.iASPWMPOISSTYPE(AspMatNo - 1) = TextSubLine(Lineno)(2)
        GlobVar_frm10.dASPWMECONSTPOISS(AspMatNo - 1) = TextSubLine(Lineno)(4)
    End Sub
#End Region
#Region "StiffModGdd method with 4chareq poiss"
    Public Shared Sub ReadAspVMatWitModelPoiss(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        Dim sTxt(2) As String
        'Read Poiss selection
        GlobVar_frm10.iASPWMPOISSTYPE(AspMatNo - 1) = TextSubLine(Lineno)(2)
        ' Field 4 must hold at least three comma-separated numbers in invariant format; for
        ' example "0.15,4.5,-1.2" stores 0.15, 4.5 and -1.2 in the three model arrays. Fewer than
        ' three entries throws IndexOutOfRangeException, and a non-numeric entry throws
        ' FormatException.
        sTxt = TextSubLine(Lineno)(4).Split(",")
        GlobVar_frm10.dASPWMMODELPOISS(AspMatNo - 1) = Double.Parse(sTxt(0), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dASPWMMODELPOISSa(AspMatNo - 1) = Double.Parse(sTxt(1), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dASPWMMODELPOISSb(AspMatNo - 1) = Double.Parse(sTxt(2), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region
#Region "StiffModGdd method with freq a poiss"
    ''' <summary>
    ''' Reads a frequency-dependent Poisson table: field 4 gives the upper index of both arrays,
    ''' field 5 holds the Poisson values and field 6 the frequencies, each as a comma-separated
    ''' list.
    ''' </summary>
    Public Shared Sub ReadAspVMatWitfreqPoiss(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        Dim sTxt As String()
        Dim intervalLCount As Integer = 0
        Dim DataInsert As Integer = 0
        Dim count As Integer

        'Read Poiss selection
        GlobVar_frm10.iASPWMPOISSTYPE(AspMatNo - 1) = TextSubLine(Lineno)(2)
        intervalLCount = TextSubLine(Lineno)(4)
        ' A ReDim to upper bound intervalLCount gives intervalLCount + 1 slots, so a value of 4
        ' allows five entries; the new arrays replace any earlier data for this material, and
        ' slots left unfilled stay 0.
        ReDim GlobVar_frm10.dASPWMFREQFREQ(AspMatNo - 1)(intervalLCount)
        ReDim GlobVar_frm10.dASPWMFREQPOISS(AspMatNo - 1)(intervalLCount)
        sTxt = TextSubLine(Lineno)(5).Split(",")

        ' Entries that do not parse as invariant-culture floats, such as blanks from doubled or
        ' trailing commas, are skipped without advancing count, so "0.3,,0.35" fills slots 0 and
        ' 1. More numeric entries than slots throws IndexOutOfRangeException.
        For DataInsert = 0 To sTxt.GetUpperBound(0)
            If Double.TryParse(sTxt(DataInsert), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing) = True Then
                GlobVar_frm10.dASPWMFREQPOISS(AspMatNo - 1)(count) = Double.Parse(sTxt(DataInsert), Globalization.CultureInfo.InvariantCulture)
                count = count + 1
            End If
        Next
        sTxt = TextSubLine(Lineno)(6).Split(",")
        ' count must be reset because the frequency list fills its own array from slot 0; a
        ' frequency and a Poisson value belong together only by position.
        count = 0
        For DataInsert = 0 To sTxt.GetUpperBound(0)
            If Double.TryParse(sTxt(DataInsert), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing) = True Then
                GlobVar_frm10.dASPWMFREQFREQ(AspMatNo - 1)(count) = Double.Parse(sTxt(DataInsert), Globalization.CultureInfo.InvariantCulture)
                count = count + 1
            End If
        Next
    End Sub
#End Region
#Region "StiffModGdd method with 3 Temp"
    ''' <summary>
    ''' Stores one constant damping value from field 4 in slot AspMatNo - 1.
    ''' </summary>
    Public Shared Sub ReadAspVMatWitConstDamp(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        'Read Const Damp
        GlobVar_frm10.dASPWMCONSTDAMP(AspMatNo - 1) = TextSubLine(Lineno)(4)
    End Sub

#End Region
#Region "StiffModGdd method with Binder L11"
    ''' <summary>
    ''' Reads binder data given as per-temperature measurements. Field 4 is the number of
    ''' temperatures N, and fields 5, 6 and 7 are comma lists of N temperatures, G* values and phase
    ''' angles, stored in row MatNo - 1 of two-dimensional arrays. Their column count is not set
    ''' here and must already be at least N.
    ''' </summary>
    Public Shared Sub ReadAspVmatWitBinderL11(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim sBinderGdd As String()
        Dim count As Integer
        GlobVar_frm10.iASPWMBINDERDATATYPE(MatNo - 1) = TextSubLine(Lineno)(3)
        GlobVar_frm10.iASPWMSUPERTNOTEMP(MatNo - 1) = TextSubLine(Lineno)(4)


        'Read super temp
        ReDim sBinderGdd(GlobVar_frm10.iASPWMSUPERTNOTEMP(MatNo - 1) - 1)
        sBinderGdd = TextSubLine(Lineno)(5).Split(",")
        ' Only the first N entries of each list are parsed; extra entries are ignored, fewer than
        ' N throws IndexOutOfRangeException, and with N = 0 the three loops do nothing.
        For count = 0 To GlobVar_frm10.iASPWMSUPERTNOTEMP(MatNo - 1) - 1
            GlobVar_frm10.dASPWMSUPERTTEMP(MatNo - 1, count) = Double.Parse(sBinderGdd(count), Globalization.CultureInfo.InvariantCulture)
        Next
        'Read Individual G*
        sBinderGdd = TextSubLine(Lineno)(6).Split(",")
        For count = 0 To GlobVar_frm10.iASPWMSUPERTNOTEMP(MatNo - 1) - 1
            GlobVar_frm10.dASPWMSUPERTG(MatNo - 1, count) = Double.Parse(sBinderGdd(count), Globalization.CultureInfo.InvariantCulture)
        Next
        'Read Individual Phase Angle
        sBinderGdd = TextSubLine(Lineno)(7).Split(",")
        For count = 0 To GlobVar_frm10.iASPWMSUPERTNOTEMP(MatNo - 1) - 1
            GlobVar_frm10.dASPWMSUPERTPANGLE(MatNo - 1, count) = Double.Parse(sBinderGdd(count), Globalization.CultureInfo.InvariantCulture)
        Next
        'Read WMNA

        ReDim sBinderGdd(3)
        ' Field 8 carries four coefficients in a fixed order, stored in dA, dVTS, dWMASPANATEMP
        ' and dWMASPANAVISCO; every binder variant below fills the same four arrays. dWMASPANATEMP
        ' is also the value that ReadAspVMatWitC shows for type 2 materials.
        sBinderGdd = TextSubLine(Lineno)(8).Split(",")
        GlobVar_frm10.dA(MatNo - 1) = Double.Parse(sBinderGdd(0), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dVTS(MatNo - 1) = Double.Parse(sBinderGdd(1), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANATEMP(MatNo - 1) = Double.Parse(sBinderGdd(2), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANAVISCO(MatNo - 1) = Double.Parse(sBinderGdd(3), Globalization.CultureInfo.InvariantCulture)

    End Sub
#End Region
#Region "StiffModGdd method with Binder L12"
    ''' <summary>
    ''' Reads conventional binder test results from the twelve scalar fields 4 to 15 by implicit
    ''' conversion, then reads the same four-coefficient group as the other binder variants from
    ''' field 16.
    ''' </summary>
    Public Shared Sub ReadAspVmatWItBinderL12(ByVal AspMatNo As Integer, ByVal Lineno As Integer)
        Dim sConvBinderGdd As String()
        ReDim sConvBinderGdd(3)

        GlobVar_frm10.iASPWMBINDERDATATYPE(AspMatNo - 1) = TextSubLine(Lineno)(3)

        'Read convertional Binder glbSpec
        GlobVar_frm10.dASPWMCONVBTSPT(AspMatNo - 1) = TextSubLine(Lineno)(4)
        GlobVar_frm10.dASPWMCONVBTSPBP(AspMatNo - 1) = TextSubLine(Lineno)(5)
        GlobVar_frm10.dASPWMCONVBTAVT(AspMatNo - 1) = TextSubLine(Lineno)(6)
        GlobVar_frm10.dASPWMCONVBTAVBP(AspMatNo - 1) = TextSubLine(Lineno)(7)
        GlobVar_frm10.dASPWMCONVBTKVT(AspMatNo - 1) = TextSubLine(Lineno)(8)
        GlobVar_frm10.dASPWMCONVBTKVBP(AspMatNo - 1) = TextSubLine(Lineno)(9)
        GlobVar_frm10.dASPWMCONVBTPT(AspMatNo - 1) = TextSubLine(Lineno)(10)
        GlobVar_frm10.dASPWMCONVBTPBP(AspMatNo - 1) = TextSubLine(Lineno)(11)
        GlobVar_frm10.dASPWMCONVBTBVT(AspMatNo - 1) = TextSubLine(Lineno)(12)
        GlobVar_frm10.dASPWMCONVBTBVBP(AspMatNo - 1) = TextSubLine(Lineno)(13)
        GlobVar_frm10.dASPWMCONVBTSGT(AspMatNo - 1) = TextSubLine(Lineno)(14)
        GlobVar_frm10.dASPWMCONVBTSGBP(AspMatNo - 1) = TextSubLine(Lineno)(15)

        'Read WMNA Coeff
        ReDim sConvBinderGdd(3)
        sConvBinderGdd = TextSubLine(Lineno)(16).Split(",")
        GlobVar_frm10.dA(AspMatNo - 1) = Double.Parse(sConvBinderGdd(0), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dVTS(AspMatNo - 1) = Double.Parse(sConvBinderGdd(1), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANATEMP(AspMatNo - 1) = Double.Parse(sConvBinderGdd(2), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANAVISCO(AspMatNo - 1) = Double.Parse(sConvBinderGdd(3), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region
#Region "StiffModGdd method with Binder L21"
    ''' <summary>
    ''' Field 4 holds two comma-separated indexes and field 5 two comma-separated values, high first
    ''' and then low; the indexes go into integer arrays by implicit conversion, while the values
    ''' are kept as strings.
    ''' </summary>
    Public Shared Sub ReadAspVmatWitBinderL21(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim strTemp As String()
        Dim strGsum As String()
        ReDim strTemp(1)
        GlobVar_frm10.iASPWMBINDERDATATYPE(MatNo - 1) = TextSubLine(Lineno)(3)
        'Read High Low Temp Indexing
        strTemp = TextSubLine(Lineno)(4).Split(",")
        GlobVar_frm10.iWMHTEMPINDEX(MatNo - 1) = strTemp(0)
        GlobVar_frm10.iWMLTEMPINDEX(MatNo - 1) = strTemp(1)

        'Read High Low Temp Values
        strTemp = TextSubLine(Lineno)(5).Split(",")
        GlobVar_frm10.sWMHTEMP(MatNo - 1) = strTemp(0)
        GlobVar_frm10.sWMLTEMP(MatNo - 1) = strTemp(1)

        'Read WMNA Coeff
        ReDim strGsum(3)
        strGsum = TextSubLine(Lineno)(6).Split(",")
        GlobVar_frm10.dA(MatNo - 1) = Double.Parse(strGsum(0), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dVTS(MatNo - 1) = Double.Parse(strGsum(1), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANATEMP(MatNo - 1) = Double.Parse(strGsum(2), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANAVISCO(MatNo - 1) = Double.Parse(strGsum(3), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region
#Region "StiffModGdd method with Binder L22"
    ''' <summary>
    ''' Stores a binder grade string from field 4; here the coefficient group sits in field 5, one
    ''' position earlier than in the L21 record.
    ''' </summary>
    Public Shared Sub ReadAspVmatWitBinderL22(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim strGsum As String()
        ReDim strGsum(3)
        GlobVar_frm10.iASPWMBINDERDATATYPE(MatNo - 1) = TextSubLine(Lineno)(3)
        'Read Conventional Binder Grade
        GlobVar_frm10.sWMCONVBG(MatNo - 1) = TextSubLine(Lineno)(4)
        'Read WMNA Coeff
        strGsum = TextSubLine(Lineno)(5).Split(",")
        GlobVar_frm10.dA(MatNo - 1) = Double.Parse(strGsum(0), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dVTS(MatNo - 1) = Double.Parse(strGsum(1), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANATEMP(MatNo - 1) = Double.Parse(strGsum(2), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANAVISCO(MatNo - 1) = Double.Parse(strGsum(3), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region
#Region "StiffModGdd method with Binder L23"
    ''' <summary>
    ''' Has the same layout as the L22 reader, except that field 4 goes into sWMPENG.
    ''' </summary>
    Public Shared Sub ReadAspVmatWitBinderL23(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim strGsum As String()
        ReDim strGsum(3)
        GlobVar_frm10.iASPWMBINDERDATATYPE(MatNo - 1) = TextSubLine(Lineno)(3)
        'Read Penetration
        GlobVar_frm10.sWMPENG(MatNo - 1) = TextSubLine(Lineno)(4)
        'Read WMNA Coeff
        strGsum = TextSubLine(Lineno)(5).Split(",")
        GlobVar_frm10.dA(MatNo - 1) = Double.Parse(strGsum(0), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dVTS(MatNo - 1) = Double.Parse(strGsum(1), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANATEMP(MatNo - 1) = Double.Parse(strGsum(2), Globalization.CultureInfo.InvariantCulture)
        GlobVar_frm10.dWMASPANAVISCO(MatNo - 1) = Double.Parse(strGsum(3), Globalization.CultureInfo.InvariantCulture)
    End Sub
#End Region
#Region "StiffModGdd method with Estar Curve data"
    ''' <summary>
    ''' Reads a fixed 21-point E* curve from fields 9 to 29, with cc = 0 reading field 9 and cc = 20
    ''' reading field 29. Each field is a group of four comma-separated numbers stored in order into
    ''' dMESTARE, dMESTARANAFREQ, dMESTAERDAMP and dMESTAERPOISS at point cc. The inner arrays are
    ''' not resized here, so each must already have at least 21 slots for MatNo - 1.
    ''' </summary>
    Public Shared Sub ReadAspVmatWitEstarCurve(ByVal MatNo As Integer, ByVal Lineno As Integer)
        Dim strVMatCurve As String()
        ReDim strVMatCurve(3)
        Dim cc As Integer
        For cc = 0 To 20
            strVMatCurve = TextSubLine(Lineno)(9 + cc).Split(",")
            GlobVar_frm10.dMESTARE(MatNo - 1)(cc) = Double.Parse(strVMatCurve(0), Globalization.CultureInfo.InvariantCulture)
            GlobVar_frm10.dMESTARANAFREQ(MatNo - 1)(cc) = Double.Parse(strVMatCurve(1), Globalization.CultureInfo.InvariantCulture)
            GlobVar_frm10.dMESTAERDAMP(MatNo - 1)(cc) = Double.Parse(strVMatCurve(2), Globalization.CultureInfo.InvariantCulture)
            GlobVar_frm10.dMESTAERPOISS(MatNo - 1)(cc) = Double.Parse(strVMatCurve(3), Globalization.CultureInfo.InvariantCulture)
        Next
    End Sub
#End Region

#End Region
    ''' <summary>
    ''' Updates the main form once an asphalt material has been read: it sets image 1 on the layer's
    ''' tree node and on the parent node, then writes an analysis temperature row into dgProInfo for
    ''' each asphalt layer.
    ''' </summary>
    Public Shared Sub ReadAspVMatWitC(ByVal MatNo As Integer)
        Dim count As Integer = 0
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes((MatNo - 1)).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).ImageIndex = 1
        ' Counts the layer nodes that already show image 1; the parent changes only when the count
        ' equals iNLAYERS, so a single layer still unread leaves the parent as it was.
        For c = 0 To GlobVar_frm09.iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(c).ImageIndex = 1 Then count = count + 1
        Next
        If count = GlobVar_frm09.iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If
        frm01NEW.tvInput.SelectedNode = Nothing

        Dim AspMatNo As Integer = -1
        Dim ProInfoLocVertical As Integer = 5 + GlobVar_frm09.iNLAYERS
        Dim ProInfoLocHorizontal As Integer = 0
        Dim headDoneOrnot As Integer = 0
        ' For layer dd, AspMatNo ends as the number of asphalt layers from 0 to dd, minus one,
        ' which is its 0-based index among the asphalt materials; with layer types Asphalt,
        ' Asphalt, Base the first two layers map to 0 and 1.
        For dd = 0 To GlobVar_frm09.iNLAYERS - 1
            AspMatNo = -1
            For kk = 0 To dd
                If GlobVar_frm09.sLAYERTYPE(kk) = "Asphalt" Then AspMatNo = AspMatNo + 1
            Next
            ' The method returns at the first layer that is not Asphalt, so only the leading run
            ' of asphalt layers gets rows, and a top layer of another type writes nothing.
            If GlobVar_frm09.sLAYERTYPE(dd) <> "Asphalt" Then
                AspMatNo = -1
                Exit Sub
            End If
            ' Type 1 shows dASPANATEMP and type 2 shows dWMASPANATEMP; any other type, such as the
            ' 3 set by ReadAspUserMat, adds no row.
            If GlobVar_frm10.iASPMATTYPE(AspMatNo) = 1 Then

                ' The heading is written once, in column 0 of row 5 + iNLAYERS, and layer rows
                ' start one below it. With 3 layers where the first two are type 1, the heading
                ' goes in row 8 and the layers in rows 9 and 10.
                If headDoneOrnot = 0 Then
                    frm01NEW.dgProInfo(0, 5 + GlobVar_frm09.iNLAYERS).Value = "Analysis Temperature"
                    headDoneOrnot = headDoneOrnot + 1
                End If
                frm01NEW.dgProInfo(0, 6 + GlobVar_frm09.iNLAYERS + ProInfoLocHorizontal).Value = "Layer " & dd + 1
                ' The cell shows the number, a space and the unit text from
                ' GlobVar_frm02.sTEMPUNIT.
                frm01NEW.dgProInfo(1, 6 + GlobVar_frm09.iNLAYERS + ProInfoLocHorizontal).Value = GlobVar_frm10.dASPANATEMP(AspMatNo) & " " & GlobVar_frm02.sTEMPUNIT
                ProInfoLocHorizontal = ProInfoLocHorizontal + 1

            ElseIf GlobVar_frm10.iASPMATTYPE(AspMatNo) = 2 Then

                If headDoneOrnot = 0 Then
                    frm01NEW.dgProInfo(0, 5 + GlobVar_frm09.iNLAYERS).Value = "Analysis Temperature"
                    headDoneOrnot = headDoneOrnot + 1
                End If
                frm01NEW.dgProInfo(0, 6 + GlobVar_frm09.iNLAYERS + ProInfoLocHorizontal).Value = "Layer " & dd + 1
                frm01NEW.dgProInfo(1, 6 + GlobVar_frm09.iNLAYERS + ProInfoLocHorizontal).Value = GlobVar_frm10.dWMASPANATEMP(AspMatNo) & " " & GlobVar_frm02.sTEMPUNIT
                ProInfoLocHorizontal = ProInfoLocHorizontal + 1

            End If
        Next
    End Sub


#Region "User Materials"
    ''' <summary>
    ''' Reads a user-defined asphalt material and sets its type to 3. Field 2 is the load count,
    ''' field 3 the done flag and field 4 the point count N, which puts load and done in the
    ''' opposite order to the ReadAspVMatWitProp record.
    ''' </summary>
    Public Shared Sub ReadAspUserMat(ByVal AspMatNo As Integer, Lineno As Integer)
        GlobVar_frm10.iFRM10NOOFLOAD(AspMatNo - 1) = TextSubLine(Lineno)(2)
        GlobVar_frm10.iFRM10DONE(AspMatNo - 1) = TextSubLine(Lineno)(3)
        GlobVar_frm10.iASPMATTYPE(AspMatNo - 1) = 3
        GlobVar_frm10.iASPUMNO(AspMatNo - 1) = TextSubLine(Lineno)(4)

        Dim sTxt As String()
        ReDim sTxt(GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1)

        'Read E Data
        For cntRead = 0 To GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1
            ' Each of the four arrays for this material is recreated with N slots (upper bound N -
            ' 1), discarding any earlier values.
            ReDim GlobVar_frm10.dASPUMESTAR(AspMatNo - 1)(GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1)
            ReDim GlobVar_frm10.dASPUMFREQ(AspMatNo - 1)(GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1)
            ReDim GlobVar_frm10.dASPUMPOISS(AspMatNo - 1)(GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1)
            ReDim GlobVar_frm10.dASPUMDAMP(AspMatNo - 1)(GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1)
        Next
        ' The lists are read in the order E*, frequency, damping and Poisson from fields 5, 6, 7
        ' and 8; each list must hold at least N invariant-culture numbers, and entries beyond N
        ' are ignored.
        sTxt = TextSubLine(Lineno)(5).Split(",")
        For AspUmo = 0 To GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1
            GlobVar_frm10.dASPUMESTAR(AspMatNo - 1)(AspUmo) = Double.Parse(sTxt(AspUmo), Globalization.CultureInfo.InvariantCulture)
        Next

        'Read Freq Data
        sTxt = TextSubLine(Lineno)(6).Split(",")
        For AspUmo = 0 To GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1
            GlobVar_frm10.dASPUMFREQ(AspMatNo - 1)(AspUmo) = Double.Parse(sTxt(AspUmo), Globalization.CultureInfo.InvariantCulture)
        Next
        'Read D Data
        sTxt = TextSubLine(Lineno)(7).Split(",")
        For AspUmo = 0 To GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1
            GlobVar_frm10.dASPUMDAMP(AspMatNo - 1)(AspUmo) = Double.Parse(sTxt(AspUmo), Globalization.CultureInfo.InvariantCulture)
        Next
        'Read Poiss Data
        sTxt = TextSubLine(Lineno)(8).Split(",")
        For AspUmo = 0 To GlobVar_frm10.iASPUMNO(AspMatNo - 1) - 1
            GlobVar_frm10.dASPUMPOISS(AspMatNo - 1)(AspUmo) = Double.Parse(sTxt(AspUmo), Globalization.CultureInfo.InvariantCulture)
        Next
    End Sub
    ''' <summary>
    ''' Performs only the tree-node update of ReadAspVMatWitC and leaves dgProInfo untouched.
    ''' </summary>
    Public Shared Sub ReadAspVMatUserC(ByVal MatNo As Integer)
        Dim count As Integer = 0
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).ImageIndex = 1
        For c = 0 To GlobVar_frm09.iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(c).ImageIndex = 1 Then count = count + 1
        Next
        If count = GlobVar_frm09.iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If
        frm01NEW.tvInput.SelectedNode = Nothing
    End Sub
#End Region
#Region "PCC Material"
    ''' <summary>
    ''' Copies four PCC fields into slot PCCMatNo - 1: the load count from field 4, the done flag
    ''' from field 5, then two values into dPCCE and dPCCPOISS, all by implicit conversion.
    ''' </summary>
    Public Shared Sub ReadPCCMat(ByVal MatNo As Integer, ByVal PCCMatNo As Integer, Lineno As Integer)

        GlobVar_frm10_1.iFRM10_1NOOFLOAD(PCCMatNo - 1) = TextSubLine(Lineno)(4)
        GlobVar_frm10_1.iFRM10_1DONE(PCCMatNo - 1) = TextSubLine(Lineno)(5)
        GlobVar_frm10_1.dPCCE(PCCMatNo - 1) = TextSubLine(Lineno)(6)
        GlobVar_frm10_1.dPCCPOISS(PCCMatNo - 1) = TextSubLine(Lineno)(7)
    End Sub
    ''' <summary>
    ''' Enables the OK button on frm10_1PCCMat and then applies the same tree-node update as the
    ''' asphalt completion methods.
    ''' </summary>
    Public Shared Sub ReadPCCMatC(ByVal MatNo As Integer)
        frm10_1PCCMat.btnOK.Enabled = True
        Dim count As Integer = 0
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).ImageIndex = 1
        For c = 0 To GlobVar_frm09.iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(c).ImageIndex = 1 Then count = count + 1
        Next
        If count = GlobVar_frm09.iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If
        frm01NEW.tvInput.SelectedNode = Nothing
    End Sub
#End Region
End Class
