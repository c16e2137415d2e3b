' Builds and shows a chart of how vertical stress from the foundation load fades with depth below
' the footing. On load, the form checks that a foundation width is set and builds a right-click
' menu whose items carry numeric tags that mnuClick dispatches on. It then calls GraphTension to
' fill mTensione with depth and stress pairs. Those pairs are converted into a user-unit object
' table, and AddSeries turns the table into a FlexChart series. Shared project state is read
' throughout, and the form writes a default load and stress method back into it.
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Environment
Imports C1.Win.Chart

Partial Class TensionForm
    Inherits Form
    ''' <summary>
    ''' One chart point: a depth below the footing base and the stress computed there.
    ''' </summary>
    Private Structure GraphPoint
        Public Position As Single 'profondità
        Public Tension As Single 'pressione
    End Structure
    ''' <summary>
    ''' Filled from index 1 upward by GraphTension, so element 0 keeps its default value.
    ''' </summary>
    Private mTensione() As GraphPoint 'vettore dei punti del grafico
    Private TitoloGlobale As String
    Dim mnu As New ContextMenuStrip
    'vettore dei colori delle serie
    Private clsSelezColor() As Color = {Color.Blue, Color.DarkGreen, Color.Brown, Color.BlueViolet, Color.Aquamarine}
    ''' <summary>
    ''' Opens as an MDI child of MDIForm1, and shows that parent if it is hidden.
    ''' </summary>
    Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere un codice di inizializzazione dopo la chiamata a InitializeComponent().
        Me.MdiParent = MDIForm1
        MDIForm1.Show()
    End Sub

    'Calcolo dei punti del grafico delle tensioni
    Private Sub GraphTension(ByVal B As Single, ByVal L As Single, ByVal Qt As Single, ByVal Inc As Single, ByVal Terzaghi As Boolean, ByRef Tension() As GraphPoint)
        Dim Col As Short
        Dim Depth As Single
        Dim io As Single
        Dim Ay As Single
        Dim N As Single
        Dim IncY As Single, Xx As Short
        Dim Dmed As Single
        Dim Tension1 As Single
        Dim limite As Single
        Dim Rp As Single

        ' With Terzaghi set, the footing is split into four quarter rectangles (B/2 by L/2) that
        ' meet under the centre, so the influence value of one corner is multiplied by 4.
        Rp = 1
        Dmed = ProjectState.GeneralParams.TotalLoad
        ' The graph reaches twice the project width, but never less than 7; for example, B = 2
        ' gives limite = 7, and with Inc = 0.5 the points fall at depths 0, 0.5 … 6.5, which is 14
        ' points.
        limite = 2 * FoundationAnalysis.Project.B
        If limite < 7 Then limite = 7 'lunghezza minima del grafico
        If Terzaghi = True Then
            io = B / 2
            Ay = L / 2
            Rp = 4
        Else
            io = B
            Ay = L
            Rp = 1
        End If

        IncY = Qt
        Depth = 0
        Col = 1

        Do Until Depth >= limite
            ' The layer is looked up at the absolute depth, footing embedment D plus depth below
            ' the base; when no layer is found, Tension1 keeps its previous value.
            Xx = StressCalculator.PzStrato(FoundationAnalysis.LayerCount, Depth + FoundationAnalysis.Project.D)
            If Xx > 0 Then
                Tension1 = SoilData.Layer(Xx).PoissonRatio
            End If

            ' No influence value is computed at depth 0; the stress there is replaced by the full
            ' applied load below.
            If Depth > 0 Then
                N = ProjectState.FootingStress.ComputeInfluenceValue(io, Ay, Depth, FoundationAnalysis.Project.StressMethod, Tension1)
            End If
            IncY = Rp * N * Dmed

            If Depth = 0 Then  'pressione all'imposta della fondazione
                IncY = Dmed
            End If

            ' The array grows one element per point, starting at index 1.
            ReDim Preserve Tension(Col)
            Tension(Col).Position = Depth 'Prof
            Tension(Col).Tension = IncY
            Depth = Depth + Inc
            Col = Col + 1

        Loop

    End Sub

    Public Sub mnuClick(ByVal sender As Object, ByVal e As EventArgs)
        If Not IsNothing(sender.Tag) Then
            ' Tags 215, 158 and 352 are set on the menu items built in the Load handler and match
            ' their translation keys.
            Select Case CInt(sender.Tag)
                Case 215
                    ChartHelpers.ChartCopy(FlexChart)
                Case 158
                    ChartHelpers.ChartPrintPreview(FlexChart)
                Case 352
                    Me.Close()
            End Select
        End If
    End Sub

    'Adds a new series to the FlexChart control using given
    'data array and data X and Y indexes, series name and color index.
    Public Function AddSeries(ByRef fc As C1.Win.Chart.FlexChart, ByRef dataArray(,) As Object, ByRef SeriesName As String, ByRef iDataX As Short, ByRef iDataY As Short, ByRef iColor As Short) As Series
        'The data source usually is a database, but can also be an array.

        'Assume that the data source supplies two arrays of values:
        'the x Values and the y Values, as shown below:

        Dim i As Integer
        ' The arrays are sized to every row of dataArray, including row 0.
        Dim Ys(UBound(dataArray, 1)) As Single
        Dim xS(UBound(dataArray, 1)) As Single

        For i = 0 To UBound(dataArray, 1)
            xS(i) = dataArray(i, iDataX)
            Ys(i) = dataArray(i, iDataY)
        Next

        ' iColor indexes clsSelezColor, so it must lie between 0 and 4.
        Dim s1 As Series = ChartHelpers.ChartCreateSeries(fc, xS, Ys, clsSelezColor(iColor), SeriesName, False)
        fc.Series.Add(s1)

        Return s1
    End Function


    Public Sub mnuchiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub MSChart1_LostFocus()
        Me.Text = HelpModule.LookupTranslation(617, "")
    End Sub
    Private Sub ChartControl_MouseUp(sender As Object, e As MouseEventArgs) Handles FlexChart.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' Opens the context menu at the cursor position inside the chart.
            mnu.Show(FlexChart, e.Location)
        End If
    End Sub
    Private Sub FRM_Tensioni_Load(sender As Object, e As EventArgs) Handles Me.Load
        WindowCommands.SyncWindowIcon(Me)
        ' The demo overlay covers the form whenever the licensed version is anything other than
        ' FULL.
        LoadCap.DormetoTrial.DemoOverlay.Cover(Me, LoadCap.ClassRegistrazione.VersioneGPA_WP() <> LoadCap.ClassRegistrazione.EVersion.FULL, Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage)

        ' With no foundation width, the form returns before building the menu or the chart, and
        ' stays empty.
        If FoundationAnalysis.Project.B = 0 Then
            Exit Sub
        End If

        Dim mnuMain As New ToolStripMenuItem
        mnuMain.Text = HelpModule.LookupTranslation(215, "")
        mnuMain.Name = "mnu215"
        mnuMain.Tag = 215
        AddHandler mnuMain.Click, AddressOf mnuClick
        Dim mnuMainstampa As New ToolStripMenuItem
        mnuMainstampa.Text = "Anteprima di stampa" 'Anteprima di stampa
        mnuMainstampa.Name = "ReportGridToolStripMenuItem"
        mnuMainstampa.Tag = 158 'Anteprima di stampa
        AddHandler mnuMainstampa.Click, AddressOf mnuClick

        Dim mnuchiudi As New ToolStripMenuItem
        mnuchiudi.Text = HelpModule.LookupTranslation(352, "Chiudi") 'Chiudi
        mnuchiudi.Name = "ChiudiToolStripMenuItem"
        mnuchiudi.Tag = 352 'Chiudi
        AddHandler mnuchiudi.Click, AddressOf mnuClick

        mnu.Items.Add(mnuMain)
        mnu.Items.Add(mnuMainstampa)
        mnu.Items.Add(New ToolStripSeparator)
        Me.FlexChart.ContextMenuStrip = mnu
        mnu.Items.Add(New ToolStripSeparator)
        mnu.Items.Add(mnuchiudi)

        ' A zero total load is replaced by 10 in the shared project state, so the change outlives
        ' this form.
        If ProjectState.GeneralParams.TotalLoad = 0 Then
            ProjectState.GeneralParams.TotalLoad = 10
        End If
        Dim labelx As String
        Dim k, Iq, Ip As Short
        'intervallo di integrazione
        Select Case FoundationAnalysis.Project.StressMethod
            Case 1 : labelx = "m"
            Case 2 : labelx = "Cm"
            ' Any method other than 1 or 2 is reset to 1 in the project itself.
            Case Else : FoundationAnalysis.Project.StressMethod = 1 : labelx = "m"
        End Select
        ' Terzaghi corner mode is used with a 0.5 depth step; the shear strength argument only
        ' seeds a local value that the loop overwrites.
        GraphTension(FoundationAnalysis.Project.B, FoundationAnalysis.Project.L, FoundationAnalysis.Eccentricity.ShearStrength, 0.5, True, mTensione)

        ' the upper bound of mTensione is the number of points on the graph
        k = UBound(mTensione, 1)

        ' Column 1 holds pressure and column 2 holds depth; column 0 stays empty, and row 0 is
        ' filled from row 1 below.
        Dim pntBack(k, 3) As Object

        If mTensione(1).Tension > 50 Then
            Iq = 1
        Else
            Iq = 1
        End If

        For Ip = 1 To k
            pntBack(Ip, 1) = mTensione(Ip).Tension / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            ' Depth is negated so that the Y axis runs downward from the footing base.
            pntBack(Ip, 2) = -mTensione(Ip).Position * Iq / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Next Ip
        ' mTensione(0) is never filled, so row 0 repeats the first real point and keeps the
        ' default values out of the series.
        pntBack(0, 1) = pntBack(1, 1)
        pntBack(0, 2) = pntBack(1, 2)

        TitoloGlobale = Space(6) & HelpModule.LookupTranslation(616, "") & " " & labelx & " " & HelpModule.LookupTranslation(762, "su") & " " & ProjectState.GeneralParams.TotalLoad / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor & " " & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit

        FlexChart.Series.Clear()
        FlexChart.ChartType = C1.Chart.ChartType.Area
        'grafico a pile
        FlexChart.Stacking = C1.Chart.Stacking.Stacked
        ' X comes from column 1 and Y from column 2, drawn in colour index 1 (DarkGreen).
        Call AddSeries(FlexChart, pntBack, "", 1, 2, 1)

        'Configure axis X
        FlexChart.AxisX.Min = 0.01
        FlexChart.Header.Content = TitoloGlobale
        FlexChart.AxisX.Title = "Pressione " & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & "760_2"
        FlexChart.AxisY.Title = "Profondità " & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "760_2"
        FlexChart.ToolTip.Content = "823"

        Call ChartHelpers.CorreggiDesign(FlexChart)
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ControlBox = False
        ' Removes the window chrome, so the chart's context menu becomes the only way to close the
        ' form.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None

        Text = TitoloGlobale

    End Sub
End Class
