Imports System.Math
Public Class BearingCapacityRichards
    ' ROUTINE PER IL CALCOLO DELLA PRESSIONE LIMITE A METODO
    ' DI RICHARDS
    ' '   Gammaeq   = peso dell'unità di volume nel caso di sisma.
    ' '   TensionePianoPosa = valore della tensione efficace al livello del
    ' '           piano di posa
    ' '   Parametri geotecnici del terreno
    ' '   Geometria della fondazione
    ' '   Dati sismici di progetto
    ' '   Struttura con i parametri geotecnici necessari per il calcolo di Pf
    ' '   Arrays di Output contenenti i risultati
    '
    ' -----   MESSA A ZERO DI ARRAYS E VARIABILI DI OUTPUT  -----------------
    ' Se il nuovo kh è minore di Kh , ho il doppio calcolo
    Const Pi = 3.14159265358979
    Public Sub A_Richards(ByRef Gammaeq As Single, ByRef TensionePianoPosa As Single, ByRef Fi As Single, ByRef c As Single, ByRef B As Single, ByRef D As Single, ByRef Smax As Single, ByRef amax As Single, ByRef Vmax As Single, ByRef DatiE_kh As Single, ByRef DatiE_Kv As Single, ByRef Risultati As BearingCapacitySoil.RisultatiStructure, ByRef Qfa() As Single)
        ' ReDim discards earlier contents; only indices 20 and 21 are written here.
        ReDim Qfa(21)
        Dim nTempNc As Single, nTempNq As Single, nTempNg As Single
        Dim nRoAE As Single
        Dim ProvaSis As Object
        Dim ValoreStag As Single
        Dim retval As Short
        ' '   Gammaeq   = peso dell'unità di volume nel caso di sisma. (incluse le spinte idrostatiche)
        ' '   TensionePianoPosa = valore della tensione efficace al livello del
        ' '           piano di posa
        Dim Gammaq As Single
        Gammaq = TensionePianoPosa
        ' ----- INIZIO ROUTINE  ----------------------------------------------------
        ' -----   calcolo dei fattori di capacità portante come NTC   ---------
        Nqcg_Sismico(Fi, 0.5 * Fi, DatiE_kh, DatiE_Kv, nTempNq, nTempNc, nTempNg, nRoAE, retval)
        ' -----   in condizioni sismiche   --------------------------------------
        Risultati.Plim = 0.0
        If retval = 0 Then
            ' If the seismic factors fail, Plim stays 0. The factors then stay 0 as well, so no
            ' critical-coefficient search follows.
            Risultati.Plim = nTempNq * Gammaq + nTempNc * c + 0.5 * nTempNg * Gammaeq * B
        End If
        Risultati.BearingFactorNc = nTempNc
        Risultati.BearingFactorNq = nTempNq
        Risultati.BearingFactorNg = nTempNg
        ' The foundation stiffness is 40 times Plim; for example, Plim 300 gives 12000.
        Risultati.Kfondazione = 40 * Risultati.Plim
        '' TEORIA DI RICHARDS(1994)
        '' ----- sisma critico del pendio sotto fondazione di smax ----------------------
        Dim i As Short
        i = 0
        ValoreStag = DatiE_kh
        Dim Stima_q_sis As Single
        If Smax > 0 And Risultati.Plim > Smax Then
            Do
                i = i + 1
                ValoreStag = ValoreStag + 0.001
                ' The search raises kh in steps of 0.001 from the design value with Kv fixed at 0,
                ' stopping once the estimated limit pressure falls below Smax.
                Nqcg_Sismico(Fi, 0.5 * Fi, ValoreStag, 0, nTempNq, nTempNc, nTempNg, nRoAE, retval)
                Stima_q_sis = nTempNq * Gammaq + nTempNc * c + 0.5 * nTempNg * Gammaeq * B
                ' This gives up after 1001 steps, about 1.0 above the design kh. A zero ValoreStag
                ' then marks that no critical coefficient was found, so Qfa(20) and Qfa(21) stay
                ' 0.
                If i > 1000 Then
                    ValoreStag = 0
                    Exit Do
                End If
            Loop Until Stima_q_sis < Smax
            If ValoreStag <> 0 Then
                ' The critical acceleration is kh·9.8; for example, kh 0.15 gives 1.47.
                Dim VPROVA As Object = ValoreStag * 9.8
                ' Displacement is 0.087·Vmax²·amax³/Ac⁴. For example, Vmax 0.5, amax 2 and
                ' critical kh 0.1 give Ac 0.98 and a displacement of about 0.189.
                ProvaSis = 0.087 * (Vmax ^ 2) * (amax ^ 3) / ((VPROVA) ^ 4)
                Qfa(20) = CSng(VPROVA)
                Qfa(21) = CSng(ProvaSis)
            End If
        End If
    End Sub
    Public Sub Nqcg_Sismico(ByVal phi As Single, ByVal Delta As Single, ByVal kh As Single, ByVal Kv As Single, ByRef Nq As Single, ByRef nc As Single, ByRef Ng As Single, ByRef roAE As Single, Optional ByRef retval As Short = 0)
        '' CALCOLO DEI FATTORI DI PORTANZA IN CONDIZIONE SISMICA
        '    phi è l'angolo di resistenza al taglio del terreno in gradi
        '    Delta è l'angolo di attrito terreno-fondazione in gradi
        '    kh coefficente sismico orizzontale (deve essere positivo)
        '    Kv coefficente sismico verticale (deve essere positivo se rivolto verso il basso)
        '    Nq capacita portante dovuta Q
        '    nc capacita portante dovuta alla coesione c'
        '    Ng capacita portante dovuta al peso del geomateriale
        '    roAE e' l'angolo limite in gradi oltre il quale assume che Ng=0
        Dim KAE As Single, KPE As Single
        '' -----coefficienti di spinta attiva e passiva ----------
        Nqcg_Statico(phi, Delta, kh, Kv, KAE, KPE, retval)
        ' On failure Nq, nc, Ng and roAE keep whatever values the caller passed in.
        If retval = 1 Then
            Exit Sub
        End If
        ' -----  Calcolo di roAE(EQ 22 HOKMARK ,1991) ->   ------------------------------
        a_RoAE(phi, Delta, kh, Kv, roAE, retval)
        If retval = 1 Then Exit Sub
        ' -----  Calcolo Parametri Nq Nc Ng  --------------------------------------------
        '      Applicare condizioni di sisma --- kh = kh e Kv = kv
        If KAE <> 0 Then
            ' If KAE is zero, Nq keeps its incoming value.
            Nq = KPE / KAE
        End If
        ' Calcolo di Nc  --------------------------------------------
        nc = (Nq - 1) * cctga(gradi_rad(phi))
        ' Calcolo di Ng  --------------------------------------------
        If KAE <> 0 Then
            Ng = (KPE / KAE - 1) * System.Math.Tan(gradi_rad(roAE))
        End If
    End Sub
    Private Sub a_RoAE(ByVal phi As Single, ByVal Delta As Single, ByVal kh As Single, ByVal Kv As Single, ByRef roAE As Single, ByRef retval As Short)
        'Calcolo dell'angolo limite RoA
        phi = gradi_rad(phi)
        Delta = gradi_rad(Delta)
        Dim BetaAE As Single
        If Kv <> 1 Then
            retval = 0
            ' BetaAE is atan(kh/(1-Kv)); for example, kh 0.2 and Kv 0 give about 11.3 degrees. Kv
            ' = 1 would divide by zero, so it is rejected.
            BetaAE = Atan(kh / (1 - Kv))
        Else
            retval = 1
            Exit Sub
        End If
        Dim aaa, bb, pr2 As Single
        aaa = (1 + (Tan(phi - BetaAE)) ^ 2) * (1 + Tan(Delta + BetaAE) * cctga(phi - BetaAE))
        If aaa >= 0 Then
            retval = 0
            aaa = aaa ^ 0.5
        Else
            retval = 1
            Exit Sub
        End If
        bb = aaa - Tan(phi - BetaAE)
        pr2 = 1 + Tan(Delta + BetaAE) * (Tan(phi - BetaAE) + cctga(phi - BetaAE))
        If pr2 <> 0 Then
            ' The angle is converted back to degrees with the class Pi.
            roAE = (phi - BetaAE + Atan(bb / pr2)) * 180 / Pi
            retval = 0
        Else
            retval = 1
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This returns 0 instead of an infinite cotangent when tan is 0.
    ''' </summary>
    Private Function cctga(ByRef angolo As Single) As Single
        If Tan(angolo) <> 0 Then cctga = 1 / Tan(angolo) Else cctga = 0
    End Function
    Private Sub Nqcg_Statico(ByVal phi As Single, ByVal Delta As Single, ByVal kh As Single, ByVal Kv As Single, ByRef KAE As Single, ByRef KPE As Single, ByRef retval As Short)
        ' CALCOLO DEI COEFFICIENTI DI SPINTA
        '    phi è l'angolo di resistenza al taglio del terreno in gradi
        '    Delta è l'angolo di attrito terreno-fondazione in gradi
        '    kh coefficente sismico orizzontale (deve essere positivo)
        '    Kv coefficente sismico verticale (deve essere positivo se rivolto verso il basso)
        '      Statico = kh =0 e Kv =0
        '    KAE coefficiente di spinta attiva
        '    KPE coefficiente di spinta passiva
        phi = gradi_rad(phi)
        Delta = gradi_rad(Delta)
        Dim betaAE As Single
        If Kv <> 1 Then
            retval = 0
            betaAE = Atan(kh / (1 - Kv))
        Else
            retval = 1
            Exit Sub
        End If
        Dim Pr0, pr1, pr2 As Single
        Pr0 = Sin(phi + Delta) * Sin(phi - betaAE)
        pr1 = Cos(Delta + betaAE)
        If pr1 <> 0 Then
            pr1 = Pr0 / pr1
        Else
            retval = 1
            Exit Sub
        End If
        ' A negative product means phi is below betaAE and there is no real root, so the call
        ' fails.
        If pr1 >= 0 Then
            pr1 = pr1 ^ 0.5
        Else
            retval = 1
            Exit Sub
        End If
        Pr0 = (Cos(phi - betaAE)) ^ 2
        ' KAE uses (1 + root)².
        pr2 = Cos(betaAE) * Cos(Delta + betaAE) * ((1 + pr1) ^ 2)
        If pr2 <> 0 Then
            KAE = Pr0 / pr2
        Else
            retval = 1
            Exit Sub
        End If
        ' KPE uses (1 - root)²; a root of exactly 1 makes the denominator zero.
        pr2 = Cos(betaAE) * Cos(Delta + betaAE) * ((1 - pr1) ^ 2)
        If pr2 <> 0 Then
            KPE = Pr0 / pr2
        Else
            retval = 1
            Exit Sub
        End If
    End Sub
    Private Function gradi_rad(ByRef gradi As Single) As Single
        Const Pi = 3.14159265358979
        gradi_rad = Pi / 180 * gradi
    End Function
End Class
