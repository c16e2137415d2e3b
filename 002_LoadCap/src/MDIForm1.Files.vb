' Handles the main window's project-file work: building a new project through a chain of modal
' forms, opening, reopening and saving project files, loading a per-language materials database,
' and enabling ribbon commands to match the loaded data. The open paths all follow one order: read
' the file with ProjectState.Legge_Dati, reload hatch patterns for layer textures, recompute
' drawing coordinates and extents, then refresh the file list, canvas controls and ribbon.
' ProjectState.IsSeismic is checked before opening and closing; when set, the user is asked
' whether to save, and it is cleared afterwards. The class also tabs MDI children in
' DockingTabMain2, answers status-bar panes and runs a timer that fades and then closes the form.
Imports System.Drawing.Printing
Imports System.IO
Imports C1.Win.Command
Imports C1.Win.Ribbon
Imports Dormeto.Translation
Imports Dormeto.Updater

Partial Public Class MDIForm1
    Inherits Form

    ''' <summary>
    ''' Milliseconds accumulated from _demoTimer ticks; it drives both the opacity fade and the
    ''' 20-second close in TimerDemo_Tick.
    ''' </summary>
    Private _elapsedMs As Integer

    ''' <summary>
    ''' Asks a yes/no question and then shows one of two information messages, chosen by the answer;
    ''' no project state changes.
    ''' </summary>
    Public Sub MostraMessaggioGuida()
        Dim MSG As String = StringTable.GetString(82606)
        Dim Titolo As String = StringTable.GetString(82867)
        If MessageBox.Show(MSG, Titolo, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            MessageBox.Show(StringTable.GetString(82851), StringTable.GetString(81994), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(StringTable.GetString(82035), StringTable.GetString(81994), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Walks a new project through general data, geometry and, optionally, stratigraphy. The
    ''' defaults below are applied after GeneralDataForm closes and before GeometryForm opens, so
    ''' the geometry form shows them.
    ''' </summary>
    Public Sub TemplateNuovo()
        My.Forms.GeneralDataForm.ShowDialog()
        ' Both tests are always evaluated (And does not short-circuit), and defaults are applied
        ' only when both Project.B and Project.l are zero or negative; if either one was entered,
        ' nothing is overwritten.
        If FoundationAnalysis.Project.B <= 0 And FoundationAnalysis.Project.l <= 0 Then
            FoundationAnalysis.Project.l = 6
            FoundationAnalysis.Project.B = 0.7
            FoundationAnalysis.Project.D = 1
            FoundationAnalysis.Project.BaseHeight = 0.15
            FoundationAnalysis.Project.UpperHeight = 0.15
            FoundationAnalysis.Project.SetbackLeft = 0.4
            FoundationAnalysis.Project.SetbackRight = 0.4
            ' Derived from the setbacks just set: 0.4 + 0.4 + 0.1 = 0.9.
            FoundationAnalysis.Project.Roughness = FoundationAnalysis.Project.SetbackLeft + FoundationAnalysis.Project.SetbackRight + 0.1
            FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = 3
            FoundationAnalysis.SlopeGeometry.SlopeLengthRight = 3

        End If
        My.Forms.GeometryForm.ShowDialog()
        ' Stratigraphy is offered only while the project has no layers yet.
        If FoundationAnalysis.LayerCount = 0 Then
            Dim msgBSpess As String = StringTable.GetString(81934) & Chr(232) & StringTable.GetString(81969)
            If MessageBox.Show(HelpModule.LookupTranslation(1017, msgBSpess), StringTable.GetString(82122), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' GroundType is set to 1 before the stratigraphy form, so the Updatecontrol call
                ' after it enables the ground-type-1 ribbon group and disables the ground-type-2
                ' group.
                FoundationAnalysis.Project.GroundType = 1
                My.Forms.StratigraphyForm.ShowDialog()
                Call Updatecontrol(Me.MainRibbon)
                FoundationAnalysis.UseGroundwater = False
                FoundationAnalysis.UseSeismicLoad = False
                FoundationAnalysis.UseCohesion = False
                FoundationAnalysis.UseFriction = False
                ' CoordinateDisegno fills bwl, YCoordinates and PointCount, which must be current
                ' before YCoordinates(2) is read below.
                Call FoundationAnalysis.CoordinateDisegno(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount)
                ' Places one label point per layer at mid-thickness, walking down from
                ' YCoordinates(2), with X at the last profile point. Example: zp = 0 and
                ' thicknesses 2 and 3 give Y = -1 for layer 1 (zp becomes -2) and Y = -3.5 for
                ' layer 2 (zp becomes -5). Element 0 of PointCoords is left unused.
                Dim zp As Single = FoundationAnalysis.Profile.YCoordinates(2)
                ReDim ProjectState.PointCoords(FoundationAnalysis.LayerCount)
                For i = 1 To FoundationAnalysis.LayerCount
                    zp -= SoilData.Layer(i).Thickness
                    ProjectState.PointCoords(i).X = FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount)
                    ProjectState.PointCoords(i).Y = zp + (SoilData.Layer(i).Thickness * 0.5)
                Next
                ' The canvas is redrawn before the zoom so the zoom works on the new layers.
                Call My.Forms.DrawingForm.Canvas_Paint_Refresh()
                My.Forms.DrawingForm.Engine.Zoom(StringTable.GetString(82162), 0, 0, 0, 0)
            End If

        End If


    End Sub
    ''' <summary>
    ''' On Error Resume Next lets one failing Close leave the remaining forms to be closed.
    ''' </summary>
    Public Sub Chiudi_Finestre()
        On Error Resume Next
        My.Forms.PostSeismicSettlementForm.Close()
        My.Forms.LiquefactionForm.Close()
        My.Forms.ReportQamForm.Close()

        ' MdiChildren returns an array, so closing forms during the loop does not disturb the
        ' iteration; the child whose upper-cased Name equals the fixed string is kept open.
        For Each frm As Form In Me.MdiChildren
            If frm.Name.ToUpper <> StringTable.GetString(82160) Then frm.Close()
        Next frm
    End Sub
    ''' <summary>
    ''' Starts an executable from the application folder, passing the current language code in lower
    ''' case as its only argument, or warns when the file is missing.
    ''' </summary>
    Public Sub Modulorilevati()
        Dim exeFileName As String = My.Application.Info.DirectoryPath & StringTable.GetString(82172)
        If File.Exists(exeFileName) Then
            Dim pr As New ProcessStartInfo With {
                    .FileName = exeFileName,
                    .Arguments = ClassTranslate.Translate().CurrentLanguage.ToLower(),
                    .WindowStyle = ProcessWindowStyle.Normal
                }
            Process.Start(pr)
        Else

            Call MessageBox.Show(StringTable.GetString(82073), StringTable.GetString(82189), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If
    End Sub
    ''' <summary>
    ''' Returns True only when an existing file was picked and read through the first filter. Cancel
    ''' at the save prompt and the second-filter branch jump to 1010, skipping the ribbon and pane
    ''' refresh and returning False.
    ''' </summary>
    Public Function Apri(ByRef Cartellaprincipale As Boolean) As Boolean
        Dim appo1 As String
        Dim AppoDir As String
        Dim cd As OpenFileDialog
        Dim irs As Integer


        If ProjectState.IsSeismic Then
            appo1 = My.Application.Info.Title
            ' Yes saves through Salva_Nome, No discards and Cancel aborts; Yes and No both clear
            ' the flag so the file dialog below can run.
            Select Case MessageBox.Show(HelpModule.LookupTranslation(483, StringTable.GetString(82229)) & StringTable.GetString(82216) & ProjectState.ActiveFile & StringTable.GetString(82222), appo1, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Cancel
                    GoTo 1010
                Case DialogResult.Yes
                    Call Salva_Nome()
                    ProjectState.IsSeismic = False
                Case Else
                    ProjectState.IsSeismic = False
            End Select

        End If

        If ProjectState.IsSeismic = False Then
            cd = New OpenFileDialog()
            If Cartellaprincipale Then cd.InitialDirectory = My.Application.Info.DirectoryPath
            cd.Filter = StringTable.GetString(82220) & My.Application.Info.Title & StringTable.GetString(82389)
            cd.FileName = ""
            cd.Title = Replace(HelpModule.LookupTranslation(156, StringTable.GetString(82431)), StringTable.GetString(82402), "")
            ' With validation off, a typed name that does not exist still closes the dialog; the
            ' File.Exists tests below decide the outcome, and a cancelled dialog leaves the empty
            ' FileName, which matches neither branch.
            cd.ValidateNames = False
            cd.CheckFileExists = False
            cd.CheckPathExists = False
            cd.ShowDialog()

            ' Files chosen through the second filter are handed to another executable as its
            ' argument and are not loaded here.
            If cd.FilterIndex = 2 AndAlso IO.File.Exists(cd.FileName) Then
                Dim pr As New ProcessStartInfo With {
                    .FileName = System.Windows.Forms.Application.StartupPath & StringTable.GetString(82400),
                    .Arguments = cd.FileName,
                    .WindowStyle = ProcessWindowStyle.Normal
                }
                Process.Start(pr)
                GoTo 1010
            ElseIf IO.File.Exists(cd.FileName) Then
                ProjectState.ActiveFile = cd.FileName
                Apri = True
                ' Reinforcement data is reset before reading, so values from the previous project
                ' cannot survive into the new one; dia becomes a 1-by-6 array.
                ReinforcementModule.CurrentData.dhn = 0
                ReinforcementModule.CurrentData.dia = New Single(0, 5) {}
                Call ProjectState.Legge_Dati(ProjectState.ActiveFile)
                ' Element 0 of Layers is skipped. For each texture file that exists with the given
                ' extension, that text is replaced in the path and the resulting file is loaded
                ' into the canvas hatch patterns.
                irs = SoilData.Stratigraphies(1).Layers.GetUpperBound(0)
                For i As Integer = 1 To irs
                    AppoDir = SoilData.Stratigraphies(1).Layers(i).TexturePath
                    If IO.File.Exists(AppoDir) Then
                        If Path.GetExtension(AppoDir) = StringTable.GetString(82306) Then
                            AppoDir = AppoDir.Replace(StringTable.GetString(82306), StringTable.GetString(82309))
                            My.Forms.DrawingForm.DrawingCanvas.ActiveDocument.HatchPatterns.Load(AppoDir, True)
                        End If
                    End If
                Next
                Call Show()
            End If
            cd = Nothing
        End If

        ' Runs both after a successful load and when the chosen name did not exist.
        Call Updatecontrol(MainRibbon)
        My.Forms.DrawingForm.Mostra_Pane(588)
1010:
    End Function
    Public Sub MDIForm1_Caption()
        Me.Text = ProjectState.ActiveFile

    End Sub
    ''' <summary>
    ''' Shows the project file dialog and returns the chosen name, or an empty string when the
    ''' dialog is not confirmed. Under On Error Resume Next, Err.Raise(32755) works as a signal:
    ''' Err.Number then stays 32755 and selects the empty result, and FilterIndex is left unchanged.
    ''' </summary>
    Public Function GetFileName(cd As FileDialog, ByRef FileName As Object, ByRef FilterIndex As Short) As String
        On Error Resume Next
        cd.Filter = StringTable.GetString(82312) & My.Application.Info.Title & StringTable.GetString(82354)
        cd.FileName = FileName
        cd.Title = HelpModule.LookupTranslation(484, "")
        If cd.ShowDialog() <> DialogResult.OK Then Err.Raise(32755)
        If Err.Number <> 32755 Then
            GetFileName = cd.FileName
            FilterIndex = cd.FilterIndex
        Else
            GetFileName = ""
        End If

    End Function
    ''' <summary>
    ''' Filter 1 writes the project, makes the new name the active file and updates the caption;
    ''' filter 2 exports through DrawingForm.Salva_File_Gfas and leaves ActiveFile unchanged. Errors
    ''' from either write are shown in a message box.
    ''' </summary>
    Public Sub Salva_Nome()
        Dim Appo As String
        Dim cd As SaveFileDialog
        On Error GoTo err_Salva_Nome
        cd = New SaveFileDialog()
        Dim FilterIndex As Short
        Appo = GetFileName(cd, ProjectState.ActiveFile, FilterIndex)
        ' Cleared before writing, so it stays False only when a save completes.
        _initialized = False
        If Appo <> "" Then
            If FilterIndex = 1 Then
                ProjectState.Scrive_Dati(Appo)
                ProjectState.ActiveFile = Appo
                Call MDIForm1_Caption()
            ElseIf FilterIndex = 2 Then
                My.Forms.DrawingForm.Salva_File_Gfas(Appo)
            End If
        End If
        ' _initialized ends True only when no file name was chosen or the file could not be written.
        If Appo = "" Then _initialized = True
        Exit Sub
err_Salva_Nome:
        MessageBox.Show(Err.Description, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        _initialized = True
    End Sub
    ''' <summary>
    ''' Changes the working directory to the application folder and passes the chosen file to
    ''' OpenSond; a cancelled dialog leaves FileName empty and nothing is opened.
    ''' </summary>
    Private Sub Open_Sondaggio()
        Dim cd As OpenFileDialog

        cd = New OpenFileDialog()
        ChDir(My.Application.Info.DirectoryPath)
        cd.Filter = StringTable.GetString(85527)
        cd.FileName = ""
        cd.ShowDialog()
        If Len(cd.FileName) <> 0 Then
            OpenSond(cd.FileName)
            cd = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The result of Apri is not checked, so the steps below rebuild the drawing, extents, file
    ''' list and calculation methods even when the user cancelled, using whatever data is currently
    ''' loaded.
    ''' </summary>
    Public Function OpenDocument(ByRef Cartellaprincipale As Boolean) As Boolean
        Dim GoodLayer As Boolean
        Apri(Cartellaprincipale)
        FoundationAnalysis.UseGroundwater = False
        MapColorRenderer.LegendY = 0
        Call FoundationAnalysis.CoordinateDisegno(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount)
        ProjectState.ZoomLevel = 0
        ' Maxmin writes the profile extents into MaxX, MaxY, MinX and MinY, which CentraZoom uses
        ' below; ZoomLevel is reset to 0 first.
        Call ProjectState.Maxmin(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount, ProjectState.MaxX, ProjectState.MaxY, ProjectState.MinX, ProjectState.MinY)
        Dim Inizializzato As Boolean = True
        Call ProjectState.Init(Inizializzato)
        Call ProjectState.StatoBCircular()

        My.Forms.DrawingForm.CentraZoom(Nothing, ProjectState.MaxX, ProjectState.MinX, ProjectState.MaxY, ProjectState.MinY, ProjectState.ZoomLevel)

        ProjectState.PreviousZoom = ProjectState.ZoomLevel
        ' Removes every item from File1 (indices 0 to Count - 1) before Put_FileTemp fills it
        ' again.
        Call ProjectState.DeleteFileListBox(File1, 0, File1.Items.Count - 1)

        Call ProjectState.Put_FileTemp(File1)

        Call My.Forms.DrawingForm.LoadDatiControl()
        Call MetodiCalcoloAssegna()

        Return GoodLayer
    End Function
    ''' <summary>
    ''' Reopens a file by name, repeating the loading steps of Apri and OpenDocument, plus factor
    ''' initialization before reading, profile initialization before the coordinates and a caption
    ''' update. ActiveFile is set even when the file does not exist, and in that case nothing else
    ''' happens.
    ''' </summary>
    Public Sub OpenRecent(filename As String, mainfolder As Boolean)
        ProjectState.ActiveFile = filename

        If File.Exists(ProjectState.ActiveFile) Then
            Call ProjectState.Factors.Inizialized()
            Call ProjectState.Legge_Dati(ProjectState.ActiveFile)

            Dim startPath As Integer = SoilData.Stratigraphies(1).Layers.GetUpperBound(0)
            Dim AppoDir As String
            For i As Integer = 1 To startPath
                AppoDir = SoilData.Stratigraphies(1).Layers(i).TexturePath
                If File.Exists(AppoDir) Then
                    If Path.GetExtension(AppoDir) = StringTable.GetString(85561) Then
                        AppoDir = AppoDir.Replace(StringTable.GetString(85561), StringTable.GetString(85564))
                        My.Forms.DrawingForm.DrawingCanvas.ActiveDocument.HatchPatterns.Load(AppoDir, True)
                    End If
                End If
            Next
            Call FoundationAnalysis.Profile.Initialize()
            Call FoundationAnalysis.CoordinateDisegno(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount)
            ProjectState.ZoomLevel = 0
            Call ProjectState.Maxmin(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount, ProjectState.MaxX, ProjectState.MaxY, ProjectState.MinX, ProjectState.MinY)

            ' The previous zoom is recorded here, while the centring zoom runs last, after the
            ' ribbon has been refreshed.
            ProjectState.PreviousZoom = ProjectState.ZoomLevel
            Dim Inizializzato As Boolean = True
            Call ProjectState.Init(Inizializzato)
            Call ProjectState.StatoBCircular()
            Call ProjectState.DeleteFileListBox(File1, 0, File1.Items.Count - 1)
            Call ProjectState.Put_FileTemp(File1)

            Call MDIForm1_Caption()
            Call My.Forms.DrawingForm.LoadDatiControl()
            Call MetodiCalcoloAssegna()
            My.Forms.DrawingForm.Mostra_Pane(588)
            Call Updatecontrol(MainRibbon)

            My.Forms.DrawingForm.CentraZoom(Nothing, ProjectState.MaxX, ProjectState.MinX, ProjectState.MaxY, ProjectState.MinY, ProjectState.ZoomLevel)
        End If
    End Sub
    ''' <summary>
    ''' IsOK requires at least one layer and Project.B &gt; 0, and gates most commands. Single-ID
    ''' lookups read element 1 of the result without checking it, while the multi-ID loops skip
    ''' Nothing entries.
    ''' </summary>
    Public Sub Updatecontrol(ByVal C1Ribbon1 As C1.Win.Ribbon.C1Ribbon)
        Dim Appo As C1.Win.Ribbon.RibbonItem()
        Dim IsOK As Boolean = FoundationAnalysis.LayerCount > 0 And FoundationAnalysis.Project.B > 0

        Appo = AppUtilities.Findcontrol(C1Ribbon1, New Integer() {987})
        Appo(1).Enabled = FoundationAnalysis.Project.PeakGroundAcceleration > 0 And IsOK
        Appo = AppUtilities.Findcontrol(C1Ribbon1, New Integer() {245})
        Appo(1).Enabled = IsOK

        Appo = AppUtilities.Findcontrol(C1Ribbon1, New Integer() {903})
        Appo(1).Enabled = FoundationAnalysis.LayerCount > 0

        Appo = AppUtilities.Findcontrol(C1Ribbon1, New Integer() {1072})
        Appo(1).Enabled = IsOK

        Appo = AppUtilities.Findcontrol(C1Ribbon1, New Integer() {799})
        ' This command also needs a non-zero peak ground acceleration and a non-zero elastic
        ' modulus for the foundation layer.
        Appo(1).Enabled = IsOK And FoundationAnalysis.Project.PeakGroundAcceleration <> 0 And SoilData.FoundationLayer.ElasticModulus <> 0

        For Each appItem In AppUtilities.Findcontrol(C1Ribbon1, New Integer() {238, 302, 301, 238, 300, 1055, 1102, 282, 573, 283, 284, 268, 849, 453})
            If appItem IsNot Nothing Then appItem.Enabled = IsOK
        Next
        ' Command 962 is enabled only when the summed cohesion of layers 1 to the upper bound is
        ' positive; for example, cohesions 0 and 5 give 5 (enabled), while all zeros disable it.
        Dim asum As Single = 0
        For i As Integer = 1 To SoilData.Layer.GetUpperBound(0)
            asum += (SoilData.Layer(i).Cohesion)
        Next
        Appo = AppUtilities.Findcontrol(C1Ribbon1, New Integer() {962})
        Appo(1).Enabled = asum > 0

        ' The ground-type 1 and ground-type 2 groups are mutually exclusive, and any other
        ' GroundType disables both.
        For Each appItem In AppUtilities.Findcontrol(C1Ribbon1, New Integer() {269, 270, 271, 272, 846, 1105})
            If appItem IsNot Nothing Then appItem.Enabled = FoundationAnalysis.Project.GroundType = 1
        Next

        For Each appItem In AppUtilities.Findcontrol(C1Ribbon1, New Integer() {273, 274})
            If appItem IsNot Nothing Then appItem.Enabled = FoundationAnalysis.Project.GroundType = 2
        Next
        For Each appItem In AppUtilities.Findcontrol(C1Ribbon1, New Integer() {244, 295, 446, 402, 298, 1072, 292, 545})
            If appItem IsNot Nothing Then appItem.Enabled = IsOK
        Next
        ' FoundationTypology values 1 to 5 each press one toggle and release the other four; any
        ' other value leaves all five released.
        RibbonToggleButtonStatusBar2.Pressed = FoundationAnalysis.Project.FoundationTypology = 1
        RibbonToggleButtonGrid2.Pressed = FoundationAnalysis.Project.FoundationTypology = 2
        ToggleButton01.Pressed = FoundationAnalysis.Project.FoundationTypology = 3
        RibbonToggleButtonRuler2.Pressed = FoundationAnalysis.Project.FoundationTypology = 4
        RibbonToggleButtonLayers2.Pressed = FoundationAnalysis.Project.FoundationTypology = 5
        Appo = Nothing


    End Sub
    ''' <summary>
    ''' With no printer installed, it only shows Button282 and returns. Otherwise it selects A4 in
    ''' the default page settings when the printer lists that size.
    ''' </summary>
    Public Sub SetPrinter()
        Dim p As New PrinterSettings
        ' Without an installed printer there are no paper sizes to read.
        If PrinterSettings.InstalledPrinters.Count = 0 Then
            Button282.Visible = True
            Exit Sub
        End If
        Dim m_DefaultPrinter As String = p.PrinterName
        Dim i As Integer
        For i = 0 To p.PaperSizes.Count - 1
            If p.PaperSizes(i).Kind = PaperKind.A4 Then
                p.DefaultPageSettings.PaperSize = p.PaperSizes(i)
                Exit For
            End If
        Next
        ' PaperSize is in hundredths of an inch, and multiplying by 0.254 / 10 gives centimetres:
        ' 827 by 1169 becomes about 21.0 by 29.7. When either side comes out at 10 cm or less,
        ' height is set to 29.
        Dim width As Single = CSng(p.DefaultPageSettings.PaperSize.Width * 0.254 / 10)
        Dim height As Single = CSng(p.DefaultPageSettings.PaperSize.Height * 0.254 / 10)
        If width <= 10 Or height <= 10 Then
            height = 29
        End If

        Button282.Visible = True
    End Sub
    Public Sub StatusBar_PaneClick(sender As Object, e As EventArgs)
        ' Reads a named property of the clicked pane by late binding and converts it to an
        ' integer: 101 shows the about box, 102 opens language selection and then closes the main
        ' form, and 103 starts the update check.
        Select Case CInt(CallByName(sender, StringTable.GetString(85543), CallType.Get))
            Case 101
                ClassRegistrazione.MostraAbout()
            Case 102
                ClassTranslate.Translate.showFormSelectLanguage()
                Me.Close()
            Case 103
                AvviaControlloAggiornamenti()
        End Select
    End Sub
    ''' <summary>
    ''' Each tick adds the timer interval and shows the elapsed time in seconds. The opacity value
    ''' is 100 - ms / 100, for example 50 at 5000 ms, and it is applied only while positive, so from
    ''' 10000 ms on it no longer changes. The form is closed and disposed once more than 20000 ms
    ''' have passed.
    ''' </summary>
    Private Sub TimerDemo_Tick(a As Object, b As EventArgs)
        _elapsedMs += _demoTimer.Interval
        Label1.Text = (_elapsedMs / 1000).ToString()

        Dim v2 As Integer = CInt(100 - (_elapsedMs / 100))
        If v2 > 0 Then
            Me.Opacity = v2
        End If

        If _elapsedMs > 20000 Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The database file name is built from the executable name and the upper-cased language code.
    ''' The user copy lives under LocalApplicationData, in folders created on demand. It is copied
    ''' from the installation folder only when the user copy is missing, so an existing copy is
    ''' never replaced.
    ''' </summary>
    Public Sub LoadDataBaseMateriali()
        Dim nFile As String = ""
        Dim localizationId As String = ClassTranslate.Translate.CurrentLanguage
        nFile = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
        Dim pathSource As String = My.Application.Info.DirectoryPath & StringTable.GetString(85547) & nFile & StringTable.GetString(85715) & UCase(localizationId) & StringTable.GetString(85713)
        Dim folderPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), StringTable.GetString(85716), StringTable.GetString(85724), StringTable.GetString(85700))
        Directory.CreateDirectory(folderPath)
        ItemStore.DatabasePath = Path.Combine(folderPath, nFile & StringTable.GetString(85715) & UCase(localizationId) & StringTable.GetString(85713))

        If Not File.Exists(ItemStore.DatabasePath) Then
            If File.Exists(pathSource) Then File.Copy(pathSource, ItemStore.DatabasePath)
        End If
        ' Resetting Soils to one element first leaves a valid array when no database file exists.
        ReDim ItemStore.Soils(0)
        If File.Exists(ItemStore.DatabasePath) Then
            ' Binary layout: a leading Short holds the upper bound, and the records follow and are
            ' read in one FileGet; a stored 10, for example, gives Soils indices 0 to 10.
            Dim Lun As Short = FreeFile()
            Dim dim1 As Short
            FileOpen(Lun, ItemStore.DatabasePath, OpenMode.Binary, OpenAccess.Read)
            FileGet(Lun, dim1)
            ReDim ItemStore.Soils(dim1)
            FileGet(Lun, ItemStore.Soils)
            FileClose(Lun)
        End If
    End Sub

    ''' <summary>
    ''' The incoming Cancel value is saved and restored at Fine, so only the Cancel answer, which
    ''' exits before Fine, keeps the form open. Yes saves and No closes without saving.
    ''' </summary>
    Private Sub MDIForm1_FormClosing(a As Object, b As FormClosingEventArgs) Handles Me.FormClosing
        Dim asCancel = b.Cancel
        Dim Reason = b.CloseReason
        On Error Resume Next
        If ProjectState.IsSeismic Then
            Dim Titolo = My.Application.Info.Title
            Dim Risp As Integer
            Dim Msg = HelpModule.LookupTranslation(594, "") & StringTable.GetString(85633) & ProjectState.ActiveFile & StringTable.GetString(85639)

            Risp = MessageBox.Show(Msg, Titolo, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case Risp
                Case DialogResult.Cancel
                    b.Cancel = True
                    Exit Sub
                Case DialogResult.Yes
                    GoTo Prosegui
            End Select
            GoTo Fine
Prosegui:
            ' Both sides are upper-cased so the comparison with the fixed application-folder path
            ' ignores case; that file gets a Save As dialog, while any other file is written in
            ' place.
            If UCase(ProjectState.ActiveFile) = UCase(My.Application.Info.DirectoryPath & StringTable.GetString(85637)) Then
                Call Salva_Nome()
                ProjectState.IsSeismic = False
            Else
                ProjectState.Scrive_Dati(ProjectState.ActiveFile)
                ProjectState.IsSeismic = False
            End If
        End If
Fine:
        b.Cancel = asCancel
    End Sub
    Private Sub CreateContextMenu()
    End Sub

    Private Sub CreateRibbonBar()
    End Sub

    Private Sub TXTINFO_TextChanged(a As Object, b As EventArgs)

    End Sub
    Public Sub Ridisegna_Command()
    End Sub
    Public Sub Mnu_RapportoScala_Sezioni()

    End Sub

    Private Sub Picture1_Paint(a As Object, b As PaintEventArgs)

    End Sub
    Private Sub C1Ribbon1_RibbonEvent(a As Object, b As RibbonEventArgs) Handles MainRibbon.RibbonEvent
        Select Case b.EventType
            Case CType(1, RibbonEventType)
            Case CType(2, RibbonEventType)
            Case CType(3, RibbonEventType)
            Case CType(4, RibbonEventType)
            Case CType(5, RibbonEventType)
        End Select
    End Sub
    ''' <summary>
    ''' Clears the tab strip when no child is active. On a child's first activation it fits the form
    ''' between the ribbon, status bar and tab strip and wraps it in a new tab page; the Tag links
    ''' the form to the page and the page's Tag links back to the form.
    ''' </summary>
    Private Sub MDIForm1_MdiChildActivate(a As Object, b As EventArgs) Handles Me.MdiChildActivate
        If Me.ActiveMdiChild Is Nothing Then
            DockingTabMain2.Visible = False
            Return
        End If
        If Me.ActiveMdiChild.Tag Is Nothing Then
            Dim cr = Me.ClientRectangle
            Dim tp As New C1DockingTabPage
            Me.ActiveMdiChild.Location = New Point(0, 0)
            Me.ActiveMdiChild.Size = New Size(cr.Width, cr.Height - Me.MainRibbon.Height - Me.StatusBar1.Height - DockingTabMain2.Height)
            tp.Text = Me.ActiveMdiChild.Text
            tp.Tag = Me.ActiveMdiChild
            ' The Tag is set before the tab is added (the first page added is selected at once) and
            ' selected: selecting it selects the form, which can raise this event again, and a
            ' child already tagged is not tabbed a second time.
            Me.ActiveMdiChild.Tag = tp
            tp.Parent = Me.DockingTabMain2
            DockingTabMain2.SelectedTab = tp
            ' The handler disposes the tab page through the form's Tag when the child closes.
            AddHandler Me.ActiveMdiChild.FormClosed, AddressOf Me.ActiveMdiChild_FormClosed
        End If
        If Not DockingTabMain2.Visible Then DockingTabMain2.Visible = True
    End Sub
    Private Sub ActiveMdiChild_FormClosed(a As Object, b As FormClosedEventArgs)
        CType(CType(a, Form).Tag, C1DockingTabPage).Dispose()

    End Sub
    ''' <summary>
    ''' Selecting a tab selects its form. The listed buttons are enabled only on the first tab.
    ''' Shrinking the strip by one pixel and restoring its height, with DoEvents after each change,
    ''' forces it to lay out and repaint again.
    ''' </summary>
    Private Sub TabForms_SelectedIndexChanged(a As Object, b As EventArgs) Handles DockingTabMain2.SelectedIndexChanged
        If Me.DockingTabMain2.SelectedTab IsNot Nothing Then
            If Me.DockingTabMain2.SelectedTab.Tag IsNot Nothing Then
                TryCast(Me.DockingTabMain2.SelectedTab.Tag, Form).Select()
                Me.Button36.Enabled = Me.DockingTabMain2.SelectedIndex = 0
                Me.Button37.Enabled = Me.DockingTabMain2.SelectedIndex = 0
                Me.Button38.Enabled = Me.DockingTabMain2.SelectedIndex = 0
                Me.Button38.Enabled = Me.DockingTabMain2.SelectedIndex = 0
                Me.Button39.Enabled = Me.DockingTabMain2.SelectedIndex = 0
                Me.Button34.Enabled = Me.DockingTabMain2.SelectedIndex = 0
            End If
        End If
        Dim h = Me.DockingTabMain2.Height
        Me.DockingTabMain2.Height -= 1
        Application.DoEvents()
        Me.DockingTabMain2.Height = h
        Application.DoEvents()
    End Sub
    Private Sub PaneHelp_Click(a As Object, b As EventArgs) Handles PaneHelpButton2.Click
        Call My.Forms.FRM_PREFERENZE.ShowDialog()
        Call My.Forms.DrawingForm.Canvas_Paint_Refresh()
        ProjectState.CaricaHelp(ClassTranslate.Translate.CurrentLanguage)

    End Sub
    ''' <summary>
    ''' The first tab cannot be closed. For any other tab, the form linked to the currently selected
    ''' tab is disposed.
    ''' </summary>
    Private Sub TabForms_TabPageClosing(a As Object, b As TabPageCancelEventArgs) Handles DockingTabMain2.TabPageClosing
        If DockingTabMain2.SelectedIndex = 0 Then
            b.Cancel = True
            Return
        End If
        CType(CType(a, C1.Win.Command.C1DockingTab).SelectedTab.Tag, Form).Dispose()
    End Sub
    Private Sub Button1_Click(a As Object, b As EventArgs)
        My.Forms.DrawingForm.Engine.View3D(DrawingHelper.ViewCommand.Isometric)
    End Sub

    ''' <summary>
    ''' UseShellExecute lets the operating system open the address with its default handler.
    ''' </summary>
    Private Sub RibbonButton5_Click(a As Object, b As EventArgs) Handles RibbonButtonWeb2.Click
        Dim url As String = StringTable.GetString(85685)
        Process.Start(New ProcessStartInfo(url) With {
            .UseShellExecute = True
        })
    End Sub

    ''' <summary>
    ''' Cleans up backups from a previous update once the main window has been shown.
    ''' </summary>
    Private Sub MDIForm1_Shown(a As Object, b As EventArgs) Handles Me.Shown
        UpdaterFlow.CleanupPreviousBackups()
    End Sub

    ''' <summary>
    ''' Runs the online update check and, when an update is offered and accepted, the update.
    ''' </summary>
    Public Async Sub AvviaControlloAggiornamenti()
        ' Because this is an Async Sub, callers such as StatusBar_PaneClick return before the
        ' check has finished.
        Await UpdaterFlow.CheckAndOfferAsync()
    End Sub

    Private Sub RbStratigrafia_Click(a As Object, b As EventArgs) Handles StratigraphyButton.Click

    End Sub

    Private Sub TXTINFO_ChangeCommitted(a As Object, b As EventArgs) Handles TextBox3.ChangeCommitted

    End Sub

    ''' <summary>
    ''' On Enter, the raw text goes to BarraStato_TxtInfo_KeyPress, and a non-empty result replaces
    ''' the box text behind a fixed prefix. The upper-cased original text is then matched against
    ''' fixed command strings: one group asks for a value, with a default of 1, into
    ''' StatusBarHandlers.InputValue, and another shows ShowExecutablePath in the box.
    ''' </summary>
    Private Sub TXTINFO_KeyPress(a As Object, b As KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim txt As String = ""
        Dim cmd As String = ""
        If b.KeyChar = ControlChars.Cr Then
            txt = TextBox3.Text
            cmd = ClassPub.BarraNavigazione.BarraStato_TxtInfo_KeyPress(txt, Me)
            If cmd.Length > 0 Then TextBox3.Text = StringTable.GetString(85679) & cmd
            txt = txt.ToUpper()
            Select Case txt
                Case StringTable.GetString(85676), StringTable.GetString(85851), StringTable.GetString(85825), StringTable.GetString(85835)
                    StatusBarHandlers.InputValue = InputBox(StringTable.GetString(85867), My.Application.Info.Title, CStr(1))
                Case StringTable.GetString(85837)

                Case StringTable.GetString(85878), StringTable.GetString(85881), StringTable.GetString(85885)
                    TextBox3.Text = StringTable.GetString(85679) & ShowExecutablePath()

            End Select
        End If

    End Sub
End Class
