' Computes the limit (bearing) load and the sliding check of a foundation for every load
' combination held in ProjectState.Layers, and stores one result record per combination in
' FoundationAnalysis.LoadCases. The method first builds per-stratum soil arrays and a unit-weight
' term from SoilData. For each combination it then factors cohesion and friction angle, works out
' eccentricities, effective area and design pressure Di, and runs the sliding check. After that,
' every enabled bearing-capacity method (soil or rock) appends one Strata entry.
' FoundationAnalysis, ProjectState and SoilData are shared module state read and written
' throughout. LoadCases must be complete before the two display loaders run at the end.
Imports Dormeto.Translation
Imports LoadcapCore

Partial Friend Class CombinationForm
    Inherits Form

    ''' <summary>
    ''' Runs the whole limit-load calculation in place. It returns nothing. It rebuilds
    ''' FoundationAnalysis.LoadCases from the current combinations, may show a warning in
    ''' StatusLabel2, and finally refreshes the vertical and horizontal result views. Nothing
    ''' happens, and LoadCases is left as it was, when there are no layers or Congruenza reports a
    ''' positive value.
    ''' </summary>
    Private Sub CalcoloCaricoLimite()

        ' A zero or negative EffectiveWidth is replaced by 1 before any bearing method receives
        ' it, so those methods never get a non-positive width.
        If FoundationAnalysis.EffectiveWidth <= 0 Then FoundationAnalysis.EffectiveWidth = 1

        ' Called before anything else in this method reads ProjectState or FoundationAnalysis, so
        ' the values read below are those present after it runs.
        SaveAzioniResistenze()

        ' Unit-weight term returned by Term_GammaD. It is raised for drainage type 2 when the
        ' water depth is negative, and is passed unchanged to every soil method.
        Dim cdrGamma As Single
        ' Design friction angle in degrees, after the friction-angle factor of the current
        ' combination has been applied to tan(phi).
        Dim d As Single
        ' Design pressure on the effective area for the current combination. It is stored as
        ' SettlementMax and is the divisor of every safety factor; when it is zero, the
        ' placeholder text is kept instead of a computed factor.
        Dim Di As Single = 0
        ' Design cohesion for the current combination: the foundation layer's cohesion divided by
        ' the factor chosen by drainage type.
        Dim PunzonamentoNyc As Single = 0
        ' Profile array filled by whichever bearing method ran last. It is reused for every method
        ' and copied into each Strata entry's Profile.
        Dim Pes_YD1() As Single = Nothing
        ' Result of LimiteConvert for the method just run; it is copied whole into the Strata
        ' entry and then partly overwritten.
        Dim limitResult As FoundationAnalysis.LimitStateResult
        ' Effective loaded area. Depending on the branch it is the eccentricity-reduced area, the
        ' gross area, or BL for the per-unit-length shape 5.
        Dim areaEff As Single
        Dim crt As Single
        ' Filled by PileCalculator.RilevatoPesoProprio. Of these four values, only selfLoad is
        ' read, to add the embankment load to Di.
        Dim selfWeight, selfLoad, selfNormal, selfShear As Single
        ' Second set of RilevatoPesoProprio outputs, used only in the shape 5 sliding branch.
        ' Normal and shear are zeroed when the survey is not checked.
        Dim embWeight, embLoad, embNormal, embShear As Single

        ' Per-stratum property arrays, sized to SoilData.Layer's upper bound. Element 0 is never
        ' filled because the copy loop starts at 1.
        Dim layerThickness() As Single
        Dim layerGamma() As Single
        Dim layerGammaSat() As Single
        Dim layerPhi() As Single
        Dim layerCohesion() As Single
        Dim layerUndrained() As Single

        ' Vertical force of the current combination, passed to the Hansen, Meyerhof and Vesic
        ' methods and also to Brich-Hansen.
        Dim verticalLoad As Single
        ' Resultant of the two horizontal components, OffsetValue and Slope, passed to the Hansen,
        ' Meyerhof and Vesic methods.
        Dim horizontalLoad As Single

        ' The calculation runs only when at least one layer exists and Congruenza returns zero or
        ' less. Otherwise LoadCases is left unchanged and the result views are not reloaded.
        If FoundationAnalysis.LayerCount > 0 Then
            If FoundationAnalysis.Congruenza() <= 0 Then
                ' CalcStrat runs before SoilData.Layer and SoilData.FoundationLayer are read
                ' below.
                FoundationAnalysis.CalcStrat()

                ' Peak ground acceleration times 9.8; for example, 0.25 gives 2.45. Only the
                ' Richards method receives this value.
                Dim strGAMMAD As Single = FoundationAnalysis.Project.PeakGroundAcceleration * 9.8 'gamma terreno da usare nel calcolo
                ' Taken from ProjectState.ScaleFactor and, like the value above, passed only to
                ' the Richards method.
                Dim strGAMMAFINITADOWN As Single = ProjectState.ScaleFactor
                ' Foundation width widened by the blinding overhang on both sides. For example, B
                ' = 2 with an overhang of 0.1 gives BL = 2.2. LL is widened the same way from l.
                Dim BL As Single = FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang
                ' Foundation depth as entered. It is passed to Term_GammaD and to most bearing
                ' methods; Vesic and Meyerhof-Hanna read Project.D directly.
                Dim DL As Single = FoundationAnalysis.Project.D
                Dim LL As Single = FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang
                Dim i As Integer
                ' All six arrays get the same upper bound as SoilData.Layer, so index i always
                ' refers to the same stratum in each array.
                ReDim layerThickness(SoilData.Layer.GetUpperBound(0)), layerGamma(SoilData.Layer.GetUpperBound(0)), layerGammaSat(SoilData.Layer.GetUpperBound(0)), layerCohesion(SoilData.Layer.GetUpperBound(0)), layerUndrained(SoilData.Layer.GetUpperBound(0)), layerPhi(SoilData.Layer.GetUpperBound(0))
                ' The loop starts at 1, so stratum 1 lands in element 1 and element 0 stays at its
                ' default of zero.
                For i = 1 To SoilData.Layer.GetUpperBound(0)
                    layerThickness(i) = SoilData.Layer(i).Thickness
                    layerGamma(i) = SoilData.Layer(i).UnitWeight
                    layerGammaSat(i) = SoilData.Layer(i).SaturatedUnitWeight
                    layerPhi(i) = SoilData.Layer(i).FrictionAngle
                    layerCohesion(i) = SoilData.Layer(i).Cohesion
                    layerUndrained(i) = SoilData.Layer(i).UndrainedCohesion
                Next

                ' Unit-weight term computed from drainage type, number of layers, embedment, water
                ' depth, depth and the stratum thickness and weight arrays built above.
                cdrGamma = ProjectState.BearingSoil.Term_GammaD(FoundationAnalysis.Project.DrainageType, FoundationAnalysis.LayerCount, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.EmbedmentHeight, SoilData.FoundationLayer.WaterDepth, DL, layerThickness, layerGamma, layerGammaSat)
                ' Both conditions are evaluated. The extra term is added only for drainage type 2
                ' with a negative water depth; for example, a depth of -1.5 adds 15 to cdrGamma.
                If (SoilData.FoundationLayer.WaterDepth < 0 And (FoundationAnalysis.Project.DrainageType = 2)) Then
                    cdrGamma += Math.Abs((SoilData.FoundationLayer.WaterDepth)) * 10
                End If

                ' Translated label passed to the Hansen, Meyerhof and Vesic methods. Entry 638 is
                ' looked up, with a fallback text taken from the string table.
                Dim criticalLabel As String = HelpModule.LookupTranslation(638, StringTable.GetString(30308))
                ' Label passed to the rock methods; it is looked up again just before
                ' Terzaghi_Roccia.
                Dim fractureLabel As String = HelpModule.LookupTranslation(1030, StringTable.GetString(30066))
                HelpModule.LookupTranslation(786, StringTable.GetString(29959))
                ' Pass and fail texts used by the Hansen, Terzaghi, Meyerhof, Vesic, Brich-Hansen
                ' and both rock methods. Their lookup has an empty fallback, whereas Richards and
                ' Meyerhof-Hanna look up the same entries with string-table fallbacks.
                Dim lcdr2 As String = HelpModule.LookupTranslation(760, "")
                Dim lcdr3 As String = HelpModule.LookupTranslation(761, "")
                ' Shared result buffer. Each bearing method writes its result here, and
                ' LimiteConvert converts it immediately after the call.
                Dim Limit As BearingCapacitySoil.RisultatiStructure = Nothing
                ' indexArrayLimite counts the cases actually stored. StatusLabel2 is hidden here
                ' and is shown again only if some combination triggers the small-effective-area
                ' warning.
                Dim indexArrayLimite As Integer = 0 : StatusLabel2.Visible = False
                ' When the standard name contains the table string, every combination's safety
                ' factors are forced to the resistance tables' values and its three material
                ' factors to 1, before the main loop reads them.
                If ProjectState.Factors.StandardName.Contains(StringTable.GetString(30206)) Then
                    ' Guards the division below. For example, DefaultResistance = 2.3 gives
                    ' PsiMax(1) = 1/2.3, about 0.435.
                    If ResistanceTables.DefaultResistance <= 0 Then ResistanceTables.DefaultResistance = 1
                    For indexispz = 1 To ProjectState.Layers.GetUpperBound(0)
                        ProjectState.Layers(indexispz).Geometry.PsiMax(1) = 1 / ResistanceTables.DefaultResistance
                        ProjectState.Layers(indexispz).Geometry.PsiMin(1) = 1 / ResistanceTables.MaxResistance
                        ' ResistancePercent is the same for every combination; it is set to
                        ' MinResistance as a percentage, so 0.8 gives 80.
                        FoundationAnalysis.State.ResistancePercent = ResistanceTables.MinResistance * 100
                        ProjectState.Layers(indexispz).Geometry.PesoProprioStrutturale = 1
                        ProjectState.Layers(indexispz).Geometry.Sisma = 1
                        ProjectState.Layers(indexispz).Geometry.PermanentiStrutturali = 1
                    Next indexispz
                End If

                ' Main loop: one pass per combination, index 1 up to the upper bound. Each pass
                ' recomputes geometry, factors and pressure from scratch.
                For indexispz = 1 To ProjectState.Layers.GetUpperBound(0)

                    BL = FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang
                    LL = FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang

                    ' Material factors that are zero or negative become 1. This keeps the
                    ' divisions that produce PunzonamentoNyc and d defined. IIf returns an Object
                    ' that is converted back on assignment.
                    ProjectState.Layers(indexispz).Geometry.PesoProprioStrutturale = IIf(ProjectState.Layers(indexispz).Geometry.PesoProprioStrutturale <= 0, 1, ProjectState.Layers(indexispz).Geometry.PesoProprioStrutturale)
                    ProjectState.Layers(indexispz).Geometry.Sisma = IIf(ProjectState.Layers(indexispz).Geometry.Sisma <= 0, 1, ProjectState.Layers(indexispz).Geometry.Sisma)
                    ProjectState.Layers(indexispz).Geometry.PermanentiStrutturali = IIf(ProjectState.Layers(indexispz).Geometry.PermanentiStrutturali <= 0, 1, ProjectState.Layers(indexispz).Geometry.PermanentiStrutturali)

                    ' Safety factors that are zero or negative become 1, because both are used as
                    ' thresholds and PsiMax(1) is the divisor of every AdmissibleLoad.
                    ProjectState.Layers(indexispz).Geometry.PsiMax(1) = IIf(ProjectState.Layers(indexispz).Geometry.PsiMax(1) > 0, ProjectState.Layers(indexispz).Geometry.PsiMax(1), 1)
                    ProjectState.Layers(indexispz).Geometry.PsiMin(1) = IIf(ProjectState.Layers(indexispz).Geometry.PsiMin(1) > 0, ProjectState.Layers(indexispz).Geometry.PsiMin(1), 1)

                    ' The combination counts as drained only when its Cs equals 1. Cs is also
                    ' stored as the case's Index.
                    FoundationAnalysis.DrainedCondition = (ProjectState.Layers(indexispz).Geometry.Cs = 1)

                    Dim qtmx As Single = 0
                    Dim qtmy As Single = 0
                    Dim co As Single
                    Dim ar As Single
                    ' With a nonzero vertical force and no given Ratio, the pressure is derived
                    ' from force and eccentricities. Otherwise Ratio is taken directly as the
                    ' pressure and the eccentricity terms stay zero.
                    If ProjectState.Layers(indexispz).Parameters.Length <> 0 And ProjectState.Layers(indexispz).Parameters.Ratio = 0 Then
                        ' Eccentricities are the moment terms divided by the vertical force, taken
                        ' as absolute values. For example, EccX = 30 and Length = 200 give qtmx =
                        ' 0.15.
                        qtmx = Math.Abs(ProjectState.Layers(indexispz).Parameters.EccX / ProjectState.Layers(indexispz).Parameters.Length)
                        qtmy = Math.Abs(ProjectState.Layers(indexispz).Parameters.EccY / ProjectState.Layers(indexispz).Parameters.Length)

                        ' Typology 4 is handled as a circular base of diameter B, without the
                        ' blinding overhang.
                        If FoundationAnalysis.Project.FoundationTypology = 4 Then
                            ' Gross circle area; for example, B = 2 gives about 3.14. It is used
                            ' only for the half-area warning below.
                            ar = Math.PI * FoundationAnalysis.Project.B ^ 2 / 4
                            ' For the circle, both moments combine into a single eccentricity. For
                            ' example, EccX = 30, EccY = 40 and Length = 200 give sqrt(900 + 1600)
                            ' / 200 = 0.25, and qtmx becomes 0.
                            qtmy = Math.Sqrt(ProjectState.Layers(indexispz).Parameters.EccX ^ 2 + ProjectState.Layers(indexispz).Parameters.EccY ^ 2) / ProjectState.Layers(indexispz).Parameters.Length
                            qtmx = 0
                            Dim Rp As Single = FoundationAnalysis.Project.B * 0.5
                            Dim tmax_Tens As Single
                            Dim tmin_Tens As Single
                            'Effetto eccentrico di: Fv Nv Mv
                            CircularFoundation.TensioneCalcoloCircolare(Rp, ProjectState.Layers(indexispz).Parameters.Length, ProjectState.Layers(indexispz).Parameters.EccX, ProjectState.Layers(indexispz).Parameters.EccY, tmax_Tens, tmin_Tens, areaEff)
                            Di = Math.Max(tmax_Tens, tmin_Tens)
                            ' The effective area is recomputed from diameter and combined
                            ' eccentricity, replacing the area returned by the previous call.
                            areaEff = AreaEfficaceFondazioneCircolare(FoundationAnalysis.Project.B, qtmy)
                            Di = 0
                            ' A Single in a condition is true when nonzero. A zero effective area
                            ' therefore leaves Di at 0, which later skips every safety-factor
                            ' division.
                            If areaEff Then Di = ProjectState.Layers(indexispz).Parameters.Length / areaEff
                        Else
                            ' Gross rectangular area of the widened footing, used only by the
                            ' half-area warning.
                            ar = BL * LL
                            Di = TensioneCalcolo(ProjectState.Layers(indexispz).Parameters.EccY, ProjectState.Layers(indexispz).Parameters.EccX, ProjectState.Layers(indexispz).Parameters.Length, BL, LL)
                            ' The widened sides are reduced by twice the matching eccentricity.
                            ' For example, BL = 2.2, LL = 3.2, qtmy = 0.15 and qtmx = 0.1 give 1.9
                            ' * 3.0 = 5.7.
                            areaEff = (BL - (2 * qtmy)) * (LL - (2 * qtmx))
                            Di = 0
                            If areaEff Then
                                ' Continuing the example, Di = 200 / 5.7, about 35.09.
                                Di = ProjectState.Layers(indexispz).Parameters.Length / areaEff
                            End If
                        End If

                        ' The warning applies only in the language matched by the table string,
                        ' and only when the effective area is below half the gross area. For
                        ' example, ar = 7.04 and areaEff = 3.0 trigger it, since 3.0 < 3.52. A
                        ' later triggering combination overwrites the text, so the label shows the
                        ' last one.
                        If ClassTranslate.Translate().CurrentLanguage = StringTable.GetString(29194) AndAlso areaEff < (0.5 * ar) Then
                            StatusLabel2.Visible = True
                            ' The message is the combination caption, a separator and a translated
                            ' template whose two placeholder tokens are replaced by the rounded
                            ' effective area and the gross area.
                            StatusLabel2.Text = ProjectState.Layers(indexispz).Caption & StringTable.GetString(29199) & HelpModule.LookupTranslation(1189, StringTable.GetString(29315)).Replace(StringTable.GetString(32287), Math.Round(areaEff, 2)).Replace(StringTable.GetString(32257), ar)
                        End If
                    Else
                        ' Ratio is used directly as the design pressure, with no eccentricity
                        ' reduction.
                        Di = ProjectState.Layers(indexispz).Parameters.Ratio
                        ' For typology 5 with the survey checked, the embankment load is added as
                        ' a pressure over width B per unit length; for example, selfLoad = 40 and
                        ' B = 2 add 20.
                        If (FoundationAnalysis.Project.FoundationTypology = 5) And PileCalculator.CurrentSurvey.IsChecked Then
                            PileCalculator.RilevatoPesoProprio(selfWeight, selfLoad, selfNormal, selfShear)
                            Di = Di + (selfLoad / (FoundationAnalysis.Project.B * 1))
                        End If
                        ' Without eccentricities the whole widened area counts as effective.
                        areaEff = BL * LL
                    End If

                    ' Uplift force from the water. It stays 0 unless the water depth is negative,
                    ' and it is subtracted from the normal force of the sliding check.
                    Dim qUP As Single = 0
                    If SoilData.FoundationLayer.WaterDepth < 0 Then
                        ' A negative water depth lowers Di by 10 * |depth| / areaEff, clamped at
                        ' 0. For example, depth -1 with areaEff = 5.7 lowers Di by about 1.75, and
                        ' qUP = 10 * 1 * 5.7 = 57.
                        Di = Di - ((Math.Abs(SoilData.FoundationLayer.WaterDepth) * 10 / areaEff))
                        If (Di < 0) Then Di = 0
                        qUP = (10 * Math.Abs(SoilData.FoundationLayer.WaterDepth)) * areaEff
                    End If

                    verticalLoad = ProjectState.Layers(indexispz).Parameters.Length
                    ' The two horizontal components combine as a vector magnitude; for example, 30
                    ' and 40 give 50.
                    horizontalLoad = Math.Sqrt(ProjectState.Layers(indexispz).Parameters.OffsetValue ^ 2 + ProjectState.Layers(indexispz).Parameters.Slope ^ 2)

                    ' Drainage type 2 divides cohesion by PermanentiStrutturali, any other type by
                    ' Sisma. For example, c = 20 with a factor of 1.25 gives 16.
                    If FoundationAnalysis.Project.DrainageType = 2 Then
                        PunzonamentoNyc = SoilData.FoundationLayer.Cohesion / ProjectState.Layers(indexispz).Geometry.PermanentiStrutturali
                    Else
                        PunzonamentoNyc = SoilData.FoundationLayer.Cohesion / ProjectState.Layers(indexispz).Geometry.Sisma
                    End If
                    ' The factor divides tan(phi), not phi itself. For example, phi = 30 degrees
                    ' and a factor of 1.25 give atan(0.5774 / 1.25) = atan(0.4619), about 0.4327
                    ' rad.
                    d = Math.Atan(Math.Tan(ProjectState.MathHelper.TrafGrRad(SoilData.FoundationLayer.FrictionAngle)) / ProjectState.Layers(indexispz).Geometry.PesoProprioStrutturale)
                    ' Converts the angle to degrees; 0.4327 rad becomes about 24.79 degrees.
                    d = d * (180 / Math.PI)

                    ' Only combinations whose own Kh is zero produce a stored case. The others are
                    ' skipped entirely and take no slot in LoadCases.
                    If ProjectState.Layers(indexispz).Parameters.Kh = 0 Then
                        indexArrayLimite += 1
                        ' Grows LoadCases by one and keeps earlier cases. Slot 0 is never filled
                        ' by this loop, because the counter is incremented before first use.
                        ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite)
                        FoundationAnalysis.LoadCases(indexArrayLimite).Index = ProjectState.Layers(indexispz).Geometry.Cs
                        ' Punzonamento fills the new case's IsActive, Factor and Factor2 from the
                        ' unit-weight term, the factored strength and stiffness values, the depth
                        ' and the widened width with unwidened length.
                        ProjectState.BearingSoil.Punzonamento(cdrGamma, d, PunzonamentoNyc, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, FoundationAnalysis.Project.D, BL, FoundationAnalysis.Project.l, FoundationAnalysis.LoadCases(indexArrayLimite).IsActive, FoundationAnalysis.LoadCases(indexArrayLimite).Factor, FoundationAnalysis.LoadCases(indexArrayLimite).Factor2)
                        ' The three factors handed to the sliding check: the friction-angle
                        ' factor, the cohesion factor chosen by drainage type as above, and
                        ' PsiMin(1).
                        Dim lcdrPunzVerific As Single = ProjectState.Layers(indexispz).Geometry.PesoProprioStrutturale
                        Dim lcdrPunzVerifiPunzonamento As Single
                        If FoundationAnalysis.Project.DrainageType = 2 Then
                            lcdrPunzVerifiPunzonamento = ProjectState.Layers(indexispz).Geometry.PermanentiStrutturali
                        Else
                            lcdrPunzVerifiPunzonamento = ProjectState.Layers(indexispz).Geometry.Sisma
                        End If
                        Dim lcdrPunzVerifiRiaffioramento As Single = ProjectState.Layers(indexispz).Geometry.PsiMin(1)

                        ' Base friction and adhesion stay 0 for typology 5; only the other
                        ' typologies take them from the project.
                        Dim baseFriction As Single = 0
                        Dim baseAdhesion As Single = 0
                        Dim Slittamento As Single

                        Dim PunzonamentoGeom, cdrSlittamentoGeom As Single
                        Dim baseLength, Domega As Single
                        ' Typology 5 is treated per unit length: LL = 1, the effective area equals
                        ' BL, and the Slittamento input is 0.
                        If FoundationAnalysis.Project.FoundationTypology = 5 Then
                            Slittamento = 0 : LL = 1
                            areaEff = BL * 1

                            PileCalculator.RilevatoPesoProprio(embWeight, embLoad, embNormal, embShear)
                            ' In a single-line If, every statement after Then is conditional. With
                            ' the survey unchecked, all three embankment terms become zero, while
                            ' embWeight keeps the value RilevatoPesoProprio returned.
                            If Not PileCalculator.CurrentSurvey.IsChecked Then embLoad = 0 : embNormal = 0 : embShear = 0

                            If PileCalculator.CurrentSurvey.IsFreeform Then
                                ' For a freeform survey, Domega is the inclination of the line
                                ' from vertex 1 to vertex 4, using absolute X values. baseLength
                                ' is the distance from vertex 2 to vertex 3, and BL becomes the
                                ' length from vertex 1 to vertex 4.
                                Domega = Math.Atan2(PileCalculator.CurrentSurvey.Vertices(4).Y - PileCalculator.CurrentSurvey.Vertices(1).Y, Math.Abs(PileCalculator.CurrentSurvey.Vertices(4).X) - Math.Abs(PileCalculator.CurrentSurvey.Vertices(1).X))
                                baseLength = Math.Sqrt((PileCalculator.CurrentSurvey.Vertices(3).X - PileCalculator.CurrentSurvey.Vertices(2).X) ^ 2 + (PileCalculator.CurrentSurvey.Vertices(3).Y - PileCalculator.CurrentSurvey.Vertices(2).Y) ^ 2)
                                BL = Math.Sqrt((PileCalculator.CurrentSurvey.Vertices(4).X - PileCalculator.CurrentSurvey.Vertices(1).X) ^ 2 + (PileCalculator.CurrentSurvey.Vertices(4).Y - PileCalculator.CurrentSurvey.Vertices(1).Y) ^ 2)
                            Else
                                ' Non-freeform surveys take baseLength from Reserved2 and treat
                                ' the base as horizontal, so sin is 0 and cos is 1 below.
                                baseLength = PileCalculator.CurrentSurvey.Reserved2
                                Domega = 0
                            End If
                            ' The base pressure times base length, less uplift, is split into
                            ' normal and tangential parts and added to the embankment forces. For
                            ' example, Ratio = 100, baseLength = 2, qUP = 0 and Domega = 0 give
                            ' normal = embNormal + 200 and shear = embShear.
                            PunzonamentoGeom = embNormal + ((ProjectState.Layers(indexispz).Parameters.Ratio * baseLength) - qUP) * Math.Cos(Domega)
                            cdrSlittamentoGeom = embShear + ProjectState.Layers(indexispz).Parameters.Ratio * baseLength * Math.Sin(Domega)

                        Else
                            ' BL and LL are reassigned here and in the shape 5 branch. They are
                            ' reset to the widened sizes at the start of each combination, so the
                            ' effective-area and pressure step always starts from those.
                            BL = FoundationAnalysis.Project.B : LL = FoundationAnalysis.Project.l
                            baseFriction = FoundationAnalysis.Project.BaseFriction
                            baseAdhesion = FoundationAnalysis.Project.BaseAdhesion
                            ' For ordinary footings, the normal force of the sliding check is the
                            ' vertical force less the uplift, and the two horizontal components
                            ' are passed separately.
                            PunzonamentoGeom = ProjectState.Layers(indexispz).Parameters.Length - qUP
                            cdrSlittamentoGeom = ProjectState.Layers(indexispz).Parameters.OffsetValue
                            Slittamento = ProjectState.Layers(indexispz).Parameters.Slope
                        End If
                        ' Sliding check for this case. It receives forces, factors,
                        ' eccentricities, geometry and base friction, and fills CoefficientX,
                        ' CoefficientY, SafetyFactor and IsValid of the case's Details. The
                        ' Details fields set next copy the State values and the layer 1 friction
                        ' angle and unit weight that were passed to it.
                        CollassoSlittamento(PunzonamentoGeom, lcdrPunzVerific, lcdrPunzVerifiPunzonamento, lcdrPunzVerifiRiaffioramento, cdrSlittamentoGeom, Slittamento, qtmy, qtmx, SoilData.Layer(1).FrictionAngle, FoundationAnalysis.State.SlidingShear, SoilData.Layer(1).UnitWeight, FoundationAnalysis.State.SlidingNormal, FoundationAnalysis.State.ResistancePercent, FoundationAnalysis.LoadCases(indexArrayLimite).Details.CoefficientX, FoundationAnalysis.LoadCases(indexArrayLimite).Details.CoefficientY, FoundationAnalysis.LoadCases(indexArrayLimite).Details.SafetyFactor, FoundationAnalysis.LoadCases(indexArrayLimite).Details.IsValid, co, BL, LL, FoundationAnalysis.Project.DrainageType, areaEff, baseFriction, baseAdhesion)
                        FoundationAnalysis.LoadCases(indexArrayLimite).Details.Height = SoilData.Layer(1).FrictionAngle
                        FoundationAnalysis.LoadCases(indexArrayLimite).Details.Shear = FoundationAnalysis.State.SlidingShear
                        FoundationAnalysis.LoadCases(indexArrayLimite).Details.Slope = SoilData.Layer(1).UnitWeight
                        FoundationAnalysis.LoadCases(indexArrayLimite).Details.Normal = FoundationAnalysis.State.SlidingNormal
                        FoundationAnalysis.LoadCases(indexArrayLimite).Details.Span = FoundationAnalysis.State.ResistancePercent

                        ' The caption starts as the fail text and switches to the pass text when
                        ' the sliding safety factor reaches PsiMin(1). For example, 1.2 against
                        ' 1.1 passes.
                        FoundationAnalysis.LoadCases(indexArrayLimite).Details.Caption = HelpModule.LookupTranslation(761, StringTable.GetString(32465))
                        If FoundationAnalysis.LoadCases(indexArrayLimite).Details.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMin(1) Then FoundationAnalysis.LoadCases(indexArrayLimite).Details.Caption = HelpModule.LookupTranslation(760, StringTable.GetString(32152))

                        ' Strata is set to one element, index 0. Every method below appends after
                        ' it, so index 0 never holds a method result.
                        ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(0)

                        FoundationAnalysis.LoadCases(indexArrayLimite).CaseLabel = ProjectState.Layers(indexispz).Caption

                        ' GroundType 1 runs the soil methods and GroundType 2 the rock methods.
                        ' Any other value leaves the case with only the sliding result.
                        If FoundationAnalysis.Project.GroundType = 1 Then
                            ' Richards runs only for a seismic analysis of type 1, with a positive
                            ' global SeismicKh, drained conditions and a positive design friction
                            ' angle. In every other case the Hansen-family methods run instead,
                            ' each behind its own flag.
                            If FoundationAnalysis.State.SeismicKh > 0 And FoundationAnalysis.DrainedCondition And FoundationAnalysis.State.SeismicAnalysisType = 1 And d > 0 Then
                                '-------------- metodo di Richards
                                Dim outter As Integer
                                ' Append pattern shared by all methods: the next index is the
                                ' current upper bound plus one, and ReDim Preserve keeps earlier
                                ' entries.
                                outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)
                                ' Richards receives the bearing pressure, the factored strength,
                                ' the widened width, depth, Di, both ground-acceleration values
                                ' and both seismic coefficients, and fills Limit and Pes_YD1.
                                ProjectState.BearingRichards.A_Richards(FoundationAnalysis.BearingPressure, cdrGamma, d, PunzonamentoNyc, BL, DL, Di, strGAMMAD, strGAMMAFINITADOWN, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, Limit, Pes_YD1)
                                limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(32183)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = d
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = PunzonamentoNyc
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                ' Di is stored in SettlementMax after the whole LimitState was
                                ' copied, so it replaces whatever LimiteConvert put there.
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.UnitWeight = SoilData.FoundationLayer.UnitWeight
                                ' Thickness and Cohesion of the Strata entry carry the
                                ' eccentricities qtmy and qtmx, not soil values.
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Thickness = qtmy
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Cohesion = qtmx
                                ' Both fields start with the same table text and keep it when Di
                                ' is not positive.
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                If Di > 0 Then
                                    ' Safety factor = limit pressure / Di, rounded to 2 decimals.
                                    ' For example, 350 / 35.09 gives 9.97, which passes against a
                                    ' PsiMax(1) of 2.3.
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                    If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = HelpModule.LookupTranslation(760, StringTable.GetString(32152))
                                    Else
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = HelpModule.LookupTranslation(761, StringTable.GetString(32465))
                                    End If
                                End If
                                ' Admissible load = limit pressure / PsiMax(1); for example, 350 /
                                ' 2.3 = 152.17. It is computed even when Di is zero.
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1
                            Else
                                '---------------metodo di Hansen
                                If FoundationAnalysis.UseSlopeFlag Then
                                    Dim outter As Integer
                                    outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                    ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)
                                    ' Hansen receives the eccentricities in x-then-y order, the
                                    ' vertical force, the horizontal resultant and the widened BL
                                    ' and LL, and fills Limit and Pes_YD1.
                                    ProjectState.BearingSoil.A_Hansen(cdrGamma, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.State.UnitDepthFactors, criticalLabel, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, PunzonamentoNyc, d, FoundationAnalysis.Project.bxn, qtmx, qtmy, verticalLoad, horizontalLoad, FoundationAnalysis.Project.BaseInclination, BL, LL, DL, Limit, Pes_YD1)
                                    limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(31308)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = d
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = PunzonamentoNyc
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.UnitWeight = SoilData.FoundationLayer.UnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Thickness = qtmy
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Cohesion = qtmx
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                    ' Same rounding and threshold as above. The verdict texts here
                                    ' are lcdr2 and lcdr3.
                                    If Di > 0 Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                        If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr2
                                        Else
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr3
                                        End If
                                    End If
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1
                                End If

                                '-------------- metodo di Terzaghi
                                If FoundationAnalysis.UseSurcharge Then
                                    Dim outter As Integer
                                    outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                    ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)
                                    ProjectState.BearingSoil.A_Terzaghi(cdrGamma, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, PunzonamentoNyc, d, BL, FoundationAnalysis.BearingPressure, DL, LL, FoundationAnalysis.Project.bxn, Limit, Pes_YD1)
                                    limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(31331)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = d
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = PunzonamentoNyc
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.UnitWeight = SoilData.FoundationLayer.UnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Thickness = qtmy
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Cohesion = qtmx
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                    ' A Single used as a condition is true for any nonzero value,
                                    ' so this test also accepts a negative Di, unlike the Di > 0
                                    ' tests in the Richards and Hansen blocks.
                                    If Di Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                        If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr2
                                        Else
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr3
                                        End If
                                    End If
                                    ' Same admissible-load rule: limit pressure over PsiMax(1).
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1
                                End If

                                '-------------- metodo di Meyerhof
                                If FoundationAnalysis.UseWaterTable Then
                                    Dim outter As Integer
                                    outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                    ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)
                                    ProjectState.BearingSoil.A_Meyerhof(cdrGamma, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.State.UnitDepthFactors, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.EffectiveWidth, criticalLabel, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, qtmy, qtmx, verticalLoad, horizontalLoad, FoundationAnalysis.BearingPressure, PunzonamentoNyc, d, FoundationAnalysis.Project.BaseInclination, BL, LL, DL, Limit, Pes_YD1)
                                    limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(31235)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = d
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = PunzonamentoNyc
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.UnitWeight = SoilData.FoundationLayer.UnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Thickness = qtmy
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Cohesion = qtmx
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                    If Di Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                        If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr2
                                        Else
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr3
                                        End If
                                    End If
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1
                                End If

                                '-------------- metodo di Vesic
                                If FoundationAnalysis.UseSeepage Then
                                    Dim outter As Integer
                                    outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                    ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)
                                    ProjectState.BearingSoil.A_Vesic(cdrGamma, FoundationAnalysis.Project.FoundationTypology, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.CaseCode, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.DrainedCondition, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.State.UnitDepthFactors, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, FoundationAnalysis.Project.DrainageType, criticalLabel, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, PunzonamentoNyc, d, FoundationAnalysis.Project.bxn, qtmy, qtmx, verticalLoad, horizontalLoad, FoundationAnalysis.Project.BaseInclination, BL, LL, FoundationAnalysis.Project.D, Limit, Pes_YD1)
                                    limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(31285)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = d
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = PunzonamentoNyc
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.UnitWeight = SoilData.FoundationLayer.UnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Thickness = qtmy
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Cohesion = qtmx
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                    If Di Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                        If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr2
                                        Else
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr3
                                        End If
                                    End If
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1
                                End If

                                'verifica brich_hansen
                                If FoundationAnalysis.UseInclination Then
                                    Dim outter As Integer
                                    outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                    ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)

                                    ' Unlike Hansen, this method gets the unwidened B and l as
                                    ' well as the widened BL and LL, and the two horizontal
                                    ' components separately rather than their resultant. The
                                    ' trailing argument is fixed at 0.
                                    ProjectState.BearingSoil.A_Brich_Hansen_Ec8(cdrGamma, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.Project.B, FoundationAnalysis.Project.l, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, FoundationAnalysis.State.UnitDepthFactors, PunzonamentoNyc, d, FoundationAnalysis.Project.bxn, qtmy, qtmx, verticalLoad, ProjectState.Layers(indexispz).Parameters.OffsetValue, ProjectState.Layers(indexispz).Parameters.Slope, FoundationAnalysis.Project.BaseInclination, BL, LL, DL, Limit, Pes_YD1, 0)
                                    limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(31450)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = d
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = PunzonamentoNyc
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.UnitWeight = SoilData.FoundationLayer.UnitWeight
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Thickness = qtmy
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Cohesion = qtmx
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                    If Di Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                        If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr2
                                        Else
                                            FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr3
                                        End If
                                    End If
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1
                                End If
                            End If '---------------- fine metodo di Hansen
                            ' Meyerhof-Hanna is evaluated for every soil case whose flag is set,
                            ' whichever of the Richards or Hansen-family branches ran before it.
                            If FoundationAnalysis.UseShapeFactors Then
                                Dim outter As Integer
                                outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)
                                ' Works from the full stratum arrays, the unwidened B, l and D,
                                ' and the three material factors themselves, rather than the
                                ' already factored cohesion and angle.
                                ProjectState.BearingSoil.A_Meyerhof_Hanna(FoundationAnalysis.Project.DrainageType, FoundationAnalysis.LayerCount, layerThickness, layerGamma, layerGammaSat, layerPhi, layerCohesion, layerUndrained, SoilData.FoundationLayer.WaterDepth, FoundationAnalysis.Project.B, FoundationAnalysis.Project.l, FoundationAnalysis.Project.D, Limit, ProjectState.Layers(indexispz).Geometry.PesoProprioStrutturale, ProjectState.Layers(indexispz).Geometry.Sisma, ProjectState.Layers(indexispz).Geometry.PermanentiStrutturali, Pes_YD1)
                                limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(31378)
                                ' For this layered method the stored friction angle, cohesion and
                                ' saturated weight are 0. Unit weight, Thickness and Cohesion of
                                ' the entry are not set here.
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = 0
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = 0
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = 0
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                ' Verdict texts here come from the translations with string-table
                                ' fallbacks, as in the Richards block.
                                If Di Then
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                    If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = HelpModule.LookupTranslation(760, StringTable.GetString(32152))
                                    Else
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = HelpModule.LookupTranslation(761, StringTable.GetString(32465))
                                    End If
                                End If
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1
                            End If
                        ElseIf FoundationAnalysis.Project.GroundType = 2 Then '<- ROCCIA

                            ' First rock method, run only when UseDepthFactors is set. It receives
                            ' embedment, widened LL and BL, the factored strength and the
                            ' foundation layer's weight, stiffness and adhesion factor.
                            If FoundationAnalysis.UseDepthFactors Then
                                Dim outter As Integer
                                outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)
                                ProjectState.BearingRock.Zienkiewicz_Rock(FoundationAnalysis.DrainedCondition, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.State.SeismicAnalysisType, fractureLabel, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.D, FoundationAnalysis.Project.EmbedmentHeight, LL, BL, PunzonamentoNyc, d, SoilData.FoundationLayer.UnitWeight, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, SoilData.FoundationLayer.AdhesionFactor, Limit, Pes_YD1)
                                limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(31608)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = d
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = PunzonamentoNyc
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.UnitWeight = SoilData.FoundationLayer.UnitWeight
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Thickness = qtmy
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Cohesion = qtmx
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                If Di Then
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                    If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr2
                                    Else
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr3
                                    End If
                                End If
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1

                            End If

                            ' Second rock method, run only when UseSoilLayers is set.
                            If FoundationAnalysis.UseSoilLayers Then
                                Dim outter As Integer
                                outter = FoundationAnalysis.LoadCases(indexArrayLimite).Strata.GetUpperBound(0) + 1
                                ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter)
                                ' Looked up again so Terzaghi_Roccia starts from the translated
                                ' text, whatever the previous rock call did with the variable.
                                fractureLabel = HelpModule.LookupTranslation(1030, StringTable.GetString(30066))
                                ' Terzaghi for rock receives the unit-weight term, a fixed False
                                ' flag, the same geometry and strength as the first rock method
                                ' and two trailing zeros. It fills Limit, Pes_YD1 and crt.
                                ProjectState.BearingRock.Terzaghi_Roccia(cdrGamma, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.D, FoundationAnalysis.Project.EmbedmentHeight, False, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, LL, BL, PunzonamentoNyc, fractureLabel, d, SoilData.FoundationLayer.UnitWeight, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, SoilData.FoundationLayer.AdhesionFactor, Limit, Pes_YD1, crt, 0, 0)
                                limitResult = FoundationAnalysis.LimiteConvert(Limit)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Description = StringTable.GetString(26560)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.FrictionAngle = d
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.Cohesion = PunzonamentoNyc
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState = limitResult
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SettlementMax = Di
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.SaturatedUnitWeight
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Stratum.UnitWeight = SoilData.FoundationLayer.UnitWeight
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Thickness = qtmy
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Cohesion = qtmx
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = StringTable.GetString(31327)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = StringTable.GetString(31327)
                                If Di Then
                                    FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor = Math.Round(limitResult.LimitPressure / Di, 2)
                                    If FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.SafetyFactor >= ProjectState.Layers(indexispz).Geometry.PsiMax(1) Then
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr2
                                    Else
                                        FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.VerificationText = lcdr3
                                    End If
                                End If
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).LimitState.AdmissibleLoad = limitResult.LimitPressure / ProjectState.Layers(indexispz).Geometry.PsiMax(1)
                                FoundationAnalysis.LoadCases(indexArrayLimite).Strata(outter).Profile = Pes_YD1
                            End If
                        End If
                    End If

                Next
                ' Sets LoadCases to exactly the number of stored cases, dropping leftovers from a
                ' longer earlier run. With no stored case, the array keeps only slot 0.
                ReDim Preserve FoundationAnalysis.LoadCases(indexArrayLimite)
                ' Both result views are reloaded only after every case has been stored.
                LoadCaricoLimiteVerticale() : LoadCaricoLimiteOrizontale()
            End If
        End If

    End Sub

End Class
