' Draws a coloured pressure map over a triangulated point set, plus its legend. Gen_Mappa_color
' must run first: it fills the palette and splits the Z range of ProjectState.Points into 22 equal
' bands in LevelBounds. Draw_Map_Color samples a grid and gets a Z value from the triangle under
' each sample. SceltaLivelliCol then picks that value's band and colour, and DraWLegColor labels
' the same bands.
Imports DormetoTriangulate
Imports TXTextControl

Module MapColorRenderer
    ''' <summary>
    ''' Index 1 is blue, rising through cyan, green and yellow to red at 22. Index 0 is never set,
    ''' and the band numbers from SceltaLivelliCol index straight into this array.
    ''' </summary>
    Public LevelColors(22) As Integer
    Public LevelCount As Short
    ''' <summary>
    ''' Column 0 holds band edges for rows 0 to LevelCount. Column 1 holds the smallest Z that
    ''' SceltaLivelliCol has placed in that row, with 0 meaning none yet.
    ''' </summary>
    Public LevelBounds(,) As Single
    Public MaxX, MinX, MaxY, MinY, MaxZ, MinZ As Single
    Public LegendX, LegendY As Single

    Const Maxval = 1.0E+30
    Sub AssegnaMapColor()

        LevelColors(22) = RGB(255, 0, 0)
        LevelColors(21) = RGB(255, 42, 0)
        LevelColors(20) = RGB(255, 85, 0)
        LevelColors(19) = RGB(255, 127, 0)
        LevelColors(18) = RGB(255, 170, 0)
        LevelColors(17) = RGB(255, 212, 0)

        LevelColors(16) = RGB(254, 255, 0)
        LevelColors(15) = RGB(255, 255, 0)
        LevelColors(14) = RGB(212, 255, 0)
        LevelColors(13) = RGB(169, 255, 0)
        LevelColors(12) = RGB(127, 255, 0)
        LevelColors(11) = RGB(85, 255, 0)

        LevelColors(10) = RGB(0, 255, 42)
        LevelColors(9) = RGB(0, 255, 84)
        LevelColors(8) = RGB(0, 255, 127)
        LevelColors(7) = RGB(0, 255, 169)
        LevelColors(6) = RGB(0, 255, 212)
        LevelColors(5) = RGB(0, 255, 255)


        LevelColors(4) = RGB(0, 212, 255)
        LevelColors(3) = RGB(0, 169, 255)
        LevelColors(2) = RGB(0, 127, 255)
        LevelColors(1) = RGB(0, 84, 255)


    End Sub
    Sub DraWLegColor(ByRef VarObjDest As Object, ByRef size As Single, Optional ByRef scale As Single = 1)

        If UBound(LevelBounds) = 0 Then Exit Sub
        Dim stepi As Single = size

        ' The legend origin is fixed on the first call and kept for later ones.
        If LegendY = 0 Then
            LegendY = ProjectState.MaxY
            LegendX = ProjectState.MinX + stepi * 9
        End If

        Dim X1, Y1, X2, Y2 As Single

        X1 = LegendX
        Y1 = LegendY

        Dim k As Int16
        Dim posx, posy As Single
        Dim scala As String
        Dim drawmod As Single

        drawmod = 0
        ' Both branches agree: drawmod is 1 only when Project.B is positive, and otherwise every
        ' label prints 0.00.
        Select Case FoundationAnalysis.CalcoloEccB
            Case < 0
                If FoundationAnalysis.Project.B > 0 Then drawmod = 1
            Case >= 0
                If FoundationAnalysis.Project.B > 0 Then drawmod = 1
        End Select
        For k = 1 To 22
            X2 = X1 + stepi
            ' With size 1, entry 1 sits 1.5 below LegendY and entry 22 sits 33 below.
            Y2 = Y1 - 1.5 * k * stepi

            DrawingHelpers.DrawLine(VarObjDest, X2, Y2, X2 - stepi, Y2 + stepi, LevelColors(k), Width:=1)

            posx = X2 + stepi * 1.5 : posy = Y2
            ' Colour k covers LevelBounds(k-1) to LevelBounds(k), so the label shows the upper
            ' value of its band, divided by PressureFactor and followed by the PressureUnit unit text.
            scala = Format(LevelBounds(k, 0) * drawmod / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, "####0.00") & " " & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
            DrawingHelpers.DrawPrint(VarObjDest, scala, posx, posy, Math.Abs(stepi))


        Next



    End Sub
    Public Sub Gen_Mappa_color()

        AssegnaMapColor()
        MaxminXYZ(ProjectState.Points, MaxX, MaxY, MinX, MinY, MaxZ, MinZ)
        LevelCount = 22
        ' ReDim without Preserve zeroes column 1, which restarts the per-band minimums.
        ReDim LevelBounds(LevelCount, 1)

        Dim Step1 As Single

        ' With MinZ 0 and MaxZ 44, the step is 2 and the edges run 0, 2, ..., 44, so row 22 equals
        ' MaxZ.
        Step1 = (MaxZ - MinZ) / LevelCount


        For i As Int16 = 0 To LevelCount

            LevelBounds(i, 0) = MinZ + i * Step1


        Next i
    End Sub
    Public Sub Draw_Map_Color(ByRef VarObjDest As Object, Optional ByRef scale As Single = 1)




        Dim xpas, ypas As Single
        Dim X1, Y1, X2, Y2, Z1 As Single
        Dim ct1 As Int16
        Dim ct As Int16

        ' Sampling runs at half the ddr and dds spacing. Each sample is divided by LengthFactor before the
        ' triangle lookup.
        xpas = (ProjectState.GeneralParams.Ratio / 2.0) : ypas = (ProjectState.GeneralParams.Damping / 2.0)



        For x = (MinX) To (MaxX) Step xpas
            For y = (MinY) To (MaxY) Step ypas


                ProjectState.Triangulator.Dentro(x / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, y / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, ProjectState.Triangles, ct1)


                ' Only a positive triangle index from Dentro counts, so samples outside every
                ' triangle stay blank.
                If ct1 > 0 Then

                    Z1 = ProjectState.Triangulator.Zp(x / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, y / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, ProjectState.Triangles(ct1).a.x, ProjectState.Triangles(ct1).a.y, ProjectState.Triangles(ct1).a.z, ProjectState.Triangles(ct1).b.x, ProjectState.Triangles(ct1).b.y, ProjectState.Triangles(ct1).b.z, ProjectState.Triangles(ct1).c.x, ProjectState.Triangles(ct1).c.y, ProjectState.Triangles(ct1).c.z)

                    SceltaLivelliCol(Z1, ct, LevelBounds, LevelCount)
                    If ct > 0 Then

                        ' A diagonal between the cell's corners, scaled like the lookup point,
                        ' marks each sample in its band colour.
                        X1 = (x - xpas / 2.0) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                        Y1 = (y + ypas / 2.0) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

                        X2 = (x + xpas / 2.0) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                        Y2 = (y - ypas / 2.0) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

                        DrawingHelpers.DrawLine(VarObjDest, X1, Y1, X2, Y2, LevelColors(ct), Width:=1)
                    End If

                End If

            Next
        Next

    End Sub

    Public Sub SceltaLivelliCol(ByRef Z1 As Single, ByRef ct1 As Int16, ByRef step1(,) As Single, ByRef numcelle As Int16)

        On Error Resume Next
        ' Tables with three or fewer rows leave ct1 as it was passed, and On Error Resume Next
        ' skips any out-of-range index.
        If step1.GetUpperBound(0) <= 2 Then Exit Sub
        ct1 = 0
        ' Scans for step1(ct1) <= Z1 < step1(ct1+1). With no match the scan stops at numcelle,
        ' which is where a Z equal to the top edge lands.
        Do Until ct1 > numcelle - 1 OrElse (Z1 >= step1(ct1, 0) AndAlso Z1 < step1(ct1 + 1, 0))

            ct1 = ct1 + 1
        Loop
        ' Shifts a found band into 1..numcelle: with edges 0, 2, 4, 6 and Z1 of 5, the scan stops
        ' at 2 and the result is 3. An unmatched value keeps numcelle.
        If ct1 < numcelle Then
            ct1 = ct1 + 1
        End If


        ' A stored 0 counts as empty, so it is always replaced.
        If Z1 < step1(ct1, 1) Or step1(ct1, 1) = 0 Then
            step1(ct1, 1) = Z1
        End If

    End Sub
    Public Sub MaxminXYZ(ByRef a() As Delaunay.CoordXYZ, ByRef xMax As Single, ByRef yMax As Single, ByRef xMin As Single, ByRef yMin As Single, ByRef zMax As Single, ByRef zMin As Single)
        ' The sentinels let the first point set every extent. Index 0 is skipped, so an array with
        ' nothing past it keeps the sentinels.
        xMax = -1.0E+30 : xMin = 1.0E+30 : yMax = -1.0E+30 : yMin = 1.0E+30 : zMax = -1.0E+30 : zMin = 1.0E+30
        For i As Int16 = 1 To UBound(a)

            If a(i).x > xMax Then xMax = a(i).x
            If a(i).y > yMax Then yMax = a(i).y
            If a(i).x < xMin Then xMin = a(i).x
            If a(i).y < yMin Then yMin = a(i).y
            If a(i).z > zMax Then zMax = a(i).z
            If a(i).z < zMin Then zMin = a(i).z
        Next


    End Sub

End Module
