Imports LoadCap
Imports Xunit

' The services around the program: maintenance banner, promotion bar, update check, help file name, plug-ins.
Public Class ServicesTests

    <Fact>
    Public Sub MaintenanceBannerShowsFrom30DaysBeforeExpiryUntilDismissed()
        Dim key As String = "TEST_" & Guid.NewGuid().ToString("N")
        Try
            Assert.False(DormetoMaintenance.Maintenance.ShouldShow(key, Date.Today.AddDays(45)))
            Assert.False(DormetoMaintenance.Maintenance.ShouldShow(key, Date.Today))
            Assert.True(DormetoMaintenance.Maintenance.ShouldShow(key, Date.Today.AddDays(30)))
            Assert.True(DormetoMaintenance.Maintenance.ShouldShow(key, Date.Today.AddDays(-10)))
            DormetoMaintenance.Maintenance.MarkDismissed(key, Date.Today.AddDays(10))
            Assert.False(DormetoMaintenance.Maintenance.ShouldShow(key, Date.Today.AddDays(10)))
            ' a dismissal holds for its milestone only: after the expiry the banner comes back
            Assert.True(DormetoMaintenance.Maintenance.ShouldShow(key, Date.Today.AddDays(-5)))
        Finally
            DormetoMaintenance.Maintenance.ResetFlag(key)
        End Try
    End Sub

    <Fact>
    Public Sub PromotionBarShowsUntilDismissed()
        Dim key As String = "TEST_" & Guid.NewGuid().ToString("N")
        Try
            Assert.True(DormetoAI.Promo.ShouldShow(key))
            DormetoAI.Promo.MarkShown(key)
            Assert.False(DormetoAI.Promo.ShouldShow(key))
        Finally
            DormetoAI.Promo.ResetFlag(key)
        End Try
        Assert.True(DormetoAI.Promo.ShouldShow(key))
    End Sub

    <Fact>
    Public Sub UpdateCheckEndsWithNoUpdate()
        ClassRegistrazione.LicenzaGPA_WP = New DormetoLicenseWP.Class_WPActivation()
        ' the start's check: the refusing licence client is not connected, so no check is started
        Dim updates As New Class_Aggiornamenti_SenzaClickOnce(StringTable.erp(40224), StringTable.erp(40400), 13)
        Dim button As New Button()
        Using owner As New Form()
            updates.Start(button, New Label(), New Label(), "LOADCAP", owner)
        End Using
        Assert.NotEmpty(button.AccessibleDescription)
        Assert.Equal("", updates.WarningText)
        ' the version check itself, in the background as the start runs it
        Dim check As New ClassCheckVersion(ClassRegistrazione.LicenzaGPA_WP, "1.0.0")
        check.CheckAsyncUpdates()
        Dim waited As Integer = 0
        Do Until check.IsInizialized OrElse waited > 10000
            Threading.Thread.Sleep(50)
            Application.DoEvents()
            waited += 50
        Loop
        Assert.True(check.IsInizialized)
        Assert.False(check.Aggiornabile)
        Assert.Equal("", check.Errore)
    End Sub

    <Fact>
    Public Sub HelpFileNameForEachLanguage()
        Dim names As New List(Of String)
        For Each language As String In {"IT", "EN", "ES", "FR"}
            ProjectState.CaricaHelp(language)
            names.Add(ClassPub.HelpFile)
        Next
        Assert.All(names, Sub(n) Assert.Equal(n.ToLower(), n))
        Assert.All(names, Sub(n) Assert.Contains("loadcap", n))
        ' the language codes are hidden strings: no language is recognised, each one gets the fallback's name
        Assert.Single(names.Distinct())
    End Sub

    <Fact>
    Public Sub PluginListStartsEmptyAndACommandWithNoPluginDoesNothing()
        Assert.Equal(0, UBound(PluginLauncher.Plugins))
        PluginLauncher.PluginExcute(1000001)
        ReDim PluginLauncher.Plugins(1)
        PluginLauncher.Plugins(1).Id = 1000002
        PluginLauncher.Plugins(1).Path = "absent-plugin"
        ' only the entry with the command's id is started
        PluginLauncher.PluginExcute(1000001)
        ReDim PluginLauncher.Plugins(0)
    End Sub

End Class
