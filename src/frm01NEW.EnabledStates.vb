' Keeps the main form's input tree, project tree and analysis-run controls in step with the
' completion flags that other forms keep in shared GlobVar_ and Globvar_ members. When tvInput's
' enabled state changes, its nodes are recolored. The back color always stays Info, and the fore
' color is WindowText for a step whose flags say done and GrayText otherwise. The same pass
' decides whether tvRunAnalysis, btnRunAnalysis and tvAnalysis become usable.
' btnRunAnalysis_enabled repeats only that run-readiness test, without recoloring; tvProject
' recolors its fixed nodes by enabled state alone, and the Option menu opens a separate form.
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever tvInput.Enabled flips. The enabled branch reads the shared done flags in a
    ''' fixed order: load-definition children of Nodes(0), then the analysis child
    ''' Nodes(0).Nodes(2), the layer child and its children, the material node Nodes(1), the
    ''' layer-edit node Nodes(2), and finally the run gate. Later blocks overwrite colors set by
    ''' earlier ones, so their order matters. The tree must hold Nodes(0) with four children plus
    ''' Nodes(1) and Nodes(2), or the indexing throws.
    ''' </summary>
    Private Sub tvInput_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvInput.EnabledChanged
        ' icnt counts material entries whose done flag is 1 across three arrays. It is built only
        ' when iNLAYERS is positive, otherwise it stays 0, which keeps the run gate closed.
        Dim icnt As Integer = 0
        Dim i, j, k, l, m, n, num As Integer

        ' Only this branch consults progress flags; the disabled branch below grays every fixed
        ' node without looking at any flag.
        If tvInput.Enabled = True Then  'ENABLED FROM FORM 1
            ' 1000 marks a finished project here and again in the run gate. With any other value
            ' the enabled branch changes nothing, so earlier node colors and the run controls keep
            ' their previous state.
            If Globvar_frm01.iPROJECTDONE = 1000 Then   'PROJECTDONE

                ' Once the project is done, the control, its root and the root's first child are
                ' always shown as available, with no further flag checks.
                tvInput.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                tvInput.ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
                tvInput.Nodes(0).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                tvInput.Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
                tvInput.Nodes(0).Nodes(0).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                tvInput.Nodes(0).Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                ' Define Load   & Input Model 
                If GlobVar_frm04.iFRM04DONE = 1 Then


                    ' iANATYPE decides which child of Nodes(0) carries the load-definition color:
                    ' with 0 it is Nodes(2), with 1 it is Nodes(1). Any other value recolors
                    ' neither child here.
                    If GlobVar_frm04_1.iANATYPE = 0 Then

                        'Define Load & Input Model: Leng Variation or Leng+Temp (1) Define Load

                        tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                        ' With analysis type 0 this child is always grayed, whatever the load-case
                        ' flags say.
                        tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)

                        ' iLCASENO picks the form whose done flag decides the color. For example,
                        ' case 3 with iFRM07_2DONE = 1 gives WindowText. A case number outside 1
                        ' to 6, or a matching form not marked done, falls through to the Else and
                        ' grays the node.
                        If GlobVar_frm04.iLCASENO = 1 And GlobVar_frm05.iFRM05DONE = 1 Then        'LOADCASEI Define load

                            tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)


                        ElseIf GlobVar_frm04.iLCASENO = 2 And GlobVar_frm07.iFRM07DONE = 1 Then      'LOADCASEII

                            tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)


                        ElseIf GlobVar_frm04.iLCASENO = 3 And GlobVar_frm07_2.iFRM07_2DONE = 1 Then  'LOADCASE III

                            tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        ElseIf GlobVar_frm04.iLCASENO = 4 And GlobVar_frm07_4.iFRM07_4DONE = 1 Then  'LOADCASE IV

                            tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        ElseIf GlobVar_frm04.iLCASENO = 5 And GlobVar_frm07_06.iFRM07_06DONE = 1 Then  'LOADCASE V

                            tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        ElseIf GlobVar_frm04.iLCASENO = 6 And GlobVar_frm06.iFRM06DONE = 1 Then  'LOADCASE VI

                            tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        Else

                            ' Also reached when iLCASENO is 0 or above 6, since no branch above
                            ' matches those values.
                            tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)

                        End If

                    ElseIf GlobVar_frm04_1.iANATYPE = 1 Then

                        ' Same six-case test as in the type 0 branch, but applied to
                        ' Nodes(0).Nodes(1). Nodes(0).Nodes(2) is left to the analysis block that
                        ' follows.
                        If GlobVar_frm04.iLCASENO = 1 And GlobVar_frm05.iFRM05DONE = 1 Then        'LOADCASEI Define load

                            tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        ElseIf GlobVar_frm04.iLCASENO = 2 And GlobVar_frm07.iFRM07DONE = 1 Then      'LOADCASEII

                            tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)


                        ElseIf GlobVar_frm04.iLCASENO = 3 And GlobVar_frm07_2.iFRM07_2DONE = 1 Then  'LOADCASE III

                            tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        ElseIf GlobVar_frm04.iLCASENO = 4 And GlobVar_frm07_4.iFRM07_4DONE = 1 Then  'LOADCASE IV

                            tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        ElseIf GlobVar_frm04.iLCASENO = 5 And GlobVar_frm07_06.iFRM07_06DONE = 1 Then  'LOADCASE V

                            tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        ElseIf GlobVar_frm04.iLCASENO = 6 And GlobVar_frm06.iFRM06DONE = 1 Then  'LOADCASE VI

                            tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
                        Else

                            ' Grayed whenever the selected load case's form is not done or the
                            ' case number lies outside 1 to 6.
                            tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)

                        End If

                    End If

                End If


                ' Overrides the Nodes(0).Nodes(2) color set above. Once iFRM8DONE = 1 the node is
                ' WindowText for type 0 or 1. With type 1 and frm08 not done, it is grayed. With
                ' type 0 and frm08 not done, no branch matches, so the load-case color from the
                ' earlier block stands.
                If GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm08.iFRM8DONE = 1 Then  'Analysis 2

                    tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                    tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                ElseIf GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm08.iFRM8DONE = 1 Then ''Analysis 1

                    tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                    tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm08.iFRM8DONE <> 1 Then 'Analysis 2 and frm8 not done

                    tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                    tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)


                End If

                ' The layer child needs both frm09 and frm08 done. If either is missing, the node
                ' itself is grayed, but its child nodes keep whatever color they already had.
                If GlobVar_frm09.iFRM09DONE = 1 And GlobVar_frm08.iFRM8DONE = 1 Then  'FORM FRM09 DONE

                    tvInput.Nodes(0).Nodes(3).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                    tvInput.Nodes(0).Nodes(3).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                    ' The Count check only guards against an empty child list. The loop then
                    ' indexes children 0 through iNLAYERS - 1, so the tree must hold at least
                    ' iNLAYERS layer children; with iNLAYERS = 3, children 0, 1 and 2 are
                    ' recolored.
                    If GlobVar_frm09.iNLAYERS > 0 And tvInput.Nodes(0).Nodes(3).Nodes.Count > 0 Then

                        For k = 0 To GlobVar_frm09.iNLAYERS - 1

                            tvInput.Nodes(0).Nodes(3).Nodes(k).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                            tvInput.Nodes(0).Nodes(3).Nodes(k).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                        Next


                    End If

                Else

                    tvInput.Nodes(0).Nodes(3).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                    tvInput.Nodes(0).Nodes(3).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)

                End If

                ' Material readiness is computed only when layers exist. With zero layers icnt
                ' stays 0 and Nodes(1) keeps its prior color.
                If GlobVar_frm09.iNLAYERS > 0 Then

                    ' Walks iFRM10DONE, iFRM10_1DONE and iFRM11DONE, each from index 0 up to its
                    ' own count minus one, adding one for every entry equal to 1; any other value
                    ' is ignored. Each array must hold at least as many entries as its count.
                    If GlobVar_frm10.iNOOFASPMAT > 0 Then
                        For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                            If GlobVar_frm10.iFRM10DONE(i) = 1 Then
                                icnt = icnt + 1
                            End If
                        Next
                    End If

                    If GlobVar_frm10_1.iNOOFPCCMAT > 0 Then
                        For j = 0 To GlobVar_frm10_1.iNOOFPCCMAT - 1
                            If GlobVar_frm10_1.iFRM10_1DONE(j) = 1 Then
                                icnt = icnt + 1
                            End If

                        Next
                    End If


                    If GlobVar_frm11.iNOOFUMAT > 0 Then
                        For l = 0 To GlobVar_frm11.iNOOFUMAT - 1
                            If GlobVar_frm11.iFRM11DONE(l) = 1 Then
                                icnt = icnt + 1
                            End If
                        Next
                    End If


                    ' Nodes(1) becomes WindowText only when the done count equals the layer count
                    ' exactly and frm08 is done. For example, iNOOFASPMAT = 2 with both done,
                    ' iNOOFPCCMAT = 1 done and iNOOFUMAT = 0 gives icnt = 3, matching iNLAYERS =
                    ' 3. If one flag were 0, icnt would be 2 and the node would gray.
                    If icnt = GlobVar_frm09.iNLAYERS And GlobVar_frm08.iFRM8DONE = 1 Then

                        tvInput.Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                        tvInput.Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)


                    Else

                        ' Grayed also when every material is done but frm08 is not.
                        tvInput.Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                        tvInput.Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
                    End If


                End If

                'Layer Edit
                If GlobVar_frm04_1.iANATYPE = 0 Then

                    ' Layer-edit readiness depends on the analysis type: type 0 needs frm12 done,
                    ' while any other type value takes the Else and needs frm13 done. Both cases
                    ' also require frm08.
                    If GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm08.iFRM8DONE = 1 Then

                        tvInput.Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                        tvInput.Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                    Else
                        tvInput.Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                        tvInput.Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)

                    End If

                Else
                    If GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm08.iFRM8DONE = 1 Then

                        tvInput.Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                        tvInput.Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

                    Else

                        tvInput.Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                        tvInput.Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)

                    End If
                End If

                ' num is the run gate. It becomes 1 only if every nested test below passes; any
                ' failure leaves it at 0.
                num = 0

                ' The chain requires, in order: project done, frm03, frm04_1, frm08 and frm09
                ' done, at least one layer, and one done material per layer. It then needs the
                ' selected load case's form done, and finally frm12 with frm14 for type 0, or
                ' frm13 with frm14 for type 1.
                If Globvar_frm01.iPROJECTDONE = 1000 Then   'PROJECTDONE
                    If GlobVar_frm03.iFRM03DONE = 1 Then    'Geometry Modeler is Done or not
                        If GlobVar_frm04_1.iFRM04_1DONE = 1 Then
                            If GlobVar_frm08.iFRM8DONE = 1 Then    'FORM FRM08 DONE
                                If GlobVar_frm09.iFRM09DONE = 1 Then 'FORM FRM09 DONE
                                    If GlobVar_frm09.iNLAYERS > 0 Then   'Layers Created
                                        ' Reuses the icnt built above. An exact match is needed,
                                        ' so more done materials than layers also fails.
                                        If icnt = GlobVar_frm09.iNLAYERS Then   'Materials Defined or not

                                            ' The load-case branches differ only in which form
                                            ' flag they check; the inner type test is the same in
                                            ' each. A case number outside 1 to 6 matches no
                                            ' branch, so num stays 0.
                                            If GlobVar_frm04.iLCASENO = 1 And GlobVar_frm05.iFRM05DONE = 1 Then        'LOADCASEI Define load

                                                ' Analysis type values other than 0 or 1 match
                                                ' neither test and leave num at 0, even with every
                                                ' other step done.
                                                If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1


                                                End If
                                            ElseIf GlobVar_frm04.iLCASENO = 2 And GlobVar_frm07.iFRM07DONE = 1 Then  'LOADCASEII

                                                If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                End If

                                            ElseIf GlobVar_frm04.iLCASENO = 3 And GlobVar_frm07_2.iFRM07_2DONE = 1 Then  'LOADCASE III

                                                If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                End If

                                            ElseIf GlobVar_frm04.iLCASENO = 4 And GlobVar_frm07_4.iFRM07_4DONE = 1 Then  'LOADCASE IV

                                                If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                End If

                                            ElseIf GlobVar_frm04.iLCASENO = 5 And GlobVar_frm07_05.iFRM07_05DONE = 1 Then  'LOADCASE V

                                                If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                End If
                                            ElseIf GlobVar_frm04.iLCASENO = 6 And GlobVar_frm06.iFRM06DONE = 1 Then  'LOADCASE VI

                                                If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then

                                                    num = 1

                                                End If

                                            End If

                                        End If

                                    End If

                                End If
                            End If
                        End If
                    End If
                End If



                ' Applies the gate to all three run controls together, so this handler always
                ' enables or disables them as one group.
                If num = 1 Then

                    tvRunAnalysis.Enabled = True
                    btnRunAnalysis.Enabled = True
                    tvAnalysis.Enabled = True

                Else
                    tvRunAnalysis.Enabled = False
                    btnRunAnalysis.Enabled = False
                    tvAnalysis.Enabled = False

                End If

            End If
        ElseIf tvInput.Enabled = False Then

            ' Disabled state: every fixed node is grayed regardless of flags, keeping the same
            ' Info back color used throughout.
            tvInput.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvInput.ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvInput.Nodes(0).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvInput.Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvInput.Nodes(0).Nodes(0).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvInput.Nodes(0).Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvInput.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvInput.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvInput.Nodes(0).Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvInput.Nodes(0).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvInput.Nodes(0).Nodes(3).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvInput.Nodes(0).Nodes(3).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvInput.Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvInput.Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvInput.Nodes(2).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvInput.Nodes(2).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)


            ' Same layer-child loop as in the enabled branch, here graying each child. It has the
            ' same requirement that at least iNLAYERS children exist.
            If GlobVar_frm09.iNLAYERS > 0 And tvInput.Nodes(0).Nodes(3).Nodes.Count > 0 Then

                For n = 0 To GlobVar_frm09.iNLAYERS - 1

                    tvInput.Nodes(0).Nodes(3).Nodes(n).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                    tvInput.Nodes(0).Nodes(3).Nodes(n).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)

                Next
            End If

            ' Disabling the input tree also disables both run panels and the run button.
            tvRunAnalysis.Enabled = False
            btnRunAnalysis.Enabled = False
            tvAnalysis.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Recomputes the same run gate as tvInput_EnabledChanged, including the icnt material count,
    ''' but never touches node colors. Other code can call it after flags change without toggling
    ''' tvInput.
    ''' </summary>
    Sub btnRunAnalysis_enabled()

        Dim icnt As Integer = 0
        Dim num As Integer = 0
        Dim i, j, k, l, m As Integer

        ' icnt is built only when layers exist, by the same three loops as in the handler above.
        If GlobVar_frm09.iNLAYERS > 0 Then

            If GlobVar_frm10.iNOOFASPMAT > 0 Then
                For i = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                    If GlobVar_frm10.iFRM10DONE(i) = 1 Then
                        icnt = icnt + 1
                    End If
                Next
            End If

            If GlobVar_frm10_1.iNOOFPCCMAT > 0 Then
                For j = 0 To GlobVar_frm10_1.iNOOFPCCMAT - 1
                    If GlobVar_frm10_1.iFRM10_1DONE(j) = 1 Then
                        icnt = icnt + 1
                    End If

                Next
            End If


            If GlobVar_frm11.iNOOFUMAT > 0 Then
                For k = 0 To GlobVar_frm11.iNOOFUMAT - 1
                    If GlobVar_frm11.iFRM11DONE(k) = 1 Then
                        icnt = icnt + 1
                    End If
                Next
            End If


        End If

        ' Same nested readiness chain as in tvInput_EnabledChanged. When adding a step or a load
        ' case, both copies must change together, since each decides run readiness on its own.
        If Globvar_frm01.iPROJECTDONE = 1000 Then   'PROJECTDONE
            If GlobVar_frm03.iFRM03DONE = 1 Then    'Geometry Modeler is Done or not
                If GlobVar_frm04_1.iFRM04_1DONE = 1 Then
                    If GlobVar_frm08.iFRM8DONE = 1 Then    'FORM FRM08 DONE
                        If GlobVar_frm09.iFRM09DONE = 1 Then 'FORM FRM09 DONE
                            If GlobVar_frm09.iNLAYERS > 0 Then   'Layers Created
                                If icnt = GlobVar_frm09.iNLAYERS Then   'Materials Defined or not
                                    If GlobVar_frm04.iLCASENO = 1 And GlobVar_frm05.iFRM05DONE = 1 Then        'LOADCASEI Define load
                                        If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        End If
                                    ElseIf GlobVar_frm04.iLCASENO = 2 And GlobVar_frm07.iFRM07DONE = 1 Then  'LOADCASEII
                                        If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        End If
                                    ElseIf GlobVar_frm04.iLCASENO = 3 And GlobVar_frm07_2.iFRM07_2DONE = 1 Then  'LOADCASE III
                                        If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        End If
                                    ElseIf GlobVar_frm04.iLCASENO = 4 And GlobVar_frm07_4.iFRM07_4DONE = 1 Then  'LOADCASE IV
                                        If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        End If
                                    ElseIf GlobVar_frm04.iLCASENO = 5 And GlobVar_frm07_05.iFRM07_05DONE = 1 Then  'LOADCASE V
                                        If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        End If
                                    ElseIf GlobVar_frm04.iLCASENO = 6 And GlobVar_frm06.iFRM06DONE = 1 Then  'LOADCASE VI
                                        If GlobVar_frm04_1.iANATYPE = 0 And GlobVar_frm12.iFRM12DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        ElseIf GlobVar_frm04_1.iANATYPE = 1 And GlobVar_frm13.iFRM13DONE = 1 And GlobVar_frm14.iFRM14DONE = 1 Then
                                            num = 1
                                        End If
                                    End If
                                End If

                            End If

                        End If

                    End If

                End If

            End If
        End If


        ' Each branch sets the opposite state before the final one, so the last assignment always
        ' changes the value rather than repeating it. The controls end enabled when num = 1 and
        ' disabled otherwise.
        If num = 1 Then
            tvRunAnalysis.Enabled = False
            btnRunAnalysis.Enabled = False
            tvAnalysis.Enabled = False
            tvRunAnalysis.Enabled = True
            btnRunAnalysis.Enabled = True
            tvAnalysis.Enabled = True

        Else
            tvRunAnalysis.Enabled = True
            btnRunAnalysis.Enabled = True
            tvAnalysis.Enabled = True

            tvRunAnalysis.Enabled = False
            btnRunAnalysis.Enabled = False
            tvAnalysis.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Unlike tvInput, the project tree uses no progress flags. Enabled shows the control, Nodes(0)
    ''' and that node's first two children as WindowText; disabled shows them as GrayText. Nodes(0)
    ''' must have at least two children.
    ''' </summary>
    Private Sub tvProject_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvProject.EnabledChanged
        If tvProject.Enabled = True Then

            tvProject.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvProject.ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
            tvProject.Nodes(0).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvProject.Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
            tvProject.Nodes(0).Nodes(0).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvProject.Nodes(0).Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
            tvProject.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvProject.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)

        Else
            tvProject.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvProject.ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvProject.Nodes(0).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvProject.Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvProject.Nodes(0).Nodes(0).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvProject.Nodes(0).Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            tvProject.Nodes(0).Nodes(1).BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
            tvProject.Nodes(0).Nodes(1).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)

        End If

    End Sub

    ''' <summary>
    ''' Shows frmOption modelessly, so the handler returns at once and the main form stays usable.
    ''' </summary>
    Private Sub OptionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOption.Click

        frmOption.Show()
    End Sub
End Class
