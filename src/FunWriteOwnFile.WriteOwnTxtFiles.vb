' Builds a project index text file and, for each finished input section, a separate ".3de" data
' file. A section is written only when its module-level completion flag is 1. For each section, a
' helper writes the data file and the index gets two lines: a comma-separated tag, then the file
' name. The index writer is the shared field str3DWPFILEWRITER. It is opened at the start, used by
' every section in a fixed order (project, site, analysis type, load type, load case, suspension,
' layers, per-layer materials, results, output selection, analysis options, spreadsheet
' selection), and closed at the end.
Imports System.IO
Partial Public Class FunWriteOwnFile
    ''' <summary>
    ''' The index is a header line followed by tag/name pairs. A reader must take them two lines at
    ''' a time, in the order written here. File names are sPRONAME plus a fixed suffix, so the index
    ''' holds bare names, not full paths.
    ''' </summary>
    Public Sub WriteOwnTxtFiles()
        Dim sPath As String = sPRORUNFOLDER
        Dim sOwnMainOwnFile As String = ""
        Dim iFileNo As Integer = 1
        Dim sFileList As String = ""
        ' The StreamWriter(path) constructor creates the index file or overwrites an existing one.
        ' The writer stays open until the Close at the end, so every index line must be written
        ' between these two points.
        str3DWPFILEWRITER = New StreamWriter(sPROOWNFILENAMEPATH)
        ' The fixed header takes the first line, so the first tag/name pair starts on the second
        ' line.
        str3DWPFILEWRITER.WriteLine("This file is associated with 3D-Move Analysis.")
        '**************************************************************************
        '    A. Pro_Files
        '**************************************************************************
        If iFRM02DONE = 1 Then
            sOwnMainOwnFile = sPRONAME & "_Pro.3de"
            ' The helper writes the data file before the index pair is added, so the index only
            ' names files this run has produced. General tags such as "Pro,0,0,0,0" have five
            ' fields; load tags have six.
            WriteProSiteUnitTxtFile(sOwnMainOwnFile)
            '***
            sFileList = "Pro,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(sFileList)
            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
        End If
        '   B.Site_Files
        If iFRM03DONE = 1 Then
            sOwnMainOwnFile = sPRONAME & "_Site.3de"
            WriteSiteUnitTxtFile(sOwnMainOwnFile)
            '***
            sFileList = "Site,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(sFileList)
            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
        End If
        '   C.AnaType_Files
        If iFRM04_1DONE = 1 Then
            sOwnMainOwnFile = sPRONAME & "_AnaType.3de"
            WriteAnaTypeTxtFile(sOwnMainOwnFile)
            '***
            sFileList = "AnaType,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(sFileList)
            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
        End If
        '  D.LoadType
        If iFRM04DONE = 1 Then
            sOwnMainOwnFile = sPRONAME & "_LoadType.3de"
            WriteLoadTypeTxtFile(sOwnMainOwnFile)
            '***
            sFileList = "LoadType,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(sFileList)
            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
        End If
        '   E.Load_Files 
        If iLCASENO = 1 Then
            If iFRM05DONE = 1 Then
                sOwnMainOwnFile = sPRONAME & "_Load.3de"
                '********
                WritePreLoadTxtFile(sOwnMainOwnFile)
                '***
                sFileList = "Load,1,0,0,0,0"
                str3DWPFILEWRITER.WriteLine(sFileList)
                str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
            End If

        ElseIf iLCASENO = 2 Then
            If iFRM07DONE = 1 Then
                sOwnMainOwnFile = sPRONAME & "_Load.3de"
                ' The geometry is matched against three exact string literals. The fourth tag
                ' field records which one: Circle 0, Ellipse 1, Rectangle 2. If none matches, the
                ' file name is set but no file or index entry is written.
                If sSELUSERPRELOADGEO = "Circle" Then
                    WritePreUSerLoadCtxtFile(sOwnMainOwnFile)
                    '***
                    sFileList = "Load,2,1,0,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                ElseIf sSELUSERPRELOADGEO = "Ellipse" Then
                    WritePreUSerLoadEtxtFile(sOwnMainOwnFile)
                    '***
                    sFileList = "Load,2,1,1,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                ElseIf sSELUSERPRELOADGEO = "Rectangle" Then
                    WritePreUSerLoadRtxtFile(sOwnMainOwnFile)
                    '***
                    sFileList = "Load,2,1,2,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                End If
            End If
        ElseIf iLCASENO = 3 Then
            If iFRM07_1DONE = 1 Then
                sOwnMainOwnFile = sPRONAME & "_Load.3de"
                ' iLOADTYPE 0 writes the list form and 1 writes the other form; the third tag
                ' field records which. Any other value writes nothing for this case.
                If iLOADTYPE = 0 Then
                    WriteDataListLoadTxtFile(sOwnMainOwnFile)
                    '***
                    sFileList = "Load,3,0,0,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                ElseIf iLOADTYPE = 1 Then
                    WriteDataInterLoadTxtFile(sOwnMainOwnFile)
                    '***
                    sFileList = "Load,3,1,0,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                End If
            End If

        ElseIf iLCASENO = 4 Then
            ' Case 4 can produce two independent entries, _LoadA and _LoadB, each behind its own
            ' flag, so the index may hold either, both or neither. For _LoadA, the fourth tag
            ' field records the braking choice (0 or 1).
            If iFRM07_3DONE = 1 Then
                sOwnMainOwnFile = sPRONAME & "_LoadA.3de"
                If iBRAKINGCONDTION = 0 Then
                    WriteTruckLoadNonBreaking(sOwnMainOwnFile)
                    '***
                    sFileList = "Load,4,0,0,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                ElseIf iBRAKINGCONDTION = 1 Then
                    WriteTruckLoadBreaking(sOwnMainOwnFile)
                    '***
                    sFileList = "Load,4,0,1,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                End If
            End If

            ' _LoadB entries carry 1 in the third tag field, which tells them apart from _LoadA.
            ' For uniform loads the last field gives the geometry: 0, 1 or 2 map to the C, E and R
            ' writers. Tire data is marked by 1 in the fifth field.
            If iFRM07_4DONE = 1 Then
                If iSELLOADTYPE = 0 Then
                    If iSELLOADGEO = 0 Then
                        WriteTruckLoadUniformC(sPRONAME & "_LoadB.3de")
                        '***
                        sFileList = "Load,4,1,0,0,0"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        str3DWPFILEWRITER.WriteLine(sPRONAME & "_LoadB.3de")
                    ElseIf iSELLOADGEO = 1 Then
                        WriteTruckLoadUniformE(sPRONAME & "_LoadB.3de")
                        '***
                        sFileList = "Load,4,1,0,0,1"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        str3DWPFILEWRITER.WriteLine(sPRONAME & "_LoadB.3de")
                    ElseIf iSELLOADGEO = 2 Then
                        WriteTruckLoadUniformR(sPRONAME & "_LoadB.3de")
                        '***
                        sFileList = "Load,4,1,0,0,2"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        str3DWPFILEWRITER.WriteLine(sPRONAME & "_LoadB.3de")
                    End If
                ElseIf iSELLOADTYPE = 1 Then
                    WriteTruckLoadDataTire(sPRONAME & "_LoadB.3de")
                    '***
                    sFileList = "Load,4,1,0,1,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    str3DWPFILEWRITER.WriteLine(sPRONAME & "_LoadB.3de")
                End If
            End If

        ElseIf iLCASENO = 5 Then
            If iFRM07_05DONE = 1 Then
                sOwnMainOwnFile = sPRONAME & "_Load.3de"
                WriteOffLoadtxtFile(sOwnMainOwnFile)
                '***
                sFileList = "Load,5,0,0,0,0"
                str3DWPFILEWRITER.WriteLine(sFileList)
                str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
            End If
        ElseIf iLCASENO = 6 Then
            If iFRM06DONE = 1 Then
                sOwnMainOwnFile = sPRONAME & "_Load.3de"
                WriteUserLoadtxtFile(sOwnMainOwnFile)
                '***
                sFileList = "Load,6,0,0,0,0"
                str3DWPFILEWRITER.WriteLine(sFileList)
                str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
            End If
        End If
        '  F.VSuspention
        If iANATYPE = 1 Then
            If iFRM8DONE = 1 Then
                sOwnMainOwnFile = sPRONAME & "_VSuspension.3de"
                WriteSuspension(sOwnMainOwnFile)
                '***
                sFileList = "VS,0,0,0,0,0"
                str3DWPFILEWRITER.WriteLine(sFileList)
                str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
            End If
        End If
        '  G.Layer_Files
        If iFRM09DONE = 1 Then
            sOwnMainOwnFile = sPRONAME & "_Layers.3de"
            WriteLayerTxtFile(sOwnMainOwnFile)
            sFileList = "Layers,0,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(sFileList)
            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
        End If
        '    H.Mat_Files
        '***************************************************************************'
        '            Count No of matls associatewith A,AT,CC and UF
        Dim iNOOFAPPAMATS As Integer
        Dim iNOOFPCCMATS As Integer
        Dim iNOOFUMATS As Integer
        Dim iLayerNo As Integer

        ' For each layer, the loop counts how many layers from 0 through the current one belong to
        ' each material family. Each counter starts at -1, so the count becomes a zero-based index
        ' within the family. Example: for types Asphalt, Asphalt, Base, Subgrade, layer 1 gets
        ' asphalt index 1, and layer 3 gets unbound index 1, because Base, Subbase and Subgrade
        ' share one counter.
        For iLayerNo = 0 To iNLAYERS - 1
            iNOOFAPPAMATS = -1
            iNOOFPCCMATS = -1
            iNOOFUMATS = -1
            For lc = 0 To iLayerNo
                If sLAYERTYPE(lc) = "Asphalt" Then
                    iNOOFAPPAMATS = iNOOFAPPAMATS + 1
                ElseIf sLAYERTYPE(lc) = "PCC" Then
                    iNOOFPCCMATS = iNOOFPCCMATS + 1

                ElseIf sLAYERTYPE(lc) = "Base" Or sLAYERTYPE(lc) = "Subbase" Or sLAYERTYPE(lc) = "Subgrade" Then
                    iNOOFUMATS = iNOOFUMATS + 1
                End If
            Next
            '************************************************************************
            If sLAYERTYPE(iLayerNo) = "Asphalt" Then
                iNOOFPCCMATS = -1
                iNOOFUMATS = -1
            ElseIf sLAYERTYPE(iLayerNo) = "PCC" Then
                iNOOFAPPAMATS = -1
                iNOOFUMATS = -1
            ElseIf sLAYERTYPE(iLayerNo) = "Base" Or sLAYERTYPE(iLayerNo) = "Subbase" Or sLAYERTYPE(iLayerNo) = "Subgrade" Then
                iNOOFPCCMATS = -1
                iNOOFAPPAMATS = -1
            End If
            '*********AsphaltMat*************************************************
            If iNOOFAPPAMATS >= 0 Then
                If iFRM10DONE(iNOOFAPPAMATS) = 1 Then
                    If iASPMATTYPE(iNOOFAPPAMATS) = 0 Then
                        ' Material tags are laid out as: "Mat", the 1-based layer number, a family
                        ' code (1 asphalt, 2 PCC, 3 unbound), the family index, and the material
                        ' subtype. Three more fields follow. Example: layer index 2 as the first
                        ' asphalt layer of subtype 0 gives "Mat,3,1,0,0,0,0,0" and the file
                        ' sPRONAME_AspLMat3.3de.
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",0,0,0,0"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        sOwnMainOwnFile = sPRONAME & "_AspLMat" & iLayerNo + 1 & ".3de"
                        WriteAspLMat(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                    ElseIf iASPMATTYPE(iNOOFAPPAMATS) = 1 Then
                        ' Subtype 1 writes five tag/name pairs in this order: main E* data,
                        ' Poisson, damping, binder, E* curve. In these pairs the tag is written
                        ' before the helper runs. Each pair fills one of the last three tag
                        ' fields, and the others get -10.
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",1,-10,-10,-10"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        sOwnMainOwnFile = sPRONAME & "_AspVMatEstar" & iLayerNo + 1 & ".3de"
                        WriteAspVMatEstar(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        '****************POISSION RATIO**********************************
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",1," & iASPDTPOISSTYPE(iNOOFAPPAMATS) & ",-10,-10"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        If iASPDTPOISSTYPE(iNOOFAPPAMATS) = 0 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatCPoiss" & iLayerNo + 1 & ".3de"
                            WriteAspVMatConstPoiss(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPDTPOISSTYPE(iNOOFAPPAMATS) = 1 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatMPoiss" & iLayerNo + 1 & ".3de"
                            WriteAspVMatModelPoiss(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPDTPOISSTYPE(iNOOFAPPAMATS) = 2 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatFreqPoiss" & iLayerNo + 1 & ".3de"
                            WriteAspVMatFreqPoiss(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        End If
                        '*************DAMPING*********************************************
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",1,-10," & iASPDTDAMPTYPE(iNOOFAPPAMATS) & ",-10"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        '********************read as Eitherconstant or Phase damping
                        If iASPDTDAMPTYPE(iNOOFAPPAMATS) = 0 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatCDamp" & iLayerNo + 1 & ".3de"
                            WriteAspVMatConstDamp(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPDTDAMPTYPE(iNOOFAPPAMATS) = 1 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatPDamp" & iLayerNo + 1 & ".3de"
                            WriteAspVMatPhaseDamp(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        End If
                        '********************
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",1,-10,-10," & iASPDTBINDERDATATYPE(iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        If iASPDTBINDERDATATYPE(iNOOFAPPAMATS) = 1 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatBinderL11" & iLayerNo + 1 & ".3de"
                            WriteAspVmatBinderL11(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPDTBINDERDATATYPE(iNOOFAPPAMATS) = 2 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatBinderL12" & iLayerNo + 1 & ".3de"
                            WriteAspVmatBinderL12(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPDTBINDERDATATYPE(iNOOFAPPAMATS) = 3 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatBinderL21" & iLayerNo + 1 & ".3de"
                            WriteAspVmatBinderL21(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPDTBINDERDATATYPE(iNOOFAPPAMATS) = 4 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatBinderL22" & iLayerNo + 1 & ".3de"
                            WriteAspVmatBinderL22(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPDTBINDERDATATYPE(iNOOFAPPAMATS) = 5 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatBinderL23" & iLayerNo + 1 & ".3de"
                            WriteAspVmatBinderL23(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        End If
                        '*************Writing Estar Curves******************
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",1,-10,-10,-20"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        sOwnMainOwnFile = sPRONAME & "_AspVMatEstarCurve" & iLayerNo + 1 & ".3de"
                        WriteAspVmatEstarCurve(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                    ElseIf iASPMATTYPE(iNOOFAPPAMATS) = 2 Then
                        ' Subtype 2 follows the same five-pair layout as subtype 1. Its files
                        ' carry a "W" or "Wit" suffix and use their own Poisson and binder type
                        ' arrays.
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",2,-10,-10,-10"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        sOwnMainOwnFile = sPRONAME & "_AspVMatWitczakMat" & iLayerNo + 1 & ".3de"
                        WriteAspVMatWitProp(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        '****************POISSION RATIO*************************************
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",2," & iASPWMPOISSTYPE(iNOOFAPPAMATS) & ",-10,-10"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        If iASPWMPOISSTYPE(iNOOFAPPAMATS) = 0 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatWCPoiss" & iLayerNo + 1 & ".3de"
                            WriteAspVMatWitConstPoiss(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPWMPOISSTYPE(iNOOFAPPAMATS) = 1 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatWMPoiss" & iLayerNo + 1 & ".3de"
                            WriteAspVMatWitModelPoiss(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPWMPOISSTYPE(iNOOFAPPAMATS) = 2 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatWFPoiss" & iLayerNo + 1 & ".3de"
                            WriteAspVMatWitFreqPoiss(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        End If
                        '*********DAMPING***********************************************
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",2,-10,0,-10"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        sOwnMainOwnFile = sPRONAME & "_AspVMatWCDamp" & iLayerNo + 1 & ".3de"
                        WriteAspVMatWitConstDamp(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        '********************
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",2,-10,-10," & iASPWMBINDERDATATYPE(iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        If iASPWMBINDERDATATYPE(iNOOFAPPAMATS) = 1 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatWBinderL11" & iLayerNo + 1 & ".3de"
                            WriteAspVmatWitBinderL11(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPWMBINDERDATATYPE(iNOOFAPPAMATS) = 2 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatWBinderL12" & iLayerNo + 1 & ".3de"
                            WriteAspVmatWitBinderL12(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPWMBINDERDATATYPE(iNOOFAPPAMATS) = 3 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatWBinderL21" & iLayerNo + 1 & ".3de"
                            WriteAspVmatWitBinderL21(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPWMBINDERDATATYPE(iNOOFAPPAMATS) = 4 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatWBinderL22" & iLayerNo + 1 & ".3de"
                            WriteAspVmatWitBinderL22(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        ElseIf iASPWMBINDERDATATYPE(iNOOFAPPAMATS) = 5 Then
                            sOwnMainOwnFile = sPRONAME & "_AspVMatWBinderL23" & iLayerNo + 1 & ".3de"
                            WriteAspVmatWitBinderL23(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                        End If
                        '***************ESTARCURVES****************************************
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",2,-10,-10,-20"
                        ' Here the helper runs before the tag is written. The index lines still
                        ' come out in tag-then-name order, because both WriteLine calls follow the
                        ' helper.
                        sOwnMainOwnFile = sPRONAME & "_AspVMatWitEstarCurve" & iLayerNo + 1 & ".3de"
                        WriteAspVmatWitEstarCurve(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                    ElseIf iASPMATTYPE(iNOOFAPPAMATS) = 3 Then
                        ' Subtype 3 writes a single pair. Its tag has ten fields, all zero after
                        ' the subtype.
                        sFileList = "Mat," & iLayerNo + 1 & ",1," & iNOOFAPPAMATS & ",3,0,0,0,0,0"
                        str3DWPFILEWRITER.WriteLine(sFileList)
                        sOwnMainOwnFile = sPRONAME & "_AspVMatUSerMat" & iLayerNo + 1 & ".3de"
                        WriteAspVMatUserMat(sOwnMainOwnFile, iLayerNo, iNOOFAPPAMATS)
                        str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                    End If

                End If

            ElseIf iNOOFPCCMATS >= 0 Then
                If iFRM10_1DONE(iNOOFPCCMATS) = 1 Then
                    ' PCC layers are written when their own completion flag is 1. The tag uses
                    ' family code 2 and the PCC index, plus six zero fields.
                    sFileList = "Mat," & iLayerNo + 1 & ",2," & iNOOFPCCMATS & ",0,0,0,0,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    sOwnMainOwnFile = sPRONAME & "_PCCMat" & iLayerNo + 1 & ".3de"
                    WritePCCMat(sOwnMainOwnFile, iLayerNo, iNOOFPCCMATS)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                End If
            ElseIf iNOOFUMATS >= 0 Then
                If iFRM11DONE(iNOOFUMATS) = 1 Then
                    ' Base, Subbase and Subgrade layers share family code 3, one index sequence
                    ' and one completion flag array. Each writes a single _UMat file named by the
                    ' 1-based layer number.
                    sFileList = "Mat," & iLayerNo + 1 & ",3," & iNOOFUMATS & ",0,0,0,0,0,0"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    sOwnMainOwnFile = sPRONAME & "_UMat" & iLayerNo + 1 & ".3de"
                    WriteUMat(sOwnMainOwnFile, iLayerNo, iNOOFUMATS)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                End If
            End If
        Next

        '    I.OutPut_Files
        '   I1. Results_Static
        If iANATYPE = 0 Then
            If iFRM12DONE = 1 Then
                If iSTATICNOOFPOINTS > 0 Then
                    sFileList = "Res,statics,Points"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    sOwnMainOwnFile = sPRONAME & "_ResSPoints.3de"
                    WriteStaticIndi(sOwnMainOwnFile)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                End If
                If iRESSTATICNOOFARRAY > 0 Then
                    sFileList = "Res,statics,Array"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    sOwnMainOwnFile = sPRONAME & "_ResSArray.3de"
                    WriteStaticArray(sOwnMainOwnFile)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                End If
            End If
            '**************DynamicResuluts****************************************
        ElseIf iANATYPE = 1 Then
            ' The dynamic results mirror the static ones, with their own completion flag, counts
            ' and file names.
            If iFRM13DONE = 1 Then
                If iRESDYINO > 0 Then
                    sFileList = "Res,Dynamics,Points"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    ' write file
                    sOwnMainOwnFile = sPRONAME & "_ResDPoints.3de"
                    WriteDynamicIndi(sOwnMainOwnFile)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)

                End If
                If iNOOFARRAY > 0 Then
                    sFileList = "Res,Dynamics,Array"
                    str3DWPFILEWRITER.WriteLine(sFileList)
                    'write file
                    sOwnMainOwnFile = sPRONAME & "_ResDArray.3de"
                    WriteDynamicArray(sOwnMainOwnFile)
                    str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
                End If
            End If
        End If
        ' The output selection pair does not depend on the analysis type.
        If iFRM14DONE = 1 Then
            sFileList = "Outputresselection"
            str3DWPFILEWRITER.WriteLine(sFileList)
            sOwnMainOwnFile = sPRONAME & "_OutResSel.3de"
            WriteOutputResSelection(sOwnMainOwnFile)
            str3DWPFILEWRITER.WriteLine(sOwnMainOwnFile)
        End If
        '    J.Analysis_Options
        sFileList = "AnalysisOption"
        str3DWPFILEWRITER.WriteLine(sFileList)
        sOwnMainOwnFile = sPRONAME & "_AnaOpt.3de"
        WriteAnalysisOption(sOwnMainOwnFile)
        '*************************************************************************
        str3DWPFILEWRITER.Write(sOwnMainOwnFile)
        ' Only the exact value 1000 adds the spreadsheet input selection pair; any other value
        ' ends the index after the analysis options.
        If iANALYSIS = 1000 Then
            str3DWPFILEWRITER.WriteLine()
            sFileList = "InputSheetEslection"
            str3DWPFILEWRITER.WriteLine(sFileList)
            sOwnMainOwnFile = sPRONAME & "_xlInputSel.3de"
            WriteXlInputSelection(sOwnMainOwnFile)
            ' Close flushes the buffered text to disk and releases the index file. If it is not
            ' reached, some written lines may never land on disk.
            str3DWPFILEWRITER.Write(sOwnMainOwnFile)
        End If
        '***************************************************************************
        str3DWPFILEWRITER.Close()
    End Sub
End Class
