' Models an embankment survey with an optional pile group and groundwater data, keeps the current
' one in the module-level CurrentSurvey, and computes results from it. Pile counts along X and Z
' come from the first and last positions and the spacing. These counts feed the 3D drawing, the
' group efficiency and load-limit increase, the per-layer equivalent elasticity and the form's
' drawdown. Self-weight uses either the trapezoid dimensions or four vertices, depending on
' IsFreeform. Values are also read from the shared FoundationAnalysis and SoilData state, and
' IncrementoCaricoLimitePali writes default spacings back into CurrentSurvey.
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.Constants
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Professional.vdObjects

''' <summary>
''' Module members are shared across the program, so CurrentSurvey is the single survey that the
''' form and every calculation here read and write.
''' </summary>
Module PileCalculator

    ''' <summary>
    ''' Value type, so copying a FoundationSurvey copies its nested PileGroup and WaterFlow. The
    ''' Vertices array is shared between copies.
    ''' </summary>
    Public Structure FoundationSurvey
        Public Description As String
        Public Reserved1 As Single
        Public BaseUpper As Single          'larghezza superiore
        Public Reserved2 As Single
        Public SpecificWeight As Single     'pesospecifico
        Public Reserved3 As Single
        Public FrictionAngle As Single      'angolo attrito interno
        Public Cohesion As Single           'coesione
        Public IsChecked As Boolean
        Public Piles As PileGroup           'Pali
        Public Hydraulics As WaterFlow      ' Falda
        ''' <summary>
        ''' Indices 1 to 4 hold the four vertices in order; callers index them directly.
        ''' </summary>
        Public Vertices() As MeshGeometry.Coordinate2D  ' coordinate Vertici rilevato
        Public IsFreeform As Boolean        ' rilevato definito dai vertici
        '  Base default
        Public Sub New(ByVal ucoeso As Single,
                       ByVal TipiPali As PileGroup,
                       ByVal PaliAttivi As Boolean,
                       ByVal LarghBase As Single,
                       ByVal Profondita As Single,
                       ByVal DescrizioneString As String,
                       ByVal CAre As WaterFlow)

            ' Gives indices 0 to 4. Fields this constructor does not assign, such as BaseUpper and
            ' IsFreeform, keep their zero or False defaults.
            ReDim Vertices(4)
            SpecificWeight = ucoeso
            Piles = TipiPali
            IsChecked = PaliAttivi
            Description = DescrizioneString
            FrictionAngle = LarghBase
            Cohesion = Profondita
            Hydraulics = CAre

        End Sub
    End Structure

    ''' <summary>
    ''' Positions and spacings are stored lengths; drawing divides them by LengthFactor. Colour is
    ''' an ARGB integer for Color.FromArgb.
    ''' </summary>
    Public Structure PileGroup
        Public Diameter As Single           'traverso
        Public Length As Single             'Lunghezza palo
        Public SpacingX As Single           'distanza asse X
        Public SpacingZ As Single           'distanza asse Z
        Public Kind As PileKind             'circolare, quadrato
        Public Colour As Integer            ' colore
        Public IsActive As Boolean          '  isAttivo
        Public FirstPositionX As Single     'PosizionePrimoPalo_X
        Public LastPositionX As Single      'PosizioneUltimoPalo_X
        Public FirstPositionZ As Single     'PosizionePrimoPalo_Z
        Public LastPositionZ As Single      'PosizioneUltimoPalo_Z
        Public LoadLimit As Single
        Public Elasticity As Single
        Public Sub New(ByVal traverso As Single,
                       ByVal lunghezza As Single,
                       ByVal distanzaAssex As Single, ByVal distanzaAssey As Single, ByVal circolareoQuadrato As PileKind, ByVal coloreM As Integer, ByVal attivo As Boolean, ByVal primoPaloX As Single, ByVal ultimoPaloX As Single, ByVal primoPaloY As Single, ByVal ultimoPaloY As Single, ByVal inserisciCaricoPali As Single,
                       ByVal elasticitaPali As Single)



            Diameter = traverso
            Length = lunghezza
            SpacingX = distanzaAssex
            SpacingZ = distanzaAssey
            Kind = circolareoQuadrato
            Colour = coloreM
            IsActive = attivo
            FirstPositionX = primoPaloX
            LastPositionX = ultimoPaloX
            FirstPositionZ = primoPaloY
            LastPositionZ = ultimoPaloY
            LoadLimit = inserisciCaricoPali
            Elasticity = elasticitaPali

        End Sub
    End Structure

    ''' <summary>
    ''' Only Flow and Permeability are used by the drawdown calculation.
    ''' </summary>
    Public Structure WaterFlow
        Public Flow As Single               'portataFlusso
        Public Permeability As Single       'permeabilitàFalda
        Public Reserved1 As Single
        Public Reserved2 As Single
        Public Reserved3 As Single
        Public Sub New(ByVal portata As Single, ByVal permeabilita As Single)

            Flow = portata
            Permeability = permeabilita

        End Sub
    End Structure

    '  tipo di palo (trasversale) quadro o circolare
    Enum PileKind
        Standard    ' circolare
        Alternate   ' quadrato
    End Enum

    ''' <summary>
    ''' The survey the form edits and every routine in this module reads. It starts with all fields
    ''' at their defaults, including a Nothing Vertices array.
    ''' </summary>
    Public CurrentSurvey As FoundationSurvey

    '——— Draw_Pali ———
    Public Sub Draw_Pali(ByRef Disegno As DrawingHelper, ByVal OffsetX As Single, ByRef QuotaY As Single)
        ' Draws one extruded filled circle per pile on an nrZ by nrX grid. OffsetX is ByVal, so
        ' the += below stays local; QuotaY is only read.
        Dim nrX As Integer
        ' nrX stays 0, so nothing is drawn, when SpacingX or LastPositionX is not positive and the
        ' first and last positions differ. CInt rounds, so first 0, last 4, spacing 2 gives 3 piles.
        If CurrentSurvey.Piles.SpacingX > 0 And CurrentSurvey.Piles.LastPositionX > 0 Then
            ' A negative result becomes 1. For example, first 10, last 2, spacing 2 gives -3 → 1,
            ' while first 4, last 2 gives 0, so no piles are drawn.
            nrX = CInt((CurrentSurvey.Piles.LastPositionX - CurrentSurvey.Piles.FirstPositionX) / CurrentSurvey.Piles.SpacingX + 1)
            If nrX < 0 Then
                nrX = 1
            End If
        ElseIf CurrentSurvey.Piles.LastPositionX = CurrentSurvey.Piles.FirstPositionX Then
            nrX = 1
        End If
        Dim nrZ As Integer
        If CurrentSurvey.Piles.SpacingZ > 0 And CurrentSurvey.Piles.LastPositionZ > 0 Then
            nrZ = CInt((CurrentSurvey.Piles.LastPositionZ - CurrentSurvey.Piles.FirstPositionZ) / CurrentSurvey.Piles.SpacingZ + 1)
            If nrZ < 0 Then
                nrZ = 1
            End If
        ElseIf CurrentSurvey.Piles.LastPositionZ = CurrentSurvey.Piles.FirstPositionZ Then
            nrZ = 1
        End If
        Dim px As Single
        Dim pz As Single
        Dim py As Single = QuotaY
        ' Dividing by LengthFactor turns stored lengths into drawing units, the same factor the form uses
        ' for display.
        Dim Raggio As Single = CSng(CurrentSurvey.Piles.Diameter * 0.5 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Dim Colore As Integer = CurrentSurvey.Piles.Colour
        ' The first pile's edge sits at FirstPositionX, because Raggio is added below to place its
        ' centre.
        OffsetX += CurrentSurvey.Piles.FirstPositionX / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Dim InizioZ As Single = CurrentSurvey.Piles.FirstPositionZ / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        For J As Integer = 1 To nrZ
            ' Centre in Z: start plus radius plus (J−1) spacings. With start 0, radius 0.25 and
            ' spacing 2, J = 2 gives 2.25.
            pz = InizioZ + Raggio + (J - 1) * CurrentSurvey.Piles.SpacingZ / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            For K As Integer = 1 To nrX
                px = OffsetX + Raggio + (K - 1) * CurrentSurvey.Piles.SpacingX / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                Dim Cerchio As vdCircle = DrawingHelpers.DrawCircle(Disegno, px, py, pz, Raggio)
                ' Extrusion along Y with a negative thickness equal to the pile length makes each
                ' circle a cylinder extending the pile length in the negative Y direction from
                ' QuotaY.
                Cerchio.ExtrusionVector = New Vector(0, 1, 0)
                Cerchio.FadeEffect = 255
                Cerchio.HatchProperties = New vdHatchProperties()
                Cerchio.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
                Cerchio.HatchProperties.FillColor.AlphaBlending = 100
                Cerchio.HatchProperties.FillColor.SystemColor = Color.FromArgb(Colore)
                Cerchio.PenColor.SystemColor = Color.FromArgb(Colore)
                Cerchio.Thickness = -CurrentSurvey.Piles.Length / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            Next K
        Next J
    End Sub

    '——— NrPaliX ———
    Public Function NrPaliX() As Single
        Dim Nr As Single
        ' Returns a Single without rounding: first 0, last 5, spacing 2 gives 3.5. It returns 0
        ' when the positions differ and the spacing is not positive, and it can be negative when
        ' last is less than first.
        If CurrentSurvey.Piles.LastPositionX = CurrentSurvey.Piles.FirstPositionX Then
            Nr = 1
        ElseIf CurrentSurvey.Piles.SpacingX > 0 Then
            Nr = (CurrentSurvey.Piles.LastPositionX - CurrentSurvey.Piles.FirstPositionX) / CurrentSurvey.Piles.SpacingX + 1
        End If
        Return Nr
    End Function

    '——— NrPaliZ ———
    Public Function NrPaliZ() As Single
        ' Same rule as NrPaliX, applied to the Z positions and SpacingZ.
        Dim Nr As Single
        If CurrentSurvey.Piles.LastPositionZ = CurrentSurvey.Piles.FirstPositionZ Then
            Nr = 1
        ElseIf CurrentSurvey.Piles.SpacingZ > 0 Then
            Nr = (CurrentSurvey.Piles.LastPositionZ - CurrentSurvey.Piles.FirstPositionZ) / CurrentSurvey.Piles.SpacingZ + 1
        End If
        Return Nr
    End Function

    '——— IncrementoCaricoLimitePali ———
    Function IncrementoCaricoLimitePali() As Single

        ' The increase is non-zero only when piles are active and Project.FoundationTypology equals 5.
        If Not CurrentSurvey.Piles.IsActive Then
            Return 0
        End If

        If FoundationAnalysis.Project.FoundationTypology <> 5 Then
            Return 0
        End If
        '  n di pali
        Dim nrPaliposizionatix As Single = NrPaliX()
        Dim nrPaliposizionatiy As Single = NrPaliZ()
        ' The product of the two Single counts is rounded to the nearest integer, so 1.5 × 3 = 4.5
        ' gives 4.
        Dim nrPali As Integer = CInt(nrPaliposizionatix * nrPaliposizionatiy)
        ' With B1 = 1, alpha is Diameter / SpacingX. Spacing 2 and diameter 0.5 give 0.25. Only
        ' the X spacing is used.
        ' A missing X spacing (a single column) gets the same default as SpacingZ below.
        If CurrentSurvey.Piles.SpacingX <= 0.0 Then
            ' Writes the default into the shared CurrentSurvey, so later readers, including the
            ' form and the drawing, see a spacing of 1.
            CurrentSurvey.Piles.SpacingX = 1.0
        End If
        Dim alpha As Single = CalcolaAlpha(CurrentSurvey.Piles.SpacingX, CurrentSurvey.Piles.Diameter, 1.0R)
        Dim CPL As Single = CalcolaEfficienzaPalificataConverseLabarre(nrPali, alpha)

        If CurrentSurvey.Piles.SpacingZ <= 0.0 Then
            CurrentSurvey.Piles.SpacingZ = 1.0
        End If
        ' Load limit per unit plan area times group efficiency. With LoadLimit 100, spacings 2 and
        ' 2, 9 piles and alpha 0.25: CPL = 1 − 0.25 × 8/9 ≈ 0.778, so k ≈ 100/4 × 0.778 ≈ 19.4.
        Dim k As Single = CurrentSurvey.Piles.LoadLimit * (1.0F / CurrentSurvey.Piles.SpacingX) * (1.0F / CurrentSurvey.Piles.SpacingZ) * CPL
        Return k
    End Function
    ' ——— Funzione CalcolaEfficienzaPalificataConverseLabarre ———
    Public Function CalcolaEfficienzaPalificataConverseLabarre(ByVal nPali As Integer, ByVal alpha As Double) As Double
        ' A single pile, or a zero or negative count, has full efficiency 1.
        If (nPali <= 1) Then Return 1.0
        ' Efficiency 1 − alpha × (n−1)/n. With 4 piles and alpha 0.25 this gives 1 − 0.25 × 3/4 =
        ' 0.8125.
        Return 1.0R - alpha * (nPali - 1) / nPali
    End Function
    ' ——— Funzione CalcolaAlpha ———
    Public Function CalcolaAlpha(ByVal L As Double, ByVal dp As Double, ByVal B1 As Double) As Double
        ' The message box does not stop execution; the power below is still computed and returned.
        If dp <= 0 Or L <= 0 Then MessageBox.Show(HelpModule.LookupTranslation(1190, StringTable.erp(5862)), StringTable.erp(4781), MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' (L/dp)^(−B1) equals (dp/L)^B1, so a larger spacing gives a smaller alpha.
        Return (L / dp) ^ (-B1)
    End Function
    ' ——— TRAPEZEZOIDALE ———
    '—————— PaliInclinazioneBase ———————
    Public Function RilevatoInclinazioneBase() As Single
        Dim Base1 As Single
        Dim AngB As Single
        ' Requires Vertices to hold index 4. The run uses the difference of absolute X values of
        ' vertices 4 and 1. Vertices (0,0) and (10,1) give atan2(1, 10) ≈ 0.0997.
        Base1 = Math.Abs(CurrentSurvey.Vertices(4).X) - Math.Abs(CurrentSurvey.Vertices(1).X) 'base1
        AngB = System.Math.Atan2(CurrentSurvey.Vertices(4).Y - CurrentSurvey.Vertices(1).Y, Base1) '  Ang in radianti
        Return AngB
    End Function
    ' ——— Peso Proprio  ———
    Public Sub RilevatoPesoProprio(ByRef AreaPianta As Single,
                             ByRef Peso As Single,
                             ByRef axx As Single, ByRef azz As Single)
        Dim Inclinazione As Single
        If Not CurrentSurvey.IsFreeform Then
            ' Trapezoid area: mean of BaseUpper and Project.B times UpperHeight. Bases 4 and 10
            ' with height 2 give 14.
            AreaPianta = (CurrentSurvey.BaseUpper + FoundationAnalysis.Project.B) * 0.5 * FoundationAnalysis.Project.UpperHeight
            Peso = AreaPianta * CurrentSurvey.SpecificWeight
            Inclinazione = 0.0
        Else
            Dim PointF As New List(Of MeshGeometry.Coordinate2D) From {
                CurrentSurvey.Vertices(1),
                CurrentSurvey.Vertices(2),
                CurrentSurvey.Vertices(3),
                CurrentSurvey.Vertices(4)
            }
            ' The freeform branch uses vertices 1 to 4 in array order, and its angle is computed
            ' like RilevatoInclinazioneBase.
            AreaPianta = AppUtilities.AreaPoligono(PointF)
            Peso = AreaPianta * CurrentSurvey.SpecificWeight
            Dim BaseX As Single
            BaseX = Math.Abs(CurrentSurvey.Vertices(4).X) - Math.Abs(CurrentSurvey.Vertices(1).X) 'base1
            Inclinazione = System.Math.Atan2(CurrentSurvey.Vertices(4).Y - CurrentSurvey.Vertices(1).Y, BaseX) '  Ang in radianti
        End If
        ' The weight is split along the base angle. With zero inclination, as in the trapezoid
        ' branch, azz is 0 and axx equals Peso.
        azz = Peso * System.Math.Sin(Inclinazione) 'Perpendicolare alla Generatrice del Rilevato-- è piccolissimo
        axx = Peso * System.Math.Cos(Inclinazione)
    End Sub

    '———  CalcoloElasticitaEquivale ———
    Public Function CalcoloElasticitaEquivale(ByVal Eq() As Single) As Single()
        ' Returns per-layer moduli in which layers reached by the piles blend soil Eq(I) with pile
        ' Es by volume share. Deeper layers keep Eq(I).
        Dim I As Integer
        Dim Osl As Single   'BasedelRilevatoInMetri
        Dim Len As Single   'LunghezzaTrincea
        Dim Es As Single    'Eset in KN/m2
        Dim nx As Single    'NumeroPaliLunghezza X
        Dim ny As Single    'NumeroPaliLunghezza Z
        Dim Aps As Single   'AreaPalo in metriquadri
        Dim Ap As Single    'Area gruppo pali
        Dim S1 As Single    'Lunghezza tratto campione
        Dim Sti As Single   'Somma delle Lunghezze dei tratti campione
        Dim A As Single
        Dim B As Single
        Dim Rs As Single
        Dim Tv As Single    '
        Dim Ida As Integer  'indice dell'anima argillosa
        Dim Hp As Single    ' Lunghezza dei pali
        Dim Co() As Single  ' Spessore tratto i-esimo

        ' Co has indices 0 to LayerCount; Co(0) is never assigned and stays 0.
        ReDim Co(FoundationAnalysis.LayerCount)
        Osl = FoundationAnalysis.Project.B
        Len = FoundationAnalysis.Project.l
        ' Piles.Elasticity is multiplied by 1000 before it is mixed with Eq.
        Es = CurrentSurvey.Piles.Elasticity * 1000
        nx = NrPaliX()
        ny = NrPaliZ()
        Aps = CSng(Math.PI * Math.Pow(CurrentSurvey.Piles.Diameter, 2) / 4)
        ' Ap holds the pile count nx × ny, which multiplies the single-pile volume below.
        Ap = nx * ny
        ' With no layers, zero pile length, zero base or a zero count, the input array itself is
        ' returned unchanged.
        If FoundationAnalysis.LayerCount = 0 Or CurrentSurvey.Piles.Length = 0 Or FoundationAnalysis.Project.B = 0 Or nx = 0 Or ny = 0 Then
            CalcoloElasticitaEquivale = Eq
        Else
            '  Ida indice dell'anima argillosa e Hp lunghezza dei pali
            Hp = CurrentSurvey.Piles.Length
            Ida = 0
            Tv = 0
            ' Ida is the first layer whose cumulative bottom lies deeper than the pile tip.
            ' Thicknesses 3, 4, 5 with Hp 6 give Ida 2. Ida is the last layer when piles reach
            ' the last layer bottom.
            For I = 1 To FoundationAnalysis.LayerCount
                Tv += SoilData.Layer(I).Thickness
                If Hp < Tv Then
                    Ida = I
                    Exit For
                End If
            Next I
            If Ida = 0 Then Ida = FoundationAnalysis.LayerCount
            Tv = 0
            Sti = 0
            For I = 1 To FoundationAnalysis.LayerCount
                If I <= Ida Then
                    ' Sti sums Layer(0) through Layer(I−1) thicknesses, and Tv sums Layer(1)
                    ' through Layer(I), the bottom of layer I.
                    Sti += SoilData.Layer(I - 1).Thickness
                    Tv += SoilData.Layer(I).Thickness
                    ' If the piles pass below this layer, the whole layer thickness counts;
                    ' otherwise only the part from Sti down to the pile tip.
                    If Hp > Tv Then
                        S1 = SoilData.Layer(I).Thickness
                    Else
                        S1 = Hp - Sti
                    End If
                    ' A is the pile volume in the layer; B is the layer volume under the base,
                    ' thickness × B × l.
                    A = Aps * S1 * Ap
                    B = SoilData.Layer(I).Thickness * Osl * Len
                    Rs = B - A
                    ' Volume-weighted mix. For diameter 0.5 (Aps ≈ 0.196), 4 piles and S1 = 3, A ≈
                    ' 2.36; with B = 3 × 10 × 20 = 600, Co = (597.64·Eq + 2.36·Es)/600.
                    Co(I) = (Rs * Eq(I) + A * Es) / B
                Else
                    ' Layers below Ida get the soil value unchanged.
                    Co(I) = Eq(I)
                End If
            Next I
            CalcoloElasticitaEquivale = Co
        End If
    End Function
    ' ———  FALDAFREATICA
    Public Function FaldaCalcolaAbbassamento(ByVal Q As Double, ByVal K As Double, ByVal Sp_Str As Double, ByVal R As Double, ByVal r0 As Double) As Double
        ' Drawdown Q / (2π K L) × ln(R/r0). With Q 0.01, K 0.001, L 10 and R/r0 = e, this gives ≈
        ' 0.159. It is not positive when R ≤ r0.
        Return (Q / (2 * Math.PI * K * Sp_Str)) * Math.Log(R / r0)
    End Function
    ''' <summary>
    ''' Returns plan area divided by the total pile perimeter over the counts along both sides. It
    ''' returns 0 when either spacing is not positive.
    ''' </summary>
    Public Function FaldaCalcolaRaggioInfluenza(ByVal Ar1 As Double, ByVal Ar2 As Double, ByVal t1 As Double, ByVal t2 As Double, ByVal Dp As Double) As Double
        Dim Tot As Double
        Dim Ar As Double
        Dim np1 As Integer
        Dim np2 As Integer
        Dim Pr As Double

        Ar = Ar1 * Ar2
        If t2 <= 0 Or t1 <= 0 Then
            Return 0
        End If
        ' Counts are floored: B 10 with spacing 2 gives 5, and l 20 with spacing 4 gives 5.
        np1 = Math.Floor(Ar1 / t1)
        np2 = Math.Floor(Ar2 / t2)
        ' Continuing the example with Dp 0.5: Tot = 10 × π × 0.5 ≈ 15.71, so Pr = 200 / 15.71 ≈
        ' 12.73.
        Tot = (np1 + np2) * Math.PI * Dp
        If Tot > 0 Then
            Pr = Ar / Tot
        Else
            Pr = 0
        End If
        Return Pr
    End Function

End Module
