Public NotInheritable Class frmSplash

    Private Sub SplashScreen1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        If My.Application.Info.Title <> "" Then
            ' An empty title falls back to the assembly name without its extension.
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' If the application title is missing, use the application name, without the extension.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Format the version information using the text set into the Version control at design time as the
        '  formatting string.  This allows for effective localization if desired.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.MinorRevision)

        ' Copyright info.
        Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub Copyright_Click(sender As Object, e As EventArgs) Handles Copyright.Click

    End Sub

    Private Sub btnCloseWindow_Click(sender As Object, e As EventArgs) Handles btnCloseWindow.Click
        Me.Close()
    End Sub

    Private Sub lnkUpdateInfo_click(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkUpdateInfo.LinkClicked
        Dim infoLink As String = frmSelraDor.sMELNEDORServerURL + frmSelraDor.sInfoServerDE
        ' Only a UI culture starting with "en" gets the English page. Every other culture keeps
        ' the German one.
        If dortaRa.Language.GetUICulture().Substring(0, 2).ToLower = "en" Then infoLink = frmSelraDor.sMELNEDORServerURL + frmSelraDor.sInfoServerEN
        Process.Start(infoLink)
    End Sub

    Private Sub lnkMELNEDORHomePage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkMELNEDORHomePage.LinkClicked
        System.Diagnostics.Process.Start(frmSelraDor.sMELNEDORServerURL)
    End Sub

End Class
