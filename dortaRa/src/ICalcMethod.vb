''' <summary>
''' Contract for calculations on a melnedorEnclosure, with error and report managers attached as
''' properties. Most functions take a predmax value and the enclosure and return a single Double.
''' </summary>
Public Interface ICalcMethod

    Property ErrMan As melnedorErrorManager
    Property RepMan As melnedorReportManager

    Property MaxArea As Double
    Function CalcVentArea(predmax As Double, vessel As melnedorEnclosure) As Double
    Function CalcRecoilForce(predmax As Double, vessel As melnedorEnclosure) As Double
    Function CalcPextMax(predmax As Double, Vessel As melnedorEnclosure) As Double
    Function CalcFlameLength(predmax As Double, Vessel As melnedorEnclosure) As Double
    Function CalcFlameWidth(predmax As Double, Vessel As melnedorEnclosure) As Double
    Function CalcPextMaxDistance(predmax As Double, Vessel As melnedorEnclosure) As Double

    ''' <summary>
    ''' ByRef lets an implementation hand back the paired series r and pextr alongside the Double
    ''' result, even by replacing the caller's arrays.
    ''' </summary>
    Function CalcPextR(predmax As Double, Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double
    Function CalcPextRW(predmax As Double, Vessel As melnedorEnclosure, w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double

    ''' <summary>
    ''' This takes Ae rather than predmax. Optional defaults are compiled into each call site, so
    ''' changing 0.1 or 2 here needs callers to be rebuilt.
    ''' </summary>
    Function CalcPredFromAe(Ae As Double, Vessel As melnedorEnclosure, Optional pStart As Double = 0.1, Optional pEnd As Double = 2) As Double

    Function CalcRecoilDuration(predmax As Double, Vessel As melnedorEnclosure) As Double
    Function CalcRecoilImpulse(predmax As Double, Vessel As melnedorEnclosure) As Double

    Function CalcVentDuctPbar(predmax As Double, vessel As melnedorEnclosure) As Double
    Function CalcVentDuctPred(pbar As Double, vessel As melnedorEnclosure) As Double

    ''' <summary>
    ''' p and pbar are ByRef, so the implementation may assign new arrays to the caller's variables
    ''' rather than only filling existing ones.
    ''' </summary>
    Sub GetPPbar(vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double)
    Sub DelPPbar()

End Interface
