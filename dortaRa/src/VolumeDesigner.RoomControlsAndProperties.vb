' Holds the room-tab controls of the volume designer and exposes its results as properties, most
' of which read straight from PhysTextBox values. Setting IsRoom swaps the tab pages between the
' room tab and the vessel, filter and cyclone tabs, then recalculates the room. Setting
' ConicalThird picks the conic factor and re-runs the change handler for the type of a single
' current segment. AddWarning shows each distinct message text once. SetVolumeSegments replaces
' the segment list and redraws it through ShowAll, and GetVolumeSegments hands out that same list
' instance.
Imports System.ComponentModel
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents picRoom As PictureBox
    Friend WithEvents ptbRoomSide As PhysTextBox
    Friend WithEvents ptbRoomFront As PhysTextBox
    Friend WithEvents ptbRoomRoof As PhysTextBox
    Friend WithEvents ptbRoomHeight As PhysTextBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents chkRoomVentSideSym As CheckBox
    Friend WithEvents chkRoomVentTop As CheckBox
    Friend WithEvents chkRoomVentSide As CheckBox
    Friend WithEvents ptbRoomVeff As PhysTextBox
    Friend WithEvents ptbRoomLeff As PhysTextBox
    Friend WithEvents ptbRoomHzuD As PhysTextBox
    Friend WithEvents ptbRoomV As PhysTextBox
    Friend WithEvents ptbRoomDeff As PhysTextBox
    Friend WithEvents ptbRoomTopFLx As PhysTextBox
    Friend WithEvents ptbRoomSideFLHor As PhysTextBox
    Friend WithEvents ptbRoomSideFLVer As PhysTextBox
    Friend WithEvents chkRoomVentFrontSym As CheckBox
    Friend WithEvents chkRoomVentFront As CheckBox
    Friend WithEvents ptbRoomFrontFLHor As PhysTextBox
    Friend WithEvents ptbRoomFrontFLVer As PhysTextBox
    Friend WithEvents ptbRoomTopFLy As PhysTextBox
    Friend WithEvents lblFlamePathRoom As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents ptbRoomAeff As PhysTextBox
    Friend WithEvents ptbRoomAs As PhysTextBox

    ''' <summary>
    ''' Messages already shown, used only to suppress repeats. Nothing in this part removes entries.
    ''' </summary>
    Private Warnings As New List(Of VDMessage)
    Public Event ValuesChanged As ValuesChangedEventHandler
    Private mVolumeSegments As New List(Of VolumeSegment)
    Private _IsRoom As Boolean
    Private _NFPA_Type As Boolean
    ''' <summary>
    ''' Read through Dhe rounded to two decimals, so 1.23456 comes out as 1.23.
    ''' </summary>
    Private mDhe As Double
    Private _RoomL1 As Double
    Private _RoomL2 As Double
    Private _RoomL3 As Double
    ''' <summary>
    ''' Holds 1/3 when ConicalThird is set and 1 otherwise. It stays at the Double default of 0
    ''' until the ConicalThird setter first runs.
    ''' </summary>
    Private conicFaktor As Double

    Private Sub VolumeDesigner_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any culture other than de-DE falls back to the English help file.
        If Language.GetCulture = "de-DE" Then
            Me.Help.HelpNamespace = "Help\de\dortaRa.de.chm"
        Else
            Me.Help.HelpNamespace = "Help\en\dortaRa.en.chm"
        End If
        ' The hidden warnings box is sized from the control's size at load time, leaving 120
        ' pixels of height. A 500-pixel-high control gives a 380-pixel box.
        gbWarnings.Visible = False
        gbWarnings.Location = New Point(0, 60)
        gbWarnings.Width = Me.Width
        gbWarnings.Height = Me.Height - 120

    End Sub


    ''' <summary>
    ''' Duplicates are detected by message text alone, so the same text with a different style or
    ''' title is still suppressed.
    ''' </summary>
    Private Sub AddWarning(msg As String, mbStyle As MsgBoxStyle, mbTitle As String)
        Dim AlreadyHas As Boolean = False
        Dim message As New VDMessage
        message.Message = msg
        message.MessageType = mbStyle
        For Each m As VDMessage In Warnings
            If m.Message = msg Then
                AlreadyHas = True
            End If
        Next
        ' MsgBox is modal, so the message is recorded only after the user dismisses it.
        If Not AlreadyHas Then
            MsgBox(msg, mbStyle, mbTitle)
            Warnings.Add(message)
        End If
    End Sub

    Public Property IsRoom As Boolean
        Get
            Return _IsRoom
        End Get
        Set(value As Boolean)
            If value Then
                tabVolType.TabPages.Remove(tabVessel)
                tabVolType.TabPages.Remove(tabFilter)
                tabVolType.TabPages.Remove(tabCyclone)
                ' The Contains guard keeps the room tab from being added a second time when IsRoom
                ' is set to True repeatedly.
                If Not tabVolType.TabPages.Contains(tabRoom) Then
                    tabVolType.TabPages.Add(tabRoom)
                End If
                tabVolType.SelectedTab = tabRoom
                ' Runs before _IsRoom is assigned below, so IsRoom still returns the old value
                ' during this recalculation.
                RoomVentingChanged(Me, Nothing)
            Else
                If Not tabVolType.TabPages.Contains(tabVessel) Then
                    tabVolType.TabPages.Add(tabVessel)
                End If
                If Not tabVolType.TabPages.Contains(tabFilter) Then
                    tabVolType.TabPages.Add(tabFilter)
                End If
                If Not tabVolType.TabPages.Contains(tabCyclone) Then
                    tabVolType.TabPages.Add(tabCyclone)
                End If
                ' Missing tabs are appended at the end, so the tab order depends on which pages
                ' were absent.
                tabVolType.TabPages.Remove(tabRoom)
            End If
            _IsRoom = value
        End Set
    End Property

    Public Property NFPA_Type As Boolean
        Get
            Return _NFPA_Type
        End Get
        Set(value As Boolean)
            _NFPA_Type = value
            ' NFPA mode forces the conical-third option off and locks it. If the check state
            ' changes, CheckedChanged sends the new state through the ConicalThird setter, so
            ' conicFaktor becomes 1. Leaving NFPA mode checks the option again.
            chkConicalThird.Checked = Not _NFPA_Type
            chkConicalThird.Enabled = Not _NFPA_Type
        End Set
    End Property

    Public ReadOnly Property HzuD As Double
        Get
            Return ptbHzuD.Value
        End Get
    End Property

    Public ReadOnly Property Volume As Double
        Get
            Return ptbVolume.Value
        End Get
    End Property

    Public ReadOnly Property Ai As Double
        Get
            Return ptbRoomAs.Value
        End Get
    End Property

    ''' <summary>
    ''' Both duct values come from the cyclone tab fields whatever volume type is active.
    ''' </summary>
    Public ReadOnly Property VentDuctLength As Double
        Get
            Return ptbCycloneVentDuctLength.Value
        End Get
    End Property

    Public ReadOnly Property VentDuctAe As Double
        Get
            Return ptbCycloneAe.Value
        End Get
    End Property

    Public ReadOnly Property Dhe As Double
        Get
            Return Math.Round(mDhe, 2)
        End Get
    End Property

    Public Property RoomL1 As Double
        Get
            Return _RoomL1
        End Get
        Set(value As Double)
            _RoomL1 = value
        End Set
    End Property

    Public Property RoomL2 As Double
        Get
            Return _RoomL2
        End Get
        Set(value As Double)
            _RoomL2 = value
        End Set
    End Property

    Public Property RoomL3 As Double
        Get
            Return _RoomL3
        End Get
        Set(value As Double)
            _RoomL3 = value
        End Set
    End Property

    Public ReadOnly Property Veff As Double
        Get
            Return ptbVeff.Value
        End Get
    End Property

    Public ReadOnly Property Aeff As Double
        Get
            Return ptbAeff.Value
        End Get
    End Property

    Public ReadOnly Property Deff As Double
        Get
            Return ptbDeff.Value
        End Get
    End Property

    Public ReadOnly Property Leff As Double
        Get
            Return ptbLeff.Value
        End Get
    End Property

    Public ReadOnly Property FilterCrudeGasVol As Double
        Get
            Return ptbDirtyAirVolume.Value
        End Get
    End Property

    Public ReadOnly Property FilterCleanAirVol As Double
        Get
            Return ptbCleanAirVolume.Value
        End Get
    End Property

    Public ReadOnly Property FilterVolume As Double
        Get
            Return ptbFilterVolume.Value
        End Get
    End Property

    Public ReadOnly Property EnvelopVolume As Double
        Get
            Return ptbEnvelopVolume.Value
        End Get
    End Property

    Public Property ConicalThird As Boolean
        Get
            Return chkConicalThird.Checked
        End Get
        Set(value As Boolean)
            ' Changing Checked raises CheckedChanged, which calls this setter again with the same
            ' value. That nested pass does not change Checked, so the recursion stops there, but
            ' the recalculation below can run twice.
            chkConicalThird.Checked = value
            If value Then
                conicFaktor = 1 / 3
            Else
                conicFaktor = 1
            End If
            ' Recalculation happens only with exactly one segment; with none or several, only the
            ' factor changes. A Room segment triggers nothing here.
            If mVolumeSegments.Count = 1 Then
                Select Case mVolumeSegments(0).SegmentType
                    Case enVolSegType.Room
                    Case enVolSegType.Cyclone
                        CycloneChanged(Nothing, Nothing)
                    Case enVolSegType.FilterCube, enVolSegType.FilterZylinder
                        FilterChanged(Nothing, Nothing)
                    ' All four vessel variants share one handler.
                    Case enVolSegType.VesselCubeTopVenting, enVolSegType.VesselCubeSideVenting, enVolSegType.VesselZylinderTopVenting, enVolSegType.VesseZylinderSideVenting
                        VesselChanged(Nothing, Nothing)
                End Select
            End If
        End Set
    End Property

    Private Sub chkConicalThird_CheckedChanged(sender As Object, e As EventArgs) Handles chkConicalThird.CheckedChanged
        ConicalThird = chkConicalThird.Checked
    End Sub

    ''' <summary>
    ''' Returns the live list, so a caller's edits change the designer's segments directly.
    ''' </summary>
    Public Function GetVolumeSegments() As List(Of VolumeSegment)
        Return mVolumeSegments
    End Function

    Public Sub SetVolumeSegments(vs As List(Of VolumeSegment))
        ' Keeps the caller's list itself, so later changes the caller makes to it are seen by the
        ' designer.
        mVolumeSegments = vs
        ShowAll(vs)
    End Sub
End Class
