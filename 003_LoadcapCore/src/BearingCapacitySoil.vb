''' <summary>
''' Computes the limit bearing pressure of a shallow foundation by several closed-form methods: two
''' Hansen-type variants, Terzaghi, Meyerhof, Vesic and a two-layer Meyerhof-Hanna scheme. Most
''' single-layer methods follow one sequence. They optionally reduce the friction angle and
''' cohesion, cut width and length by twice the eccentricities, and compute Nc, Nq and Ng. Shape,
''' depth, inclination and ground factors follow, then optional seismic multipliers from
''' SoilFactorFunctions. FondazionePendio runs last and overwrites Nq and Nc near a slope. Results
''' go into the caller's RisultatiStructure, scaled by FatRidCarico, and each factor goes into a
''' fixed slot of the reallocated Qfa array.
''' </summary>
Public Class BearingCapacitySoil
    '
    Private Const PI As Single = 3.14159265F
    ''' <summary>
    ''' Calcola la capacità portante di una fondazione su terreno secondo A. Brich Hansen con Beta <> 0 e alfa <> 90 come prospettato dall'eurocodice 7
    ''' NB: I coefficienti di carico e formula sono gli stessi proposti da A. Brich Hansen. 
    ''' In normativa italiana sono poi ricavate altre formule, compresa quella basata sulla pressione limite unita a quella efficace del terreno posto al di sopra della base di posa
    ''' </summary>
    Public Sub A_Brich_Hansen_Ec8(ByRef TensionePianoDiposa As Single, ByRef SismaCorrezione As Boolean, ByRef EffettoSismicoInerzInclinazCarichi As Int16, ByRef FatRidCarico As Single, ByRef DistFPendio As Single,
ByRef Fondaz_B As Single, ByRef Fondaz_L As Single, ByRef DatiE_NgCalcoloFiRidotto As Single, ByRef CorrezioneFi As Boolean, ByRef CorrezioneC As Boolean,
ByRef Fondaz_TipAsy As Int16, ByRef datie_effettisismici As Single, ByRef DatiE_kh As Single, ByRef DatiE_Kv As Single, ByRef Fondaz_Tipologia As Int16, ByRef beta As Single, ByRef Gammaeq As Single,
ByRef DatiE_FattoriProfonditauguali1 As Single, Coes As Single, Fi As Single, ByRef Tip As Byte, EcB As Single,
EcL As Single, SNV As Single, z5_B As Single, z5_L As Single, ByRef Alf As Object, lar2 As Single, Lung As Single, hpc As Single,
ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Qfa() As Single, ByRef rd As Single)
        '
        ReDim Qfa(30)
        ' Factor names follow what feeds them. s factors come from B'/L', d from Kprof, i from the
        ' horizontal load ratio, g from beta and b from Alf. The second letter c, q or g names the
        ' cohesion, overburden or weight term, and a trailing 0 marks the Fi = 0 variant.
        Dim ic, ig, sc0, ic0, gc0, bc0, sc, sg, sq, dc, dq, iq, gq, gc, gg, bq, bc, bg As Single
        Dim CoefRid, RapportoDB, Bridotta, Nq, FiRad, Nc, Ng, Kprof, TermineG, FattoriC, FattoriQ, TermineC, FattoriG, TermineQ, dg, Lridotta, RapportoBL As Single
        Dim mTheta, mB, AngoloCarico, RapportoLB, zg, zq, zc, CaricoOrizz As Single
        '------------------------------------------------------------------------
        '----------  valorizzazione dell'angolo d'attrito  ---------------------
        '------------------------------------------------------------------------
        Dim TensionePianoPosa As Single = TensionePianoDiposa
        '
        If CorrezioneFi = True Then
            ' Fi is replaced by the ComputeFrictionAngle result before anything else reads it. The
            ' clamp to zero runs afterwards, so a negative result still ends as 0.
            Fi = SoilFactorFunctions.ComputeFrictionAngle(Fi)
        End If
        '
        If CorrezioneC = True Then
            ' The cut cohesion feeds both the cohesion term and the cohesion part of the
            ' inclination denominators below.
            Coes = 0.67 * Coes
        End If
        '
        If Fi < 0 Then Fi = 0
        '
        If lar2 = 0 Then lar2 = 1
        ' Only a width of exactly 0 is replaced here, while any non-positive length becomes 1;
        ' both keep the ratios below from dividing by zero.
        If Lung <= 0 Then Lung = 1
        '
        FiRad = SoilFactorFunctions.ToRadians(Fi) ' angolo parziale d'attrito (in radianti)
        ' CoefRid stays 1 in this method, so it leaves every cohesion product unchanged.
        CoefRid = 1
        Ng = lar2 / Lung : RapportoDB = hpc / lar2
        '
        '----------  valorizzazione della fondazione corretta dagli effetti dell'eccentricità --------------
        '
        Bridotta = lar2 - 2 * EcB : Lridotta = Lung - 2 * EcL
        '
        If Fondaz_Tipologia = 4 Then
            ' MezzaB is half the gross width Fondaz_B. Lridotta and Bridotta are passed to
            ' ComputeSectionProperties, and the check below tests them as that call leaves them.
            Dim MezzaB = Fondaz_B / 2
            SoilFactorFunctions.MathUtil.Max(Math.Abs(EcB), Math.Abs(EcL))
            SoilFactorFunctions.ComputeSectionProperties(MezzaB, EcB, Lridotta, Bridotta)

            ' On a non-positive reduced dimension the method returns at once. Qfa has already been
            ' reallocated to 31 zeroed elements, and Risultati keeps whatever the caller passed
            ' in.
            If Lridotta <= 0 Or Bridotta <= 0 Then Exit Sub
            '........................................................................
            '------ determinazione fattori di capacita e forma [Vesic - 1975] -------
            '........................................................................

        End If
        'rendo positiva la eccentricità su B e L
        z5_B = Math.Abs(z5_B)
        '
        z5_L = Math.Abs(z5_L)
        '
        RapportoBL = Bridotta / Lridotta
        '
        RapportoLB = Lridotta / Bridotta
        '
        CaricoOrizz = Math.Sqrt(z5_B ^ 2 + z5_L ^ 2)
        '
        If z5_L > 0 Then
            ' The load direction is atan(HB/HL); equal components give 45°. A load with no L
            ' component takes PI/2, which also avoids dividing by zero.
            AngoloCarico = Math.Atan(z5_B / z5_L)
        Else
            AngoloCarico = PI / 2
        End If
        '
        Nq = Math.Exp(PI * Math.Tan(FiRad)) * Math.Tan(PI / 4 + FiRad / 2) ^ 2
        ' For Fi = 30°, Nq = e^(π·0.5774)·tan²60° = 6.134·3 = 18.40 and Nc = 17.40/0.5774 = 30.14.
        ' At Fi = 0 the division by tan φ is impossible, so Nc takes the limiting value 5.14.
        If FiRad > 0 Then
            Nc = (Nq - 1) / Math.Tan(FiRad)
        Else
            Nc = 5.14
        End If
        ' DatiE_NgCalcoloFiRidotto = 1 evaluates Ng with half the friction angle. At 30° Ng is
        ' 2·17.40·0.5774 = 20.09 normally and 2·17.40·tan15° = 9.33 with the flag.
        If DatiE_NgCalcoloFiRidotto = 1 Then
            Ng = 2 * (Nq - 1) * Math.Tan(FiRad / 2)
        Else
            Ng = 2 * (Nq - 1) * Math.Tan(FiRad)
        End If
        ' Kprof is D/B up to 1 and atan(D/B) beyond, which keeps it below PI/2. Example: hpc = 2
        ' and lar2 = 1 give atan 2 = 1.107 instead of 2.
        If RapportoDB <= 1 Then Kprof = RapportoDB Else Kprof = Math.Atan(RapportoDB)
        '
        Select Case FiRad
            '----------   Fi = 0   ---------------
            Case Is = 0
                ' The square test compares the gross dimensions within 0.001. Only a non-square
                ' footing uses the reduced ratio B'/L'.
                If Math.Abs(Fondaz_B - Fondaz_L) < 0.001 Then
                    sc0 = 1.2
                Else
                    sc0 = 1 + 0.2 * RapportoBL
                End If
                '
                If hpc >= lar2 Then
                Else
                End If
                '
                If Bridotta * Coes * CoefRid > 0 Then
                    ' ic0 = ½(1 + √(1 − H/(A'c))). Example: H/(A'c) = 0.36 gives ½(1 + 0.8) = 0.9.
                    ' With no cohesion, or when the guarded ratio is not below 1, ic0 falls back
                    ' to 1/2.
                    If 1 - z5_B / (lar2 * Lung * Coes * CoefRid) > 0 Then
                        ic0 = 0.5 * (1 + Math.Sqrt(1 - z5_B / (Bridotta * Lridotta * Coes * CoefRid)))
                    Else
                        ic0 = 1 / 2
                    End If
                Else
                    ic0 = 1 / 2
                End If
                '
                bc0 = 1 - 2 * SoilFactorFunctions.MathUtil.Rad(Alf) / (PI + 2)
                gc0 = 1 - 2 * SoilFactorFunctions.MathUtil.Rad(beta) / (PI + 2)
                bc = 1 - 2 * SoilFactorFunctions.MathUtil.Rad(Alf) / (PI + 2)
                dc = 1
                ' beta is converted with 3.14/180. Example: beta = 10° gives (1 − 0.176)² = 0.679.
                gq = (1 - Math.Tan(beta * 3.14 / 180)) ^ 2
                gc = 1
                gg = gq
                '----------   Fi > 0   ---------------

            Case Is > 0
                If Math.Abs(Fondaz_B - Fondaz_L) < 0.001 Then
                    ' For a square footing sq = 1 + sin φ, which is 1.5 at 30°; otherwise the sine
                    ' is scaled by B'/L'.
                    sq = 1 + Math.Sin(FiRad)
                Else
                    sq = 1 + RapportoBL * Math.Sin(FiRad)
                End If
                '
                sg = 1 - 0.3 * RapportoBL
                ' A non-positive sg is replaced by 1, not 0. sg = 1 − 0.3·B'/L' reaches 0 only
                ' when B'/L' is at least 3.33.
                If sg <= 0 Then sg = 1
                '
                sc = (sq * Nq - 1) / (Nq - 1)
                ' At 30° with Kprof = 1, dq = 1 + 2·0.5774·0.25 = 1.289 and dc = 1.289 +
                ' 0.289/(30.14·0.5774) = 1.306.
                dq = 1 + 2 * Math.Tan(FiRad) * (1 - Math.Sin(FiRad)) ^ 2 * Kprof
                dg = 1
                dc = dq - (1 - dq) / (Nc * Math.Tan(FiRad))
                '
                mB = (2 + RapportoBL) / (1 + RapportoBL)
                mTheta = (2 + RapportoLB) / (1 + RapportoLB) * Math.Cos(AngoloCarico) * Math.Cos(AngoloCarico) + mB * Math.Sin(AngoloCarico) * Math.Sin(AngoloCarico)
                '
                If (SNV <= 0 And CaricoOrizz = 0) Or (SNV + Bridotta * Lridotta * Coes * SoilFactorFunctions.MathUtil.Cotan(FiRad)) = 0 Then
                    iq = 1
                    ig = 1
                    ic = 1
                Else
                    iq = 1
                    ig = 1
                    ic = 1
                    '
                    If 1 - CaricoOrizz / (SNV + Bridotta * Lridotta * Coes * SoilFactorFunctions.MathUtil.Cotan(FiRad)) > 0 Then
                        iq = (1 - CaricoOrizz / (SNV + Bridotta * Lridotta * Coes * SoilFactorFunctions.MathUtil.Cotan(FiRad))) ^ mTheta
                        ig = (1 - CaricoOrizz / (SNV + Bridotta * Lridotta * Coes * SoilFactorFunctions.MathUtil.Cotan(FiRad))) ^ (mTheta + 1)
                        ic = iq - (1 - iq) / (Nc * Math.Tan(FiRad))
                    End If
                End If
                '
                bq = (1 - SoilFactorFunctions.MathUtil.Rad(Alf) * Math.Tan(FiRad)) ^ 2
                bg = bq
                bc = bq - (1 - bq) / (Nc * Math.Tan(FiRad))
                gq = (1 - Math.Tan(beta * 3.14 / 180)) ^ 2
                gc = gq - (1 - gq) / (Nc * Math.Tan(FiRad))
                gg = gq
        End Select
        '
        dg = 1
        ' The seismic multipliers start at 1, so they leave every product unchanged unless the
        ' calls below overwrite them. Only Fondaz_TipAsy = 1 together with SismaCorrezione reaches
        ' those calls.
        zq = 1
        zg = 1
        zc = 1
        ' Kv is a local copy, so anything ComputeInfluenceFactors writes to it does not reach the
        ' caller's DatiE_Kv.
        Dim Kv As Single = DatiE_Kv
        If Fondaz_TipAsy = 1 Then
            '---------- Terremoto ----------------'
            If SismaCorrezione = True Then
                If EffettoSismicoInerzInclinazCarichi = 1 Then
                    ' With EffettoSismicoInerzInclinazCarichi = 1 only zg is passed, so zq and zc
                    ' stay 1. Any other value lets ComputeInfluenceFactors receive all three.
                    SoilFactorFunctions.ComputeShapeFactor(DatiE_kh, FiRad, zg)
                Else
                    '--------- Ec8  ---------------------------'
                    SoilFactorFunctions.ComputeInfluenceFactors(datie_effettisismici, DatiE_kh, Kv, FiRad, Fondaz_TipAsy, zq, zg, zc)
                End If
            End If
        End If
        '
        '----------  senza correzione della formula per effetto fondazione su pendio  ---------------
        If beta <> 0 And DistFPendio > 0 Then
            ' FondazionePendio takes Nq and Nc by reference and overwrites them with slope-reduced
            ' values. The depth and ground factors are then set to 1, so the slope enters only
            ' through those two factors. sc, ic and bc keep the values computed from the unreduced
            ' Nq and Nc, and Ng is not changed.
            FondazionePendio(Bridotta, DistFPendio, hpc, Fi, beta, Nq, Nc)
            dc = 1
            dq = 1
            gc = 1
            gq = 1
            gg = 1
        End If
        '
        If DatiE_FattoriProfonditauguali1 = 1 Then
            dc = 1
            dq = 1
            dg = 1
        End If

        '
        If FiRad = 0 Then
            ' For Fi = 0 the result is c·5.14·sc0·ic0·dc·bc·zc plus the overburden pressure times
            ' gq alone, with no weight term. Plim and AllowableLoad get the same value, and both
            ' are scaled by FatRidCarico further down.
            Risultati.Plim = Coes * 5.14 * sc0 * ic0 * dc * bc * zc + TensionePianoPosa * 1 * gq
            Risultati.AllowableLoad = Coes * 5.14 * sc0 * ic0 * dc * bc * zc + TensionePianoPosa * 1 * gq
        Else
            ' For Fi > 0 each term is its bearing factor times five correction factors and one
            ' seismic multiplier. The weight term uses the reduced width B' and Gammaeq.
            FattoriC = sc * dc * ic * gc * bc * zc
            FattoriQ = sq * dq * iq * gq * bq * zq
            FattoriG = sg * dg * ig * gg * bg * zg
            'qlim_v = c*nc*sc*dc*ic + q*nq*sq*dq*iq + 0.5*þ*l*nþ*sþ*dþ*iþ
            TermineC = Coes * Nc * FattoriC
            TermineQ = TensionePianoPosa * Nq * FattoriQ
            TermineG = 1 / 2 * Gammaeq * Bridotta * Ng * FattoriG
            Risultati.Plim = TermineC + TermineQ + TermineG
            Risultati.AllowableLoad = TermineC + TermineQ + TermineG
        End If
        '
        Qfa(16) = zq
        Qfa(17) = zg
        Qfa(18) = zc
        '
        If FiRad > 0 Then
            Qfa(1) = sc
            Qfa(2) = dc
            Qfa(3) = ic
            Qfa(4) = gc
            Qfa(5) = bc
            Qfa(6) = sq
            Qfa(7) = dq
            Qfa(8) = iq
            Qfa(9) = gq
            Qfa(10) = bq
            Qfa(11) = sg
            Qfa(12) = dg
            Qfa(13) = ig
            Qfa(14) = gg
            Qfa(15) = bg
        Else
            'qlim_0 = 5.14*c*sc*ic*dc+q*dq_0*iq_0
            Qfa(1) = sc0
            ' For Fi = 0, slots 1–5 carry the frictionless cohesion factors and slots 6–15 are
            ' written as 0.
            Qfa(2) = dc
            Qfa(3) = ic0
            Qfa(4) = gc0
            Qfa(5) = bc0
            Qfa(6) = 0
            Qfa(7) = 0
            Qfa(8) = 0
            Qfa(9) = 0
            Qfa(10) = 0
            Qfa(11) = 0
            Qfa(12) = 0
            Qfa(13) = 0
            Qfa(14) = 0
            Qfa(15) = 0
        End If
        ' The Nc and Nq reported here are the values after any slope reduction by
        ' FondazionePendio.
        Risultati.BearingFactorNc = Nc
        Risultati.BearingFactorNq = Nq
        Risultati.BearingFactorNg = Ng
        '
        Risultati.Plim = FatRidCarico * Risultati.Plim
        Risultati.AllowableLoad = Risultati.AllowableLoad * FatRidCarico
        '
        rd = Risultati.Plim * (Lridotta * Bridotta)

        '
        Risultati.Kfondazione = 40 * Risultati.Plim
    End Sub
    ''' <summary>
    ''' Reduces Nq and Nc for a footing near a slope by comparing the failure mechanism on the
    ''' slope, a logarithmic spiral plus straight segments, with the same mechanism under level
    ''' ground. Fi and InclinazionePendio are read in degrees. NQP and NCP receive the level-ground
    ''' factors times reduction ratios capped at 1. Any runtime error shows a message and resumes
    ''' with the next statement.
    ''' </summary>
    Public Sub FondazionePendio(ByRef BaseFondazione As Single, ByRef DistanzafondazionePendio As Single, ByRef ProfPosa As Single, ByRef Fi As Single, ByRef InclinazionePendio As Single, ByRef NQP As Single, ByRef NCP As Object)
        '
        On Error GoTo Finee
        '
        If BaseFondazione = 0 Then Exit Sub
        '
        Dim CosRatio, Dist, ArcoSpirale, Diagonale, Prof, LunghPendio, AngA, Kp, AngB, LunghPiano, NcOrizz, LatoT, NqOrizz As Single
        Dim RidNc, FiGradi, R1, RidNq, TanFi, SemiPerim, R0, InclGradi, Teta, LatoO, AreaCuneo, AreaRif, LatoX As Single
        '
        Dim RapportoProf As Single = ProfPosa / BaseFondazione
        Dim RapportoDist As Single = DistanzafondazionePendio / BaseFondazione
        Dim FiRad As Single = Fi
        Dim Omega As Single = InclinazionePendio
        ' FiGradi keeps the degree value for the Fi = 0 test below. FiRad is then converted with
        ' 0.017453 and raised to 0.005 rad when at or below 0.01, which keeps TanFi away from zero
        ' in the divisions by it.
        FiGradi = FiRad
        Dist = RapportoDist
        Prof = RapportoProf
        '
        FiRad *= 0.017453F
        '
        If FiRad <= 0.01 Then FiRad = 0.005
        '
        TanFi = Math.Tan(FiRad)
        ' Level-ground factors: Kp = tan²(45° + φ/2), NqOrizz = Kp·e^(π·tanφ) and NcOrizz =
        ' (NqOrizz − 1)/tanφ, set to 5.14 when the input angle is exactly 0. At 30° these give Kp
        ' = 3, NqOrizz = 18.40 and NcOrizz = 30.14.
        Kp = Math.Tan(0.7854 + FiRad / 2) ^ 2
        NqOrizz = Kp * Math.Exp(3.14159 * TanFi)
        NcOrizz = (NqOrizz - 1) / TanFi
        If FiGradi = 0 Then NcOrizz = 5.14
        '
        R0 = 1 / (2 * Math.Cos(0.7854 + FiRad / 2))
        InclGradi = Omega
        ' Slope angles at or below 0.001° become 0.001. The same value is tested further down to
        ' force both reductions to 1, so a practically level slope leaves the factors unreduced.
        If InclGradi <= 0.001 Then InclGradi = 0.001
        Omega = InclGradi
        ' Teta is (90° − slope) in radians. AngA and AngB are offset angles built from Teta and
        ' φ/2, and Omega is converted to radians only after them.
        Teta = (90 - Omega) * 0.017453F
        AngA = 2.35619 - Teta - FiRad / 2
        AngB = 0.7854 - Teta + FiRad / 2
        Omega *= 0.017453F
        R1 = R0 * Math.Exp(Teta * TanFi)
        '
        LatoT = Dist * Math.Sin(Omega) + Prof * Math.Cos(Omega) - R1 * Math.Sin(Omega) * Math.Cos(AngA) + R1 * Math.Cos(Omega) * Math.Sin(AngA)
        LatoT = LatoT / (Math.Sin(Omega) * Math.Cos(AngB) - Math.Cos(Omega) * Math.Sin(AngB))
        '
        LatoX = (Prof + R1 * Math.Sin(AngA) + LatoT * Math.Sin(AngB)) / Math.Sin(Omega)
        LatoO = Math.Sqrt((LatoX * Math.Sin(Omega) - Prof) ^ 2 + (LatoX * Math.Cos(Omega) + Dist) ^ 2)
        '
        ArcoSpirale = Math.Sqrt(1 + TanFi ^ 2) * R0 * (Math.Exp(Teta * TanFi) - 1) / TanFi
        '
        LunghPendio = R0 + LatoT + ArcoSpirale
        '
        CosRatio = (R1 * Math.Cos(AngA) + LatoT * Math.Cos(AngB)) / LatoO
        Diagonale = Math.Sqrt(Dist ^ 2 + Prof ^ 2)
        '
        If Dist = 0 And Prof = 0 Then
            AreaCuneo = 0
        Else
            SemiPerim = 0.5 * (Diagonale + LatoX + LatoO)
            '
            If SemiPerim - Diagonale < 0 Or SemiPerim - LatoO < 0 Or SemiPerim - LatoX < 0 Or SemiPerim < 0 Then
                AreaCuneo = 0
            Else
                AreaCuneo = Math.Sqrt(SemiPerim * (SemiPerim - Diagonale) * (SemiPerim - LatoO) * (SemiPerim - LatoX)) + Dist * Prof / 2
            End If
        End If
        '
        Omega = 0
        Teta = 1.5708
        '
        AngA = 2.35619 - Teta - FiRad / 2
        AngB = 0.7854 - Teta + FiRad / 2
        R1 = R0 * Math.Exp(Teta * TanFi)
        LatoT = -R1 * Math.Sin(AngA) / Math.Sin(AngB)
        '
        LatoX = -Dist + R1 * Math.Cos(AngA) + LatoT * Math.Cos(AngB)
        ArcoSpirale = Math.Sqrt(1 + TanFi ^ 2) * R0 * (Math.Exp(Teta * TanFi) - 1) / TanFi
        '
        LunghPiano = R0 + LatoT + ArcoSpirale
        '
        AreaRif = (LatoX + Dist) * Prof
        ' RidNc compares failure lengths, slope over level. RidNq compares the wedge area,
        ' projected by CosRatio, with the level reference area. An AreaRif of 0 becomes 999 so the
        ' ratio stays finite.
        RidNc = LunghPendio / LunghPiano
        If AreaRif = 0 Then AreaRif = 999
        RidNq = AreaCuneo * CosRatio / AreaRif
        If InclGradi = 0.001F Then
            RidNc = 1
            RidNq = 1
        End If
        '
        If RidNc > 1 Then RidNc = 1
        If RidNq > 1 Then RidNq = 1
        NQP = NqOrizz * RidNq
        NCP = NcOrizz * RidNc
        ' With zero depth Nq is left at its level-ground value whatever RidNq was.
        If Prof = 0 Then NQP = NqOrizz
        '
        Exit Sub
Finee:
        ' The handler shows the looked-up message and resumes after the failing statement, so the
        ' later steps run with whatever values were set by then.
        MessageBoxHelper.Show(StringResources.Lookup(23369), MsgBoxStyle.Information, Nothing)
        Resume Next
    End Sub
    ''' <summary>
    ''' Calcola la capacità portante di una fondazione su terreno secondo A. Brich Hansen con Beta <> 0 e alfa <> 90 come prospettato dalla normativa italiana (basata sulla capacità portante limite e su quella efficace)
    ''' NB: I coefficienti di carico e formula sono diversi rispetto a quelli proposti da Terzaghi
    ''' </summary>
    Public Sub A_Hansen(ByRef hpcGam As Single, ByRef Fondaz_Tipologia As Int16, ByRef DatiE_NgCalcoloFiRidotto As Single, ByRef SismaCorrezione As Boolean, ByRef EffettoSismicoInerzInclinazCarichi As Int16, ByRef DatiE_Kv As Single,
ByRef datie_effettisismici As Single, ByRef DatiE_kh As Single, ByRef Fondaz_TipAsy As Int16, ByRef DistFPendio As Single, ByRef DatiE_FattoriProfonditauguali1 As Single,
ByRef Lr_638 As String, ByRef FatRidCarico As Single, ByRef beta As Single, ByRef Gammaeq As Single, ByRef CorrezioneFi As Boolean, ByRef CorrezioneC As Boolean,
Coes As Single, Fi As Single, ByRef Tip As Byte, EcL As Single, EcB As Single, SNV As Single, z5 As Single, ByRef Alf As Single, lar2 As Single, Lung As Single, hpc As Single,
ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Qfa() As Single)
        '
        ReDim Qfa(30)
        ' Same flow as A_Brich_Hansen_Ec8 but with other factor formulas and an additive Fi = 0
        ' expression. The overburden pressure arrives as hpcGam and a single horizontal load z5 is
        ' used.
        Dim CoefRid, RapportoDB, Bridotta, Nq, FiRad, Nc, Ng, Kprof, ic, ig, TermineG, sc0, dc0, ic0, gc0, bc0, sc, sg, sq, dc, Vtot, dq, iq As Single
        Dim FattoriC, FattoriQ, TermineC, FattoriG, TermineQ, gq, gc, gg, dg, bq, bc, bg, Lridotta, RapportoBL, zg, zq, zc As Single
        '
        Dim Lar2Temp As Single = lar2
        '
        '________________________________________________________________________
        '--------  valorizzazione dell'angolo d'attrito  ------------------------
        '________________________________________________________________________
        '
        If CorrezioneFi = True Then
            Fi = SoilFactorFunctions.ComputeFrictionAngle(Fi)
        End If
        '
        If CorrezioneC = True Then
            Coes = 0.67 * Coes
        End If
        '
        If Fi < 0 Then Fi = 0
        '
        If lar2 <= 0 Then lar2 = 1
        ' Non-positive width and length become 1 before the ratios D/B and B/L are formed.
        If Lung <= 0 Then Lung = 1
        '
        FiRad = SoilFactorFunctions.ToRadians(Fi) ' angolo parziale d'attrito (in radianti)
        CoefRid = 1
        Ng = lar2 / Lung
        RapportoDB = hpc / lar2
        '_______________________________________________________________________
        '--------  valorizzazione della fondazione corretta dagli effetti   ----
        '--------  dell'eccentricita' del carico                            ----
        Bridotta = lar2 - 2 * EcB
        Lridotta = Lung - 2 * EcL
        ' For type 4 the section helper gets half the width as it was on entry, taken before any
        ' substitution of 1.
        If Fondaz_Tipologia = 4 Then
            SoilFactorFunctions.ComputeSectionProperties(Lar2Temp / 2, EcB, Lridotta, Bridotta)
        End If
        ' A non-positive reduced length shows the caller's Lr_638 message and stops; a
        ' non-positive reduced width stops without a message. In both cases Qfa is already zeroed
        ' and Risultati is unchanged.
        If Lridotta <= 0 Then
            MessageBoxHelper.Show(Lr_638, MsgBoxStyle.Information, Nothing)
            Exit Sub
        ElseIf Bridotta <= 0 Then
            Exit Sub
        End If
        RapportoBL = Bridotta / Lridotta
        '_______________________________________________________________________
        '--------  determinazione fattori di capacita e forma   ---------------
        '________________________________________________________________________
        '
        Nq = Math.Exp(PI * Math.Tan(FiRad)) * Math.Tan(PI / 4 + FiRad / 2) ^ 2
        '
        If FiRad > 0 Then
            Nc = (Nq - 1) / Math.Tan(FiRad)
        Else
            Nc = 5.14
        End If
        ' Ng uses 1.5 instead of 2. At 30° it is 1.5·17.40·0.5774 = 15.07, or 6.99 with the
        ' half-angle flag.
        If DatiE_NgCalcoloFiRidotto = 1 Then
            Ng = 1.5 * (Nq - 1) * Math.Tan(FiRad / 2)
        Else
            Ng = 1.5 * (Nq - 1) * Math.Tan(FiRad)
        End If
        If RapportoDB <= 1 Then Kprof = RapportoDB Else Kprof = Math.Atan(RapportoDB)
        '
        Select Case FiRad
            '----------   Fi = 0   -----------------
            Case Is = 0
                ' For Fi = 0 the factors are increments added to 1 in the result, not multipliers.
                ' Example: B' = L' and D/B = 0.5 give sc0 = 0.2 and dc0 = 0.2. With no horizontal
                ' load ic0 = ½ − ½·1 = 0, so the bracket is 1.4 and the cohesion term is
                ' 7.196·c·zc.
                sc0 = 0.2 * RapportoBL
                dc0 = 0.4 * Kprof
                '
                If lar2 * Coes * CoefRid > 0 Then
                    If 1 - z5 / (lar2 * Lung * Coes * CoefRid) > 0 Then
                        ic0 = 1 / 2 - 1 / 2 * Math.Sqrt(1 - z5 / (Bridotta * Lridotta * Coes * CoefRid))
                    Else
                        ic0 = 1 / 2
                    End If
                Else
                    ic0 = 1 / 2
                End If
                '
                gc0 = beta / 147
                bc0 = Alf / 147
                '
                dc = 0.4 * Kprof
                '
                '-----------   Fi > 0   ---------
            Case Is > 0
                ' sc = 1 + (Nq/Nc)·B'/L', forced to 1 for types 1 and 5. sq = 1 + (B'/L')·tanφ and
                ' sg = 1 − 0.4·B'/L', floored at 0. At 30° with B' = L' these give sc = 1.61, sq =
                ' 1.58 and sg = 0.6.
                sc = 1 + Nq / Nc * RapportoBL
                If Fondaz_Tipologia = 1 Or Fondaz_Tipologia = 5 Then
                    sc = 1
                End If

                sq = 1 + RapportoBL * Math.Tan(FiRad)
                sg = 1 - 0.4 * RapportoBL
                If sg < 0 Then sg = 0
                '
                dc = 1 + 0.4 * Kprof
                dq = 1 + 2 * Math.Tan(FiRad) * (1 - Math.Sin(FiRad)) ^ 2 * Kprof
                ' Vtot = V + A'c·cotφ is the denominator of the inclination ratios. Example:
                ' H/Vtot = 0.2 gives iq = 0.9^5 = 0.590 and ic = 0.590 − 0.410/17.40 = 0.566. A
                ' zero or negative horizontal load leaves iq at 1.
                Vtot = SNV + (Bridotta * Lridotta * Coes * CoefRid) / Math.Tan(FiRad)
                '
                If z5 > 0 And Vtot <> 0 Then
                    iq = (1 - 0.5 * z5 / Vtot) ^ 5
                Else
                    iq = 1
                End If
                '
                If iq < 0 Then iq = 1
                '
                ic = iq - (1 - iq) / (Nq - 1)
                '
                If Alf = 0 Then
                    ' Example with Alf = 0 and z5/V = 0.2: ig = 0.86^5 = 0.470. A non-positive ig
                    ' is then replaced by 1; with no load at all (V = 0) ig is 1, as in the branch below.
                    If Vtot <> 0 Then ig = (1 - 0.7 * z5 / (SNV + (Bridotta * Lridotta * Coes * CoefRid) / Math.Tan(FiRad))) ^ 5 Else ig = 1
                Else
                    ' With a base tilt the coefficient 0.7 drops by Alf/450; Alf = 9 gives 0.68.
                    If SNV + (lar2 * Lung * Coes * CoefRid) / Math.Tan(FiRad) <> 0 Then
                        ig = (1 - (0.7 - Alf / 450) * z5 / (SNV + (Bridotta * Lridotta * Coes * CoefRid) / Math.Tan(FiRad))) ^ 5
                    Else
                        ig = 1
                    End If
                End If
                '
                If ig <= 0 Then ig = 1
                '
                gc = 1 - beta / 147
                ' beta is in degrees. Example: beta = 10° gives gq = (1 − 0.088)^5 = 0.631, and gg
                ' equals it.
                gq = (1 - 0.5 * Math.Tan(beta * 3.14 / 180)) ^ 5
                gg = gq
                bc = 1 - Alf / 147
                ' Alf is in degrees and converted by PI/180. Example: Alf = 10° and φ = 30° give
                ' bq = e^(−0.2015) = 0.817 and bg = e^(−0.272) = 0.762.
                bq = Math.Exp(-2 * Alf * PI / 180 * Math.Tan(FiRad))
                bg = Math.Exp(-2.7 * Alf * PI / 180 * Math.Tan(FiRad))
        End Select
        '
        dg = 1
        '
        If z5 <> 0 Then
            ' Any non-zero horizontal load sets the shape factors to 1, so shape and inclination
            ' are never combined in one term.
            sc = 1
            sq = 1
            sg = 1
        End If
        '
        zq = 1
        zg = 1
        zc = 1
        Dim Kv As Single = DatiE_Kv
        '
        If Fondaz_TipAsy = 1 Then
            '______  terremoto  _______'
            If SismaCorrezione = True Then
                If EffettoSismicoInerzInclinazCarichi = 1 Then
                    SoilFactorFunctions.ComputeShapeFactor(DatiE_kh, FiRad, zg)
                Else
                    SoilFactorFunctions.ComputeInfluenceFactors(datie_effettisismici, DatiE_kh, Kv, FiRad, Fondaz_TipAsy, zq, zg, zc)
                End If
            End If
        End If
        '
        '______  senza correzione della formula per effetto fondazione su pendio  ______
        If beta <> 0 And DistFPendio > 0 Then
            ' As in the Ec8 variant, Nq and Nc are overwritten by the slope-reduced values and the
            ' depth and ground factors become 1.
            FondazionePendio(Bridotta, DistFPendio, hpc, Fi, beta, Nq, Nc)
            dc = 1
            dq = 1
            gc = 1
            gq = 1
            gg = 1
        End If
        '
        If DatiE_FattoriProfonditauguali1 = 1 Then
            dc = 1
            dq = 1
            dg = 1
        End If
        '
        If FiRad = 0 Then
            ' The additive bracket is multiplied by c·5.14·zc, and hpcGam is added with no factor
            ' on it.
            Risultati.Plim = zc * Coes * 5.14 * (1 + sc0 + dc0 - ic0 - bc0 - gc0) + hpcGam
            Risultati.AllowableLoad = zc * Coes * 5.14 * (1 + sc0 + dc0 - ic0 - bc0 - gc0) + hpcGam
        Else
            FattoriC = sc * dc * ic * gc * bc * zc
            FattoriQ = sq * dq * iq * gq * bq * zq
            FattoriG = sg * dg * ig * gg * bg * zg
            'qlim_v = c*nc*sc*dc*ic + hpfase_da_piano_supIDRO_Dpi*nq*sq*dq*iq + 0.5*Gammaeq*l*nþ*sþ*dþ*iþ
            TermineC = Coes * Nc * FattoriC
            ' hpcGam is used exactly as supplied for the overburden term.
            TermineQ = hpcGam * Nq * FattoriQ
            TermineG = 1 / 2 * Gammaeq * Bridotta * Ng * FattoriG
            Risultati.Plim = TermineC + TermineQ + TermineG
            Risultati.AllowableLoad = TermineC + TermineQ + TermineG
        End If
        '
        Qfa(16) = zq
        Qfa(17) = zg
        Qfa(18) = zc
        If FiRad > 0 Then
            Qfa(1) = sc
            Qfa(2) = dc
            Qfa(3) = ic
            Qfa(4) = gc
            Qfa(5) = bc
            Qfa(6) = sq
            Qfa(7) = dq
            Qfa(8) = iq
            Qfa(9) = gq
            Qfa(10) = bq
            Qfa(11) = sg
            Qfa(12) = dg
            Qfa(13) = ig
            Qfa(14) = gg
            Qfa(15) = bg
        Else
            'qlim_0 = 5.14*c*sc*dc*ic + hpfase_da_piano_supIDRO_Dpi*dq_0*iq_0
            Qfa(1) = sc0
            Qfa(2) = dc0
            Qfa(3) = ic0
            Qfa(4) = gc0
            Qfa(5) = bc0
            Qfa(6) = 0
            Qfa(7) = 0
            Qfa(8) = 0
            Qfa(9) = 0
            Qfa(10) = 0
            Qfa(11) = 0
            Qfa(12) = 0
            Qfa(13) = 0
            Qfa(14) = 0
            Qfa(15) = 0
        End If
        Risultati.BearingFactorNc = Nc
        Risultati.BearingFactorNq = Nq
        Risultati.BearingFactorNg = Ng
        '
        Risultati.Plim = FatRidCarico * Risultati.Plim
        Risultati.AllowableLoad = Risultati.AllowableLoad * FatRidCarico
        '
        Risultati.Kfondazione = 40 * Risultati.Plim
        '
    End Sub
    ''' <summary>
    ''' Computes an overburden pressure at the foundation base from the layer table through
    ''' PressureCalc.Calcpress. Fondaz_TipAsy is ByRef, so any value other than 1 or 2 is rewritten
    ''' to 1 in the caller's variable. With Fondaz_TipoIncastro = 0 the result is the pressure at
    ''' Pposa minus the pressure at Pposa − Fondaz_Hincastro. Otherwise it is the full pressure at
    ''' Pposa.
    ''' </summary>
    Public Function Term_GammaD(ByRef Fondaz_TipAsy As Int16, ByRef NumStrati As Int16, ByRef Fondaz_TipoIncastro As Byte, ByRef Fondaz_Hincastro As Single,
ByRef Mater_Pf As Single, ByRef Pposa As Single, ByRef strati_Pr() As Single, ByRef strati_Peso() As Single, ByRef strati_PesoSat() As Single) As Single
        Dim Gammap As Single, termine_quota_flusso_idro As Single
        Dim i As Int16
        Dim Spost() As Single, Pesidro() As Single, Peffett() As Single
        ' pesofinale has the same upper bound NumStrati as the working arrays, so the copy loops
        ' from 0 to UBound stay in range.
        Dim pesofinale(NumStrati) As Single
        'Fondazione attuale
        If Fondaz_TipAsy <> 1 And Fondaz_TipAsy <> 2 Then Fondaz_TipAsy = 1
        '
        ReDim Preserve Spost(NumStrati)
        ReDim Preserve Pesidro(NumStrati)
        ReDim Preserve Peffett(NumStrati)
        Dim z As Integer
        '
        'carico verticale
        For i = 1 To NumStrati
            ' Layers are read from index 1, so slot 0 of every working array stays 0.
            Spost(i) = strati_Pr(i)

            ' A saturated weight of 0 falls back to the natural weight, so Pesidro always has a
            ' value for each layer.
            If strati_PesoSat(i) = 0 Then
                Pesidro(i) = strati_Peso(i)
            Else
                Pesidro(i) = strati_PesoSat(i)
            End If
            Peffett(i) = strati_Peso(i)
        Next
        '
        If Fondaz_TipAsy = 2 Then
            If Mater_Pf = 0 Then
                'siccome c'è la falda ---> se la posa è la condizione a falda completamente compensata lo prendo saturo
                For z = 0 To UBound(Pesidro)
                    pesofinale(z) = Pesidro(z)
                Next
            Else
                For z = 0 To UBound(Pesidro)
                    pesofinale(z) = Peffett(z)
                Next
            End If
            If Fondaz_TipoIncastro = 0 Then
                ' This branch passes MsgBoxResult.No to Calcpress and the Fondaz_TipAsy = 1 branch
                ' passes MsgBoxResult.Yes. Only the flag and the weight array differ between the
                ' two branches.
                Gammap = SoilFactorFunctions.PressureCalc.Calcpress(Spost, pesofinale, Pesidro, NumStrati, Pposa - Fondaz_Hincastro, Mater_Pf, MsgBoxResult.No, 0)
                termine_quota_flusso_idro = SoilFactorFunctions.PressureCalc.Calcpress(Spost, pesofinale, Pesidro, NumStrati, Pposa, Mater_Pf, MsgBoxResult.No, 0) - Gammap
            Else
                termine_quota_flusso_idro = SoilFactorFunctions.PressureCalc.Calcpress(Spost, pesofinale, Pesidro, NumStrati, Pposa, Mater_Pf, MsgBoxResult.No, 0)
            End If
        ElseIf Fondaz_TipAsy = 1 Then
            If Fondaz_TipoIncastro = 0 Then
                Gammap = SoilFactorFunctions.PressureCalc.Calcpress(Spost, Peffett, Pesidro, NumStrati, Pposa - Fondaz_Hincastro, Mater_Pf, MsgBoxResult.Yes, 0)
                termine_quota_flusso_idro = SoilFactorFunctions.PressureCalc.Calcpress(Spost, Peffett, Pesidro, NumStrati, Pposa, Mater_Pf, MsgBoxResult.Yes, 0) - Gammap
            Else
                termine_quota_flusso_idro = SoilFactorFunctions.PressureCalc.Calcpress(Spost, Peffett, Pesidro, NumStrati, Pposa, Mater_Pf, MsgBoxResult.Yes, 0)
            End If
        End If
        '
        Term_GammaD = termine_quota_flusso_idro

    End Function
    ''' <summary>
    ''' Croiset de pag 65 per angoli di attrito fino a 45 gradi
    ''' </summary>
    Public Function NgammaTerzaghi(ByVal phiRad As Double) As Double
        ' The angle is converted to degrees and interpolated linearly in the ten-point table. At
        ' or below 0° the result is 0, at or above 45° it is 297.5. Example: 32° gives 15.7 +
        ' 2·26.7/5 = 26.38. A NaN angle fails every comparison and reaches the final Return 0.
        Dim phiDeg As Double = phiRad * 180 / SoilFactorFunctions.MathUtil.PI

        Dim deg() As Double = {0, 5, 10, 15, 20, 25, 30, 35, 40, 45}
        Dim Ngamma() As Double = {0, 0.5, 1.2, 2.5, 3.64, 6.8, 15.7, 42.4, 100.4, 297.5}

        If phiDeg <= deg(0) Then Return Ngamma(0)
        If phiDeg >= deg(deg.Length - 1) Then Return Ngamma(Ngamma.Length - 1)

        ' The first interval whose ends enclose the angle wins, so an angle exactly on a table
        ' point returns that point's value.
        For i As Integer = 0 To deg.Length - 2
            If phiDeg >= deg(i) AndAlso phiDeg <= deg(i + 1) Then
                Dim dPhi As Double = phiDeg - deg(i)
                Dim dDeg As Double = deg(i + 1) - deg(i)
                Dim dNg As Double = Ngamma(i + 1) - Ngamma(i)
                Return Ngamma(i) + dPhi * dNg / dDeg
            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' considero il peso della terra sopra il piano di posa NON ridotto a causa della falda
    ''' </summary>
    Public Sub A_Terzaghi(ByRef TensionePianoPosa As Single, ByRef FatRidCarico As Single, ByRef Fondaz_beta As Single,
                          ByRef Fondaz_Tipologia As Int16, ByRef DistFPendio As Single, ByRef CorrezioneFi As Boolean, ByRef CorrezioneC As Boolean, ByRef datie_effettisismici As Single, ByRef SismaCorrezione As Boolean,
                          ByRef EffettoSismicoInerzInclinazCarichi As Int16, ByRef DatiE_kh As Single, ByRef DatiE_Kv As Single, ByRef Fondaz_TipAsy As Int16, Coes As Single, Fi As Single, Lar As Single,
                          ByRef Gammaeq As Single, Pposa As Single, Lung As Single, ByRef Tip As Byte,
ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Qfa() As Single)
        'il Ngamma lo può anche offrire Croiset
        'NB: il secondo terzo della formula + immediato è solo per fondazioni ed in generale "corpi di imposta" infinitamente rigidi
        ReDim Qfa(30)
        '
        '
        If Lar <= 0 Then
            ' Here a non-positive width or length throws ArgumentException with a looked-up
            ' message instead of being replaced by 1. Qfa has already been reallocated at that
            ' point.
            Throw New ArgumentException(StringResources.Lookup(23444))
        End If
        If Lung <= 0 Then
            Throw New ArgumentException(StringResources.Lookup(23490))
        End If
        '
        Dim Sc, Q0, Dt, AngPiano, AngPendio, Q1, Nq, Nc, Ng, Dq, Dc As Single
        '
        Q0 = TensionePianoPosa
        AngPendio = Fondaz_beta
        If CorrezioneFi = True Then
            Fi = SoilFactorFunctions.ComputeFrictionAngle(Fi)
        End If
        '
        If CorrezioneC = True Then
            Coes = 0.67 * Coes
        End If
        '
        If Fi < 0 Then Fi = 0
        '
        Q1 = SoilFactorFunctions.ToRadians(Fi)
        '
        Select Case Fondaz_Tipologia
            ' Type 1 uses the gross B/L, so B = L gives 1.3 and 0.8, the same as type 2. Types 3
            ' and 5 use 1, and type 4 uses 1.3 and 0.6. Any other code leaves Sc and Dt at 0,
            ' which removes the cohesion and weight terms.
            Case 1 'NASTRIFORME                               '
                Dim RapportoBL As Double = Lar / Lung
                Sc = 1 + 0.3 * (RapportoBL)
                Dt = 1 - 0.2 * (RapportoBL)
            Case 3, 5 'qUADRATA O CIRCOLARE - quadrata = circolare 'Parallelepipeda
                Sc = 1
                Dt = 1
            Case 2  ' STRISCIA 
                Sc = 1.3
                Dt = 0.8
            Case 4  ' RETTANGOLARE 
                Sc = 1.3
                Dt = 0.6
        End Select
        ' Nq = e^(2(3π/4 − φ/2)tanφ)/(2cos²(45° + φ/2)); the ^2 squares the exponential. At 30°:
        ' e^1.209 = 3.351, squared 11.23, over 0.5 gives 22.46, and Nc = 21.46/0.5774 = 37.16. At
        ' 0, Nq is 1 and Nc is set to 5.7.
        Nq = CSng(Math.Exp((3 / 4 * PI - Q1 / 2) * Math.Tan(Q1))) ^ 2 / (2 * Math.Cos(PI / 4 + Q1 / 2) ^ 2)
        If Q1 > 0 Then
            Nc = (Nq - 1) / Math.Tan(Q1)
        Else
            Nc = 5.7
        End If
        ' Ng comes from the interpolated table instead of a closed form.
        Ng = NgammaTerzaghi(Q1)
        ' Dq, Dc and AngPiano start at 1 and multiply the overburden, weight and cohesion terms,
        ' so the seismic calls below act through them.
        Dq = 1
        Dc = 1
        AngPiano = 1
        Dim Kv As Single = DatiE_Kv
        If Fondaz_TipAsy = 1 Then
            If SismaCorrezione = True Then
                If EffettoSismicoInerzInclinazCarichi = 1 Then
                    SoilFactorFunctions.ComputeShapeFactor(DatiE_kh, Q1, Dc)
                Else
                    SoilFactorFunctions.ComputeInfluenceFactors(datie_effettisismici, DatiE_kh, Kv, Q1, Fondaz_TipAsy, Dq, Dc, AngPiano)
                End If
            End If
        End If
        '
        If AngPendio <> 0 And DistFPendio > 0 Then
            ' The slope reduction uses the gross width Lar and the depth Pposa. Nq and Nc are
            ' overwritten while Sc and Dt are kept.
            FondazionePendio(Lar, DistFPendio, Pposa, Fi, AngPendio, Nq, Nc)
        End If
        ' Uses the gross width, with no eccentricity, depth or inclination factors.
        Risultati.Plim = Coes * Nc * Sc * AngPiano + Q0 * Nq * Dq + 1 / 2 * Gammaeq * Lar * Ng * Dt * Dc
        Risultati.AllowableLoad = Coes * Nc * Sc * AngPiano + Q0 * Nq * Dq + 1 / 2 * Gammaeq * Lar * Ng * Dt * Dc
        Risultati.BearingFactorNc = Nc
        Risultati.BearingFactorNq = Nq
        Risultati.BearingFactorNg = Ng
        '
        Qfa(1) = Sc
        Qfa(11) = Dt
        Qfa(16) = Dq
        Qfa(17) = Dc
        Qfa(18) = AngPiano
        '
        Risultati.Plim = FatRidCarico * Risultati.Plim
        Risultati.AllowableLoad = FatRidCarico * Risultati.AllowableLoad
        '
        Risultati.Kfondazione = 40 * Risultati.Plim
        '
    End Sub

    ''' <summary>
    ''' Meyerhof form with reduced dimensions and a load inclination in whole degrees. When Larg or
    ''' Lung is 0 nothing past the corrections runs, so Qfa stays zeroed and Risultati is unchanged.
    ''' </summary>
    Public Sub A_Meyerhof(ByRef TensionePianoPosa As Single, ByRef Fondaz_beta As Single,
                          ByRef Fondaz_Tipologia As Int16, ByRef DatiE_NgCalcoloFiRidotto As Single, ByRef SismaCorrezione As Boolean, ByRef EffettoSismicoInerzInclinazCarichi As Int16,
                          ByRef DatiE_FattoriProfonditauguali1 As Single, ByRef datie_effettisismici As Single, ByRef DatiE_kh As Single, ByRef DatiE_Kv As Single,
                          ByRef Fondaz_TipAsy As Int16, ByRef DistFPendio As Single, ByRef FatRidCarico As Single, ByRef Lr_638 As String, ByRef CorrezioneFi As Boolean, ByRef CorrezioneC As Boolean, EcB As Single, EcL As Single, SNV As Single,
                          z5 As Single, ByRef Gammaeq As Single, Coesione As Single, Fi As Single, ByRef Eta As Int16, Larg As Single,
                          Lung As Single, Pr As Single, ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Qfa() As Single)
        'nc limite = 5,14
        'per controllare la formula del meyerhof vedi:
        '"Principi,Applicazioni a vari casi singoli e ad alcuni esempi d'uso generale + Relitivo alla Teoria dei Piani di rottura e J.Croiset"; 
        ReDim Qfa(30)
        '
        Dim Nq, Nc, Ng, FiRad, Kp, Sc, Dc, Ic, Iq, Sq, Sg, Dq, Dg, Ig, Plimite, zg, zq, zc, Lreduced, Lr_662, Lum As Single
        '
        Dim Lar_temp As Single = Larg
        'NB: le forme delle fondazioni viste dall'alto che è possibile testare con il prog sono:
        'NASTRIFORME
        'STRISCIA semiinfinita
        'QUADRATA O CIRCOLARE
        'PARALLELEPIPEDA = RETTANGOLARE
        Dim q0 As Single
        Dim Alf As Single
        ' Fondaz_beta is held in Alf and is used only as the slope angle passed to
        ' FondazionePendio.
        Alf = Fondaz_beta
        If CorrezioneFi = True Then
            Fi = SoilFactorFunctions.ComputeFrictionAngle(Fi)
        End If
        '
        If CorrezioneC = True Then
            Coesione = 0.67 * Coesione
        End If

        If Fi < 0 Then Fi = 0
        '
        If Larg <> 0 And Lung <> 0 Then
            ' Lr_662 and Lum are the reduced width and length, and both failure cases below show
            ' the same Lr_638 message.
            Lr_662 = Larg - 2 * EcB
            Lum = Lung - 2 * EcL
            If Fondaz_Tipologia = 4 Then
                SoilFactorFunctions.ComputeSectionProperties(Lar_temp / 2, EcB, Lum, Lr_662)
            End If
            If Lum <= 0 Then
                MessageBoxHelper.Show(Lr_638, MsgBoxStyle.Information, Nothing)
                Exit Sub
                '
            ElseIf Lr_662 <= 0 Then
                MessageBoxHelper.Show(Lr_638, MsgBoxStyle.Information, Nothing)
                Exit Sub
                '
            End If
            '
            If Lum <> 0 Then
                Lreduced = Lr_662 / Lum
            End If
            FiRad = SoilFactorFunctions.ToRadians(Fi) 'angolo parziale d'attrito (in radianti)
            Dim Be As Int16
            If SNV <> 0 Then
                ' The assignment to Int16 rounds the angle to whole degrees. Example: z5/SNV = 0.1
                ' gives 5.71, stored as 6. Inclinations under half a degree give 0 and select the
                ' formula without inclination.
                Be = Math.Atan(z5 / SNV) * 180 / PI
            Else
                Be = 0
            End If
            '
            Nq = Math.Exp(PI * Math.Tan(FiRad)) * Math.Tan(PI / 4 + FiRad / 2) ^ 2
            '
            If FiRad > 0 Then
                Nc = (Nq - 1) / Math.Tan(FiRad) 'Numeratore Nc1
            Else
                Nc = 5.14
            End If
            '
            If DatiE_NgCalcoloFiRidotto = 1 Then
                ' At 30° Ng = 17.40·tan42° = 15.67; with the flag it uses tan(φ/2) and gives 4.66.
                Ng = (Nq - 1) * Math.Tan(FiRad / 2) 'Numeratore Ng1
            Else
                Ng = (Nq - 1) * Math.Tan(1.4 * FiRad) 'Numeratore Ng1
            End If
            ' Kp is 3 at 30°.
            Kp = (Math.Tan(PI / 4 + FiRad / 2)) ^ 2
            '

            Dim be2 As Single
            be2 = Larg / Lung

            ' Example at 30° with B' = L' and D/B = 0.5: Sc = 1.6 and Dc = 1 + 0.2·1.732·0.5 =
            ' 1.173. Dc uses the gross width. Ic = Iq = (1 − Be/90)², so Be = 6 gives 0.871.
            Sc = 1 + 0.2 * Kp * Lreduced 'Numeratore Nc1 per forma
            Dc = 1 + 0.2 * (Kp ^ 0.5) * Pr / Larg
            Ic = (1 - Be / 90) ^ 2
            Iq = Ic
            '
            If FiRad > 10 * PI / 180 Then '( o > 10°)
                Sq = 1 + 0.1 * Kp * Lreduced
                Sg = Sq
                Dq = 1 + 0.1 * (Kp ^ 0.5) * Pr / Larg
                Dg = Dq
            End If
            If FiRad <= 10 * PI / 180 Then
                Sq = 1
                Sg = 1
                Dq = 1
                Dg = 1
                Ig = 0
            End If
            ' Ig stays 0 only when FiRad is 0, because this block overwrites it for any positive
            ' angle. Example: Be = 6 and φ = 30° give (1 − 0.2)² = 0.64.
            If FiRad > 0 Then
                Ig = (1 - Be * PI / 180 / FiRad) ^ 2 'numeratore Ng1 per irregolarità carico
            End If

            q0 = TensionePianoPosa

            zq = 1
            zg = 1
            zc = 1

            '
            Dim Kv = DatiE_Kv
            If Fondaz_TipAsy = 1 Then
                '______ terremoto _______'
                If SismaCorrezione = True Then

                    If EffettoSismicoInerzInclinazCarichi = 1 Then
                        SoilFactorFunctions.ComputeShapeFactor(DatiE_kh, FiRad, zg)
                    Else
                        SoilFactorFunctions.ComputeInfluenceFactors(datie_effettisismici, DatiE_kh, Kv, FiRad, Fondaz_TipAsy, zq, zg, zc)
                    End If
                End If
            End If
            '_____ senza correzione della formula per effetto fondazione su pendio  _____
            If Alf <> 0 And DistFPendio > 0 Then
                ' This block uses the reduced width Lr_662 and depth Pr and resets only Dc and Dq,
                ' so Sc, Sq, Sg and Dg keep their values.
                FondazionePendio(Lr_662, DistFPendio, Pr, Fi, Alf, Nq, Nc)
                Dc = 1
                Dq = 1
            End If

            If DatiE_FattoriProfonditauguali1 = 1 Then
                Dc = 1
                Dq = 1
                Dg = 1
                '
            End If
            ' Be = 0 uses shape and depth factors in all three terms. Any non-zero inclination
            ' switches to Ic, Iq and Ig: Sc stays on the cohesion term and Dq, Dg on the others,
            ' but Dc, Sq and Sg drop out.
            If Be = 0 Then
                Plimite = Coesione * Nc * Sc * Dc * zc + q0 * Nq * Sq * Dq * zq + 1 / 2 * Gammaeq * Lr_662 * Ng * Sg * Dg * zg
                Risultati.AllowableLoad = Coesione * Nc * Sc * Dc * zc + q0 * Nq * Sq * Dq * zq + 1 / 2 * Gammaeq * Lr_662 * Ng * Sg * Dg * zg
            Else
                Plimite = Coesione * Nc * Sc * Ic * zc + q0 * Nq * Dq * Iq * zq + 1 / 2 * Gammaeq * Lr_662 * Ng * Ig * Dg * zg
                Risultati.AllowableLoad = Coesione * Nc * Sc * Ic * zc + q0 * Nq * Dq * Iq * zq + 1 / 2 * Gammaeq * Lr_662 * Ng * Ig * Dg * zg
            End If
            ' Plim and AllowableLoad hold the same value before the FatRidCarico scaling.
            Risultati.Plim = Plimite
            '
            Risultati.BearingFactorNc = Nc
            Risultati.BearingFactorNq = Nq
            Risultati.BearingFactorNg = Ng
            '
            Qfa(1) = Sc
            Qfa(2) = Dc
            Qfa(3) = Ic
            Qfa(6) = Sq
            Qfa(7) = Dq
            Qfa(8) = Iq
            Qfa(11) = Sg
            Qfa(12) = Dg
            Qfa(13) = Ig
            Qfa(16) = zq
            Qfa(17) = zg
            Qfa(18) = zc
            '
            Risultati.Plim = FatRidCarico * Risultati.Plim
            Risultati.AllowableLoad = Risultati.AllowableLoad * FatRidCarico
            '
            Risultati.Kfondazione = 40 * Risultati.Plim

        End If
    End Sub
    ''' <summary>
    ''' Vesic form with an optional punching reduction: Punzonamento decides from a rigidity index
    ''' whether PunzC, PunzQ and PunzG reduce the Fi &gt; 0 terms. Errors are ignored by On Error
    ''' Resume Next up to the factor selection, then by a handler that resumes with the next
    ''' statement.
    ''' </summary>
    Public Sub A_Vesic(ByRef TensionePianoDiposa As Single, ByRef Fondaz_Tipologia As Int16,
ByRef Mater_e As Single, ByRef Mater_Poisson As Single, ByRef DatiE_NgCalcoloFiRidotto As Single, ByRef datie_effettisismici As Single,
 ByRef EffettoSismicoInerzInclinazCarichi As Int16, ByRef DatiE_Kv As Single, ByRef DatiE_kh As Single, ByRef SismaCorrezione As Boolean,
 ByRef DistFPendio As Single, ByRef DatiE_FattoriProfonditauguali1 As Single, ByRef FatRidCarico As Single, ByRef CorrezioneFi As Boolean, ByRef CorrezioneC As Boolean, ByRef Fondaz_TipAsy As Int16, ByRef Lr_638 As String, ByRef beta As Single,
ByRef Gammaeq As Single, Coes As Single, Fi As Single, Tip As Byte, EcB As Single, EcL As Single, SNV As Single, z5 As Single, ByRef Alf As Single,
 lar2 As Single, Lung As Single, hpc As Single,
ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Qfa() As Single)
        Dim ig, ic, bc0, ic0, sc0, dc0, gc0, sc, dc, sq, sg, dq, iq, bg, bc, gq, gc, gg, bq, RapportoBL As Single
        Dim Punzonare As Boolean
        Dim Ir, Icritico As Single
        Dim Nq, RapportoDB, CoefRid, BsuL, Bridotta, FiRad, Kprof, Nc, Ng, TermineG, Vtot, TermineQ, FattoriG, FattoriC, FattoriQ, TermineC As Single
        Dim mExp, dg, Lridotta, EtaP, NiP, PunzQ, PunzC, PunzG, zg, zq, zc As Single
        ReDim Qfa(30)
        '
        Dim PianoPosaDiposa As Single
        Dim Lar2Temp As Single = lar2
        On Error Resume Next
        PianoPosaDiposa = TensionePianoDiposa
        Select Case Fondaz_Tipologia
            Case 1, 5 'NastriformeParallelepipeda 
                Tip = 1 'Rettangolare
            Case 2 ' "Striscia"
                Tip = 0
            Case 3 ' "Circolare"'"Quadrata"
                Tip = 0
            Case 4
                Tip = 2
        End Select
        'determino il valore 1/2 b della larg ridotta quando presente punzonamento    
        Punzonamento(PianoPosaDiposa, Fi, Coes, Mater_e, Mater_Poisson, hpc, lar2, Lung, Punzonare, Ir, Icritico)
        ' Punzonamento has already run with the uncorrected Fi and Coes and with lar2 and Lung
        ' before any substitution of 1. The corrections below therefore do not affect the punching
        ' decision.
        If CorrezioneFi = True Then
            Fi = SoilFactorFunctions.ComputeFrictionAngle(Fi)
        End If

        If CorrezioneC = True Then
            Coes = 0.67 * Coes
        End If
        '
        If Fi < 0 Then Fi = 0
        '
        If Lung <= 0 Then Lung = 1
        If lar2 <= 0 Then lar2 = 1
        '
        FiRad = SoilFactorFunctions.ToRadians(Fi)
        CoefRid = 1
        ' BsuL is the gross B/L. It feeds mExp and the punching factors, while the shape factors
        ' use the reduced ratio.
        BsuL = lar2 / Lung
        RapportoDB = hpc / lar2
        Bridotta = lar2 - 2 * EcB
        Lridotta = Lung - 2 * EcL
        If Fondaz_Tipologia = 4 Then
            SoilFactorFunctions.ComputeSectionProperties(Lar2Temp / 2, EcB, Lridotta, Bridotta)
        End If

        If Lridotta <= 0 Then
            MessageBoxHelper.Show(Lr_638, MsgBoxStyle.Information, Nothing)
            Exit Sub
            '
        End If

        If Bridotta <= 0 Then
            MessageBoxHelper.Show(Lr_638, MsgBoxStyle.Information, Nothing)
            Exit Sub
            '
        End If

        If Lridotta <> 0 Then RapportoBL = Bridotta / Lridotta
        ' mExp = (2 + B/L)/(1 + B/L): 1.5 for a square, approaching 2 as B/L goes to 0.
        mExp = (2 + BsuL) / (1 + BsuL)

        '
        Nq = Math.Exp(PI * Math.Tan(FiRad)) * Math.Tan(PI / 4 + FiRad / 2) ^ 2
        If FiRad > 0 Then
            Nc = (Nq - 1) / Math.Tan(FiRad)
        Else
            Nc = 5.14
        End If
        If DatiE_NgCalcoloFiRidotto = 1 Then
            ' This variant uses Nq + 1. At 30° Ng = 2·19.40·0.5774 = 22.40, or 10.39 with the
            ' half-angle flag.
            Ng = 2 * (Nq + 1) * Math.Tan(FiRad / 2)
        Else
            Ng = 2 * (Nq + 1) * Math.Tan(FiRad)
        End If
        ' Only the Fi > 0 expression multiplies by the punching factors. Without punching all
        ' three stay 1.
        If Punzonare = True Then
            If FiRad = 0 Then
                PunzQ = 1
                ' When φ is 0, only the cohesion factor 0.32 + 0.12·B/L + 0.6·log10(Ir) differs
                ' from 1.
                PunzC = 0.32 + 0.12 * BsuL + 0.6 * SoilFactorFunctions.MathUtil.Log10(Ir)
                PunzG = 1
            Else
                ' Example with φ = 30°, B/L = 1 and Ir = 50: EtaP = −2.194 and NiP = 2.047, so
                ' PunzQ = e^(−0.147) = 0.863. PunzC = 0.863 − 0.137/17.40 = 0.855.
                EtaP = (0.6 * BsuL - 4.4) * Math.Tan(FiRad)
                NiP = 3.07 * Math.Sin(FiRad) * SoilFactorFunctions.MathUtil.Log10(2 * Ir) / (1 + Math.Sin(FiRad))
                PunzQ = Math.Exp(EtaP + NiP)
                PunzC = PunzQ - (1 - PunzQ) / (Nc * Math.Tan(FiRad))
                PunzG = PunzQ
            End If
        Else
            PunzQ = 1
            PunzC = 1
            PunzG = 1
        End If
        If RapportoDB <= 1 Then
            Kprof = RapportoDB
        Else
            Kprof = Math.Atan(RapportoDB)
        End If
        ' From here on an error jumps to Errore, which resumes at the next statement. A failing
        ' assignment therefore leaves its variable at its previous value.
        On Error GoTo Errore
        Select Case FiRad
            '-------------------------------- Fi = 0 --------------------------------            
            Case Is = 0
                ' Same additive Fi = 0 form as A_Hansen, but ic0 = mExp·H/(A'·c·Nc). With B = L
                ' and H/(A'c) = 0.2 it is 1.5·0.2/5.14 = 0.058. No cohesion or no horizontal load
                ' gives 0.
                sc0 = 0.2 * RapportoBL
                dc0 = 0.4 * Kprof
                If Bridotta * Lridotta * Coes * CoefRid * Nc > 0 And z5 <> 0 Then
                    ic0 = mExp * z5 / (Bridotta * Lridotta * Coes * CoefRid * Nc)
                Else
                    ic0 = 0
                End If
                gc0 = beta / 147
                bc0 = Alf / 147
                dc = 0.4 * Kprof
                ' With a ground slope Ng becomes −2·sin|beta|. The Fi = 0 result does not use Ng,
                ' so this value only reaches BearingFactorNg.
                If beta <> 0 Then
                    Ng = -2 * Math.Sin(Math.Abs(beta) * PI / 180)
                End If
                '-------------------------------- Fi > 0 --------------------------------            
            Case Is > 0
                sc = 1 + Nq / Nc * RapportoBL
                sq = 1 + RapportoBL * Math.Tan(FiRad)
                sg = 1 - 0.4 * RapportoBL
                If sg < 0 Then sg = 0
                dq = 1 + 2 * Math.Tan(FiRad) * (1 - Math.Sin(FiRad)) ^ 2 * Kprof
                dc = dq - (1 - dq) / (Nc * Math.Tan(FiRad))
                ' iq = (1 − H/Vtot)^mExp applies only for positive H. ig = (1 − H/Vtot)^(mExp + 1)
                ' applies for any non-zero H. Example: H/Vtot = 0.2 on a square gives iq = 0.716
                ' and ig = 0.572.
                Vtot = SNV + (Bridotta * Lridotta * Coes * CoefRid) / Math.Tan(FiRad)
                iq = 1
                ig = 1
                iq = 1
                If z5 > 0 And Vtot <> 0 Then
                    iq = (1 - z5 / Vtot) ^ mExp
                End If
                ic = iq - (1 - iq) / (Nq - 1)
                If z5 <> 0 Then
                    ig = (1 - z5 / (SNV + (Bridotta * Lridotta * Coes * CoefRid) / Math.Tan(FiRad))) ^ (mExp + 1)
                Else
                    ig = 1
                End If
                gc = 1 - beta / 147
                gq = (1 - Math.Tan(beta * 3.14 / 180)) ^ 2
                gg = gq
                bc = 1 - Alf / 147
                ' Alf is in degrees and converted by PI/180, and bg equals bq.
                bq = (1 - Alf * PI / 180 * Math.Tan(FiRad)) ^ 2
                bg = bq
        End Select
        dg = 1
        ' As in A_Hansen, a non-zero horizontal load sets the shape factors to 1.
        If z5 <> 0 Then
            sc = 1
            sq = 1
            sg = 1
        End If
        zq = 1
        zg = 1
        zc = 1
        Dim Kv As Single = DatiE_Kv
        If Fondaz_TipAsy = 1 Then
            '______ terremoto_______'
            If SismaCorrezione = True Then
                ' Case 1 sets only zg; every other value runs the full influence-factor call.
                Select Case EffettoSismicoInerzInclinazCarichi
                    Case 1
                        SoilFactorFunctions.ComputeShapeFactor(DatiE_kh, FiRad, zg)
                    Case Else
                        SoilFactorFunctions.ComputeInfluenceFactors(datie_effettisismici, DatiE_kh, Kv, FiRad, Fondaz_TipAsy, zq, zg, zc)
                End Select
            End If
        End If
        '
        '______ senza correzione della formula per effetto fondazione su pendio  _____
        If beta <> 0 And DistFPendio > 0 Then
            FondazionePendio(Bridotta, DistFPendio, hpc, Fi, beta, Nq, Nc)
            dc = 1
            dq = 1
            gc = 1
            gq = 1
            gg = 1
        End If
        '
        If DatiE_FattoriProfonditauguali1 = 1 Then
            dc = 1
            dq = 1
            dg = 1
        End If
        Select Case FiRad
            Case 0
                ' Same additive bracket as A_Hansen but without zc, plus the unfactored
                ' PianoPosaDiposa.
                Risultati.Plim = Coes * 5.14 * (1 + sc0 + dc0 - ic0 - bc0 - gc0) + PianoPosaDiposa
                Risultati.AllowableLoad = Coes * 5.14 * (1 + sc0 + dc0 - ic0 - bc0 - gc0) + PianoPosaDiposa
            Case Else
                FattoriC = sc * dc * ic * gc * bc * PunzC * zc
                FattoriQ = sq * dq * iq * gq * bq * PunzQ * zq
                FattoriG = sg * dg * ig * gg * bg * PunzG * zg
                TermineC = Coes * Nc * FattoriC
                TermineQ = PianoPosaDiposa * Nq * FattoriQ
                TermineG = 1 / 2 * Gammaeq * Bridotta * Ng * FattoriG
                Risultati.Plim = TermineC + TermineQ + TermineG
                Risultati.AllowableLoad = TermineC + TermineQ + TermineG
        End Select
        ' Only Plim is raised to 0 when negative; AllowableLoad keeps its computed value.
        If Risultati.Plim < 0 Then Risultati.Plim = 0
        '
        Qfa(16) = zq
        Qfa(17) = zg
        Qfa(18) = zc

        If FiRad > 0 Then
            Qfa(1) = sc
            Qfa(2) = dc
            Qfa(3) = ic
            Qfa(4) = gc
            Qfa(5) = bc
            Qfa(6) = sq
            Qfa(7) = dq
            Qfa(8) = iq
            Qfa(9) = gq
            Qfa(10) = bq
            Qfa(11) = sg
            Qfa(12) = dg
            Qfa(13) = ig
            Qfa(14) = gg
            Qfa(15) = bg
        Else
            'qlim_0 = 5.14*c*sc*ic*dc+q*dq_0*iq_0
            Qfa(1) = sc0
            Qfa(2) = dc0
            Qfa(3) = ic0
            Qfa(4) = gc0
            Qfa(5) = bc0

            Qfa(6) = 0
            Qfa(7) = 0
            Qfa(8) = 0
            Qfa(9) = 0
            Qfa(10) = 0

            Qfa(11) = 0
            Qfa(12) = 0
            Qfa(13) = 0
            Qfa(14) = 0
            Qfa(15) = 0
        End If
        Risultati.BearingFactorNc = Nc
        Risultati.BearingFactorNq = Nq
        Risultati.BearingFactorNg = Ng
        '
        Risultati.Plim = FatRidCarico * Risultati.Plim
        Risultati.AllowableLoad = Risultati.AllowableLoad * FatRidCarico
        '
        Risultati.Kfondazione = 40 * Risultati.Plim
        '
        Exit Sub
Errore:
        Resume Next
    End Sub
    ''' <summary>
    ''' calcolo il fattore di riduzione per il punzoamento
    ''' </summary>
    Public Sub Punzonamento(ByRef TensionePianoDiposa As Single, ByRef Fi As Single, ByRef c As Single, ByRef e As Single, ByRef Ni As Single, ByRef D As Single, ByRef B As Single, ByRef L As Single, ByRef Punz As Boolean, ByRef Ir As Single, ByRef Icrit As Single)
        'verifica a generalizzazione rigidezza VESIC 1 a pag 19, funziona sia con lord + cerato che meyerhof
        'Supposi che il piano di fondazione posa non coincide con la base della fondazione
        'In base a questa considerazione calcolo la tensione interna dovuto al peso della terra 
        'per questo motivo è indispensabile nel main solo nella parte finale volutamente inserire 
        'passando la q_posa che effettivamente determina il valore della capacità portante 
        'e non la q_piano diposa che è utilizzato solo per il crollo generale.
        On Error Resume Next
        Dim U1 As Single
        Dim U2 As Single, d1 As Single
        ' With Fi = 0 the routine returns at once, so Punz, Ir and Icrit keep the caller's values.
        ' A_Vesic's Punzonare is then False from its declaration.
        If Fi = 0 Then
            Exit Sub
        Else
            U2 = B / 2
        End If
        Dim PianoPosaDiposa As Single
        PianoPosaDiposa = TensionePianoDiposa
        '
        U1 = Fi * SoilFactorFunctions.MathUtil.PI / 180 'angolo d'attrito in radianti
        ' d1 = E/(2(1 + ν)), the shear modulus from Young's modulus and Poisson's ratio.
        d1 = e / (2 * (1 + Ni))
        '
        If c = 0 And PianoPosaDiposa = 0 Then
            Punz = False
            Exit Sub
        Else
            Ir = d1 / (c + PianoPosaDiposa * Math.Tan(U1)) 'Se Ir supera limite critico a meno di impurezze si verificherà il punzonamento
            ' Icrit = ½·e^((3.3 − 0.45·B/L)·cot(45° − φ/2)). Example: φ = 30° and B/L = 1 give an
            ' exponent of 2.85·1.732 = 4.94, so Icrit = 69.6. A positive Ir below that sets Punz.
            U2 = (3.3 - 0.45 * B / L) * 1 / (Math.Tan(SoilFactorFunctions.MathUtil.PI * 0.25 - U1 * 0.5))
            Icrit = 1 / 2 * Math.Exp(U2) 'valore limite critico indice di rigidezza Martin l. 1 - pag 407
            If Ir < Icrit And Ir > 0 Then
                Punz = True
            Else
                Punz = False
            End If
        End If
        '
    End Sub
    ''' <summary>
    ''' Two-layer bearing capacity from the layer holding the base and the layer under it. Qf1 is
    ''' the capacity on the lower layer with overburden down to the layer boundary, and Qf2 the
    ''' capacity inside the upper layer alone. Pcalc adds the resistance of the upper layer's
    ''' thickness below the base to Qf1 and is capped at Qf2. Only Plim and the bearing factors are
    ''' written in Risultati.
    ''' </summary>
    Public Sub A_Meyerhof_Hanna(ByRef Fondaz_TipAsy As Int16, ByRef NumStrati As Int16, ByRef strati_Pr() As Single, ByRef strati_Peso() As Single, ByRef strati_PesoSat() As Single,
                            ByRef strati_Attr() As Single, ByRef strati_Coes() As Single, ByRef strati_Cu() As Single, ByRef Mater_Pf As Single, ByRef B As Single, ByRef L As Single, ByRef Df As Single,
                            ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Crf_Fi As Single, ByRef Crf_C As Single, ByRef Crf_Cu As Single, ByRef Qfa() As Single)
        '
        'le condizioni per mettere in esercizio la formula del meyerhof sono:
        ' 1.  base quadrata
        ' 2.  non ci sono presenze di falda
        '
        On Error Resume Next
        Dim AngD As Single = 0
        Dim StratoPosa, PianoFalda As Int16
        Dim DiststratoPosaDallaFalda As Single
        Dim Pesorif, Angrif, Coesionerif As Single
        Dim FalSat_StratoPosa As Boolean
        Dim Peso2, ANG2, C2 As Single
        Dim Nq, Nc, Ng, Qf1_cssequenz, Nq2, Nc2, Ng2, Qf2_cssequenz, fa, fb, cs2, Ca2, Ca2_Fo0, Qf1, cs, Cq, Cq_Fo0, Qf2, fatt, Coes_sequenz, Pcalc As Single

        ' StratoPosa is the first layer whose cumulative bottom, rounded to 2 decimals, lies
        ' deeper than Df. Example: thicknesses 1.5 and 2.0 with Df = 2 give layer 2 and
        ' DiststratoPosaDallaFalda = 3.5 − 2 = 1.5, the distance from the base to that layer's
        ' bottom.
        For StratoPosa = 1 To NumStrati
            AngD = AngD + strati_Pr(StratoPosa)
            If Math.Round(AngD, 2) > Math.Round(Df, 2) Then
                Exit For
            End If
        Next
        DiststratoPosaDallaFalda = AngD - Df
        ' PianoFalda is found the same way from Mater_Pf. With no water level it stays 0 and never
        ' matches a layer index.
        If Mater_Pf > 0 Then
            AngD = 0
            PianoFalda = 0
            For PianoFalda = 1 To NumStrati
                AngD = AngD + strati_Pr(PianoFalda)
                If Math.Round(AngD, 2) > Math.Round(Mater_Pf, 2) Then
                    Exit For
                End If
            Next
        End If

        ' When the water level falls inside the base layer, its weight is the saturated value
        ' minus 9.807. FalSat_StratoPosa then makes the next layer use the same rule.
        If PianoFalda = StratoPosa Then
            Pesorif = strati_PesoSat(StratoPosa) - 9.807
            '--------------FALDA------------------
            FalSat_StratoPosa = True
        Else
            Pesorif = strati_Peso(StratoPosa)
            '--------------FALDA------------------
        End If
        ' Non-positive reduction coefficients become 1, and since they are ByRef the caller's
        ' values change too. The coefficient divides tanφ, c and Cu. Example: φ = 30° with Crf_Fi
        ' = 1.25 gives tan 0.462, an angle of 24.8°.
        If Crf_C <= 0 Then Crf_C = 1
        If Crf_Fi <= 0 Then Crf_Fi = 1
        If Crf_Cu <= 0 Then Crf_Cu = 1
        Angrif = Math.Atan(Math.Tan(SoilFactorFunctions.ToRadians(strati_Attr(StratoPosa))) / Crf_Fi)
        Coesionerif = strati_Coes(StratoPosa) / Crf_C
        ' With undrained strength and Fondaz_TipAsy = 2, the base layer uses φ = 0, c = Cu/Crf_Cu
        ' and the saturated weight.
        If strati_Cu(StratoPosa) > 0 And Fondaz_TipAsy = 2 Then
            Pesorif = strati_PesoSat(StratoPosa)
            Angrif = 0
            Coesionerif = strati_Cu(StratoPosa) / Crf_Cu
        End If
        'SECONDO STRATO
        If StratoPosa < NumStrati Then
            If PianoFalda = StratoPosa + 1 Or FalSat_StratoPosa = True Then
                Peso2 = strati_PesoSat(StratoPosa + 1) - 9.807
                '--------------FALDA------------------
            Else
                Peso2 = strati_Peso(StratoPosa + 1)
            End If
            ANG2 = SoilFactorFunctions.ToRadians(strati_Attr(StratoPosa + 1))
            C2 = strati_Coes(StratoPosa + 1)
            If strati_Cu(StratoPosa + 1) > 0 Then
                Peso2 = strati_PesoSat(StratoPosa + 1)
                ANG2 = 0
                C2 = strati_Cu(StratoPosa + 1)
            End If

        End If
        Nq = (Math.Exp(PI * Math.Tan(Angrif)) * Math.Tan(PI / 4 + Angrif / 2) ^ 2)
        If Angrif > 0 Then
            Nc = (Nq - 1) / Math.Tan(Angrif)
        Else
            Nc = 5.14
        End If
        ' Ng is (Nq − 1)·tan(φ/2) for both layers.
        Ng = (Nq - 1) * Math.Tan(Angrif / 2)
        ' Qf1_cssequenz and Qf2_cssequenz are cohesion-plus-weight capacities of the base and
        ' second layers, with no surcharge. Their ratio Ploadcap selects fatt in
        ' InterpolateTableValue together with Angrif.
        Qf1_cssequenz = Coesionerif * Nc + 1 / 2 * Pesorif * B * Ng
        Nq2 = (Math.Exp(PI * Math.Tan(ANG2)) * Math.Tan(PI / 4 + ANG2 / 2) ^ 2)
        If ANG2 > 0 Then
            Nc2 = (Nq2 - 1) / Math.Tan(ANG2)
        Else
            Nc2 = 5.14
        End If
        Ng2 = (Nq2 - 1) * Math.Tan(ANG2 / 2)
        Qf2_cssequenz = C2 * Nc2 + 1 / 2 * Peso2 * B * Ng2
        ' Each layer's shape factors come from its own Kp·B/L: 1 + 0.2·Kp·B/L for cohesion and 1 +
        ' 0.1·Kp·B/L for overburden and weight. The latter is set to 1 at zero angle. A square at
        ' 30° gives 1.6 and 1.3.
        fa = Math.Tan(PI / 4 + ANG2 / 2) ^ 2
        fb = B / L
        cs2 = (1 + 0.2 * fa * fb)
        Ca2 = (1 + 0.1 * fa * fb)
        Ca2_Fo0 = Ca2
        If ANG2 = 0 Then
            Ca2 = 1
            Ca2_Fo0 = 1
        End If
        ' The overburden on the lower layer is the base layer's weight times Df plus the distance
        ' to the boundary.
        Qf1 = C2 * Nc2 * cs2 + Pesorif * (Df + DiststratoPosaDallaFalda) * Nq2 * Ca2 + 1 / 2 * Peso2 * B * Ng2 * Ca2_Fo0
        fa = Math.Tan(PI / 4 + Angrif / 2) ^ 2
        cs = (1 + 0.2 * fa * fb)
        Cq = (1 + 0.1 * fa * fb)
        Cq_Fo0 = Cq
        If Angrif = 0 Then
            Cq = 1
            Cq_Fo0 = 1
        End If
        Qf2 = Coesionerif * Nc * cs + Pesorif * Df * Nq * Cq + 1 / 2 * Pesorif * B * Ng * Cq_Fo0
        Dim Ploadcap As Single = Qf2_cssequenz / Qf1_cssequenz
        fatt = SoilFactorFunctions.InterpolateTableValue(Angrif, Ploadcap)
        Coes_sequenz = Coesionerif
        ' Pcalc = Qf1 + 2cH/B + γH²/B·(1 + 2Df/H)·fatt·tanφ − γH. H is the distance from the base
        ' to the boundary, and c, γ and φ are those of the base layer. The result is limited to
        ' Qf2, and a single-layer profile uses Qf2 directly.
        Pcalc = Qf1 + 2 * Coes_sequenz * DiststratoPosaDallaFalda / B + Pesorif * DiststratoPosaDallaFalda ^ 2 / B _
        * (1 + (2 * Df) / DiststratoPosaDallaFalda) * fatt * Math.Tan(Angrif) - Pesorif * DiststratoPosaDallaFalda
        If Pcalc > Qf2 Then Pcalc = Qf2
        If NumStrati = 1 Then Pcalc = Qf2
        Risultati.Plim = Pcalc
        Risultati.BearingFactorNc = 0
        Risultati.BearingFactorNq = 0
        Risultati.BearingFactorNg = 0
        ' Qfa is reallocated to 33 elements, discarding the earlier array, so the zero writes
        ' below restate defaults. Slots 22–27 hold both layers' bearing factors, 28–29 Qf1 and
        ' Qf2, 30 fatt, 31 the added resistance and 32 the capacity ratio.
        ReDim Qfa(32)
        Qfa(1) = 0
        Qfa(2) = 0
        Qfa(3) = 0
        Qfa(6) = 0
        Qfa(7) = 0
        Qfa(8) = 0
        Qfa(11) = 0
        Qfa(12) = 0
        Qfa(13) = 0
        Qfa(16) = 0
        Qfa(17) = 0
        Qfa(18) = 0
        Qfa(22) = Nc
        Qfa(23) = Ng
        Qfa(24) = Nq
        Qfa(25) = Nc2
        Qfa(26) = Ng2
        Qfa(27) = Nq2
        Qfa(28) = Qf1
        Qfa(29) = Qf2
        Qfa(30) = fatt
        Qfa(31) = 2 * Coes_sequenz * DiststratoPosaDallaFalda / B + Pesorif * DiststratoPosaDallaFalda ^ 2 / B * (1 + (2 * Df) / DiststratoPosaDallaFalda) * fatt * Math.Tan(Angrif)
        Qfa(32) = Qf2_cssequenz / Qf1_cssequenz
    End Sub

    ''' <summary>
    ''' Result record filled by the methods above. A_Meyerhof_Hanna writes only Plim and the bearing
    ''' factors; the others also write AllowableLoad and Kfondazione, which is 40 times the scaled
    ''' Plim. Qlim, SafetyFactor, Smax and Verifica are not written in this class.
    ''' </summary>
    Public Structure RisultatiStructure
        Public Plim As Single
        ''' <summary>
        ''' AllowableLoad uses the same expression and scaling as Plim, so the two match except
        ''' where A_Vesic raises a negative Plim to 0.
        ''' </summary>
        Public AllowableLoad As Single
        Public Qlim As Single
        Public BearingFactorNq As Single
        Public BearingFactorNc As Single
        Public BearingFactorNg As Single
        Public SafetyFactor As String
        Public Smax As Single
        Public Verifica As String
        Public Kfondazione As Single

    End Structure

End Class
