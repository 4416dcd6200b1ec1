' Sizes an explosion vent by numeric search, implementing dortaRa.ICalcMethod; every other Calc
' member returns 0. CalcVentArea steps a trial total area, computes the reduced pressure it gives
' through Reliefs(0), and writes the trial into vessel.Ae, Reliefs(0).Ae and, when ReliefCount
' starts at 0, ReliefCount, so the vessel is changed in place. CalcPredFromAe inverts this by
' calling CalcVentArea with trial pressures, restoring ReliefCount before each call. MaxArea must
' be set before CalcVentArea runs on a vessel whose ReliefCount is 0.
Imports dortaRa

''' <summary>
''' SELLAFEN vent method. CalcVentArea searches for the area whose computed pressure equals predmax,
''' and CalcPredFromAe searches the pressure whose area equals Ae.
''' </summary>
Public Class cmSELLAFEN
    Implements dortaRa.ICalcMethod

    Private sMethodName As String = "SELLAFEN"
    'chybové zprávy a jejich zpracování
    Private mErrMan As New dortaRa.melnedorErrorManager
    'standardní zprávy a jejich zpracování
    Private mReportMan As New dortaRa.melnedorReportManager


#Region "Data definice"

    Private x() As Double
    Private y() As Double

    Public Sub DelPPbar() Implements dortaRa.ICalcMethod.DelPPbar
        x = Nothing
        y = Nothing
    End Sub

    Private mMaxArea
#End Region

    Public Property ErrMan() As dortaRa.melnedorErrorManager Implements dortaRa.ICalcMethod.ErrMan
        Set(ByVal value As dortaRa.melnedorErrorManager)
            mErrMan = value
        End Set
        Get
            ' Method is restamped on every read, even after the setter swapped in another manager.
            mErrMan.Method = sMethodName 'nastaví aktivní provádění metody
            Return mErrMan
        End Get
    End Property

    Public Property RepMan() As dortaRa.melnedorReportManager Implements dortaRa.ICalcMethod.RepMan
        Get
            Return mReportMan
        End Get
        Set(ByVal value As dortaRa.melnedorReportManager)
            mReportMan = value
        End Set
    End Property

    ''' <summary>
    ''' Maximální plocha 1 pojistného prostřed
    ''' </summary>
    Public Property MaxArea() As Double Implements dortaRa.ICalcMethod.MaxArea
        Get
            Return mMaxArea
        End Get
        Set(ByVal value As Double)
            ' Read only by CalcVentArea, as the divisor that turns the trial area into a relief
            ' count when ReliefCount starts at 0.
            mMaxArea = value
        End Set
    End Property

#Region "Přetížená funkce"

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Vrátí velikost plochy odvětrání ve čtverečných metrech.
    ''' p       ... hodnota explozního tlaku (bar)
    ''' vessel  ... data o uzavřeném prostoru, včetně jeho pojistného prostředku
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Public Function CalcVentArea(ByVal predmax As Double, _
                                    ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentArea
        ' With Ae of 0 or below the search starts at 0; the first pass only records the direction,
        ' so no step is taken then.
        Dim Region As Double
        If vessel.Ae > 0 Then Region = vessel.Ae
        'počáteční hodnoty pro iteraci
        Dim V As Double
        Dim val As Double
        ' Region moves by d each pass, and d halves when the direction reverses. The search ends
        ' once d is too small to change Region.
        Dim d As Double = 0.5
        Dim plus As Boolean
        Dim nebylminus As Boolean = True
        Dim iter As Long
        Dim hval As Double
        Dim pstat As Double
        Dim useMaxArea As Boolean

        ' The loop overwrites ReliefCount, so a later call sees a fixed count unless the caller
        ' resets it to 0.
        If vessel.ReliefCount = 0 Then
            useMaxArea = True
        Else
            useMaxArea = False
        End If

        ' The capped V enters only the exponential term; the volume^0.75 factor uses the full
        ' volume.
        If vessel.Volume >= 60 Then
            V = 60
        Else : V = vessel.Volume
        End If
        ' Reliefs(0) must exist and stands for every relief; raising pstat to 0.1 keeps the
        ' 0.25*(pstat-0.1) term from going negative.
        If vessel.Reliefs(0).Pstat < 0.1 Then
            pstat = 0.1
        Else
            pstat = vessel.Reliefs(0).Pstat
        End If

        ' A predmax of 0 returns 0 and leaves the vessel untouched.
        If predmax <> 0 Then
            With vessel.Reliefs(0)
                Do
                    iter += 1
                    ' The form processes messages between passes, so UI handlers can run while the
                    ' vessel holds trial values.
                    My.Application.DoEvents()
                    If useMaxArea Then
                        ' Example: Region 1.2 and MaxArea 0.5 give Floor(2.4)+1 = 3 reliefs of
                        ' 0.4; Region 1.0 also gives 3, since an exact multiple still adds one.
                        vessel.ReliefCount = Math.Floor(Region / Me.MaxArea) + 1
                    End If
                    vessel.Ae = Region
                    .Ae = Region / vessel.ReliefCount
                    ' Runs after .Ae holds the per-relief share and before the formula reads
                    ' .QValue.
                    .CalcStandardRelief()

                    ' The pressure falls as Region grows, so val below predmax means the area is
                    ' too large.
                    val = ((((3.264 * 10 ^ -5) * vessel.Dust.Pmax * vessel.Dust.KSt) + (0.25 * (pstat - 0.1))) * (vessel.Volume ^ 0.75) / Region) ^ 1.75 * Math.Exp(0.00235 * vessel.Dust.KSt / (V ^ 0.6) * Math.Sqrt(.QValue))

                    ' Here val is instead found by scanning 0.1 to 1.5 in steps of 0.0005 (up to
                    ' 2800 trials), computing the area val2 each pressure needs with the HzuD
                    ' correction and stopping within 0.02 of Region.
                    If (vessel.HzuD >= 1.0 And val < 1.5) Then 'platí pro L/D>=1
                        Dim valaux As Double
                        Dim val2 As Double
                        ' Starting dval at 1000 makes the first trial hval unless its gap is 1000
                        ' or more.
                        Dim dval As Double = 1000
                        val = 0.1
                        Do
                            val2 = ((3.264 * 10 ^ -5 * vessel.Dust.KSt * vessel.Dust.Pmax) + 0.25 * (pstat - 0.1)) * (vessel.Volume ^ 0.75) * (Math.Exp(0.00235 * vessel.Dust.KSt / (V ^ 0.6) * Math.Sqrt(.QValue)) / val) ^ (4 / 7) * (1 + (-4.305 * Math.Log(val) / Math.Log(10) + 0.758) * Math.Log10(vessel.HzuD))
                            valaux = Math.Abs(val2 - Region)
                            If valaux < dval Then
                                dval = Math.Abs(val2 - Region)
                                hval = val
                            End If
                            If Math.Abs(val2 - Region) < 0.02 Then Exit Do
                            val += 0.0005 'zjemneni iteracniho kroku
                        Loop Until (val > 1.5)
                        ' When no trial came within 0.02, the pressure whose area was closest is
                        ' used.
                        If (val > 1.5) Then
                            val = hval
                        End If

                    End If
                    If Math.Abs(val - predmax) < 0.0001 Then Exit Do
                    ' plus is fixed on the first pass (True when the area had to grow), and d
                    ' halves only on steps against that direction. Example: predmax 0.5, first val
                    ' 0.8 sets plus; a later val 0.3 lowers Region by 0.5 and halves d to 0.25.
                    If val < predmax Then
                        If Not nebylminus Then
                            ' While Region is not above d, d is halved first so the step cannot take
                            ' Region to 0. Example: Region 0.5, d 0.5 gives d 0.25, then Region
                            ' 0.25.
                            Do While Region <= d
                                d /= 2
                            Loop
                            If plus = True Then
                                Region -= d
                                d /= 2
                            Else
                                Region -= d
                            End If
                        Else
                            nebylminus = False
                            plus = False
                        End If
                    ElseIf val > predmax Then
                        If Not nebylminus Then
                            If plus = False Then
                                Region += d
                                d /= 2
                            Else
                                Region += d
                            End If
                        Else
                            plus = True
                            nebylminus = False
                        End If
                    End If
                    ' Ends once d no longer changes Region in floating point; after 1000 passes
                    ' Region and ReliefCount are set to 0 and 0 is returned.
                    If Region + d <> Region Then
                        If iter > 1000 Then
                            MsgBox("Stop Iteration.", , )
                            Region = 0
                            vessel.ReliefCount = 0
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop
            End With
        Else
            Region = 0
        End If
        Return Region
    End Function


    Public Function CalcFlameLength(ByVal predmax As Double, _
                                    ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcFlameLength
        ' Nothing converts to 0 for a Double, as in each Calc member below that only returns
        ' Nothing.
        Return Nothing
    End Function


    Public Function CalcFlameWidth(ByVal predmax As Double, _
                                    ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcFlameWidth
        Return Nothing
    End Function

    Public Function CalcPextMax(ByVal predmax As Double, _
                                ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcPextMax
        Return Nothing
    End Function

    Public Function CalcPextMaxDistance(ByVal predmax As Double, _
                                        ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcPextMaxDistance
        Return Nothing
    End Function

    Public Function CalcRecoilForce(ByVal predmax As Double, _
                                    ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilForce
        Return Nothing
    End Function

    Public Function CalcPredFromAe(ByVal Ae As Double, _
                                   ByVal Vessel As melnedorEnclosure, _
                                   Optional ByVal pStart As Double = 0.1, _
                                   Optional ByVal pEnd As Double = 2.0) As Double Implements dortaRa.ICalcMethod.CalcPredFromAe
        ' Aecalc above Ae means the pressure is too low, so m rises; the step halves on each
        ' reversal. Example: 1.25616 gives too much area, m becomes 1.45616; too little then
        ' returns m to 1.25616 with step 0.1.
        Dim m As Double = 1.25616 'hledaná hodnota tlaku předexplozního
        Dim mstep As Double = 0.2  'krok hledání
        Dim Aecalc As Double 'vypočtená hodnota plochy průduchu
        Dim plus As Boolean = True  'přičtena hodnota Mstep
        ' Restoring the start count before every trial lets each derive its own count when it
        ' started at 0.
        Dim startCount As Integer = Vessel.ReliefCount
        Dim iter As Long
        Do
            iter += 1
            Vessel.ReliefCount = startCount
            'vypočítá plochu Aecalc odvětrání => vypočte M odpovídající vypočtené ploše Aecalc
            '=> porovná M s požadovanou hodnotou p a upraví krok m
            Aecalc = Me.CalcVentArea(m, Vessel)
            ' After 1000 trials the last m is returned as it stands.
            If Math.Abs(Aecalc - Ae) < 0.0001 Then Exit Do
            If iter > 1000 Then Exit Do
            If Aecalc > Ae Then 'hodnota m se musí zvětšit
                m += mstep
                If Not plus Then mstep /= 2
                plus = True
            Else  'hodnota m se musí zmenšit
                m -= mstep
                If plus Then mstep /= 2
                plus = False
            End If
        Loop
        'vypíše možné chyby
        mErrMan.IsRangeOK(0.1, "<=", m, "<=", 2.0)
        Return m
    End Function

    Public Function CalcRecoilDuration(ByVal Ae As Double, _
                                        ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilDuration
        Return Nothing
    End Function


    Public Function CalcRecoilImpulse(ByVal Ae As Double, _
                                      ByVal Vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcRecoilImpulse
        Return Nothing
    End Function


    Public Function CalcVentDuctPred(ByVal pbar As Double, _
                                     ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentDuctPred
        Return Nothing
    End Function

    Public Function CalcVentDuctPbar(ByVal predmax As Double, _
                                     ByVal vessel As melnedorEnclosure) As Double Implements dortaRa.ICalcMethod.CalcVentDuctPbar
        Return Nothing
    End Function


    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Do proměnných p, pbar se natahá tabulka hodnot Pstat a Pbar
    ''' podle dané metody výpočtu. Hodnoty je také možno editovat.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Public Sub GetPPbar(ByVal vessel As melnedorEnclosure, _
                        ByRef p() As Double, _
                        ByRef pbar() As Double) Implements dortaRa.ICalcMethod.GetPPbar

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Do proměnných r a pextr se natahá tabulka hodnot Pextmax_R
    ''' podle dané metody výpočtu. Hodnoty je také možno editovat.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Public Function CalcPextR(ByVal predmax As Double, _
                              ByVal Vessel As melnedorEnclosure, _
                              ByRef r() As Double, _
                              ByRef pextr() As Double) As Double Implements dortaRa.ICalcMethod.CalcPextR
        ' r and pextr are not assigned, so the caller's arrays come back as they went in.
        Return Nothing
    End Function

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Pextmax vysoká pevnost
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Public Function CalcPextRW(ByVal predmax As Double, _
                               ByVal Vessel As melnedorEnclosure, _
                               ByVal w As Double, _
                               ByRef r() As Double, _
                               ByRef pextr() As Double) As Double Implements dortaRa.ICalcMethod.CalcPextRW
        Return Nothing
    End Function


#End Region

End Class
