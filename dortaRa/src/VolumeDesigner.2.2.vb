' Partial user control that reports its entry and result values through read-only properties, each
' reading the current Value of one of its controls, and lets callers get or replace the list of
' volume segments. On load it picks a help file by culture and sets up the hidden warnings group
' box. Toggling the conical option sets conicFaktor and then reruns the vessel, cyclone and filter
' handlers, in that order. Edits to four of the entry controls rebuild the special segment and
' then raise ValuesChanged.
Partial Public Class VolumeDesigner
    Inherits System.Windows.Forms.UserControl

    Private Sub VolumeDesigner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only an exact "de-DE" culture gets the German help file; every other culture falls back
        ' to English.
        If Language.GetCulture = "de-DE" Then
            Help.HelpNamespace = "Help\de\dortaRa.de.chm"
        Else
            Help.HelpNamespace = "Help\en\dortaRa.en.chm"
        End If

        gbWarnings.Visible = False
        gbWarnings.Location = New Point(0, 0)
        ' Docked with Fill, the group box covers the whole control once it is made visible.
        gbWarnings.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Duplicates are found by message text alone, so a repeated message is neither shown nor
    ''' stored, even if its style or title differ.
    ''' </summary>
    Private Sub AddWarning(ByVal msg As String, ByVal mbStyle As MsgBoxStyle, ByVal mbTitle As String)
        Dim vdmsg As New VDMessage
        vdmsg.Message = msg
        vdmsg.MessageType = mbStyle
        Dim bExists As Boolean = False
        For Each m As VDMessage In Warnings
            If m.Message = msg Then bExists = True
        Next
        If bExists = False Then
            MsgBox(msg, mbStyle, mbTitle)
            Warnings.Add(vdmsg)
        End If
    End Sub

    Public ReadOnly Property HzuD() As Double
        Get
            Return Me.ptbHzuD.Value
        End Get
    End Property

    Public ReadOnly Property Volume() As Double
        Get
            Return Me.ptbVolume.Value
        End Get
    End Property

    Public ReadOnly Property VentDuctLength() As Double
        Get
            Return Me.ptbCycloneVentDuctLength.Value
        End Get
    End Property

    Public ReadOnly Property VentDuctAe() As Double
        Get
            Return Me.ptbCycloneAe.Value
        End Get
    End Property

    Public ReadOnly Property Veff() As Double
        Get
            Return Me.ptbVeff.Value
        End Get
    End Property
    Public ReadOnly Property Aeff() As Double
        Get
            Return Me.ptbAeff.Value
        End Get
    End Property
    Public ReadOnly Property Deff() As Double
        Get
            Return Me.ptbDeff.Value
        End Get
    End Property
    Public ReadOnly Property Leff() As Double
        Get
            Return Me.ptbLeff.Value
        End Get
    End Property
    Public ReadOnly Property FilterCrudeGasVol() As Double
        Get
            Return Me.ptbDirtyAirVolume.Value
        End Get
    End Property
    Public ReadOnly Property FilterCleanAirVol() As Double
        Get
            Return Me.ptbCleanAirVolume.Value
        End Get
    End Property

    Public ReadOnly Property FilterVolume() As Double
        Get
            Return Me.ptbFilterVolume.Value
        End Get
    End Property

    Public ReadOnly Property EnvelopVolume() As Double
        Get
            Return Me.ptbEnvelopVolume.Value
        End Get
    End Property

    Public Property ConicalThird() As Boolean
        Get
            Return chkConicalThird.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkConicalThird.Checked = Value
            ' The factor is set before the three handlers run, and each handler is called with
            ' Nothing for sender and event args.
            If Value = True Then
                conicFaktor = 1 / 3
            Else
                conicFaktor = 1
            End If
            VesselChanged(Nothing, Nothing)
            CycloneChanged(Nothing, Nothing)
            FilterChanged(Nothing, Nothing)
        End Set
    End Property

    Private Sub chkConicalThird_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConicalThird.CheckedChanged
        ' Setting Checked to its current value does not raise CheckedChanged again, so going
        ' through the property setter does not loop.
        ConicalThird = chkConicalThird.Checked
    End Sub

    Public Function GetVolumeSegments() As List(Of VolumeSegment)
        ' Returns the stored list itself, so a caller's changes to it affect this control's
        ' segments.
        GetVolumeSegments = mVolumeSegments
    End Function

    Public Sub SetVolumeSegments(ByVal vs As List(Of VolumeSegment))
        ' Keeps the caller's list as the stored segments, then shows every segment in it.
        mVolumeSegments = vs
        ShowAll(vs)
    End Sub

    ''' <summary>
    ''' One handler serves all four controls, so an edit to any of them rebuilds the special segment
    ''' before listeners are told.
    ''' </summary>
    Private Sub ptbVolume_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ptbVolume.ValueChanged, ptbHzuD.ValueChanged, ptbCycloneAe.ValueChanged, ptbCycloneVentDuctLength.ValueChanged
        Me.CreateSpecialVolSeg()
        RaiseEvent ValuesChanged()
    End Sub

End Class
