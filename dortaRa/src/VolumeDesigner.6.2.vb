' Turns the selected geometry tab of the VolumeDesigner control into one volume segment and checks
' it when the control is validated. CreateSpecialVolSeg copies the vessel, filter or cyclone
' inputs into the numbered parameters of a new VolumeSegment and replaces the contents of
' mVolumeSegments with it. The custom tab leaves that list untouched. The Validating handler calls
' it first and then checks the lone segment for its shape, raising warnings through AddWarning or
' asking yes/no questions; some answers write corrected values back into the input boxes and set
' e.Cancel to keep focus in the control. It ends by saving the shape's picture to VolDes.jpg in
' the temp folder and refilling the warning grid from Warnings.
#Region "Imports"

#End Region

Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

#End Region


#Region "vessel lose Focus --> Create VolumeSegment"

    ''' <summary>
    ''' Builds the segment from whichever tab is selected. The meaning of P1, P2 and so on depends
    ''' on the tab: the same slot holds different inputs for vessel, filter and cyclone, and the
    ''' Validating checks read them back by the same position.
    ''' </summary>
    Private Sub CreateSpecialVolSeg()
        Dim volSeg As VolumeSegment

        ' On the custom tab the method returns before the Clear, so any segments already in the
        ' list stay as they are.
        If tabVolType.SelectedTab Is tabCustom Then
            Exit Sub
        End If

        ' Clearing first leaves the list with exactly one entry after the Add at the end, for
        ' vessel, filter and cyclone tabs alike. The count check in Validating depends on that.
        mVolumeSegments.Clear()               'Vorhandene VolumeSegmente löschen

        volSeg = New VolumeSegment

        ' The shape radio (cube or cylinder) and the venting radio (top or side) together pick one
        ' of four vessel segment types.
        If tabVolType.SelectedTab Is tabVessel Then
            If rbVesselCube.Checked Then
                If rbVesselTopVenting.Checked Then
                    volSeg.SegmentType = enVolSegType.VesselCubeTopVenting
                ElseIf rbVesselSideVenting.Checked Then
                    volSeg.SegmentType = enVolSegType.VesselCubeSideVenting
                End If
            ElseIf rbVesselZyl.Checked Then
                If rbVesselTopVenting.Checked Then
                    volSeg.SegmentType = enVolSegType.VesselZylinderTopVenting
                ElseIf rbVesselSideVenting.Checked Then
                    volSeg.SegmentType = enVolSegType.VesseZylinderSideVenting
                End If
            End If

            volSeg.SymmetricVenting = chkSideVentingSymmetric.Checked

            ' The flame path is taken by comparing the label text with the localized resource
            ' strings, so the label must show exactly one of those four strings. If none matches,
            ' FlamePathDirection is not assigned here.
            If lblFlameDirectionVessel.Text = My.Resources.Resources.sFlamePathHorizontal Then
                volSeg.FlamePathDirection = enFlamePathDirection.horizontal
            ElseIf lblFlameDirectionVessel.Text = My.Resources.Resources.sFlamePathVertical Then
                volSeg.FlamePathDirection = enFlamePathDirection.vertical
            ElseIf lblFlameDirectionVessel.Text = My.Resources.Resources.sFlamePathTopDown Then
                volSeg.FlamePathDirection = enFlamePathDirection.topdown
            ElseIf lblFlameDirectionVessel.Text = My.Resources.Resources.sFlamePathBottomUp Then
                volSeg.FlamePathDirection = enFlamePathDirection.bottomup
            End If

            ' Vessel slots run from top to hopper: P1 to P3 top dimensions, P4 vent-to-top, P5
            ' body height, P6 vent height, P7 to P10 hopper, P11 top flame length, P12 side flame
            ' length.
            volSeg.P1 = ptbVesselTopA.Value
            volSeg.P2 = ptbVesselTopDiam.Value
            volSeg.P3 = ptbVesselTopB.Value
            volSeg.P4 = ptbVesselVentToTop.Value
            volSeg.P5 = ptbVesselBodyHeight.Value
            volSeg.P6 = ptbVesselVentHeight.Value
            volSeg.P7 = ptbVesselHopperHeight.Value
            volSeg.P8 = ptbVesselHopperB.Value
            volSeg.P9 = ptbVesselHopperDiam.Value
            volSeg.P10 = ptbVesselHopperA.Value
            volSeg.P11 = ptbVesselTopFl.Value
            volSeg.P12 = ptbVesselSideFl.Value

        ElseIf tabVolType.SelectedTab Is tabFilter Then

            If rbFilterCube.Checked = True Then  'Cube
                volSeg.SegmentType = enVolSegType.FilterCube
            ElseIf rbFilterCylinder.Checked = True Then 'Zylinder
                volSeg.SegmentType = enVolSegType.FilterZylinder
            End If

            ' Round bags map to Add and square bags to Subtract. Validating relies on this choice:
            ' Add uses a pitch of 2k+LE and a bag area of π·k², while Subtract uses k+LE and k².
            If rbFilterBagsRound.Checked = True Then 'add volume
                volSeg.AddType = enVolumeAddType.Add
            ElseIf rbFilterBagsSquare.Checked = True Then   'Substrahiere volumen
                volSeg.AddType = enVolumeAddType.Subtract
            End If

            volSeg.SymmetricVenting = chkFilterSymmetricVenting.Checked

            If lblFlameDirectionFilter.Text = My.Resources.Resources.sFlamePathHorizontal Then
                volSeg.FlamePathDirection = enFlamePathDirection.horizontal
            ElseIf lblFlameDirectionFilter.Text = My.Resources.Resources.sFlamePathVertical Then
                volSeg.FlamePathDirection = enFlamePathDirection.vertical
            ElseIf lblFlameDirectionFilter.Text = My.Resources.Resources.sFlamePathTopDown Then
                volSeg.FlamePathDirection = enFlamePathDirection.topdown
            ElseIf lblFlameDirectionFilter.Text = My.Resources.Resources.sFlamePathBottomUp Then
                volSeg.FlamePathDirection = enFlamePathDirection.bottomup
            End If

            ' Filter slots P1 to P21 are read back in Validating by the same positions, for
            ' example P12 as k, P13 as LE, P14 as fc and P21 as RH. Reordering them here would
            ' break those checks.
            volSeg.P1 = ptbFilterTopA.Value
            volSeg.P2 = ptbFilterTopDiam.Value
            volSeg.P3 = ptbFilterTopB.Value
            volSeg.P4 = ptbFilterCleanHeight.Value
            volSeg.P5 = ptbFilterVentToTop.Value
            volSeg.P6 = ptbFilterBodyHeight.Value
            volSeg.P7 = ptbFilterVentHeight.Value
            volSeg.P8 = ptbFilterHopperHeight.Value
            volSeg.P9 = ptbFilterHopperB.Value
            volSeg.P10 = ptbFilterHopperDiam.Value
            volSeg.P11 = ptbFilterHopperA.Value
            volSeg.P12 = ptbFilterRadius.Value
            volSeg.P13 = ptbFilterDistance.Value
            volSeg.P14 = ptbFilterCount.Value
            volSeg.P15 = ptbFilterLength.Value
            volSeg.P16 = ptbFilterFl.Value
            volSeg.P17 = nudFC1.Value
            volSeg.P18 = nudFC2.Value
            volSeg.P19 = ptbL1.Value
            volSeg.P20 = ptbL2.Value
            volSeg.P21 = ptbRH.Value

            ' The flag is set when the spacing (P13) is no larger than the filter radius (P12).
            ' For example, a spacing of 50 with a radius of 100 sets it to True, and a spacing of
            ' 150 sets it to False.
            If volSeg.P13 <= volSeg.P12 Then    'Plattenabstand untereinander kleiner Filterradius --> Absenken um die Filtertaschen
                volSeg.FilterDecreaseAllVolume = True
            Else
                volSeg.FilterDecreaseAllVolume = False
            End If

        ElseIf tabVolType.SelectedTab Is tabCyclone Then
            volSeg.SegmentType = enVolSegType.Cyclone
            ' The trailing letters name each cyclone input; Validating reads P1 to P11 back under
            ' its own local names.
            volSeg.P1 = ptbCycloneAirOutDiameterTop.Value   'D1
            volSeg.P2 = ptbCycloneAirOutTopHeight.Value     'H1
            volSeg.P3 = ptbCycloneAirOutHeight.Value        'H2
            volSeg.P4 = ptbCycloneAirOutDiameterBottom.Value    'D3
            volSeg.P5 = ptbCycloneCylinderDiameter.Value        'D2
            volSeg.P6 = ptbCycloneCylinderHeight.Value          'H3
            volSeg.P7 = ptbCycloneConicHeight.Value             'H4
            volSeg.P8 = ptbCycloneConicDiameter.Value           'D4
            volSeg.P9 = ptbCycloneSettlingDiameterTop.Value     'D6 
            volSeg.P10 = ptbCycloneSettlingHeight.Value         'H6
            volSeg.P11 = ptbCycloneSettlingDiameterBottom.Value 'D7
            volSeg.P12 = ptbCycloneVentHeight.Value             'H8
            volSeg.P13 = ptbCycloneVentToTop.Value              'HV
            ' The three venting radios are tested one after another with no Else, so if more than
            ' one reads Checked, the last match wins. If none is checked, CycloneVentingType is
            ' not assigned here.
            If rbCycloneTopVenting.Checked = True Then
                volSeg.CycloneVentingType = enCycloneVentingType.TopVenting
            End If
            If rbCycloneSideVenting.Checked = True Then
                volSeg.CycloneVentingType = enCycloneVentingType.SideVenting
            End If
            If rbCycloneTubeVenting.Checked = True Then
                volSeg.CycloneVentingType = enCycloneVentingType.TubeVenting
            End If
        End If

        With mVolumeSegments
            .Add(volSeg)
        End With
    End Sub

#End Region


#Region "Tabpages --> Abstandwerte pr¸fen"

    ''' <summary>
    ''' Runs when the control loses focus. Setting e.Cancel to True keeps focus in the control so
    ''' the user can correct input. The segment is rebuilt first so the checks see the current
    ''' control values and not an older segment.
    ''' </summary>
    Private Sub VolumeDesigner_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        Dim volSeg As VolumeSegment

        ' Outside the custom tab, this guarantees a count of exactly 1, so the checks below always
        ' run. On the custom tab they run only if the list already holds exactly one segment.
        CreateSpecialVolSeg()

        'Prüfe Abstandswerte: nur ausführen wenn nur ein VolumenAbschnitt existiert 
        If Me.mVolumeSegments.Count = 1 Then
            volSeg = New VolumeSegment
            volSeg = Me.mVolumeSegments.Item(0)
            If volSeg.SegmentType = enVolSegType.FilterCube Or volSeg.SegmentType = enVolSegType.FilterZylinder Then

                'Zuordnung: 
                Dim A As Decimal = volSeg.P1
                ' The letters are local aliases for slots P1 to P21 as CreateSpecialVolSeg filled
                ' them from the filter tab. For example, k is the radius box, LE the spacing box,
                ' fc the bag count, and g and W are P15 and P5.
                Dim BD As Decimal = volSeg.P2
                Dim B As Decimal = volSeg.P3
                Dim D As Decimal = volSeg.P4
                Dim W As Decimal = volSeg.P5
                Dim N As Decimal = volSeg.P6
                Dim G1 As Decimal = volSeg.P7
                Dim T As Decimal = volSeg.P8
                Dim B2 As Decimal = volSeg.P9
                Dim DH As Decimal = volSeg.P10
                Dim B1 As Decimal = volSeg.P11
                Dim k As Decimal = volSeg.P12
                Dim LE As Decimal = volSeg.P13
                Dim fc As Decimal = volSeg.P14
                Dim g As Decimal = volSeg.P15
                Dim l As Decimal = volSeg.P16
                Dim x1 As Decimal = volSeg.P17
                Dim x2 As Decimal = volSeg.P18
                Dim L1 As Decimal = volSeg.P19
                Dim L2 As Decimal = volSeg.P20
                Dim RH As Decimal = volSeg.P21


                ' The bag length check after this Try warns when g exceeds W and neither is zero.
                ' The lid check warns when W + G1 exceeds N, for example 1500 + 300 > 1700.
                Try
                    'filterwerte
                    If volSeg.SegmentType = enVolSegType.FilterCube Then
                        'check plattenabstand untereinander(LE)
                        If LE = 0 Then
                            ' A zero spacing or radius is only warned about here. It also skips
                            ' the grid estimate below, leaving NA and NB at 0.
                            AddWarning(My.Resources.Resources.sFilterNoDistance, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesFilter)
                        End If

                        'check k(Filterradius)
                        If k = 0 Then
                            AddWarning(My.Resources.Resources.sFilterNoFilterRadius, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesFilter)
                        End If

                        ' NA and NB are how many bags fit along A and B. With A=1000, B=2000,
                        ' k=100 and LE=50, Add gives Fix(1050/250)=4 and Fix(2050/250)=8, which is
                        ' 32 bags; Subtract gives Fix(1050/150)=7 and Fix(2050/150)=13, which is
                        ' 91 bags.
                        Dim NA As Integer
                        Dim NB As Integer
                        'd = 2*k+LE
                        'NA = a/(2k+LE)

                        If k * LE > 0 Then  'check wenn LE und k verschieden von 0 sind 
                            ' Adding one LE to the side length accounts for n bags needing only
                            ' n-1 gaps between them.
                            If volSeg.AddType = enVolumeAddType.Add Then
                                NA = Fix((A + LE) / (2 * k + LE))
                                NB = Fix((B + LE) / (2 * k + LE))
                            Else
                                NA = Fix((A + LE) / (k + LE))   'Anzahl der Filterbags, die senkrecht eingesetzt werden kˆnnen(B-Richtung)
                                NB = Fix((B + LE) / (k + LE))   '(A-Richtung)
                            End If
                        End If

                        'Filtertaschen der oberen Lage wird nicht vollständig aufgefüllt
                        If fc < NA * NB Then
                            ' When fewer bags are entered than the grid holds, answering Yes keeps
                            ' focus so the user can change the count; No accepts the partly filled
                            ' top layer. With k or LE at zero, NA*NB is 0, so any positive fc goes
                            ' to the too-many branch instead.
                            Dim msg As String = My.Resources.Resources.sFilterTopNotFilled
                            msg = msg.Replace("$NANB$", (NA * NB).ToString)
                            msg = msg.Replace("$FC$", fc.ToString)

                            If MsgBoxResult.Yes = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Resources.sMsgTitleVolDesFilter) Then
                                e.Cancel = True
                            End If

                        ElseIf fc > NA * NB Then
                            'zu viele Filtertaschen für den gegebenen Platz
                            'neuer Vorschlag
                            Dim msg As String = My.Resources.Resources.sFilterRectToManyFilterBags
                            ' Answering Yes writes the computed capacity into the count box and
                            ' keeps focus. No leaves the entered count in place.
                            msg = msg.Replace("$NANB$", (NA * NB).ToString)
                            If MsgBoxResult.Yes = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Resources.sMsgTitleVolDesFilter) Then
                                Me.ptbFilterCount.Value = NA * NB
                                e.Cancel = True
                            End If
                        End If

                        'check einzelne werte
                        'Fl > B 
                        If l > B Then
                            'Fehler: Flammenaustritt zu groß
                            AddWarning(My.Resources.Resources.sSFLToLarge, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesFilter)
                        End If

                        ' A warning is raised when either housing side is shorter than the
                        ' matching bag envelope, comparing A with L1 and B with L2.
                        If (A < L1) Or (B < L2) Then
                            'Filtertaschen kollidieren mit Gehusewänden
                            AddWarning(My.Resources.Resources.sFilterEnvelopToBig, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesFilter)
                        End If

                        'A ist die kleinere Zahl, B die Grössere
                        If A > B Then
                            ' The swap happens only on Yes, but focus is kept either way. After a
                            ' Yes, the next validation sees A ≤ B.
                            If MsgBoxResult.Yes = MsgBox(My.Resources.Resources.sABSwappedError, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Resources.sMsgTitleVolDesFilter) Then
                                Me.ptbFilterTopA.Value = B
                                Me.ptbFilterTopB.Value = A
                            End If
                            e.Cancel = True
                        End If
                    ElseIf volSeg.SegmentType = enVolSegType.FilterZylinder Then

                        ' For the round housing, the bag count is estimated as a square grid
                        ' fitting 90% of π·BD²/4.
                        Dim NA As Integer
                        Dim NB As Integer

                        If volSeg.AddType = enVolumeAddType.Add Then
                            Dim V_T As Double = ((BD ^ 2) * Math.PI / 4) 'Volumen eines Zylinders
                            ' With BD=1000, k=100 and LE=50: 0.9·785398 ≈ 706858, divided by
                            ' π·125² ≈ 49087, gives 14.4. Its square root is 3.79, so NA=NB=3, a
                            ' capacity of 9.
                            NA = Fix(Math.Sqrt((V_T * 0.9) / (Math.PI * (k + LE / 2) ^ 2)))
                            NB = NA
                        Else
                            ' In the Subtract case each bag takes a circle of diameter √2·(k+LE).
                            ' With the same inputs that is 212.13, an area of about 35343, a ratio
                            ' of 20, and NA=NB=4, a capacity of 16.
                            Dim tmp1 As Double = Math.Sqrt(2) * (k + LE)
                            Dim V_T As Double = ((BD ^ 2) * Math.PI / 4) 'Volumen eines Zylinders
                            NA = Fix(Math.Sqrt((V_T * 0.9) / (Math.PI * (tmp1 ^ 2) / 4)))
                            NB = NA
                        End If


                        If NA * NB < fc Then
                            Dim msg As String = My.Resources.Resources.sFilterManyFilterBags
                            msg = msg.Replace("$FC$", fc.ToString)

                            ' The polarity is the reverse of the cube case: here answering No
                            ' keeps focus, and Yes accepts more bags than the estimate.
                            If MsgBoxResult.No = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Resources.sMsgTitleVolDesFilter) Then
                                e.Cancel = True
                            End If
                        End If

                        ' A second housing wall check follows at the end of the Try for both
                        ' shapes. It raises an information warning when BD - 2·RH exceeds 2·k, for
                        ' example 1000 - 600 = 400 > 200.
                        If BD < 2 * RH Then
                            'Filtertaschen kollidieren mit Gehusewänden
                            AddWarning(My.Resources.Resources.sFilterEnvelopToBig, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesFilter)
                        End If

                        ' The circle of radius RH is compared with the total bag footprint. With
                        ' RH=400, VH is about 502655, and 16 bags with k=100 give VF=π·160000, the
                        ' same value, so no warning is raised because the test is strict.
                        Dim VH As Double = Math.PI * (RH ^ 2)

                        Dim VF As Double

                        If volSeg.AddType = enVolumeAddType.Add Then    'VF = FC * Pi * r^2   --> Filter als Zylinder dargestellt
                            VF = fc * Math.PI * (k ^ 2)
                        Else    'VF = FC * A * B    --> Filter als Plane Quader dargestellt
                            ' Square bags use k² per bag with no π, so the same 16 bags give
                            ' VF=160000.
                            VF = fc * (k ^ 2)
                        End If

                        If VH < VF Then
                            'Filterdome kollidiert mit Gehusewände
                            'ungenügender Platz für Aufhängung der Filterwand
                            AddWarning(My.Resources.Resources.sFilterEnvlpErr, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesFilter)

                        End If

                    End If

                    'Allgemein
                    If (BD - 2 * RH) > (2 * k) Then
                        'filtertasche nur z.T aufgefüllt
                        'Hinweis: Konstruktion der Rahmenstruktur für nicht ausgenutzten Platz empfohlen
                        AddWarning(My.Resources.Resources.sFilterZylTopNotFilled, MsgBoxStyle.Information, My.Resources.Resources.sMsgTitleVolDesFilter)
                    End If

                Catch ex As Exception
                    ' Any exception in the checks above is added as a warning. The bag length and
                    ' lid checks still run, and the warning grid is refilled. One such
                    ' exception is an overflow when a computed count does not fit an Integer.
                    AddWarning(ex.Message, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesFilter)
                End Try

                'check bag Length(g)
                If g > W And g * W <> 0 Then
                    'Filterbagl‰nge(G) gr¸¸esser als Gehauselaenge(W)
                    AddWarning(My.Resources.Resources.sFilterBagToLong, MsgBoxStyle.Exclamation, My.Resources.Resources.sMsgTitleVolDesFilter)
                End If

                'check toplid (W+G1 < N)

                If W + G1 > N Then
                    'ungenuegender Abstand fuer das Abheben des Deckels
                    AddWarning(My.Resources.Resources.sFilterTopWrong, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesFilter)
                End If

                Dim sc As New ScreenCapture
                ' The picture is saved to VolDes.jpg in the user's temp folder, overwriting any
                ' earlier save. The cyclone and vessel branches write to the same path.
                picFilter.Image.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\VolDes.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)


            ElseIf volSeg.SegmentType = enVolSegType.Cyclone Then
                'Check
                Dim C As Double = volSeg.P1  'Austrittsrohrdurchmesser
                Dim H3 As Double = volSeg.P2  'Tauchhöhe
                Dim H2 As Double = volSeg.P3  'vertikale Rohrlänge 
                Dim D3 As Double = volSeg.P4  'Unterer Rohrdurchmesser
                Dim L As Double = volSeg.P5  'Zyllinderlänge
                Dim Ls As Double = volSeg.P6   'Zyllinderhöhe
                Dim LK As Double = volSeg.P7  'sumpfhöhe
                Dim C2 As Double = volSeg.P8 'Unterer Zylinderdurchmesser
                Dim c3 As Double = volSeg.P9 'Sumpfdurchmesser
                Dim Ah As Double = volSeg.P10 'Abstand
                Dim W As Double = volSeg.P11 'Unterer Sumpfdurchmesser

                ' Ae is the smaller of the two outlet circle areas, rounded to three decimals. For
                ' example, C=0.5 gives 0.196 and D3=0.4 gives 0.126, so Ae becomes 0.126.
                Dim Ae As Double = Math.Round(Math.PI * C ^ 2 / 4, 3)
                Dim Ae2 As Double = Math.Round(Math.PI * D3 ^ 2 / 4, 3)

                If Ae2 < Ae Then
                    Ae = Ae2
                End If

                ' With tube venting, the value from P3 and Ae are only shown in the message. For
                ' other venting types, the vent duct length and Ae boxes are reset to 0.
                If Me.rbCycloneTubeVenting.Checked Then
                    MsgBox(My.Resources.Resources.sCycloneInfo.Replace("$L$", H2.ToString).Replace("$Ae$", Ae.ToString), MsgBoxStyle.Information, My.Resources.Resources.sMsgTitleVolDesCyclone)
                Else
                    Me.ptbCycloneVentDuctLength.Value = 0
                    Me.ptbCycloneAe.Value = 0
                End If

                picCyclone.Image.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\VolDes.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)


            ElseIf volSeg.SegmentType = enVolSegType.VesselCubeSideVenting Or volSeg.SegmentType = enVolSegType.VesselCubeTopVenting Or _
           volSeg.SegmentType = enVolSegType.VesselZylinderTopVenting Or volSeg.SegmentType = enVolSegType.VesseZylinderSideVenting Then


                'Variablenzuordnung
                Dim A As Double = volSeg.P1
                ' Vessel aliases follow the vessel slot order. DA is vent-to-top, H is body
                ' height, HV is vent height, and LF1 and LF2 are the top and side flame lengths.
                Dim BD As Double = volSeg.P2
                Dim B As Double = volSeg.P3
                Dim DA As Double = volSeg.P4
                Dim H As Double = volSeg.P5
                Dim HV As Double = volSeg.P6
                Dim T As Double = volSeg.P7
                Dim B2 As Double = volSeg.P8
                Dim D As Double = volSeg.P9
                Dim B1 As Double = volSeg.P10
                Dim LF1 As Double = volSeg.P11
                Dim LF2 As Double = volSeg.P12

                'Check values of side venting
                If volSeg.SegmentType = enVolSegType.VesselCubeTopVenting Or volSeg.SegmentType = enVolSegType.VesselCubeSideVenting Then
                    If volSeg.SegmentType = enVolSegType.VesselCubeTopVenting Then
                        If LF1 > B Then
                            'Flammenaustritt auf der Seite zu groß
                            AddWarning(My.Resources.Resources.sSFLToLarge, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesVessel)
                        End If
                        ' The lower bound is inclusive for cubes: with B=2000, LF1=1000 warns and
                        ' 1001 passes. The cylinder check below uses a strict comparison.
                        If LF1 <= B / 2 Then
                            'Flammenaustritt auf der Seite zu klein
                            AddWarning(My.Resources.Resources.sSFLtoSmall, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesVessel)
                        End If
                    ElseIf volSeg.SegmentType = enVolSegType.VesselCubeSideVenting Then
                        If LF2 > A Then
                            'Flammenaustritt oben groß
                            AddWarning(My.Resources.Resources.sSFLToLarge, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesVessel)
                        End If


                        ' This warns when the vent opening reaches below the body, for example
                        ' DA=500 plus HV=800 against H=1200.
                        If DA + HV > H Then
                            'Flammenaustritt unten zu groß
                            AddWarning(My.Resources.Resources.sVesselTopWrong, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesVessel)
                        End If

                    End If


                    'check value of cube side venting
                    If A > B Then
                        'Fehler A ist die größere Zahl
                        If MsgBoxResult.Yes = MsgBox(My.Resources.Resources.sABSwappedError, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.Resources.sMsgTitleVolDesVessel) Then
                            Me.ptbVesselTopA.Value = B
                            Me.ptbVesselTopB.Value = A
                        End If
                        ' As in the filter case, focus is kept whether or not the swap was
                        ' accepted.
                        e.Cancel = True
                    End If

                End If


                If volSeg.SegmentType = enVolSegType.VesselZylinderTopVenting Or volSeg.SegmentType = enVolSegType.VesseZylinderSideVenting Then
                    If volSeg.SegmentType = enVolSegType.VesselZylinderTopVenting Then

                        If LF1 > BD Then
                            'Flammenaustritt auf der Seite zu groß
                            AddWarning(My.Resources.Resources.sSFLToLarge, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesVessel)
                        End If
                        ' Strict comparison: with BD=2000, LF1=1000 passes here, while the
                        ' matching cube check would warn.
                        If LF1 < BD / 2 Then
                            'Flammenaustritt auf der Seite zu klein
                            AddWarning(My.Resources.Resources.sSFLtoSmall, MsgBoxStyle.Question, My.Resources.Resources.sMsgTitleVolDesVessel)
                        End If

                    ElseIf volSeg.SegmentType = enVolSegType.VesseZylinderSideVenting Then
                        ' This is the same vent-position check as for cube side venting: DA + HV
                        ' must not exceed H.
                        If DA + HV > H Then
                            'Flammenaustritt unten zu groß
                            AddWarning(My.Resources.Resources.sVesselTopWrong, MsgBoxStyle.Critical, My.Resources.Resources.sMsgTitleVolDesVessel)
                        End If
                        If LF2 <= BD / 2 Then
                            'Flammenaustritt oben
                        End If
                    End If
                End If

                Dim sc As New ScreenCapture
                ' This overwrites the same VolDes.jpg used by the filter and cyclone branches.
                picVessel.Image.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\VolDes.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)

            End If

        Else  'Folgende Prüfungen werden nur ausgeführt, bei Eingabe des 2. Volsegs 

        End If

        'Fill datagrid with warnings/ errors
        Dim vdm As VDMessage

        ' The grid is cleared before refilling so rows from an earlier validation are not shown
        ' twice. Each message in Warnings gets the minus16 icon.
        dgWarnings.Rows.Clear()

        If Warnings.Count > 0 Then
            For Each vdm In Warnings
                dgWarnings.Rows.Add(My.Resources.minus16, vdm.Message)
            Next
        End If
    End Sub

#End Region
End Class
