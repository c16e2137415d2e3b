''' <summary>
''' Shallow-foundation calculations built from several independent classes. CPressure.Calcpress adds
''' up layer unit weights down to a founding depth, subtracts water pressure below the water table
''' and returns the vertical stress. BearingCapacityRock has two routines that fill the same
''' RisultatiStructure and Qfa array with bearing factors and ultimate pressures scaled by Rqd
''' squared. Sliding compares the horizontal load with base friction, adhesion and part of a lateral
''' resistance, and SettlementElastic combines closed-form influence integrals with a factor
''' interpolated from a table. Preassuredistribution has no state of its own: it writes geometry and
''' forces into shared SectionSolver members, runs the solver and reads the results back, while
''' CMath holds angle, intersection, sorting and trigonometric helpers built on its PI field.
''' </summary>
Public Class CPressure
    'Calcola la tensione efficace di una fondazione a quota piano di posa
    Function Calcpress(ByRef Pr() As Single, ByRef Peso() As Single, ByRef PesoSat() As Single, ByRef NumStrati As Short, ByRef Zd As Single, ByRef Zw As Single, ByRef Upressure As MsgBoxResult, ByRef Sigmavo As Single) As Single
        'Pr       vettore degli spessori
        'Peso     vettore pesi specifici dei terreni
        'NumStrati     Numero strati
        'Zd quota spiccato
        'Zw quota falda
        'Upressure = Sotto (Pressione di Sotto Spinta)
        'Sigmavo restituisce il valore della pressione efficace Geostatica
        Dim BPrf(NumStrati) As Single
        Dim EPrf(NumStrati) As Single
        Dim Sigman As Single
        Dim m As Short
        Dim n As Short
        Dim Satratio As Single
        ' From here any runtime error, such as an index past the end of Pr, Peso or PesoSat, skips
        ' to the next statement instead of reaching the caller.
        On Error Resume Next
        Calcpress = 0
        ' With no layers the result is 0 and Sigmavo is left as the caller passed it.
        If NumStrati = 0 Then Exit Function
        EPrf(0) = 0
        ' Cumulative depths: Pr = {_, 2, 3} gives layer 1 from 0 to 2 and layer 2 from 2 to 5.
        For m = 1 To NumStrati
            BPrf(m) = EPrf(m - 1)
            EPrf(m) = BPrf(m) + Pr(m)
        Next m
        For m = 1 To NumStrati
            If (Zd > BPrf(m)) And (Zd <= EPrf(m)) Then Exit For
        Next
        ' A depth below the bottom of the last layer returns 0 and leaves Sigmavo untouched.
        If Zd > EPrf(NumStrati) Then
            Calcpress = 0
        Else

            Sigmavo = 0     'Valore Pressione Geostatica
            ' 1000 marks "no water-table layer"; since m never reaches it, every layer then falls
            ' into the Is < n case and uses the dry weight.
            n = 1000        'Valore Falda
            'Calcolo strato Falda
            If Zw < Zd Then
                For m = 1 To NumStrati
                    If (Zw > BPrf(m)) And (Zw <= EPrf(m)) Then
                        n = m   'Falda
                        Exit For
                    End If
                Next m
            End If
            ' Adds every whole layer whose bottom lies above Zd. The loop exits at the first layer
            ' whose bottom reaches Zd, so m is then the layer that holds the founding depth and is
            ' only partly counted below.
            For m = 1 To NumStrati
                If EPrf(m) >= Zd Then Exit For
                Select Case m
                    Case n  'Terreno Falda
                        ' The water-table layer is split: dry weight from its top down to Zw,
                        ' saturated weight from Zw to its bottom.
                        Sigmavo = Sigmavo + (Zw - EPrf(m - 1)) * Peso(m) + (EPrf(m) - Zw) * PesoSat(m)
                    Case Is >= n + 1  'Strati Sotto Falda
                        Sigmavo = Sigmavo + PesoSat(m) * Pr(m)
                    Case Is < n  'Strati sopra falda
                        Sigmavo = Sigmavo + Peso(m) * Pr(m)
                End Select
            Next m
            ' A zero saturated weight falls back to the dry weight, but only for the layer holding
            ' Zd, and the value is written into the caller's array.
            If PesoSat(m) = 0 Then PesoSat(m) = Peso(m)
            ' Example: layers of 2 m and 3 m, Peso 18, PesoSat 20, Zw 1, Zd 3. Layer 1 gives 1*18
            ' + 1*20 = 38 and layer 2 gives 20*(3-2) = 20, so Sigmavo = 58.
            Select Case m
                Case n  'Terreno Falda
                    ' Zw and Zd fall in the same layer: dry weight down to Zw, saturated weight
                    ' from Zw to Zd.
                    Sigmavo = Sigmavo + (Zw - EPrf(m - 1)) * Peso(m) + (Zd - Zw) * PesoSat(m)
                Case Is >= n + 1  'Strati Sotto Falda
                    Sigmavo = Sigmavo + PesoSat(m) * (Zd - EPrf(m - 1))
                Case Else
                    Sigmavo = Sigmavo + (Peso(m) * (Zd - EPrf(m - 1)))
            End Select

            ' Water pressure at 9.807 per metre below Zw is subtracted only when uplift is
            ' requested and Zw > 0. In the example, (3-1)*9.807 = 19.614, so the result is 38.386
            ' while Sigmavo keeps 58.
            If Zw > 0 And Upressure = MsgBoxResult.Yes And Zd > Zw Then Sigman = (Zd - Zw) * 9.807
            Calcpress = Sigmavo - Sigman
            ' Clamped so the returned stress is never negative.
            If Calcpress < 0 Then Calcpress = 0
        End If
    End Function
End Class
Public Class BearingCapacityRock
    ''' <summary>
    ''' Single-precision constant used in the Nq exponent of Terzaghi_Roccia.
    ''' </summary>
    Const PI As Single = 3.1415927
    'GPU metodo di Terzaghi ex Eurocodice
    Public Sub Terzaghi_Roccia(ByRef TensionePianoPosa As Single, ByRef Fondaz_TipoIncastro As Byte, _
                                ByRef Fondaz_D As Single, ByRef Fondaz_Hincastro As Single, _
                                ByRef SismaCorrezione As Boolean, ByRef datie_effettisismici As Single, _
                                ByRef DatiE_kh As Single, ByRef DatiE_Kv As Single, ByRef Fondaz_TipAsy As Short, _
                                 ByVal Fondazl As Single, ByRef FondazB As Single, ByVal Coes As Single, ByRef Lr_1030 As String, _
                               ByVal Fi As Single, ByRef Gamma As Single, ByRef e As Single, ByRef Poisson As Single, _
                                 ByVal Rqd As Single, ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Qfa() As Single, _
                                 ByRef Kfondazione As Single, ByRef Ecc As Single, ByRef rd As Single)

        Dim TipoCondFonda As Short
        Dim Nq As Single, Nc As Single, Ng As Single, masgr As Single, ngamma As Single, Sgr As Single
        Dim ncsgr As Single, Plim As Single, A1 As Single, Q1 As Single, Q2 As Single, CqdN As Single, nsgr As Single
        Dim CgdN As Single, kfqd As Single, delta As Single, GrRid As Single, Qad As Single, Qd2 As Single
        Dim fiDrid As Single, FS As Single, tita As Single, Qu As Single, Qu2 As Single, BrRid As Single, CrRid As Single, NqRid As Single, NgRid As Single
        Dim PsiKai As Single, Q As Single
        Dim Mfr As Single, Deltadc As Single
        'CALCOLO PORTANZA FONDAZIONE



        If FondazB = Fondazl Then
            TipoCondFonda = 3
        Else
            TipoCondFonda = 1 'Nastro
        End If
        '***************************

        tita = SoilFactorFunctions.LookupCoefficient(Fi)

        'Portata ultima
        'Coesione deve essere in kN/m2
        masgr = SoilFactorFunctions.ToRadians(Fi)
        ' Only half the exponent is computed here; the squaring two lines down doubles it. Fi = 30
        ' gives exp(2.094*0.5774) = 3.351.
        Nq = Math.Exp((3 / 4 * PI - masgr / 2) * Math.Tan(masgr))
        A1 = SoilFactorFunctions.ToRadians(45 + Fi / 2)
        ' Squares the exponential and divides by 2*cos^2(45 + Fi/2). For Fi = 30: 11.23 / (2*0.25)
        ' = 22.46.
        Nq = Nq * Nq / (2 * Math.Cos(A1) * Math.Cos(A1))
        ' Nc = (Nq - 1)*cot(Fi), so Fi = 30 gives 21.46/0.5774 = 37.16. Fi must be nonzero: at Fi
        ' = 0, Nq = 1 and the cotangent is infinite.
        Nc = (Nq - 1) * (1 / Math.Tan(masgr))
        Ng = 1 / 2 * Math.Tan(masgr) * (tita / (Math.Cos(masgr) * Math.Cos(masgr)) - 1)
        ' Shape factors: a strip keeps 1 on both terms, and a square raises the cohesion term by
        ' 1.3 and lowers the weight term by 0.8.
        Select Case TipoCondFonda
            Case 1
                CgdN = 1
                CqdN = 1
            Case 2
                CgdN = 0.6
                CqdN = 1.3
            Case 3
                CgdN = 0.8
                CqdN = 1.3
        End Select
        ' Seismic reduction factors default to 1 and change only when SismaCorrezione is set.
        ' DatiE_Kv is passed in parentheses, so the callee gets a copy and cannot change the
        ' caller's value.
        ngamma = 1
        nsgr = 1
        ncsgr = 1
        If SismaCorrezione Then
            SoilFactorFunctions.ComputeInfluenceFactors(datie_effettisismici, DatiE_kh, (DatiE_Kv), masgr, Fondaz_TipAsy, nsgr, ngamma, ncsgr)
        End If
        ' A zero Rqd only shows a message; the calculation goes on and, because Rqd is squared in
        ' both results, the capacities come out as 0.
        If Rqd = 0 Then
            MessageBoxHelper.Show(Lr_1030 & StringResources.Lookup(23411), MsgBoxStyle.Information, Nothing)
        End If
        Q2 = TensionePianoPosa
        ' Qu carries the seismic factors and Qu2 does not. Both are multiplied by Rqd squared, so
        ' Rqd = 0.5 cuts each to a quarter.
        Qu = (Coes * Nc * CqdN * ncsgr + Q2 * Nq * nsgr + 1 / 2 * FondazB * Gamma * Ng * CgdN * ngamma) * Rqd * Rqd
        Qu2 = (Coes * Nc * CqdN + Q2 * Nq + 1 / 2 * FondazB * Gamma * Ng * CgdN) * Rqd * Rqd
        ' AllowableLoad receives the static value and Plim the seismically reduced one.
        Risultati.AllowableLoad = Qu2
        Risultati.Plim = Qu
        Risultati.BearingFactorNc = Nc
        Risultati.BearingFactorNq = Nq
        Risultati.BearingFactorNg = Ng
        ' Replaces the caller's array with a new zeroed one indexed 0..25; only index 1 (cohesion
        ' shape factor) and index 11 (weight shape factor) are filled.
        ReDim Qfa(25)
        Qfa(1) = CqdN
        Qfa(11) = CgdN
        ' The stiffness E/B*(1 - Poisson^2) is written to Risultati only for a positive width.
        If FondazB > 0 Then
            Risultati.Kfondazione = ((e / FondazB) * (1 - (Poisson ^ 2)))
        End If
    End Sub
    Public Sub Zienkiewicz_Rock(ByRef SismaCorrezione As Boolean, ByRef DatiE_kh As Single, ByRef DatiE_Kv As Single, ByRef Fondaz_TipAsy As Short, _
                                 ByRef datie_effettisismici As Single, ByRef Lr_1030 As Object, ByRef Fondaz_TipoIncastro As Byte, _
                                 ByRef Fondaz_D As Single, ByRef Fondaz_Hincastro As Single, ByVal Fondazl As Object, _
                                 ByRef FondazB As Single, ByRef Coes As Single, ByRef Fi As Single, ByRef Gamma As Single, ByRef e As Single, _
                                 ByRef Poisson As Single, ByVal Rqd As Single, ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Qfa() As Single)
        Dim TipoCondFonda As Short
        Dim Nq As Single, Nc As Single, Ng As Single, masgr As Single, ngamma As Single, Sgr As Single
        Dim ncsgr As Single, Plim As Single, A1 As Single, Q1 As Single, Q2 As Single, CqdN As Single, nsgr As Single
        Dim CgdN As Single, kfqd As Single, delta As Single, GrRid As Single, Qad As Single, Qd2 As Single
        Dim fiDrid As Single, FS As Single, tita As Single, Qu As Single, Qu2 As Single
        Dim h As Single
        Dim PsiKai As Single, Q As Single
        Dim Mfr As Single, Deltadc As Single
        'CALCOLO PORTANZA FONDAZIONE
        If FondazB = Fondazl Then
            TipoCondFonda = 3
        Else
            TipoCondFonda = 1 'Nastro
        End If
        '***************************

        masgr = SoilFactorFunctions.ToRadians(Fi)
        A1 = SoilFactorFunctions.ToRadians(45 + Fi / 2)
        'Portata ultima
        Nq = Math.Tan(A1) ^ 6
        Nc = 5 * (Math.Tan(A1) ^ 4)
        Ng = Nq + 1
        Select Case TipoCondFonda
            Case 1
                CgdN = 1
                CqdN = 1
            Case 2
                CgdN = 0.6
                CqdN = 1.3
            Case 3
                CgdN = 0.8
                CqdN = 1.3
        End Select
        ' The overburden term uses a unit pressure of 1, so it adds Nq*nsgr directly, whereas
        ' Terzaghi_Roccia uses TensionePianoPosa.
        Q2 = 1
        ngamma = 1
        nsgr = 1
        ncsgr = 1
        If SismaCorrezione Then
            SoilFactorFunctions.ComputeInfluenceFactors(datie_effettisismici, DatiE_kh, (DatiE_Kv), masgr, Fondaz_TipAsy, nsgr, ngamma, ncsgr)
        End If
        ' Q1 is the seismically reduced capacity; Qu below is the same sum without the seismic
        ' factors.
        Q1 = Coes * Nc * CqdN * ncsgr + Q2 * Nq * nsgr + 1 / 2 * FondazB * Gamma * Ng * CgdN * ngamma
        If Rqd = 0 Then
            MessageBoxHelper.Show(CStr(Lr_1030 & StringResources.Lookup(23427) & StringResources.Lookup(23430)), MsgBoxStyle.Information, Nothing)
        End If
        Qu = Coes * Nc * CqdN + Q2 * Nq + 1 / 2 * FondazB * Gamma * Ng * CgdN
        ' As in Terzaghi_Roccia, AllowableLoad receives the static capacity times Rqd squared and
        ' Plim the seismic one.
        Qu2 = Q1 * Rqd * Rqd
        Risultati.AllowableLoad = Qu * Rqd * Rqd
        Risultati.Plim = Qu2
        Risultati.BearingFactorNc = Nc
        Risultati.BearingFactorNq = Nq
        Risultati.BearingFactorNg = Ng
        ' No width check is made here, so FondazB must be nonzero for a finite value.
        Risultati.Kfondazione = ((e / FondazB) * (1 - (Poisson ^ 2)))
        ReDim Qfa(25)
        Qfa(1) = CqdN
        Qfa(11) = CgdN
    End Sub

End Class
Public Class Sliding
    'Calcolo Coeff Sicurezza nei riguardi dello Colllasso per Slittamento
    Public Sub CollassoSlittamento(ByRef Fondaz_B As Single, ByRef Fondaz_L As Single, ByRef DatiE_CarichiSLU_TB As Single, ByRef DatiE_CarichiSLU_Tl As Single, ByRef DatiE_CarichiSLU_N As Single, ByRef Lr_786 As String, ByRef Lr_760 As String, ByRef Lr_761 As String, ByRef DatiE_delta As Single, ByRef Fondaz_Tipologia As Short, ByRef DatiE_Adesione As Single, _
                                   ByRef strati_1_Attr As Single, ByRef strati_1_Peso As Single, ByRef Fondaz_AltezzaH1 As Single, ByRef Fondaz_AltezzaH2 As Single, ByRef DatiE_FsSpintaPassiva As Single, ByVal DatiE_CarichiSLU_Eb As Single, ByRef DatiE_CarichiSLU_El As Single, ByRef Ffr As Single, ByRef Epd As Single, ByRef Vsd As Single, ByRef SLNote As String)
        Dim Tb As Single, Tl As Single, N As Single, B As Single, L As Single
        Dim Tfr_d As Single, fi As Single, Ka As Single, KaP As Single, Epp_d As Single, Pa As Single, delta As Single
        Dim SLsliding As Single, SLSlidingNote As String
        SLNote = ""
        'ADESIONE
        If (Fondaz_Tipologia = 2 And ((DatiE_CarichiSLU_TB <> 0 Or DatiE_CarichiSLU_Tl <> 0) And DatiE_CarichiSLU_N > 0)) And DatiE_delta = 0 And DatiE_Adesione = 0 Then
            MessageBoxHelper.Show(Lr_786, MsgBoxStyle.Information, Nothing)
        End If
        '-----------------------------------
        If Fondaz_Tipologia = 2 And DatiE_CarichiSLU_N > 0 And DatiE_delta > 0 Then
            delta = SoilFactorFunctions.ToRadians(DatiE_delta)
            fi = SoilFactorFunctions.ToRadians(strati_1_Attr)
            ' (1 + sin fi)/(1 - sin fi): fi = 30 gives 1.5/0.5 = 3.
            Ka = (((1 + Math.Sin(fi))) / ((1 - Math.Sin(fi))))
            ' Base friction N*tan(delta) plus adhesion over the eccentricity-reduced area. B = 2,
            ' L = 3, Eb = 0.1 and El = 0.2 give 1.8*2.6 = 4.68.
            Ffr = DatiE_CarichiSLU_N * Math.Tan(delta) + DatiE_Adesione * ((Fondaz_B - 2 * DatiE_CarichiSLU_Eb) * (Fondaz_L - 2 * DatiE_CarichiSLU_El))
            ' Lateral resistance over the full embedment H1 + H2, scaled by a percentage. Weight
            ' 18, H = 1, K = 3 and 50% give 0.5*18*1*3*0.5 = 13.5.
            Epd = (1 / 2) * strati_1_Peso * (Fondaz_AltezzaH1 + Fondaz_AltezzaH2) ^ 2 * Ka * (DatiE_FsSpintaPassiva / 100)
            ' The two horizontal components combine as a vector resultant: 3 and 4 give 5.
            Vsd = Math.Sqrt((DatiE_CarichiSLU_TB ^ 2) + (DatiE_CarichiSLU_Tl ^ 2))
            If Vsd < (Ffr + Epd) Then
                SLNote = Lr_760
            Else
                SLNote = Lr_761
            End If
            ' A nonzero Vsd counts as True, giving resistance/demand; with Vsd = 0 the factor
            ' stays 0 and the note prints 0.
            If Vsd Then SLsliding = (Ffr + Epd) / Vsd
            SLNote = SLNote & StringResources.Lookup(23406) & Format(SLsliding, StringResources.Lookup(23484))
        End If

    End Sub
End Class
Public Class Preassuredistribution
    Public Enum FoundationsType
        CIRCULAR = 1
        RECTANGULAR = 2
        POLYGONAL = 3
    End Enum

    ''' <summary>
    ''' Only sets the solver's case label; a value outside the enum leaves CaseName unchanged.
    ''' </summary>
    Public WriteOnly Property FoundationType As FoundationsType
        Set(value As FoundationsType)
            Select Case value
                Case FoundationsType.CIRCULAR
                    SectionSolver.CaseName = StringResources.Lookup(23472)
                Case FoundationsType.POLYGONAL
                    SectionSolver.CaseName = StringResources.Lookup(23091)
                Case FoundationsType.RECTANGULAR
                    SectionSolver.CaseName = StringResources.Lookup(23102)
                Case Else
            End Select
        End Set
    End Property
    ''' <summary>
    ''' The radius goes into Length, with NodeCount 0; Width and Height are not reset here.
    ''' </summary>
    Public Sub GeometryCircular(ByRef Radius_cm As Single)
        SectionSolver.Length = Radius_cm
        SectionSolver.NodeCount = 0
    End Sub
    Public Sub GeometryRectangular(ByRef base_cm As Single, ByRef height_cm As Single)
        SectionSolver.Width = base_cm
        SectionSolver.Height = height_cm
        ' A rectangle uses Width and Height with four nodes, and Length is cleared.
        SectionSolver.NodeCount = 4
        SectionSolver.Length = 0
    End Sub
    Public Sub GeometryPolygonal(ByRef X_cm() As Double, ByRef Y_cm() As Double)
        SectionSolver.Width = 0
        SectionSolver.Height = 0.0#
        SectionSolver.Length = 0.0#
        ' Nodes are copied from index 1 up to UBound, so element 0 is ignored and Y_cm must be at
        ' least as long as X_cm. Coordinates are narrowed to Single.
        SectionSolver.NodeCount = UBound(X_cm)
        For i As Short = 1 To UBound(X_cm)
            SectionSolver.NodeX(i) = CSng(X_cm(i))
            SectionSolver.NodeY(i) = CSng(Y_cm(i))
        Next
    End Sub


    ''' <summary>
    ''' Axial force and the two moments are stored in Span, Modulus and Eccentricity, in that order,
    ''' before Calcultate runs.
    ''' </summary>
    Public Sub ForcesActing(ByRef N_kN As Double, ByRef Mx_kNm As Double, ByRef My_kNm As Double)
        SectionSolver.Span = N_kN
        SectionSolver.Modulus = Mx_kNm
        SectionSolver.Eccentricity = My_kNm
    End Sub
    Public Sub Calcultate()
        ' Passes three of the solver's own members as arguments; GetOut later reads the same
        ' members as the outcome name and the two stress values.
        SectionSolver.RunAnalysis(SectionSolver.OutputName, SectionSolver.ReservedOne, SectionSolver.ReservedTwo)
    End Sub
    Public Sub GetOut(ByRef RisOut As String, ByRef Sc0Max_Mpa As Double, ByRef Sc0Min_Mpa As Double, ByRef Ac_cm2 As Double, ByRef W0_A As Double, ByRef W1_A As Double, ByRef W2_A As Double)
        ' Two known outcome names map to display texts; any other leaves RisOut as the caller
        ' passed it.
        Select Case SectionSolver.OutputName
            Case StringResources.Lookup(23051)
                RisOut = StringResources.Lookup(23055)
            Case StringResources.Lookup(23053)
                RisOut = StringResources.Lookup(23059)
            Case Else
        End Select
        Sc0Max_Mpa = SectionSolver.ReservedOne
        Sc0Min_Mpa = SectionSolver.ReservedTwo
        ' The reported area is SectionSolver.Area divided by 1000, so 5000 becomes 5.
        Ac_cm2 = SectionSolver.Area / 1000.0#
        W0_A = SectionSolver.CoefficientA
        W1_A = SectionSolver.CoefficientB
        W2_A = SectionSolver.CoefficientC

    End Sub
End Class
Public Class CMath
    'CALCOLA LOGARITMO IN BASE DECINCA DI X**
    Public PI As Single
    ''' <summary>
    ''' Change of base: 1000 gives 6.908/2.303 = 3.
    ''' </summary>
    Function Log10(ByRef x As Single) As Single
        'x = numero di cui calcolare il log in base 10
        'CIC LOG(x) = CIC LN(X) / CIC LN(10)
        Log10 = Math.Log(x) / Math.Log(10)
    End Function

    ''' <summary>
    ''' Result is in radians, counter-clockwise in [0, 2*PI). Example: from (0,0) to (1,-1), Tmp =
    ''' PI/4 in the fourth quadrant, so the angle is 7*PI/4. Coincident points match no branch and
    ''' return 0.
    ''' </summary>
    Function Angle(ByRef x1 As Single, ByRef y1 As Single, ByRef x2 As Single, ByRef y2 As Single) As Double
        'Restituisce l'angolo con vertice in (x1,y1) e
        'orientato in senso antiorario rispetto all'asse delle x che
        'viene visto da (x1,y1) in (x2,y2)

        Dim DX As Single, DY As Single
        Dim hyp As Single
        Dim DDX As Single, DDY As Single
        Dim Tmp As Single

        DX = x2 - x1
        DY = y2 - y1
        DDX = Math.Abs(DX)
        DDY = Math.Abs(DY)
        hyp = Math.Sqrt((DDX ^ 2) + (DDY ^ 2))
        If DX = 0 And DY > 0 Then
            'caso angolo di PI/2
            Angle = (PI / 2)
        ElseIf DX = 0 And DY < 0 Then
            'caso angolo di 1.5*PI
            Angle = (3 * PI / 2)
        ElseIf DY = 0 And DX > 0 Then
            'caso angolo di 0
            Angle = 0
        ElseIf DY = 0 And DX < 0 Then
            'caso angolo di PI
            Angle = PI
        Else
            ' Tmp is the angle in the first quadrant from the absolute offsets; each quadrant
            ' branch reflects it.
            If DDX <> 0 Then
                Tmp = Math.Atan(DDY / DDX)
            End If
            If DX > 0 And DY > 0 Then
                'Primo quadrante
                Angle = Tmp
            ElseIf DX > 0 And DY < 0 Then
                'Quarto quadrante
                Angle = PI + PI - Tmp
            ElseIf DX < 0 And DY > 0 Then
                'Secondo quadrante
                Angle = PI - Tmp
            ElseIf DX < 0 And DY < 0 Then
                'Terzo quadrante
                Angle = PI + Tmp
            End If
        End If
    End Function
    Sub Intersezionirette(ByRef Ax As Single, ByRef Ay As Single, ByRef bx As Single, ByRef By As Single, ByRef Cx As Single, ByRef Cy As Single, ByRef dx As Single, ByRef dy As Single, ByRef Px As Single, ByRef Py As Single, ByRef R As Single, ByRef S As Single)
        ' Questa SUBROUTINE trova il punto di intersezione fra due rette, una
        'passante  per i punti A e B;  l'altra per i punti C e D. Le coordinate
        'del punto d'  intersezione P vengono restituite. x -> ascisse   y-> ordinate
        ' Coordinate  del punto A (ax,ay)
        ' Coordinate  del punto B (bx,by)
        ' Coordinate  del punto C (cx,cy)
        ' Coordinate  del punto D (dx,dy)
        ' Coordinate  del punto P (px,py)
        ' Parametro R ( rapporto [lunghezza AP / lunghezza AB ])
        ' Parametro S ( rapporto [lunghezza CP / lunghezza CD ])

        'Valori di default per R ed S; i valori verranno alterati
        ' solo se esiste un valido punto di intersezione fra le due rette.

        R = -1
        S = -1
        ' Controllo  che i punti  A,  B,  C,  D   siano cosi' disposti da
        ' consentire l' intersezione delle due rette.

        If (bx - Ax) * (dy - Cy) - (By - Ay) * (dx - Cx) <> 0 Then
            ' Example: A(0,0), B(2,2), C(0,2), D(2,0) give a denominator of -8 and numerators of
            ' -4, so R = S = 0.5 and P = (1,1). R or S between 0 and 1 puts P on that segment.
            R = ((Ay - Cy) * (dx - Cx) - (Ax - Cx) * (dy - Cy)) / ((bx - Ax) * (dy - Cy) - (By - Ay) * (dx - Cx))
            S = ((Ay - Cy) * (bx - Ax) - (Ax - Cx) * (By - Ay)) / ((bx - Ax) * (dy - Cy) - (By - Ay) * (dx - Cx))
            'Aggiorna le coordinate del punto P (px,py)
            Px = Ax + R * (bx - Ax)
            Py = Ay + R * (By - Ay)
        End If

    End Sub

    Sub ordinavettore1(ByRef Nver As Short, ByRef xx() As Single, ByRef yy() As Single)
        'Ordina vettore xx x valori crescenti con ordinamento vettore yy
        Dim flag As Short
        Dim i As Short
        ' Bubble sort over indices 1..Nver, moving each yy with its xx. Passes repeat until one
        ' makes no swap (flag -1 means a swap happened), and equal keys are never swapped.
        Do
            flag = 0
            For i = 1 To Nver - 1
                If xx(i) > xx(i + 1) Then
                    Swap(xx(i), xx(i + 1))
                    Swap(yy(i), yy(i + 1))
                    flag = -1
                End If
            Next
        Loop Until flag = 0
    End Sub

    Sub Swap(ByRef a As Single, ByRef B As Single)
        'Scambia due numeri reali
        Dim tmp As Single
        tmp = B
        B = a
        a = tmp
    End Sub

    ''' <summary>
    ''' Zero or negative x returns the default 0.
    ''' </summary>
    Function Cotan(ByRef x As Single) As Single
        'Calcola la cotangerte in radianti per 1/tan
        If x > 0 Then
            Cotan = 1 / Math.Tan(x)
        End If
    End Function

    ''' <summary>
    ''' On a tie, v1 is returned.
    ''' </summary>
    Function Min(ByRef v1 As Single, ByRef v2 As Single) As Single
        'Restituisce il più piccolo tra v1 e v2
        Dim vmin As Single
        If v1 > v2 Then
            vmin = v2
        Else
            vmin = v1
        End If
        Min = vmin
    End Function


    ''' <summary>
    ''' On a tie, v2 is returned.
    ''' </summary>
    Function Max(ByRef v1 As Single, ByRef v2 As Single) As Single
        'Restituisce il più grande tra v1 e v2
        Dim vmin As Single
        If v1 > v2 Then
            vmin = v1
        Else
            vmin = v2
        End If
        Max = vmin
    End Function

    Sub New()
        Me.PI = 3.1415927
    End Sub
    'Converte un angolo in gradi in un angolo in radianti
    Function Rad(ByRef Ang As Single) As Single
        'Ang = Angolo in gradi
        Rad = Ang * Me.PI / 180
    End Function
    ''' <summary>
    ''' Uses arccos x = atan(-x/sqrt(1 - x^2)) + PI/2, with 2*atan(1) = PI/2. The two rounding
    ''' checks catch x = +-1, where the square root would be zero; x = 0 gives PI/2.
    ''' </summary>
    Function ArcCosRad(ByRef x As Single) As Single
        If Math.Round(x, 8) = 1 Then
            ArcCosRad = 0   'Caso speciale per x=1
            Exit Function
        ElseIf Math.Round(x, 8) = -1 Then
            ArcCosRad = PI
            Exit Function
        Else
            ArcCosRad = Math.Atan(-(x) / Math.Sqrt(-(x) * (x) + 1)) + 2 * Math.Atan(1)
        End If
    End Function
    ''' <summary>
    ''' Same identity as ArcCosRad, converted to degrees: x = 0.5 gives -0.5236 + 1.5708 = 1.0472,
    ''' which is 60.
    ''' </summary>
    Function ArcCos(ByRef x As Single) As Single
        'Questa funzione restituisce l'angolo in gradi fra (0 e 180)
        'Espresso come coseno  (x tra -1 e +1). Funziona calcolando la tangente
        'reciproca del valore dato per l'argomento x . Il codice è valido
        'Per tutti i valori dell'argomento x all'interno dell'intervallo  -1 +1
        On Error Resume Next
        If Math.Round(x, 8) = 1 Then
            ArcCos = 0   'Caso speciale per x=1
            Exit Function
        ElseIf Math.Round(x, 8) = -1 Then
            ArcCos = 180
            Exit Function
        Else
            ArcCos = Math.Atan(-(x) / Math.Sqrt(-(x) * (x) + 1)) + 2 * Math.Atan(1)
            ArcCos = Math.Atan(-(x) / Math.Sqrt(-(x) * (x) + 1)) + 2 * Math.Atan(1)
            ArcCos = ArcCos * 180 / PI
        End If
    End Function
End Class
Public Class SettlementElastic
    Public Sub Cedimenti_Immediati(ByRef strati_1_Peso As Single, ByRef Fondaz_D As Single, ByRef Lr_755 As String, ByRef PressioneF As Single, _
                               ByRef hstrato As Single, ByVal e As Single, ByRef Larg As Single, ByRef Procc As Single, ByRef Pposa As Single, _
                               ByRef Lung As Single, ByRef mu As Single, ByRef Cc As Single, ByRef Cb As Single, ByRef Ixx1c As Single, ByRef Ixx2c As Single, _
                               ByRef Iessec As Single, ByRef Ixx1b As Single, ByRef Ixx2b As Single, ByRef Iesseb As Single)
        Dim wqtemp As Single, qtemp As Single, deltaq As Single
        Dim Ilc As Single, Isc As Single, NP As Single
        Dim L As Single, a As Single, M As Single
        Dim Press As Single
        Dim r As Single, PRP As Single
        Dim J As Short
        Dim n As Short

        ' Defaults are written back to the caller: Poisson 0 becomes 0.3, and a missing thickness
        ' becomes five widths (Larg 2 gives 10).
        If mu = 0 Then mu = 0.3
        If hstrato <= 0 Then hstrato = 5 * Larg
        ' A positive Procc caps the thickness at the depth below the base: Procc 8 and Pposa 1
        ' give 7.
        If Procc > 0 And Procc - Pposa < hstrato Then hstrato = Procc - Pposa
        Dim IsmMax As Single, IsmMin As Single, Iess As Single
        'Parametri diagramma carichi rettangolari
        L = Lung / Larg
        ' The centre value treats the footing as four rectangles of width Larg/2, so the depth
        ' ratio is hstrato/(Larg/2) and the length ratio is unchanged.
        a = 2 * hstrato / Larg
        Ixx1c = Ilr(L, a)
        Ixx2c = Isr(L, a)
        ' Combines the two integrals with weight (1 - 2mu)/(1 - mu); mu = 0.3 gives 0.571, so I1 =
        ' 0.1419 and I2 = 0.0833 combine to 0.1895.
        Iessec = Ixx1c + Ixx2c * (1 - 2 * mu) / (1 - mu)
        r = IlrD(Pposa / Larg, Lung / Larg, mu)
        ' Net pressure is the applied pressure minus the first layer's weight times D; a
        ' non-positive value only shows a message before the settlements are still computed.
        PRP = PressioneF - strati_1_Peso * Fondaz_D
        If PRP <= 0 Then MessageBoxHelper.Show(Lr_755, MsgBoxStyle.Information, Nothing)

        ' Four corner contributions of the half-width rectangles sum to the settlement under the
        ' centre, scaled by the depth factor r and by 1000.
        Cc = CSng((4 * PRP * (1 / 2) * Larg * Iessec * r * (1 - mu ^ 2) / e) * 1000)
        'VADO PER LO STRATO EQUIVALENTE
        'Parametri diagramma carichi rettangolari
        L = Lung / Larg
        ' The second value uses a single rectangle of full width, so the depth ratio is
        ' hstrato/Larg and there is no factor of 4.
        a = hstrato / Larg
        Ixx1b = Ilr(L, a)
        Ixx2b = Isr(L, a)
        Iesseb = Ixx1b + Ixx2b * (1 - 2 * mu) / (1 - mu)
        r = IlrD(Pposa / Larg, Lung / Larg, mu)
        Cb = CSng((PRP * Larg * Iesseb * r * (1 - mu ^ 2) / e) * 1000)
    End Sub
    ''' <summary>
    ''' a is the length/width ratio and B the depth ratio. a = 1 and B = 1 give (0.2229 + 0.2229)/PI
    ''' = 0.1419.
    ''' </summary>
    Private Function Ilr(ByRef a As Single, ByRef B As Single) As Single
        'primo integrale
        Dim T1 As Single, T2 As Single, T3 As Single, T4 As Single
        T1 = (1 + Math.Sqrt(a ^ 2 + 1)) * Math.Sqrt(a ^ 2 + B ^ 2)
        T2 = a * (1 + Math.Sqrt(a ^ 2 + B ^ 2 + 1))
        T3 = (a + Math.Sqrt(a ^ 2 + 1)) * Math.Sqrt(1 + B ^ 2)
        T4 = a + Math.Sqrt(a ^ 2 + B ^ 2 + 1)
        Ilr = (a * Math.Log(T1 / T2) + Math.Log(T3 / T4)) / 3.1415927F
    End Function
    ''' <summary>
    ''' a = 1 and B = 1 give atan(0.577)/2/PI = 0.0833.
    ''' </summary>
    Private Function Isr(ByRef a As Single, ByRef B As Single) As Single
        'secondo integrale
        Dim P As Single
        P = a / (B * Math.Sqrt(a ^ 2 + B ^ 2 + 1))
        Isr = B * Math.Atan(P) / 2 / 3.1415927F
    End Function
    ''' <summary>
    ''' Depth factor from a table: a is Pposa/Larg clamped to at least 0.5, B is the side ratio
    ''' clamped to 1..5, and c is collapsed to 0.3 or 0.5. In the table, column 1 holds the a
    ''' breakpoints, columns 2 and 3 the B = 1 values for c = 0.3 and 0.5, and columns 4 and 5 the B
    ''' = 5 values.
    ''' </summary>
    Private Function IlrD(ByVal a As Single, ByVal B As Single, ByVal c As Double) As Single
        Dim I As Short
        Dim Ibb As Short, Ital As Short
        Dim ta As Short, tb As Short
        Dim Tm As Single, tn As Single
        Dim LL As Single, MM As Single, NN As Single, Y As Single
        Dim Idu(14, 5) As Single
        'b = Larg / B
        '    rapporto tra i lati della figura
        'c = Poisson
        If a < 1 / 2 Then a = 1 / 2
        If B < 1 Then B = 1
        If B > 5 Then B = 5
        Select Case c
            Case Is < 0.4
                c = 0.3
            Case Is >= 0.4
                c = 0.5
        End Select

        Idu(1, 1) = 0.1
        Idu(2, 1) = 0.5
        Idu(3, 1) = 0.6
        Idu(4, 1) = 0.7
        Idu(5, 1) = 0.8
        Idu(6, 1) = 0.9
        Idu(7, 1) = 1
        Idu(8, 1) = 1.5
        Idu(9, 1) = 2
        Idu(10, 1) = 3
        Idu(11, 1) = 4
        Idu(12, 1) = 5
        Idu(13, 1) = 7
        Idu(14, 1) = 15

        '********Primo valore di Poisson******
        Idu(1, 2) = 0.8751
        Idu(2, 2) = 0.776
        Idu(3, 2) = 0.7417
        Idu(4, 2) = 0.7104
        Idu(5, 2) = 0.6876
        Idu(6, 2) = 0.6615
        Idu(7, 2) = 0.65
        Idu(8, 2) = 0.5886
        Idu(9, 2) = 0.5625
        Idu(10, 2) = 0.5261
        Idu(11, 2) = 0.5104
        Idu(12, 2) = 0.5
        Idu(13, 2) = 0.5
        Idu(14, 2) = 0.5

        '*******Secondo valore di Poisson *****
        Idu(1, 3) = 0.9272
        Idu(2, 3) = 0.8552
        Idu(3, 3) = 0.8208
        Idu(4, 3) = 0.7886
        Idu(5, 3) = 0.7631
        Idu(6, 3) = 0.7407
        Idu(7, 3) = 0.7266
        Idu(8, 3) = 0.6563
        Idu(9, 3) = 0.6198
        Idu(10, 3) = 0.5886
        Idu(11, 3) = 0.5651
        Idu(12, 3) = 0.55
        Idu(13, 3) = 0.5313
        Idu(14, 3) = 0.5156
        '******************************************

        Idu(1, 4) = 0.8803
        Idu(2, 4) = 0.8656
        Idu(3, 4) = 0.85
        Idu(4, 4) = 0.8308
        Idu(5, 4) = 0.8142
        Idu(6, 4) = 0.797
        Idu(7, 4) = 0.7813
        Idu(8, 4) = 0.7188
        Idu(9, 4) = 0.6771
        Idu(10, 4) = 0.6146
        Idu(11, 4) = 0.5834
        Idu(12, 4) = 0.5677
        Idu(13, 4) = 0.5313
        Idu(14, 4) = 0.5052
        Idu(1, 5) = 0.9481
        Idu(2, 5) = 0.9313
        Idu(3, 5) = 0.9104
        Idu(4, 5) = 0.8934
        Idu(5, 5) = 0.8814
        Idu(6, 5) = 0.8647
        Idu(7, 5) = 0.8543
        Idu(8, 5) = 0.8
        Idu(9, 5) = 0.7501
        Idu(10, 5) = 0.6876
        Idu(11, 5) = 0.65
        Idu(12, 5) = 0.6198
        Idu(13, 5) = 0.5886
        Idu(14, 5) = 0.5573
        '***************************************************
        'RICERCA RIGA VETTORE a
        'interpolazione
        For I = 1 To 13
            If a = Idu(I, 1) Then
                ta = I
                ' Case 1 To 5 is reached only for B strictly between 1 and 5, and interpolates
                ' linearly over the span of 4.
                Select Case B
                    Case Is = 1
                        If c = 0.3 Then Ibb = 2 : Ital = 2
                        If c = 0.5 Then Ibb = 3 : Ital = 3
                        IlrD = Idu(ta, Ibb)
                        Exit Function
                    Case Is = 5
                        If c = 0.3 Then Ibb = 4 : Ital = 4
                        If c = 0.5 Then Ibb = 5 : Ital = 5
                        IlrD = Idu(ta, Ibb)
                        Exit Function
                    Case 1 To 5
                        If c = 0.3 Then Ibb = 2 : Ital = 4
                        If c = 0.5 Then Ibb = 3 : Ital = 5
                        Tm = Idu(ta, Ibb)
                        tn = Idu(ta, Ital)
                        LL = B - 1
                        MM = tn - Tm
                        NN = 4
                        Y = LL * MM / NN
                        IlrD = Tm + Y
                        Exit Function
                End Select
                Exit Function
            End If
            If (a > Idu(I, 1)) And (a < Idu(I + 1, 1)) Then
                ta = I
                tb = I + 1
                Exit For
            End If
        Next I
        '*******************
        'Interpolazione con i valori del poisson
        '*******************
        Select Case B
            Case Is = 1
                If c = 0.3 Then Ibb = 2 : Ital = 2
                If c = 0.5 Then Ibb = 3 : Ital = 3
                LL = Idu(tb, 1) - a
                MM = Idu(ta, Ibb) - Idu(tb, Ibb)
                NN = Idu(tb, 1) - Idu(ta, 1)
                Y = LL * MM / NN
                IlrD = Idu(ta, Ibb) - Y
            Case Is = 5
                If c = 0.3 Then Ibb = 4 : Ital = 4
                If c = 0.5 Then Ibb = 5 : Ital = 5
                LL = Idu(tb, 1) - a
                MM = Idu(ta, Ibb) - Idu(tb, Ibb)
                NN = Idu(tb, 1) - Idu(ta, 1)
                Y = LL * MM / NN
                IlrD = Idu(ta, Ibb) - Y
            ' Interpolates in a for both the B = 1 and B = 5 columns, then in B. Example: a = 1.2,
            ' B = 3, c = 0.3 give Tm = 0.6132, tn = 0.7438 and a result of 0.6132 + 2*0.1306/4 =
            ' 0.6785.
            Case 1 To 5
                If c = 0.3 Then Ibb = 2 : Ital = 4
                If c = 0.5 Then Ibb = 3 : Ital = 5

                LL = Idu(tb, 1) - a
                MM = (Idu(ta, Ibb) - Idu(tb, Ibb))
                NN = Idu(tb, 1) - Idu(ta, 1)
                Y = LL * MM / NN
                Tm = Idu(ta, Ibb) - Y
                LL = Idu(tb, 1) - a
                MM = Idu(ta, Ital) - Idu(tb, Ital)
                NN = Idu(tb, 1) - Idu(ta, 1)
                If NN Then Y = LL * MM / NN
                tn = Idu(ta, Ital) - Y
                LL = B - 1
                MM = tn - Tm
                NN = 4
                If NN Then Y = LL * MM / NN
                IlrD = Tm + Y

        End Select

    End Function

End Class
