''' <summary>
''' Declares option enums for dust cloud, cyclone venting, enclosure, flame path and relief device
''' kinds, plus the ICalcMethod contract that a calculation method implements. Almost every function
''' takes predmax and a melnedorEnclosure and returns a Double, and the error and report managers
''' are supplied through ErrMan and RepMan.
''' </summary>
Public Enum enDustCloudType
	homogeneous
	pneumAxial
	pneumTangent
	freeFalling
End Enum

Public Enum enCycloneVentingType
	TopVenting
	SideVenting
	TubeVenting
End Enum

Public Enum enEnclosureType
	Room
	Vessel
End Enum

Public Enum enFlamePathDirection
	horizontal
	vertical
	topdown
	bottomup
End Enum

Public Enum enReliefType
	roundDoor
	rectDoor
	roundLid
	rectLid
	burstDisk
End Enum

Public Interface ICalcMethod

	Property ErrMan() As melnedorErrorManager

	Property RepMan() As melnedorReportManager

	' *** Main calculation functions ***

	Function CalcVentArea(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double

	Function CalcRecoilForce(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double

	Function CalcPextMax(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double

	Function CalcFlameLength(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double

	Function CalcFlameWidth(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double

	Function CalcPextMaxDistance(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double

	''' <summary>
	''' Besides the Double result, fills r and pextr through ByRef, which lets an implementation
	''' replace the arrays, so callers read them after the call; CalcPextRW adds a w argument.
	''' </summary>
	Function CalcPextR(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByRef r() As Double, ByRef pextr() As Double) As Double

	Function CalcPextRW(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure, ByVal w As Double, ByRef r() As Double, ByRef pextr() As Double) As Double

	Function CalcPredFromAe(ByVal Ae As Double, ByVal Vessel As melnedorEnclosure, Optional ByVal pStart As Double = 0.1, Optional ByVal pEnd As Double = 2) As Double

	Function CalcRecoilDuration(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double

	Function CalcRecoilImpulse(ByVal predmax As Double, ByVal Vessel As melnedorEnclosure) As Double

	Function CalcVentDuctPbar(ByVal predmax As Double, ByVal vessel As melnedorEnclosure) As Double

	Function CalcVentDuctPred(ByVal pbar As Double, ByVal vessel As melnedorEnclosure) As Double

	''' <summary>
	''' GetPPbar returns paired p and pbar arrays by reference; DelPPbar takes no arguments, so
	''' whatever it discards is state held by the implementing object.
	''' </summary>
	Sub GetPPbar(ByVal vessel As melnedorEnclosure, ByRef p() As Double, ByRef pbar() As Double)

	Sub DelPPbar()

	Property MaxArea As Double

End Interface
