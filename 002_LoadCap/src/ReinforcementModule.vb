' Holds one shared ReinforcementData record and works out, for each horizontal row below the
' footing, a settlement-driven stretch and pressure. ReinforcedInit fills default values.
' ReinforceCalcle reads the record, calls Settlement once per row that fits inside the wedge, and
' stores a per-row table in dia and a running total in dib. Draw_Reinforce reads the same record
' and draws each row as a thin strip clipped to the ground profile. ReinforcedInit sets dhn to
' zero, so dhn must be given a count again before ReinforceCalcle or Draw_Reinforce does anything
' per row.
Option Explicit On

Module ReinforcementModule
    ''' <summary>
    ''' State shared by all four methods: the init, calculation and drawing routines all read and
    ''' write this record directly.
    ''' </summary>
    Public CurrentData As ReinforcementData

    Public Sub ReinforceCalcle()
        On Error Resume Next
        Dim rowCount As Short = CurrentData.dhn
        Dim validRows As Short
        Dim depth As Single
        Dim modulus As Double
        Dim spacing As Single = CurrentData.dhp
        Dim rowDepth As Single
        Dim extent As Single
        Dim startOffset As Single = CurrentData.dho
        depth = CurrentData.dhm
        extent = CurrentData.Extent
        ' A non-positive modulus is replaced with 500 and written back into CurrentData, so later
        ' runs see the substituted value.
        If CurrentData.ElasticModulus <= 0 Then
            CurrentData.ElasticModulus = 500
        End If
        modulus = CurrentData.ElasticModulus
        Dim rowPressure As Single
        Dim totalPressure As Single
        Dim wedgeX() As Single
        Dim wedgeY() As Single
        Dim centerX, centerY, pointX, pointY, geostaticStress, deltaSigma, stretch, settleValue, sectionDepth, diagonal, stretchFactor As Single
        Dim k As Short
        Dim rowOffset, diagonal2, baseWidth, spreadWidth, profileStartX, wedgeBaseX, wedgeBaseY As Single
        Dim rows(,) As Single
        Dim strainSum As Single

        ' The message only informs the user; the calculation still goes on with a zero foundation
        ' length.
        If ProjectState.Foundation.Length = 0 Then
            MessageBox.Show(HelpModule.LookupTranslation(759, StringTable.GetString(31539)), StringTable.GetString(31732), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' A StressMethod of 0 is forced to 1 here because Settlement passes it on to the
        ' Boussinesq stress call.
        If FoundationAnalysis.Project.StressMethod = 0 Then
            FoundationAnalysis.Project.StressMethod = 1
        End If
        ' Both arrays are cleared so that Cunei_Coordinate fills them; points 1, 3 and 4 of the
        ' result are read below.
        wedgeX = Nothing
        wedgeY = Nothing
        profileStartX = FoundationAnalysis.Profile.bwl(1) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        wedgeBaseX = FoundationAnalysis.Profile.bwl(3) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        wedgeBaseY = FoundationAnalysis.Profile.YCoordinates(4) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        SectionDrawer.Cunei_Coordinate(FoundationAnalysis.Project.B, wedgeBaseX, wedgeBaseY, wedgeX, wedgeY)
        ' When no extent is set, it defaults to twice the span wedgeX(4)-wedgeX(3). Half of that
        ' is capped at wedgeBaseX - profileStartX + B. For example, a span of 1.5 gives 3, unless
        ' half of it (1.5) exceeds the cap.
        If extent <= 0 Then
            CurrentData.Extent = (wedgeX(4) - wedgeX(3)) * 2
            If CurrentData.Extent * 0.5 > wedgeBaseX - profileStartX + FoundationAnalysis.Project.B Then
                CurrentData.Extent = wedgeBaseX - profileStartX + FoundationAnalysis.Project.B
            End If
            extent = CurrentData.Extent
        End If
        centerX = wedgeX(1)
        centerY = 0
        pointX = wedgeX(3)
        pointY = FoundationAnalysis.Project.l * 0.5
        validRows = 0
        ' validRows ends as the last row whose depth is above the wedge depth
        ' |wedgeY(3)-wedgeY(1)|. With dho 0.5, dhp 0.5, dhn 5 and wedge depth 1.8, the depths are
        ' 0.5, 1.0, 1.5, 2.0 and 2.5, so validRows is 3.
        For k = 1 To rowCount
            rowDepth = startOffset + (k - 1) * spacing
            If rowDepth < Math.Abs(wedgeY(3) - wedgeY(1)) Then
                validRows = k
            End If
        Next
        ' Row 0 and column 0 stay unused; data lives in rows 1..validRows and columns 1..9.
        rows = New Single(validRows, 9) {}
        For k = 1 To validRows
            rowOffset = startOffset + (k - 1) * spacing
            ' The depth passed is measured from the ground (offset + D). deltaSigma,
            ' geostaticStress and settleValue come back through ByRef. strainSum keeps
            ' accumulating across rows.
            Settlement(ProjectState.Foundation.Length, rowOffset + FoundationAnalysis.Project.D, FoundationAnalysis.Project.B, FoundationAnalysis.Project.D, FoundationAnalysis.Project.l, deltaSigma, centerX, centerY, pointX, pointY, geostaticStress, settleValue, strainSum)
            ' Example: settleValue 0.02, rowOffset 1.0 and B 2 give diagonal 0.5004 and
            ' spreadWidth 2.5. The stretch is then (0.5004+2+0.5004-2.5)/2.5 ≈ 0.2003 and the
            ' factor ≈ 0.4006. With modulus 500, rowPressure ≈ 200.3, and the total grows by
            ' 4*200.3*1.0/4 = 200.3.
            diagonal = Math.Sqrt(settleValue ^ 2 + (rowOffset / 2) ^ 2)
            diagonal2 = diagonal
            baseWidth = FoundationAnalysis.Project.B
            spreadWidth = FoundationAnalysis.Project.B + rowOffset * 0.5
            stretch = (diagonal + baseWidth + diagonal2 - spreadWidth) / spreadWidth
            stretchFactor = 2 * stretch
            rowPressure = modulus * stretchFactor * 1
            sectionDepth = depth
            totalPressure = totalPressure + 4 * rowPressure * rowOffset / FoundationAnalysis.Project.B ^ 2
            rows(k, 1) = k
            rows(k, 2) = rowOffset
            rows(k, 3) = deltaSigma
            rows(k, 4) = geostaticStress
            rows(k, 5) = settleValue
            rows(k, 6) = stretch
            rows(k, 7) = stretchFactor
            rows(k, 8) = sectionDepth
            rows(k, 9) = rowPressure
        Next
        ' Array.Copy copies the elements in row-major order into an array of identical bounds, so
        ' dia gets its own copy of the table with the same layout.
        CurrentData.dia = New Single(rows.GetUpperBound(0), rows.GetUpperBound(1)) {}
        Array.Copy(rows, CurrentData.dia, rows.Length)
        CurrentData.dib = totalPressure
    End Sub

    Public Sub ReinforcedInit()
        ' dia is reset to an empty one-row shape before any defaults are applied; only fields that
        ' are zero or negative are replaced.
        ReDim CurrentData.dia(0, 5)
        On Error Resume Next
        CurrentData.dhn = 0
        If CurrentData.dhl <= 0 Then CurrentData.dhl = 1000
        If CurrentData.dhm <= 0 Then CurrentData.dhm = 600
        If CurrentData.dho <= 0 Then CurrentData.dho = 0.5
        If CurrentData.dhp <= 0 Then CurrentData.dhp = 0.5
        If CurrentData.dhq <= 0 Then CurrentData.dhq = 21
        If CurrentData.dhr <= 0 Then CurrentData.dhr = 25
        If CurrentData.ElasticModulus <= 0 Then CurrentData.ElasticModulus = 372
    End Sub

    Public Sub Draw_Reinforce(ByRef StructDisegno As DrawingHelper, ByRef xx As Single, ByRef yy As Single, ByRef Bfondazione As Single)

        With CurrentData
            ' Values are divided by LengthFactor here, the inverse of the multiplication in
            ' ReinforceCalcle, so drawing happens in profile units. Row i sits at yy - (dho +
            ' (i-1)*dhp).
            Dim LineStepZ As Single = .dho / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            Dim LineStepX As Single = .dhp / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            Dim PassoVMax As Single
            PassoVMax = .Extent * 0.5 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            Dim xplinto As Single
            xplinto = FoundationAnalysis.Project.B * 0.5 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' With no extent stored, the half-length falls back to half of B.
            If PassoVMax = 0 Then PassoVMax = FoundationAnalysis.Project.B * 0.5 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            Dim xI As Single
            Dim yI As Single
            For i As Short = 1 To .dhn
                Dim ycubettoCa As Single = yy - (LineStepZ + (i - 1) * LineStepX)
                Dim xa As Single = xx + xplinto - PassoVMax
                Dim xaa As Single = xx + xplinto + PassoVMax
                Dim xaxplinto As Single = xx + xplinto

                Dim XC1 As Single
                Dim YC1 As Single
                Dim XC2 As Single
                Dim YC2 As Single
                Dim d1 As Single
                Dim d2 As Single

                XC1 = xaxplinto
                YC1 = ycubettoCa
                XC2 = xa
                YC2 = ycubettoCa
                d1 = 0
                d2 = 0

                Dim ic As Integer
                ' The left segment runs from the centre to xa and is tested against every profile
                ' segment. When both returned parameters d1 and d2 lie in 0..1, the end moves to
                ' the hit, and the last hit found wins. The y value is also taken from the hit and
                ' feeds the right-hand pass.
                For ic = 1 To FoundationAnalysis.Profile.PointCount - 1
                    ProjectState.MathHelper.Intersezionirette(FoundationAnalysis.Profile.bwl(ic), FoundationAnalysis.Profile.YCoordinates(ic), FoundationAnalysis.Profile.bwl(ic + 1), FoundationAnalysis.Profile.YCoordinates(ic + 1), XC1, YC1, XC2, YC2, xI, yI, d1, d2)
                    If (d1 >= 0) And (d1 <= 1) And (d2 >= 0 And d2 <= 1) Then
                        xa = xI
                        ycubettoCa = yI
                    End If
                Next
                XC1 = xaxplinto
                YC1 = ycubettoCa
                XC2 = xaa
                YC2 = ycubettoCa
                d1 = 0
                d2 = 0

                ' The same test is applied to the right end xaa; only x is updated here.
                For ic = 1 To FoundationAnalysis.Profile.PointCount - 1
                    ProjectState.MathHelper.Intersezionirette(FoundationAnalysis.Profile.bwl(ic), FoundationAnalysis.Profile.YCoordinates(ic), FoundationAnalysis.Profile.bwl(ic + 1), FoundationAnalysis.Profile.YCoordinates(ic + 1), XC1, YC1, XC2, YC2, xI, yI, d1, d2)
                    If (d1 >= 0) And (d1 <= 1) And (d2 >= 0 And d2 <= 1) Then
                        xaa = xI
                    End If
                Next

                ' The strip is a fixed 0.04 thick, converted to profile units, and is drawn as a
                ' four-corner polygon below the row line.
                Dim cd As Single = 0.04 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                With StructDisegno
                    Dim arrx() As Double = {xa, xaa, xaa, xa}
                    Dim arry() As Double = {ycubettoCa, ycubettoCa, ycubettoCa - cd, ycubettoCa - cd}
                    Dim barr() As Double = {0, 0, 0, 0}
                    .dwPolyGon(arrx, arry, barr, FoundationAnalysis.Project.l, CurrentData.dht, CurrentData.dht, "", "", 1, -1)
                End With

            Next i
        End With

    End Sub

    ''' <summary>
    ''' Adds one term per layer, deltaSigma*Dm/caps, down to the layer holding depth. Layers above
    ''' are taken at their mid-depth with their full thickness; the last is taken at depth with the
    ''' part above it. If depth lies below all layers, m stays 0 and settleValue returns 0 with
    ''' deltaSigma and geostaticStress unchanged.
    ''' </summary>
    Public Sub Settlement(ByRef appliedPressure As Single, ByVal depth As Single, ByRef B As Single, ByRef D As Single, ByRef l As Single, ByRef deltaSigma As Single, ByVal centerX As Single, ByVal centerY As Single, ByRef pointX As Single, ByRef pointY As Single, ByRef geostaticStress As Single, ByRef settleValue As Single, ByRef strainSum As Single)
        Dim m As Short
        Dim Dm As Single
        Dim poisson As Single
        Dim zf As Single
        Dim caps As Single
        Dim icom As Single
        Dim netPressure As Single
        Dim i As Short
        Dim overburden As Single
        Dim q(FoundationAnalysis.LayerCount) As Single
        Dim qs(FoundationAnalysis.LayerCount) As Single
        qs(0) = 0
        m = 0
        ' With thicknesses 2, 3 and 4 and depth 3.5, the bounds are 0-2 and then 2-5, so m is 2.
        ' Layer 1 then uses icom 1.0 and Dm 2; layer 2 uses icom 3.5 and Dm 1.5.
        For i = 1 To FoundationAnalysis.LayerCount
            q(i) = qs(i - 1)
            qs(i) = q(i) + SoilData.Layer(i).Thickness
            If depth > q(i) And depth <= qs(i) Then
                m = i
                Exit For
            End If
        Next

        With FoundationAnalysis.Project
            overburden = ProjectState.PressureCalc.Calcpress(FoundationAnalysis.LayerThickness, FoundationAnalysis.LayerWeight, FoundationAnalysis.LayerStrength, FoundationAnalysis.LayerCount, .D, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0)
        End With
        ' Net pressure is the applied value minus overburden at D, clamped at zero, so a shallow
        ' load adds no settlement.
        netPressure = appliedPressure - overburden
        If netPressure <= 0 Then netPressure = 0

        settleValue = 0
        For i = 1 To m
            If i = m Then
                icom = depth
            Else
                icom = (q(i) + qs(i)) * 0.5
            End If
            ' Missing Poisson ratios default to 0.3. The stress factor is evaluated at icom - D,
            ' i.e. below the footing base.
            poisson = CSng(IIf(SoilData.Layer(i).PoissonRatio > 0, SoilData.Layer(i).PoissonRatio, 0.3))
            geostaticStress = ProjectState.PressureCalc.Calcpress(FoundationAnalysis.LayerThickness, FoundationAnalysis.LayerWeight, FoundationAnalysis.LayerStrength, FoundationAnalysis.LayerCount, icom, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0)
            zf = ProjectState.FootingStress.VerticalPressureBoussinesq(B, l, pointX, pointY, icom - FoundationAnalysis.Project.D, centerX, centerY, FoundationAnalysis.Project.StressMethod, poisson)
            deltaSigma = netPressure * zf
            If i = m Then
                Dm = icom - q(m)
            Else
                Dm = Math.Abs(qs(i) - q(i))
            End If
            ' The oedometric modulus is preferred, with the elastic modulus as fallback. A layer
            ' with neither positive is skipped.
            caps = CSng(IIf(SoilData.Layer(i).OedometricModulus > 0, SoilData.Layer(i).OedometricModulus, SoilData.Layer(i).ElasticModulus))
            If caps > 0 Then
                settleValue = settleValue + deltaSigma * Dm / caps
                strainSum = strainSum + deltaSigma / caps
            End If
        Next
    End Sub

    ''' <summary>
    ''' Record shared by the module. dia holds per-row columns: row index, offset, deltaSigma,
    ''' geostatic stress, settlement, stretch, stretch factor, section depth and pressure. dib holds
    ''' the summed pressure.
    ''' </summary>
    Public Structure ReinforcementData
        Dim dhk As String
        Dim dhl As Single
        Dim dhm As Single
        Dim dhn As Short
        Dim dho As Single
        Dim dhp As Single
        Dim Extent As Single
        Dim dhq As Single
        Dim dhr As Single
        Dim ElasticModulus As Single
        Dim dht As Integer
        Dim dhu As Boolean
        Dim IsEnabled As Boolean
        Dim ShearX As Single
        Dim ShearY As Single
        Dim AxialForce As Single
        Dim BendingMoment As Single
        Dim dia(,) As Single
        Dim dib As Single
    End Structure
End Module
