' Sets up the main form: the constructor fixes language and culture before the designer controls
' are built, then picks a help file and carries user settings over. The Load handler copies saved
' settings into the input controls and checks the licence, fixing and locking some inputs in demo
' mode. It then removes most tab pages so the session starts on the basic input page, and with a
' full licence opens a document named on the command line. AutoArea and AutoCount keep their flags
' in step with indicator labels and the area-calculation tab.
Option Strict On
Imports System.Windows.Forms
Imports dortaRa

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Licence result from Load; it decides whether a command-line document is opened and which
    ''' inputs stay locked.
    ''' </summary>
    Private bFull As Boolean = False
    Private Document As New SellafenDocument
    Private HingeMats As New List(Of HingeMaterial)

#Region "Formeigenschaften"

#Region " Windows Form Designer generated code "

#End Region

    Public Property AutoCount() As Boolean
        Get
            Return bAutoCount
        End Get
        Set(ByVal Value As Boolean)
            ' Setting the flag also shows or hides the indicator label, so the label always
            ' matches the flag.
            bAutoCount = Value
            lblAutoCount.Visible = Value
        End Set
    End Property

    Public Property AutoArea() As Boolean
        Get
            Return bAutoArea
        End Get
        Set(ByVal Value As Boolean)
            bAutoArea = Value
            lblAutoArea.Visible = Value
            ' Turning AutoArea off removes the calculation tab if it is present; turning it on
            ' does not add the tab back.
            If Value = False And tabSteps.Contains(tabCalcAe) = True Then
                tabSteps.Controls.Remove(tabCalcAe)
            End If
            ' Clearing AutoArea also clears AutoCount through its property, which hides
            ' lblAutoCount too; setting AutoArea to True leaves AutoCount as it was.
            If Not Value Then AutoCount = False
        End Set
    End Property
#End Region

End Class

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' Each curve array holds 301 values (indexes 0 to 300); omega holds 14001, and weg and
    ''' geschwindigkeit one each until resized.
    ''' </summary>
    Dim time(300) As Double 'curve data
    Dim w(300) As Double
    Dim Press(300) As Double
    Dim Kraft(300) As Double
    Dim omega(14000) As Double
    Dim weg(0), geschwindigkeit(0) As Double
    Dim topen As Decimal = 0

    Private Report As New melnedorReportManager()

    'Control, if the document was allready saved
    Dim bDocDirty As Boolean = False
#End Region

#Region "Init Form and UI"
    Sub New()
        ' Errors in the prompt and culture switch are skipped so the form is still built.
        On Error Resume Next

        ' Only on these machine and user names is the language chosen by prompt. Everywhere else
        ' the language comes from dortaRa.Language alone.
        If (Environment.MachineName.ToLower = "devbox1.example" Or Environment.MachineName.ToLower = "devbox2.example") And Environment.UserName.ToLower = "devuser" Then
            If MsgBoxResult.Yes = MsgBox("Englisch starten", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "DEBUGMODE") Then
                dortaRa.Language.SetLanguage("en")
            Else
                dortaRa.Language.SetLanguage("de")
            End If
        End If

        ' Only de-DE and en-US are applied; an empty or any other culture keeps the current one.
        If dortaRa.Language.GetCulture = "" Then
            ' -> nichts
        ElseIf dortaRa.Language.GetCulture = "de-DE" Then
            My.Application.ChangeUICulture("de-DE")
            My.Application.ChangeCulture("de-DE")
        ElseIf dortaRa.Language.GetCulture = "en-US" Then
            My.Application.ChangeUICulture("en-US")
            My.Application.ChangeCulture("en-US")
        End If

        ' Normal error raising is back on here, so a failure while building the controls is not
        ' hidden.
        On Error GoTo 0
        InitializeComponent()

        ' Any culture other than de-DE, including an empty one, gets the English help file.
        If dortaRa.Language.GetCulture = "de-DE" Then
            Help.HelpNamespace = "Help\de\Sellafen.de.chm"
        Else
            Help.HelpNamespace = "Help\en\Sellafen.en.chm"
        End If

        'Upgrade User Settings if upgraded to a new version
        If My.Settings.UpgradeRequired Then
            My.Settings.Upgrade()
            ' Clearing and saving the flag means later starts skip the upgrade until it is set
            ' again.
            My.Settings.UpgradeRequired = False
            My.Settings.Save()
        End If

        melnedorLicencing.MajorVersion = My.Application.Info.Version.Major

    End Sub

    Private Sub frmSellafen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Width zero keeps the help boxes on the form but out of sight.
        txtSetHelp.Width = 0
        txtSetHelpHinge.Width = 0
        txtSetHelpRope.Width = 0
        txtSetHelpPressure.Width = 0

        lblPredError.Text = ""

        btnSettings.Image = My.Resources.Config
        Me.ClientSize = Me.tabSteps.Size

        ' einstellungen von früher übernehmen
        ptbAirDensity.Value = CDbl(My.Settings.AirDensity)
        ptxStandardDensity.Value = CDbl(My.Settings.StdReliefDensity)
        ptxStandardThickness.Value = CDbl(My.Settings.StdReliefThickness)

        ptxSigmaBZulFactor.Value = CDbl(My.Settings.SigmaBzulFactor)
        ptxSigmaZulFactor.Value = CDbl(My.Settings.SigmaZulFactor)
        ptxTauZulFactor.Value = CDbl(My.Settings.TauZulFactor)
        ptxPzulFactor.Value = CDbl(My.Settings.PzulFactor)
        ptxDFactor.Value = CDbl(My.Settings.HingeFactorD)

        Dim prodname As String = My.Application.Info.ProductName
        bFull = dortaRa.melnedorLicencing.Freischaltung(prodname, "", "", "", "")
        If bFull = True Then
            lblVersion.Text = My.Resources.sFullVersion
        Else
            lblVersion.Text = My.Resources.sDemoVersion
            ' Demo mode fixes ptxV at 123 and ptxKSt at 120, and the user cannot change them.
            ptxV.Value = 123
            ptxV.Enabled = False
            ptxKSt.Value = 120
            ptxKSt.Enabled = False
            grpProject.Enabled = False
        End If

        ' Only pages not removed here, such as tabBasicInput, are visible at start.
        Me.tabSteps.TabPages.Remove(tabPressure)
        Me.tabSteps.TabPages.Remove(tabGraphs)
        Me.tabSteps.TabPages.Remove(tabProtokoll)
        Me.tabSteps.TabPages.Remove(tabRectFlap)
        Me.tabSteps.TabPages.Remove(tabRoundFlap)
        Me.tabSteps.TabPages.Remove(tabRoundLid)
        Me.tabSteps.TabPages.Remove(tabRectLid)
        Me.tabSteps.TabPages.Remove(tabCalcAe)
        Me.tabSteps.TabPages.Remove(tabVolDesigner)
        Me.tabSteps.TabPages.Remove(tabHinge)
        Me.tabSteps.TabPages.Remove(tabRope)
        Me.tabSteps.TabPages.Remove(tabFly)
        Me.tabSteps.TabPages.Remove(tabOptions)

        Me.LoadHingeMaterial()
        ' Formatted in the culture set by the constructor, so under de-DE the box shows 3,5; this
        ' happens before LoadSettings runs.
        Me.txtOperationModeFactor.Text = 3.5.ToString
        LoadSettings()
        If Command.Length > 0 Then
            Me.DocDirty = False
            ' Quotes are stripped so a quoted path with spaces loads; in demo mode the argument is
            ' ignored.
            If bFull = True Then LoadDocument(Command.Replace("""", ""))
            ' DocDirty is reset after the load so that opening a file does not count as an unsaved
            ' change.
            Me.DocDirty = False
        End If

        btnRope1.Location = btnHinge1.Location

        Me.DocDirty = False

        Me.tabBasicInput.Focus()
        Me.tabSteps.SelectedTab = Me.tabBasicInput
        ' Under Mono the page that moves up to the selected index when the first page is removed
        ' stays hidden, so it is shown here.
        Me.tabBasicInput.Show()

        'Korrektes laden der Tabs nach setzen der Sprache im Optionen-Menu!
        tabSteps.TabPages.Add(tabHinge)
        tabSteps.TabPages.Remove(tabHinge)

        btnStandardDoor.Text = My.Resources.sStdDoorText
    End Sub
#End Region

End Class
