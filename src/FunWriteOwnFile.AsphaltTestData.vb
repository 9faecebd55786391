' Writes the asphalt material input files that go into the run input subfolder, one file per
' method call, taking every value from the shared GlobVar_frm10 arrays, with the folder and unit
' weight coming from GlobVar_frm01_1 and GlobVar_frm09. Each method follows the same pattern: it
' joins the folder and txtFile into a path, opens a StreamWriter that creates or overwrites the
' file, writes a header of the 1-based material number and a fixed code-word line, then writes its
' own block and closes the file. MatIndex selects entries in the general material arrays and
' AspMatIndex selects entries in the asphalt arrays, so the caller must pass a matching pair.
' Several methods write their data block only when a stored type code has one particular value,
' and otherwise leave just the header and the code. Table rows are comma-separated and formatted
' with the invariant culture, while values written through CStr or WriteLine(Double) follow the
' current culture.
Partial Public Class FunWriteOwnFile
    ''' <summary>
    ''' Writes the linear elastic record, one value per line, at fixed positions: material number,
    ''' code words, asphalt number, done flag, load count, then six properties. Adding 1 to each
    ''' zero-based index gives 1-based numbers, so MatIndex 0 and AspMatIndex 2 are written as "1"
    ''' and "3".
    ''' </summary>
    Public Sub WriteAspLMat(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        ' The name is appended after a literal backslash, so txtFile is taken as a name relative
        ' to the run input subfolder.
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        ' The StreamWriter(String) constructor overwrites an existing file with the same name, and
        ' it throws before anything is written if the folder does not exist.
        oWriter = New System.IO.StreamWriter(sFileName)
        oWriter.WriteLine(CStr(MatIndex + 1))  'Mat No
        oWriter.WriteLine("Linear Elastic Materials")    'Mat Code words
        oWriter.WriteLine(CStr(AspMatIndex + 1))
        oWriter.WriteLine(CStr(GlobVar_frm10.iFRM10DONE(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.iFRM10NOOFLOAD(AspMatIndex)))

        oWriter.WriteLine(CStr(GlobVar_frm10.iASPMATTYPE(AspMatIndex))) 'Type No
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPLMATE(AspMatIndex)))  'Elastic Modulus
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPLMATDAMP(AspMatIndex)))  'Damping
        ' Unit weight is read through MatIndex, not AspMatIndex, because it belongs to the general
        ' material arrays.
        oWriter.WriteLine(CStr(GlobVar_frm09.dMATUNITWEIGHT(MatIndex)))  'Unit Weight
        ' The Poisson type code is written here as a plain value and also chooses which block
        ' follows the "AspMat" marker below.
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPLMATPOISSTYPE(AspMatIndex)))  'Poission Ratio Type
        oWriter.WriteLine(CStr(GlobVar_frm10.iTMTYPE(MatIndex)))  'Material Type AspMat or TriaxAsphalt

        'Put Poission Ratio
        oWriter.WriteLine("AspMat")
        ' Type 0 writes one constant value and type 1 writes three values. Any other code leaves
        ' "AspMat" as the last line. The final value uses Write, so the file ends without a
        ' newline.
        If GlobVar_frm10.iASPLMATPOISSTYPE(AspMatIndex) = 0 Then
            oWriter.WriteLine("Constant Poission Ratio")
            oWriter.Write(CStr(GlobVar_frm10.dASPLMATCONSTPOISS(AspMatIndex)))
        ElseIf GlobVar_frm10.iASPLMATPOISSTYPE(AspMatIndex) = 1 Then
            oWriter.WriteLine("Model Poission Ratio")
            oWriter.WriteLine(CStr(GlobVar_frm10.dASPLMATMODELPOISSEQNa(AspMatIndex)))  'parameter
            oWriter.WriteLine(CStr(GlobVar_frm10.dASPLMATMODELPOISSEQNb(AspMatIndex)))  'parameter
            oWriter.Write(CStr(GlobVar_frm10.dASPLMATMODELPOISS(AspMatIndex)))  'Poission ratio at Ref Temp
        End If

        oWriter.Close()

    End Sub
    ''' <summary>
    ''' Writes the dynamic modulus table: the temperature and frequency counts, a frequency row, a
    ''' temperature row, then one modulus row per temperature, each holding one value per frequency.
    ''' For example, 3 temperatures and 4 frequencies give a row of 4 frequencies, a row of 3
    ''' temperatures and a 3-by-4 block.
    ''' </summary>
    Public Sub WriteAspVMatEstar(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        oWriter = New System.IO.StreamWriter(sFileName)
        ' In VB the & operator binds more loosely than +, so the addition runs first: MatIndex 2
        ' yields "MatNo 3".
        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - Dynamic Modulus")    'Mat Code words

        ' The counts come before the rows so a reader knows how many fields to split. The
        ' temperature count is written first even though the frequency row comes first.
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTENOOFTEMP(AspMatIndex)))  'Temp No of Readings
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTENOOFFREQ(AspMatIndex)))  'Freq No of Readings
        oWriter.WriteLine(CStr(GlobVar_frm10.iTMTYPE(MatIndex)))  'Material Type AspMat or TriaxAsphalt
        'Loading-Freq Values
        For j = 0 To GlobVar_frm10.iASPDTENOOFFREQ(AspMatIndex) - 1
            ' Values are joined with commas, so numbers are written in the invariant culture; a
            ' decimal comma would split each number into extra fields.
            oWriter.Write(GlobVar_frm10.dASPDTEFREQ(AspMatIndex, j).ToString(Globalization.CultureInfo.InvariantCulture))
            ' A comma follows every value except the last, so four values come out as "a,b,c,d"
            ' with no trailing comma.
            If j <> GlobVar_frm10.iASPDTENOOFFREQ(AspMatIndex) - 1 Then
                oWriter.Write(",")
            End If
        Next
        oWriter.WriteLine()
        'Loading-Temp Values
        For j = 0 To GlobVar_frm10.iASPDTENOOFTEMP(AspMatIndex) - 1
            oWriter.Write(GlobVar_frm10.dASPDTETEMP(AspMatIndex, j).ToString(Globalization.CultureInfo.InvariantCulture))
            If j <> GlobVar_frm10.iASPDTENOOFTEMP(AspMatIndex) - 1 Then
                oWriter.Write(",")
            End If
        Next
        oWriter.WriteLine()
        'Estar-Temp Values
        For j = 0 To GlobVar_frm10.iASPDTENOOFTEMP(AspMatIndex) - 1
            For k = 0 To GlobVar_frm10.iASPDTENOOFFREQ(AspMatIndex) - 1
                oWriter.Write(GlobVar_frm10.dASPDTESTAR(AspMatIndex, j, k).ToString(Globalization.CultureInfo.InvariantCulture))
                If k <> GlobVar_frm10.iASPDTENOOFFREQ(AspMatIndex) - 1 Then
                    oWriter.Write(",")
                End If
            Next
            ' A line break is written only between rows, and the WriteLine after the loop ends the
            ' last row. With 3 temperatures this gives exactly 3 lines and no blank line.
            If j < GlobVar_frm10.iASPDTENOOFTEMP(AspMatIndex) - 1 Then
                oWriter.WriteLine()
            End If
        Next
        oWriter.WriteLine()
        'Ref Temp
        oWriter.WriteLine("Ref Temp")
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTEREFTEMP(AspMatIndex)))
        ' The labels are the literal variable names, written as markers above each value. The last
        ' value uses Write, so the file has no trailing newline.
        oWriter.WriteLine("GlobVar_frm10.iFRM10NOOFLOAD")
        oWriter.WriteLine(CStr(GlobVar_frm10.iFRM10NOOFLOAD(AspMatIndex)))
        oWriter.WriteLine("GlobVar_frm10.iFRM10DONE")
        oWriter.Write(CStr(GlobVar_frm10.iFRM10DONE(AspMatIndex)))
        oWriter.Close()
    End Sub
    ''' <summary>
    ''' Always writes the Poisson type code, but adds the constant-ratio label and value only when
    ''' the code is 0. Any other code ends the file after the type line.
    ''' </summary>
    Public Sub WriteAspVMatConstPoiss(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        oWriter = New System.IO.StreamWriter(sFileName)
        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - ConstPoiss")    'Mat Code words

        'Poission Ratio Type (Const/Model)
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTPOISSTYPE(AspMatIndex)))
        If GlobVar_frm10.iASPDTPOISSTYPE(AspMatIndex) = 0 Then
            oWriter.WriteLine("Constant Poission Ratio")
            oWriter.Write(CStr(GlobVar_frm10.dASPDTECONSTPOISS(AspMatIndex)))
        End If
        oWriter.Close()
    End Sub
    ''' <summary>
    ''' When the Poisson type is 1, writes the model label and one comma-separated line: the model
    ''' ratio, then parameters a and b. This file shares its code-word line with
    ''' WriteAspVMatPhaseDamp, so the type code and the label after it are what tell the two apart.
    ''' </summary>
    Public Sub WriteAspVMatModelPoiss(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        oWriter = New System.IO.StreamWriter(sFileName)
        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - Damp and Poiss")    'Mat Code words

        'Poission Ratio Type (Const/Model)
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTPOISSTYPE(AspMatIndex)))
        If GlobVar_frm10.iASPDTPOISSTYPE(AspMatIndex) = 1 Then
            oWriter.WriteLine("Model Poission Ratio")
            ' A ratio at or below zero is written as the text "0". For example, -0.2 with a=1.5
            ' and b=2 gives "0,1.5,2".
            If GlobVar_frm10.dASPDTEMODELPOISS(AspMatIndex) <= 0.0 Or GlobVar_frm10.dASPDTEMODELPOISS(AspMatIndex) = 0.0 Then
                oWriter.Write("0")
                oWriter.Write(",")
            Else
                oWriter.Write(GlobVar_frm10.dASPDTEMODELPOISS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
                oWriter.Write(",")
            End If
            oWriter.Write(GlobVar_frm10.dASPDTEMODELPOISSa(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
            oWriter.Write(",")
            oWriter.Write(GlobVar_frm10.dASPDTEMODELPOISSb(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        End If
        oWriter.Close()
    End Sub
    ''' <summary>
    ''' When the Poisson type is 2, writes a frequency row and a matching Poisson row, both taken
    ''' from per-material arrays stored inside dASPDTFREQFREQ and dASPDTFREQPOISS.
    ''' </summary>
    Public Sub WriteAspVMatFreqPoiss(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        oWriter = New System.IO.StreamWriter(sFileName)
        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - Damp and Poiss(Freq)")    'Mat Code words

        'Poission Ratio Type (Const/Model)
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTPOISSTYPE(AspMatIndex)))
        If GlobVar_frm10.iASPDTPOISSTYPE(AspMatIndex) = 2 Then
            oWriter.WriteLine("Poission's Ratio vs Frequency")
            ' GetUpperBound(0) gives the last index, not the length, so a 5-element array writes
            ' "4" here and is then followed by 5 values.
            oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTFREQFREQ(AspMatIndex).GetUpperBound(0)))
            For j = 0 To GlobVar_frm10.dASPDTFREQFREQ(AspMatIndex).GetUpperBound(0)
                oWriter.Write(GlobVar_frm10.dASPDTFREQFREQ(AspMatIndex)(j).ToString(Globalization.CultureInfo.InvariantCulture))
                If j < GlobVar_frm10.dASPDTFREQFREQ(AspMatIndex).GetUpperBound(0) Then
                    oWriter.Write(",")
                End If
            Next
            oWriter.WriteLine()
            ' This row loops over the Poisson array's own bound, so its field count follows that
            ' array and is not checked against the frequency row.
            For j = 0 To GlobVar_frm10.dASPDTFREQPOISS(AspMatIndex).GetUpperBound(0)
                oWriter.Write(GlobVar_frm10.dASPDTFREQPOISS(AspMatIndex)(j).ToString(Globalization.CultureInfo.InvariantCulture))
                If j < GlobVar_frm10.dASPDTFREQPOISS(AspMatIndex).GetUpperBound(0) Then
                    oWriter.Write(",")
                End If
            Next
        End If

        oWriter.Close()
    End Sub
    ''' <summary>
    ''' Writes the damping type code, and adds one constant damping value only when the code is 0.
    ''' The code-word text ends with a space, and that space is part of the line a reader matches.
    ''' </summary>
    Public Sub WriteAspVMatConstDamp(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        oWriter = New System.IO.StreamWriter(sFileName)
        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - Damp ")    'Mat Code words

        'Damping Ratio Type
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTDAMPTYPE(AspMatIndex)))
        If GlobVar_frm10.iASPDTDAMPTYPE(AspMatIndex) = 0 Then
            oWriter.WriteLine("Constant Damping Ratio")
            oWriter.Write(CStr(GlobVar_frm10.dASPDTCONSTDAMP(AspMatIndex)))
        End If
        oWriter.Close()

    End Sub
    ''' <summary>
    ''' When the damping type is 1, writes a phase-damping grid sized by iASPDTENOOFTEMP and
    ''' iASPDTENOOFFREQ. These counts are not written to this file, so the reader has to get them
    ''' from the dynamic modulus file written by WriteAspVMatEstar.
    ''' </summary>
    Public Sub WriteAspVMatPhaseDamp(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        oWriter = New System.IO.StreamWriter(sFileName)
        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - Damp and Poiss")    'Mat Code words

        'Damping Ratio Type
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTDAMPTYPE(AspMatIndex)))
        If GlobVar_frm10.iASPDTDAMPTYPE(AspMatIndex) = 1 Then
            oWriter.WriteLine("Damping Ratio from Phase Angle")

            'Phase Damp-Temp Values
            For j = 0 To GlobVar_frm10.iASPDTENOOFTEMP(AspMatIndex) - 1
                For k = 0 To GlobVar_frm10.iASPDTENOOFFREQ(AspMatIndex) - 1
                    oWriter.Write(GlobVar_frm10.dASPDTEPHASEDAMP(AspMatIndex, j, k).ToString(Globalization.CultureInfo.InvariantCulture))
                    If k <> GlobVar_frm10.iASPDTENOOFFREQ(AspMatIndex) - 1 Then
                        oWriter.Write(",")
                    End If
                Next
                If j < GlobVar_frm10.iASPDTENOOFTEMP(AspMatIndex) - 1 Then
                    oWriter.WriteLine()
                End If
            Next
        End If
        oWriter.Close()

    End Sub
    ''' <summary>
    ''' Writes the binder test data file: the binder data type, a temperature count, then three rows
    ''' of that length for temperature, dASPDTSUPERTG and phase angle, and finally the shared
    ''' four-value line.
    ''' </summary>
    Public Sub WriteAspVmatBinderL11(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile

        oWriter = New System.IO.StreamWriter(sFileName)

        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - SPBT")    'Mat Code words
        oWriter.WriteLine("SuperPave Binder Data")

        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTBINDERDATATYPE(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTSUPERTNOTEMP(AspMatIndex)))
        ' All three rows use iASPDTSUPERTNOTEMP as their length, so the temperature, G and
        ' phase-angle arrays must each hold at least that many entries for this material.
        For j = 0 To GlobVar_frm10.iASPDTSUPERTNOTEMP(AspMatIndex) - 1
            oWriter.Write(GlobVar_frm10.dASPDTSUPERTTEMP(AspMatIndex, j).ToString(Globalization.CultureInfo.InvariantCulture))
            If j <> GlobVar_frm10.iASPDTSUPERTNOTEMP(AspMatIndex) - 1 Then
                oWriter.Write(",")
            End If
        Next
        oWriter.WriteLine()
        For j = 0 To GlobVar_frm10.iASPDTSUPERTNOTEMP(AspMatIndex) - 1
            oWriter.Write(GlobVar_frm10.dASPDTSUPERTG(AspMatIndex, j).ToString(Globalization.CultureInfo.InvariantCulture))
            If j <> GlobVar_frm10.iASPDTSUPERTNOTEMP(AspMatIndex) - 1 Then
                oWriter.Write(",")
            End If
        Next
        oWriter.WriteLine()
        For j = 0 To GlobVar_frm10.iASPDTSUPERTNOTEMP(AspMatIndex) - 1
            oWriter.Write(GlobVar_frm10.dASPDTSUPERTPANGLE(AspMatIndex, j).ToString(Globalization.CultureInfo.InvariantCulture))
            If j <> GlobVar_frm10.iASPDTSUPERTNOTEMP(AspMatIndex) - 1 Then
                oWriter.Write(",")
            End If
        Next
        oWriter.WriteLine()
        ' This last line is common to all binder files: A, VTS, analysis temperature, analysis
        ' viscosity.
        oWriter.Write(GlobVar_frm10.dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")

        oWriter.Write(GlobVar_frm10.dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Close()

    End Sub
    ''' <summary>
    ''' Writes the conventional binder file: the binder data type, then twelve values one per line
    ''' in a fixed order, then the shared four-value line. A reader has to take these lines by
    ''' position, because no labels separate them.
    ''' </summary>
    Public Sub WriteAspVmatBinderL12(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile

        oWriter = New System.IO.StreamWriter(sFileName)

        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - CBT")    'Mat Code words
        oWriter.WriteLine("Conventioal Binder Grade")

        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTBINDERDATATYPE(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTSPT(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTSPBP(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTAVT(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTAVBP(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTKVT(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTKVBP(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTPT(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTPBP(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTBVT(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTBVBP(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTSGT(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dASPDTCONVBTSGBP(AspMatIndex)))
        ' The last line of every binder file is the same four comma-separated values: dA, dVTS,
        ' the analysis temperature and the analysis viscosity.
        oWriter.Write(GlobVar_frm10.dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))

        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Close()
        oWriter.Close()

    End Sub
    ''' <summary>
    ''' Writes the binder grade file: the data type, then the two index values on one
    ''' comma-separated line, then the two grade strings on another, then the shared four-value
    ''' line.
    ''' </summary>
    Public Sub WriteAspVmatBinderL21(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile

        oWriter = New System.IO.StreamWriter(sFileName)

        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - SBG")    'Mat Code words
        oWriter.WriteLine("SuperPave Binder Grade")

        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTBINDERDATATYPE(AspMatIndex)))

        oWriter.Write(CStr(GlobVar_frm10.iHTEMPINDEX(AspMatIndex)))
        oWriter.Write(",")
        oWriter.WriteLine(CStr(GlobVar_frm10.iLTEMPINDEX(AspMatIndex)))
        ' sHTEMP and sLTEMP are written exactly as stored, and a reader splits this line at its
        ' comma.
        oWriter.Write(GlobVar_frm10.sHTEMP(AspMatIndex))
        oWriter.Write(",")
        oWriter.WriteLine(GlobVar_frm10.sLTEMP(AspMatIndex))

        oWriter.Write(GlobVar_frm10.dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))

        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Close()

    End Sub
    ''' <summary>
    ''' Writes the grade file: the binder data type, the grade string sCONVBG on its own line, then
    ''' the shared four-value line.
    ''' </summary>
    Public Sub WriteAspVmatBinderL22(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile

        oWriter = New System.IO.StreamWriter(sFileName)

        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - AC")    'Mat Code words
        oWriter.WriteLine("AC Binder Grade")

        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTBINDERDATATYPE(AspMatIndex)))
        oWriter.WriteLine(GlobVar_frm10.sCONVBG(AspMatIndex))

        oWriter.Write(GlobVar_frm10.dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))

        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Close()

    End Sub
    ''' <summary>
    ''' Same layout as WriteAspVmatBinderL22, except that the grade line holds sPENG.
    ''' </summary>
    Public Sub WriteAspVmatBinderL23(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile

        oWriter = New System.IO.StreamWriter(sFileName)

        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - PG")    'Mat Code words
        oWriter.WriteLine("PG Binder Grade")

        oWriter.WriteLine(CStr(GlobVar_frm10.iASPDTBINDERDATATYPE(AspMatIndex)))
        oWriter.WriteLine(GlobVar_frm10.sPENG(AspMatIndex))

        oWriter.Write(GlobVar_frm10.dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))

        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Write(",")
        oWriter.Write(GlobVar_frm10.dASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        oWriter.Close()

    End Sub
    ''' <summary>
    ''' Writes the fitted modulus curve: labelled reference temperature, analysis temperature and
    ''' analysis viscosity, then eight fit coefficients one per line, then 21 rows of modulus,
    ''' frequency, damping and Poisson ratio.
    ''' </summary>
    Public Sub WriteAspVmatEstarCurve(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)

        Dim oWriter As System.IO.StreamWriter
        Dim sFileName As String
        sFileName = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        oWriter = New System.IO.StreamWriter(sFileName)
        oWriter.WriteLine("MatNo " & MatIndex + 1)  'Mat No
        oWriter.WriteLine("Visco Elastic Materials - Estar Curve")    'Mat Code words
        oWriter.WriteLine("Ref Temp")
        ' WriteLine(Double) formats the value with the writer's culture, not the invariant culture
        ' used for the curve rows below.
        oWriter.WriteLine(GlobVar_frm10.dASPDTEREFTEMP(AspMatIndex))
        oWriter.WriteLine("Ana Temp")
        oWriter.WriteLine(GlobVar_frm10.dASPANATEMP(AspMatIndex))
        oWriter.WriteLine("Ana Visco")
        ' A viscosity of zero is written as the literal text "0"; any other value goes through
        ' WriteLine(Double).
        If GlobVar_frm10.dASPANAVISCO(AspMatIndex) <> 0 Then
            oWriter.WriteLine(GlobVar_frm10.dASPANAVISCO(AspMatIndex))
        Else
            oWriter.WriteLine("0")
        End If
        oWriter.WriteLine(CStr(GlobVar_frm10.dMESTARALPHA(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dMESTARBETA(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dMESTARDELTA(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dMESTARGAMA(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dMESTARC(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dMESTARSHIFTA(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dMESTARSHIFTB(AspMatIndex)))
        oWriter.WriteLine(CStr(GlobVar_frm10.dMESTARSHIFTC(AspMatIndex)))
        oWriter.WriteLine("Estar Curve - Ana Temp")
        Dim Frmstr As String = ""
        ' The loop always writes 21 rows, indices 0 to 20, so each of the four arrays for this
        ' material needs at least 21 elements or the indexing throws. Each row reads the same
        ' index from all four arrays.
        For j As Integer = 0 To 20
            Frmstr = GlobVar_frm10.dMESTARE(AspMatIndex)(j).ToString(Globalization.CultureInfo.InvariantCulture) + "," + GlobVar_frm10.dMESTARANAFREQ(AspMatIndex)(j).ToString(Globalization.CultureInfo.InvariantCulture) + "," + GlobVar_frm10.dMESTAERDAMP(AspMatIndex)(j).ToString(Globalization.CultureInfo.InvariantCulture) + "," + GlobVar_frm10.dMESTAERPOISS(AspMatIndex)(j).ToString(Globalization.CultureInfo.InvariantCulture)
            oWriter.Write(Frmstr)
            ' A line break is written only between rows, so the file ends with row 20 and no
            ' trailing newline.
            If j < 20 Then
                oWriter.WriteLine()
            End If
        Next
        oWriter.Close()

    End Sub


End Class
