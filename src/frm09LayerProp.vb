Partial Public Class frm09LayerProp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Confirms the layer setup. It applies the new layer list, sizes each material family's
    ''' storage, and on a repeat setup carries entered values over to layers that still exist. It
    ''' then refreshes the progress grid and hands control back to the main window.
    ''' </summary>
    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click
        ' One counter, i, serves every loop in this handler, from the row clearing to the final
        ' grid fill. Its value does not need to survive from one section to the next.
        Dim i As Integer
        ' Rows from index 5 down are the layer rows. The rows of the old layer count are cleared
        ' first, because a new setup with fewer layers would otherwise leave old layer rows
        ' showing in the grid.
        If GlobVar_frm09.iNLAYERS > 0 Then
            ' The loop uses the layer count from before this confirmation, so it clears exactly
            ' the rows the last setup wrote. On the very first confirmation iNLAYERS is still 0,
            ' the guard above skips the loop, and no rows are touched.
            For i = 0 To GlobVar_frm09.iNLAYERS - 1
                ' Column 0 holds the "Layer n" label that the fill loop near the end writes.
                frm01NEW.dgProInfo.Item(0, i + 5).Value = ""
                ' Column 1 holds the type-and-thickness text. Both cells are blanked, so a shorter
                ' new list leaves no old text in either column.
                frm01NEW.dgProInfo.Item(1, i + 5).Value = ""
            Next
        End If

        ' This index walks the child nodes of the input tree and is used only by the loop right
        ' below.
        Dim inLyr As Integer
        ' The input tree must already hold at least rno child nodes under this layer node, or
        ' indexing them throws. Names are 1-based: "Layer 1", "Layer 2", and so on.
        For inLyr = 0 To rno - 1
            ' In Visual Basic, & binds more loosely than +, so inLyr + 1 is added before the
            ' concatenation. For example, inLyr = 0 gives "Layer 1", not "Layer 01". Only the node
            ' Name changes here, not its displayed Text.
            frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(inLyr).Name = "Layer " & inLyr + 1

        Next

        'MODIFICATION************ MODIFICATION*********** MODIFICATION*********** MODIFICATION*********** MODIFICATION**************

        If GlobVar_frm09.iFRM09NOOFLOAD = 0 Then              'To add a new layer for the first time


            ' On the first setup, every layer maps to itself: layer i's previous position is i +
            ' 1, one-based.
            ReDim i_LastLayerIndex(0 To rno - 1)
            ' rno is the new layer count and bounds every loop in this branch. With rno = 0 the
            ' ReDim above yields an empty array and this loop does not run.
            For i = 0 To rno - 1
                ' For example, with rno = 3 the array becomes 1, 2, 3. Later confirmations
                ' subtract one from these values to find a layer's old position in the snapshot
                ' arrays.
                i_LastLayerIndex(i) = i + 1
            Next

            ' Without Preserve this yields an array of Nothing. Only layers of the five known
            ' types receive a tag in the loop below.
            ReDim s_LastLayerIndex(0 To rno - 1)

            ' iNLAYERS must be set before the ReDims below, which take their upper bound from it.
            GlobVar_frm09.iNLAYERS = rno

            ' The four per-layer arrays are filled in the classification loop below, one slot per
            ' layer, all at index i - 1 of a 1-based loop.
            ReDim GlobVar_frm09.iLAYERNO(0 To GlobVar_frm09.iNLAYERS - 1)
            ' Thickness is kept as a number here. The progress grid converts it to text at the end
            ' of the handler.
            ReDim GlobVar_frm09.dLAYERTHICKNESS(0 To GlobVar_frm09.iNLAYERS - 1)
            ' The type strings stored here are the same ones the classification loop compares. The
            ' grid fill at the end also shows them.
            ReDim GlobVar_frm09.sLAYERTYPE(0 To GlobVar_frm09.iNLAYERS - 1)
            ' This array has the same length as the other per-layer arrays, so the same layer
            ' index reads matching entries in all four.
            ReDim GlobVar_frm09.sLAYERMAT(0 To GlobVar_frm09.iNLAYERS - 1)

            ' This is sized by rno, which equals iNLAYERS at this point because of the assignment
            ' just above.
            ReDim GlobVar_frm09.sMATINDEX(0 To rno - 1)
            ' Unit weight is indexed by layer position, not by material slot. A later confirmation
            ' copies it from the old layer position named by i_LastLayerIndex.
            ReDim GlobVar_frm09.dMATUNITWEIGHT(0 To rno - 1)

            ' ReDim gives every layer's theoretical modulus type the default 0 until another form
            ' sets it.
            ReDim GlobVar_frm10.iTMTYPE(0 To GlobVar_frm09.iNLAYERS - 1) '// Theoritical modulus information//

            ' The counters are reset before counting, so each setup counts from 0 and not on top
            ' of an earlier total.
            GlobVar_frm10.iNOOFASPMAT = 0
            ' The unbound counter is shared by Base, Subbase and Subgrade. Resetting it once
            ' covers all three types.
            GlobVar_frm11.iNOOFUMAT = 0
            ' The PCC counter is reset with the other two, so all three family counts describe
            ' only the layer list being confirmed.
            GlobVar_frm10_1.iNOOFPCCMAT = 0

            ' Layers are counted by exact, case-sensitive type string. A type other than these
            ' five is not counted and gets no material storage or tag. For example, Asphalt,
            ' Asphalt, Base, Subgrade gives 2 asphalt materials, 0 PCC and 2 unbound, with tags
            ' A1, A2, U1, U2.
            For i = 1 To rno
                ' The form-level arrays i_layerno, s_layertype, s_layermat and d_layerthick must
                ' each hold at least rno entries. Their index i - 1 turns the 1-based loop counter
                ' back into a 0-based slot.
                GlobVar_frm09.iLAYERNO(i - 1) = i_layerno(i - 1)
                ' The raw type string is stored unchanged. The comparisons below match it exactly,
                ' so "asphalt" in lower case would fall through every branch.
                GlobVar_frm09.sLAYERTYPE(i - 1) = s_layertype(i - 1)
                ' The material name is copied as given. It takes no part in the family
                ' classification.
                GlobVar_frm09.sLAYERMAT(i - 1) = s_layermat(i - 1)
                ' The thickness later appears in the progress grid text, for example 150 inside
                ' "Base (150mm)".
                GlobVar_frm09.dLAYERTHICKNESS(i - 1) = d_layerthick(i - 1)
                ' Each matching branch raises its own family counter before it builds the tag.
                ' That is why the first asphalt layer is tagged A1 and not A0.
                If s_layertype(i - 1) = "Asphalt" Then
                    GlobVar_frm10.iNOOFASPMAT = GlobVar_frm10.iNOOFASPMAT + 1
                    ' The tag is the family letter followed by the layer's 1-based position among
                    ' the layers of its family. The preserving branch reads this tag back by its
                    ' first character and the number after it.
                    s_LastLayerIndex(i - 1) = "A" & GlobVar_frm10.iNOOFASPMAT
                ElseIf s_layertype(i - 1) = "PCC" Then
                    ' PCC layers are counted apart from asphalt, so a mixed list such as Asphalt,
                    ' PCC, Asphalt gives asphalt ordinals 1 and 2 and PCC ordinal 1.
                    GlobVar_frm10_1.iNOOFPCCMAT = GlobVar_frm10_1.iNOOFPCCMAT + 1
                    ' For example, the second PCC layer in the list is tagged P2 whatever its
                    ' overall position in the list.
                    s_LastLayerIndex(i - 1) = "P" & GlobVar_frm10_1.iNOOFPCCMAT
                ElseIf s_layertype(i - 1) = "Base" Then
                    ' Base is the first of the three types that feed the single unbound counter.
                    GlobVar_frm11.iNOOFUMAT = GlobVar_frm11.iNOOFUMAT + 1
                    ' The unbound tag number continues across Base, Subbase and Subgrade. Base,
                    ' Subbase, Subgrade therefore gives U1, U2, U3.
                    s_LastLayerIndex(i - 1) = "U" & GlobVar_frm11.iNOOFUMAT
                ElseIf s_layertype(i - 1) = "Subbase" Then
                    ' Subbase adds to the same counter as Base. It does not start a count of its
                    ' own.
                    GlobVar_frm11.iNOOFUMAT = GlobVar_frm11.iNOOFUMAT + 1
                    ' A Subbase that follows one Base layer is tagged U2, not U1.
                    s_LastLayerIndex(i - 1) = "U" & GlobVar_frm11.iNOOFUMAT
                ElseIf s_layertype(i - 1) = "Subgrade" Then
                    ' Subgrade joins the same unbound sequence as Base and Subbase.
                    GlobVar_frm11.iNOOFUMAT = GlobVar_frm11.iNOOFUMAT + 1
                    ' With Base, Subbase, Subgrade all present, the subgrade layer gets U3. That
                    ' number later selects old slot 2 in the _Copy unbound arrays.
                    s_LastLayerIndex(i - 1) = "U" & GlobVar_frm11.iNOOFUMAT
                End If
            Next


            ' When no layer is asphalt, none of the asphalt arrays is re-dimensioned. They keep
            ' whatever they held before.
            If GlobVar_frm10.iNOOFASPMAT > 0 Then   'Array Index Start From 0 - Increment required (FRM_10)

                ' These three per-material arrays record, for each asphalt material slot, how many
                ' times its form loaded and whether it is done. Both counters are zeroed at the
                ' end of this block.
                ReDim GlobVar_frm10.iFRM10NOOFLOAD(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The done flags are restored one by one on later confirmations, so a kept asphalt
                ' layer keeps its completion state.
                ReDim GlobVar_frm10.iFRM10DONE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' This array is indexed by asphalt slot, unlike iTMTYPE above, which is indexed by
                ' layer.
                ReDim GlobVar_frm10.iTMVTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                ' Asphalt arrays are indexed by asphalt material ordinal (0-based among asphalt
                ' layers only), not by layer position.
                ReDim GlobVar_frm10.dASPLMATE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' Each Poisson-related array gets one slot per asphalt material. All of them are
                ' zero after the ReDim until the material form fills them.
                ReDim GlobVar_frm10.dASPLMATCONSTPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPLMATMODELPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPLMATMODELPOISSEQNa(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPLMATMODELPOISSEQNb(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPLMATDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The Poisson type selector starts at 0 for every material slot.
                ReDim GlobVar_frm10.iASPLMATPOISSTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                'Layer Specific Information-Asphalt Material

                ReDim GlobVar_frm10.iASPMATTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                'Dynamic Material information

                ReDim GlobVar_frm10.iASPDTENOOFTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The frequency count gets a default of 3 in the loop below, so the ReDim's 0 only
                ' lasts a moment.
                ReDim GlobVar_frm10.iASPDTENOOFFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The reference temperature is a single value per material, so this is a
                ' one-dimensional array.
                ReDim GlobVar_frm10.dASPDTEREFTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The second and third dimensions run 0 To 5, so each asphalt material holds at
                ' most 6 temperatures and 6 frequencies.
                ReDim GlobVar_frm10.dASPDTETEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                ' The frequency row is two-dimensional, material by frequency slot. The restore
                ' loop writes it inside the temperature loop.
                ReDim GlobVar_frm10.dASPDTEFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                ' The three-dimensional modulus grid is indexed material, temperature slot,
                ' frequency slot. The restore loop shows this order as (k, l, m).
                ReDim GlobVar_frm10.dASPDTESTAR(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5, 0 To 5)



                ' New asphalt materials start with 3 temperatures and 3 frequencies, within the
                ' 6-slot grid.
                For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                    ' These defaults fit well inside the 0 To 5 bounds. Grid loops that run to
                    ' count minus one therefore stay in range for new materials.
                    GlobVar_frm10.iASPDTENOOFTEMP(i) = 3
                    ' The frequency default matches the temperature default, so a fresh 3 x 3
                    ' corner of the 6 x 6 grid is in use.
                    GlobVar_frm10.iASPDTENOOFFREQ(i) = 3
                Next

                'ISPP

                ReDim GlobVar_frm10.dASPDTCONSTDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The damping type is a per-material selector, restored alongside the constant
                ' damping value.
                ReDim GlobVar_frm10.iASPDTDAMPTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' This grid has exactly the same dimensions as dASPDTESTAR, so one pair of
                ' temperature and frequency loops can fill both.
                ReDim GlobVar_frm10.dASPDTEPHASEDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5, 0 To 5)

                ' The dynamic-test Poisson settings get one slot per material, in the same pattern
                ' as the laboratory Poisson arrays above.
                ReDim GlobVar_frm10.dASPDTECONSTPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTEMODELPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTEMODELPOISSa(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTEMODELPOISSb(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' This selector is restored next to the Poisson values it governs.
                ReDim GlobVar_frm10.iASPDTPOISSTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                ' This is an outer array of inner arrays. ReDim on the outer level alone leaves
                ' each element as Nothing until the loop below runs.
                ReDim GlobVar_frm10.dASPDTFREQFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The Poisson list pairs with the frequency list of the same material.
                ReDim GlobVar_frm10.dASPDTFREQPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                ' Every outer slot gets a one-element inner array rather than Nothing. The
                ' preserving branch reads GetUpperBound(0) of these inner arrays when it sizes the
                ' snapshot and restores a layer, and that call needs an array in every slot.
                For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                    ' The (0) here is an upper bound, so each inner array holds exactly one
                    ' element, at index 0.
                    ReDim GlobVar_frm10.dASPDTFREQFREQ(i)(0)
                    ' The Poisson inner array gets the same single-element size as its frequency
                    ' partner.
                    ReDim GlobVar_frm10.dASPDTFREQPOISS(i)(0)
                Next

                ' These binder coefficients are single values per material, restored directly by
                ' slot.
                ReDim GlobVar_frm10.dA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dVTS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The binder data type selector decides which group of binder fields is used. All
                ' groups are restored together, whichever type is set.
                ReDim GlobVar_frm10.iASPDTBINDERDATATYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' This count bounds the restore loop over the three SUPERT arrays, which have 6
                ' slots each.
                ReDim GlobVar_frm10.iASPDTSUPERTNOTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' With the 0 To 5 second dimension, one material holds at most 6 temperature
                ' points.
                ReDim GlobVar_frm10.dASPDTSUPERTTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                ReDim GlobVar_frm10.dASPDTSUPERTG(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                ReDim GlobVar_frm10.dASPDTSUPERTPANGLE(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)

                ' These twelve conventional binder test arrays hold one value per material. Each
                ' is restored by a plain slot-to-slot copy.
                ReDim GlobVar_frm10.dASPDTCONVBTSPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTSPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTAVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTAVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTKVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTKVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTSGT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTSGBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTBVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPDTCONVBTBVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                'Asphalt Material Input SDBC Info

                ReDim GlobVar_frm10.sHTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.sLTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' These integer indices go with the temperature strings above, one pair per
                ' material.
                ReDim GlobVar_frm10.iHTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.iLTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The grade strings start as Nothing after ReDim until a value is chosen.
                ReDim GlobVar_frm10.sSUPERBGRADE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.sCONVBG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.sPENG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The analysis temperature and viscosity are single values per material.
                ReDim GlobVar_frm10.dASPANATEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPANAVISCO(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' These aggregate fractions and volumetric values are plain per-material numbers.
                ReDim GlobVar_frm10.dASPWMAGG34(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMAGG38(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMAGG4(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMAGG200(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The volumetric properties follow the aggregate arrays with the same per-material
                ' sizing.
                ReDim GlobVar_frm10.dASPWMVPVBEFF(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMVPVA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMVPUW(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                ' The second asphalt group (WM) keeps a Poisson set of its own, separate from the
                ' dynamic-test set above.
                ReDim GlobVar_frm10.dASPWMECONSTPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMMODELPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMMODELPOISSa(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMMODELPOISSb(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' This selector goes with the WM Poisson values just above.
                ReDim GlobVar_frm10.iASPWMPOISSTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                ' This jagged pair mirrors dASPDTFREQFREQ and dASPDTFREQPOISS, with outer slots
                ' per material.
                ReDim GlobVar_frm10.dASPWMFREQFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMFREQPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                ' The same single-element initialization as the dynamic-test pair gives every WM
                ' slot an array. The snapshot loop later reads GetUpperBound(0) on these inner
                ' arrays.
                For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                    ' The (0) bound yields one element, at index 0.
                    ReDim GlobVar_frm10.dASPWMFREQFREQ(i)(0)
                    ' The WM Poisson inner array gets the same single-element size as its
                    ' frequency partner.
                    ReDim GlobVar_frm10.dASPWMFREQPOISS(i)(0)
                Next

                ' This is the constant damping value for the WM group, one per material.
                ReDim GlobVar_frm10.dASPWMCONSTDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' This WM binder selector mirrors iASPDTBINDERDATATYPE.
                ReDim GlobVar_frm10.iASPWMBINDERDATATYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' These three grids again allow 6 temperature points per material.
                ' iASPWMSUPERTNOTEMP below bounds how many are used.
                ReDim GlobVar_frm10.dASPWMSUPERTTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                ReDim GlobVar_frm10.dASPWMSUPERTG(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                ReDim GlobVar_frm10.dASPWMSUPERTPANGLE(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                ' This count bounds the WM SUPERT restore loop, as iASPDTSUPERTNOTEMP does for the
                ' dynamic-test group.
                ReDim GlobVar_frm10.iASPWMSUPERTNOTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                ' This is the WM copy of the twelve conventional binder test arrays, with one
                ' value per material each.
                ReDim GlobVar_frm10.dASPWMCONVBTSPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTSPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTAVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTAVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTKVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTKVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTSGT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTSGBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTBVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPWMCONVBTBVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                ' These WM temperature strings and their indices mirror the dynamic-test set.
                ReDim GlobVar_frm10.sWMHTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.sWMLTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.sWMSUPERBGRADE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.iWMHTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.iWMLTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The WM grade strings complete the per-material set that the restore loop copies
                ' slot by slot.
                ReDim GlobVar_frm10.sWMCONVBG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.sWMPENG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The WM analysis temperature and viscosity are single values per material.
                ReDim GlobVar_frm10.dWMASPANATEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dWMASPANAVISCO(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                ' iASPUMNO is the number of user modulus rows for a material. The restore loop
                ' copies exactly that many entries from each inner array.
                ReDim GlobVar_frm10.iASPUMNO(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' The four user-modulus arrays are jagged. Their inner arrays are created in the
                ' loop below, one element each.
                ReDim GlobVar_frm10.dASPUMFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPUMESTAR(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPUMPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dASPUMDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                ' Every outer slot needs an inner array here, because the snapshot sizes its
                ' copies from GetUpperBound(0) of dASPUMFREQ(i).
                For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                    ' The (0) bound gives one element, at index 0, per material.
                    ReDim GlobVar_frm10.dASPUMFREQ(i)(0)
                    ' The modulus list gets the same single-element size as the frequency list.
                    ReDim GlobVar_frm10.dASPUMESTAR(i)(0)
                    ReDim GlobVar_frm10.dASPUMPOISS(i)(0)
                    ReDim GlobVar_frm10.dASPUMDAMP(i)(0)
                Next


                ' These four outer arrays hold one inner array per material. The loop below gives
                ' each inner array a fixed length.
                ReDim GlobVar_frm10.dMESTARE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTARANAFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTAERDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTAERPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ' Each asphalt material gets 21 points, indices 0 to 20.
                For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                    ' Here 0 To 20 is an explicit range, so each inner array holds 21 doubles, all
                    ' zero.
                    ReDim GlobVar_frm10.dMESTARE(i)(0 To 20)
                    ReDim GlobVar_frm10.dMESTARANAFREQ(i)(0 To 20)

                    ' The damping list has the same 21 points as the modulus list.
                    ReDim GlobVar_frm10.dMESTAERDAMP(i)(0 To 20)
                    ' The Poisson list also holds 21 points, so index j means the same point in
                    ' all four lists.
                    ReDim GlobVar_frm10.dMESTAERPOISS(i)(0 To 20)
                Next


                ' These eight coefficients are single values per material, restored slot by slot
                ' with the 21-point lists.
                ReDim GlobVar_frm10.dMESTARALPHA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTARBETA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTARGAMA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTARDELTA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTARC(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTARSHIFTA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTARSHIFTB(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                ReDim GlobVar_frm10.dMESTARSHIFTC(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                ' Per-material counters start at 0, so every material form counts as not yet
                ' loaded and not done.
                For i = 1 To GlobVar_frm10.iNOOFASPMAT
                    ' The loop runs 1-based and writes index i - 1, so it covers slots 0 to
                    ' iNOOFASPMAT - 1 like the ReDims.
                    GlobVar_frm10.iFRM10NOOFLOAD(i - 1) = 0
                    ' ReDim has already set these to 0. The explicit writes keep the starting
                    ' state visible next to the load counters.
                    GlobVar_frm10.iFRM10DONE(i - 1) = 0
                Next
            End If


            ' PCC materials get their own arrays, indexed by PCC ordinal.
            If GlobVar_frm10_1.iNOOFPCCMAT > 0 Then


                ' PCC material data are two numbers per material, modulus and Poisson's ratio,
                ' plus load and done counters.
                ReDim GlobVar_frm10_1.dPCCE(0 To GlobVar_frm10_1.iNOOFPCCMAT - 1)
                ReDim GlobVar_frm10_1.dPCCPOISS(0 To GlobVar_frm10_1.iNOOFPCCMAT - 1)
                ' The PCC load counter marks how often the PCC form has loaded for a material
                ' slot.
                ReDim GlobVar_frm10_1.iFRM10_1NOOFLOAD(0 To GlobVar_frm10_1.iNOOFPCCMAT - 1)
                ReDim GlobVar_frm10_1.iFRM10_1DONE(0 To GlobVar_frm10_1.iNOOFPCCMAT - 1)

                ' The loop is 1-based and writes i - 1, in the same pattern as the asphalt counter
                ' loop.
                For i = 1 To GlobVar_frm10_1.iNOOFPCCMAT
                    ' New PCC materials count as not loaded.
                    GlobVar_frm10_1.iFRM10_1NOOFLOAD(i - 1) = 0
                    ' New PCC materials also count as not done.
                    GlobVar_frm10_1.iFRM10_1DONE(i - 1) = 0
                Next
            End If


            ' Base, Subbase and Subgrade layers all use the frm11 arrays, indexed by their
            ' combined ordinal.
            If GlobVar_frm11.iNOOFUMAT > 0 Then


                ' The unbound family keeps both a string and an integer form of the material type,
                ' sized to the combined Base, Subbase and Subgrade count.
                ReDim GlobVar_frm11.sUMATSTTYPE(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ReDim GlobVar_frm11.iUMATSTTYPE(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ' The strength and stiffness inputs are single values per unbound material slot.
                ReDim GlobVar_frm11.dUMATCBR(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ReDim GlobVar_frm11.dUMATR(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ReDim GlobVar_frm11.dUMATE(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ReDim GlobVar_frm11.dUMATPOISS(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ReDim GlobVar_frm11.dUMATDAMP(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ' The per-material load and done counters are zeroed in the loop below.
                ReDim GlobVar_frm11.iFRM11NOOFLOAD(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ' The identifier array is restored with the other unbound values on later
                ' confirmations.
                ReDim GlobVar_frm11.iMATEIDENTIFIER(0 To GlobVar_frm11.iNOOFUMAT - 1)
                ReDim GlobVar_frm11.iFRM11DONE(0 To GlobVar_frm11.iNOOFUMAT - 1)


                ' This 1-based loop writes slots 0 to iNOOFUMAT - 1.
                For i = 1 To GlobVar_frm11.iNOOFUMAT
                    ' New unbound materials count as not loaded.
                    GlobVar_frm11.iFRM11NOOFLOAD(i - 1) = 0
                    ' New unbound materials also count as not done.
                    GlobVar_frm11.iFRM11DONE(i - 1) = 0
                    ' Every unbound material starts with identifier 0.
                    GlobVar_frm11.iMATEIDENTIFIER(i - 1) = 0

                Next
            End If

        Else


            ' The outer If has already ruled out 0, so this test only excludes negative load
            ' counts. A negative count skips both the snapshot and the rebuild.
            If GlobVar_frm09.iFRM09NOOFLOAD > 0 Then


                ' These three saved counts size every snapshot array below. They are the only
                ' record of the old layout once the main counts are reset further down.
                GlobVar_frm10_Copy.iNOOFASPMAT = GlobVar_frm10.iNOOFASPMAT
                ' The old unbound count decides whether the unbound snapshot is taken at all.
                GlobVar_frm11_Copy.iNOOFUMAT = GlobVar_frm11.iNOOFUMAT
                ' The old PCC count likewise gates the PCC snapshot.
                GlobVar_frm10_1_Copy.iNOOFPCCMAT = GlobVar_frm10_1.iNOOFPCCMAT

                ' Unit weight and theoretical modulus type are sized by the old layer count,
                ' because they are indexed per layer.
                ReDim GlobVar_frm09_Copy.dMATUNITWEIGHT(0 To GlobVar_frm09.iNLAYERS - 1)
                ' Arrays are reference types, so this assignment makes the _Copy field refer to
                ' the old main array itself. The ReDim just above only gives a short-lived array.
                ' The old values survive because the main field is later given a new array by
                ' ReDim instead of being changed in place.
                GlobVar_frm09_Copy.dMATUNITWEIGHT = GlobVar_frm09.dMATUNITWEIGHT

                ' iTMTYPE lives in the frm10 globals but is indexed per layer, like unit weight.
                ReDim GlobVar_frm10_Copy.iTMTYPE(0 To GlobVar_frm09.iNLAYERS - 1) '/// Theoritical modulus information//
                ' The same reference assignment applies here. The old iTMTYPE array stays
                ' reachable through the _Copy field after the main field is re-dimensioned.
                GlobVar_frm10_Copy.iTMTYPE = GlobVar_frm10.iTMTYPE

                ' The PCC snapshot is taken only when the previous setup had PCC layers. Otherwise
                ' the _Copy PCC fields are left as they were.
                If GlobVar_frm10_1_Copy.iNOOFPCCMAT > 0 Then

                    ' Each PCC ReDim is followed by an assignment below that replaces it with the
                    ' old main array.
                    ReDim GlobVar_frm10_1_Copy.dPCCE(0 To GlobVar_frm10_1_Copy.iNOOFPCCMAT - 1)
                    ReDim GlobVar_frm10_1_Copy.dPCCPOISS(0 To GlobVar_frm10_1_Copy.iNOOFPCCMAT - 1)
                    ReDim GlobVar_frm10_1_Copy.iFRM10_1NOOFLOAD(0 To GlobVar_frm10_1_Copy.iNOOFPCCMAT - 1)
                    ReDim GlobVar_frm10_1_Copy.iFRM10_1DONE(0 To GlobVar_frm10_1_Copy.iNOOFPCCMAT - 1)

                    ' From here on, _Copy PCC slot N1 holds the value entered for the N1-th PCC
                    ' layer of the previous setup.
                    GlobVar_frm10_1_Copy.dPCCE = GlobVar_frm10_1.dPCCE
                    GlobVar_frm10_1_Copy.dPCCPOISS = GlobVar_frm10_1.dPCCPOISS
                    GlobVar_frm10_1_Copy.iFRM10_1NOOFLOAD = GlobVar_frm10_1.iFRM10_1NOOFLOAD
                    ' The done flags go into the snapshot too, so a kept PCC layer keeps its
                    ' completion state.
                    GlobVar_frm10_1_Copy.iFRM10_1DONE = GlobVar_frm10_1.iFRM10_1DONE
                End If

                ' This takes the asphalt snapshot. Every array restored per layer below must be
                ' captured here, or its old values are lost at the ReDims further down.
                If GlobVar_frm10_Copy.iNOOFASPMAT > 0 Then

                    ' Each asphalt snapshot field is sized by the old asphalt count and then takes
                    ' the old main array. Index n therefore means the same old material in every
                    ' field.
                    ReDim GlobVar_frm10_Copy.iFRM10NOOFLOAD(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ' The load counters travel with the material data, so a restored material is
                    ' not treated as newly loaded.
                    GlobVar_frm10_Copy.iFRM10NOOFLOAD = GlobVar_frm10.iFRM10NOOFLOAD

                    ReDim GlobVar_frm10_Copy.iFRM10DONE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.iFRM10DONE = GlobVar_frm10.iFRM10DONE

                    ReDim GlobVar_frm10_Copy.iTMVTYPE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ' The asphalt type array is captured so the restore loop can copy it slot to
                    ' slot.
                    GlobVar_frm10_Copy.iTMVTYPE = GlobVar_frm10.iTMVTYPE

                    ReDim GlobVar_frm10_Copy.dASPLMATE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPLMATCONSTPOISS(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPLMATMODELPOISS(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPLMATMODELPOISSEQNa(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPLMATMODELPOISSEQNb(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPLMATDAMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iASPLMATPOISSTYPE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ' The laboratory modulus and Poisson group is captured together, matching the
                    ' group restored together later.
                    GlobVar_frm10_Copy.dASPLMATE = GlobVar_frm10.dASPLMATE
                    GlobVar_frm10_Copy.dASPLMATCONSTPOISS = GlobVar_frm10.dASPLMATCONSTPOISS
                    GlobVar_frm10_Copy.dASPLMATMODELPOISS = GlobVar_frm10.dASPLMATMODELPOISS
                    GlobVar_frm10_Copy.dASPLMATMODELPOISSEQNa = GlobVar_frm10.dASPLMATMODELPOISSEQNa
                    GlobVar_frm10_Copy.dASPLMATMODELPOISSEQNb = GlobVar_frm10.dASPLMATMODELPOISSEQNb
                    GlobVar_frm10_Copy.dASPLMATDAMP = GlobVar_frm10.dASPLMATDAMP
                    GlobVar_frm10_Copy.iASPLMATPOISSTYPE = GlobVar_frm10.iASPLMATPOISSTYPE

                    ReDim GlobVar_frm10_Copy.iASPMATTYPE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ' The temperature and frequency counts are needed in the snapshot because the
                    ' restore loop uses them as loop bounds.
                    ReDim GlobVar_frm10_Copy.iASPDTENOOFTEMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iASPDTENOOFFREQ(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTEREFTEMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ' The snapshot grids keep the 0 To 5 shape of the main grids, so old and new
                    ' indices line up.
                    ReDim GlobVar_frm10_Copy.dASPDTETEMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10_Copy.dASPDTEFREQ(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10_Copy.dASPDTESTAR(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1, 0 To 5, 0 To 5)

                    ' The material type is assigned after its ReDim, like the other fields.
                    GlobVar_frm10_Copy.iASPMATTYPE = GlobVar_frm10.iASPMATTYPE

                    GlobVar_frm10_Copy.iASPDTENOOFTEMP = GlobVar_frm10.iASPDTENOOFTEMP
                    GlobVar_frm10_Copy.iASPDTENOOFFREQ = GlobVar_frm10.iASPDTENOOFFREQ
                    GlobVar_frm10_Copy.dASPDTEREFTEMP = GlobVar_frm10.dASPDTEREFTEMP
                    ' The whole grids are taken, not only the used corner. The restore loop copies
                    ' back just the used part.
                    GlobVar_frm10_Copy.dASPDTETEMP = GlobVar_frm10.dASPDTETEMP
                    GlobVar_frm10_Copy.dASPDTEFREQ = GlobVar_frm10.dASPDTEFREQ
                    ' The three-dimensional modulus grid is captured in one assignment.
                    GlobVar_frm10_Copy.dASPDTESTAR = GlobVar_frm10.dASPDTESTAR

                    'ISPP

                    ReDim GlobVar_frm10_Copy.dASPDTCONSTDAMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iASPDTDAMPTYPE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ' The phase-damping grid keeps the same three-dimensional shape as the modulus
                    ' grid.
                    ReDim GlobVar_frm10_Copy.dASPDTEPHASEDAMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1, 0 To 5, 0 To 5)

                    ReDim GlobVar_frm10_Copy.dASPDTECONSTPOISS(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTEMODELPOISS(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTEMODELPOISSa(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTEMODELPOISSb(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iASPDTPOISSTYPE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ReDim GlobVar_frm10_Copy.dASPDTFREQFREQ(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTFREQPOISS(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ' The bound comes from the snapshot outer array just re-dimensioned, so it is
                    ' the old asphalt count minus one. For example, 2 old materials give i = 0 and
                    ' 1.
                    For i = 0 To GlobVar_frm10_Copy.dASPDTFREQFREQ.GetUpperBound(0)
                        ' Each inner array is sized from the main array's slot i, which at this
                        ' point still holds the old data.
                        ReDim GlobVar_frm10_Copy.dASPDTFREQFREQ(i)(0 To GlobVar_frm10.dASPDTFREQFREQ(i).GetUpperBound(0))
                        ' The Poisson inner array takes its size from the frequency array of the
                        ' same slot.
                        ReDim GlobVar_frm10_Copy.dASPDTFREQPOISS(i)(0 To GlobVar_frm10.dASPDTFREQFREQ(i).GetUpperBound(0))
                    Next


                    ReDim GlobVar_frm10_Copy.dA(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dVTS(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iASPDTBINDERDATATYPE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ' These assignments must come before the main arrays are re-dimensioned
                    ' further down, or the old damping data would be lost.
                    GlobVar_frm10_Copy.dASPDTCONSTDAMP = GlobVar_frm10.dASPDTCONSTDAMP
                    GlobVar_frm10_Copy.iASPDTDAMPTYPE = GlobVar_frm10.iASPDTDAMPTYPE
                    ' The damping grid is captured whole.
                    GlobVar_frm10_Copy.dASPDTEPHASEDAMP = GlobVar_frm10.dASPDTEPHASEDAMP


                    GlobVar_frm10_Copy.dASPDTECONSTPOISS = GlobVar_frm10.dASPDTECONSTPOISS
                    GlobVar_frm10_Copy.dASPDTEMODELPOISS = GlobVar_frm10.dASPDTEMODELPOISS
                    GlobVar_frm10_Copy.dASPDTEMODELPOISSa = GlobVar_frm10.dASPDTEMODELPOISSa
                    GlobVar_frm10_Copy.dASPDTEMODELPOISSb = GlobVar_frm10.dASPDTEMODELPOISSb
                    GlobVar_frm10_Copy.iASPDTPOISSTYPE = GlobVar_frm10.iASPDTPOISSTYPE

                    ' This replaces the freshly sized inner arrays from the loop above with the
                    ' old outer array and its inner arrays.
                    GlobVar_frm10_Copy.dASPDTFREQFREQ = GlobVar_frm10.dASPDTFREQFREQ
                    GlobVar_frm10_Copy.dASPDTFREQPOISS = GlobVar_frm10.dASPDTFREQPOISS
                    ' These binder coefficients are captured as whole arrays.
                    GlobVar_frm10_Copy.dA = GlobVar_frm10.dA
                    GlobVar_frm10_Copy.dVTS = GlobVar_frm10.dVTS
                    GlobVar_frm10_Copy.iASPDTBINDERDATATYPE = GlobVar_frm10.iASPDTBINDERDATATYPE

                    ' The SUPERT count must be captured because it bounds the restore loop.
                    ReDim GlobVar_frm10_Copy.iASPDTSUPERTNOTEMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ReDim GlobVar_frm10_Copy.dASPDTSUPERTTEMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10_Copy.dASPDTSUPERTG(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10_Copy.dASPDTSUPERTPANGLE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1, 0 To 5)

                    ' The count is assigned before the grids, but nothing here depends on that
                    ' order.
                    GlobVar_frm10_Copy.iASPDTSUPERTNOTEMP = GlobVar_frm10.iASPDTSUPERTNOTEMP

                    GlobVar_frm10_Copy.dASPDTSUPERTTEMP = GlobVar_frm10.dASPDTSUPERTTEMP
                    GlobVar_frm10_Copy.dASPDTSUPERTG = GlobVar_frm10.dASPDTSUPERTG
                    GlobVar_frm10_Copy.dASPDTSUPERTPANGLE = GlobVar_frm10.dASPDTSUPERTPANGLE

                    ' The twelve conventional test arrays of the dynamic-test group are captured
                    ' in the same way.
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTSPT(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTSPBP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTAVT(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTAVBP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTKVT(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTKVBP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTSGT(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTSGBP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTPT(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTPBP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTBVT(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPDTCONVBTBVBP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ' After these assignments, the snapshot holds the old conventional test values
                    ' for every old material slot.
                    GlobVar_frm10_Copy.dASPDTCONVBTSPT = GlobVar_frm10.dASPDTCONVBTSPT
                    GlobVar_frm10_Copy.dASPDTCONVBTSPBP = GlobVar_frm10.dASPDTCONVBTSPBP
                    GlobVar_frm10_Copy.dASPDTCONVBTAVT = GlobVar_frm10.dASPDTCONVBTAVT
                    GlobVar_frm10_Copy.dASPDTCONVBTAVBP = GlobVar_frm10.dASPDTCONVBTAVBP
                    GlobVar_frm10_Copy.dASPDTCONVBTKVT = GlobVar_frm10.dASPDTCONVBTKVT
                    GlobVar_frm10_Copy.dASPDTCONVBTKVBP = GlobVar_frm10.dASPDTCONVBTKVBP
                    GlobVar_frm10_Copy.dASPDTCONVBTSGT = GlobVar_frm10.dASPDTCONVBTSGT
                    GlobVar_frm10_Copy.dASPDTCONVBTSGBP = GlobVar_frm10.dASPDTCONVBTSGBP
                    GlobVar_frm10_Copy.dASPDTCONVBTPT = GlobVar_frm10.dASPDTCONVBTPT
                    GlobVar_frm10_Copy.dASPDTCONVBTPBP = GlobVar_frm10.dASPDTCONVBTPBP
                    GlobVar_frm10_Copy.dASPDTCONVBTBVT = GlobVar_frm10.dASPDTCONVBTBVT
                    GlobVar_frm10_Copy.dASPDTCONVBTBVBP = GlobVar_frm10.dASPDTCONVBTBVBP

                    ' The temperature strings, their indices and the grade string are captured as
                    ' one group.
                    ReDim GlobVar_frm10_Copy.sHTEMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.sLTEMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iHTEMPINDEX(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iLTEMPINDEX(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.sSUPERBGRADE(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.sHTEMP = GlobVar_frm10.sHTEMP
                    GlobVar_frm10_Copy.sLTEMP = GlobVar_frm10.sLTEMP
                    GlobVar_frm10_Copy.iHTEMPINDEX = GlobVar_frm10.iHTEMPINDEX
                    GlobVar_frm10_Copy.iLTEMPINDEX = GlobVar_frm10.iLTEMPINDEX
                    GlobVar_frm10_Copy.sSUPERBGRADE = GlobVar_frm10.sSUPERBGRADE


                    ' The conventional grade is captured on its own.
                    ReDim GlobVar_frm10_Copy.sCONVBG(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.sCONVBG = GlobVar_frm10.sCONVBG

                    ' The penetration grade string is captured next.
                    ReDim GlobVar_frm10_Copy.sPENG(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.sPENG = GlobVar_frm10.sPENG

                    ' The analysis temperature and viscosity pair is captured together.
                    ReDim GlobVar_frm10_Copy.dASPANATEMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPANAVISCO(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.dASPANATEMP = GlobVar_frm10.dASPANATEMP
                    GlobVar_frm10_Copy.dASPANAVISCO = GlobVar_frm10.dASPANAVISCO

                    ' The aggregate fractions are captured together.
                    ReDim GlobVar_frm10_Copy.dASPWMAGG34(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMAGG38(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMAGG4(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMAGG200(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    GlobVar_frm10_Copy.dASPWMAGG34 = GlobVar_frm10.dASPWMAGG34
                    GlobVar_frm10_Copy.dASPWMAGG38 = GlobVar_frm10.dASPWMAGG38
                    GlobVar_frm10_Copy.dASPWMAGG4 = GlobVar_frm10.dASPWMAGG4
                    GlobVar_frm10_Copy.dASPWMAGG200 = GlobVar_frm10.dASPWMAGG200

                    ' The volumetric values are captured together.
                    ReDim GlobVar_frm10_Copy.dASPWMVPVBEFF(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMVPVA(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMVPUW(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    GlobVar_frm10_Copy.dASPWMVPVBEFF = GlobVar_frm10.dASPWMVPVBEFF
                    GlobVar_frm10_Copy.dASPWMVPVA = GlobVar_frm10.dASPWMVPVA
                    GlobVar_frm10_Copy.dASPWMVPUW = GlobVar_frm10.dASPWMVPUW


                    ' This block sizes with the main count instead of the _Copy count. Both still
                    ' hold the same old value here, because the main count is only reset further
                    ' down.
                    ReDim GlobVar_frm10_Copy.dASPWMECONSTPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMMODELPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMMODELPOISSa(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMMODELPOISSb(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iASPWMPOISSTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONSTDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMFREQFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMFREQPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' The loop bound is the main count. It still equals the old asphalt count at
                    ' this point.
                    For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                        ' The WM inner arrays are sized from the still-unchanged main arrays, slot
                        ' by slot.
                        ReDim GlobVar_frm10_Copy.dASPWMFREQFREQ(i)(0 To GlobVar_frm10.dASPWMFREQFREQ(i).GetUpperBound(0))
                        ReDim GlobVar_frm10_Copy.dASPWMFREQPOISS(i)(0 To GlobVar_frm10.dASPWMFREQFREQ(i).GetUpperBound(0))
                    Next

                    ' These WM Poisson values are captured before the main arrays are rebuilt.
                    GlobVar_frm10_Copy.dASPWMECONSTPOISS = GlobVar_frm10.dASPWMECONSTPOISS
                    GlobVar_frm10_Copy.dASPWMMODELPOISS = GlobVar_frm10.dASPWMMODELPOISS
                    GlobVar_frm10_Copy.dASPWMMODELPOISSa = GlobVar_frm10.dASPWMMODELPOISSa
                    GlobVar_frm10_Copy.dASPWMMODELPOISSb = GlobVar_frm10.dASPWMMODELPOISSb
                    GlobVar_frm10_Copy.iASPWMPOISSTYPE = GlobVar_frm10.iASPWMPOISSTYPE

                    GlobVar_frm10_Copy.dASPWMCONSTDAMP = GlobVar_frm10.dASPWMCONSTDAMP
                    ' This reference assignment replaces the inner arrays sized just above with
                    ' the old ones.
                    GlobVar_frm10_Copy.dASPWMFREQFREQ = GlobVar_frm10.dASPWMFREQFREQ
                    GlobVar_frm10_Copy.dASPWMFREQPOISS = GlobVar_frm10.dASPWMFREQPOISS


                    ' The WM binder selector is captured for restore.
                    ReDim GlobVar_frm10_Copy.iASPWMBINDERDATATYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.iASPWMBINDERDATATYPE = GlobVar_frm10.iASPWMBINDERDATATYPE

                    ' The WM SUPERT grids keep the 0 To 5 shape.
                    ReDim GlobVar_frm10_Copy.dASPWMSUPERTTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10_Copy.dASPWMSUPERTG(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10_Copy.dASPWMSUPERTPANGLE(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10_Copy.iASPWMSUPERTNOTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    GlobVar_frm10_Copy.dASPWMSUPERTTEMP = GlobVar_frm10.dASPWMSUPERTTEMP
                    GlobVar_frm10_Copy.dASPWMSUPERTG = GlobVar_frm10.dASPWMSUPERTG
                    GlobVar_frm10_Copy.dASPWMSUPERTPANGLE = GlobVar_frm10.dASPWMSUPERTPANGLE
                    ' The WM SUPERT count is captured because it bounds the WM restore loop.
                    GlobVar_frm10_Copy.iASPWMSUPERTNOTEMP = GlobVar_frm10.iASPWMSUPERTNOTEMP


                    ' The WM conventional binder tests are captured in the same per-material form
                    ' as the dynamic-test set.
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTSPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTSPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTAVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTAVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTKVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTKVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTSGT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTSGBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTBVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPWMCONVBTBVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' After these assignments the snapshot holds every WM conventional test value
                    ' of the old layout.
                    GlobVar_frm10_Copy.dASPWMCONVBTSPT = GlobVar_frm10.dASPWMCONVBTSPT
                    GlobVar_frm10_Copy.dASPWMCONVBTSPBP = GlobVar_frm10.dASPWMCONVBTSPBP
                    GlobVar_frm10_Copy.dASPWMCONVBTAVT = GlobVar_frm10.dASPWMCONVBTAVT
                    GlobVar_frm10_Copy.dASPWMCONVBTAVBP = GlobVar_frm10.dASPWMCONVBTAVBP
                    GlobVar_frm10_Copy.dASPWMCONVBTKVT = GlobVar_frm10.dASPWMCONVBTKVT
                    GlobVar_frm10_Copy.dASPWMCONVBTKVBP = GlobVar_frm10.dASPWMCONVBTKVBP
                    GlobVar_frm10_Copy.dASPWMCONVBTSGT = GlobVar_frm10.dASPWMCONVBTSGT
                    GlobVar_frm10_Copy.dASPWMCONVBTSGBP = GlobVar_frm10.dASPWMCONVBTSGBP
                    GlobVar_frm10_Copy.dASPWMCONVBTPT = GlobVar_frm10.dASPWMCONVBTPT
                    GlobVar_frm10_Copy.dASPWMCONVBTPBP = GlobVar_frm10.dASPWMCONVBTPBP
                    GlobVar_frm10_Copy.dASPWMCONVBTBVT = GlobVar_frm10.dASPWMCONVBTBVT
                    GlobVar_frm10_Copy.dASPWMCONVBTBVBP = GlobVar_frm10.dASPWMCONVBTBVBP


                    ' The WM temperature strings and their indices are captured together.
                    ReDim GlobVar_frm10_Copy.sWMHTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.sWMLTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.sWMSUPERBGRADE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iWMHTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.iWMLTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    GlobVar_frm10_Copy.sWMHTEMP = GlobVar_frm10.sWMHTEMP
                    GlobVar_frm10_Copy.sWMLTEMP = GlobVar_frm10.sWMLTEMP
                    GlobVar_frm10_Copy.sWMSUPERBGRADE = GlobVar_frm10.sWMSUPERBGRADE
                    GlobVar_frm10_Copy.iWMHTEMPINDEX = GlobVar_frm10.iWMHTEMPINDEX
                    GlobVar_frm10_Copy.iWMLTEMPINDEX = GlobVar_frm10.iWMLTEMPINDEX


                    ' The WM conventional grade is captured on its own.
                    ReDim GlobVar_frm10_Copy.sWMCONVBG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.sWMCONVBG = GlobVar_frm10.sWMCONVBG


                    ' The WM penetration grade is captured next.
                    ReDim GlobVar_frm10_Copy.sWMPENG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.sWMPENG = GlobVar_frm10.sWMPENG


                    ' The WM analysis temperature and viscosity pair is captured together.
                    ReDim GlobVar_frm10_Copy.dWMASPANATEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dWMASPANAVISCO(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    GlobVar_frm10_Copy.dWMASPANATEMP = GlobVar_frm10.dWMASPANATEMP
                    GlobVar_frm10_Copy.dWMASPANAVISCO = GlobVar_frm10.dWMASPANAVISCO


                    ' The user modulus row count is captured because it bounds the copy loop in
                    ' the restore.
                    ReDim GlobVar_frm10_Copy.iASPUMNO(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ' The four jagged user-modulus arrays are sized at the outer level first.
                    ' Their inner arrays are sized in the loop below.
                    ReDim GlobVar_frm10_Copy.dASPUMFREQ(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPUMESTAR(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPUMPOISS(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dASPUMDAMP(0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1)

                    ' All four snapshot inner arrays take their size from dASPUMFREQ, so the four
                    ' lists are treated as the same length per material.
                    For i = 0 To GlobVar_frm10_Copy.iNOOFASPMAT - 1
                        ' If a material slot's inner array was Nothing, GetUpperBound(0) would
                        ' throw. The first-setup and rebuild sections give every slot a
                        ' one-element array, which prevents that.
                        ReDim GlobVar_frm10_Copy.dASPUMFREQ(i)(0 To GlobVar_frm10.dASPUMFREQ(i).GetUpperBound(0))
                        ReDim GlobVar_frm10_Copy.dASPUMESTAR(i)(0 To GlobVar_frm10.dASPUMFREQ(i).GetUpperBound(0))
                        ReDim GlobVar_frm10_Copy.dASPUMPOISS(i)(0 To GlobVar_frm10.dASPUMFREQ(i).GetUpperBound(0))
                        ReDim GlobVar_frm10_Copy.dASPUMDAMP(i)(0 To GlobVar_frm10.dASPUMFREQ(i).GetUpperBound(0))
                    Next


                    ' Once these assignments run, the snapshot refers to the old user-modulus
                    ' arrays, inner arrays included.
                    GlobVar_frm10_Copy.iASPUMNO = GlobVar_frm10.iASPUMNO
                    GlobVar_frm10_Copy.dASPUMFREQ = GlobVar_frm10.dASPUMFREQ
                    GlobVar_frm10_Copy.dASPUMESTAR = GlobVar_frm10.dASPUMESTAR
                    GlobVar_frm10_Copy.dASPUMPOISS = GlobVar_frm10.dASPUMPOISS
                    GlobVar_frm10_Copy.dASPUMDAMP = GlobVar_frm10.dASPUMDAMP

                    ' These outer arrays are sized by the main count, which still holds the old
                    ' value at this point.
                    ReDim GlobVar_frm10_Copy.dMESTARE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTARANAFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTAERDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTAERPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' These fresh 21-element inner arrays are replaced by the assignments further
                    ' down, which take the old outer arrays as a whole.
                    For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                        ' This gives each snapshot slot a fresh 21-element inner array.
                        ReDim GlobVar_frm10_Copy.dMESTARE(i)(0 To 20)
                        ReDim GlobVar_frm10_Copy.dMESTAERDAMP(i)(0 To 20)
                        ReDim GlobVar_frm10_Copy.dMESTARANAFREQ(i)(0 To 20)
                        ReDim GlobVar_frm10_Copy.dMESTAERPOISS(i)(0 To 20)
                    Next


                    ' These coefficients are single values per material, captured whole below.
                    ReDim GlobVar_frm10_Copy.dMESTARALPHA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTARBETA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTARGAMA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTARDELTA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTARC(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTARSHIFTA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTARSHIFTB(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10_Copy.dMESTARSHIFTC(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                    ' After these assignments, the snapshot refers to the old 21-point lists for
                    ' every old material slot.
                    GlobVar_frm10_Copy.dMESTARE = GlobVar_frm10.dMESTARE
                    GlobVar_frm10_Copy.dMESTARANAFREQ = GlobVar_frm10.dMESTARANAFREQ
                    GlobVar_frm10_Copy.dMESTAERDAMP = GlobVar_frm10.dMESTAERDAMP
                    GlobVar_frm10_Copy.dMESTAERPOISS = GlobVar_frm10.dMESTAERPOISS
                    ' The fitted coefficients are captured next to the point lists they belong to.
                    GlobVar_frm10_Copy.dMESTARALPHA = GlobVar_frm10.dMESTARALPHA
                    GlobVar_frm10_Copy.dMESTARBETA = GlobVar_frm10.dMESTARBETA
                    GlobVar_frm10_Copy.dMESTARGAMA = GlobVar_frm10.dMESTARGAMA
                    GlobVar_frm10_Copy.dMESTARDELTA = GlobVar_frm10.dMESTARDELTA
                    GlobVar_frm10_Copy.dMESTARC = GlobVar_frm10.dMESTARC
                    GlobVar_frm10_Copy.dMESTARSHIFTA = GlobVar_frm10.dMESTARSHIFTA
                    GlobVar_frm10_Copy.dMESTARSHIFTB = GlobVar_frm10.dMESTARSHIFTB
                    GlobVar_frm10_Copy.dMESTARSHIFTC = GlobVar_frm10.dMESTARSHIFTC

                End If

                ' This takes the unbound material snapshot, Base, Subbase and Subgrade together.
                If GlobVar_frm11_Copy.iNOOFUMAT > 0 Then


                    ' Every unbound snapshot field is sized by the old combined count before it
                    ' takes the old main array.
                    ReDim GlobVar_frm11_Copy.sUMATSTTYPE(0 To GlobVar_frm11_Copy.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.iUMATSTTYPE(0 To GlobVar_frm11_Copy.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.dUMATCBR(0 To GlobVar_frm11_Copy.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.dUMATR(0 To GlobVar_frm11_Copy.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.dUMATE(0 To GlobVar_frm11_Copy.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.dUMATPOISS(0 To GlobVar_frm11_Copy.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.dUMATDAMP(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.iFRM11NOOFLOAD(0 To GlobVar_frm11_Copy.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.iMATEIDENTIFIER(0 To GlobVar_frm11_Copy.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11_Copy.iFRM11DONE(0 To GlobVar_frm11_Copy.iNOOFUMAT)


                    ' These assignments make _Copy slot N2 hold the old values of the N2-th
                    ' unbound layer.
                    GlobVar_frm11_Copy.sUMATSTTYPE = GlobVar_frm11.sUMATSTTYPE
                    GlobVar_frm11_Copy.iUMATSTTYPE = GlobVar_frm11.iUMATSTTYPE
                    GlobVar_frm11_Copy.dUMATCBR = GlobVar_frm11.dUMATCBR
                    GlobVar_frm11_Copy.dUMATR = GlobVar_frm11.dUMATR
                    GlobVar_frm11_Copy.dUMATE = GlobVar_frm11.dUMATE
                    GlobVar_frm11_Copy.dUMATPOISS = GlobVar_frm11.dUMATPOISS
                    GlobVar_frm11_Copy.dUMATDAMP = GlobVar_frm11.dUMATDAMP

                    ' The load and done counters and the identifier travel with the material
                    ' values.
                    GlobVar_frm11_Copy.iFRM11NOOFLOAD = GlobVar_frm11.iFRM11NOOFLOAD
                    GlobVar_frm11_Copy.iMATEIDENTIFIER = GlobVar_frm11.iMATEIDENTIFIER
                    GlobVar_frm11_Copy.iFRM11DONE = GlobVar_frm11.iFRM11DONE

                End If
                ' The main arrays are rebuilt only from here on. This must stay after every
                ' snapshot assignment above. ReDim without Preserve discards contents, and the
                ' restore loop reads old values only through the _Copy fields.
                GlobVar_frm09.iNLAYERS = rno

                ' These per-layer arrays are rebuilt at the new count and filled in the
                ' classification loop below.
                ReDim GlobVar_frm09.iLAYERNO(0 To GlobVar_frm09.iNLAYERS - 1)
                ReDim GlobVar_frm09.dLAYERTHICKNESS(0 To GlobVar_frm09.iNLAYERS - 1)
                ReDim GlobVar_frm09.sLAYERTYPE(0 To GlobVar_frm09.iNLAYERS - 1)
                ReDim GlobVar_frm09.sLAYERMAT(0 To GlobVar_frm09.iNLAYERS - 1)

                'Unit Weight of Material Layer
                ReDim GlobVar_frm09.dMATUNITWEIGHT(0 To GlobVar_frm09.iNLAYERS - 1)

                ' Theoretical modulus types start at 0 for every new layer. The restore loop fills
                ' in the kept layers by their old position.
                ReDim GlobVar_frm10.iTMTYPE(0 To GlobVar_frm09.iNLAYERS - 1) '/// Theoritical modulus information//


                ' The counts are recomputed from the new layer list. From here on, the main counts
                ' describe the new layout and the _Copy counts describe the old one.
                GlobVar_frm10.iNOOFASPMAT = 0
                ' The unbound count starts again from 0 and is rebuilt from the new list.
                GlobVar_frm11.iNOOFUMAT = 0
                ' The PCC count also starts again from 0.
                GlobVar_frm10_1.iNOOFPCCMAT = 0

                ' This is the same exact-string classification as the first-setup loop. No tags
                ' are written here, so the s_LastLayerIndex values from the earlier setup are the
                ' ones read during the restore.
                For j = 1 To rno
                    ' j is not declared in this handler. It is used as the 1-based layer counter
                    ' here and as an inner counter in the slot-index loops below.
                    GlobVar_frm09.iLAYERNO(j - 1) = i_layerno(j - 1)
                    GlobVar_frm09.sLAYERTYPE(j - 1) = s_layertype(j - 1)
                    GlobVar_frm09.sLAYERMAT(j - 1) = s_layermat(j - 1)
                    GlobVar_frm09.dLAYERTHICKNESS(j - 1) = d_layerthick(j - 1)


                    ' Only counting happens here. The family counts size the rebuilt arrays that
                    ' follow.
                    If s_layertype(j - 1) = "Asphalt" Then
                        GlobVar_frm10.iNOOFASPMAT = GlobVar_frm10.iNOOFASPMAT + 1
                    ElseIf s_layertype(j - 1) = "PCC" Then
                        ' PCC layers add to their own count only.
                        GlobVar_frm10_1.iNOOFPCCMAT = GlobVar_frm10_1.iNOOFPCCMAT + 1
                    ElseIf s_layertype(j - 1) = "Base" Then
                        ' Base, Subbase and Subgrade all add to the shared unbound count, as in
                        ' the first-setup loop.
                        GlobVar_frm11.iNOOFUMAT = GlobVar_frm11.iNOOFUMAT + 1
                    ElseIf s_layertype(j - 1) = "Subbase" Then
                        GlobVar_frm11.iNOOFUMAT = GlobVar_frm11.iNOOFUMAT + 1
                    ElseIf s_layertype(j - 1) = "Subgrade" Then
                        GlobVar_frm11.iNOOFUMAT = GlobVar_frm11.iNOOFUMAT + 1
                    End If

                Next
                ' The PCC arrays are rebuilt with zero values. Existing layers get their values
                ' back in the restore loop.
                If GlobVar_frm10_1.iNOOFPCCMAT > 0 Then
                    ' PCC arrays are rebuilt only when the new list has PCC layers. With none,
                    ' they keep their old contents.
                    ReDim GlobVar_frm10_1.dPCCE(0 To GlobVar_frm10_1.iNOOFPCCMAT - 1)
                    ReDim GlobVar_frm10_1.dPCCPOISS(0 To GlobVar_frm10_1.iNOOFPCCMAT - 1)
                    ReDim GlobVar_frm10_1.iFRM10_1NOOFLOAD(0 To GlobVar_frm10_1.iNOOFPCCMAT - 1)
                    ReDim GlobVar_frm10_1.iFRM10_1DONE(0 To GlobVar_frm10_1.iNOOFPCCMAT - 1)


                    ' The loop is 1-based and writes slots 0 to count minus one.
                    For i = 1 To GlobVar_frm10_1.iNOOFPCCMAT
                        ' Kept PCC layers get their counter back from the snapshot later.
                        GlobVar_frm10_1.iFRM10_1NOOFLOAD(i - 1) = 0
                        ' New PCC layers keep this 0 and count as not done.
                        GlobVar_frm10_1.iFRM10_1DONE(i - 1) = 0
                    Next

                End If

                ' The asphalt arrays are rebuilt at the new asphalt count. The per-layer restore
                ' below fills the slots of layers that existed before.
                If GlobVar_frm10.iNOOFASPMAT > 0 Then
                    ' This ReDim gives the main field a new array object. That is what leaves the
                    ' old array intact behind the _Copy field.
                    ReDim GlobVar_frm10.iFRM10NOOFLOAD(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iFRM10DONE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iTMVTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' The laboratory values of every new slot start at 0. The restore loop
                    ' overwrites the slots of kept layers.
                    ReDim GlobVar_frm10.dASPLMATE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPLMATCONSTPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPLMATMODELPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPLMATMODELPOISSEQNa(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPLMATMODELPOISSEQNb(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPLMATDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iASPLMATPOISSTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                    'Layer Specific Information-Asphalt Material

                    ReDim GlobVar_frm10.iASPMATTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                    'Dynamic Material information

                    ReDim GlobVar_frm10.iASPDTENOOFTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iASPDTENOOFFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTEREFTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' The grids are rebuilt with the fixed 6-slot bounds, which the restore loops
                    ' rely on.
                    ReDim GlobVar_frm10.dASPDTETEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10.dASPDTEFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ' The modulus grid keeps its material, temperature, frequency layout.
                    ReDim GlobVar_frm10.dASPDTESTAR(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5, 0 To 5)

                    ' These are the same defaults as a first setup, so a newly added asphalt layer
                    ' starts with 3 temperatures and 3 frequencies.
                    For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                        GlobVar_frm10.iASPDTENOOFTEMP(i) = 3
                        GlobVar_frm10.iASPDTENOOFFREQ(i) = 3
                    Next

                    'ISPP

                    ReDim GlobVar_frm10.dASPDTCONSTDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iASPDTDAMPTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' The phase-damping grid is rebuilt with the same shape as the modulus grid.
                    ReDim GlobVar_frm10.dASPDTEPHASEDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5, 0 To 5)

                    ' The Poisson arrays are rebuilt empty and refilled per kept layer.
                    ReDim GlobVar_frm10.dASPDTECONSTPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTEMODELPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTEMODELPOISSa(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTEMODELPOISSb(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iASPDTPOISSTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' These outer arrays start with Nothing in every slot until the loop below
                    ' runs.
                    ReDim GlobVar_frm10.dASPDTFREQFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTFREQPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' These placeholder inner arrays give every slot an array, so a new layer
                    ' without a restore still has something to measure.
                    For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                        ' The (0) bound gives a single element, index 0.
                        ReDim GlobVar_frm10.dASPDTFREQFREQ(i)(0)
                        ReDim GlobVar_frm10.dASPDTFREQPOISS(i)(0)
                    Next


                    ' The binder coefficients and selector are rebuilt at the new size.
                    ReDim GlobVar_frm10.dA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dVTS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iASPDTBINDERDATATYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' This count defaults to 0, so a new material copies no SUPERT rows until data
                    ' are entered.
                    ReDim GlobVar_frm10.iASPDTSUPERTNOTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTSUPERTTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10.dASPDTSUPERTG(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10.dASPDTSUPERTPANGLE(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)

                    ' The twelve conventional test arrays are rebuilt empty, one value per new
                    ' slot.
                    ReDim GlobVar_frm10.dASPDTCONVBTSPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTSPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTAVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTAVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTKVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTKVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTSGT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTSGBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTBVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPDTCONVBTBVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    'Asphalt Material Input SDBC Info

                    ReDim GlobVar_frm10.sHTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.sLTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iHTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iLTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.sSUPERBGRADE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.sCONVBG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.sPENG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPANATEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPANAVISCO(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' The aggregate and volumetric arrays are rebuilt at the new count.
                    ReDim GlobVar_frm10.dASPWMAGG34(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMAGG38(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMAGG4(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMAGG200(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMVPVBEFF(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMVPVA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMVPUW(0 To GlobVar_frm10.iNOOFASPMAT - 1)


                    ' The WM Poisson arrays are rebuilt at the new size.
                    ReDim GlobVar_frm10.dASPWMECONSTPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMMODELPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMMODELPOISSa(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMMODELPOISSb(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iASPWMPOISSTYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' The WM jagged pair starts with Nothing in every slot until the loop below
                    ' runs.
                    ReDim GlobVar_frm10.dASPWMFREQFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMFREQPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' Every WM slot receives a one-element inner array, matching the first-setup
                    ' layout.
                    For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                        ReDim GlobVar_frm10.dASPWMFREQFREQ(i)(0)
                        ReDim GlobVar_frm10.dASPWMFREQPOISS(i)(0)
                    Next

                    ' The WM damping and binder selector are rebuilt at the new size.
                    ReDim GlobVar_frm10.dASPWMCONSTDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iASPWMBINDERDATATYPE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' The WM SUPERT grids keep the 0 To 5 bounds.
                    ReDim GlobVar_frm10.dASPWMSUPERTTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10.dASPWMSUPERTG(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ReDim GlobVar_frm10.dASPWMSUPERTPANGLE(0 To GlobVar_frm10.iNOOFASPMAT - 1, 0 To 5)
                    ' The WM SUPERT count starts at 0 for new materials.
                    ReDim GlobVar_frm10.iASPWMSUPERTNOTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' The WM conventional test arrays are rebuilt at the new size.
                    ReDim GlobVar_frm10.dASPWMCONVBTSPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTSPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTAVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTAVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTKVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTKVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTSGT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTSGBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTPT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTPBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTBVT(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPWMCONVBTBVBP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' The WM strings and indices are rebuilt and hold Nothing or 0 until they are
                    ' restored.
                    ReDim GlobVar_frm10.sWMHTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.sWMLTEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.sWMSUPERBGRADE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iWMHTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.iWMLTEMPINDEX(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.sWMCONVBG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.sWMPENG(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dWMASPANATEMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dWMASPANAVISCO(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    'Redim MESTARE
                    ReDim GlobVar_frm10.dMESTARE(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' The outer point-list arrays are rebuilt at the new count before their inner
                    ' arrays are sized below.
                    ReDim GlobVar_frm10.dMESTARANAFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTAERDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTAERPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' Each new material again gets 21 points.
                    For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                        ' Each slot's inner array is given 21 zeros. Kept layers replace it with
                        ' their old array in the restore.
                        ReDim GlobVar_frm10.dMESTARE(i)(0 To 20)
                        ReDim GlobVar_frm10.dMESTAERDAMP(i)(0 To 20)
                        ReDim GlobVar_frm10.dMESTARANAFREQ(i)(0 To 20)
                        ReDim GlobVar_frm10.dMESTAERPOISS(i)(0 To 20)
                    Next


                    ' The fitted coefficients start at 0 for every new slot.
                    ReDim GlobVar_frm10.dMESTARALPHA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTARBETA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTARGAMA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTARDELTA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTARC(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTARSHIFTA(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTARSHIFTB(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dMESTARSHIFTC(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' The row count starts at 0, so a new material copies no user modulus rows.
                    ReDim GlobVar_frm10.iASPUMNO(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ' These outer arrays hold Nothing until the loop below gives each slot an
                    ' inner array.
                    ReDim GlobVar_frm10.dASPUMFREQ(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPUMESTAR(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPUMPOISS(0 To GlobVar_frm10.iNOOFASPMAT - 1)
                    ReDim GlobVar_frm10.dASPUMDAMP(0 To GlobVar_frm10.iNOOFASPMAT - 1)

                    ' The inner user-modulus arrays start with one element each.
                    For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                        ' A single element per inner array matches the first setup. The restore
                        ' re-dimensions the inner arrays of kept layers to their old size.
                        ReDim GlobVar_frm10.dASPUMFREQ(i)(0)
                        ReDim GlobVar_frm10.dASPUMESTAR(i)(0)
                        ReDim GlobVar_frm10.dASPUMPOISS(i)(0)
                        ReDim GlobVar_frm10.dASPUMDAMP(i)(0)
                    Next

                    ' Restored layers overwrite these zero counters with their previous values.
                    For i = 1 To GlobVar_frm10.iNOOFASPMAT
                        ' This is index i - 1 of a 1-based loop, covering every new asphalt slot.
                        GlobVar_frm10.iFRM10NOOFLOAD(i - 1) = 0
                        ' New asphalt layers keep this 0 and count as not done.
                        GlobVar_frm10.iFRM10DONE(i - 1) = 0
                    Next
                End If

                ' The unbound arrays are rebuilt at the new combined Base, Subbase and Subgrade
                ' count.
                If GlobVar_frm11.iNOOFUMAT > 0 Then


                    ' The unbound arrays are rebuilt at the new combined count. With no unbound
                    ' layers they keep their old contents.
                    ReDim GlobVar_frm11.sUMATSTTYPE(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11.iUMATSTTYPE(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11.dUMATCBR(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11.dUMATR(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11.dUMATE(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11.dUMATPOISS(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11.dUMATDAMP(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ' The load and done counters and the identifier are zeroed in the loop below.
                    ReDim GlobVar_frm11.iFRM11NOOFLOAD(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11.iMATEIDENTIFIER(0 To GlobVar_frm11.iNOOFUMAT - 1)
                    ReDim GlobVar_frm11.iFRM11DONE(0 To GlobVar_frm11.iNOOFUMAT - 1)


                    ' The 1-based loop writes slots 0 to iNOOFUMAT - 1.
                    For i = 1 To GlobVar_frm11.iNOOFUMAT
                        ' Kept unbound layers get their counter back from the snapshot later.
                        GlobVar_frm11.iFRM11NOOFLOAD(i - 1) = 0
                        ' New unbound layers count as not done.
                        GlobVar_frm11.iFRM11DONE(i - 1) = 0
                        ' New unbound layers start with identifier 0.
                        GlobVar_frm11.iMATEIDENTIFIER(i - 1) = 0

                    Next
                End If


                'Arbitar initialization

                Dim k As Integer
                ' k is the position of layer i among the layers of its own family in the new
                ' layout, counting from 0. It is the slot index into the main material arrays. For
                ' example, with types Asphalt, Base, Asphalt, Subgrade, layer 2 gives k = 1
                ' (second asphalt) and layer 3 gives k = 1 (second unbound layer).
                k = -1
                ' Layers are visited in their new order. Each family slot is written by the one
                ' layer whose ordinal equals it, so no slot is written twice by this loop.
                For i = 0 To GlobVar_frm09.iNLAYERS - 1
                    ' Each branch recounts from layer 0 to layer i, so k is found without a
                    ' running counter.
                    If s_layertype(i) = "Asphalt" Then
                        ' Starting at -1 makes the first match give k = 0.
                        k = -1
                        ' The range 0 To i includes layer i itself, so an asphalt layer always
                        ' counts itself.
                        For j = 0 To i
                            ' For example, with types Asphalt, PCC, Asphalt and i = 2, two layers
                            ' match and k becomes 1.
                            If s_layertype(j) = "Asphalt" Then k = k + 1
                        Next
                    ElseIf s_layertype(i) = "PCC" Then
                        ' The PCC count starts again from -1, so PCC slots are numbered
                        ' independently of asphalt.
                        k = -1
                        ' The inner loop counts only the PCC layers from 0 up to and including i.
                        For j = 0 To i
                            ' For example, with types Asphalt, PCC and i = 1, one PCC layer
                            ' matches and k = 0.
                            If s_layertype(j) = "PCC" Then k = k + 1
                        Next
                    ElseIf s_layertype(i) = "Base" Or s_layertype(i) = "Subbase" Or s_layertype(i) = "Subgrade" Then
                        ' Base, Subbase and Subgrade share one counter. This matches their single
                        ' shared count in iNOOFUMAT and their shared frm11 arrays.
                        k = -1
                        ' This counts Base, Subbase and Subgrade from layer 0 through layer i.
                        For j = 0 To i
                            ' For example, with types Asphalt, Base, Subgrade and i = 2, two
                            ' layers match and k = 1.
                            If s_layertype(j) = "Base" Or s_layertype(j) = "Subbase" Or s_layertype(j) = "Subgrade" Then k = k + 1
                        Next
                    End If

                    ' i_LastLayerIndex(i) holds the 1-based position this layer had in the
                    ' previous setup. A value of 0 or less marks a layer with nothing to restore.
                    ' Its slots keep the defaults the ReDims above just gave them: zeros, 3
                    ' temperatures and 3 frequencies, and single-element inner arrays.
                    If i_LastLayerIndex(i) > 0 Then

                        ' Unit weight and theoretical modulus type are indexed by layer position,
                        ' not by material slot. They are read from the previous layer position
                        ' directly rather than through k.
                        GlobVar_frm09.dMATUNITWEIGHT(i) = GlobVar_frm09_Copy.dMATUNITWEIGHT(i_LastLayerIndex(i) - 1)

                        ' For example, if i_LastLayerIndex(2) = 1, new layer 2 takes the
                        ' theoretical modulus type of old layer 0.
                        GlobVar_frm10.iTMTYPE(i) = GlobVar_frm10_Copy.iTMTYPE(i_LastLayerIndex(i) - 1)

                        'k = Index in current (main variable)


                        If s_LastLayerIndex(i).Substring(0, 1) = "A" Then
                            ' The number after the tag letter, minus one, selects the slot in
                            ' the _Copy asphalt arrays. k selects the slot in the new main arrays,
                            ' so the two indices can differ when layers were inserted, removed or
                            ' reordered.
                            Dim n As Integer
                            ' Substring(1) takes every character after the letter, so multi-digit
                            ' tags work. For example, "A12" gives n = 11.
                            n = CInt(s_LastLayerIndex(i).Substring(1)) - 1

                            ' The old load count comes back, so the material form sees the layer
                            ' as already loaded.
                            GlobVar_frm10.iFRM10NOOFLOAD(k) = GlobVar_frm10_Copy.iFRM10NOOFLOAD(n)
                            ' The done flag comes back with the data it refers to.
                            GlobVar_frm10.iFRM10DONE(k) = GlobVar_frm10_Copy.iFRM10DONE(n)
                            ' Slot k of the new layout gets the old value from slot n.
                            GlobVar_frm10.iTMVTYPE(k) = GlobVar_frm10_Copy.iTMVTYPE(n)

                            ' The laboratory modulus moves from old slot n to new slot k.
                            GlobVar_frm10.dASPLMATE(k) = GlobVar_frm10_Copy.dASPLMATE(n)
                            GlobVar_frm10.dASPLMATCONSTPOISS(k) = GlobVar_frm10_Copy.dASPLMATCONSTPOISS(n)

                            ' The model Poisson value and its two equation coefficients are
                            ' restored together.
                            GlobVar_frm10.dASPLMATMODELPOISS(k) = GlobVar_frm10_Copy.dASPLMATMODELPOISS(n)
                            GlobVar_frm10.dASPLMATMODELPOISSEQNa(k) = GlobVar_frm10_Copy.dASPLMATMODELPOISSEQNa(n)
                            GlobVar_frm10.dASPLMATMODELPOISSEQNb(k) = GlobVar_frm10_Copy.dASPLMATMODELPOISSEQNb(n)

                            ' The damping value and Poisson type finish the laboratory group.
                            GlobVar_frm10.dASPLMATDAMP(k) = GlobVar_frm10_Copy.dASPLMATDAMP(n)
                            GlobVar_frm10.iASPLMATPOISSTYPE(k) = GlobVar_frm10_Copy.iASPLMATPOISSTYPE(n)

                            ' The asphalt material type is copied by slot.
                            GlobVar_frm10.iASPMATTYPE(k) = GlobVar_frm10_Copy.iASPMATTYPE(n)

                            ' This restored count replaces the default 3 and is the bound of the
                            ' grid loop below.
                            GlobVar_frm10.iASPDTENOOFTEMP(k) = GlobVar_frm10_Copy.iASPDTENOOFTEMP(n)

                            ' The frequency count is restored the same way and bounds the inner
                            ' loop.
                            GlobVar_frm10.iASPDTENOOFFREQ(k) = GlobVar_frm10_Copy.iASPDTENOOFFREQ(n)
                            ' The reference temperature is a single value per material.
                            GlobVar_frm10.dASPDTEREFTEMP(k) = GlobVar_frm10_Copy.dASPDTEREFTEMP(n)

                            ' Only the filled part of the 6 x 6 grids is copied, bounded by the
                            ' stored temperature and frequency counts. Counts above 6 would index
                            ' past the 0 To 5 bounds.
                            For l = 0 To GlobVar_frm10_Copy.iASPDTENOOFTEMP(n) - 1
                                ' Slot l of the temperature row is copied once per temperature
                                ' index.
                                GlobVar_frm10.dASPDTETEMP(k, l) = GlobVar_frm10_Copy.dASPDTETEMP(n, l)


                                ' The frequency row is written once for every temperature, with
                                ' the same values each time. The phase-damping grid shares the
                                ' modulus grid's temperature-by-frequency layout.
                                For m = 0 To GlobVar_frm10_Copy.iASPDTENOOFFREQ(n) - 1
                                    GlobVar_frm10.dASPDTEFREQ(k, m) = GlobVar_frm10_Copy.dASPDTEFREQ(n, m)
                                    ' New slot k takes old slot n's entry for the same temperature
                                    ' l and frequency m.
                                    GlobVar_frm10.dASPDTESTAR(k, l, m) = GlobVar_frm10_Copy.dASPDTESTAR(n, l, m)
                                    ' Damping entries are copied at the same (l, m) positions as
                                    ' the modulus entries.
                                    GlobVar_frm10.dASPDTEPHASEDAMP(k, l, m) = GlobVar_frm10_Copy.dASPDTEPHASEDAMP(n, l, m)
                                Next
                            Next


                            'ISPP


                            GlobVar_frm10.dASPDTCONSTDAMP(k) = GlobVar_frm10_Copy.dASPDTCONSTDAMP(n)
                            ' The damping type is restored next to the constant damping value.
                            GlobVar_frm10.iASPDTDAMPTYPE(k) = GlobVar_frm10_Copy.iASPDTDAMPTYPE(n)

                            ' The dynamic-test Poisson group is restored value by value.
                            GlobVar_frm10.dASPDTECONSTPOISS(k) = GlobVar_frm10_Copy.dASPDTECONSTPOISS(n)
                            GlobVar_frm10.dASPDTEMODELPOISS(k) = GlobVar_frm10_Copy.dASPDTEMODELPOISS(n)
                            GlobVar_frm10.dASPDTEMODELPOISSa(k) = GlobVar_frm10_Copy.dASPDTEMODELPOISSa(n)
                            GlobVar_frm10.dASPDTEMODELPOISSb(k) = GlobVar_frm10_Copy.dASPDTEMODELPOISSb(n)
                            ' The Poisson type selector is restored with its values.
                            GlobVar_frm10.iASPDTPOISSTYPE(k) = GlobVar_frm10_Copy.iASPDTPOISSTYPE(n)

                            ' The inner array is first re-dimensioned to the old array's upper
                            ' bound.
                            ReDim GlobVar_frm10.dASPDTFREQFREQ(k)(0 To GlobVar_frm10_Copy.dASPDTFREQFREQ(n).GetUpperBound(0))
                            ' The Poisson inner array is sized from its own old array here.
                            ReDim GlobVar_frm10.dASPDTFREQPOISS(k)(0 To GlobVar_frm10_Copy.dASPDTFREQPOISS(n).GetUpperBound(0))

                            ' After this assignment, main slot k refers to the same inner array
                            ' object as snapshot slot n. No separate copy of the values is made.
                            GlobVar_frm10.dASPDTFREQFREQ(k) = GlobVar_frm10_Copy.dASPDTFREQFREQ(n)
                            ' The Poisson slot also ends up sharing the old inner array object,
                            ' just like the frequency slot.
                            GlobVar_frm10.dASPDTFREQPOISS(k) = GlobVar_frm10_Copy.dASPDTFREQPOISS(n)
                            ' These binder coefficients are single values per slot.
                            GlobVar_frm10.dA(k) = GlobVar_frm10_Copy.dA(n)
                            GlobVar_frm10.dVTS(k) = GlobVar_frm10_Copy.dVTS(n)
                            ' The binder data type selector is restored with the coefficients.
                            GlobVar_frm10.iASPDTBINDERDATATYPE(k) = GlobVar_frm10_Copy.iASPDTBINDERDATATYPE(n)

                            ' This count bounds the SUPERT loop just below.
                            GlobVar_frm10.iASPDTSUPERTNOTEMP(k) = GlobVar_frm10_Copy.iASPDTSUPERTNOTEMP(n)


                            ' With a count of 0 the loop does not run, and the new slot keeps its
                            ' zeros.
                            For o = 0 To GlobVar_frm10_Copy.iASPDTSUPERTNOTEMP(n) - 1
                                ' Each row index o gives the temperature, G and phase angle of one
                                ' point, restored together.
                                GlobVar_frm10.dASPDTSUPERTTEMP(k, o) = GlobVar_frm10_Copy.dASPDTSUPERTTEMP(n, o)
                                GlobVar_frm10.dASPDTSUPERTG(k, o) = GlobVar_frm10_Copy.dASPDTSUPERTG(n, o)
                                GlobVar_frm10.dASPDTSUPERTPANGLE(k, o) = GlobVar_frm10_Copy.dASPDTSUPERTPANGLE(n, o)
                            Next


                            ' The twelve conventional test values move from old slot n to new slot
                            ' k.
                            GlobVar_frm10.dASPDTCONVBTSPT(k) = GlobVar_frm10_Copy.dASPDTCONVBTSPT(n)
                            GlobVar_frm10.dASPDTCONVBTSPBP(k) = GlobVar_frm10_Copy.dASPDTCONVBTSPBP(n)
                            GlobVar_frm10.dASPDTCONVBTAVT(k) = GlobVar_frm10_Copy.dASPDTCONVBTAVT(n)
                            GlobVar_frm10.dASPDTCONVBTAVBP(k) = GlobVar_frm10_Copy.dASPDTCONVBTAVBP(n)
                            GlobVar_frm10.dASPDTCONVBTKVT(k) = GlobVar_frm10_Copy.dASPDTCONVBTKVT(n)
                            GlobVar_frm10.dASPDTCONVBTKVBP(k) = GlobVar_frm10_Copy.dASPDTCONVBTKVBP(n)
                            GlobVar_frm10.dASPDTCONVBTSGT(k) = GlobVar_frm10_Copy.dASPDTCONVBTSGT(n)
                            GlobVar_frm10.dASPDTCONVBTSGBP(k) = GlobVar_frm10_Copy.dASPDTCONVBTSGBP(n)
                            GlobVar_frm10.dASPDTCONVBTPT(k) = GlobVar_frm10_Copy.dASPDTCONVBTPT(n)
                            GlobVar_frm10.dASPDTCONVBTPBP(k) = GlobVar_frm10_Copy.dASPDTCONVBTPBP(n)
                            GlobVar_frm10.dASPDTCONVBTBVT(k) = GlobVar_frm10_Copy.dASPDTCONVBTBVT(n)
                            GlobVar_frm10.dASPDTCONVBTBVBP(k) = GlobVar_frm10_Copy.dASPDTCONVBTBVBP(n)

                            ' The temperature strings and their indices are restored as pairs.
                            GlobVar_frm10.sHTEMP(k) = GlobVar_frm10_Copy.sHTEMP(n)
                            GlobVar_frm10.sLTEMP(k) = GlobVar_frm10_Copy.sLTEMP(n)
                            GlobVar_frm10.iHTEMPINDEX(k) = GlobVar_frm10_Copy.iHTEMPINDEX(n)
                            GlobVar_frm10.iLTEMPINDEX(k) = GlobVar_frm10_Copy.iLTEMPINDEX(n)
                            ' The grade strings follow the temperature pairs.
                            GlobVar_frm10.sSUPERBGRADE(k) = GlobVar_frm10_Copy.sSUPERBGRADE(n)
                            GlobVar_frm10.sCONVBG(k) = GlobVar_frm10_Copy.sCONVBG(n)
                            GlobVar_frm10.sPENG(k) = GlobVar_frm10_Copy.sPENG(n)
                            ' The analysis temperature and viscosity are restored by slot.
                            GlobVar_frm10.dASPANATEMP(k) = GlobVar_frm10_Copy.dASPANATEMP(n)
                            GlobVar_frm10.dASPANAVISCO(k) = GlobVar_frm10_Copy.dASPANAVISCO(n)

                            ' The aggregate fractions move from old slot n to new slot k.
                            GlobVar_frm10.dASPWMAGG34(k) = GlobVar_frm10_Copy.dASPWMAGG34(n)
                            GlobVar_frm10.dASPWMAGG38(k) = GlobVar_frm10_Copy.dASPWMAGG38(n)
                            GlobVar_frm10.dASPWMAGG4(k) = GlobVar_frm10_Copy.dASPWMAGG4(n)
                            GlobVar_frm10.dASPWMAGG200(k) = GlobVar_frm10_Copy.dASPWMAGG200(n)

                            ' The volumetric values are restored next.
                            GlobVar_frm10.dASPWMVPVBEFF(k) = GlobVar_frm10_Copy.dASPWMVPVBEFF(n)
                            GlobVar_frm10.dASPWMVPVA(k) = GlobVar_frm10_Copy.dASPWMVPVA(n)
                            GlobVar_frm10.dASPWMVPUW(k) = GlobVar_frm10_Copy.dASPWMVPUW(n)

                            ' The WM Poisson values are restored by slot.
                            GlobVar_frm10.dASPWMECONSTPOISS(k) = GlobVar_frm10_Copy.dASPWMECONSTPOISS(n)
                            GlobVar_frm10.dASPWMMODELPOISS(k) = GlobVar_frm10_Copy.dASPWMMODELPOISS(n)
                            GlobVar_frm10.dASPWMMODELPOISSa(k) = GlobVar_frm10_Copy.dASPWMMODELPOISSa(n)
                            GlobVar_frm10.dASPWMMODELPOISSb(k) = GlobVar_frm10_Copy.dASPWMMODELPOISSb(n)

                            ' The WM Poisson type selector is restored with its values.
                            GlobVar_frm10.iASPWMPOISSTYPE(k) = GlobVar_frm10_Copy.iASPWMPOISSTYPE(n)

                            ' The WM frequency inner array is re-dimensioned to the old upper
                            ' bound before the assignment.
                            ReDim GlobVar_frm10.dASPWMFREQFREQ(k)(0 To GlobVar_frm10_Copy.dASPWMFREQFREQ(n).GetUpperBound(0))
                            ' The WM Poisson inner array is sized here from the old frequency
                            ' array.
                            ReDim GlobVar_frm10.dASPWMFREQPOISS(k)(0 To GlobVar_frm10_Copy.dASPWMFREQFREQ(n).GetUpperBound(0))

                            ' After this line, slot k shares the old WM frequency inner array.
                            GlobVar_frm10.dASPWMFREQFREQ(k) = GlobVar_frm10_Copy.dASPWMFREQFREQ(n)
                            ' The WM Poisson slot also shares the old inner array.
                            GlobVar_frm10.dASPWMFREQPOISS(k) = GlobVar_frm10_Copy.dASPWMFREQPOISS(n)

                            ' The WM damping value is restored by slot.
                            GlobVar_frm10.dASPWMCONSTDAMP(k) = GlobVar_frm10_Copy.dASPWMCONSTDAMP(n)

                            ' The WM binder selector is restored by slot.
                            GlobVar_frm10.iASPWMBINDERDATATYPE(k) = GlobVar_frm10_Copy.iASPWMBINDERDATATYPE(n)

                            ' The restored count must be set before the loop below. The loop bound
                            ' reads it from the main array.
                            GlobVar_frm10.iASPWMSUPERTNOTEMP(k) = GlobVar_frm10_Copy.iASPWMSUPERTNOTEMP(n)

                            ' The bound is read from the main array, which was set from the
                            ' snapshot just above.
                            For o = 0 To GlobVar_frm10.iASPWMSUPERTNOTEMP(k) - 1

                                ' Each WM SUPERT point, temperature, G and phase angle, is
                                ' restored at the same row o.
                                GlobVar_frm10.dASPWMSUPERTTEMP(k, o) = GlobVar_frm10_Copy.dASPWMSUPERTTEMP(n, o)
                                GlobVar_frm10.dASPWMSUPERTG(k, o) = GlobVar_frm10_Copy.dASPWMSUPERTG(n, o)
                                GlobVar_frm10.dASPWMSUPERTPANGLE(k, o) = GlobVar_frm10_Copy.dASPWMSUPERTPANGLE(n, o)

                            Next

                            ' The twelve WM conventional test values move from old slot n to new
                            ' slot k.
                            GlobVar_frm10.dASPWMCONVBTSPT(k) = GlobVar_frm10_Copy.dASPWMCONVBTSPT(n)
                            GlobVar_frm10.dASPWMCONVBTSPBP(k) = GlobVar_frm10_Copy.dASPWMCONVBTSPBP(n)
                            GlobVar_frm10.dASPWMCONVBTAVT(k) = GlobVar_frm10_Copy.dASPWMCONVBTAVT(n)
                            GlobVar_frm10.dASPWMCONVBTAVBP(k) = GlobVar_frm10_Copy.dASPWMCONVBTAVBP(n)
                            GlobVar_frm10.dASPWMCONVBTKVT(k) = GlobVar_frm10_Copy.dASPWMCONVBTKVT(n)
                            GlobVar_frm10.dASPWMCONVBTKVBP(k) = GlobVar_frm10_Copy.dASPWMCONVBTKVBP(n)
                            GlobVar_frm10.dASPWMCONVBTSGT(k) = GlobVar_frm10_Copy.dASPWMCONVBTSGT(n)
                            GlobVar_frm10.dASPWMCONVBTSGBP(k) = GlobVar_frm10_Copy.dASPWMCONVBTSGBP(n)
                            GlobVar_frm10.dASPWMCONVBTPT(k) = GlobVar_frm10_Copy.dASPWMCONVBTPT(n)
                            GlobVar_frm10.dASPWMCONVBTPBP(k) = GlobVar_frm10_Copy.dASPWMCONVBTPBP(n)
                            GlobVar_frm10.dASPWMCONVBTBVT(k) = GlobVar_frm10_Copy.dASPWMCONVBTBVT(n)
                            GlobVar_frm10.dASPWMCONVBTBVBP(k) = GlobVar_frm10_Copy.dASPWMCONVBTBVBP(n)

                            ' The WM strings and indices are restored by slot.
                            GlobVar_frm10.sWMHTEMP(k) = GlobVar_frm10_Copy.sWMHTEMP(n)
                            GlobVar_frm10.sWMLTEMP(k) = GlobVar_frm10_Copy.sWMLTEMP(n)
                            GlobVar_frm10.sWMSUPERBGRADE(k) = GlobVar_frm10_Copy.sWMSUPERBGRADE(n)
                            GlobVar_frm10.iWMHTEMPINDEX(k) = GlobVar_frm10_Copy.iWMHTEMPINDEX(n)
                            GlobVar_frm10.iWMLTEMPINDEX(k) = GlobVar_frm10_Copy.iWMLTEMPINDEX(n)
                            GlobVar_frm10.sWMCONVBG(k) = GlobVar_frm10_Copy.sWMCONVBG(n)
                            GlobVar_frm10.sWMPENG(k) = GlobVar_frm10_Copy.sWMPENG(n)
                            ' The WM analysis temperature and viscosity pair is restored.
                            GlobVar_frm10.dWMASPANATEMP(k) = GlobVar_frm10_Copy.dWMASPANATEMP(n)
                            GlobVar_frm10.dWMASPANAVISCO(k) = GlobVar_frm10_Copy.dWMASPANAVISCO(n)

                            ' Each of these inner arrays is replaced by the snapshot's 21-element
                            ' array for slot n.
                            GlobVar_frm10.dMESTARE(k) = GlobVar_frm10_Copy.dMESTARE(n)
                            GlobVar_frm10.dMESTARANAFREQ(k) = GlobVar_frm10_Copy.dMESTARANAFREQ(n)
                            GlobVar_frm10.dMESTAERDAMP(k) = GlobVar_frm10_Copy.dMESTAERDAMP(n)
                            GlobVar_frm10.dMESTAERPOISS(k) = GlobVar_frm10_Copy.dMESTAERPOISS(n)

                            GlobVar_frm10.dMESTARE(k) = GlobVar_frm10_Copy.dMESTARE(n)
                            GlobVar_frm10.dMESTARANAFREQ(k) = GlobVar_frm10_Copy.dMESTARANAFREQ(n)
                            GlobVar_frm10.dMESTAERDAMP(k) = GlobVar_frm10_Copy.dMESTAERDAMP(n)
                            GlobVar_frm10.dMESTAERPOISS(k) = GlobVar_frm10_Copy.dMESTAERPOISS(n)

                            ' The eight fitted coefficients are restored with the point lists.
                            GlobVar_frm10.dMESTARALPHA(k) = GlobVar_frm10_Copy.dMESTARALPHA(n)
                            GlobVar_frm10.dMESTARBETA(k) = GlobVar_frm10_Copy.dMESTARBETA(n)
                            GlobVar_frm10.dMESTARGAMA(k) = GlobVar_frm10_Copy.dMESTARGAMA(n)
                            GlobVar_frm10.dMESTARDELTA(k) = GlobVar_frm10_Copy.dMESTARDELTA(n)
                            GlobVar_frm10.dMESTARC(k) = GlobVar_frm10_Copy.dMESTARC(n)
                            GlobVar_frm10.dMESTARSHIFTA(k) = GlobVar_frm10_Copy.dMESTARSHIFTA(n)
                            GlobVar_frm10.dMESTARSHIFTB(k) = GlobVar_frm10_Copy.dMESTARSHIFTB(n)
                            GlobVar_frm10.dMESTARSHIFTC(k) = GlobVar_frm10_Copy.dMESTARSHIFTC(n)

                            ' The row count is restored first, because it bounds the copy loop
                            ' below.
                            GlobVar_frm10.iASPUMNO(k) = GlobVar_frm10_Copy.iASPUMNO(n)
                            ' The rebuilt inner arrays hold one entry, so they take the old table's size first.
                            ReDim GlobVar_frm10.dASPUMFREQ(k)(0 To GlobVar_frm10_Copy.dASPUMFREQ(n).GetUpperBound(0))
                            ' All four inner arrays are sized from the old frequency list of slot
                            ' n.
                            ReDim GlobVar_frm10.dASPUMESTAR(k)(0 To GlobVar_frm10_Copy.dASPUMFREQ(n).GetUpperBound(0))
                            ReDim GlobVar_frm10.dASPUMPOISS(k)(0 To GlobVar_frm10_Copy.dASPUMFREQ(n).GetUpperBound(0))
                            ReDim GlobVar_frm10.dASPUMDAMP(k)(0 To GlobVar_frm10_Copy.dASPUMFREQ(n).GetUpperBound(0))

                            ' Unlike the frequency pairs above, these four lists are copied entry
                            ' by entry into fresh arrays. For example, iASPUMNO = 4 copies p = 0
                            ' to 3, so the old inner arrays must reach index 3.
                            For p = 0 To GlobVar_frm10.iASPUMNO(k) - 1

                                ' Each row index p gives one user modulus point, copied across all
                                ' four lists.
                                GlobVar_frm10.dASPUMFREQ(k)(p) = GlobVar_frm10_Copy.dASPUMFREQ(n)(p)
                                GlobVar_frm10.dASPUMESTAR(k)(p) = GlobVar_frm10_Copy.dASPUMESTAR(n)(p)
                                GlobVar_frm10.dASPUMPOISS(k)(p) = GlobVar_frm10_Copy.dASPUMPOISS(n)(p)
                                GlobVar_frm10.dASPUMDAMP(k)(p) = GlobVar_frm10_Copy.dASPUMDAMP(n)(p)
                            Next


                            'FRM10_1

                        ElseIf s_LastLayerIndex(i).Substring(0, 1) = "P" Then
                            ' PCC layers restore through the _Copy PCC arrays, using the number
                            ' after "P" in the same way as asphalt.
                            Dim N1 As Integer
                            ' For example, tag "P2" gives N1 = 1, which reads the second old PCC
                            ' slot into new PCC slot k.
                            N1 = CInt(s_LastLayerIndex(i).Substring(1)) - 1

                            ' The PCC modulus and Poisson value move from old slot N1 to new slot
                            ' k.
                            GlobVar_frm10_1.dPCCE(k) = GlobVar_frm10_1_Copy.dPCCE(N1)
                            GlobVar_frm10_1.dPCCPOISS(k) = GlobVar_frm10_1_Copy.dPCCPOISS(N1)
                            ' The PCC load and done counters come back with the material values.
                            GlobVar_frm10_1.iFRM10_1NOOFLOAD(k) = GlobVar_frm10_1_Copy.iFRM10_1NOOFLOAD(N1)
                            GlobVar_frm10_1.iFRM10_1DONE(k) = GlobVar_frm10_1_Copy.iFRM10_1DONE(N1)
                        ElseIf s_LastLayerIndex(i).Substring(0, 1) = "U" Then
                            ' Unbound layers restore into slot k of the shared frm11 arrays, from
                            ' the slot named by the number after "U".
                            Dim N2 As Integer
                            ' For example, tag "U3" gives N2 = 2, the third old unbound slot.
                            N2 = CInt(s_LastLayerIndex(i).Substring(1)) - 1
                            ' The unbound type is restored in both string and integer form.
                            GlobVar_frm11.sUMATSTTYPE(k) = GlobVar_frm11_Copy.sUMATSTTYPE(N2)
                            GlobVar_frm11.iUMATSTTYPE(k) = GlobVar_frm11_Copy.iUMATSTTYPE(N2)
                            ' The strength and stiffness inputs move from old slot N2 to new slot
                            ' k.
                            GlobVar_frm11.dUMATCBR(k) = GlobVar_frm11_Copy.dUMATCBR(N2)
                            GlobVar_frm11.dUMATR(k) = GlobVar_frm11_Copy.dUMATR(N2)
                            GlobVar_frm11.dUMATE(k) = GlobVar_frm11_Copy.dUMATE(N2)
                            GlobVar_frm11.dUMATPOISS(k) = GlobVar_frm11_Copy.dUMATPOISS(N2)
                            GlobVar_frm11.dUMATDAMP(k) = GlobVar_frm11_Copy.dUMATDAMP(N2)
                            ' The load counter, identifier and done flag come back with the
                            ' values.
                            GlobVar_frm11.iFRM11NOOFLOAD(k) = GlobVar_frm11_Copy.iFRM11NOOFLOAD(N2)
                            GlobVar_frm11.iMATEIDENTIFIER(k) = GlobVar_frm11_Copy.iMATEIDENTIFIER(N2)
                            GlobVar_frm11.iFRM11DONE(k) = GlobVar_frm11_Copy.iFRM11DONE(N2)
                        End If

                    End If
                Next

            End If
        End If


        'MODIFICATION************ MODIFICATION*********** MODIFICATION*********** MODIFICATION*********** MODIFICATION**************

        frm01NEW.dgProInfo.Item(1, 4).Value = CStr(GlobVar_frm09.iNLAYERS)


        'Filling Progress Info for layers
        For i = 0 To GlobVar_frm09.iNLAYERS - 1
            ' Layer rows start at grid row 5, one row per layer, labelled from 1.
            frm01NEW.dgProInfo.Item(0, i + 5).Value = "Layer " & i + 1
            ' The unit text follows the thickness with no space in between. For example, Base, 150
            ' and "mm" give "Base (150mm)".
            frm01NEW.dgProInfo.Item(1, i + 5).Value = GlobVar_frm09.sLAYERTYPE(i) & " (" & CStr(GlobVar_frm09.dLAYERTHICKNESS(i)) & GlobVar_frm02.sLENGTHUNIT & ")"
        Next


        'Set Done
        GlobVar_frm09.iFRM09NOOFLOAD = GlobVar_frm09.iFRM09NOOFLOAD + 1
        ' This marks the layer step as done. With iFRM09NOOFLOAD now above 0, the next
        ' confirmation takes the value-preserving branch.
        GlobVar_frm09.iFRM09DONE = 1
        ' Image index 1 on this tree node shows the layer section as completed.
        frm01NEW.tvInput.Nodes(0).Nodes(2).SelectedImageIndex = 1
        ' Both image indices are set, so the node shows the completed icon whether or not it is
        ' selected.
        frm01NEW.tvInput.Nodes(0).Nodes(2).ImageIndex = 1
        ' The main window and its trees are enabled again before this form goes away.
        frm01NEW.Enabled = True
        ' Each tree is enabled on its own, so every tree accepts input again along with the main
        ' window.
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True

        ' This clears the tree selection, so no input node stays selected after returning to the
        ' main window.
        frm01NEW.tvInput.SelectedNode = Nothing
        ' GC.Collect forces a collection right away. The old arrays that only the replaced main
        ' fields referred to may be reclaimed here.
        GC.Collect()
        ' Dispose releases the form's window and controls, so nothing after this line should read
        ' this form's controls.
        Me.Dispose()
        ' Close is the last statement of the handler. All global state and main window updates
        ' were already made above.
        Me.Close()

    End Sub

End Class
