' Partial MDIForm1 code that starts the main window and creates or loads projects. The Load
' handler applies settings from config.cnf, the registry, license checks and the first
' command-line argument. Nuovo, Assegnanuovo, OpenSond and Creazione_Progetto_Guidato fill the
' shared globals (Project, SoilData, FoundationAnalysis.LayerCount, Profile) and DrawingForm then
' draws from them. Mnu_applica_sistema_fondazione and MostraStratigrafia place one label per soil
' layer by walking down from the profile top. Most of these paths call CoordinateDisegno before
' Maxmin, and the resulting extents feed the zoom.
Imports System.IO
Imports System.Math
Imports VectorDraw.Serialize
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.Constants
Imports V6 = VectorDraw.Professional.ActionUtilities.ActionTool
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Render
Imports VectorDraw.Professional.ActionUtilities
Imports VectorDraw.Actions
Imports VectorDraw.Professional.vdCollections
Imports VectorDraw.Professional.Utilities
Imports Dormeto
Imports Dormeto.Translation

Imports C1.Win.Ribbon
Imports C1.Win.Command
Imports Dormeto.Kml.Base
Imports TXTextControl
Imports System.Xml.XPath
Imports Dormeto.Kml.Kmz
Imports Dormeto.LTLogin
Imports System.Net.Http
Imports System.Threading

Partial Public Class MDIForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the eight option check boxes into the global Use flags, reversing the assignment made
    ''' in the Load handler, so the flags match what the user ticked.
    ''' </summary>
    Public Sub MetodiCalColoSalva()
        UseSlopeFlag = CheckBox01.Checked
        UseSurcharge = CheckBox02.Checked
        UseWaterTable = CheckBox03.Checked
        UseSeepage = CheckBox04.Checked
        UseInclination = CheckBox05.Checked
        UseShapeFactors = CheckBox1.Checked
        UseSoilLayers = CheckBox2.Checked
        UseDepthFactors = CheckBox3.Checked
    End Sub

    ''' <summary>
    ''' Order matters in this handler: config.cnf must be read before the ribbon controls that show
    ''' its settings, and DrawingForm is shown and Init runs before the materials database is loaded
    ''' and LoadDatiControl is called.
    ''' </summary>
    Private Sub MDIForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The empty Catch means a missing or unreadable icon never stops startup; the form simply
        ' keeps its default icon.
        Try
            'Set the Form Icon
            Dim strIconPath As String = System.IO.Path.Combine(Application.StartupPath, "loadcap.ico")

            If System.IO.File.Exists(strIconPath) Then
                Me.Icon = New System.Drawing.Icon(strIconPath)
            End If
        Catch
        End Try
        ' CALCOLO CARICO LIMITE
        ResistanceCactorTableInizialized()


        Me.Button282.Visible = False

        Me.RibbonButtonLicense2.Visible = False

        ' ReDim to zero leaves one-element arrays, so Layers and LoadCases are not Nothing before
        ' any project is loaded.
        ReDim ProjectState.Layers(0)
        ReDim LoadCases(0)
        DisplayFlags.ShowUnitWeight = True
        DisplayFlags.ShowSaturatedUnitWeight = True
        DisplayFlags.ShowFrictionAngle = True
        DisplayFlags.LegendVerticalPosition = 1
        DisplayFlags.LegendHorizontalPosition = 1
        Me.Button312.Visible = False
        Factors.Inizialized()
        Me.RibbonToggleButtonCalc2.Enabled = False

        ' Every flag except UseShapeFactors is forced True here; UseShapeFactors keeps its current
        ' value, which CheckBox1 then displays.
        UseSlopeFlag = True
        UseSurcharge = True
        UseWaterTable = True
        UseSeepage = True
        UseInclination = True
        UseDepthFactors = True

        UseSoilLayers = True

        CheckBox01.Checked = UseSlopeFlag
        CheckBox02.Checked = UseSurcharge
        CheckBox03.Checked = UseWaterTable
        CheckBox04.Checked = UseSeepage
        CheckBox05.Checked = UseInclination
        CheckBox1.Checked = UseShapeFactors
        CheckBox2.Checked = UseSoilLayers
        CheckBox3.Checked = UseDepthFactors


        RibbonButtonSupport2.Visible = False
        ' Makes the executable's folder the current directory, so relative file paths used later
        ' resolve there.
        ChDir(My.Application.Info.DirectoryPath)
        Button252.Visible = False

        Separator20.Visible = False
        Button07.Visible = False

        Me.DockingTabMain2.Dock = DockStyle.Top
        Me.DockingTabMain2.TabPages.Clear()
        Me.DockingTabMain2.Visible = False
        Profile.Initialize()

        ' This default path marks a project that has never been named; Nuovo compares ActiveFile
        ' against it to choose between Salva_Nome and Scrive_Dati.
        ActiveFile = My.Application.Info.DirectoryPath & "\default.mucv6"

        ' Fills ConfigFile.Settings, which the next lines read; Nuovo loads config.dft through the
        ' same routine instead.
        Apri_config(My.Application.Info.DirectoryPath & "\config.cnf")
        RibbonCheckBoxSeismic2.Checked = ConfigFile.Settings.IsDrained
        RibbonCheckBoxWind2.Checked = ConfigFile.Settings.ShowDimensions
        ' Numeric settings map to checked or pressed when they are non-zero.
        RibbonCheckBoxSnow2.Checked = ConfigFile.Settings.MaterialA <> 0
        RibbonToggleButtonToolbar2.Pressed = ConfigFile.Settings.MaterialB <> 0
        TextBox01.Text = ConfigFile.Settings.WidthStep
        TextBox02.Text = ConfigFile.Settings.Thickness
        RibbonReportSet()

        AssegnaMapColor()

        AddRibbonHandler(Me.MainRibbon, AddressOf CommandBars_Excute)
        ' The status bar's Report pane runs the report command, as the ribbon's Report item does.
        AddHandler RibbonButtonPrintPreview2.Click, AddressOf CommandBars_Excute


        ' _currentFile holds the current language name here, not a file path.
        _currentFile = ClassTranslate.Translate.CurrentLanguage
        Button222.Text = "Language: " & _currentFile

        'Unità di misura generale
        UserUnit = CInt(GetSetting(ClassPub.Aggiornamenti.KeyReg, "Settings", "unitutente", "1"))
        ' Only the three known unit values set a caption; any other registry value leaves
        ' Button282's text unchanged. A missing key defaults to "1".
        If UserUnit = UnitUserE.S_IMPERIALE Then
            Button282.Text = "Imperial or sincere units"
        ElseIf UserUnit = UnitUserE.SiUnits Then
            Button282.Text = "S.I. units"
        ElseIf UserUnit = UnitUserE.S_TECNICO Then
            Button282.Text = "Technical units"
        End If
        '
        My.Forms.DrawingForm.Show()
        Init(False)
        'Load Database of Materials
        LoadDataBaseMateriali()
        My.Forms.DrawingForm.LoadDatiControl()

        ' Add Event Handler
        AddHandler Button302.Click, AddressOf StatusBar_PaneClick
        AddHandler Button312.Click, AddressOf StatusBar_PaneClick
        AddHandler Button292.Click, AddressOf StatusBar_PaneClick
        AddHandler TextBox3.KeyPress, AddressOf TXTINFO_KeyPress
        ' Title Application 
        Me.Text = ActiveFile
        My.Forms.FormSplsh.Close()

        ' Versione programma
        Me.Button302.Text = (Application.ProductName & " VERSION " & Application.ProductVersion.Split("+"c)(0) & " VERSION " & ClassRegistrazione.LicenzaGPA_WP.Email).ToUpper
        Me.Button292.Text = ClassTranslate.Translate.CurrentLanguage.ToUpper
        ' A missing Nuovo_User key defaults to 1, so a fresh install reports NEW USER.
        Dim nuovouser As Integer = CInt(GetSetting(ClassPub.Aggiornamenti.KeyReg, "Settings", "Nuovo_User", CStr(1)))
        If nuovouser = 1 Then
            PaneHelpButton2.Text = "NEW USER"
        Else
            PaneHelpButton2.Text = "OLD USER"
        End If
        ' End Versione Programa

        'RECENT DOCUMENT MENU
        RecentDocument.InitializeRecentDocumentList(Me.MainRibbon.ApplicationMenu.RightPaneItems, New RecentDocument.LoadDocumentDelegate(AddressOf OpenRecent), ClassPub.Aggiornamenti.KeyReg, ClassPub.Aggiornamenti.KeySectionSettings)


        ' Only the first argument is used. A .lcp file opens directly, a .dormeto file is handed
        ' to the launcher in the parent folder, and other files are ignored.
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim percorso As String = My.Application.CommandLineArgs(0)
            If IO.File.Exists(percorso) Then
                Dim estensione As String = System.IO.Path.GetExtension(percorso).ToLower
                If estensione = ".lcp" Then
                    ' OpenRecent runs before the form is translated, so any captions it sets are
                    ' translated as well.
                    OpenRecent(percorso, False)
                ElseIf estensione = ".dormeto" Then
                    Process.Start(New ProcessStartInfo() With {.FileName = Application.StartupPath & "\..\dormetoLauncher.exe", .Arguments = """" & percorso & """", .WindowStyle = ProcessWindowStyle.Normal})
                End If
            End If
        End If

        ' Tab captions are upper-cased after translation, so the translated text is what ends up
        ' in capitals.
        Dormeto.Translation.ClassTranslate.Translate.translateForm(DirectCast(Me, Form))
        For Each itm As RibbonTab In MainRibbon.Tabs
            itm.Text = itm.Text.ToUpper
        Next
        Me.AppMenu.Text = LookupTranslation(1143, "FILE")
        'License Time Validity Control
        Dim AzzeraTempi As Short
        Dim AttivaSW As Boolean
        Dim SW As Boolean

        ' CheckUpdateUserCor returns its results through the ByRef variables; an AzzeraTempi of 0
        ' opens the activation window.
        ClassRegistrazione.LicenzaGPA_WP.CheckUpdateUserCor("", AzzeraTempi, AttivaSW, SW)
        If AzzeraTempi = 0 Then
            ClassRegistrazione.MostraFinestraAttivazioneGPA_WP(ClassTranslate.Translate.CurrentLanguage)
        End If


        ' In demo mode a one-second timer drives TimerDemo_Tick. Attaching the handler after Start
        ' still catches the first tick, because a Windows Forms timer ticks only through the
        ' message loop, after this handler returns.
        If ClassRegistrazione.DEMO Then
            _demoTimer.Interval = 1000
            _demoTimer.Start()
            AddHandler _demoTimer.Tick, AddressOf TimerDemo_Tick
        Else
            _demoTimer.Enabled = False
        End If
        Button242.Enabled = True

        ' The update checker receives the status bar buttons and this form so it can report back
        ' through them.
        ClassPub.Aggiornamenti.Start(Me.Button302, Me.Button312, Me.Button242, ClassTranslate.Translate.CurrentLanguage, Me)
        SetPrinter()
    End Sub

    Private Sub PaneInformazioniVersioneWarning_MouseEnter(sender As Object, e As EventArgs) Handles Button312.MouseEnter
    End Sub

    Sub Statocontrolli()

    End Sub

    ''' <summary>
    ''' IsSeismic True here means a project is loaded (Assegnanuovo sets it), so the user is asked
    ''' to save first. _initialized is cleared so that the reset block below runs, and Cancel sets
    ''' it back to True to skip the reset. When IsSeismic is already False, the reset runs only if
    ''' _initialized was already False.
    ''' </summary>
    Sub Nuovo()


        Dim Risp As Integer
        If IsSeismic = True Then

            Dim titolo As String = My.Application.Info.Title

            Risp = MessageBox.Show(LookupTranslation(483, "Save the current project?") & vbCrLf & ActiveFile, titolo, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            _initialized = False

            Select Case Risp
                Case DialogResult.Yes
                    ' A project still at the default path has no name yet, so it goes through
                    ' Salva_Nome instead of being written over the default file.
                    If ActiveFile = My.Application.Info.DirectoryPath & "\default.mucv6" Then

                        Salva_Nome()
                    Else
                        Call Scrive_Dati(ActiveFile)
                    End If
                Case DialogResult.Cancel
                    _initialized = True
                ' Answering No discards the project and points ActiveFile back at the default
                ' path.
                Case Else
                    IsSeismic = False
                    ActiveFile = My.Application.Info.DirectoryPath & "\default.mucv6"
            End Select

        Else
            IsSeismic = False
            ActiveFile = My.Application.Info.DirectoryPath & "\default.mucv6"
        End If


        ' The reset loads default settings from config.dft, reinitialises DrawingForm's matrices,
        ' clears the drawing and calls Init(True).
        If _initialized = False Then

            Apri_config(My.Application.Info.DirectoryPath & "\config.dft")
            My.Forms.DrawingForm.InizializzaMatrici()
            My.Forms.DrawingForm.Engine.dwCLS()


            Show()

            Init(True)

        End If

        Me.Show()

    End Sub

    Sub Mnu_SistemaFonfazione()

        ' The temporary copy is written before the dialog opens, and the foundation is reapplied
        ' after the dialog closes whatever the dialog result.
        Put_FileTemp((File1))

        ' Foundation typology 5 uses its own input form; every other typology uses GeometryForm.
        If Project.FoundationTypology = 5 Then
            My.Forms.FRM_RILEVATO.ShowDialog()
        Else
            My.Forms.GeometryForm.ShowDialog()
        End If

        Mnu_applica_sistema_fondazione()
        Updatecontrol(Me.MainRibbon)

    End Sub

    Sub Mnu_applica_sistema_fondazione()

        ' With Resume Next at ERR1, an error shows its message and execution continues with the
        ' statement after the failing one, so the rest of the redraw still runs.
        On Error GoTo ERR1
        Dim j As Short

        ' The current zoom is kept in PreviousZoom before ZoomLevel is reset for the new extents.
        PreviousZoom = ZoomLevel
        ZoomLevel = 0

        CoordinateDisegno(Profile.bwl, Profile.YCoordinates, Profile.PointCount)
        Maxmin(Profile.bwl, Profile.YCoordinates, Profile.PointCount, ProjectState.MaxX, ProjectState.MaxY, ProjectState.MinX, ProjectState.MinY)


        My.Forms.DrawingForm.RipristinaPostesto()
        '
        Dim Z0 As Single
        ' Labels go at the middle of each layer, starting from Profile.YCoordinates(2) and working
        ' down. For example, a top of 0 and thicknesses of 2, 2 and 2 give Y values of -1, -3 and
        ' -5. X is the last profile point.
        Z0 = Profile.YCoordinates(2)
        ' Indexes 1 to LayerCount are filled; index 0 of PointCoords is never set.
        ReDim PointCoords(FoundationAnalysis.LayerCount)

        For j = 1 To FoundationAnalysis.LayerCount
            Z0 = Z0 - SoilData.Layer(j).Thickness
            PointCoords(j).X = Profile.bwl(Profile.PointCount)
            PointCoords(j).Y = Z0 + SoilData.Layer(j).Thickness * 0.5
        Next j

        My.Forms.DrawingForm.Canvas_Paint_Refresh()
        ' Zooms to the drawing extents only after the repaint.
        My.Forms.DrawingForm.Engine.Zoom("EXTENTS", 0.0#, 0, 0, 0)


        Exit Sub

ERR1:
        MessageBox.Show(Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Resume Next

    End Sub


    Sub MostraStratigrafia()
        ' GroundType 2 opens StratumForm. Any value other than 1 or 2 is reset to 1 and opens
        ' StratigraphyForm.
        If Project.GroundType = 1 Then
            My.Forms.StratigraphyForm.ShowDialog()
        ElseIf Project.GroundType = 2 Then
            My.Forms.StratumForm.ShowDialog()
            ' Disposing the default instance makes My.Forms create a fresh StratumForm on the next
            ' call.
            My.Forms.StratumForm.Dispose()
        Else
            Project.GroundType = 1
            My.Forms.StratigraphyForm.ShowDialog()
        End If

        Updatecontrol(Me.MainRibbon)

        ' These four flags are cleared each time the stratigraphy has been edited.
        UseGroundwater = False
        UseSeismicLoad = False
        UseCohesion = False
        UseFriction = False

        Dim i As Integer
        CoordinateDisegno(Profile.bwl, Profile.YCoordinates, Profile.PointCount)
        ' Uses the same mid-layer label placement as Mnu_applica_sistema_fondazione.
        Dim z0 = Profile.YCoordinates(2)
        ReDim PointCoords(FoundationAnalysis.LayerCount)
        For i = 1 To FoundationAnalysis.LayerCount
            z0 -= SoilData.Layer(i).Thickness
            PointCoords(i).X = Profile.bwl(Profile.PointCount)
            PointCoords(i).Y = z0 + SoilData.Layer(i).Thickness * 0.5
        Next i
        My.Forms.DrawingForm.Canvas_Paint_Refresh()
        Put_FileTemp(File1)
        My.Forms.DrawingForm.mnu_zoom_tutto_click()
    End Sub

    Function Esci_p() As Object

        ' Closing the form triggers the normal close events; the function always returns Nothing.
        Me.Close()
        Return Nothing
    End Function

    'Progetta in modo Guidato
    Sub Creazione_Progetto_Guidato()


        ' Guided creation starts from the defaults in Assegnanuovo, then computes extents, centres
        ' the zoom, runs Init(True) and writes the temporary file.
        My.Forms.DrawingForm.InizializzaMatrici()
        Assegnanuovo()
        Me.Show()


        CoordinateDisegno(Profile.bwl, Profile.YCoordinates, Profile.PointCount)
        ZoomLevel = 0
        Maxmin(Profile.bwl, Profile.YCoordinates, Profile.PointCount, ProjectState.MaxX, ProjectState.MaxY, ProjectState.MinX, ProjectState.MinY)
        My.Forms.DrawingForm.CentraZoom(Nothing, ProjectState.MaxX, ProjectState.MinX, ProjectState.MaxY, ProjectState.MinY, ZoomLevel)
        ' PreviousZoom records ZoomLevel as it stands after CentraZoom.
        PreviousZoom = ZoomLevel


        Init(True)
        Put_FileTemp(File1)


    End Sub

    'Apre file *.SND e riempie le matrici globali 
    Sub OpenSond(ByRef File As String)

        ' Each line is split on "|", and "[lf]" markers are removed from every field. Field 0 is
        ' the record type: "404" sets the water depth from field 1, "510" appends a layer with its
        ' thickness in field 1 and its name in field 2, and all other types are ignored. On Error
        ' Resume Next silently skips any line that fails.
        Dim num As Short
        Dim i As Short
        Dim Testolinea As String
        Dim linea As Object

        Dim Tip As Object

        On Error Resume Next
        If Not System.IO.File.Exists(File) Then
            MessageBox.Show("Error open file " & File, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        num = FreeFile()
        Dim testo As String = "[lf]"
        Dim testo1 As String = ""

        ' Defaults are loaded first, so values that the file does not set keep their Assegnanuovo
        ' values. The layer count then restarts at zero so that records append from index 1.
        Assegnanuovo()
        FoundationAnalysis.LayerCount = 0
        FileOpen(num, File, OpenMode.Input)

        Do While Not EOF(num)

            Testolinea = LineInput(num)
            linea = Split(Testolinea, "|")
            For i = 0 To UBound(linea)

                linea(i) = Replace(linea(i), testo, testo1)

            Next i

            Tip = linea(0)

            Select Case Tip

                Case "404"

                    SoilData.FoundationLayer.WaterDepth = linea(1)

                Case "510"

                    FoundationAnalysis.LayerCount = FoundationAnalysis.LayerCount + 1
                    ' Each "510" record grows the array by one; two records leave LayerCount 2 and
                    ' Layer indexes 0 to 2. A file with no "510" records keeps the three default
                    ' layers while LayerCount stays 0.
                    ReDim Preserve SoilData.Layer(FoundationAnalysis.LayerCount)
                    SoilData.Layer(FoundationAnalysis.LayerCount).FormationName = (linea(2)) 'Nome Della Formazione

                    ' Val reads the leading number using "." as the decimal separator whatever the
                    ' culture: "2.5" gives 2.5, and text with no leading digits gives 0.
                    SoilData.Layer(FoundationAnalysis.LayerCount).Thickness = Val(Replace(linea(1), "|", ";"))
            End Select

        Loop
        FileClose(num)

        CoordinateDisegno(Profile.bwl, Profile.YCoordinates, Profile.PointCount)

        ZoomLevel = 0
        Maxmin(Profile.bwl, Profile.YCoordinates, Profile.PointCount, ProjectState.MaxX, ProjectState.MaxY, ProjectState.MinX, ProjectState.MinY)
        Me.Show()


        ' Centres the view on the extents that Maxmin has just computed.
        My.Forms.DrawingForm.CentraZoom(Nothing, ProjectState.MaxX, ProjectState.MinX, ProjectState.MaxY, ProjectState.MinY, ZoomLevel)
        PreviousZoom = ZoomLevel


    End Sub

    ''' <summary>
    ''' Positions of the time-displacement diagram (0) and of the displacement comparison (1);
    ''' Assegnanuovo resets them.
    ''' </summary>
    Private DisplacementPositions(1) As System.Drawing.Point

    ''' <summary>
    ''' Fills every global with the default project and clears the drawing. IsSeismic is set True,
    ''' which Nuovo later reads as a loaded project.
    ''' </summary>
    Sub Assegnanuovo()

        My.Forms.DrawingForm.Engine.dwCLS()

        IsSeismic = True
        SoilData.FoundationLayer.WaterDepth = 0

        FoundationAnalysis.LayerCount = 3
        ' LayerCount 3 gives indexes 0 to 3; only 1 to 3 receive the default values.
        ReDim SoilData.Layer(FoundationAnalysis.LayerCount)

        BaseLength = 9806.65
        ConsolidationGrade = 2

        With State
            .GeometryAlt.Ratio = 196.133
            .GeometryAlt.Length = 60
            .Geometry.Ratio = 235.3596
            .Geometry.Length = 50
            .Geometry.Offset = 0
            .bvo = 196.133
            .bvp = 20
            .bvq = 30
        End With

        With Project
            .SettlementTime = 10
            .CalcMethod = 1
            .ProjectName = "formation"
            .GroundType = 1
            .bxn = 1
            .FoundationTypology = 1
            .EmbedmentType = 1
            .EmbedmentHeight = 1
            .DrainageType = 1
            .FoundationColor = 8454016
            .FoundationKind = 0
            .BaseHeight = 0.3
            .UpperHeight = 0.3
            .B = 1
            .SetbackLeft = 0.4
            .SetbackRight = 0.4
            .Roughness = 3
            .l = 1
            .D = 0.7
            .GroundInclination = 0
            .BaseInclination = 0
            .StressMethod = 1
        End With


        With Eccentricity
            .CohesionValue = 0
            .ShearStrength = 600
            .EccentricityValue = 0
        End With

        With SoilData.Layer(1)
            .CompressibilityMode = 2
            .FrictionAngle = 25
            .Thickness = 2
            .UndrainedCohesion = 25
            .UnitWeight = 17.5
            .SaturatedUnitWeight = 19
            .ElasticModulus = 29700
            .WaterDepth = 0
            .OedometricModulus = 29700
            .PoissonRatio = 0.45
            .LayerColor = 10941172
            .ConsolidationCoefficient = 0.5
        End With

        ' Layers 2 and 3 are assigned from layer 1 and then given their own colours.
        SoilData.Layer(2) = SoilData.Layer(1)
        SoilData.Layer(3) = SoilData.Layer(1)

        SoilData.Layer(2).LayerColor = 10905060
        SoilData.Layer(3).LayerColor = 10905181

        With SoilData.FoundationLayer
            .PoissonRatio = 0.3
            .Thickness = 20
        End With

        With GeneralParams
            .DepthMin = 0.5
            .DepthMax = 6
            .DepthStep = 0.25
            .WidthMin = 0.5
            .WidthMax = 6
            .WidthStep = 0.25
            .FoundationPercent = 50
            ' These values derive from Project, so the Project block must come first. With B = 1
            ' and D = 0.7, LateralMargin is 1, Steps is 2.8, and Ratio and Damping are 0.1; Ratio
            ' never drops below 0.1.
            .LateralMargin = Project.B
            .Steps = Project.D * 4
            .Ratio = Project.B * 0.1
            If .Ratio < 0.1 Then .Ratio = 0.1
            .Damping = .Ratio
        End With


        With Limits
            .ScaleStart = GeneralParams.WidthMin
            .ScaleEnd = GeneralParams.WidthMax * 2
            ' With the defaults, ScaleStart is 0.5 and ScaleEnd is 12, so ScaleStep is (12 - 0.5)
            ' / 4 = 2.875.
            .ScaleStep = (Limits.ScaleEnd - Limits.ScaleStart) / 4
        End With

        With SoilMaterials
            .LabelStyle.FontHeight = 0.11
            .LabelStyle.FontName = "time"
            .Tertiary.FontHeight = 0.11
            .Tertiary.FontName = "time"
            .DimensionStyle.FontHeight = 0.11
            .DimensionStyle.FontName = "time"
        End With

        'AZZERO POSIZIONE DIAGRAMMA TEMPO SPOSTAMENTI E CONFRONTO SPOSTAMENTI

        Array.Clear(DisplacementPositions, 0, DisplacementPositions.Length)

        ' Stratigraphy 1 gets an array with the same upper bound as Layer, and Array.Copy fills it
        ' with all of Layer's elements, index 0 included. It is then made the current
        ' stratigraphy.
        ReDim SoilData.Stratigraphies(1)
        ReDim SoilData.Stratigraphies(1).Layers(SoilData.Layer.GetUpperBound(0))
        Array.Copy(SoilData.Layer, SoilData.Stratigraphies(1).Layers, SoilData.Layer.Length)
        SoilData.CurrentIndex = 1
        Updatecontrol(Me.MainRibbon)

    End Sub

    Sub Localizzazione()
        Dim user_abilitato_aggiorna As Boolean
        user_abilitato_aggiorna = ClassRegistrazione.LicenzaGPA_WP.UserCanUpdate
        ' Latitude and longitude both at zero count as unset, so the general data form opens for
        ' input instead of the map.
        If SeismicParameters.WorkingRecord.Latitude = 0.0 And SeismicParameters.WorkingRecord.Longitude = 0.0 Then
            My.Forms.GeneralDataForm.Show()
        Else
            ' In the trial version nothing happens; users without update rights get string
            ' resource 66 as a message instead.
            If Not ClassRegistrazione.VersioneDiprovaGPA_WP("") Then
                If user_abilitato_aggiorna Then
                    Dim modo As Integer = 100
                    Dim URL As String
                    ' Commas are replaced so the coordinates always use "." as the decimal
                    ' separator in the query, for example "43,5" becomes "43.5".
                    URL = Replace(SeismicParameters.WorkingRecord.Latitude, ",", ".") & ";" & Replace(SeismicParameters.WorkingRecord.Longitude, ",", ".")
                    If Len(URL) < 2 Then
                        URL = "43.322;11.330"
                    End If
                    URL = URL & "&zoom=" & modo & "&init=local"

                    Dim url2 As String = "http://www.maps.example/localizzazione.aspx?loc=" & URL

                    ' UseShellExecute opens the address with the system's default handler.
                    Process.Start(New ProcessStartInfo(url2) With {.UseShellExecute = True})


                Else
                    MessageBox.Show(ClassRegistrazione.LicenzaGPA_WP.GetStringResource(66), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If


    End Sub

End Class
