' Draws a soil and foundation cross-section onto a drawing object. RedraW1 drives it: it copies
' the profile points into local arrays and has CreaMatemp build the layer boundaries into
' ProjectState.LevelBlocks and ProfileSlices. It then fills each layer with RiempiStrato and
' overlays dimensions, failure wedges, the water table, the footing outline, beams, curves, a
' colour map, graphs, stored texts, node marks and surcharge blocks. Model values are divided by
' the current LengthFactor to reach drawing units. CreaMatemp must run before RiempiStrato and
' Draw_Node, and Draw_Falda before Draw_Node, because those read the ProjectState arrays and
' SeismicPoints that the earlier calls write.
#Region "Imports"

Imports VectorDraw.Professional.vdObjects
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.ComponentModel
Imports VectorDraw.Serialize
Imports VectorDraw.Professional.vdCollections
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Professional.Constants

#End Region ' Imports

''' <summary>
''' Module-level members are shared by every caller, so Vertices and activeStyleValue keep their
''' contents between calls.
''' </summary>
Module SectionDrawer
    ''' <summary>
    ''' Used as π in the exponent π/2 · tan φ of the wedge spiral in both Cunei_Coordinate and
    ''' Draw_Cunei, so both compute the same point 4.
    ''' </summary>
    Private Const PiApprox As Double = 3.1415
    ''' <summary>
    ''' Outline of the last footing drawn by Draw_Fondazione, in drawing units. Entries 1 to the
    ''' outline's last index are filled and index 0 keeps its default. Each call replaces the whole
    ''' array.
    ''' </summary>
    Public Vertices As ProjectState.AxisValues()
    Private activeStyleValue As DrawStyle
    ''' <summary>
    ''' Assigning ActiveStyle stores the value and then always calls MDIForm1.Statocontrolli, even
    ''' when the new value equals the old one.
    ''' </summary>
    Public Property ActiveStyle As DrawStyle
        Get
            Return activeStyleValue
        End Get
        Set(ByVal value As DrawStyle)
            activeStyleValue = value
            My.Forms.MDIForm1.Statocontrolli()
        End Set
    End Property
    Public Enum DrawStyle
        [Default] = 0
        Style10 = 10
        Style11 = 11
        Style12 = 12
        Style13 = 13
        Style14 = 14
        Style16 = 16
        ''' <summary>
        ''' Style17 to Style24 carry no explicit value and follow on from Style16, so they are 17 to
        ''' 24. There is no Style15.
        ''' </summary>
        Style17
        Style18
        Style19
        Style20
        Style21
        Style22
        Style23
        Style24
        ' Names the callers use for the mouse modes that DrawingForm handles as 0, 10, 11 and 12.
        Id_NormalState = [Default]
        ''' <summary>
        ''' The Id_ names are aliases, not new values: Id_zoomboxstate and Style10 compare equal, so
        ''' a test on either name matches both.
        ''' </summary>
        Id_zoomboxstate = Style10
        Id_zoomrealstate = Style11
        Id_PanState = Style12
    End Enum
    Public Enum ElementCode
        Code372 = 372
        Code849 = 849
        Code588 = 588
        Code264 = 264
        Code485 = 485
        Code702 = 702
        Code268 = 268
        Code465 = 465
        Code460 = 460
        Code275 = 275
        Code283 = 283
        ' Names the callers use; each value is the Tag of the pane it shows (see DrawingForm.CreateTab).
        ElencoTerreni = Code849
        Impostazioni = Code588
        Tavolo_da_disegno = Code702
        ''' <summary>
        ''' TipologiaDimensionedelPlinto and Debug below both equal 465, so the two names compare
        ''' equal.
        ''' </summary>
        TipologiaDimensionedelPlinto = Code465
        misuradistanzegrafiche = Code460
        Fondazione = Code275
        ' Command 245 (pressure bulbs) shows this pane and then loads the bulb settings into it.
        Debug = Code465
    End Enum
#Region "Disegna griglia"
    Public Sub Draw_Grid(ByRef drawing As Object, ByVal x0 As Single, ByVal y0 As Single, ByVal x1 As Single, ByVal y1 As Single,
                         ByRef stepSize As Single)
        '______________________________________________________________________________________________________________
        'Disegna una griglia
        '______________________________________________________________________________________________________________
    End Sub
#End Region
#Region "Draw orizontal grid"
    ''' <summary>
    ''' Draws the whole section in a fixed order: layer fills, dimensions, wedges, reinforcement,
    ''' thickness dimensions, legend, water table, footing, beams, curves, colour map, graphs,
    ''' texts, nodes and the two surcharge blocks. scale is passed on to CreaMatemp and to the
    ''' reinforcement, footing and colour-map calls, and it multiplies the inclined-ground dimension
    ''' text. The color argument is overwritten in the layer loop; it is ByVal, so the caller's
    ''' value is untouched.
    ''' </summary>
    Public Sub RedraW1(ByRef drawing As DrawingHelper, ByVal color As Integer, Optional ByVal scale As Single = 1 / 1)
        '______________________________________________________________________________________________________________
        'con il nuovo sistema di salvataggio gli strati già esistenti
        'hanno il colore di riempimento pari a 0 o 1
        '(dato che i programmi erano sviluppati in dark windows) mentre
        'gli strati nuovi avranno al posto dei colori sempre il nome
        'del file del pattern. noi andremo a cambiare i colori ai valori vecchi
        'in qualcosa di equivalente
        '_____________________________________________________________________________________________________________
        Dim k As Short
        Dim w As String
        Dim m As Integer
        Dim np As Short
        Dim prevZ As Single
        ' Indices 1 to PointCount hold the points and index 0 stays 0. Both arrays go ByRef to
        ' CreaMatemp, Draw_Cunei and Draw_Falda, which work on these copies rather than on the
        ' profile itself.
        Dim puntx(FoundationAnalysis.Profile.PointCount) As Single, punty(FoundationAnalysis.Profile.PointCount) As Single

        ' Without profile points nothing is drawn, because every later step indexes puntx and
        ' punty from 1.
        If FoundationAnalysis.Profile.PointCount <= 0 Then
            Exit Sub
        End If
        ' salvataggio temporaneo dei valori delle ascisse e delle ordinate dei punti del profilo
        For k1 As Int16 = 1 To FoundationAnalysis.Profile.PointCount
            ' bwl supplies x and YCoordinates supplies y for each profile point.
            puntx(k1) = FoundationAnalysis.Profile.bwl(k1)
            punty(k1) = FoundationAnalysis.Profile.YCoordinates(k1)
        Next k1

        Dim ysuol!, quot!
        Dim xfond!, yfond!
        Dim dz1 As Double
        Dim quota!

        ' Grow HatchColors so a pattern index can be read for every layer; Preserve keeps the existing
        ' entries.
        If UBound(SoilData.HatchLegend.HatchColors) < FoundationAnalysis.LayerCount Then
            ReDim Preserve SoilData.HatchLegend.HatchColors(FoundationAnalysis.LayerCount)
        End If
        'calcolo coordinate terreno -fondazione e disegno dello strato
        CreaMatemp(puntx, punty, scale)
        '
        For k = 1 To UBound(SoilData.Layer)
            ' m starts as the stored layer colour. A LayerColor equal to the code tested below, or
            ' equal to 0, is replaced by a generated colour.
            m = SoilData.Layer(k).LayerColor
            ' For such a layer with k below 199, the colour becomes RGB(200 - k, 255, k), so
            ' replaced layers differ by k: k = 1 gives RGB(199, 255, 1) and k = 10 gives RGB(190,
            ' 255, 10). From k = 199 on, the stored value is kept.
            If (SoilData.Layer(k).LayerColor = -2147483643 Or SoilData.Layer(k).LayerColor = 0) AndAlso k < 199 Then
                m = RGB(200 - k, 255, k)
            End If
            ' RiempiStrato reads LevelBlocks(k) and LevelBlocks(k - 1), which CreaMatemp has just
            ' rebuilt. Calling it before CreaMatemp would fill stale boundaries.
            RiempiStrato(drawing, k, m)
        Next k
        ' The embedment dimension needs D > 0 and ProfileIndex > 0, because it spans profile
        ' points ProfileIndex and ProfileIndex - 1. Its text is D divided by LengthFactor,
        ' formatted with pattern erp(17016).
        If FoundationAnalysis.Project.D > 0 And FoundationAnalysis.ProfileIndex > 0 Then
            'disegna quote strato
            w = AppUtilities.vb6_Format(FoundationAnalysis.Project.D / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(17016), "")
            ' quota is reused: here it is the dimension text height, and further down it becomes 1
            ' / LengthFactor.
            quota = ProjectState.SoilMaterials.DimensionStyle.FontHeight
            ' Offset of the dimension from its points, the sum of clearance, overhang and one text
            ' height: DimensionOffset 0.5, BlindingOverhang 0.2 and FontHeight 0.25 give 0.95.
            ysuol = ConfigFile.Settings.DimensionOffset + FoundationAnalysis.Parameters.BlindingOverhang + quota

            ' Both ground-to-footing dimensions appear only with ShowDimensions. The layer
            ' thickness dimensions further down depend on IsDrained instead.
            If ConfigFile.Settings.ShowDimensions Then
                'disegna quote terreno fondazione
                DrawingHelpers.Quotag(drawing, puntx(FoundationAnalysis.ProfileIndex), punty(FoundationAnalysis.ProfileIndex),
                                      puntx(FoundationAnalysis.ProfileIndex), punty(FoundationAnalysis.ProfileIndex - 1), ysuol, quota, w, 2,
                                      ProjectState.SoilMaterials.DimensionStyle.FontColor, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 2)
                ' With inclined ground, a second vertical dimension measures the drop between
                ' profile points ProfileIndex + 1 and ProfileIndex + 2, multiplied by scale, at
                ' offset -2 · ysuol. Both indices must lie within PointCount.
                If FoundationAnalysis.Project.GroundInclination > 0 Then
                    'disegna quote da quotare
                    w = Format((punty(FoundationAnalysis.ProfileIndex + 2) - punty(FoundationAnalysis.ProfileIndex + 1)) * scale, StringTable.erp(16908))
                    ' The text for this dimension uses Format with pattern erp(16908), not
                    ' vb6_Format as the depth text does.
                    DrawingHelpers.Quotag(drawing, puntx(FoundationAnalysis.ProfileIndex + 1), punty(FoundationAnalysis.ProfileIndex + 1),
                                          puntx(FoundationAnalysis.ProfileIndex + 1), punty(FoundationAnalysis.ProfileIndex + 2), -2! * ysuol,
                                          quota, w, 2, ProjectState.SoilMaterials.DimensionStyle.FontColor, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 2)
                End If
            End If
        End If
        ' Wedge width is the footing width plus the margin BlindingOverhang on both sides, in model units: B =
        ' 2 and BlindingOverhang = 0.5 give 3.
        If FoundationAnalysis.UseFriction Then Draw_Cunei(drawing, FoundationAnalysis.Project.B + FoundationAnalysis.Parameters.BlindingOverhang * 2!, puntx(3),
                                                          punty(FoundationAnalysis.ProfileIndex), puntx, punty)

        ' disegna Reinforce
        If ReinforcementModule.CurrentData.dhu And ReinforcementModule.CurrentData.dhn > 0 Then
            ' Anchored at profile point 3 in x and at the level of profile point ProfileIndex in
            ' y, the same base point that Draw_Cunei receives above.
            ReinforcementModule.Draw_Reinforce(drawing, puntx(3), punty(FoundationAnalysis.ProfileIndex), scale)
        End If

        ' dati grafico
        Dim max_z As Single = punty(2)
        ' Thickness dimensions stack downward from profile point 2: max_z drops by each layer's
        ' thickness in drawing units, and prevZ keeps the level above. With punty(2) = 0,
        ' thicknesses 200 and 300 and LengthFactor 100, layer 1 spans 0 to -2 and layer 2 spans -2
        ' to -5.
        For k = 1 To FoundationAnalysis.LayerCount

            np = k
            ' np equals the layer number up to 14. Every layer past 14 uses QBColor(1).
            If np > 14 Then np = 1
            color = QBColor(np)
            prevZ = max_z
            max_z = max_z - SoilData.Layer(k).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            w = AppUtilities.vb6_Format(SoilData.Layer(k).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(16870), "")

            ' The dimension is drawn at puntx(1) only while IsDrained is on. It passes the fixed
            ' values 1 and 0.1 where the ground dimension passes ysuol and quota. max_z still
            ' advances when the setting is off, so later layers stay in place.
            If ConfigFile.Settings.IsDrained Then
                'disegna quote da quotare
                DrawingHelpers.Quotag(drawing, puntx(1), prevZ, puntx(1), max_z, 1!, 0.1, w, 2, ProjectState.SoilMaterials.DimensionStyle.FontColor,
                                      CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 2)
            End If
        Next

        'disegno legenda
        If ConfigFile.Settings.MaterialA = 1 Then
            ' The legend is drawn only when MaterialA equals 1, at the label text height.
            Draw_Legenda(drawing, ProjectState.SoilMaterials.LabelStyle.FontHeight)
        End If
        'disegna falda acquifera
        Draw_Falda(drawing, puntx, punty, 1)
        'disegna fondazione
        xfond = CSng(puntx(FoundationAnalysis.ProfileIndex) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor + FoundationAnalysis.Parameters.BlindingOverhang)
        yfond = CSng(punty(FoundationAnalysis.ProfileIndex) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor + FoundationAnalysis.Parameters.BlindingThickness)
        ' With a width B of zero or less no footing is drawn, but the rest of the section still
        ' is.
        If FoundationAnalysis.Project.B > 0 Then Draw_Fondazione(drawing, xfond, yfond, FoundationAnalysis.Project.B, scale, FoundationAnalysis.Project.FoundationTypology,
                                                                 FoundationAnalysis.Project.BaseHeight, FoundationAnalysis.Project.UpperHeight, FoundationAnalysis.Project.BaseInclination,
                                                                 FoundationAnalysis.Project.SetbackLeft, FoundationAnalysis.Project.SetbackRight)
        '=--------------------disegna opere di sottofondazione
        Dim n As Short, n1 As Short, LK As Short
        Dim x1!, y1!
        Dim ss As String
        ' dz1 is a percentage of l and serves as the z coordinate of the beams, curves and curve
        ' labels: FoundationPercent 10 with l = 2 gives 0.2.
        dz1 = ProjectState.GeneralParams.FoundationPercent / 100 * FoundationAnalysis.Project.l
        'disegna travi di fondazione
        If FoundationAnalysis.UseCohesion = True Then
            ' Triangles are read from index 1. Each one draws its three edges a-b, b-c and c-a at
            ' height dz1, all in one fixed colour.
            For LK = 1 To UBound(ProjectState.Triangles)
                'disegna travi di fondazione con pareti
                DrawingHelpers.DrawLine(drawing, CSng(ProjectState.Triangles(LK).a.x), CSng(ProjectState.Triangles(LK).a.y), CSng(dz1),
                                        CSng(ProjectState.Triangles(LK).b.x), CSng(ProjectState.Triangles(LK).b.y), CSng(dz1), &H808080)
                DrawingHelpers.DrawLine(drawing, ProjectState.Triangles(LK).b.x, ProjectState.Triangles(LK).b.y, dz1,
                                        ProjectState.Triangles(LK).c.x, ProjectState.Triangles(LK).c.y, dz1, &H808080)
                DrawingHelpers.DrawLine(drawing, ProjectState.Triangles(LK).c.x, ProjectState.Triangles(LK).c.y, dz1,
                                        ProjectState.Triangles(LK).a.x, ProjectState.Triangles(LK).a.y, dz1, &H808080)
            Next
        End If
        'disegna pali di fondazione
        If FoundationAnalysis.UseGroundwater Then
            ' Curves are read from index 0, unlike Triangles and the graph series.
            For n = 0 To UBound(ProjectState.Curves)
                ' The label sits on the middle point of each curve, index CInt(UBound / 2). CInt
                ' rounds halves to even, so UBound 5 picks point 2 and UBound 7 picks point 4.
                x1 = CSng(ProjectState.Curves(n).p(CInt(UBound(ProjectState.Curves(n).p) * 0.5)).x)
                y1 = CSng(ProjectState.Curves(n).p(CInt(UBound(ProjectState.Curves(n).p) * 0.5)).y)
                ' q is converted by PressureFactor. The label is drawn only when FlagEnabled is 1
                ' and the converted value is positive, and it has the pressure unit appended.
                quot = ProjectState.Curves(n).q / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                If ProjectState.GeneralParams.FlagEnabled = 1 Then
                    If quot > 0 Then
                        ss = Format(quot, StringTable.erp(20258)) + ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                        DrawingHelpers.DrawPrint(drawing, ss, CDbl(x1), CDbl(y1), dz1, CDbl(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 0)

                    End If
                End If
                ' Segments join points 1 to UBound, so point 0 of a curve is never connected. The
                ' colour grows with the curve index: curve 0 gets 0, curve 1 gets 128 and curve 2
                ' gets 256.
                For n1 = 1 To UBound(ProjectState.Curves(n).p) - 1
                    color = 128 * n
                    DrawingHelpers.DrawLine(drawing, ProjectState.Curves(n).p(n1).x, ProjectState.Curves(n).p(n1).y, dz1,
                                            ProjectState.Curves(n).p(n1 + 1).x, ProjectState.Curves(n).p(n1 + 1).y, dz1, color)

                Next n1
            Next n
        End If
        '=--------------------disegna codice relativo alla definizione dei colori
        Dim lar0 As Double
        ' lar0 is the width of one fixed text and sets the gap between the section's MaxX and the
        ' colour legend.
        lar0 = drawing.Textwidth(StringTable.erp(20442))
        If FoundationAnalysis.UseSeismicLoad Then
            ' The default legend position is set only while both coordinates are 0: lar0 to the
            ' right of MaxX and 0.1 above profile point 1. A non-zero position set earlier is kept
            ' on every later redraw.
            If MapColorRenderer.LegendX = 0 And MapColorRenderer.LegendY = 0 Then
                MapColorRenderer.LegendX = ProjectState.MaxX + lar0
                MapColorRenderer.LegendY = FoundationAnalysis.Profile.YCoordinates(1) + 0.1
            End If
            ' The colour map and its legend are drawn only with UseSeismicLoad.
            MapColorRenderer.Draw_Map_Color(drawing, scale)
            MapColorRenderer.DraWLegColor(drawing, ProjectState.SoilMaterials.DimensionStyle.FontHeight, scale)
        End If
        '=================================================
        'disegna testi
        quota = 1 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' Each graph series from index 1 is drawn with its Min and Max, a size of 4 and its
        ' Spacing. Size and Spacing are multiplied by quota = 1 / LengthFactor, so LengthFactor
        ' 100 turns 4 into 0.04.
        For k = 1 To UBound(GraphRenderer.SeriesList)
            GraphRenderer.Draw(drawing, CSng(GraphRenderer.SeriesList(k).Min), CSng(GraphRenderer.SeriesList(k).Max), 4 * quota,
                               GraphRenderer.SeriesList(k).Spacing * quota, GraphRenderer.SeriesList(k).Points, GraphRenderer.SeriesList(k).Index,
                               GraphRenderer.SeriesList(k).Title)
        Next
        'testi da disegnare
        Draw_Testi(drawing, scale)
        '----------------------------------------------------
        'disegna simboli nodi
        If FoundationAnalysis.Profile.PointCount > 0 And FoundationAnalysis.ShowProfileNodes Then Draw_Node(drawing)
        ' Index 0 of each surcharge polygon repeats corner 1, the same layout Draw_Fondazione
        ' hands to DrawPoly. Corners 1 to 4 run lower-left, upper-left, upper-right, lower-right.
        Dim ptx(4) As Double, pty(4) As Double
        Dim px1!, py1!, px2!, py2!
        ' Set once, before both PrintVB calls, so the block labels use the dimension text height.
        drawing.TextHeightValue = ProjectState.SoilMaterials.DimensionStyle.FontHeight
        ' A surcharge block is drawn only with a positive thickness and a non-zero load. Block 1
        ' lies left of profile point 2, with Weight as its gap and Breadth as its width: bwl(2) =
        ' 5, Weight = 100, Breadth = 200 and LengthFactor = 100 span x from 2 to 4.
        If FoundationAnalysis.buf(1).LayerThickness > 0 And FoundationAnalysis.buf(1).Load <> 0 Then
            'disegna simbolo 1
            px1! = FoundationAnalysis.Profile.bwl(2) - (FoundationAnalysis.buf(1).Weight + FoundationAnalysis.buf(1).Breadth) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' py1 lies LayerDepth below profile point 2 and py2 lies LayerThickness above py1:
            ' YCoordinates(2) = 0, LayerDepth 50, LayerThickness 50 and LengthFactor 100 give a
            ' block from -0.5 to 0.
            py1! = FoundationAnalysis.Profile.YCoordinates(2) - FoundationAnalysis.buf(1).LayerDepth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            px2! = FoundationAnalysis.Profile.bwl(2) - FoundationAnalysis.buf(1).Weight / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            py2! = py1! + FoundationAnalysis.buf(1).LayerThickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ptx(1) = px1!
            pty(1) = py1!
            ptx(2) = px1!
            pty(2) = py2!
            ptx(3) = px2!
            pty(3) = py2!
            ptx(4) = px2!
            pty(4) = py1!
            ptx(0) = px1!
            pty(0) = py1!
            ' The fill is solid, with no pattern, hatch index -1 and pattern scale 1, as for
            ' untextured layers.
            DrawingHelpers.DrawPoly(drawing, ptx, pty, FoundationAnalysis.buf(1).LayerIndex, FoundationAnalysis.buf(1).ElementCount,
                                    DrawingHelpers.PolyFillStyle.Solid, "", 0, True, -1, 1)
            ' The label is printed at the block centre set through TextOriginX2 and TextCursorY2.
            ' The text object that PrintVB returns then gets its horizontal justification.
            drawing.TextOriginX2 = CSng((px1! + px2!) * 0.5)
            drawing.TextCursorY2 = CSng((py1! + py2!) * 0.5)
            drawing.PrintVB(FoundationAnalysis.buf(1).Label).HorJustify = CType(6, VdConstHorJust)
        End If
        ' Block 2 mirrors block 1 on the right of profile point 5, with Weight as the gap and
        ' Breadth as the width: bwl(5) = 8, Weight 100, Breadth 200 and LengthFactor 100 span x
        ' from 9 to 11. Its depth is still measured from YCoordinates(2).
        If FoundationAnalysis.buf(2).LayerThickness > 0 And FoundationAnalysis.buf(2).Load <> 0 Then
            ' disegna simbolo 2
            px1! = FoundationAnalysis.Profile.bwl(5) + FoundationAnalysis.buf(2).Weight / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            py1! = FoundationAnalysis.Profile.YCoordinates(2) - FoundationAnalysis.buf(2).LayerDepth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            px2! = FoundationAnalysis.Profile.bwl(5) + (FoundationAnalysis.buf(2).Weight + FoundationAnalysis.buf(2).Breadth) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            py2! = py1! + FoundationAnalysis.buf(2).LayerThickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ptx(1) = px1!
            pty(1) = py1!
            ptx(2) = px1!
            pty(2) = py2!
            ptx(3) = px2!
            pty(3) = py2!
            ptx(4) = px2!
            pty(4) = py1!
            ptx(0) = px1!
            pty(0) = py1!
            DrawingHelpers.DrawPoly(drawing, ptx, pty, FoundationAnalysis.buf(2).LayerIndex, FoundationAnalysis.buf(2).ElementCount,
                                    DrawingHelpers.PolyFillStyle.Solid, "", 0, True, -1, 1)
            drawing.TextOriginX2 = CSng((px1! + px2!) * 0.5)
            drawing.TextCursorY2 = CSng((py1! + py2!) * 0.5)
            drawing.PrintVB(FoundationAnalysis.buf(2).Label).HorJustify = CType(6, VdConstHorJust)
        End If

        Dim xAcc As Double, yAcc As Double
        ' Profile point 4 is passed to Draw_Accelerogramma as its anchor.
        xAcc = puntx(4) : yAcc = punty(4)
        Draw_Accelerogramma(xAcc, yAcc)


    End Sub
#End Region ' Draw orizontal grid

#Region "Disegna falda"
    ''' <summary>
    ''' Draws the water level at WaterDepth below profile point ProfileIndex - 1, its triangle
    ''' symbol and the depth text. It stores the level's two ends in SeismicPoints(1) and (2) for
    ''' Draw_Node. A negative WaterDepth puts the level above that point and also fills the area
    ''' between the level and the profile.
    ''' </summary>
    Public Sub Draw_Falda(ByRef drawing As Object, ByRef puntx As Single(), ByRef punty As Single(),
                          ByRef scale As Single)
        '___________________________________________________________________________________________________
        'disegna falda acquifera
        '____________________________________________________________________________________________________
        Dim x2, xint, yint, z As Single, z2 As Single
        ' lineX/lineY describe the level line and segX/segY the profile segment passed to
        ' Intersezionirette. xint, yint, z and z2 are returned by that call.
        Dim lineX1!, lineY1!, lineX2!, lineY2!, segX1!, segY1!, segX2!, segY2!
        Dim kk As Int16
        Dim j As Int16, k As Int16, k3 As Int16, n As Integer
        Dim coc As Single, colo As Integer, quota As Single, w As String
        Dim ptx() As Double, pty() As Double

        ' WaterDepth 0 means no water table: nothing is drawn and SeismicPoints keeps its previous
        ' values.
        If SoilData.FoundationLayer.WaterDepth = 0 Then Exit Sub
        colo = Color.Blue.ToArgb

        j = 1
        ' k is the profile point before the footing. ProfileIndex 0 gives k = -1 and ends the
        ' routine. ProfileIndex 1 gives k = 0 and reads punty(0), which is 0 in RedraW1's arrays.
        k = FoundationAnalysis.ProfileIndex - 1
        If k < 0 Then Exit Sub
        ' k3 is two points after ProfileIndex and is used only for inclined ground.
        k3 = FoundationAnalysis.ProfileIndex + 2
        'Calcola la quota della falda con la correzione inserita dall'utente
        x2 = punty(k) - SoilData.FoundationLayer.WaterDepth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' The level is x2 = punty(k) - WaterDepth / LengthFactor. punty(k) = 10, WaterDepth 150
        ' and LengthFactor 100 give 8.5, while WaterDepth -100 gives 11, above the ground.
        If SoilData.FoundationLayer.WaterDepth < 0 Then
            ' For N = UBound(puntx) the polygon has N + 2 points: index 0 is the left end at the
            ' level, 1 to N copy the profile, and after the loop n = N + 1 holds the right end at
            ' the level.
            ReDim ptx(UBound(puntx) + 1), pty(UBound(puntx) + 1)
            ptx(0) = puntx(1)
            pty(0) = x2
            For n = 1 To UBound(puntx)
                ptx(n) = puntx(n)
                pty(n) = punty(n)
            Next n
            ptx(n) = puntx(UBound(puntx))
            pty(n) = x2
            ' Filled in blue with a transparent second colour, solid, with hatch index -1 and
            ' pattern scale 1.
            DrawingHelpers.DrawPoly(drawing, ptx, pty, Color.Blue.ToArgb, Color.Transparent.ToArgb, DrawingHelpers.PolyFillStyle.Solid, "", 0, True, -1, 1)
        End If

        ' Without GroundInclination the level is one straight line across the whole section, and the symbol sits
        ' at x = puntx(4) / 2.
        If FoundationAnalysis.Project.GroundInclination = 0 Then
            DrawingHelpers.DrawLine(drawing, puntx(1), x2, puntx(FoundationAnalysis.Profile.PointCount), x2, colo, "", 1)
            quota = puntx(4) * 0.5
        Else
            ' With inclined ground and the level below profile point k3, the level runs flat from
            ' the left end until it meets the ground to the right of k3. Crossings left of
            ' puntx(k3) + 0.001 fall outside the search line and are not taken.
            If x2 < punty(k3) Then
                lineX1 = puntx(k3) + 0.001
                lineY1 = x2
                lineX2 = puntx(FoundationAnalysis.Profile.PointCount)
                lineY2 = x2
                ' cerco l'intersezione
                For n = 1 To UBound(puntx) - 1
                    ' Profile segments n to n + 1 are tested in order. The first one for which
                    ' both returned parameters z and z2 lie in 0 to 1 is kept in kk.
                    segX1 = puntx(n)
                    segY1 = punty(n)
                    segX2 = puntx(n + 1)
                    segY2 = punty(n + 1)
                    ProjectState.MathHelper.Intersezionirette(segX1, segY1, segX2, segY2, lineX1, lineY1, lineX2, lineY2, xint, yint, z, z2)
                    If z >= 0! And z <= 1! And (z2 >= 0! And z2 <= 1!) Then
                        kk = n
                        Exit For
                    End If
                Next
                ' kk stays 0 when no segment qualifies, because locals start at 0 on each call,
                ' and the level is then drawn straight across. Otherwise it is drawn flat to the
                ' crossing and from there to the last profile point.
                If kk > 0 Then
                    DrawingHelpers.DrawLine(drawing, puntx(1), x2, xint, yint, colo, "", 1)
                    DrawingHelpers.DrawLine(drawing, xint, yint, puntx(FoundationAnalysis.Profile.PointCount), punty(FoundationAnalysis.Profile.PointCount), colo, "", 1)
                Else
                    DrawingHelpers.DrawLine(drawing, puntx(1), x2, puntx(FoundationAnalysis.Profile.PointCount), x2, colo, "", 1)
                End If
            Else
                ' With the level at or above punty(k3), only the segment from point k to point k3
                ' is tested, against a line spanning the full width. If it is not crossed, no
                ' level line is drawn, but the symbol and SeismicPoints still are.
                kk = 0
                lineX1 = puntx(1)
                lineY1 = x2
                lineX2 = puntx(FoundationAnalysis.Profile.PointCount)
                lineY2 = x2
                segX1 = puntx(k)
                segY1 = punty(k)
                segX2 = puntx(k3)
                segY2 = punty(k3)
                ProjectState.MathHelper.Intersezionirette(segX1, segY1, segX2, segY2, lineX1, lineY1, lineX2, lineY2, xint, yint, z, z2)
                If z >= 0! And z <= 1! And (z2 >= 0! And z2 <= 1!) Then
                    kk = 1
                End If
                If kk > 0 Then
                    DrawingHelpers.DrawLine(drawing, puntx(1), x2, xint, yint, colo, "", 1)
                    DrawingHelpers.DrawLine(drawing, xint, yint, puntx(FoundationAnalysis.Profile.PointCount), punty(FoundationAnalysis.Profile.PointCount), colo, "", 1)
                End If
            End If
            ' j is 1, so the symbol sits midway between the first profile point and point k.
            quota = (puntx(j) + puntx(k)) * 0.5

        End If
        ' coc is the level and becomes the apex y of the triangle symbol.
        coc = x2
        'disegno triangolo falda
        w = Format(SoilData.FoundationLayer.WaterDepth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(19851))
        ' The depth text shows WaterDepth / LengthFactor with pattern erp(19851), so a level above
        ' ground reads as negative.
        Call Draw_Triangolo(drawing, quota, coc, w, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), colo)

        ' memorizzo la posizione della quota
        ProjectState.SeismicPoints(1).X = CSng(puntx(1))
        ' SeismicPoints(1) and (2) are the two ends of the flat level line, even where the drawn
        ' line bends down to the ground. Draw_Node marks them only when WaterDepth is positive.
        ProjectState.SeismicPoints(1).Y = CSng(x2)
        ProjectState.SeismicPoints(2).X = CSng(puntx(FoundationAnalysis.Profile.PointCount))
        ProjectState.SeismicPoints(2).Y = CSng(x2)
    End Sub

#End Region

#Region "Disegna cunei"
    ''' <summary>
    ''' Fills x(1..5) and y(1..5) with the same five wedge points that Draw_Cunei draws, without
    ''' drawing them. width and layer thicknesses are used as given, with no LengthFactor conversion.
    ''' </summary>
    Public Sub Cunei_Coordinate(ByRef width As Single, ByRef baseX As Single, ByRef baseY As Single, ByRef x As Single(),
                                ByRef y As Single())
        '______________________________________________________________________________________________________________
        ' Hp: width = è la larghezza della fondazione alla base
        '     baseX = è la x di partenza della fondazione
        '     baseY = è la y della base della fondazione
        'serve a ricavarmi le coordinate dei punti
        '______________________________________________________________________________________________________________
        Dim q1!, q2!, q3!, q4!, q5!
        ' ReDim gives the caller new arrays of six entries. Index 0 stays 0 and 1 to 5 are set.
        ReDim x(5), y(5)
        'calcolo angolo di rottura relativo allo strato alla quota del piano di posa
        Dim somma As Single = 0, x1!
        Dim k2 As Short = 0
        ' Same layer choice as Draw_Cunei: the first layer whose running thickness exceeds D at
        ' two decimals, else the foundation layer.
        For k2 = 1 To FoundationAnalysis.LayerCount
            somma += SoilData.Layer(k2).Thickness
            If Math.Round(somma, 2) > Math.Round(FoundationAnalysis.Project.D, 2) Then Exit For
        Next
        ' Without an Exit For, the loop ends with k2 = LayerCount + 1, which selects the
        ' foundation layer. LayerCount 0 also lands there, because k2 becomes 1 and the body never
        ' runs.
        If k2 > FoundationAnalysis.LayerCount Then
            x1 = SoilData.FoundationLayer.FrictionAngle
        Else
            x1 = SoilData.Layer(k2).FrictionAngle
        End If
        ' q1 and q2 are 45° - φ/2 and 45° + φ/2 converted with π/180 per degree. q4 is φ converted
        ' with the factor Draw_Cunei uses.
        q1 = (45 - x1 * 0.5) * 0.017453292519943295
        q2 = (45 + x1 * 0.5) * 0.017453292519943295
        q4 = x1 * 0.01745277777777778

        ' q5 is the length of the two equal sides of the wedge under the base. With φ = 30°, q2 is
        ' 60° and cos q2 = 0.5, so q5 equals width: width 2 gives q5 = 2.
        q5 = width / (2 * Math.Cos(q2))
        ' q3 is q5 multiplied by 2.718282 raised to π/2 · tan φ. With φ = 30° the exponent is
        ' about 0.907 and the factor about 2.48, so q5 = 2 gives q3 ≈ 4.95.
        q3 = q5 * Math.Pow(2.718282, PiApprox / 2 * Math.Tan(q4))
        'coordinate  __________________
        x(1) = baseX : y(1) = baseY
        ' Points 1 and 2 are the base ends. Point 3 is the wedge tip under mid-base, q5 · sin q2
        ' down: width 2 and φ = 30° put it 1 right of baseX and about 1.73 below baseY.
        x(2) = baseX + width : y(2) = baseY
        x(3) = baseX + width * 0.5 : y(3) = baseY - q5 * Math.Sin(q2)
        ' Point 4 lies q3 from corner 2, at q1 below the horizontal. For the same numbers that is
        ' about 4.29 right and 2.48 down, so x(4) ≈ baseX + 6.29.
        x(4) = baseX + width + q3 * Math.Cos(q1) : y(4) = baseY - q3 * Math.Sin(q1)
        ' Point 5 returns to base level at slope q1: the drop of 2.48 divided by tan 30° (0.577)
        ' adds about 4.29, so x(5) ≈ baseX + 10.58.
        x(5) = x(4) + Math.Abs(y(4) - y(2)) / Math.Tan(q1) : y(5) = baseY
        '
    End Sub
    ''' <summary>
    ''' Draws the failure wedge under a footing from (baseX, baseY) in drawing units: a central
    ''' triangle, two spiral fans and an outer triangle on each side, all with colour 0. width
    ''' arrives in model units and is converted here.
    ''' </summary>
    Public Sub Draw_Cunei(ByRef drawing As Object, ByVal width As Single, ByRef baseX As Single, ByRef baseY As Single, ByRef puntx As Single(),
                          ByRef punty As Single())
        '___________________________________________________________________________________________________
        'Disegna il cuneo di spinta o distacco
        'width = è la larghezza della fondazione alla base
        '____________________________________________________________________________________________________
        Dim q1, q2, q3, q4, q5 As Single, k As Int16, p2,
            phi As Single, Somma!, x1!, y1!
        ' rotAng, rho, dxs and dys give one spiral point per 10° step. x1 and y1 carry the
        ' previous point, so each step can draw a chord.
        Dim ang!, rotAng!, rho!, dxs!, dys!
        ' as1 holds x and as2 holds y of the same five points Cunei_Coordinate computes; index 0
        ' is unused.
        Dim as1(5) As Single, as2(5) As Single
        ' width is ByVal, so converting it to drawing units leaves RedraW1's value unchanged.
        width /= ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' calcola il valore dell'angolo in corrispodenza della
        ' profondita D riferita al piano di imposta della fondazione
        Somma = 0
        k = 0
        ' The friction angle comes from the first layer whose running thickness exceeds D, both in
        ' drawing units, at two decimals. A sum equal to D moves on: thicknesses 1.00 and 2.00 with
        ' D = 1.00 select layer 2. With D at or below every layer, the foundation layer's is used.
        For k = 1 To FoundationAnalysis.LayerCount

            Somma += SoilData.Layer(k).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

            If Math.Round(Somma, 2) > Math.Round(FoundationAnalysis.Project.D / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, 2) Then Exit For
        Next
        ' k is LayerCount + 1 only when the loop ran out without Exit For, and the foundation
        ' layer's angle is then used. LayerCount 0 also lands there, because k becomes 1.
        If k > FoundationAnalysis.LayerCount Then
            phi = SoilData.FoundationLayer.FrictionAngle
        Else
            phi = SoilData.Layer(k).FrictionAngle
        End If

        q1 = (45 - phi * 0.5) * 0.01745277777777778
        q2 = (45 + phi * 0.5) * 0.01745277777777778
        q4 = phi * 0.01745277777777778

        ' These are the same q5 and q3 as in Cunei_Coordinate, here computed on the converted
        ' width.
        q5 = width / (2 * Math.Cos(q2))
        q3 = q5 * Math.Pow(2.718282, PiApprox / 2 * Math.Tan(q4))
        'coordinate che seguono valide per i cunei di spinta
        as1(1) = baseX : as2(1) = baseY
        as1(2) = baseX + width : as2(2) = baseY
        as1(3) = baseX + width * 0.5 : as2(3) = baseY - q5 * Math.Sin(q2)
        as1(4) = baseX + width + q3 * Math.Cos(q1) : as2(4) = baseY - q3 * Math.Sin(q1)
        as1(5) = as1(4) + Math.Abs(as2(4) - as2(2)) / Math.Tan(q1) : as2(5) = baseY
        'disegna gli assi del cuneo
        DrawingHelpers.DrawLine(drawing, as1(1), as2(1), as1(2), as2(2), 0, "", 1)
        DrawingHelpers.DrawLine(drawing, as1(1), as2(1), as1(3), as2(3), 0, "", 1)
        DrawingHelpers.DrawLine(drawing, as1(2), as2(2), as1(3), as2(3), 0, "", 1)
        DrawingHelpers.DrawLine(drawing, as1(2), as2(2), as1(5), as2(5), 0, "", 1)
        DrawingHelpers.DrawLine(drawing, as1(4), as2(4), as1(5), as2(5), 0, "", 1)
        '-----------------------------------------------------------
        x1 = as1(3) : y1 = as2(3)

        'disegno assi e punti per colorare il cuneo
        For k = 0 To 90 Step 10
            ' The fan takes ten steps, from 0° to 90° in 10° increments. At 0°, rho = q5 and the
            ' angle is q2, and q5 · cos q2 = width / 2, so the first point equals point 3 and the
            ' first chord has zero length.
            ang = k * 0.01745277777777778
            rotAng = q2 + ang
            ' rho grows by the factor 2.718282^(ang · tan φ). At 90° the angle is q2 + 90°, whose
            ' cosine and sine are -cos q1 and sin q1, so the last right-fan point lands on point
            ' 4.
            rho = q5 * Math.Pow(2.718282, ang * Math.Tan(q4))
            dxs = rho * Math.Cos(rotAng)
            dys = rho * Math.Sin(rotAng)
            ' Right fan: x is measured leftward from corner 2 by dxs, which turns rightward once
            ' rotAng passes 90°. A chord joins each point to the previous one, and a ray joins it
            ' to corner 2.
            DrawingHelpers.DrawLine(drawing, x1, y1, width - dxs + baseX, baseY - dys, 0, "", 1)
            x1 = width - dxs + baseX : y1 = baseY - dys
            DrawingHelpers.DrawLine(drawing, as1(2), as2(2), width - dxs + baseX, baseY - dys, 0, "", 1)
        Next k
        ' The left fan repeats the same points mirrored about mid-base, measured from corner 1,
        ' with rays from corner 1. x1 and y1 restart at point 3.
        x1 = as1(3) : y1 = as2(3)
        For k = 0 To 90 Step 10
            ang = k * 0.01745277777777778
            rotAng = q2 + ang
            rho = q5 * Math.Pow(2.718282, ang * Math.Tan(q4))
            dxs = rho * Math.Cos(rotAng)
            dys = rho * Math.Sin(rotAng)
            DrawingHelpers.DrawLine(drawing, x1, y1, baseX + dxs, baseY - dys, 0, "", 1)
            x1 = dxs + baseX : y1 = baseY - dys
            DrawingHelpers.DrawLine(drawing, as1(1), as2(1), dxs + baseX, baseY - dys, 0, "", 1)
        Next k
        'disegna la parete contro terra
        p2 = baseX - (as1(5) - as1(1)) + width
        ' p2 mirrors point 5 about mid-base, x = 2 · baseX + width - as1(5). The last left-fan
        ' point joins p2, and p2 joins corner 1, closing the left outer triangle.
        DrawingHelpers.DrawLine(drawing, x1, y1, p2, as2(5), 0, "", 1)
        DrawingHelpers.DrawLine(drawing, p2, as2(5), as1(1), as2(1), 0, "", 1)
    End Sub
#End Region
#Region "Disegna Fondazione"
    ''' <summary>
    ''' Builds the outline in model units, optionally rotates it about (baseX, baseY), converts it
    ''' by LengthFactor, fills it and adds dimensions. Under On Error Resume Next a failing statement is
    ''' skipped and drawing goes on. Types: 1 is a stepped block; 2 and 5 a block with sloped
    ''' shoulders or a survey shape; 3 and 4 a rectangle, with a pile circle for 4.
    ''' </summary>
    Public Sub Draw_Fondazione(ByRef drawing As Object, ByRef baseX As Single, ByRef baseY As Single, ByRef width As Single, ByRef scale As Single,
                               ByRef foundationType As Short, ByRef baseWidth As Single, ByRef thickness As Single, ByRef angle As Short,
                               ByRef visiblePart As Single, ByRef hiddenPart As Single)
        '___________________________________________________________________________________________________
        'Disegna la fondazione
        ' baseX, baseY = punto di partenza della fondazione
        ' width = larghezza della fondazione
        ' foundationType = tipo della fondazione
        ' baseWidth = base larghezza
        ' thickness = spessore fondazione
        ' angle = angolo del piano di inclinazione della fondazione
        ' visiblePart = parte visibile dell'impalcato
        ' hiddenPart = parte non visibile dell'impalcato
        '______________________________________________________________________________________________________________
        On Error Resume Next
        '______________________________________________________________________________________________________________
        Dim j As Short, vis(2, 2) As Single, trn(2, 2) As Single, rot(2, 2) As Single, dxtb As Short
        Dim tht As Single
        Dim attr As Integer, ccc As String = ""
        Dim x1!, y1!, x2!, y2!, cod!, txtsiz!
        Dim m As Integer, n As Integer
        Dim pileCircle As vdCircle
        ' x1 is the upper part's height (thickness) and y1 the base slab height (baseWidth). Both
        ' are in model units, like width and the two parts.
        x1 = thickness : y1 = baseWidth
        ' y2 = 2 · FontHeight is the text size passed to every Quotag below.
        cod = 4 * ProjectState.SoilMaterials.DimensionStyle.FontHeight : y2 = 2 * ProjectState.SoilMaterials.DimensionStyle.FontHeight
        If ConfigFile.Settings.brv And foundationType = 2 Then
            x2 = -ProjectState.SoilMaterials.DimensionStyle.FontHeight * 12
        Else
            x2 = -ProjectState.SoilMaterials.DimensionStyle.FontHeight
        End If
        x2 = -ConfigFile.Settings.DimensionOffset
        ' cod and x2 both equal -DimensionOffset at this point; x2 changes sign before the dimensions.
        cod = x2
        ' attr is the text colour of all footing dimensions.
        attr = ProjectState.SoilMaterials.DimensionStyle.FontColor
        ' txtsiz is 0, so pty(1) equals baseY.
        txtsiz = 0
        'discrimina il tipo di fondazione da disegnare
        Dim ptx() As Double = Nothing, pty() As Double = Nothing
        Select Case foundationType
            Case 1
                'caso di plinto
                ReDim ptx(9), pty(9)
                ' Stepped block traced anticlockwise from the lower-left corner, with point 9
                ' closing on point 1. Take baseX = baseY = 0, width 200, baseWidth 50, hiddenPart
                ' 40, visiblePart 60 and thickness 80. The slab runs (0,0), (200,0), (200,50),
                ' then (160,50). The upper part rises to (160,130), crosses to (60,130) and comes
                ' back down to (60,50), before (0,50).
                ptx(1) = baseX : pty(1) = baseY + txtsiz
                ptx(2) = baseX + width : pty(2) = pty(1)
                ptx(3) = ptx(2) : pty(3) = pty(2) + y1
                ptx(4) = ptx(3) - hiddenPart : pty(4) = pty(3)
                ptx(5) = ptx(4) : pty(5) = pty(4) + x1
                ' The upper part is width - visiblePart - hiddenPart wide, so visiblePart is the
                ' slab left of it and hiddenPart the slab right of it.
                ptx(6) = ptx(5) - (width - visiblePart - hiddenPart) : pty(6) = pty(5)
                ptx(7) = ptx(6) : pty(7) = pty(4)
                ptx(8) = ptx(1) : pty(8) = pty(7)
                ptx(9) = ptx(1) : pty(9) = pty(1)
            Case 2, 5
                ReDim ptx(7), pty(7)
                ptx(1) = baseX : pty(1) = baseY + txtsiz
                ptx(2) = baseX + width : pty(2) = pty(1)
                ptx(3) = ptx(2) : pty(3) = pty(2) + y1
                ' Unlike type 1, point 4 goes straight from (200,50) to the top at (160,130), and
                ' point 6 drops from (60,130) back to (0,50), giving sloped shoulders with the
                ' same numbers.
                ptx(4) = ptx(3) - hiddenPart : pty(4) = pty(3) + x1
                ptx(5) = ptx(4) - (width - visiblePart - hiddenPart) : pty(5) = pty(4)
                ptx(6) = ptx(1) : pty(6) = pty(3)
                ptx(7) = ptx(1) : pty(7) = pty(1)
                If foundationType = 5 Then
                    ' A freeform survey replaces the outline with its four vertices offset by the
                    ' base point, without a closing point. The dimension code reads points 1 to 4
                    ' for it.
                    If PileCalculator.CurrentSurvey.IsFreeform Then
                        ReDim ptx(4), pty(4)
                        For n = 1 To 4
                            ptx(n) = PileCalculator.CurrentSurvey.Vertices(n).X + baseX
                            pty(n) = PileCalculator.CurrentSurvey.Vertices(n).Y + baseY
                        Next
                    End If
                End If
            ' A rectangle width by baseWidth, with point 5 closing on point 1.
            Case 3, 4  'palo
                ReDim ptx(5), pty(5)
                ptx(1) = baseX : pty(1) = baseY + txtsiz
                ptx(2) = baseX + width : pty(2) = pty(1)
                ptx(3) = ptx(2) : pty(3) = pty(2) + y1
                ptx(4) = ptx(1) : pty(4) = pty(3)
                ptx(5) = ptx(1) : pty(5) = pty(1)
                If foundationType = 4 Then
                    ' The pile circle sits on the base midpoint and takes its fill colour from
                    ' FoundationColor.
                    pileCircle = DrawingHelpers.DrawCircle(drawing, CSng(baseX + width * 0.5), baseY, CSng(FoundationAnalysis.Project.l * 0.5), CSng(width * 0.5))
                    ' The circle is built from baseX and baseY directly and is not part of the
                    ' rotation below.
                    pileCircle.ExtrusionVector = New Vector(0, 1, 0)
                    pileCircle.FadeEffect = 255
                    pileCircle.HatchProperties = New vdHatchProperties()
                    pileCircle.HatchProperties.FillMode = VdConstFill.VdFillModeSolid
                    pileCircle.HatchProperties.FillColor.AlphaBlending = 100
                    pileCircle.HatchProperties.FillColor.SystemColor = ColorTranslator.FromOle(FoundationAnalysis.Project.FoundationColor)
                End If
        End Select
        ' dxtb is the last outline index: 9, 7 or 5, or 4 for a freeform survey. Any other
        ' foundationType leaves ptx as Nothing, and under On Error Resume Next the statements that
        ' use it fail and are skipped.
        dxtb = UBound(ptx)
        'termina inserimento punti del plinto
        If angle <> 0 Then
            'ruotiamo i punti rispetto all'origine della fondazione
            'calcoliamo l'angolo trigonometrico
            tht = ProjectState.MathHelper.TrafGrRad(angle)
            'calcoliamo la matrice del sistema
            vis(1, 1) = CSng(Math.Cos(tht))
            ' The rotation matrix has rows (cos, sin) and (-sin, cos) of the angle returned by
            ' TrafGrRad. Only points 1 to dxtb are rotated; index 0 is set from point 1
            ' afterwards.
            vis(1, 2) = CSng(Math.Sin(tht))
            vis(2, 1) = CSng(-Math.Sin(tht))
            vis(2, 2) = CSng(Math.Cos(tht))
            ' Points are shifted to the footing origin, multiplied by vis and shifted back, so the
            ' rotation centre is (baseX, baseY). This happens in model units, before the LengthFactor
            ' conversion.
            For j = 1 To dxtb
                'calcoliamo le coordinate
                trn(1, 1) = CSng(ptx(j) - baseX) : trn(2, 1) = CSng(pty(j) - baseY)
                'calcoliamo la rotazione dei punti
                ProjectState.MathHelper.ProdMat(vis, trn, rot)
                ' rot receives the product from ProdMat. Adding baseX and baseY back returns the
                ' point to footing coordinates.
                ptx(j) = rot(1, 1) + baseX : pty(j) = rot(2, 1) + baseY
            Next
        End If
        ' Every point from index 1 up is divided by LengthFactor: 350 with LengthFactor 100
        ' becomes 3.5.
        For m = 1 To ptx.GetUpperBound(0)
            ptx(m) /= ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            pty(m) /= ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Next
        ' Vertices is reallocated on each call and receives the rotated, converted outline;
        ' earlier contents are lost.
        ReDim Vertices(dxtb)
        For j = 1 To dxtb
            Vertices(j).X = ptx(j)
            Vertices(j).Y = pty(j)
        Next
        'disegna campitura
        If FoundationAnalysis.Project.FoundationColor = 0 Then FoundationAnalysis.Project.FoundationColor = 65280
        ' Index 0 repeats point 1 before DrawPoly. A zero FoundationColor has just been replaced
        ' by a fixed colour and written back into the project, so later calls see that value.
        ptx(0) = ptx(1) : pty(0) = pty(1)
        DrawingHelpers.DrawPoly(drawing, ptx, pty, FoundationAnalysis.Project.FoundationColor, 0, DrawingHelpers.PolyFillStyle.Solid, "", 0, True, -1, 1)
        ' Piles are placed from the first outline point, in drawing units.
        If PileCalculator.CurrentSurvey.Piles.IsActive Then Call PileCalculator.Draw_Pali(drawing, CSng(ptx(0)), pty(0))
        ' disegnare una linea per coprire la zona interna tra il quadrato ed il plinto di fondazione
        If FoundationAnalysis.Parameters.elast = 1 And angle = 0 Then
            ' Drawn only for elast = 1 and an unrotated footing. The line runs from
            ' BlindingOverhang left of point 1 to BlindingOverhang right of point 2 and
            ' BlindingThickness below it, both converted by LengthFactor, passing erp(19179).
            DrawingHelpers.DrawLine(drawing, ptx(1) - FoundationAnalysis.Parameters.BlindingOverhang / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, CSng(pty(1)),
                                    ptx(2) + FoundationAnalysis.Parameters.BlindingOverhang / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor,
                                    pty(2) - FoundationAnalysis.Parameters.BlindingThickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor,
                                    FoundationAnalysis.Parameters.BlindingColor, StringTable.erp(19179), Width:=1)
        End If
        'disegna le quotature della fondazione
        x2 = -x2
        ' From here x2 is +DimensionOffset for the horizontal dimensions, while cod stays
        ' -DimensionOffset for the vertical ones. Texts show the model-unit arguments formatted
        ' with erp(19396); positions use the converted points.
        If ConfigFile.Settings.ShowDimensions Then
            Select Case foundationType
                Case 1
                    'plinto
                    If visiblePart > 0 Then
                        ccc = Format(visiblePart, StringTable.erp(19396))
                        ' visiblePart spans points 8 to 7, the slab left of the upper part, at the
                        ' top level pty(6).
                        DrawingHelpers.Quotag(drawing, ptx(8), pty(6), ptx(7), pty(6), x2, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                    End If
                    ' disegna quota inferiore
                    If (width - hiddenPart - visiblePart) > 0 Then ccc = Format(width - hiddenPart - visiblePart, StringTable.erp(19396))
                    ' hiddenPart spans points 5 to 3, the slab right of the upper part, at the
                    ' same top level.
                    If hiddenPart > 0 Then
                        ccc = Format(hiddenPart, StringTable.erp(19396))
                        DrawingHelpers.Quotag(drawing, ptx(5), pty(6), ptx(3), pty(6), x2, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                    End If
                    If thickness > 0 Then
                        ccc = Format(thickness, StringTable.erp(19396))
                        ' The upper part's height is a vertical dimension on the right edge, from
                        ' the slab top pty(3) to the top pty(5), at offset cod.
                        DrawingHelpers.Quotag(drawing, ptx(2), pty(3), ptx(2), pty(5), cod, y2, ccc, 2, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                    End If

                Case 2, 5
                    ' The freeform survey gets dimensions on its first three sides and its left
                    ' side, each with the current ccc, which is still empty on this path.
                    If foundationType = 5 And PileCalculator.CurrentSurvey.IsFreeform Then
                        DrawingHelpers.Quotag(drawing, ptx(1), pty(1), ptx(2), pty(2), x2, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                        DrawingHelpers.Quotag(drawing, ptx(2), pty(2), ptx(3), pty(3), x2, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                        DrawingHelpers.Quotag(drawing, ptx(3), pty(3), ptx(4), pty(3), x2, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                        DrawingHelpers.Quotag(drawing, ptx(1), pty(1), ptx(1), pty(2), -cod, y2, ccc, 2, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                    Else
                        'disegna quotature
                        If visiblePart > 0 Then
                            ' The three top dimensions split the width from left to right:
                            ' visiblePart from point 6 to 5, the middle width from 5 to 4, and
                            ' hiddenPart from 4 to 3, all at the top level pty(5).
                            ccc = Format(visiblePart, StringTable.erp(19396))
                            DrawingHelpers.Quotag(drawing, ptx(6), pty(5), ptx(5), pty(5), x2, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                        End If
                        If (width - hiddenPart - visiblePart) > 0 Then
                            ccc = Format(width - hiddenPart - visiblePart, StringTable.erp(19396))
                            DrawingHelpers.Quotag(drawing, ptx(5), pty(5), ptx(4), pty(5), x2, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                        End If
                        If hiddenPart > 0 Then
                            ccc = Format(hiddenPart, StringTable.erp(19396))
                            DrawingHelpers.Quotag(drawing, ptx(4), pty(5), ptx(3), pty(5), x2, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                        End If
                        If thickness > 0 Then
                            ccc = Format(thickness, StringTable.erp(19396))
                            DrawingHelpers.Quotag(drawing, ptx(2), pty(3), ptx(2), pty(5), cod, y2, ccc, 2, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 1)
                        End If
                    End If
            End Select
            'disegna quota allo spessore
            If baseWidth > 0 Then

                ' The slab height is dimensioned on the right edge from pty(2) to pty(3). For the
                ' rectangular types 3 and 4 the width is also dimensioned along the top.
                ccc = Format(baseWidth, StringTable.erp(19396))
                DrawingHelpers.Quotag(drawing, ptx(2), pty(3), ptx(2), pty(2), cod, y2, ccc, 2, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 2)
                If foundationType = 3 Or foundationType = 4 Then
                    ccc = Format(width, StringTable.erp(19396))
                    DrawingHelpers.Quotag(drawing, ptx(1), pty(3), ptx(2), pty(3), cod, y2, ccc, 1, attr, CSng(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 2)
                End If
            End If

        End If

    End Sub
#End Region ' Disegna fondazione

#Region "disegna carichi"
    Public Sub Draw_Carichi(ByRef drawing As Object, ByRef x0 As Single, ByRef y0 As Single, ByRef x1 As Single, ByRef y1 As Single,
                            ByRef scale As Single)
        'Disegna carichi
    End Sub
#End Region ' disegna carichi
#Region "Disegna Triangolo"
    Public Sub Draw_Triangolo(ByRef drawing As Object, ByRef x0 As Single, ByRef y0 As Single, ByRef label As String, ByRef size As Single,
                              ByRef colo As Integer)
        '__________________________________________________________________________________________________
        'disegna triangolo con strato della falda
        'x0, y0 punto di imposta dell'origine
        '__________________________________________________________________________________________________
        Dim lard As Single = size * 1.5
        ' With size 0.2, lard = 0.3 and latr = 0.24. The apex is at (x0, y0), the sides rise 0.3
        ' to a top line from x0 - 0.15 to x0 + 0.39, and the label sits at (x0 + 0.15, y0 + 0.6).
        Dim latr As Single = size * 1.2
        '
        'triangolo falda
        DrawingHelpers.DrawLine(drawing, x0, y0, x0 - lard * 0.5, y0 + lard, colo, "", Width:=1)
        DrawingHelpers.DrawLine(drawing, x0, y0, x0 + lard * 0.5, y0 + lard, colo, "", Width:=1)
        DrawingHelpers.DrawLine(drawing, x0 - lard * 0.5, y0 + lard, x0 + lard * 0.5 + latr, y0 + lard, colo, "", Width:=1)
        ' The last argument is 0, where the other DrawPrint calls pass a font colour.
        DrawingHelpers.DrawPrint(drawing, label, CSng(x0 + lard * 0.5), y0 + 2 * lard, size, 0)
    End Sub
#End Region
#Region "Disegna Testi"
    Public Sub Draw_Testi(ByRef drawing As Object, ByRef scale As Single)
        '______________________________________________________________________________________________________________
        'Disegna testi memorizzati
        Dim k As Short, xEnd As Single, yEnd As Single
        ' Profiles are read from index 1. Load and Weight serve as the width and height of each
        ' text box.
        For k = 1 To UBound(ProjectState.Profiles)
            With ProjectState.Profiles(k)
                ' Each text box runs from (X, Y) to (X + Load, Y + Weight): the text stands on Y.
                xEnd = .X + .Load
                yEnd = .Y + .Weight
                DrawingHelpers.Text_Rect(drawing, .TextContent, .X, .Y, xEnd, yEnd, .Angle, .Index, 0)
                ' Load and Weight are rewritten from xEnd and yEnd after Text_Rect, so the stored
                ' size is whatever those two hold after the call.
                ProjectState.Profiles(k).Load = xEnd - .X
                ProjectState.Profiles(k).Weight = yEnd - .Y
            End With
        Next
    End Sub
#End Region
#Region "Disegna Accelerogramma"
    Public Sub Draw_Accelerogramma(ByRef x As Double, ByRef y As Double)

        '
    End Sub

#End Region
#Region "riempi lo strato"
    ''' <summary>
    ''' Fills one layer as a single polygon: the points of LevelBlocks(layer) in stored order, then
    ''' those of LevelBlocks(layer - 1) in reverse, so the ring closes. Layer 1 uses block 0, the
    ''' ground profile. A block of 3 points over one of 4 gives ptx(1..7); index 0 is never set.
    ''' </summary>
    Public Sub RiempiStrato(ByRef drawing As DrawingHelper, ByRef layer As Int16, ByRef color As Integer,
                            Optional ByVal scale As Single = 1 / 1, Optional ByRef offsetX As Single = 0,
                            Optional ByRef offsetY As Single = 0)
        ' riempe uno o piu' strati attraverso l'uso di polylines
        Dim ls As Int16, lg As Int16, ptx() As Double = Nothing, pty() As Double = Nothing

        ' lg is the next free index. Each point grows both arrays by one with ReDim Preserve.
        lg = 1
        For ls = 1 To UBound(ProjectState.LevelBlocks(layer).Levels)
            ReDim Preserve ptx(lg), pty(lg)
            ptx(lg) = ProjectState.LevelBlocks(layer).Levels(ls).X
            pty(lg) = ProjectState.LevelBlocks(layer).Levels(ls).Y
            lg += 1
        Next
        'riempitura fino a terreno
        For ls = UBound(ProjectState.LevelBlocks(layer - 1).Levels) To 1 Step -1

            ReDim Preserve ptx(lg), pty(lg)
            ptx(lg) = ProjectState.LevelBlocks(layer - 1).Levels(ls).X
            pty(lg) = ProjectState.LevelBlocks(layer - 1).Levels(ls).Y
            lg += 1
        Next ls
        ' kindex is used only by the textured fill below.
        Dim kindex As Integer = -1
        ' A layer without an entry in HatchColors gets -1 instead of an error.
        Try
            kindex = SoilData.HatchLegend.HatchColors(layer)
        Catch ex As Exception
            kindex = -1

        End Try

        Dim streng As String = ""
        ' A texture is used only when the path is set and the file exists. The fill then uses the
        ' default pattern with kindex and PatternScale, and the routine ends. Otherwise the fill
        ' is solid, with hatch index -1 and pattern scale 1.
        If Len(SoilData.Layer(layer).TexturePath) > 0 And IO.File.Exists(SoilData.Layer(layer).TexturePath) Then
            streng = SoilData.Layer(layer).TexturePath
            DrawingHelpers.DrawPoly(drawing, ptx, pty, color, 0, DrawingHelpers.PolyFillStyle.DefaultPattern, streng, 0, True, kindex, SoilData.HatchLegend.PatternScale)
            Exit Sub
        End If

        DrawingHelpers.DrawPoly(drawing, ptx, pty, color, 0, DrawingHelpers.PolyFillStyle.Solid, "", 0, True, -1, 1)
    End Sub

#End Region

#Region "Crea matrice temporanea"
    ''' <summary>
    ''' Finds each layer's lower boundary: the points where a straight line, tilted by that layer's
    ''' WaterDepth passed through MathHelper.Rad, crosses a reference outline of the ground, plus
    ''' chosen profile points. Results go to LevelBlocks(1..LayerCount) and ProfileSlices, and
    ''' LevelBlocks(0) receives the profile itself. Nothing is drawn here.
    ''' </summary>
    Public Sub CreaMatemp(ByRef puntx As Single(), ByRef punty As Single(), Optional ByRef scale As Single = 1 / 1)
        'calcolo coordinate terreno -fondazione e disegno dello strato
        'e riempimento del modello matematico
        '__________________________________________________________________________________________________
        Dim t1 As Single, p2 As Single, q2 As Single, t2 As Single
        Dim zx() As Single, zy() As Single, sn() As Short
        ' The On Error Resume Next below replaces this handler, so a failing statement is skipped
        ' and the routine carries on.
        On Error GoTo errore_malfunzionamento
        '__________________________________________________________________________________________________
        On Error Resume Next

        Dim k As Short, i1 As Short, i2 As Short, i3 As Short, i4 As Short, i5 As Short
        Dim pz1 As Single, pz2 As Single, py As Short
        Dim pend As Single, p As Single, q As Single, p1 As Single, q1 As Single
        Dim px1 As Single, py1 As Single, px2 As Single, py2 As Single
        Dim k2 As Object
        Dim pk As Short
        ' ReDim Preserve cuts LevelBlocks down to block 0 alone, which is then sized to the
        ' profile and overwritten with its points.
        ReDim Preserve ProjectState.LevelBlocks(0)
        ReDim Preserve ProjectState.LevelBlocks(0).Levels(FoundationAnalysis.Profile.PointCount)
        'riempi strato
        For k = 1 To FoundationAnalysis.Profile.PointCount
            ProjectState.LevelBlocks(0).Levels(k).X = puntx(k)
            ProjectState.LevelBlocks(0).Levels(k).Y = punty(k)
        Next
        ' With no layers or no footing index, only block 0 exists afterwards.
        If FoundationAnalysis.LayerCount = 0 Or FoundationAnalysis.ProfileIndex = 0 Then Exit Sub
        ' edw is the profile with an extra point 1000 below each end: index 1 under the first
        ' point, 2 to N + 1 the profile, N + 2 under the last. Its segments are therefore the left
        ' side (1), the profile (2 to N) and the right side (N + 1).
        Dim edw(FoundationAnalysis.Profile.PointCount + 2) As ProjectState.PointCoord
        ' creo il terreno da usarsi per il confronto
        edw(1).X = puntx(1) : edw(1).Y = punty(1) - 1000
        For k = 1 To FoundationAnalysis.Profile.PointCount
            edw(k + 1).X = puntx(k) : edw(k + 1).Y = punty(k)
        Next
        edw(FoundationAnalysis.Profile.PointCount + 2).X = puntx(FoundationAnalysis.Profile.PointCount) : edw(FoundationAnalysis.Profile.PointCount + 2).Y = edw(1).Y

        If FoundationAnalysis.LayerCount = 0 Then Exit Sub
        '              disegno gli strati
        pz1 = punty(FoundationAnalysis.ProfileIndex - 1)
        'per array
        ReDim ProjectState.ProfileSlices(FoundationAnalysis.LayerCount)
        ' ProfileSlices is cleared and sized to LayerCount, while LevelBlocks grows to LayerCount
        ' and keeps block 0.
        ReDim Preserve ProjectState.LevelBlocks(FoundationAnalysis.LayerCount)
        ' pz2 is the x midpoint of the section and acts as the lever arm of the tilt. pend = 0
        ' gives a horizontal line at pz1.
        pz2 = (puntx(1) + puntx(FoundationAnalysis.Profile.PointCount)) * 0.5
        For i1 = 1 To FoundationAnalysis.LayerCount
            pend = ProjectState.MathHelper.Rad(SoilData.Layer(i1).WaterDepth)
            ' pz1 moves down one layer thickness per pass, converted by LengthFactor, so it is the bottom
            ' level of layer i1. Starting at 10 with dky = 250 and LengthFactor = 100 it becomes 7.5.
            pz1 -= SoilData.Layer(i1).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' The layer line runs from puntx(1) to the last point, pz2 · tan(pend) below pz1 on
            ' the left and the same amount above it on the right.
            px1 = puntx(1) : py1 = pz1 - pz2 * Math.Tan(pend)
            px2 = puntx(FoundationAnalysis.Profile.PointCount) : py2 = pz1 + pz2 * Math.Tan(pend)
            ' zx, zy and sn restart with only index 0 for each layer, and crossings are appended
            ' from index 1.
            ReDim Preserve zx(0), zy(0), sn(0)
            'in teoria devo verificare all'inizio e alla fine del rettangolo che contiene il grafico
            For i2 = 1 To UBound(edw) - 1
                p = edw(i2).X : q = edw(i2).Y
                p1 = edw(i2 + 1).X : q1 = edw(i2 + 1).Y
                ' Intersezionirette crosses the layer line with edw segment i2. A crossing is kept
                ' only when t1 and t2 both lie in 0 to 1, and sn records the segment number.
                Call ProjectState.MathHelper.Intersezionirette(px1, py1, px2, py2, p, q, p1, q1, p2, q2, t1, t2)
                If t1 >= 0 And t1 <= 1 And (t2 >= 0 And t2 <= 1) Then
                    pk = UBound(zx) + 1 : ReDim Preserve zx(pk), zy(pk), sn(pk)
                    zx(pk) = p2 : zy(pk) = q2 : sn(pk) = i2
                End If
            Next
            'escludi il caso della falda profonda nello strato
            If i1 = 1 And SoilData.Layer(1).WaterDepth <> 0 Then
                ' For layer 1 with a non-zero WaterDepth, the line is also tested against a tall
                ' vertical line at profile point 2 (edw(3)). If it crosses above that point,
                ' profile points 2 and 4 (edw(3) and edw(5)) are added too.
                p = edw(3).X
                q = -40000000.0!
                p1 = p
                q1 = 50000000.0!
                Call ProjectState.MathHelper.Intersezionirette(px1, py1, px2, py2, p, q, p1, q1, p2, q2, t1, t2)
                If t1 >= 0 And t1 <= 1 And (t2 >= 0 And t2 <= 1) Then
                    If q2 > edw(3).Y Then
                        pk = UBound(zx) + 1
                        ReDim Preserve zx(pk), zy(pk), sn(pk)
                        zx(pk) = edw(3).X
                        zy(pk) = edw(3).Y
                        ' i2 is UBound(edw) here, the value the loop above leaves, so both entries
                        ' get sn = PointCount + 2, for example 10 for 8 profile points.
                        sn(pk) = i2

                        pk = UBound(zx) + 1
                        ReDim Preserve zx(pk), zy(pk), sn(pk)
                        zx(pk) = edw(5).X
                        zy(pk) = edw(5).Y
                        sn(pk) = i2
                    End If
                End If
            End If
            ' UBound(sn) is read once when the loop starts, so points appended below do not extend
            ' it. The branches grow only zx and zy.
            For i3 = 1 To UBound(sn)
                ' sn = i2 means the crossing lies on the profile segment from point i2 - 1 to i2.
                ' Segment 2 (points 1-2) adds the first profile point and segment 8 (points 7-8)
                ' the last. Segment 4 (points 3-4) adds two points beside ProfileIndex and
                ' ProfileIndex + 1. Segment 6 (points 5-6) adds the point just left of
                ' ProfileIndex + 1.
                If sn(i3) = 2 Then
                    pk = UBound(zx) + 1
                    ReDim Preserve zx(pk), zy(pk)
                    zx(pk) = puntx(1) : zy(pk) = punty(1)

                ElseIf sn(i3) = 8 Then
                    pk = UBound(zx) + 1
                    ReDim Preserve zx(pk), zy(pk)
                    zx(pk) = puntx(FoundationAnalysis.Profile.PointCount) : zy(pk) = punty(FoundationAnalysis.Profile.PointCount)

                ElseIf sn(i3) = 4 Then
                    pk = UBound(zx) + 1
                    ReDim Preserve zx(pk), zy(pk)
                    ' The small x offsets, 0.0001 right of ProfileIndex and 0.001 left of
                    ' ProfileIndex + 1, keep these points from sharing x with those profile
                    ' vertices.
                    zx(pk) = puntx(FoundationAnalysis.ProfileIndex) + 0.0001
                    zy(pk) = punty(FoundationAnalysis.ProfileIndex)
                    pk = UBound(zx) + 1
                    ReDim Preserve zx(pk), zy(pk)
                    zx(pk) = puntx(FoundationAnalysis.ProfileIndex + 1) - 0.001
                    zy(pk) = punty(FoundationAnalysis.ProfileIndex + 1)

                ElseIf sn(i3) = 6 Then

                    pk = UBound(zx) + 1
                    ReDim Preserve zx(pk), zy(pk)
                    zx(pk) = puntx(FoundationAnalysis.ProfileIndex + 1) - 0.001
                    zy(pk) = punty(FoundationAnalysis.ProfileIndex + 1)

                End If
            Next
            ' Ordinavettore receives the count and both arrays. The order it leaves them in is
            ' stored as the block's boundary, and RiempiStrato later walks that order.
            ProjectState.MathHelper.Ordinavettore(UBound(zx), zx, zy)

            py = UBound(zx)
            ' The block is resized to the number of collected points; index 0 stays unused.
            ReDim Preserve ProjectState.LevelBlocks(i1).Levels(py)
            For i4 = 1 To py
                ProjectState.LevelBlocks(i1).Levels(i4).X = zx(i4)
                ProjectState.LevelBlocks(i1).Levels(i4).Y = zy(i4)
            Next
            'salva terreno fino alla profondita massima di riferimento
            k2 = UBound(ProjectState.LevelBlocks(i1).Levels)
            ' One extra slot, k2 + 1, is reserved for a label point. With k2 = 0 only the size is
            ' set.
            ReDim Preserve ProjectState.ProfileSlices(i1).Points(CInt(k2 + 1))
            If k2 > 0 Then
                For i5 = 1 To k2
                    ProjectState.ProfileSlices(i1).Points(i5).X = ProjectState.LevelBlocks(i1).Levels(i5).X
                    ProjectState.ProfileSlices(i1).Points(i5).Y = ProjectState.LevelBlocks(i1).Levels(i5).Y
                Next i5
                'crea il punto per posizionamento del materiale che sostituisce lo strato
                ProjectState.ProfileSlices(i1).Points(k2 + 1).X = (ProjectState.LevelBlocks(i1).Levels(1).X + ProjectState.LevelBlocks(i1).Levels(k2).X) * 0.5
                ' The label point lies midway between the block's first and last x, at the layer
                ' bottom pz1. Draw_Node marks it as well.
                ProjectState.ProfileSlices(i1).Points(k2 + 1).Y = pz1
            End If

        Next
        ' Exit Sub keeps normal flow out of the handler below.
        Exit Sub
errore_malfunzionamento:
        ' Shows the error text with caption erp(30494) and resumes after the failing statement.
        MessageBox.Show(Err.Description, StringTable.erp(30494), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next
    End Sub
#End Region ' Crea matrice temporanea
#Region "disegna nodi monitorati"
    Public Sub Draw_Node(ByRef drawing As DrawingHelper, Optional ByRef scale As Single = 1 / 1)
        Dim k As Short, j As Short, a1 As Single
        Dim px!, py!, px2!, py2!
        ' Each node is one diagonal stroke reaching a quarter of the text height to each side: FontHeight
        ' = 0.2 gives 0.05.
        a1 = ProjectState.SoilMaterials.DimensionStyle.FontHeight / 4
        ' Every ProfileSlices point from index 1 is marked, including each layer's label point,
        ' passing erp(29763) and the given scale.
        For k = 1 To UBound(ProjectState.ProfileSlices)
            For j = 1 To UBound(ProjectState.ProfileSlices(k).Points)
                With ProjectState.ProfileSlices(k).Points(j)
                    DrawingHelpers.DrawLine(drawing, .X - a1, .Y + a1, .X + a1, .Y - a1, &HFF0000, StringTable.erp(29763), scale)
                End With
            Next
        Next
        ' The two water-level ends are marked only for positive WaterDepth. For zero or negative
        ' depths, SeismicPoints is left unmarked.
        If SoilData.FoundationLayer.WaterDepth > 0 Then
            For k = 1 To UBound(ProjectState.SeismicPoints)
                With ProjectState.SeismicPoints(k)
                    px = .X - a1 : py = .Y + a1 : px2 = .X + a1 : py2 = .Y - a1
                    DrawingHelpers.DrawLine(drawing, px, py, px2, py2, &HFF0000, StringTable.erp(29763), scale)
                End With
            Next

        End If
    End Sub
#End Region
#Region "Disegna legenda"
    ''' <summary>
    ''' Prints the selected soil properties of each layer as a column of text rows at one x, with
    ''' the starting level set by LegendVerticalPosition. A row appears only when its flag is on,
    ''' and some rows also need a positive value. The row counter riga restarts at 0 for each layer.
    ''' </summary>
    Public Sub Draw_Legenda(ByRef drawing As Object, ByVal textHeight As Single, Optional ByRef scale As Single = 1 / 1)
        'disegna  legenda
        If textHeight <= 0 Or textHeight > 20 Then textHeight = 0.25
        ' x defaults to the last profile point. Mode 1 keeps it and mode 2 uses the midpoint
        ' between the first and last points.
        Dim x As Single = FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount)
        If ProjectState.DisplayFlags.LegendHorizontalPosition = 1 Then
            x = FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount)
        ElseIf ProjectState.DisplayFlags.LegendHorizontalPosition = 2 Then
            x = (FoundationAnalysis.Profile.bwl(1) + (FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount))) / 2
        End If
        Dim y As Single = FoundationAnalysis.Profile.YCoordinates(2), t As Single = textHeight
        Dim ccc As String
        ' i1 = -1.5 spaces the rows downward by 1.5 text heights: textHeight 0.25 puts them at y,
        ' y - 0.375 and y - 0.75.
        Dim somma As Single = 0, i1 As Single = -1.5
        Dim cndx As Int16, riga As Int16 = 0
        For cndx = 1 To FoundationAnalysis.LayerCount
            riga = 0
            ' somma is the depth of the current layer's bottom below profile point 2, in drawing
            ' units, and is used by mode 2.
            somma += SoilData.Layer(cndx).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' LegendVerticalPosition picks the vertical anchor. Modes 0 and 1 step down by the previous layer's
            ' thickness (layer top; the first pass reads dkg(0)). Mode 2 centres the block in the
            ' layer, and mode 3 steps by the current thickness (layer bottom).
            Select Case ProjectState.DisplayFlags.LegendVerticalPosition
                Case 0, 1
                    ' Layer(0) is read on the first pass, so its Thickness sets how far the first
                    ' block sits below YCoordinates(2).
                    y -= SoilData.Layer(cndx - 1).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                Case 2
                    ' Each True flag negates to 1, so ct counts how many of these seven flags are
                    ' on; ShowSaturatedUnitWeight and ShowUndrainedCohesion are not among them.
                    Dim ct As Int16 = Math.Abs(-ProjectState.DisplayFlags.ShowUnitWeight + -ProjectState.DisplayFlags.ShowCohesion + -ProjectState.DisplayFlags.ShowSoilDescription +
                                               -ProjectState.DisplayFlags.ShowOedometricModulus + -ProjectState.DisplayFlags.ShowElasticModulus + -ProjectState.DisplayFlags.ShowFrictionAngle +
                                               -ProjectState.DisplayFlags.ShowPoissonRatio)
                    ' Mode 2 example: YCoordinates(2) = 0, thicknesses 200 then 300, LengthFactor
                    ' 100, three counted flags on and t = 0.25. Layer 1 has somma 2, so y = -2 + 1
                    ' + 0.375 = -0.625. Layer 2 has somma 5, giving -5 + 1.5 + 0.375 = -3.125.
                    y = FoundationAnalysis.Profile.YCoordinates(2) - somma + 0.5 * SoilData.Layer(cndx).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor + ct * t * 0.5
                Case 3
                    y -= SoilData.Layer(cndx).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            End Select
            ' The unit-weight row prints at y itself whenever its flag is set, even for a zero
            ' value.
            If ProjectState.DisplayFlags.ShowUnitWeight = True Then
                ccc = StringTable.erp(29945) + Format(SoilData.Layer(cndx).UnitWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor, StringTable.erp(29932)) +
                      ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y, textHeight, ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
            ' Saturated unit weight, friction angle, elastic and oedometric moduli and Poisson's
            ' ratio print only when positive. Cohesion and undrained cohesion print whenever their
            ' flag is on, zero included.
            If ProjectState.DisplayFlags.ShowSaturatedUnitWeight And SoilData.Layer(cndx).SaturatedUnitWeight > 0 Then
                ccc = StringTable.erp(29855) + Format(SoilData.Layer(cndx).SaturatedUnitWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor, StringTable.erp(29932)) +
                      ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y + riga * textHeight * i1, textHeight, ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
            If ProjectState.DisplayFlags.ShowFrictionAngle And SoilData.Layer(cndx).FrictionAngle > 0 Then
                ' The friction angle is printed through CStr with a suffix, not through a format
                ' pattern like the other rows.
                ccc = StringTable.erp(29836) + CStr(SoilData.Layer(cndx).FrictionAngle) + StringTable.erp(30180)
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y + riga * textHeight * i1, textHeight, ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
            If ProjectState.DisplayFlags.ShowCohesion Then
                ccc = StringTable.erp(30188) + Format(SoilData.Layer(cndx).Cohesion / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(29017)) +
                      ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y + riga * textHeight * i1, textHeight, ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
            If ProjectState.DisplayFlags.ShowUndrainedCohesion Then
                ccc = StringTable.erp(28998) + Format(SoilData.Layer(cndx).UndrainedCohesion / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(29017)) +
                      ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y + riga * textHeight * i1, textHeight, ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
            If ProjectState.DisplayFlags.ShowElasticModulus And SoilData.Layer(cndx).ElasticModulus > 0 Then
                ccc = StringTable.erp(24795) + Format(SoilData.Layer(cndx).ElasticModulus / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(29017)) +
                      ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y + riga * textHeight * i1, textHeight, ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
            If ProjectState.DisplayFlags.ShowOedometricModulus And SoilData.Layer(cndx).OedometricModulus > 0 Then
                ccc = StringTable.erp(24798) + Format(SoilData.Layer(cndx).OedometricModulus / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(29017)) +
                      ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y + riga * textHeight * i1, textHeight, ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
            If ProjectState.DisplayFlags.ShowPoissonRatio And SoilData.Layer(cndx).PoissonRatio > 0 Then
                ccc = StringTable.erp(28527) + Format(SoilData.Layer(cndx).PoissonRatio, StringTable.erp(29017))
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y + riga * textHeight * i1, (textHeight), ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
            ' The description row also needs a non-empty FormationName.
            If ProjectState.DisplayFlags.ShowSoilDescription And Len(SoilData.Layer(cndx).FormationName) > 0 Then
                ccc = StringTable.erp(28447) + SoilData.Layer(cndx).FormationName
                Call DrawingHelpers.DrawPrint(drawing, ccc, x, y + riga * textHeight * i1, textHeight, ProjectState.SoilMaterials.LabelStyle.FontColor)
                riga += 1
            End If
        Next

        ' Exit Sub keeps normal flow out of the handler below.
        Exit Sub
errore_malfunzionamento:
        ' Shows the error text with caption erp(27722) and resumes after the failing statement.
        MessageBox.Show(Err.Description, StringTable.erp(27722), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next
    End Sub
#End Region

End Module
