Imports LoadcapCore
Imports Xunit

' The LoadcapCore calculations that LoadCap calls, on small inputs. Each expected value is worked out
' here from the textbook formula (in Double), not taken from the code under test. Base case unless a
' test says otherwise: strip footing B = 2 m, L = 100 m, D = 1 m on φ = 30°, c = 0, γ = 18 kN/m³,
' drained, static, no water table, load reduction factor 1, every correction flag off; q = γD = 18.
' No input reaches a path that shows a MsgBox.
Public Class LoadcapCoreTests

    Private Const Gamma As Single = 18
    Private Shared ReadOnly Soil As New BearingCapacitySoil()

    Private Shared Function Rad(deg As Double) As Double
        Return deg * Math.PI / 180
    End Function

    ' Reissner/Prandtl Nq = e^(π tanφ) tan²(45° + φ/2), shared by Hansen, Meyerhof, Vesic and EC7.
    Private Shared Function NqHansen(phi As Double) As Double
        Return Math.Exp(Math.PI * Math.Tan(Rad(phi))) * Math.Tan(Rad(45 + phi / 2)) ^ 2
    End Function

    ' Terzaghi Nq = e^(2(3π/4 − φ/2) tanφ) / (2 cos²(45° + φ/2)).
    Private Shared Function NqTerzaghi(phi As Double) As Double
        Return Math.Exp(2 * (3 * Math.PI / 4 - Rad(phi) / 2) * Math.Tan(Rad(phi))) / (2 * Math.Cos(Rad(45 + phi / 2)) ^ 2)
    End Function

    ' Hansen/Vesic depth factor dq = 1 + 2 tanφ (1 − sinφ)² D/B (D/B ≤ 1).
    Private Shared Function Dq(phi As Double, dOverB As Double) As Double
        Return 1 + 2 * Math.Tan(Rad(phi)) * (1 - Math.Sin(Rad(phi))) ^ 2 * dOverB
    End Function

    Private Shared Sub Near(expected As Double, actual As Double, Optional relative As Double = 0.00002)
        Assert.True(Math.Abs(actual - expected) <= relative * Math.Abs(expected) + 0.000001, $"expected {expected}, got {actual}")
    End Sub

    <Fact>
    Public Sub TermGammaDGivesTheOverburdenAtTheBase()
        Dim pr() As Single = {0, 10}, peso() As Single = {0, 18}, sat() As Single = {0, 20}
        Dim q = Function(drainage As Short, incastro As Byte, hIncastro As Single, water As Single)
                    Return Soil.Term_GammaD(drainage, 1S, incastro, hIncastro, water, 1.0F, pr, peso, sat)
                End Function
        ' drained, dry: γD = 18·1; a drainage type other than 1 or 2 is taken as 1 and written back
        Dim tipAsy As Short = 0
        Near(18, Soil.Term_GammaD(tipAsy, 1S, CByte(1), 0F, 0F, 1.0F, pr, peso, sat))
        Assert.Equal(1S, tipAsy)
        ' drained, water at 0.5 m: 0.5·18 + 0.5·20 − 0.5·9.807 (uplift) = 14.0965
        Near(14.0965, q(1S, CByte(1), 0, 0.5F))
        ' undrained, no water table given: saturated weight 20·1
        Near(20, q(2S, CByte(1), 0, 0))
        ' embedded type 0: only the soil within the embedment height 0.5 m counts: 18·1 − 18·0.5 = 9
        Near(9, q(1S, CByte(0), 0.5F, 0))
    End Sub

    <Fact>
    Public Sub CalcpressGivesTheEffectiveStressWithAndWithoutUplift()
        ' Worked example of Math.vb: layers 2 and 3 m, γ 18/20 and 19/21, founding level 4 m, water at 1 m:
        ' σv = 1·18 + 1·20 + 2·21 = 80; u = 3·9.807 = 29.421; σ' = 50.579.
        Dim pr() As Single = {0, 2, 3}, peso() As Single = {0, 18, 19}, sat() As Single = {0, 20, 21}
        Dim calc As New CPressure()
        Dim sigmaV As Single
        Near(50.579, calc.Calcpress(pr, peso, sat, 2S, 4.0F, 1.0F, MsgBoxResult.Yes, sigmaV))
        Near(80, sigmaV)
        Near(80, calc.Calcpress(pr, peso, sat, 2S, 4.0F, 1.0F, MsgBoxResult.No, sigmaV))
        ' a founding level below the last layer gives 0
        Assert.Equal(0F, calc.Calcpress(pr, peso, sat, 2S, 6.0F, 1.0F, MsgBoxResult.Yes, sigmaV))
    End Sub

    Private Shared Function Terzaghi(shape As Short, c As Single, phi As Single, B As Single, L As Single) As BearingCapacitySoil.RisultatiStructure
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing
        Soil.A_Terzaghi(Gamma * 1, 1.0F, 0F, shape, 0F, False, False, 0F, False, 0S, 0F, 0F, 1S, c, phi, B, Gamma, 1.0F, L, CByte(0), r, qfa)
        Return r
    End Function

    <Fact>
    Public Sub TerzaghiStripAndSquareAndItsSizeChecks()
        ' Strip (shape 3: sc = sγ = 1): q·Nq + ½γB·Nγ, Nq = 22.46, Nγ = 15.7 (table value at 30°) → 686.8
        Dim r = Terzaghi(3S, 0, 30, 2, 100)
        Near(NqTerzaghi(30), r.BearingFactorNq)
        Near((NqTerzaghi(30) - 1) / Math.Tan(Rad(30)), r.BearingFactorNc)
        Near(15.7, r.BearingFactorNg)
        Near(Gamma * NqTerzaghi(30) + 0.5 * Gamma * 2 * 15.7, r.Plim)
        ' Shape 2 (sc = 1.3, sγ = 0.8), c = 10, φ = 32°: Nγ interpolated 15.7 + 2/5·(42.4 − 15.7) = 26.38;
        ' c·Nc·1.3 + q·Nq + ½γB·Nγ·0.8
        Dim nq32 = NqTerzaghi(32), nc32 = (nq32 - 1) / Math.Tan(Rad(32))
        r = Terzaghi(2S, 10, 32, 2, 2)
        Near(10 * nc32 * 1.3 + Gamma * nq32 + 0.5 * Gamma * 2 * 26.38 * 0.8, r.Plim)
        Assert.Throws(Of ArgumentException)(Sub() Terzaghi(3S, 0, 30, 0, 100))
        Assert.Throws(Of ArgumentException)(Sub() Terzaghi(3S, 0, 30, 2, 0))
    End Sub

    Private Shared Function Hansen(c As Single, phi As Single, V As Single, Optional kh As Single = 0) As BearingCapacitySoil.RisultatiStructure
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing
        Soil.A_Hansen(Gamma * 1, 3S, 0F, kh > 0, 1S, 0F, 0F, kh, 1S, 0F, 0F, "", 1.0F, 0F, Gamma, False, False,
                      c, phi, CByte(0), 0F, 0F, V, 0F, 0F, 2.0F, 100.0F, 1.0F, r, qfa)
        Return r
    End Function

    <Fact>
    Public Sub HansenDrainedUndrainedAndSeismic()
        ' φ = 30°, V = 1000 kN (V > 0 keeps iγ defined on c = 0): Nq = 18.40, Nc = (Nq − 1)cotφ = 30.14,
        ' Nγ = 1.5(Nq − 1)tanφ = 15.07; sq = 1 + (B/L)tanφ, sγ = 1 − 0.4B/L, dq = 1.144; i, g, b = 1.
        ' q·Nq·sq·dq + ½γB·Nγ·sγ = 652.5
        Dim nq = NqHansen(30), t = Math.Tan(Rad(30))
        Dim sq = 1 + 0.02 * t, sg = 1 - 0.4 * 0.02
        Dim r = Hansen(0, 30, 1000)
        Near(nq, r.BearingFactorNq)
        Near((nq - 1) / t, r.BearingFactorNc)
        Near(1.5 * (nq - 1) * t, r.BearingFactorNg)
        Near(Gamma * nq * sq * Dq(30, 0.5) + 0.5 * Gamma * 2 * 1.5 * (nq - 1) * t * sg, r.Plim)
        ' φ = 0, cu = 50: 5.14·cu·(1 + sc + dc) + q, sc = 0.2B/L = 0.004, dc = 0.4D/B = 0.2 → 327.4
        Near(5.14 * 50 * (1 + 0.004 + 0.2) + Gamma, Hansen(50, 0, 1000).Plim)
        ' seismic (inertia only), kh = 0.1: the γ term takes zγ = (1 − kh/tanφ)^0.45 = 0.918 → 630.4
        Dim zg = (1 - 0.1 / t) ^ 0.45
        Near(Gamma * nq * sq * Dq(30, 0.5) + 0.5 * Gamma * 2 * 1.5 * (nq - 1) * t * sg * zg, Hansen(0, 30, 1000, 0.1F).Plim)
    End Sub

    Private Shared Function Meyerhof(V As Single, H As Single) As BearingCapacitySoil.RisultatiStructure
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing
        Soil.A_Meyerhof(Gamma * 1, 0F, 3S, 0F, False, 0S, 0F, 0F, 0F, 0F, 1S, 0F, 1.0F, "", False, False,
                        0F, 0F, V, H, Gamma, 0F, 30.0F, 0S, 2.0F, 100.0F, 1.0F, r, qfa)
        Return r
    End Function

    <Fact>
    Public Sub MeyerhofVerticalAndInclinedLoad()
        ' Nγ = (Nq − 1)tan(1.4φ) = 15.67; Kp = tan²60° = 3; sq = sγ = 1 + 0.1·Kp·B/L; dq = dγ = 1 + 0.1√Kp·D/B.
        Dim nq = NqHansen(30), ng = (nq - 1) * Math.Tan(Rad(42))
        Dim s = 1 + 0.1 * 3 * 0.02, d = 1 + 0.1 * Math.Sqrt(3) * 0.5
        Dim r = Meyerhof(1000, 0)
        Near(ng, r.BearingFactorNg)
        Near(Gamma * nq * s * d + 0.5 * Gamma * 2 * ng * s * d, r.Plim)   ' 670.4
        ' H/V = 0.1: inclination atan(0.1) = 5.7°, taken in whole degrees (6); iq = (1 − 6/90)²,
        ' iγ = (1 − 6/30)² = 0.64, and the inclined formula drops the shape factors → 509.6
        Near(Gamma * nq * d * (1 - 6 / 90.0) ^ 2 + 0.5 * Gamma * 2 * ng * d * 0.64, Meyerhof(1000, 100).Plim)
    End Sub

    Private Shared Function Vesic(q As Single, E As Single, B As Single, L As Single) As BearingCapacitySoil.RisultatiStructure
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing
        Soil.A_Vesic(q, 3S, E, 0.3F, 0F, 0F, 0S, 0F, 0F, False, 0F, 0F, 1.0F, False, False, 1S, "", 0F, Gamma,
                     0F, 30.0F, CByte(0), 0F, 0F, 0F, 0F, 0F, B, L, 1.0F, r, qfa)
        Return r
    End Function

    <Fact>
    Public Sub VesicWithAndWithoutPunching()
        Dim t = Math.Tan(Rad(30)), nq = NqHansen(30), ng = 2 * (nq + 1) * t
        Dim punz As Boolean, ir, icrit As Single
        ' Rigidity index Ir = G/(c + q·tanφ), G = E/(2(1 + ν)); Icrit = ½·e^((3.3 − 0.45B/L)·cot(45° − φ/2)).
        ' Strip, E = 20000, q = 18: Ir = 7692/10.39 = 740 > Icrit = 149.5 → general shear
        Soil.Punzonamento(18.0F, 30.0F, 0F, 20000.0F, 0.3F, 1.0F, 2.0F, 100.0F, punz, ir, icrit)
        Assert.False(punz)
        Near(20000 / 2.6 / (18 * t), ir)
        Near(0.5 * Math.Exp((3.3 - 0.45 * 0.02) / Math.Tan(Rad(30))), icrit)
        ' Nγ = 2(Nq + 1)tanφ = 22.40; q·Nq·sq·dq + ½γB·Nγ·sγ = 783.4
        Near(Gamma * nq * (1 + 0.02 * t) * Dq(30, 0.5) + 0.5 * Gamma * 2 * ng * (1 - 0.4 * 0.02), Vesic(18, 20000, 2, 100).Plim)
        ' Square 2×2, E = 10000, q = 100: Ir = 3846/57.7 = 66.6 < Icrit = ½e^4.936 = 69.6 → punching
        Soil.Punzonamento(100.0F, 30.0F, 0F, 10000.0F, 0.3F, 1.0F, 2.0F, 2.0F, punz, ir, icrit)
        Assert.True(punz)
        Near(10000 / 2.6 / (100 * t), ir)
        ' every term × ζ = exp((0.6B/L − 4.4)tanφ + 3.07 sinφ·log10(2Ir)/(1 + sinφ)); sq = 1 + tanφ, sγ = 0.6
        Dim zeta = Math.Exp((0.6 - 4.4) * t + 3.07 * 0.5 * Math.Log10(2 * 10000 / 2.6 / (100 * t)) / 1.5)
        Near((100 * nq * (1 + t) * Dq(30, 0.5) + 0.5 * Gamma * 2 * ng * 0.6) * zeta, Vesic(100, 10000, 2, 2).Plim)
        ' no cohesion and no overburden: no punching
        Soil.Punzonamento(0F, 30.0F, 0F, 10000.0F, 0.3F, 0F, 2.0F, 2.0F, punz, ir, icrit)
        Assert.False(punz)
        ' φ = 0, cu = 50, strip, H = 10 on V = 1000: cu·5.14·(1 + 0.2B/L + 0.4D/B − m·H/(B·L·cu·Nc)) + q with
        ' m = (2 + B/L)/(1 + B/L) → 327.3
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing
        Soil.A_Vesic(18.0F, 3S, 20000.0F, 0.3F, 0F, 0F, 0S, 0F, 0F, False, 0F, 0F, 1.0F, False, False, 1S, "", 0F, Gamma,
                     50.0F, 0F, CByte(0), 0F, 0F, 1000.0F, 10.0F, 0F, 2.0F, 100.0F, 1.0F, r, qfa)
        Near(50 * 5.14 * (1 + 0.2 * 0.02 + 0.4 * 0.5 - 2.02 / 1.02 * 10 / (2 * 100 * 50 * 5.14)) + 18, r.Plim, 0.0005)
    End Sub

    <Fact>
    Public Sub BrichHansenEc8StripAndSquareUnderHorizontalLoad()
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing, rd As Single
        Dim nq = NqHansen(30), ng = 2 * (nq - 1) * Math.Tan(Rad(30)), s30 = 0.5
        ' EC7 Annex D: Nγ = 2(Nq − 1)tanφ = 20.09; sq = 1 + (B/L)sinφ, sγ = 1 − 0.3B/L; dq as Hansen.
        ' q·Nq·sq·dq + ½γB·Nγ·sγ = 742.3; rd = qlim·B·L = 148465
        Soil.A_Brich_Hansen_Ec8(Gamma * 1, False, 0S, 1.0F, 0F, 2.0F, 100.0F, 0F, False, False, 1S, 0F, 0F, 0F, 3S, 0F, Gamma, 0F,
                                0F, 30.0F, CByte(0), 0F, 0F, 0F, 0F, 0F, 0F, 2.0F, 100.0F, 1.0F, r, qfa, rd)
        Dim expected = Gamma * nq * (1 + 0.02 * s30) * Dq(30, 0.5) + 0.5 * Gamma * 2 * ng * (1 - 0.3 * 0.02)
        Near(expected, r.Plim)
        Near(expected * 2 * 100, rd)
        ' Square 2×2, V = 1000, H = 100 along B: sq = 1 + sinφ, sγ = 0.7; m = mB = (2 + 1)/(1 + 1) = 1.5;
        ' iq = (1 − H/V)^m = 0.854, iγ = (1 − H/V)^(m + 1) = 0.768 → 680.0
        Soil.A_Brich_Hansen_Ec8(Gamma * 1, False, 0S, 1.0F, 0F, 2.0F, 2.0F, 0F, False, False, 1S, 0F, 0F, 0F, 3S, 0F, Gamma, 0F,
                                0F, 30.0F, CByte(0), 0F, 0F, 1000.0F, 100.0F, 0F, 0F, 2.0F, 2.0F, 1.0F, r, qfa, rd)
        Near(Gamma * nq * (1 + s30) * Dq(30, 0.5) * 0.9 ^ 1.5 + 0.5 * Gamma * 2 * ng * 0.7 * 0.9 ^ 2.5, r.Plim)
    End Sub

    <Fact>
    Public Sub MeyerhofHannaOneLayerAndSandOverClay()
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing
        ' One layer: the strength of that layer, Qf2 = q·Nq·sq + ½γB·Nγ·sγ with Nγ = (Nq − 1)tan(φ/2) and
        ' s = 1 + 0.1·Kp·B/L, Kp = tan²(45° + φ/2) = 3 → 417.6
        Dim pr() As Single = {0, 10}, peso() As Single = {0, 18}, sat() As Single = {0, 20}
        Dim attr() As Single = {0, 30}, coes() As Single = {0, 0}, cu() As Single = {0, 0}
        Soil.A_Meyerhof_Hanna(1S, 1S, pr, peso, sat, attr, coes, cu, 0F, 2.0F, 100.0F, 1.0F, r, 1.0F, 1.0F, 1.0F, qfa)
        Dim nq = NqHansen(30), s = 1 + 0.1 * 3 * 0.02
        Near(Gamma * nq * s + 0.5 * Gamma * 2 * (nq - 1) * Math.Tan(Rad(15)) * s, r.Plim)
        ' 2×4 footing at D = 1 in 1.5 m of sand (φ 35°, γ 18) over clay (cu 30), H = 0.5 m under the base.
        ' q2/q1 = 5.14·30 / (½γB·Nγ(35°)) = 0.84 → punching coefficient Ks = 4.76 (chart, φ = 35°, column 0.4–1).
        ' qb = cu·5.14·(1 + 0.2B/L) + γ(D + H) = 196.62; qu = qb + γH²/B·(1 + 2D/H)·Ks·tanφ − γH = 225.1
        pr = {0, 1.5F, 5} : peso = {0, 18, 17} : sat = {0, 20, 18} : attr = {0, 35, 0} : coes = {0, 0, 0} : cu = {0, 0, 30}
        Soil.A_Meyerhof_Hanna(1S, 2S, pr, peso, sat, attr, coes, cu, 0F, 2.0F, 4.0F, 1.0F, r, 1.0F, 1.0F, 1.0F, qfa)
        Near(4.76, qfa(30))
        Near(30 * 5.14 * 1.1 + Gamma * 1.5, qfa(28))
        Near(30 * 5.14 * 1.1 + Gamma * 1.5 + Gamma * 0.25 / 2 * (1 + 2 / 0.5) * 4.76 * Math.Tan(Rad(35)) - Gamma * 0.5, r.Plim)
    End Sub

    ' Richards, Elms & Budhu seismic factors with δ = φ/2, θ = atan kh (kv = 0):
    ' Nq = KPE/KAE = ((1 + R)/(1 − R))², R = √(sin(φ + δ)sin(φ − θ)/cos(δ + θ)); Nγ = (Nq − 1)tan ρAE.
    Private Shared Function RichardsQlim(kh As Double, ByRef nq As Double, ByRef ng As Double) As Double
        Dim phi = Rad(30), d = phi / 2, th = Math.Atan(kh)
        Dim root = Math.Sqrt(Math.Sin(phi + d) * Math.Sin(phi - th) / Math.Cos(d + th))
        nq = ((1 + root) / (1 - root)) ^ 2
        Dim tp = Math.Tan(phi - th), td = Math.Tan(d + th)
        Dim rho = phi - th + Math.Atan((Math.Sqrt((1 + tp ^ 2) * (1 + td / tp)) - tp) / (1 + td * (tp + 1 / tp)))
        ng = (nq - 1) * Math.Tan(rho)
        Return nq * Gamma + 0.5 * ng * Gamma * 2
    End Function

    <Fact>
    Public Sub RichardsSeismicCapacityAndCriticalAcceleration()
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing
        Dim nq, ng As Double
        ' kh = 0.1: Nq = 12.40, Nγ = 14.37, Nc = (Nq − 1)cotφ = 19.74; q·Nq + ½γB·Nγ = 481.8.
        Dim qlim = RichardsQlim(0.1, nq, ng)
        Dim rich As New BearingCapacityRichards()
        rich.A_Richards(Gamma, Gamma * 1, 30.0F, 0F, 2.0F, 1.0F, 200.0F, 2.0F, 0.5F, 0.1F, 0F, r, qfa)
        Near(nq, r.BearingFactorNq, 0.0002)
        Near((nq - 1) / Math.Tan(Rad(30)), r.BearingFactorNc, 0.0002)
        Near(qlim, r.Plim, 0.0002)
        ' critical kh: raise kh in steps of 0.001 until qlim < Smax = 200 → 0.295, Ac = 9.8·kh = 2.891;
        ' displacement 0.087·Vmax²·amax³/Ac⁴ = 0.0025
        Dim kc = 0.1
        Do
            kc += 0.001
        Loop Until RichardsQlim(kc, nq, ng) < 200
        Near(kc * 9.8, qfa(20), 0.0002)
        Near(0.087 * 0.5 ^ 2 * 2 ^ 3 / (kc * 9.8) ^ 4, qfa(21), 0.0002)
    End Sub

    <Fact>
    Public Sub RockBearingTerzaghiAndZienkiewicz()
        Dim rock As New BearingCapacityRock()
        Dim r As New BearingCapacitySoil.RisultatiStructure, qfa() As Single = Nothing, k, ecc, rd As Single
        ' c = 100, φ = 35°, γ = 24, q = 24, E = 1e6, ν = 0.25. Terzaghi (rock): Nq as Terzaghi, Nc = (Nq − 1)cotφ,
        ' Nγ = ½tanφ(Kpγ/cos²φ − 1) with Kpγ = 82 (table at 35°). Square: c term ×1.3, γ term ×0.8 → 9317.3
        Dim t = Math.Tan(Rad(35)), nq = NqTerzaghi(35), nc = (nq - 1) / t, ng = 0.5 * t * (82 / Math.Cos(Rad(35)) ^ 2 - 1)
        rock.Terzaghi_Roccia(24.0F, CByte(0), 1.0F, 0F, False, 0F, 0F, 0F, 1S, 2.0F, 2.0F, 100.0F, "", 35.0F, 24.0F, 1000000.0F, 0.25F, 1.0F, r, qfa, k, ecc, rd)
        Near(100 * nc * 1.3 + 24 * nq + 0.5 * 2 * 24 * ng * 0.8, r.Plim)
        Near(1000000.0 / 2 * (1 - 0.25 ^ 2), r.Kfondazione)   ' E/B·(1 − ν²) = 468750
        ' Strip (B ≠ L: factors 1) with RQD = 0.5: everything × RQD² → 1947.1
        rock.Terzaghi_Roccia(24.0F, CByte(0), 1.0F, 0F, False, 0F, 0F, 0F, 1S, 10.0F, 2.0F, 100.0F, "", 35.0F, 24.0F, 1000000.0F, 0.25F, 0.5F, r, qfa, k, ecc, rd)
        Near((100 * nc + 24 * nq + 0.5 * 2 * 24 * ng) * 0.25, r.Plim)
        ' Zienkiewicz: Nq = tan⁶(45° + φ/2), Nc = 5tan⁴(45° + φ/2), Nγ = Nq + 1, overburden taken as 1 → 9885.6
        Dim kp = Math.Tan(Rad(62.5))
        rock.Zienkiewicz_Rock(False, 0F, 0F, 1S, 0F, "", CByte(0), 1.0F, 0F, 2.0F, 2.0F, 100.0F, 35.0F, 24.0F, 1000000.0F, 0.25F, 1.0F, r, qfa)
        Near(100 * 5 * kp ^ 4 * 1.3 + kp ^ 6 + 0.5 * 2 * 24 * (kp ^ 6 + 1) * 0.8, r.Plim)
    End Sub

    ' Boussinesq (Newmark/Fadum) factor under the corner of an m·z × n·z rectangle; Atan2 keeps the angle
    ' in (0, π) when (mn)² > m² + n² + 1.
    Private Shared Function Newmark(m As Double, n As Double) As Double
        Dim c1 = m * m + n * n + 1, c2 = (m * n) ^ 2
        Return (2 * m * n * Math.Sqrt(c1) / (c1 + c2) * (c1 + 1) / c1 + Math.Atan2(2 * m * n * Math.Sqrt(c1), c1 - c2)) / (4 * Math.PI)
    End Function

    <Fact>
    Public Sub BoussinesqAndWestergaardUnderAndBesideAFooting()
        Dim stress As New StressSoilFooting()
        Dim poisson As Single = 0
        ' Footing 2×2 with its corner at (0, 0). Centre at z = 1: 4 corner rectangles 1×1, m = n = 1 → 4·0.1752
        Near(4 * Newmark(1, 1), stress.VerticalPressureBoussinesq(2, 2, 1, 1, 1, 0, 0, 1, poisson))
        ' centre at z = 0.5: m = n = 2, (mn)² > m² + n² + 1 → 4·0.2325
        Near(4 * Newmark(2, 2), stress.VerticalPressureBoussinesq(2, 2, 1, 1, 0.5F, 0, 0, 1, poisson))
        ' beside it at x = 3, y = 1, z = 1: two 3×1 rectangles minus two 1×1 → 0.0564
        Near(2 * (Newmark(3, 1) - Newmark(1, 1)), stress.VerticalPressureBoussinesq(2, 2, 3, 1, 1, 0, 0, 1, poisson))
        ' Westergaard, ν ≤ 0 taken as 0.25 (written back): a = (1 − 2ν)/(2 − 2ν) = 1/3;
        ' corner factor atan(mn/(√a·√(m² + n² + a)))/(2π) → 4·0.1350
        Dim a = 1 / 3.0
        Near(4 * Math.Atan(1 / (Math.Sqrt(a) * Math.Sqrt(2 + a))) / (2 * Math.PI), stress.VerticalPressureBoussinesq(2, 2, 1, 1, 1, 0, 0, 2, poisson))
        Assert.Equal(0.25F, poisson)
    End Sub

    ' Steinbrenner's corner factor Is = F1 + (1 − 2ν)/(1 − ν)·F2 for m = L/B, n = H/B.
    Friend Shared Function Steinbrenner(m As Double, n As Double, nu As Double) As Double
        Dim f1 = (m * Math.Log((1 + Math.Sqrt(m * m + 1)) * Math.Sqrt(m * m + n * n) / (m * (1 + Math.Sqrt(m * m + n * n + 1)))) +
                  Math.Log((m + Math.Sqrt(m * m + 1)) * Math.Sqrt(1 + n * n) / (m + Math.Sqrt(m * m + n * n + 1)))) / Math.PI
        Dim f2 = n / (2 * Math.PI) * Math.Atan(m / (n * Math.Sqrt(m * m + n * n + 1)))
        Return f1 + (1 - 2 * nu) / (1 - nu) * f2
    End Function

    <Fact>
    Public Sub ImmediateSettlementCentreAndCorner()
        Dim settle As New SettlementElastic()
        Dim cc, cb, i1c, i2c, isc, i1b, i2b, isb As Single
        Dim h As Single = 5, mu As Single = 0.3F
        ' Square 2×2 at D = 1, q = 150, γ = 18, E = 20000, ν = 0.3, layer H = 5: net q = 150 − 18 = 132;
        ' s = q·B·(1 − ν²)/E·Is·IF·1000 mm with Fox's depth factor IF = 0.776 (table, D/B = 0.5, L = B).
        ' Centre: 4 corner rectangles B/2 × L/2, Is(1, 2H/B = 5) → 8.47; corner of B × L, Is(1, H/B = 2.5) → 3.37
        settle.Cedimenti_Immediati(18.0F, 1.0F, "", 150.0F, h, 20000.0F, 2.0F, 100.0F, 1.0F, 2.0F, mu, cc, cb, i1c, i2c, isc, i1b, i2b, isb)
        Near(4 * 132 * 1 * 0.91 / 20000 * Steinbrenner(1, 5, 0.3) * 0.776 * 1000, cc)
        Near(132 * 2 * 0.91 / 20000 * Steinbrenner(1, 2.5, 0.3) * 0.776 * 1000, cb)
        ' no thickness and no Poisson ratio given: H = 5B = 10 and ν = 0.3, written back; corner Is(1, 5)
        h = 0 : mu = 0
        settle.Cedimenti_Immediati(18.0F, 1.0F, "", 150.0F, h, 20000.0F, 2.0F, 100.0F, 1.0F, 2.0F, mu, cc, cb, i1c, i2c, isc, i1b, i2b, isb)
        Assert.Equal(10.0F, h)
        Assert.Equal(0.3F, mu)
        Near(132 * 2 * 0.91 / 20000 * Steinbrenner(1, 5, 0.3) * 0.776 * 1000, cb)
    End Sub
End Class
