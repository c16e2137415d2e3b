''' <summary>
''' Holds the shared state and routines for a shallow-foundation bearing-capacity and settlement
''' calculation: project geometry, per-layer soil arrays, option flags and result structures live in
''' module-level fields that every routine reads and overwrites. CalcStrat sizes and fills the layer
''' arrays, averages soil parameters over the stress zone below the base into
''' SoilData.FoundationLayer, and sets BearingPressure. CaricolimiteV sweeps footing widths, re-runs
''' CalcStrat for each width, calls one bearing-capacity routine and converts its result with
''' LimiteConvert. The settlement routines pass the arrays CalcStrat fills to Calcpress, so
''' CalcStrat must run first, and Decorso_Cedimenti_T spreads the final settlement already stored in
''' Settlement over time. CoordinateDisegno builds the ground-profile points used for drawing.
''' </summary>
Module FoundationAnalysis

    Private Const PiApprox As Double = 3.14 'pi-greco

    Public DrainedCondition As Boolean
    ''' <summary>
    ''' Selects the strain-influence profile in Cedimenti_Schmertmann: 0 picks the strip profile
    ''' when L/B is at least 10 and the square one otherwise, 1 forces the square profile and 2 the
    ''' strip profile.
    ''' </summary>
    Public SchmertmannMode As Single
    Public UseSlopeFlag As Boolean
    Public UseSurcharge As Boolean
    Public UseWaterTable As Boolean
    Public UseSeepage As Boolean
    Public UseInclination As Boolean
    Public UseShapeFactors As Boolean
    Public UseDepthFactors As Boolean
    Public UseSoilLayers As Boolean

    Public UseGroundwater As Boolean
    Public UseSeismicLoad As Boolean
    Public UseCohesion As Boolean
    Public UseFriction As Boolean
    Public ShowProfileNodes As Boolean

    Public State As FoundationState
    Public SlopeGeometry As SlopeInput
    ''' <summary>
    ''' Arrays indexed 1..LayerCount, re-dimensioned and filled by CalcStrat: LayerStrength gets the
    ''' saturated unit weight (the natural one when the saturated value is zero), LayerWeight the
    ''' natural unit weight and LayerThickness the layer thickness; the settlement routines pass
    ''' them to Calcpress.
    ''' </summary>
    Public LayerStrength() As Single, LayerWeight() As Single, LayerThickness() As Single
    Public BaseWidth As Single, BaseLength As Single
    Public Settlement As SettlementValues 'Cedimenti
    Public Profile As SlopeProfile 'Piano campagna per i disegni
    Public Parameters As FoundationParams
    Public ShearTerms As ShearCoefficients
    Public Project As ProjectData2 'Dati principali
    ''' <summary>
    ''' The two offsets are the flat ground lengths beside the footing in the drawn profile;
    ''' SlopeAngle is in degrees and sets the left-side slope.
    ''' </summary>
    Public MinOffsetRight As Single, MinOffsetLeft As Single, SlopeAngle As Single, EffectiveWidth As Single
    ''' <summary>
    ''' Set by CoordinateDisegno to the profile point where the footing drawing starts: 4 for the
    ''' standard eight-point profile, 1 for the four-point freeform slope.
    ''' </summary>
    Public ProfileIndex As Short
    ''' <summary>
    ''' IncrementoQ_Sovrac reads elements 1 and 2, one for each finite surcharge strip.
    ''' </summary>
    Public buf(2) As SurchargeLayer 'Sovraccarichi di dimensioni finite
    Public Eccentricity As EccentricityData 'Eccentricita e dimensioni soletta
    Public EccentricityAux As EccentricityData
    Public LimitResult As LimitStateResult 'Carico limite
    Public LayerCount As Short 'Numero strati
    ''' <summary>
    ''' Equivalent unit weight of the soil below the base, set by CalcStrat from the water-table
    ''' position and passed as-is to every bearing-capacity routine.
    ''' </summary>
    Public BearingPressure As Single
    Public UseTerzaghiCorrection As Boolean
    Public IsShallow As Boolean
    Public ConsolidationGrade As Byte
    Public SettlementLimit As Single
    Public AllowableStress As Single
    Public LoadCases() As LoadCase 'Dati Combinazioni
    Public LoadCaseBuffer(0) As LoadCase 'Dati Combinazioni
    Public CurrentStratum As StratumContext
    Public CaseCode As Short

    Public Structure LimitStateResult
        Dim LimitPressure As Single 'carico limite
        Dim AdmissibleLoad As Single
        Dim UltimateLoad As Single
        ''' <summary>
        ''' LimiteConvert fills byq, byr and bys with the Nq, Nc and Ngamma bearing factors, in that
        ''' order.
        ''' </summary>
        Dim byq, byr, bys As Single
        Dim SafetyFactor As String 'Fs
        Dim SettlementMax As Single 'Smax
        Dim VerificationText As String 'Verifica
        Dim byw As Single 'Kfondazione
    End Structure

    ''' <summary>
    ''' Copies a core bearing result into the local structure field by field; the only computed
    ''' value is the limit pressure, which adds the pile contribution returned by PileCalculator.
    ''' </summary>
    Function LimiteConvert(ByRef result As LoadcapCore.BearingCapacitySoil.RisultatiStructure) As LimitStateResult
        LimiteConvert.SafetyFactor = result.SafetyFactor
        LimiteConvert.byw = result.Kfondazione
        LimiteConvert.byr = result.BearingFactorNc
        LimiteConvert.bys = result.BearingFactorNg
        LimiteConvert.byq = result.BearingFactorNq
        ' When piles add capacity, their increment is folded into the limit pressure here, so
        ' callers that read LimitPressure, such as CaricolimiteV, already see pile-enhanced
        ' values.
        LimiteConvert.LimitPressure = result.Plim + PileCalculator.IncrementoCaricoLimitePali()
        LimiteConvert.AdmissibleLoad = result.AllowableLoad
        LimiteConvert.UltimateLoad = result.Qlim
        LimiteConvert.SettlementMax = result.Smax
        LimiteConvert.VerificationText = result.Verifica
    End Function

    ''' <summary>
    ''' Builds an eight-point ground profile from left to right: left slope, left flat, footing left
    ''' edge down to the base, base across the footing width, back up to ground, right flat, right
    ''' slope. xs and ys are 1-based and need at least nine slots; the coordinates are finally
    ''' divided into the user's length unit.
    ''' </summary>
    Sub CoordinateDisegno(ByRef xs() As Single, ByRef ys() As Single, ByRef count As Short)

        ' A non-positive side length defaults to 3, and then each side is raised to at least its
        ' flat offset, so leftSlope and rightSlope below are never negative; e.g. left length 0
        ' and MinOffsetLeft 1 give length 3, leftSlope 2, leftFlat 1.
        If SlopeGeometry.SlopeLengthLeft <= 0 Then SlopeGeometry.SlopeLengthLeft = 3
        If SlopeGeometry.SlopeLengthRight <= 0 Then SlopeGeometry.SlopeLengthRight = 3
        If SlopeGeometry.SlopeLengthLeft < MinOffsetLeft Then SlopeGeometry.SlopeLengthLeft = MinOffsetLeft
        If SlopeGeometry.SlopeLengthRight < MinOffsetRight Then SlopeGeometry.SlopeLengthRight = MinOffsetRight

        Dim leftSlope As Single = SlopeGeometry.SlopeLengthLeft - MinOffsetLeft
        Dim leftFlat As Single = MinOffsetLeft
        ' The drawn footing includes the blinding overhang on both sides: B 2 with overhang 0.1
        ' gives 2.2.
        Dim footWidth As Single = Project.B + 2.0! * Parameters.BlindingOverhang
        Dim rightFlat As Single = MinOffsetRight
        Dim rightSlope As Single = SlopeGeometry.SlopeLengthRight - MinOffsetRight
        Dim footDepth As Single = Project.D
        ' The left side follows SlopeAngle, the right side follows the ground inclination and the
        ' base follows the base inclination; all are degrees turned into radians before Math.Tan.
        Dim leftAngle As Single = ProjectState.MathHelper.Rad(SlopeAngle)
        Dim rightAngle As Single = ProjectState.MathHelper.Rad(Project.GroundInclination)
        Dim baseAngle As Single = ProjectState.MathHelper.Rad(Project.BaseInclination)
        ' With FollowSlope nonzero the flats and the footing top are lowered along their
        ' inclinations; otherwise they stay horizontal at the level of the slope foot.
        Dim convex As Boolean = SlopeGeometry.FollowSlope <> 0

        'Punto 1 per Rankine e Coulomb Lato 1
        xs(1) = 0
        ys(1) = 0

        'Punto 2 per Rankine e Coulomb Lato 1
        xs(2) = xs(1) + leftSlope
        ' Y decreases downward: leftSlope 2 at 10 degrees (tan about 0.176) puts point 2 at about
        ' -0.35.
        ys(2) = ys(1) - (leftSlope * Math.Tan(leftAngle))
        'Punto 3 per Rankine e Coulomb Lato 1
        xs(3) = xs(2) + leftFlat
        If convex Then
            ys(3) = ys(2) - (leftFlat * Math.Tan(leftAngle))
        Else
            ys(3) = ys(2)
        End If

        'Punto 4 per Rankine e Coulomb Lato 1
        xs(4) = xs(3)
        ' Point 4 is the bottom left corner of the footing, D below the ground level at point 3.
        ys(4) = ys(3) - footDepth

        'Punto 5 per Rankine e Coulomb Lato 2
        xs(5) = xs(4) + footWidth
        ' A base inclination lowers the bottom right corner by footWidth times its tangent.
        ys(5) = ys(4) - (footWidth * Math.Tan(baseAngle))

        'Punto 6 per Rankine e Coulomb Lato 2
        xs(6) = xs(5)
        If convex Then
            ' Point 6 is the ground at the right edge of the footing; in the sloping case it is
            ' dropped using the base angle, not the ground angle.
            ys(6) = ys(3) - (footWidth * Math.Tan(baseAngle))
        Else
            ys(6) = ys(3)
        End If

        'Punto 7 per Rankine e Coulomb Lato 2
        xs(7) = xs(6) + rightFlat

        If convex Then
            ys(7) = ys(6) - (rightFlat * Math.Tan(rightAngle))
        Else
            ys(7) = ys(6)
        End If

        'Punto 8 per Rankine e Coulomb Lato 2
        xs(8) = xs(7) + rightSlope
        ' The last point extends the right slope by the run that remains beyond the flat offset.
        ys(8) = ys(7) - (rightSlope * Math.Tan(rightAngle))

        'Memorizza il numero dei punti del Piano Campagna per il disegno
        Profile.PointCount = 8

        ProfileIndex = 4

        'Calcolo le coordinate del piano campagna per i disegni grafici
        If Project.FoundationTypology = 5 And PileCalculator.CurrentSurvey.IsFreeform Then 'valido solo per pendii
            ProfileIndex = 1
            Profile.PointCount = 4
            xs(1) = 0
            ys(1) = 0
            xs(4) = PileCalculator.CurrentSurvey.Vertices(4).X
            ys(4) = PileCalculator.CurrentSurvey.Vertices(4).Y
            ' If vertex 4 has x equal to 0, the Single division yields Infinity or NaN rather than
            ' raising an error.
            Dim gradient As Single = (ys(4) - ys(1)) / (xs(4) - xs(1))
            xs(2) = PileCalculator.CurrentSurvey.Vertices(2).X
            ys(2) = ys(1) + gradient * (xs(2) - xs(1))
            xs(3) = PileCalculator.CurrentSurvey.Vertices(3).X
            ys(3) = ys(2) + gradient * (xs(3) - xs(2))
        End If
        ' Only the first PointCount points are converted, so the unused slots 5 to 8 of a freeform
        ' profile keep unconverted values.
        For i As Integer = 1 To Profile.PointCount
            xs(i) = xs(i) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ys(i) = ys(i) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Next
    End Sub

    'Coordinate Piano Campagna OLD
    Sub Coordinate_OLD(ByRef xs() As Single, ByRef ys() As Single, ByRef count As Short)
        Dim groundAngle As Single

        'Angolo esterno parete
        Dim wallAngle As Single = ProjectState.MathHelper.TrafGrRad(Project.BaseInclination)   'espresso in Radianti
        groundAngle = ProjectState.MathHelper.TrafGrRad(Project.GroundInclination)

        'Ricavo lo spessore complessivo degli strati
        Dim total As Single = 0.0!
        For j As Short = 1 To LayerCount
            total = total + SoilData.Layer(j).Thickness
        Next

        If total <= 5.0! Then total = 5.0!
        total = 0.8 * total 'Asse Asta

        Dim angle As Single = ProjectState.MathHelper.Rad(SlopeAngle)

        'Punto 1 Asse Asta
        xs(1) = 0.0!
        ' Starting at 2B+D keeps the whole drawing above zero for typical inputs: B 2 and D 1 give
        ' a start height of 5.
        ys(1) = 2 * Project.B + Project.D

        'Punto 2
        If SlopeGeometry.SlopeLengthLeft <= 0.0! Then
            xs(2) = total
            ys(2) = ys(1) - (total * Math.Sin(Math.Abs(angle)))
        Else
            xs(2) = SlopeGeometry.SlopeLengthLeft
            ys(2) = ys(1) - (SlopeGeometry.SlopeLengthLeft * Math.Sin(Math.Abs(angle)))
        End If

        'Punto 3
        xs(3) = xs(2)
        ys(3) = ys(2) - Project.D

        'Punto 4
        xs(4) = xs(3) + Project.B + 2.0! * Parameters.BlindingOverhang
        ys(4) = ys(3) - ((Project.B + 2.0! * Parameters.BlindingOverhang) * Math.Sin(wallAngle))

        'Punto 5
        xs(5) = xs(4)
        ys(5) = ys(2)

        'Punto 6
        If MinOffsetRight > 0.0! Then
            Profile.PointCount = 6
            xs(6) = xs(5) + MinOffsetRight
            ys(6) = ys(5)
            'Punto 7 Inclinaz Piano Campagna
            If SlopeGeometry.SlopeLengthRight > 0.0! Then
                xs(7) = xs(6) + (SlopeGeometry.SlopeLengthRight - MinOffsetRight)
                ys(7) = ys(6) - ((SlopeGeometry.SlopeLengthRight - MinOffsetRight) * Math.Sin(groundAngle))
                Profile.PointCount = 7
            End If
        Else
            'Punto 6  Inclin Piano Campagna
            If SlopeGeometry.SlopeLengthRight <= 0.0! Then
                xs(6) = xs(5) + total
                'Pendio
                ys(6) = ys(5) - (total * Math.Sin(groundAngle))
            Else
                xs(6) = xs(5) + SlopeGeometry.SlopeLengthRight
                'Pendio
                ys(6) = ys(5) - (SlopeGeometry.SlopeLengthRight * Math.Sin(groundAngle))
            End If
            Profile.PointCount = 6
        End If

    End Sub

    ''' <summary>
    ''' Returns the footing eccentricity: typologies 1 and 3 give 0 and also reset the stored
    ''' EccentricityValue; typologies 2 and 4 take the centre of the part between the setbacks,
    ''' measured from the footing mid-width, plus State.Geometry.Offset. Other typologies return 0.
    ''' </summary>
    Function CalcoloEccB() As Single
        Dim ecc As Single 'Eccentricita'
        Dim center As Single
        Select Case Project.FoundationTypology
            Case 1, 3
                ecc = 0.0!
                Eccentricity.EccentricityValue = 0.0!
            Case 2, 4
                ' B 2, left setback 0.2, right setback 0.6: centre = 0.2 + (2 - 0.8)/2 = 0.8, so
                ' ecc = 0.8 - 1 + Offset = Offset - 0.2.
                center = Project.SetbackLeft + (Project.B - (Project.SetbackLeft + Project.SetbackRight)) * 0.5
                ecc = center - Project.B * 0.5 + State.Geometry.Offset
        End Select
        CalcoloEccB = ecc
    End Function

    ''' <summary>
    ''' Sums the vertical stress added at base level by up to two finite surcharges, each spread
    ''' over a width that grows with depth; with On Error Resume Next a failing statement is
    ''' skipped, so a surcharge whose step fails contributes whatever its increment last held,
    ''' normally 0.
    ''' </summary>
    Function IncrementoQ_Sovrac() As Single
        On Error Resume Next
        Dim increment1 As Single = 0.0!
        Dim increment2 As Single = 0.0!

        ' A surcharge counts only when its thickness and load are both positive and the base lies
        ' deeper than the surcharge itself.
        If buf(1).LayerThickness > 0.0! And buf(1).Load > 0.0! Then
            If Project.D - buf(1).LayerDepth > 0.0! Then
                ' Total load is Breadth times Height times Load, spread over the breadth widened
                ' on both sides by depth difference times the tangent of a fixed angle in radians,
                ' times Height; e.g. Breadth 2, Height 1, Load 10 give 20 over (2 + 2·Δ·tan) by 1.
                Dim totalLoad As Single = buf(1).Breadth * buf(1).Height * buf(1).Load
                'Base alla profondita' di appoggio del piano di posa
                Dim area As Single = (buf(1).Breadth + 2 * (Project.D - buf(1).LayerDepth) * Math.Tan(0.4707933740191805)) * buf(1).Height
                If area > 0 Then
                    increment1 = totalLoad / area
                End If
            End If
        End If

        If buf(2).LayerThickness > 0.0! And buf(2).Load > 0.0! Then
            If Project.D - buf(2).LayerDepth > 0.0! Then
                Dim totalLoad As Single = buf(2).Breadth * buf(2).Height * buf(2).Load
                'Base alla profondita' di appoggio del piano di posa
                Dim area As Single = (buf(2).Breadth + 2 * (Project.D - buf(2).LayerDepth) * Math.Tan(0.4707933740191805)) * buf(2).Height
                If area > 0 Then
                    increment2 = totalLoad / area
                End If
            End If
        End If
        IncrementoQ_Sovrac = increment1 + increment2
    End Function

    ''' <summary>
    ''' Computes a settlement from SPT blow counts in the zone from the base down to base plus
    ''' influence depth and writes rounded factors and the result into State.BurlandResults. Both
    ''' influenceDepth and limitValue are ByRef and are overwritten for the caller.
    ''' </summary>
    Sub SETTLEMENT_BURLANDJJ(ByRef influenceDepth As Single, ByRef limitValue As Single, ByRef pressure As Single, ByVal layers As Short)
        Dim count As Short, meanBlows As Single, blows As Single

        limitValue = Project.SettlementTime
        Dim pq As Single = pressure
        Dim footWidth As Single = Project.B
        Dim footLength As Single = Project.l

        'pressione efficace alla profondita' del piano di posa della fondazione
        Dim sig As Single = ProjectState.PressureCalc.Calcpress(LayerThickness, LayerWeight, LayerStrength, LayerCount, Project.D, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0.0!)
        ' A zero influence depth is replaced by a quadratic in B and returned to the caller: B 2
        ' gives 1.025 + 0.857 - 0.004, about 1.878.
        If influenceDepth = 0.0! Then influenceDepth = 1.025 + 0.4286 * Project.B - 0.0009910000000000001 * Project.B ^ 2.0#

        'Profondita' alla quale si annulla l'incremento di carico
        Dim h As Single = influenceDepth + Project.D

        count = 0
        Dim blowsSum As Single = 0.0!
        ' 200 is a starting minimum higher than any expected blow count, so the first layer in the
        ' zone always becomes the weakest candidate.
        Dim minBlows As Single = 200.0!
        Dim weakest As Short = 0 'strato piu' compressibile
        Dim total As Single = 0.0!

        For j As Short = 1 To layers
            total = total + SoilData.Layer(j).Thickness
            ' A layer belongs to the zone only when its mid-depth lies between D and D plus
            ' influence depth, inclusive; a thick layer that straddles the zone but has its middle
            ' outside is ignored.
            Dim z As Single = total - SoilData.Layer(j).Thickness * 0.5
            If z >= Project.D And z <= h Then
                'determina lo strato piu' compressibile
                If minBlows > SoilData.Layer(j).SptBlows Then
                    minBlows = SoilData.Layer(j).SptBlows
                    weakest = j
                End If
                count = count + 1

                ' Below a positive water table, blow counts above 15 are halved beyond 15: 25
                ' blows become 20, while 12 stay 12.
                If SoilData.FoundationLayer.WaterDepth > 0.0! And SoilData.FoundationLayer.WaterDepth < z Then
                    If SoilData.Layer(j).SptBlows > 15 Then
                        blows = 15 + 0.5 * (SoilData.Layer(j).SptBlows - 15)
                    Else
                        blows = SoilData.Layer(j).SptBlows
                    End If
                Else
                    blows = SoilData.Layer(j).SptBlows
                End If
                blowsSum = blowsSum + blows
            End If
        Next j

        ' With no layer mid-point in the zone every result except ShapeFactor is zeroed,
        ' AppliedStress still reports the influence depth, and the routine leaves without a
        ' settlement.
        If count <> 0 Then
            meanBlows = blowsSum / count
        Else
            State.BurlandResults.CorrectionFactor = 0.0!
            State.BurlandResults.ReductionFactor = 0.0!
            State.BurlandResults.MeanValue = 0.0!
            State.BurlandResults.AppliedStress = System.Math.Round(influenceDepth, 3)
            State.BurlandResults.DepthFactor = 0.0!
            State.BurlandResults.SettlementTotal = 0.0!
            Exit Sub
        End If

        Dim compressibility As Single
        If meanBlows > 0 Then
            ' Compressibility falls steeply with the mean count: N 10 gives 1.706 / 25.1, about
            ' 0.068; a zero mean gives 0.
            compressibility = 1.706 / meanBlows ^ 1.4
        Else
            compressibility = 0.0!
        End If

        Dim weakThickness As Single
        If weakest > 0 And weakest <= layers Then
            weakThickness = SoilData.Layer(weakest).Thickness 'Spessore dello strato piu' comprimibile
        Else
            ' When no weakest layer was found, the weak thickness is taken as one unit less than
            ' the influence depth.
            weakThickness = influenceDepth - 1.0!
        End If

        Dim thicknessFactor As Single
        If weakThickness < influenceDepth Then
            If influenceDepth > 0.0! Then
                ' Thickness correction for a compressible layer thinner than the zone: thickness 1
                ' with influence depth 2 gives 1 × (2 - 0.5) / 2 = 0.75.
                thicknessFactor = weakThickness * (2.0! - weakThickness / influenceDepth) / influenceDepth
            End If
        Else
            thicknessFactor = 1.0!
        End If
        ' The factor used in the settlement product and reported as ReductionFactor is fixed at 1
        ' here, whatever the branch above computed.
        thicknessFactor = 1.0! 'EC7

        Dim shapeFactor As Single
        'Influenza della forma della fondazione
        If footWidth <> 0 And footWidth <> footLength Then
            ' Shape factor for rectangular footings: L/B 2 gives (2.5 / 2.25)^2, about 1.235; a
            ' square or zero width gives 1.
            shapeFactor = (1.25 * footLength / footWidth / (0.25 + footLength / footWidth)) ^ 2
        Else
            shapeFactor = 1.0!
        End If

        Dim timeFactor As Single
        Dim settlementValue As Single
        ' Times over 3 raise the time factor logarithmically: 30 gives 1.3 + 0.2 × log10(10) =
        ' 1.5; times up to 3 use 1.
        If limitValue > 3.0! Then
            timeFactor = 1.3 + 0.2 * Math.Log10(limitValue / 3.0!)
            ' Settlement is the product of the factors times net pressure (applied minus two
            ' thirds of the base-level stress), compressibility and B^0.7; an applied pressure
            ' below two thirds of that stress gives a negative value.
            settlementValue = shapeFactor * thicknessFactor * timeFactor * ((pq - sig * 2 / 3) * compressibility * (footWidth ^ 0.7))
        Else
            timeFactor = 1.0!
            settlementValue = shapeFactor * thicknessFactor * ((pq - sig * 2 / 3) * compressibility * (footWidth ^ 0.7))
        End If

        State.BurlandResults.ShapeFactor = System.Math.Round(shapeFactor, 3)
        State.BurlandResults.CorrectionFactor = System.Math.Round(compressibility, 3)
        State.BurlandResults.ReductionFactor = System.Math.Round(thicknessFactor, 3)
        State.BurlandResults.MeanValue = meanBlows
        ' AppliedStress stores the influence depth, not a stress, and DepthFactor stores the time
        ' factor.
        State.BurlandResults.AppliedStress = System.Math.Round(influenceDepth, 3)
        State.BurlandResults.DepthFactor = System.Math.Round(timeFactor, 3)
        State.BurlandResults.SettlementTotal = System.Math.Round(settlementValue, 3)

    End Sub

    ''' <summary>
    ''' Checks the input for consistency, counting one failure per failed check (one per layer for
    ''' layer checks) and joining their translated messages; any failure shows a single message box,
    ''' and callers get the count, 0 meaning the data passed.
    ''' </summary>
    Function Congruenza() As Short 'Verifica congruenza parametri
        Dim message As String, j As Short
        message = ""
        Congruenza = 0
        If Project.B <= 0.0! Then message = message & HelpModule.LookupTranslation(475, "") & StringTable.GetText(22704) : Congruenza = Congruenza + 1
        If Project.l <= 0.0! Then message = message & HelpModule.LookupTranslation(476, "") & StringTable.GetText(22704) : Congruenza = Congruenza + 1
        If LayerCount <= 0 Then message = message & HelpModule.LookupTranslation(477, "") & StringTable.GetText(22704) : Congruenza = Congruenza + 1

        For j = 1 To LayerCount
            ' Only in undrained mode (DrainageType 2) must the saturated unit weight be at least
            ' the natural one.
            If Project.DrainageType = 2 Then
                If SoilData.Layer(j).SaturatedUnitWeight < SoilData.Layer(j).UnitWeight Then message = message & HelpModule.LookupTranslation(478, "") & j & StringTable.GetText(22704) : Congruenza = Congruenza + 1
            End If
            If SoilData.Layer(j).UnitWeight = 0.0! Then message = message & HelpModule.LookupTranslation(479, "") & j & StringTable.GetText(22704) : Congruenza = Congruenza + 1

            ' A layer fails when friction angle, cohesion and undrained cohesion are all zero,
            ' since it then has no strength at all.
            If SoilData.Layer(j).FrictionAngle = 0.0! And SoilData.Layer(j).Cohesion = 0.0! And SoilData.Layer(j).UndrainedCohesion = 0.0! Then message = message & HelpModule.LookupTranslation(480, "") & j & StringTable.GetText(22704) : Congruenza = Congruenza + 1
        Next

        ' Ground type must be 1 or 2; any other value counts as one failure.
        If Project.GroundType <> 1 And Project.GroundType <> 2 Then message = message & HelpModule.LookupTranslation(481, "") & StringTable.GetText(22704) : Congruenza = Congruenza + 1
        If Congruenza > 0 Then
            MessageBox.Show(message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Function

    ''' <summary>
    ''' Fills the layer arrays and works out the soil parameters and equivalent unit weight for the
    ''' zone from the base down to D + mi, writing them into SoilData.FoundationLayer and
    ''' BearingPressure. Layer thicknesses are edited during averaging and restored from a copy
    ''' afterwards.
    ''' </summary>
    Sub CalcStrat()
        ' The arrays are re-dimensioned before the zero-layer exit, so they always exist with at
        ' least one element even when there are no layers.
        ReDim LayerStrength(LayerCount), LayerWeight(LayerCount), LayerThickness(LayerCount)
        On Error Resume Next
        If LayerCount = 0 Then Exit Sub

        Dim depth As Single
        Dim je As Short
        Dim phi As Single
        Dim mi As Single
        Dim ml As Short
        Dim influence As Single
        Dim submerged As Single
        Dim waterOffset As Single

        ' Estraggo gamma e spessore dal database
        For j As Short = 1 To LayerCount
            LayerThickness(j) = SoilData.Layer(j).Thickness
            If SoilData.Layer(j).SaturatedUnitWeight = 0.0! Then
                LayerStrength(j) = SoilData.Layer(j).UnitWeight
            Else
                LayerStrength(j) = SoilData.Layer(j).SaturatedUnitWeight
            End If
            LayerWeight(j) = SoilData.Layer(j).UnitWeight 'gamma
        Next

        depth = 0.0!
        'Individua lo strato relativo alla profondita' di posa
        je = 0
        Dim total As Single = 0.0!

        ' Finds the first layer whose bottom, rounded to two decimals, lies below D: layers 1, 2,
        ' 3 with D 1.5 give bottoms 1 and 3, so je is 2 and depth is 3. A base at or below the
        ' last bottom leaves je one past the end, clamped next.
        For je = 1 To LayerCount
            depth = depth + SoilData.Layer(je).Thickness
            If Math.Round(depth, 2) > Math.Round(Project.D, 2) Then Exit For
        Next

        If je > LayerCount Then je = LayerCount

        If je = 0 Then
            MessageBox.Show(HelpModule.LookupTranslation(757, ""), StringTable.GetText(22867), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The layers are copied because the thickness edits for the averaging step below must be
        ' undone before leaving; the copy assumes SoilData.Layer has no more than LayerCount+1
        ' elements.
        Dim backup(LayerCount) As SoilData.SoilLayer
        Array.Copy(SoilData.Layer, backup, SoilData.Layer.Length)

        'Angolo d'attrito nello strato alla profondita' della fondazione
        phi = SoilData.Layer(je).FrictionAngle
        'Criterio AGI 1989
        mi = 0.5 * Project.B * Math.Tan(0.785399 + ProjectState.MathHelper.TrafGrRad(phi) / 2)
        Dim targetDepth As Single = mi + Project.D

        For j As Short = 1 To LayerCount
            total = total + SoilData.Layer(j).Thickness
        Next

        ' If the zone reaches below the bottom of the profile, the last layer is thickened so
        ' InflAlt always finds a layer: total 3, D 1.5, mi 1.732 add 0.232.
        If Project.D + mi > total Then SoilData.Layer(LayerCount).Thickness = SoilData.Layer(LayerCount).Thickness + (Project.D + mi) - total

        ' ml receives the layer holding depth D + mi and influence the part of that layer above
        ' that depth.
        InflAlt(SoilData.Layer, targetDepth, ml, influence)

        With SoilData.FoundationLayer

            'Parametri alla profondita' della fondazione
            Select Case LayerCount
                Case 1
                    .Cohesion = SoilData.Layer(1).Cohesion
                    .FrictionAngle = SoilData.Layer(1).FrictionAngle
                    .UnitWeight = SoilData.Layer(1).UnitWeight
                    .SaturatedUnitWeight = SoilData.Layer(1).SaturatedUnitWeight
                    .ElasticModulus = SoilData.Layer(1).ElasticModulus
                    .PoissonRatio = SoilData.Layer(1).PoissonRatio
                    .AdhesionFactor = SoilData.Layer(1).AdhesionFactor
                    .UndrainedCohesion = SoilData.Layer(1).UndrainedCohesion
                Case Is > 1
                    If Project.CalcMethod = 0 Then
                        .Cohesion = SoilData.Layer(je).Cohesion
                        .FrictionAngle = SoilData.Layer(je).FrictionAngle
                        .UnitWeight = SoilData.Layer(je).UnitWeight
                        .SaturatedUnitWeight = SoilData.Layer(je).SaturatedUnitWeight
                        .ElasticModulus = SoilData.Layer(je).ElasticModulus
                        .PoissonRatio = SoilData.Layer(je).PoissonRatio
                        .AdhesionFactor = SoilData.Layer(je).AdhesionFactor
                        .UndrainedCohesion = SoilData.Layer(je).UndrainedCohesion
                    ElseIf ml = je Then
                        .Cohesion = SoilData.Layer(je).Cohesion
                        .FrictionAngle = SoilData.Layer(je).FrictionAngle
                        .UnitWeight = SoilData.Layer(je).UnitWeight
                        .SaturatedUnitWeight = SoilData.Layer(je).SaturatedUnitWeight
                        .ElasticModulus = SoilData.Layer(je).ElasticModulus
                        .PoissonRatio = SoilData.Layer(je).PoissonRatio
                        .AdhesionFactor = SoilData.Layer(je).AdhesionFactor
                        .UndrainedCohesion = SoilData.Layer(je).UndrainedCohesion
                    ElseIf ml > je Then
                        ' The base layer counts only from D down to its bottom (depth still holds
                        ' that bottom from the search loop) and the deepest layer only down to D +
                        ' mi; e.g. 1.5 and 0.232.
                        SoilData.Layer(je).Thickness = depth - Project.D
                        SoilData.Layer(ml).Thickness = influence

                        Dim sumCohesion As Single = 0.0!
                        Dim thick As Single = 0.0!
                        Dim sumPhi As Single = 0.0!
                        Dim sumGamma As Single = 0.0!
                        Dim sumModulus As Single = 0.0!
                        Dim sumPoisson As Single = 0.0!
                        Dim sumAdhesion As Single = 0.0!
                        Dim sumUndrained As Single = 0.0!
                        Dim sumSaturated As Single = 0.0!
                        For j As Short = je To ml
                            thick = thick + SoilData.Layer(j).Thickness
                            sumCohesion = sumCohesion + SoilData.Layer(j).Cohesion * SoilData.Layer(j).Thickness
                            sumPhi = sumPhi + SoilData.Layer(j).FrictionAngle * SoilData.Layer(j).Thickness
                            sumGamma = sumGamma + SoilData.Layer(j).UnitWeight * SoilData.Layer(j).Thickness
                            sumSaturated = sumSaturated + SoilData.Layer(j).SaturatedUnitWeight * SoilData.Layer(j).Thickness
                            sumModulus = sumModulus + SoilData.Layer(j).ElasticModulus * SoilData.Layer(j).Thickness
                            sumPoisson = sumPoisson + SoilData.Layer(j).PoissonRatio * SoilData.Layer(j).Thickness
                            sumAdhesion = sumAdhesion + SoilData.Layer(j).AdhesionFactor * SoilData.Layer(j).Thickness
                            sumUndrained = sumUndrained + SoilData.Layer(j).UndrainedCohesion * SoilData.Layer(j).Thickness
                        Next
                        .Cohesion = sumCohesion / thick
                        .FrictionAngle = sumPhi / thick
                        .UnitWeight = sumGamma / thick
                        .SaturatedUnitWeight = sumSaturated / thick
                        .ElasticModulus = sumModulus / thick
                        .PoissonRatio = sumPoisson / thick
                        .AdhesionFactor = sumAdhesion / thick
                        .UndrainedCohesion = sumUndrained / thick
                    End If
            End Select

            ' A missing saturated unit weight falls back to the natural one so the submerged
            ' weight below is meaningful.
            If .SaturatedUnitWeight = 0.0! Then .SaturatedUnitWeight = .UnitWeight
            ' Restores the original thicknesses, undoing the extension and trimming made for
            ' averaging.
            Array.Copy(backup, SoilData.Layer, backup.Length)
            'Profondita del piano di falda
            If SoilData.FoundationLayer.WaterDepth > 0.0! Then
                ' Submerged weight is the saturated weight minus the unit weight of water, 9.807.
                submerged = SoilData.FoundationLayer.SaturatedUnitWeight - 9.807
                waterOffset = SoilData.FoundationLayer.WaterDepth - Project.D
                If .WaterDepth >= Project.D And waterOffset < mi Then
                    ' Water inside the zone blends the two weights: mi 2, water 1 below base, γ
                    ' 18, γ' 10.193 give 0.75 × 18 + 0.25 × 10.193 ≈ 16.05; water at the base
                    ' gives γ' and at the zone bottom γ. With the offset exactly equal to mi, no
                    ' branch applies and BearingPressure keeps its earlier value.
                    BearingPressure = (2 * mi - waterOffset) * waterOffset / mi ^ 2.0# * SoilData.FoundationLayer.UnitWeight +
                        submerged / mi ^ 2 * (mi - waterOffset) ^ 2
                ElseIf .WaterDepth > Project.D And waterOffset > mi Then
                    BearingPressure = SoilData.FoundationLayer.UnitWeight
                ElseIf SoilData.FoundationLayer.WaterDepth > 0.0! And SoilData.FoundationLayer.WaterDepth < Project.D Then
                    BearingPressure = submerged
                End If
            Else
                BearingPressure = SoilData.FoundationLayer.UnitWeight
            End If

            'Scavo: gamma sotto piano campagna
            If SoilData.FoundationLayer.WaterDepth < 0.0! Then
                submerged = SoilData.FoundationLayer.SaturatedUnitWeight - 9.807
                BearingPressure = submerged
            End If

            'Condizione non drenata
            If Project.DrainageType = 2 Then
                BearingPressure = SoilData.FoundationLayer.SaturatedUnitWeight
                .FrictionAngle = 0.0!
                If .UndrainedCohesion > 0.0! Then
                    .Cohesion = .UndrainedCohesion
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Alternative averaging of the zone below the base: sums full layers from je to ml-1 plus only
    ''' the influence part of layer ml, applies drainage and water-table rules, and finally takes
    ''' the elastic modulus of the layer found by FindLayer.
    ''' </summary>
    Sub CalcStrat_OLD()
        On Error Resume Next
        Dim message As String, phi As Single, j As Short, mi As Single, influence As Single
        Dim thick As Object, sumCohesion As Object, sumSaturated As Object, waterOffset As Object
        Dim sumPhi As Single, sumGamma As Single, submerged As Single, sumPoisson As Single, sumModulus As Single
        Dim ml As Short
        Dim total As Single, targetDepth As Single, sumAdhesion As Single, sumUndrained As Single
        Dim je As Short
        Dim reached As Single

        If LayerCount = 0 Then
            MessageBox.Show(StringTable.GetText(22927), StringTable.GetText(18850), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Copia temporanea degli strati
        Dim backup(LayerCount) As SoilData.SoilLayer
        Array.Copy(SoilData.Layer, backup, SoilData.Layer.Length)

        je = 0
        For je = 1 To LayerCount
            reached = reached + SoilData.Layer(je).Thickness
            If Math.Round(reached, 2) > Math.Round(Project.D, 2) Then Exit For
        Next

        If je = 0 Then
            MessageBox.Show(HelpModule.LookupTranslation(1194, StringTable.GetText(30686)), StringTable.GetText(18850), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Angolo d'attrito nello strato alla profondita' della fondazione
        phi = SoilData.Layer(je).FrictionAngle

        'Criterio AGI 1989
        mi = 0.5 * Project.B * Math.Tan(0.785399 + ProjectState.MathHelper.TrafGrRad(phi) / 2)

        ' A single layer is simply deepened to D + mi; with several, the last one takes the
        ' shortfall.
        Select Case LayerCount
            Case 1
                If SoilData.Layer(1).Thickness < Project.D + mi Then
                    SoilData.Layer(1).Thickness = Project.D + mi
                End If
            Case Is > 1
                total = 0.0!
                For j = 1 To LayerCount
                    total = total + SoilData.Layer(j).Thickness
                Next
                If Project.D + mi > total Then SoilData.Layer(LayerCount).Thickness = SoilData.Layer(LayerCount).Thickness + (Project.D + mi) - total

        End Select

        targetDepth = mi + Project.D

        InflAlt(SoilData.Layer, targetDepth, ml, influence)
        ' When the zone ends in the base layer, its thickness becomes influence, which InflAlt
        ' measures from that layer's top; otherwise it becomes the part below the base.
        If ml = je Then
            SoilData.Layer(je).Thickness = influence
        Else
            SoilData.Layer(je).Thickness = reached - Project.D
        End If

        sumCohesion = 0 : thick = 0 : sumPhi = 0.0! : sumGamma = 0.0! : sumSaturated = 0
        sumModulus = 0.0! : sumPoisson = 0.0! : sumAdhesion = 0.0! : sumUndrained = 0.0!

        ' The loop stops before ml because the deepest layer is added below with only its
        ' influence thickness.
        For j = je To ml - 1
            'Media ponderata dei parametri geotecnici
            thick = thick + SoilData.Layer(j).Thickness
            sumCohesion = sumCohesion + SoilData.Layer(j).Cohesion * SoilData.Layer(j).Thickness
            sumPhi = sumPhi + SoilData.Layer(j).FrictionAngle * SoilData.Layer(j).Thickness
            sumGamma = sumGamma + SoilData.Layer(j).UnitWeight * SoilData.Layer(j).Thickness
            sumSaturated = sumSaturated + SoilData.Layer(j).SaturatedUnitWeight * SoilData.Layer(j).Thickness
            sumModulus = sumModulus + SoilData.Layer(j).ElasticModulus * SoilData.Layer(j).Thickness
            sumPoisson = sumPoisson + SoilData.Layer(j).PoissonRatio * SoilData.Layer(j).Thickness
            sumAdhesion = sumAdhesion + SoilData.Layer(j).AdhesionFactor * SoilData.Layer(j).Thickness
            sumUndrained = sumUndrained + SoilData.Layer(j).UndrainedCohesion * SoilData.Layer(j).Thickness
        Next

        'Valore dell'ultimo strato interessato dal bulbo
        sumCohesion = sumCohesion + SoilData.Layer(ml).Cohesion * influence
        sumPhi = sumPhi + SoilData.Layer(ml).FrictionAngle * influence
        sumGamma = sumGamma + SoilData.Layer(ml).UnitWeight * influence
        sumSaturated = sumSaturated + SoilData.Layer(ml).SaturatedUnitWeight * influence
        sumModulus = sumModulus + SoilData.Layer(ml).ElasticModulus * influence
        sumPoisson = sumPoisson + SoilData.Layer(ml).PoissonRatio * influence
        sumAdhesion = sumAdhesion + SoilData.Layer(ml).AdhesionFactor * influence
        sumUndrained = sumUndrained + SoilData.Layer(ml).UndrainedCohesion * influence
        thick = thick + influence

        ' A zero total thickness falls back to the first layer's parameters rather than dividing
        ' by zero.
        If thick > 0 Then 'Valore ponderale
            SoilData.FoundationLayer.Cohesion = sumCohesion / thick
            SoilData.FoundationLayer.FrictionAngle = sumPhi / thick
            SoilData.FoundationLayer.UnitWeight = sumGamma / thick
            SoilData.FoundationLayer.SaturatedUnitWeight = sumSaturated / thick
            SoilData.FoundationLayer.ElasticModulus = sumModulus / thick
            SoilData.FoundationLayer.PoissonRatio = sumPoisson / thick
            SoilData.FoundationLayer.AdhesionFactor = sumAdhesion / thick
            SoilData.FoundationLayer.UndrainedCohesion = sumUndrained / thick
        Else
            'Se gli strati sotto la fondazione hanno spessore nullo
            SoilData.FoundationLayer.UndrainedCohesion = SoilData.Layer(1).UndrainedCohesion
            SoilData.FoundationLayer.Cohesion = SoilData.Layer(1).Cohesion
            SoilData.FoundationLayer.FrictionAngle = SoilData.Layer(1).FrictionAngle
            SoilData.FoundationLayer.UnitWeight = SoilData.Layer(1).UnitWeight
            SoilData.FoundationLayer.SaturatedUnitWeight = SoilData.Layer(1).SaturatedUnitWeight
            SoilData.FoundationLayer.ElasticModulus = SoilData.Layer(1).ElasticModulus
            SoilData.FoundationLayer.PoissonRatio = SoilData.Layer(1).PoissonRatio
            SoilData.FoundationLayer.AdhesionFactor = SoilData.Layer(1).AdhesionFactor
        End If

        ' CalcMethod 0 discards the average and uses the layer at base depth, as CalcStrat does.
        If Project.CalcMethod = 0 Then
            SoilData.FoundationLayer.Cohesion = SoilData.Layer(je).Cohesion
            SoilData.FoundationLayer.FrictionAngle = SoilData.Layer(je).FrictionAngle
            SoilData.FoundationLayer.UnitWeight = SoilData.Layer(je).UnitWeight
            SoilData.FoundationLayer.SaturatedUnitWeight = SoilData.Layer(je).SaturatedUnitWeight
            SoilData.FoundationLayer.ElasticModulus = SoilData.Layer(je).ElasticModulus
            SoilData.FoundationLayer.PoissonRatio = SoilData.Layer(je).PoissonRatio
            SoilData.FoundationLayer.AdhesionFactor = SoilData.Layer(je).AdhesionFactor
            SoilData.FoundationLayer.UndrainedCohesion = SoilData.Layer(je).UndrainedCohesion
        End If

        phi = SoilData.FoundationLayer.FrictionAngle
        ' mi is recomputed with the averaged friction angle for the water-table check below.
        mi = 0.5 * Project.B * Math.Tan(0.785399 + ProjectState.MathHelper.TrafGrRad(phi) / 2)

        'Terreno in presenza di Falda
        Select Case Project.DrainageType
            ' Drained (1) uses submerged weight; undrained (2) uses saturated weight with φ 0 and
            ' undrained cohesion; any other type only shows a message and leaves submerged at 0.
            Case 1
                submerged = SoilData.FoundationLayer.SaturatedUnitWeight - 9.807
            Case 2
                If SoilData.FoundationLayer.SaturatedUnitWeight = 0.0! Then SoilData.FoundationLayer.SaturatedUnitWeight = SoilData.FoundationLayer.UnitWeight
                'Condizione non drenata
                submerged = SoilData.FoundationLayer.SaturatedUnitWeight
                SoilData.FoundationLayer.FrictionAngle = 0.0!
                If SoilData.FoundationLayer.UndrainedCohesion > 0.0! Then
                    SoilData.FoundationLayer.Cohesion = SoilData.FoundationLayer.UndrainedCohesion
                End If
            Case Else
                message = StringTable.GetText(29665)
                MessageBox.Show(message, StringTable.GetText(18850), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select

        waterOffset = SoilData.FoundationLayer.WaterDepth - Project.D

        ' Same blend as in CalcStrat, applied only when the water lies from the base down to less
        ' than mi below it and a saturated weight exists.
        If waterOffset < mi And waterOffset >= 0 And SoilData.FoundationLayer.SaturatedUnitWeight > 0.0! Then
            BearingPressure = (2 * mi - waterOffset) * waterOffset / mi ^ 2.0# * SoilData.FoundationLayer.UnitWeight +
                submerged / mi ^ 2 * (mi - waterOffset) ^ 2
        ElseIf Project.DrainageType = 1 Then
            BearingPressure = SoilData.FoundationLayer.UnitWeight
        Else
            'Livello falda al piano campagna
            If SoilData.FoundationLayer.WaterDepth = 0.0! Then SoilData.FoundationLayer.UnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight

            BearingPressure = SoilData.FoundationLayer.SaturatedUnitWeight
        End If

        ' Water between ground and base averages the unit weight over the embedment: D 2, water at
        ' 1, γ 18, γ' 10 give (18 + 10) / 2 = 14.
        If SoilData.FoundationLayer.WaterDepth > 0.0! And SoilData.FoundationLayer.WaterDepth < Project.D And SoilData.FoundationLayer.SaturatedUnitWeight > 0.0! And Project.D > 0.0! Then
            SoilData.FoundationLayer.UnitWeight = (SoilData.FoundationLayer.UnitWeight * SoilData.FoundationLayer.WaterDepth + submerged * (Project.D - SoilData.FoundationLayer.WaterDepth)) / Project.D
            BearingPressure = submerged
        End If

        je = FindLayer()

        'Elasticita dello strato di appoggio
        SoilData.FoundationLayer.ElasticModulus = SoilData.Layer(je).ElasticModulus

        Array.Copy(backup, SoilData.Layer, backup.Length)

    End Sub

    ''' <summary>
    ''' Walks the cumulative thickness and stops at the first layer whose bottom reaches
    ''' targetDepth: layers 1, 2, 3 and target 3.2 give sums 1, 3, 6, so layerIndex 3 and influence
    ''' 3 - 2.8 = 0.2. If the target lies below all layers, both outputs keep the caller's values.
    ''' </summary>
    Private Sub InflAlt(ByRef layers() As SoilData.SoilLayer, ByRef targetDepth As Single, ByRef layerIndex As Short,
                        ByRef influence As Single)
        Dim excess As Single, sum As Single = 0.0!
        For k As Short = 1 To LayerCount
            sum = sum + layers(k).Thickness
            If sum >= targetDepth Then
                'strato raggiunto dal bulbo di pressioni indotto dalla fondazione
                layerIndex = k
                excess = sum - targetDepth
                influence = layers(k).Thickness - excess
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Computes the settlement of the single layer containing depth, using the strain-influence
    ''' factor at depth below the base, a depth factor and a creep factor; results go to result in
    ''' hundredths of the input length unit. depth is ByRef and may be moved to the middle of the
    ''' part of the layer below the base.
    ''' </summary>
    Sub Cedimenti_Schmertmann(ByRef pressure As Single, ByRef timeYears As Single, ByVal length As Single,
        ByVal width As Single, ByRef depth As Single, ByRef result As SettlementValues)

        Dim thick As Single, referenceDepth As Single, embedmentFactor As Single, peak As Single
        Dim strain As Single, creep As Single
        Dim layerIndex As Short = 0
        Dim topDepth() As Single, bottomDepth() As Single, modulus() As Single

        'profondita' di riferimento
        If SchmertmannMode = 0 Then
            If length / width >= 10 Then
                referenceDepth = 2
            Else
                referenceDepth = 1.0!
            End If
        ElseIf SchmertmannMode = 1 Then
            referenceDepth = 1.0!
        ElseIf SchmertmannMode = 2 Then
            referenceDepth = 2.0!
        End If

        ReDim topDepth(LayerCount), bottomDepth(LayerCount)
        'Spessori ricavati dal database
        bottomDepth(0) = 0.0!

        For i As Short = 1 To LayerCount
            topDepth(i) = bottomDepth(i - 1)
            bottomDepth(i) = topDepth(i) + SoilData.Layer(i).Thickness
        Next i

        'indica in quale strato e' inserito il punto
        For i As Short = 1 To LayerCount
            ' Strict bounds mean a depth exactly on a layer boundary matches no layer and
            ' layerIndex stays 0.
            If depth > topDepth(i) And depth < bottomDepth(i) Then layerIndex = i : Exit For
        Next i

        'pressione efficace alla profondita' del piano di posa della fondazione
        Dim sig As Single = ProjectState.PressureCalc.Calcpress(LayerThickness, LayerWeight, LayerStrength, LayerCount, Project.D, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0.0!)
        ' Net pressure is the applied pressure minus the effective stress at base level; zero or
        ' negative net pressure shows a message and leaves result untouched.
        Dim netPressure As Single = pressure - sig 'pressione efficace netta

        If netPressure <= 0.0! Then
            MessageBox.Show(HelpModule.LookupTranslation(755, ""), StringTable.GetText(29006), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'Fattore di approfondimento, minimo 0.5
        embedmentFactor = 1.0! - 0.5 * sig / netPressure
        If embedmentFactor < 0.5 Then embedmentFactor = 0.5!

        thick = SoilData.Layer(layerIndex).Thickness

        ' If the base lies inside this layer, only the part below the base counts and the
        ' evaluation depth moves to its middle.
        If Project.D > topDepth(layerIndex) And Project.D < bottomDepth(layerIndex) Then
            thick = bottomDepth(layerIndex) - Project.D
            depth = Project.D + thick * 0.5
        End If

        Dim z As Single = depth - Project.D
        ' Effective stress at D + B/2, the depth of peak strain influence, used to scale the peak
        ' factor.
        Dim qlat As Single = ProjectState.PressureCalc.Calcpress(LayerThickness, LayerWeight, LayerStrength, LayerCount, Project.D + width * 0.5, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0.0!)

        'Valore di picco del fattore di deformazione
        peak = 0.5! + 0.1 * Math.Sqrt(netPressure / qlat)

        ReDim modulus(UBound(SoilData.Layer))

        ' Square profile rises from 0.1 at the base to the peak at B/2 and falls to 0 at 2B; e.g.
        ' B 2, z 0.5, peak 0.7 give 0.1 + 0.5·0.6·2/2 = 0.4. The strip profile runs 0.2, peak at
        ' B, 0 at 4B.
        If referenceDepth = 1 Then
            If z <= 0.5 * width Then
                strain = 0.1 + (z * (peak - 0.1) * 2.0#) / width
            ElseIf z > 0.5 * width And z <= 2.0! * width Then
                strain = peak - ((z - (0.5 * width)) * peak * 2.0#) / (3 * width)
            Else
                strain = 0.0!
            End If
        Else
            If z <= width Then
                strain = 0.2 + (z * (peak - 0.2)) / width
            ElseIf z > width And z <= 4.0! * width Then
                strain = peak - (z - width) * peak / (3.0! * width)
            Else
                strain = 0.0!
            End If
        End If

        For j As Short = 1 To UBound(SoilData.Layer)
            modulus(j) = SoilData.Layer(j).ElasticModulus
        Next

        ' With active piles the moduli are replaced by equivalent values from PileCalculator
        ' before the layer's modulus is picked.
        If PileCalculator.CurrentSurvey.Piles.IsActive Then modulus = PileCalculator.CalcoloElasticitaEquivale(modulus)

        Dim layerModulus As Single = modulus(layerIndex)

        If timeYears > 0.1 Then
            ' Creep grows with the log of time over 0.1: 10 years give 1 + 0.2·2 = 1.4.
            creep = 1.0# + 0.2 * Math.Log10(timeYears / 0.1)
        Else
            creep = 1.0!
        End If

        ' Settlement = depth factor × net pressure × strain factor × thickness / modulus; creep is
        ' the part added by the time factor.
        result.SettlementElastic = embedmentFactor * netPressure * strain * thick / layerModulus
        result.SettlementFinal = result.SettlementElastic * creep
        result.SettlementCreep = result.SettlementFinal - result.SettlementElastic

        ' Values are scaled by 100 and rounded to two decimals after creep is computed, so the
        ' three stay consistent with each other.
        result.SettlementElastic = System.Math.Round(result.SettlementElastic * 100.0!, 2)
        result.SettlementFinal = System.Math.Round(result.SettlementFinal * 100.0!, 2)
        result.SettlementCreep = System.Math.Round(result.SettlementCreep * 100.0!, 2)

    End Sub

    ''' <summary>
    ''' Returns the base pressure: typologies 1, 3 and 4 reuse the stored GeometryAlt.Ratio;
    ''' typology 2 divides GeometryAlt.Length by the reduced area (B - 2·Offset)(L - 2·Slope), e.g.
    ''' 1000 over 1.6 × 2.8 ≈ 223.2. A non-positive area, or any other typology, gives 0.
    ''' </summary>
    Function PressioneFondazione() As Single
        Dim value As Single = 0.0!
        Select Case Project.FoundationTypology
            Case 1, 3, 4
                value = State.GeometryAlt.Ratio
            Case 2
                Dim reducedWidth As Single = Project.B - 2 * State.GeometryAlt.Offset
                Dim reducedLength As Single = Project.l - 2 * State.GeometryAlt.Slope
                If reducedWidth * reducedLength > 0.0! Then value = State.GeometryAlt.Length / (reducedWidth * reducedLength)
        End Select
        PressioneFondazione = value
    End Function

    Sub calcstran()
    End Sub

    ''' <summary>
    ''' Computes the limit pressure for a range of footing widths and appends each to limits from
    ''' index 1; method picks the bearing routine. Project.B is changed during the sweep and
    ''' restored at the end and in the error handler; maxCount above 0 caps the number of widths.
    ''' </summary>
    Sub CaricolimiteV(ByRef method As Short, ByRef limits() As Single, ByVal baseWidth As Single,
                      ByRef coefficient As Single, ByRef maxCount As Short, ByVal useBaseWidth As Boolean)
        Dim width As Single, savedWidth As Single
        Dim count As Short
        Dim freeMat As Single() = Nothing

        On Error GoTo L3

        savedWidth = Project.B
        count = 0

        Dim last As Short = UBound(SoilData.Layer)
        Dim s As Short
        Dim gamma As Single
        Dim thicknesses(last) As Single, gammas(last) As Single, saturatedGammas(last) As Single
        Dim frictions(last) As Single, cohesions(last) As Single, undrained(last) As Single
        For s = 1 To last
            thicknesses(s) = SoilData.Layer(s).Thickness : gammas(s) = SoilData.Layer(s).UnitWeight
            saturatedGammas(s) = SoilData.Layer(s).SaturatedUnitWeight
            frictions(s) = SoilData.Layer(s).FrictionAngle : cohesions(s) = SoilData.Layer(s).Cohesion

            undrained(s) = SoilData.Layer(s).UndrainedCohesion
        Next

        'Corregge il Gamma
        gamma = ProjectState.BearingSoil.Term_GammaD(Project.DrainageType, LayerCount, Project.EmbedmentType, Project.EmbedmentHeight, SoilData.FoundationLayer.WaterDepth, Project.D, thicknesses, gammas, saturatedGammas)

        Dim soilTitle As String = HelpModule.LookupTranslation(638, StringTable.GetText(32320) & Chr(224))
        Dim rockTitle As String = HelpModule.LookupTranslation(1030, StringTable.GetText(32363) & Chr(232) & StringTable.GetText(32634))
        HelpModule.LookupTranslation(786, StringTable.GetText(32536))
        HelpModule.LookupTranslation(760, "")
        HelpModule.LookupTranslation(761, "")

        Dim rst As LoadcapCore.BearingCapacitySoil.RisultatiStructure = Nothing

        ' A zero minimum width is replaced by 0.2 and saved back into the general parameters.
        If ProjectState.GeneralParams.WidthMin = 0 Then ProjectState.GeneralParams.WidthMin = 0.2
        Dim startWidth As Single = ProjectState.GeneralParams.WidthMin

        ' A tenth of a step is added so Single rounding cannot drop the last width: 0.2 to 1.0 in
        ' steps of 0.2 ends at 1.02 and gives five widths.
        Dim endWidth As Single = ProjectState.GeneralParams.WidthMax + (ProjectState.GeneralParams.WidthStep * 0.1)
        Dim stepWidth As Single = ProjectState.GeneralParams.WidthStep

        'Ciclo sulla larghezza della fondazione
        For width = startWidth To endWidth Step stepWidth

            Project.B = width

            ' baseWidth is ByVal, so following the current width only affects this call.
            If useBaseWidth Then baseWidth = Project.B

            ' Strata are recomputed per width because the stress-zone depth mi and hence the
            ' averaged parameters depend on B.
            CalcStrat()

            ' A non-positive adhesion factor defaults to 0.8 before any routine reads it, and the
            ' default stays in FoundationLayer.
            If SoilData.FoundationLayer.AdhesionFactor <= 0.0! Then SoilData.FoundationLayer.AdhesionFactor = 0.8
            ' Methods 0 to 5 map to Hansen, Terzaghi, Meyerhof, Vesic, Terzaghi for rock and
            ' Zienkiewicz for rock; any other value runs no routine, so rst keeps the previous
            ' width's result.
            Select Case method
                Case 0 ' Hansen
                    ProjectState.BearingSoil.A_Hansen(gamma, Project.FoundationTypology, State.NgammaReducedPhi, DrainedCondition, CaseCode, State.SeismicKv, State.SeismicAnalysisType,
                                    State.SeismicKh, Project.DrainageType, MinOffsetRight, State.UnitDepthFactors, soilTitle, EffectiveWidth, Project.GroundInclination, BearingPressure, IsShallow, UseTerzaghiCorrection,
                                    SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, Project.bxn, 0.0!, 0.0!, Eccentricity.ShearStrength, Eccentricity.EccentricityValue, Project.BaseInclination,
                                    Project.B, baseWidth, Project.D, rst, freeMat)

                Case 1 ' Terzaghi
                    ProjectState.BearingSoil.A_Terzaghi(gamma, EffectiveWidth, Project.GroundInclination, Project.FoundationTypology, MinOffsetRight, IsShallow, UseTerzaghiCorrection, State.SeismicAnalysisType, DrainedCondition,
                                         CaseCode, State.SeismicKh, State.SeismicKv, Project.DrainageType, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, Project.B,
                                         BearingPressure, Project.D, baseWidth, Project.bxn, rst, freeMat)

                Case 2 ' Meyerhof
                    ProjectState.BearingSoil.A_Meyerhof(gamma, Project.GroundInclination, Project.FoundationTypology, State.NgammaReducedPhi, DrainedCondition, CaseCode, State.UnitDepthFactors, State.SeismicAnalysisType,
                                         State.SeismicKh, State.SeismicKv, Project.DrainageType, MinOffsetRight, EffectiveWidth, soilTitle, IsShallow, UseTerzaghiCorrection, coefficient, 0.0!, 0.0!,
                                         0.0!, BearingPressure, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, Project.BaseInclination, Project.B, baseWidth, Project.D, rst, freeMat)

                Case 3 ' Vesic
                    ProjectState.BearingSoil.A_Vesic(gamma, Project.FoundationTypology, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, State.NgammaReducedPhi, State.SeismicAnalysisType,
                                         CaseCode, State.SeismicKv, State.SeismicKh, DrainedCondition, MinOffsetRight, State.UnitDepthFactors, EffectiveWidth, IsShallow, UseTerzaghiCorrection,
                                         Project.DrainageType, soilTitle, Project.GroundInclination, BearingPressure, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, Project.bxn, coefficient, 0.0!, 0.0!,
                                         0.0!, Project.BaseInclination, Project.B, baseWidth, Project.D, rst, freeMat)

                Case 4 ' Terzaghi roccia
                    ProjectState.BearingRock.Terzaghi_Roccia(gamma, Project.EmbedmentType, Project.D, Project.EmbedmentHeight, DrainedCondition, State.SeismicAnalysisType, State.SeismicKh,
                                               State.SeismicKv, Project.DrainageType, baseWidth, Project.B, SoilData.FoundationLayer.Cohesion, rockTitle, SoilData.FoundationLayer.FrictionAngle,
                                               SoilData.FoundationLayer.UnitWeight, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, SoilData.FoundationLayer.AdhesionFactor, rst, freeMat,
                                               0.0!, 0.0!, 0.0!)

                Case 5 ' Zienkiewicz roccia
                    ProjectState.BearingRock.Zienkiewicz_Rock(DrainedCondition, State.SeismicKh, State.SeismicKv, Project.DrainageType, State.SeismicAnalysisType, rockTitle, Project.EmbedmentType,
                                            Project.D, Project.EmbedmentHeight, baseWidth, Project.B, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle,
                                            SoilData.FoundationLayer.UnitWeight, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, SoilData.FoundationLayer.AdhesionFactor, rst, freeMat)

            End Select

            'carico limite
            Dim limit As LimitStateResult = LimiteConvert(rst)

            count = count + 1
            ' ReDim Preserve grows limits by one each width, so it always holds exactly count
            ' values from index 1.
            ReDim Preserve limits(count)
            limits(count) = limit.LimitPressure
            If maxCount > 0 AndAlso count >= maxCount Then Exit For
        Next

        Project.B = savedWidth

        Exit Sub
L3:
        If savedWidth > 0.0! Then Project.B = savedWidth

    End Sub

    ''' <summary>
    ''' Ground-profile points for drawing; the arrays hold indexes 0 to 10, and Initialize must be
    ''' called to allocate them because VBFixedArray does not size a structure's arrays by itself.
    ''' </summary>
    Structure SlopeProfile
        Dim PointCount As Short 'Numero di punti del Piano Campagna
        <VBFixedArray(10)> Dim bwl() As Single 'X del piano Campagna
        <VBFixedArray(10)> Dim YCoordinates() As Single 'Y del piano Campagna
        Public Sub Initialize()
            ReDim bwl(10)
            ReDim YCoordinates(10)
        End Sub
    End Structure

    ''' <summary>
    ''' Returns the index of the layer containing the base: layers 1, 2 with D 1 give sums 1 (not
    ''' beyond D) and 3, so 2. A base exactly on a boundary goes to the lower layer, a base below
    ''' all layers gives LayerCount, and zero layers give 0.
    ''' </summary>
    Function FindLayer() As Short
        Dim j As Short, total As Single
        j = 0
        Do
            j = j + 1
            If j > LayerCount Then
                j = LayerCount
                Exit Do
            End If
            total = total + SoilData.Layer(j).Thickness
        Loop While total <= Project.D
        If j < 0 Then j = 1
        FindLayer = j
    End Function

    ''' <summary>
    ''' Builds time-settlement curves: each layer whose bottom lies below the base gets the same
    ''' final settlement, and each layer with a positive consolidation coefficient gets ten points
    ''' at 10 to 100% consolidation with their times. Early exits leave progress sized (0, 10) and
    ''' times as the caller passed it.
    ''' </summary>
    Sub Decorso_Cedimenti_T(ByRef settlements() As Single, ByRef progress(,) As Single, ByRef times(,) As Single, ByRef reference As Single)
        'settlements() cedimento finale per strato
        ReDim settlements(LayerCount)
        ReDim progress(0, 10)

        On Error Resume Next

        Dim depthSum As Single, mid As Single, thick As Single, cv As Single
        Dim k As Short

        Dim ecc As Single = CalcoloEccB()

        If LayerCount = 0 Then
            MessageBox.Show(HelpModule.LookupTranslation(758, ""), StringTable.GetText(31762), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A zero base pressure, for example from a non-positive reduced area, stops the
        ' calculation with a message; so does an eccentricity beyond half the width.
        Dim als As Single = PressioneFondazione()
        If als = 0.0! Then MessageBox.Show(HelpModule.LookupTranslation(759, ""), HelpModule.LookupTranslation(294, ""), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        If ecc > 0.5 * Project.B Then
            MessageBox.Show(StringTable.GetText(31986), StringTable.GetText(31730), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Cedimento finale degli strati sotto il piano di posa
        For j As Short = 1 To LayerCount
            depthSum = depthSum + SoilData.Layer(j).Thickness
            mid = depthSum - SoilData.Layer(j).Thickness * 0.5
            ' mid plus half the thickness is the layer bottom, so layers wholly above the base get
            ' no settlement.
            If mid + SoilData.Layer(j).Thickness * 0.5 > Project.D Then
                ' The final settlement stored in Settlement is scaled by 100 into the per-layer
                ' values.
                settlements(j) = Settlement.SettlementFinal * 100.0!
            End If
        Next

        Dim percent(10) As Short
        Dim timeFactor(10) As Single

        'Grado di consolidazione e fattore tempo
        percent(1) = 10 : timeFactor(1) = 0.0077
        percent(2) = 20 : timeFactor(2) = 0.0314
        percent(3) = 30 : timeFactor(3) = 0.0707
        percent(4) = 40 : timeFactor(4) = 0.126
        percent(5) = 50 : timeFactor(5) = 0.196
        percent(6) = 60 : timeFactor(6) = 0.286
        percent(7) = 70 : timeFactor(7) = 0.403
        percent(8) = 80 : timeFactor(8) = 0.567
        percent(9) = 90 : timeFactor(9) = 0.848
        percent(10) = 100 : timeFactor(10) = 1.0#

        ReDim progress(LayerCount, 10)
        ReDim times(LayerCount, 10)

        For j As Short = 1 To LayerCount
            thick = SoilData.Layer(j).Thickness
            cv = SoilData.Layer(j).ConsolidationCoefficient
            If cv > 0.0! Then
                k = 1

                Do
                    progress(j, k) = settlements(j) * percent(k) / 100.0!
                    ' Time = Tv·(H·100)^2 / cv, divided by 3600 and 24 to go from seconds to days:
                    ' H 2 gives 40000, so at 50% (Tv 0.196) and cv 0.001 it is 7.84e6 s, about
                    ' 90.7 days.
                    times(j, k) = (timeFactor(k) * (thick * 100.0!) ^ 2) / cv / 3600 / 24
                    k = k + 1
                Loop While k <= 10
            End If
        Next

    End Sub

    ''' <summary>
    ''' Computes Nq and Nc for a footing on a slope: it builds the horizontal-ground factors, then
    ''' reduces them by comparing failure-mechanism lengths and areas on the slope with those on
    ''' level ground. Cohesion and surcharge are divided by unit weight, and a zero unit weight
    ''' returns without touching the outputs.
    ''' </summary>
    Sub FondazionePendio(ByRef unitWeight As Single, ByRef surcharge As Single, ByRef cohesion As Single, ByRef frictionAngle As Single, ByRef slopeInclination As Single, ByRef nqFactor As Single, ByRef ncFactor As Object)

        ' On any error a message is shown and Resume Next carries on with the next statement, so
        ' the outputs may come from partly computed values.
        On Error GoTo L0

        'Fattori di capacita' portante per fondazione su pendio

        If unitWeight = 0.0! Then Exit Sub

        Dim c As Single = cohesion / unitWeight
        Dim q As Single = surcharge / unitWeight
        Dim phi As Single = frictionAngle
        Dim beta As Single = slopeInclination
        Dim phiInput As Single = phi

        phi = phi * 0.017453! 'Trasformata in radianti
        ' Friction is floored at 0.005 rad so tanPhi never reaches zero in the divisions below.
        If phi <= 0.01 Then phi = 0.005!

        Dim tanPhi As Single = Math.Tan(phi)
        Dim kp As Single = Math.Tan(0.7854 + phi / 2) ^ 2
        ' Level-ground factors: φ 30 gives Kp 3, e^(π·0.577) ≈ 6.13, Nq ≈ 18.4 and Nc ≈ 17.4 /
        ' 0.577 ≈ 30.1; zero friction input gives Nc 5.14.
        Dim nq As Single = kp * Math.Exp(3.14159 * tanPhi)
        Dim nc As Single = (nq - 1) / tanPhi
        If phiInput = 0.0! Then nc = 5.14!

        Dim r0 As Single = 1 / (2 * Math.Cos(0.7854 + phi / 2))

        Dim inclination As Single = beta
        ' Slope inclination is floored at 0.001 degrees; at exactly that floor both ratios are
        ' later set to 1, so flat ground keeps the level-ground factors.
        If inclination <= 0.001 Then inclination = 0.001!
        beta = inclination

        'Pendio inclinato
        Dim theta As Single = (90 - beta) * 0.017453!
        Dim omega As Single = 2.35619 - theta - phi / 2
        Dim psi As Single = 0.7854 - theta + phi / 2
        beta = beta * 0.017453!

        Dim rf As Single = r0 * Math.Exp(theta * tanPhi)
        Dim a1 As Single = q * Math.Sin(beta) + c * Math.Cos(beta) - rf * Math.Sin(beta) * Math.Cos(omega) + rf * Math.Cos(beta) * Math.Sin(omega)
        a1 = a1 / (Math.Sin(beta) * Math.Cos(psi) - Math.Cos(beta) * Math.Sin(psi))
        Dim n1 As Single = (c + rf * Math.Sin(omega) + a1 * Math.Sin(psi)) / Math.Sin(beta)
        Dim k1 As Single = Math.Sqrt((n1 * Math.Sin(beta) - c) ^ 2 + (n1 * Math.Cos(beta) + q) ^ 2)
        Dim spiral As Single = Math.Sqrt(1 + tanPhi ^ 2) * r0 * (Math.Exp(theta * tanPhi) - 1) / tanPhi
        Dim lengthSlope As Single = r0 + a1 + spiral
        Dim cosRatio As Single = (rf * Math.Cos(omega) + a1 * Math.Cos(psi)) / k1
        ' side, n1 and k1 are treated as the three sides of a triangle whose area Heron's formula
        ' gives next; any negative term yields area 0.
        Dim side As Single = Math.Sqrt(q ^ 2 + c ^ 2)

        Dim area As Single
        If q = 0.0! And c = 0.0! Then
            area = 0.0!
        Else
            Dim halfPerimeter As Single = 0.5 * (side + n1 + k1)
            If halfPerimeter - side < 0.0! Or halfPerimeter - k1 < 0.0! Or halfPerimeter - n1 < 0.0! Or halfPerimeter < 0.0! Then
                area = 0.0!
            Else
                area = Math.Sqrt(halfPerimeter * (halfPerimeter - side) * (halfPerimeter - k1) * (halfPerimeter - n1)) + q * c / 2
            End If
        End If

        'Piano campagna orizzontale di riferimento
        theta = 1.5708!
        omega = 2.35619 - theta - phi / 2
        psi = 0.7854 - theta + phi / 2
        rf = r0 * Math.Exp(theta * tanPhi)
        a1 = -(rf * Math.Sin(omega)) / Math.Sin(psi)
        n1 = -q + rf * Math.Cos(omega) + a1 * Math.Cos(psi)
        spiral = Math.Sqrt(1 + tanPhi ^ 2) * r0 * (Math.Exp(theta * tanPhi) - 1) / tanPhi
        Dim lengthFlat As Single = r0 + a1 + spiral

        Dim lever As Single = (n1 + q) * c
        Dim cohesionRatio As Single = lengthSlope / lengthFlat
        ' A zero lever is replaced by 999 to avoid division by zero, making the surcharge ratio
        ' close to 0.
        If lever = 0.0! Then lever = 999.0!
        Dim surchargeRatio As Single = area * cosRatio / lever

        If inclination = 0.001! Then
            cohesionRatio = 1.0!
            surchargeRatio = 1.0!
        End If

        ' Both ratios are capped at 1, so the slope can only lower the factors.
        If cohesionRatio > 1.0! Then cohesionRatio = 1.0!
        If surchargeRatio > 1.0! Then surchargeRatio = 1.0!

        nqFactor = nq * surchargeRatio
        ncFactor = nc * cohesionRatio
        ' Without cohesion the surcharge factor keeps its level-ground value.
        If c = 0.0! Then nqFactor = nq

        Exit Sub
L0:
        MessageBox.Show(HelpModule.LookupTranslation(1195, StringTable.GetText(30912)), StringTable.GetText(30993), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Resume Next
    End Sub

    ''' <summary>
    ''' In PressioneFondazione, Length acts as the vertical load, Offset and Slope as eccentricities
    ''' along B and L, and Ratio as a ready-made pressure; CalcoloEccB adds Geometry.Offset to the
    ''' eccentricity.
    ''' </summary>
    Public Structure FootingGeometry
        Public Length As Single
        Public MomentX As Single
        Public MomentY As Single
        Public Ratio As Single
        Public Offset As Single
        Public Slope As Single
        Public ShapeCoefX As Single
        Public ShapeCoefY As Single
        Public DepthCoef As Single
    End Structure

    ''' <summary>
    ''' SETTLEMENT_BURLANDJJ stores the influence depth in AppliedStress, the compressibility in
    ''' CorrectionFactor, the thickness factor in ReductionFactor, the time factor in DepthFactor
    ''' and the mean blow count in MeanValue.
    ''' </summary>
    Public Structure BurlandResult
        Public AppliedStress As Single
        Public MeanValue As Single
        Public ReductionFactor As Single
        Public ShapeFactor As Single
        Public DepthFactor As Single
        Public CorrectionFactor As Single
        Public SettlementTotal As Single
    End Structure

    Public Structure FoundationState
        Public BurlandResults As BurlandResult
        Public SlidingShear As Single
        Public UnitDepthFactors As Single
        Public SlidingNormal As Single
        Public ResistancePercent As Single
        Public bvo As Single
        Public bvp As Single
        Public bvq As Single
        Public Geometry As FootingGeometry
        Public GeometryAlt As FootingGeometry
        Public EModulus As Short
        Public PermanentLoad As Single
        Public EarthquakeMagnitude As Single
        Public NgammaReducedPhi As Single
        Public SeismicAnalysisType As Single
        Public SeismicKh As Single
        Public PressioneFalda As Single
        Public SeismicKv As Single
    End Structure

    ''' <summary>
    ''' CoordinateDisegno defaults non-positive side lengths to 3 and writes them back here;
    ''' FollowSlope nonzero makes the drawn flats follow the inclinations.
    ''' </summary>
    Public Structure SlopeInput
        Public SlopeLengthLeft As Single
        Public SlopeLengthRight As Single
        Public SlopeHeight As Single
        Public SlopeInclination As Single
        Public FollowSlope As Short
    End Structure

    ''' <summary>
    ''' Cedimenti_Schmertmann fills Elastic, Final and Creep scaled by 100; Decorso_Cedimenti_T
    ''' reads SettlementFinal and scales it by 100 again.
    ''' </summary>
    Public Structure SettlementValues
        Public SettlementOedometric As Single
        Public SettlementElastic As Single
        Public SettlementFinal As Single
        Public SettlementCreep As Single
    End Structure

    Public Structure FoundationParams
        Public BlindingOverhang As Single
        Public BlindingThickness As Single
        Public BlindingColor As Integer
        Public elast As Byte
    End Structure

    Public Structure ShearCoefficients
        Public CoefficientA As Single
        Public CoefficientB As Single
        Public CoefficientC As Single
    End Structure

    Public Structure ProjectData2
        Public FoundationKind As Byte
        Public CalcMethod As Byte
        Public FoundationColor As Integer
        Public BaseFriction As Single
        Public EmbedmentHeight As Single
        Public EmbedmentType As Byte
        Public DrawingMode As Byte
        Public SettlementTime As Single
        Public BaseHeight As Single
        Public AppArrotondimento As Short
        Public FoundationTypology As Short
        Public PeakGroundAcceleration As Single
        Public Opz_Input As Short
        Public a0 As Boolean
        Public npSpinta As Boolean
        Public TextHeight As Short
        ''' <summary>
        ''' B, l and D are footing width, length and base depth; CaricolimiteV overwrites B
        ''' temporarily during its width sweep.
        ''' </summary>
        Public B As Single
        Public l As Single
        Public D As Single
        Public SetbackRight As Single
        Public BaseInclination As Short
        Public GroundInclination As Single
        Public bxn As Byte
        Public Roughness As Single
        ''' <summary>
        ''' 1 means drained and 2 undrained in CalcStrat, CalcStrat_OLD and Congruenza.
        ''' </summary>
        Public DrainageType As Short
        Public BaseAdhesion As Single
        Public UpperHeight As Single
        Public SetbackLeft As Single
        Public GroundType As Short
        Public StressMethod As Integer
        Public ProjectName As String
    End Structure

    ''' <summary>
    ''' IncrementoQ_Sovrac reads LayerThickness, Load, LayerDepth, Breadth and Height.
    ''' </summary>
    Public Structure SurchargeLayer
        Public Label As String
        Public LayerThickness As Single
        Public Breadth As Single
        Public Height As Single
        Public Weight As Single
        Public Unit As Single
        Public LayerDepth As Single
        Public ElementCount As Integer
        Public LayerIndex As Integer
        Public LayerType As Short
        Public Load As Single
        Public Pressure As Single
        Public Strength As Single
        Public Modulus As Single
    End Structure

    ''' <summary>
    ''' CalcoloEccB zeroes EccentricityValue for typologies 1 and 3; the Hansen call in
    ''' CaricolimiteV takes EccentricityValue and ShearStrength.
    ''' </summary>
    Public Structure EccentricityData
        Public ShearStrength As Single
        Public CohesionValue As Single
        Public EccentricityValue As Single
    End Structure

    Public Structure StratumContext
        Public Layer As Short
        Public Stratum As SoilData.SoilLayer
        Public Description As String
        Public LimitState As LimitStateResult
        Public Profile() As Single
        Public Thickness As Single
        Public Cohesion As Single
        Public Friction As Single
        Public Gamma As Single
        Public Stress As Single
        Public Strain As Single
    End Structure

    Public Structure PileDetails
        Public CoefficientX As Single
        Public CoefficientY As Single
        Public SafetyFactor As Single
        Public IsValid As Boolean
        Public Shear As Single
        Public Normal As Single
        Public Slope As Single
        Public Height As Single
        Public Span As Single
        Public Caption As String
    End Structure

    Public Structure LoadCase
        Public Index As Short
        Public GoverningStratum As Short
        Public CaseLabel As String
        Public IsActive As Boolean
        Public Factor As Single
        Public Factor2 As Single
        Public Details As PileDetails
        Public Strata() As StratumContext
    End Structure
End Module
