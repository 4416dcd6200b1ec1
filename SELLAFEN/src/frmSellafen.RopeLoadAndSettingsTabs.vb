' Handles two form events: a rope-load recalculation that first resets its progress bar and drops
' the pressure, protocol, fly and graphs tabs, then runs the rope handlers, and a
' settings-category switch that moves focus to a text box of the chosen tab.
Imports dortaRa

Partial Public Class frmSellafen
    Inherits System.Windows.Forms.Form

#Region "Private tlačítka volaná od uživatele"

#Region "Závěs"
    Private Sub btnCalcRopeLoad_Click(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs) Handles btnCalcRopeLoad.Click
        ptbRopeLoad.Value = 0

        ' Contains guards each Remove, so repeated clicks work when the tabs are already gone.
        If tabSteps.Contains(tabPressure) Then
            tabSteps.TabPages.Remove(tabPressure)
        End If
        If tabSteps.Contains(tabProtokoll) Then
            tabSteps.TabPages.Remove(tabProtokoll)
        End If
        If tabSteps.Contains(tabFly) Then
            tabSteps.TabPages.Remove(tabFly)
        End If
        If tabSteps.Contains(tabGraphs) Then
            tabSteps.TabPages.Remove(tabGraphs)
        End If
        ' The use-rope handler runs before the ropes handler.
        btnUseRope_Click(sender, e)
        btnRopes_Click(sender, e)
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Tabs matching none of the four leave focus unchanged.
    ''' </summary>
    Private Sub tabSettingsCategories_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabSettingsCategories.SelectedIndexChanged
        If Me.tabSettingsCategories.SelectedTab Is Me.tabSettingsGeneral Then
            txtSetHelp.Select()
        ElseIf Me.tabSettingsCategories.SelectedTab Is Me.tabSettingsProtocol Then
            txtUserAddress.Select()
        ElseIf Me.tabSettingsCategories.SelectedTab Is Me.tabSettingsHinge Then
            txtSetHelpHinge.Select()
        ElseIf Me.tabSettingsCategories.SelectedTab Is Me.tabSettingRopes Then
            txtSetHelpRope.Select()
        End If
    End Sub

End Class
