Imports LoadCap
Imports Xunit

' The calculation report (ReportPrinter into the Dormeto.Report stand-in over the TX stand-in), the studio data
' reaching its header, and the preferences: units and the preference page's registry values.
Public Class ReportPrefsTests

    ' A two-layer site (single stratigraphy list, GroundType = 2) whose calculation stored two methods for one combination.
    Private Shared Sub TwoLayerProject()
        ProjectState.SetConversione()
        ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
        ProjectState.Factors.Inizialized()
        ' a new project's defaults, as the program sets them (two combinations, empty result arrays)
        ReDim ProjectState.Layers(0)
        ProjectState.CompatibilitaVersioni()
        FoundationAnalysis.Project.FoundationTypology = 1
        FoundationAnalysis.Project.GroundType = 2
        FoundationAnalysis.Project.bxn = 1
        FoundationAnalysis.Project.B = 2
        FoundationAnalysis.Project.D = 1
        FoundationAnalysis.Parameters.BlindingOverhang = 0
        FoundationAnalysis.LayerCount = 2
        ReDim Global.SoilData.Layer(2)
        Global.SoilData.Layer(1).Thickness = 3
        Global.SoilData.Layer(1).UnitWeight = 18
        Global.SoilData.Layer(1).FrictionAngle = 28
        Global.SoilData.Layer(2).Thickness = 7
        Global.SoilData.Layer(2).UnitWeight = 20
        Global.SoilData.Layer(2).FrictionAngle = 33
        ReDim FoundationAnalysis.LoadCases(1)
        For c As Integer = 0 To 1
            FoundationAnalysis.LoadCases(c).CaseLabel = "C1"
            FoundationAnalysis.LoadCases(c).GoverningStratum = 1
            ReDim FoundationAnalysis.LoadCases(c).Strata(2)
            For m As Integer = 1 To 2
                With FoundationAnalysis.LoadCases(c).Strata(m)
                    .Description = If(m = 1, "Brinch-Hansen", "Vesic")
                    ReDim .Profile(10)
                    .LimitState.LimitPressure = 400 + 100 * m
                    .LimitState.byq = 11 * m
                End With
            Next
        Next
    End Sub

    Private Shared Function Report() As TXTextControl.TextControl
        ReportHelpers.ReportPrinter = New Dormeto.Report.ClassPrintReport
        ReportHelpers.ReportPrinter.IndiceClear()
        Dim tx As TXTextControl.TextControl = ReportHelpers.ReportPrinter.getTxTextControl
        ReportPrinter.Stampa_Relazione(tx)
        Return tx
    End Function

    <Fact>
    Public Sub ReportOfATwoLayerProjectHoldsTheStratigraphyAndEachMethod()
        TwoLayerProject()
        ' command 300 opens the report window and writes the report into it
        Using main As New MDIForm1()
            main.CommandBars_Excute(New Command With {.Id = "300"}, EventArgs.Empty)
        End Using
        Dim tx As TXTextControl.TextControl = ReportHelpers.ReportPrinter.getTxTextControl
        Assert.Same(tx, ReportPrinter.ReportControl)
        ' the stratigraphy table: a heading row and one row per layer, thickness first
        Dim strata As TXTextControl.Table = tx.Tables.Cast(Of TXTextControl.Table)().First(Function(t) t.Columns.Count = 10)
        Assert.Equal(3, strata.Rows.Count)
        ' the cells are formatted with a hidden pattern, whose digit placeholder still carries the value
        Assert.Equal(Format$(3, StringTable.erp(30237)), strata.Cells.GetItem(2, 1).Text)
        Assert.Equal(Format$(7, StringTable.erp(30237)), strata.Cells.GetItem(3, 1).Text)
        ' each method of the combination is printed under its name, with its results
        Assert.Contains("Brinch-Hansen", tx.Text)
        Assert.Contains("Vesic", tx.Text)
        Assert.Contains("22", tx.Text)
    End Sub

    ' A ribbon item as the dispatcher reads it (late-bound Id, Text, Checked).
    Public Class Command
        Public Property Id As String
        Public Property Text As String
        Public Property Checked As Boolean
    End Class

    Private Shared Function HeaderText() As String
        Dim header = ReportHelpers.ReportPrinter.getTxTextControl.HeadersAndFooters.GetItem(TXTextControl.HeaderFooterType.Header)
        Return header.Tables.GetItem(0).Cells.GetItem(1, 1).Text
    End Function

    <Fact>
    Public Sub LayoutOptionsReachTheTextControl()
        TwoLayerProject()
        Using main As New MDIForm1()
            main.CommandBars_Excute(New Command With {.Id = "532", .Text = "Relazione geotecnica"}, EventArgs.Empty)
            main.CommandBars_Excute(New Command With {.Id = "1046", .Checked = False}, EventArgs.Empty)
            main.CommandBars_Excute(New Command With {.Id = "1067", .Text = "2.5"}, EventArgs.Empty)
        End Using
        Assert.Equal(2.5F, OptionsLoader.Layout.msupsx)
        Dim tx As TXTextControl.TextControl = Report()
        Assert.Equal("Relazione geotecnica", HeaderText())
        ' the index repeats each bookmark's title (here the method's) once more, at the top
        Dim without As Integer = Split(tx.Text, "Vesic").Length
        OptionsLoader.Layout.ShowIndex = 1
        tx = Report()
        Assert.Equal(without + 1, Split(tx.Text, "Vesic").Length)
    End Sub

    <Fact>
    Public Sub PersonalDataEnteredReachTheHeader()
        TwoLayerProject()
        OptionsLoader.Layout.nmtt1 = ""
        GraphPrintSettings.PrintLabel10 = "Studio Rossi"
        Using form As New PersonalDataForm()
            form.Show()
            ' the form's Load shows the stored data
            Assert.Equal("Studio Rossi", form.InputField01.Text)
            form.InputField01.Text = "Studio Geologico Rossi"
            form.Salva()
        End Using
        Report()
        Assert.Equal("Studio Geologico Rossi", HeaderText())
    End Sub

    ' Opens the preference page (its Load reads the registry), lets the caller set it, and confirms with OK.
    Private Shared Sub Preferences(change As Action(Of USC_PREFER))
        If ClassPub.Aggiornamenti Is Nothing Then ClassPub.Aggiornamenti = New Class_Aggiornamenti_SenzaClickOnce(StringTable.erp(40224), StringTable.erp(40400), 13)
        ' the settings the start reads (MDIForm1's Load)
        ConfigFile.Apri_config(LoadCap.My.MyProject.Application.Info.DirectoryPath & "\config.cnf")
        Using page As New FRM_PREFERENZE()
            page.Show()
            change(page.Preferences)
            page.CmdOk.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingTheUnitSystemChangesTheFactorsAndAShownValue()
        TwoLayerProject()
        Dim thickness = Function() Report().Tables.Cast(Of TXTextControl.Table)().First(Function(t) t.Columns.Count = 10).Cells.GetItem(2, 1).Text
        Dim saved As String = GetSetting(ClassPub.Aggiornamenti.KeyReg, "Settings", "unitutente", "1")
        Try
            Preferences(Sub(p) p.UmSI = True)
            Assert.Equal(ProjectState.UnitUserE.SiUnits, ProjectState.UserUnit)
            Assert.Equal(1.0F, ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
            Assert.Equal(Format$(3, StringTable.erp(30237)), thickness())
            Preferences(Sub(p) p.UmImperiale = True)
            Assert.Equal(ProjectState.UnitUserE.S_IMPERIALE, ProjectState.UserUnit)
            Assert.Equal(0.3048F, ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
            ' the 3 m layer is shown in feet
            Assert.Equal(Format$(3 / 0.3048F, StringTable.erp(30237)), thickness())
            Assert.NotEqual(Format$(3, StringTable.erp(30237)), thickness())
        Finally
            SaveSetting(ClassPub.Aggiornamenti.KeyReg, "Settings", "unitutente", saved)
            ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
        End Try
    End Sub

    <Fact>
    Public Sub ThePreferencePageWritesAndReadsItsRegistryValues()
        If ClassPub.Aggiornamenti Is Nothing Then ClassPub.Aggiornamenti = New Class_Aggiornamenti_SenzaClickOnce(StringTable.erp(40224), StringTable.erp(40400), 13)
        Dim key As String = ClassPub.Aggiornamenti.KeyReg
        Dim savedUnit As String = GetSetting(key, "Settings", "unitutente", "1")
        Dim savedSignature As String = GetSetting(key, "Settings", "DatiFirma1", "")
        Try
            Preferences(Sub(p)
                            p.Firma1 = "Dott. Geol. Test"
                            p.UmImperiale = True
                        End Sub)
            ' the unit goes where the start reads it
            Assert.Equal("3", GetSetting(key, "Settings", "unitutente", ""))
            Assert.Equal("Dott. Geol. Test", GetSetting(key, "Settings", "DatiFirma1", ""))
            Dim firma As String = Nothing, imperial As Boolean
            Preferences(Sub(p)
                            firma = p.Firma1
                            imperial = p.UmImperiale
                        End Sub)
            Assert.Equal("Dott. Geol. Test", firma)
            Assert.True(imperial)
        Finally
            SaveSetting(key, "Settings", "unitutente", savedUnit)
            SaveSetting(key, "Settings", "DatiFirma1", savedSignature)
            ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
        End Try
    End Sub

    <Fact>
    Public Sub TheCommandLineEvaluatesAsFarAsItsHiddenOperatorsAllow()
        Using main As New Form()
            ' the recogniser is a hidden pattern that still takes a plain number, which is evaluated
            Assert.Equal("12", ClassPub.BarraNavigazione.BarraStato_TxtInfo_KeyPress("12", main))
            Assert.Equal("2.5", ClassPub.BarraNavigazione.BarraStato_TxtInfo_KeyPress("2.5", main).Replace(",", "."))
            ' the operators are hidden strings: a sum is not split and gives no result
            Assert.Equal("", ClassPub.BarraNavigazione.BarraStato_TxtInfo_KeyPress("2+3", main))
        End Using
    End Sub

End Class
