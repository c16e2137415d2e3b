' Finds a linear strain plane A + B·x + C·y over a cross-section that balances an axial term and
' two moment terms. The section is either a polygon of nodes or a circle of radius Length, and in
' strain mode only the part with non-negative strain is counted. RunAnalysis sets up the nodes and
' load terms. RunIterations then repeatedly calls ComputeSectionStep, which rebuilds area and
' moment sums over the active part through ComputePolygonMoments or the circle helpers, and
' re-solves for the coefficients. FindExtremeStress reads the extreme strains from the result. All
' routines share their state through module fields, so calls must follow that order.
Option Strict Off
Option Explicit On
Imports System.Math

Module SectionSolver
	Public CaseName As String
	Public Width As Double
	Public Length As Double
	Public Height As Double
	Public NodeCount As Short
	Public Modulus As Double
	Public Span As Double
	Public Eccentricity As Double
	''' <summary>
	''' Coefficients from the previous pass, compared with the new ones to test convergence.
	''' </summary>
	Private PreviousCoefficientC As Double
	Private PreviousCoefficientA As Double
	Private SumAy As Double
	Private CentroidOffsetX As Double
	Private CentroidOffsetY As Double
	Private SumAx As Double
	Private PreviousCoefficientB As Double
	Private StrainLimit As Double
	''' <summary>
	''' Area-weighted sums of x², y² and x·y. They are filled by ComputePolygonMoments or
	''' AddRotatedInertia and read by RunIterations, where, with Area, SumAx and SumAy, they form
	''' the 3×3 system.
	''' </summary>
	Private SumAxx As Single
	Private SumAyy As Single
	Private SumAxy As Single
	''' <summary>
	''' Number of edges ComputePolygonMoments walks; cut points run from 0 to PointCount, with the
	''' last point equal to the first.
	''' </summary>
	Private PointCount As Short
	''' <summary>
	''' Counts solver passes and is also passed to ComputeSectionStep as printFlag, where -1 selects
	''' unscaled strains.
	''' </summary>
	Private IterationCount As Short
	Private ModeFlag As String
	Private SecondMomentTerm As Double
	Private LoadTerm As Double
	Private FirstMomentTerm As Double
	''' <summary>
	''' Multiplier applied to A + B·x + C·y to get strains; RunAnalysis sets it to 1000.
	''' </summary>
	Private StrainScale As Double
	Private SectionType As String
	''' <summary>
	''' Ends of the circle diameter along the strain gradient, stored by the circle step and read by
	''' FindExtremeStress.
	''' </summary>
	Private LowPointX As Double
	Private HighPointX As Double
	Private HighPointY As Double
	Private LowPointY As Double
	Public OutputName As String
	''' <summary>
	''' The strain at (x, y) is (CoefficientA + CoefficientB·x + CoefficientC·y) times the strain
	''' factor.
	''' </summary>
	Public CoefficientC As Double
	Public CoefficientA As Double
	Public ReservedOne As Double
	Public ReservedTwo As Double
	Public CoefficientB As Double
	Public Area As Double
	''' <summary>
	''' Nodes use indices 1 to NodeCount, and index 0 must hold a copy of the last node because the
	''' edge loops start at 0 and step to index + 1.
	''' </summary>
	Public NodeX(31) As Single
	Public NodeY(31) As Single
	
	''' <summary>
	''' intersection points of a line with a circle
	''' </summary>
	''' <param name="lineA"></param>
	''' <param name="lineB"></param>
	''' <param name="lineC"></param>
	''' <param name="x1"></param>
	''' <param name="y1"></param>
	''' <remarks></remarks>
	Public Sub IntersectCircle(ByRef lineA As Double, ByRef lineB As Double, ByRef lineC As Double, ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef centerX As Double, ByRef centerY As Double, ByRef radius As Double)
		
		' line: lineA * x + lineB * y + lineC = 0
		
		Dim linear As Single
		Dim quadratic As Single
		Dim constant As Single
		Dim root As Single
		
		' A nearly vertical line cannot be written as y in terms of x, so this branch substitutes
		' x = -(B·y + C)/A into the circle equation and solves the quadratic in y. Every term has
		' been multiplied through by A².
		If (lineA <> 0) And (Abs(lineB) < 0.00000000001) Then
			quadratic = (lineA * lineA) + (lineB * lineB)
			linear = (2 * lineB * lineC) + (2 * lineA * lineB * centerX) - (2 * lineA * lineA * centerY)
			constant = (lineC * lineC) + (lineA * lineA * centerX * centerX) + (2 * lineA * lineC * centerX) + (lineA * lineA * centerY * centerY) - (lineA * lineA * radius * radius)
			root = Sqrt((linear * linear) - (4.0 * quadratic * constant))
			y1 = (-linear + root) / 2.0 / quadratic
			x1 = -lineB / lineA * y1 - lineC / lineA
			y2 = (-linear - root) / 2.0 / quadratic
			x2 = -lineB / lineA * y2 - lineC / lineA
		Else
			' Otherwise y = -(A·x + C)/B is substituted and the quadratic is solved for x.
			' ComputeSectionStep passes lineB = -1, so it uses this branch. Example: for y = x (A
			' 1, B -1, C 0) and a radius of √2 at the origin, the quadratic is 2, the linear term
			' 0 and the constant -2, so the discriminant is 16 and the points are (1, 1) and (-1,
			' -1).
			quadratic = (lineA * lineA) + (lineB * lineB)
			linear = (-2 * lineB * lineB * centerX) + (2 * lineA * lineC) + (2 * lineA * lineB * centerY)
			constant = (lineB * lineB * centerX * centerX) + (lineC * lineC) + (lineB * lineB * centerY * centerY) + (2 * lineB * lineC * centerY) - (lineB * lineB * radius * radius)
			Dim discriminant As Single
			discriminant = (linear * linear) - (4.0 * quadratic * constant)
			' With a negative discriminant the line misses the circle, and all four outputs keep
			' their incoming values.
			If discriminant >= 0 Then
				root = Sqrt(discriminant)
				x1 = (-linear + root) / 2.0 / quadratic
				y1 = -lineA / lineB * x1 - lineC / lineB
				x2 = (-linear - root) / 2.0 / quadratic
				y2 = -lineA / lineB * x2 - lineC / lineB
			End If
		End If
	End Sub
	
	
	''' <summary>
	''' Shoelace sums over edges 0 to PointCount - 1: each edge forms a triangle with the origin,
	''' and that triangle's signed area, first moments and second moments are added. Clockwise nodes
	''' give a positive area. Example: the rectangle RunAnalysis builds with Width = Height = 2
	''' gives 1 per edge and 4 in total when factor is 1. factor scales every sum.
	''' </summary>
	Public Sub ComputePolygonMoments(ByRef factor As Double, ByRef totalArea As Double, ByRef momentY As Double, ByRef momentX As Double, ByRef xs() As Single, ByRef ys() As Single)
		totalArea = 0
		momentY = 0
		momentX = 0
		Dim index As Short
		Dim sumXX As Double
		Dim sumYY As Double
		Dim sumXY As Double
		' With fewer than two edges nothing is stored, so after ComputeSectionStep the sums stay
		' at the zero it set.
		If PointCount >= 2 Then
			Dim segmentArea As Double
			For index = 0 To PointCount - 1
				segmentArea = factor * (xs(index + 1) * ys(index) - xs(index) * ys(index + 1)) / 2
				totalArea = totalArea + segmentArea
				momentY = momentY + segmentArea * (ys(index) + ys(index + 1)) / 3
				sumYY += segmentArea * (ys(index) ^ 2 + ys(index) * ys(index + 1) + ys(index + 1) ^ 2) / 6
				momentX = momentX + segmentArea * (xs(index) + xs(index + 1)) / 3
				sumXX += segmentArea * (xs(index) ^ 2 + xs(index) * xs(index + 1) + xs(index + 1) ^ 2) / 6
				sumXY += segmentArea * (xs(index) * ys(index) + xs(index) * ys(index + 1) / 2.0 + xs(index + 1) * ys(index) / 2.0 + xs(index + 1) * ys(index + 1)) / 6
			Next index
			' These results replace the module sums rather than adding to them.
			Area = totalArea
			SumAy = momentY
			SumAx = momentX
			SumAyy = sumYY
			SumAxx = sumXX
			SumAxy = sumXY
		End If
	End Sub
	
	
	Public Sub AddRotatedInertia(ByRef factor As Double, ByRef scale As Double, ByRef coefB As Double, ByRef coefC As Double, ByRef coefA As Double, ByRef angle As Double, ByRef radius As Double, ByRef segmentArea As Double, ByRef centroidX As Double, ByRef centroidY As Double, ByRef centroidDistance As Double)
		
		Dim sinQuad As Double
		Dim doubleAngle As Double
		doubleAngle = 2 * (angle)
		sinQuad = Sin(2 * doubleAngle)
		
		Dim inertiaU As Single
		Dim principalAngle As Double
		Dim inertiaMax As Single
		Dim average As Single
		Dim halfDifference As Single
		' The segment's moment about its chord, minus area × centroidDistance², gives the moment
		' about the centroidal axis parallel to the chord. For a full disc (angle π,
		' centroidDistance = radius) the first part is 5πr⁴/4 and the result is πr⁴/4.
		inertiaU = CSng(radius ^ 4 / 6 * (6 * angle * ((1 / 4) + Cos(angle) ^ 2) - Sin(angle) * Cos(angle) * (6.5 + Cos(angle) ^ 2))) - (segmentArea * centroidDistance ^ 2)
		Dim inertiaV As Single
		' Moment about the diameter the segment is symmetric about: angle π gives πr⁴/4, and angle
		' π/2 gives πr⁴/8 for a half disc.
		inertiaV = (radius ^ 4 / 8 * (doubleAngle - (4 / 3) * Sin(doubleAngle) + sinQuad / 6))
		' The rotation angle comes from the gradient direction. With CoefficientC = 0 it is π/2,
		' so cos 2φ = -1: the x² term gets inertiaU and the y² term gets inertiaV.
		If (coefC = 0) Then
			principalAngle = 1.5707963705062866
		Else
			principalAngle = -(Atan(-coefB / coefC))
		End If
		' Axis rotation: the average ± the half-difference·cos 2φ gives the two moments, and the
		' half-difference·sin 2φ gives the product term, all in x and y directions.
		average = (inertiaU + inertiaV) / 2.0
		halfDifference = (inertiaU - inertiaV) / 2.0
		inertiaMax = average + halfDifference * Cos((2 * principalAngle))
		Dim inertiaMin As Single
		inertiaMin = average - halfDifference * Cos((2 * principalAngle))
		Dim productTerm As Single
		productTerm = halfDifference * Sin((2 * principalAngle))
		
		Dim xyTerm As Single
		' Parallel-axis shift from the segment centroid to the origin.
		Dim yyTerm As Object = inertiaMax + (segmentArea * centroidY * centroidY)
		Dim xxTerm As Object = inertiaMin + (segmentArea * centroidX * centroidX)
		xyTerm = productTerm + (segmentArea * centroidX * centroidY)
		
		' add results to the section sums
		
		SumAyy = SumAyy + yyTerm * factor * scale
		SumAxx = SumAxx + xxTerm * factor * scale
		SumAxy = SumAxy + xyTerm * factor * scale
		SumAy += segmentArea * centroidY * factor * scale
		SumAx += segmentArea * centroidX * factor * scale
		Area += segmentArea * factor * scale
		
	End Sub
	
	
	Public Sub ComputeArcSegment(ByRef coefB As Double, ByRef coefC As Double, ByRef coefA As Double, ByRef lineA As Double, ByRef lineB As Double, ByRef lineC As Double, ByRef angle As Double, ByRef radius As Double, ByRef highX As Double, ByRef highY As Double, ByRef lowX As Double, ByRef lowY As Double, ByRef segmentArea As Double, ByRef segmentX As Double, ByRef segmentY As Double, ByRef centroidDistance As Double, ByRef centerX As Double, ByRef centerY As Double)
		
		Dim segmentCentroid As Double
		Dim offsetX As Double
		Dim chordDistance As Double
		Dim axisX As Double
		
		' Cramer's rule on the neutral axis B·x + C·y + A = 0 and the diameter line gives the
		' point where the axis crosses the diameter.
		Dim determinant As Double = ((coefB * lineB) - (lineA * coefC))
		axisX = (((coefC * lineC) - (lineB * coefA)) / determinant)
		Dim axisY As Double
		axisY = (((lineA * coefA) - (coefB * lineC)) / determinant)
		' Distance from that crossing to the high end, which is the depth h of the part with the
		' larger strain.
		chordDistance = Sqrt(((highX - axisX) ^ 2) + ((highY - axisY) ^ 2))
		Dim ratio As Double
		' (r - h)/r is the cosine of the half-angle, and the Atan form equals π/2 - asin(ratio).
		' Example: h = r gives ratio 0 and angle π/2, a half disc.
		ratio = ((radius - chordDistance) / radius)
		' A crossing at or beyond the far end counts the whole disc, with angle π.
		If (ratio <= -1) Then
			angle = 3.1415927410125732
		Else
			angle = -(Atan((ratio / (Sqrt(((-ratio) * ratio) + 1))))) + 1.5707963705062866
		End If
		offsetX = (highX - axisX)
		Dim offsetY As Double
		offsetY = (highY - axisY)
		
		' Example: a half-angle of π/2 gives πr²/2.
		segmentArea = ((radius * radius) / 2) * ((2 * angle) - Sin((2 * angle))) ' area of circular segment
		
		' This is the distance from the circle centre to the segment centroid; for a half disc it
		' is 4r/(3π).
		segmentCentroid = ((2 / 3) * (radius ^ 3) * (Sin(angle) ^ 3)) / segmentArea ' center of gravity of circular segment
		Dim centerDistance As Double
		centerDistance = Sqrt(((axisX - centerX) ^ 2) + ((axisY - centerY) ^ 2))
		' Past π/2 the chord lies on the low side of the centre, so the centre distance turns
		' negative and the centroid's distance from the crossing grows.
		If (angle > 1.5707963705062866) Then
			centerDistance = -centerDistance
		End If
		
		' This distance is measured from the crossing toward the high end and stepped along the
		' unit vector offset/chordDistance to place the centroid.
		centroidDistance = segmentCentroid - centerDistance
		
		segmentX = (axisX + ((centroidDistance / chordDistance) * offsetX))
		segmentY = (axisY + (centroidDistance / chordDistance) * offsetY)
		
	End Sub
	
	
	Public Sub FindExtremeStress(ByRef maxStrain As Double, ByRef minStrain As Double) ' find maximum and minimum strains
		
		Dim index As Short
		Dim highStrain As Double
		Dim lowStrain As Double
		Dim strains(31) As Double
		
		' The node case scans nodes 1 to NodeCount, and the other case uses the stored diameter
		' ends. A SectionType matching neither case leaves both outputs unchanged.
		Select Case SectionType
			
			Case StringResources.Lookup(23482)
				maxStrain = ((CoefficientA + (CoefficientB * NodeX(1)) + (CoefficientC * NodeY(1))) * StrainScale)
				minStrain = maxStrain
				
				For index = 2 To NodeCount
					strains(index) = ((CoefficientA + (CoefficientB * NodeX(index)) + (CoefficientC * NodeY(index))) * StrainScale)
					If (strains(index) > maxStrain) Then ' maximum strain
						maxStrain = strains(index)
					End If
					If (strains(index) < minStrain) Then ' minimum strain
						minStrain = strains(index)
					End If
				Next index
				
			Case StringResources.Lookup(23425)
				
				highStrain = (CoefficientA + (CoefficientB * HighPointX) + (CoefficientC * HighPointY)) * StrainScale
				lowStrain = (CoefficientA + (CoefficientB * LowPointX) + (CoefficientC * LowPointY)) * StrainScale
				
				' The strains and the stored end points are swapped together, so HighPoint stays
				' the end with the larger strain.
				If highStrain < lowStrain Then
					Dim tempStrain As Double
					tempStrain = highStrain
					highStrain = lowStrain
					lowStrain = tempStrain
					Dim tempX As Double
					tempX = HighPointX
					HighPointX = LowPointX
					LowPointX = tempX
					Dim tempY As Double
					tempY = HighPointY
					HighPointY = LowPointY
					LowPointY = tempY
				End If
				maxStrain = highStrain
				minStrain = lowStrain
				
		End Select
		
	End Sub
	
	
	''' <summary>
	''' iterate neutral axis coefficients until converged
	''' </summary>
	''' <param name="convergedFlag"></param>
	''' <param name="load"></param>
	''' <param name="momentX"></param>
	''' <param name="momentY"></param>
	''' <param name="mode"></param>
	''' <remarks></remarks>
	Public Sub RunIterations(ByRef convergedFlag As String, ByRef load As Double, ByRef momentX As Double, ByRef momentY As Double, ByRef mode As String)
		
		Dim determinant As Double
		Dim minorB As Double
		Dim minorA As Double
		Dim minorC As Double
		
		Dim tol As Double
		tol = 0.0000001 ' iteration tolerance
		
		' The flag starts as the text for key 23089 and is replaced by the key 23062 text only
		' when the pass limit is exceeded.
		convergedFlag = StringResources.Lookup(23089)
		
		' start iterating for neutral axis and curvature values
		
2:
		
		' Each pass rebuilds the sums from the current coefficients, and because the active region
		' moves with them, the solve must repeat. IterationCount goes in as printFlag and is 0 or
		' more here, so strains use StrainScale.
		ComputeSectionStep(mode, IterationCount, NodeX, NodeY)
		
		IterationCount = (IterationCount + 1)
		
		' At most 30 solves run; on exit the coefficients keep the values from the last solve.
		If IterationCount > 30 Then
			convergedFlag = StringResources.Lookup(23062)
			Exit Sub
		End If ' number of iterations
		
		' calculate determinant
		
		minorA = ((SumAyy * SumAxx) - (SumAxy * SumAxy))
		' The system solved by Cramer's rule is: Area·A + SumAx·B + SumAy·C = load, SumAy·A +
		' SumAxy·B + SumAyy·C = momentX, and SumAx·A + SumAxx·B + SumAxy·C = momentY. When no part
		' of the section is active, every sum is zero and so is the determinant, which makes the
		' Double divisions non-finite.
		minorB = ((SumAy * SumAxx) - (SumAx * SumAxy))
		minorC = ((SumAy * SumAxy) - (SumAx * SumAyy))
		determinant = ((Area * minorA) - (SumAy * minorB) + (SumAx * minorC))
		
		CoefficientA = ((load * minorA) - (momentX * SumAy * SumAxx) + (momentY * SumAy * SumAxy) + (momentX * SumAx * SumAxy) - (momentY * SumAx * SumAyy))
		CoefficientA = (CoefficientA / determinant)
		CoefficientB = ((Area * momentY * SumAyy) - (Area * momentX * SumAxy) - (momentY * SumAy * SumAy) + (momentX * SumAy * SumAx) + (load * minorC))
		CoefficientB = (CoefficientB / determinant)
		CoefficientC = ((Area * momentX * SumAxx) - (Area * momentY * SumAxy) - (load * minorB) + (momentY * SumAy * SumAx) - (momentX * SumAx * SumAx))
		CoefficientC = (CoefficientC / determinant)
		
		' check for convergence
		
		If (Abs((PreviousCoefficientA - CoefficientA)) < tol) And (Abs((PreviousCoefficientB - CoefficientB)) < tol) And (Abs((PreviousCoefficientC - CoefficientC)) < tol) Then
			GoTo 4
		Else
			' All three changes must fall below 1e-7 to stop. Otherwise these values become the
			' reference and another pass runs.
			PreviousCoefficientA = CoefficientA
			PreviousCoefficientB = CoefficientB
			PreviousCoefficientC = CoefficientC
			GoTo 2
		End If
		
4:
		
	End Sub
	
	''' <summary>
	''' section properties for the current strain distribution
	''' </summary>
	''' <param name="mode">mode flag</param>
	''' <param name="printFlag">print flag</param>
	''' <remarks></remarks>
	Public Sub ComputeSectionStep(ByRef mode As String, ByRef printFlag As Short, ByRef xs() As Single, ByRef ys() As Single)
		
		Dim centroidDistance As Double
		Dim directionY As Double
		Dim chordLength As Double
		Dim startStrain As Double
		Dim tolerance As Double
		Dim endStrain As Double
		Dim directionX As Double
		Dim normalSlope As Double
		Dim lastNode As Short
		Dim lowX As Double
		Dim highX As Double
		Dim centerX As Double
		Dim radius As Double
		Dim strainFactor As Double
		Dim weight As Double
		Dim crossingDistance As Double
		Dim centerY As Double
		Dim highY As Double
		Dim lowY As Double
		Dim segmentX As Double
		Dim sectionArea As Double
		Dim lineB As Double
		Dim lineA As Double
		Dim lineC As Double
		Dim segmentArea As Double
		Dim segmentY As Double
		Dim slope As Single
		Dim momentX As Double
		Dim nextY As Double
		Dim currentY As Double
		Dim currentX As Double
		Dim momentY As Double
		Dim index As Short
		Dim lowStrain As Double
		Dim highValue As Double
		Dim highStrain As Double
		Dim segmentAngle As Double
		
		Dim cutX(31) As Single
		Dim cutY(31) As Single
		Dim nodeStrains(31) As Single
		
		' The sums are reset on each call. AddRotatedInertia adds to them, while
		' ComputePolygonMoments overwrites them.
		tolerance = 0.000000000000001
		Area = 0
		SumAyy = 0
		SumAxx = 0
		SumAxy = 0
		SumAy = 0
		SumAx = 0
		weight = 1
		
		' A printFlag of -1 takes strains as actual values (factor 1); any other value scales them
		' by StrainScale.
		Select Case printFlag
			Case -1
				strainFactor = 1 ' strains input as actual values
			Case Else
				strainFactor = StrainScale
		End Select
		
		Select Case SectionType
			
			Case StringResources.Lookup(23064)
				
				' cross section property arrays
				If (printFlag = -1) Or (mode = StringResources.Lookup(23068)) Then
					' Full-section copy of all nodes, closed by setting index 0 to the last node.
					' mode is ByRef, so setting it to the key 23068 text also changes the caller's
					' flag.
					lastNode = NodeCount
					PointCount = lastNode
					
					For index = 1 To lastNode
						cutX(index) = xs(index)
						cutY(index) = ys(index)
					Next index
					cutX(0) = cutX(lastNode)
					cutY(0) = cutY(lastNode)
					mode = StringResources.Lookup(23068)
				End If
				
				' strain data
				If (mode = StringResources.Lookup(23070)) Then
					' Strain mode clips the polygon to the part with non-negative strain.
					lastNode = NodeCount
					
					For index = 1 To lastNode
						nodeStrains(index) = ((CoefficientA + (CoefficientB * xs(index)) + (CoefficientC * ys(index))) * strainFactor)
					Next index
					' Index 0 copies the last node's strain so that edge 0 closes the polygon.
					nodeStrains(0) = nodeStrains(lastNode)
					
					' PointCount starts at -1 so the first kept point lands at index 0. Each edge
					' adds at most two points, plus one closing point, so up to 15 nodes always
					' fit in the 32-slot cut arrays.
					PointCount = -1
					
					For index = 0 To lastNode - 1
						
						currentX = xs(index)
						currentY = ys(index)
						
						Dim nextX As Double = xs(index + 1)
						nextY = ys(index + 1)
						startStrain = nodeStrains(index)
						endStrain = nodeStrains(index + 1)
						
						' find chord length
						chordLength = Sqrt(((nextX - currentX) ^ 2) + ((nextY - currentY) ^ 2))
						' Unit direction of the edge; consecutive nodes must differ, or
						' chordLength is zero.
						directionX = (nextX - currentX) / chordLength
						directionY = (nextY - currentY) / chordLength
						
						' The start vertex is kept when its strain is zero or positive.
						If (startStrain >= 0) Then
							PointCount = PointCount + 1
							cutX(PointCount) = xs(index)
							cutY(PointCount) = ys(index)
						End If
						
						If (startStrain * endStrain) < 0 Then
							PointCount = PointCount + 1
							' Linear interpolation to the zero-strain point. Example: strains of 2
							' and -1 on an edge of length 3 put the point 2 along the edge.
							crossingDistance = ((chordLength * startStrain) / (startStrain - endStrain))
							cutX(PointCount) = (xs(index) + (directionX * crossingDistance))
							cutY(PointCount) = (ys(index) + (directionY * crossingDistance))
						End If
						
					Next index
					
					' close the polygon with its first point
					PointCount = PointCount + 1
					cutX(PointCount) = cutX(0)
					cutY(PointCount) = cutY(0)
				End If
				
				' Moments are taken over the clipped points or the full copy, with strainFactor
				' weighting every sum.
				ComputePolygonMoments(strainFactor, sectionArea, momentY, momentX, cutX, cutY)
				
			Case StringResources.Lookup(23066)
				
				' Circle case, with the radius taken from Length and the centre at the origin. The
				' block below finds the diameter lying along the strain gradient (B, C), because
				' the strain is largest and smallest at its ends.
				radius = Length
				centerX = 0
				centerY = 0
				
				' With no gradient any diameter works, so the vertical one is used.
				If (Abs(CoefficientB) < tolerance) And (Abs(CoefficientC) < tolerance) Then
					highX = centerX
					highY = centerY + radius
					lowX = centerX
					lowY = centerY - radius
					centroidDistance = radius
				ElseIf Abs(CoefficientC) < tolerance Then
					lineA = 0
					lineB = 1
					lineC = -centerY
					lowX = centerX - radius
					lowY = centerY
					highX = centerX + radius
					highY = centerY
				ElseIf Abs(CoefficientB) < tolerance Then
					lineA = 1
					lineB = 0
					lineC = -centerX
					lowX = centerX
					lowY = centerY - radius
					highX = centerX
					highY = centerY + radius
				Else
					' The neutral axis has slope -B/C, and the normal through the centre has slope
					' C/B. That normal is passed to IntersectCircle as normalSlope·x - y + lineC =
					' 0.
					slope = -CoefficientB / CoefficientC
					normalSlope = -1.0 / slope
					lineA = normalSlope
					lineB = -1
					lineC = centerY - (normalSlope * centerX)
					IntersectCircle(lineA, lineB, lineC, highX, highY, lowX, lowY, centerX, centerY, radius)
				End If
				
				Dim lowValue As Double = (CoefficientB * lowX) + (CoefficientC * lowY) + CoefficientA
				highValue = (CoefficientB * highX) + (CoefficientC * highY) + CoefficientA
				' The ends are ordered so the high end has the larger A + B·x + C·y.
				If lowValue > highValue Then
					Dim tempX As Double = lowX
					lowX = highX
					highX = tempX
					Dim tempY As Double = lowY
					lowY = highY
					highY = tempY
				End If
				
				highStrain = ((CoefficientB * highX) + (CoefficientC * highY) + CoefficientA) * strainFactor
				lowStrain = ((CoefficientB * lowX) + (CoefficientC * lowY) + CoefficientA) * strainFactor
				
				' Full mode, or both ends positive, counts the whole disc.
				If (mode = StringResources.Lookup(23068)) Or ((highStrain > 0) And (lowStrain > 0)) Then
					segmentAngle = 3.1415927410125732
					segmentArea = 3.1415927410125732 * radius * radius
					segmentX = centerX
					segmentY = centerY
					centroidDistance = radius
				ElseIf (highStrain < 0) And (lowStrain < 0) Then
					segmentAngle = 0
					segmentArea = 0
					segmentX = centerX
					segmentY = centerY
				ElseIf (CoefficientB <> 0) Or (CoefficientC <> 0) Then
					ComputeArcSegment(CoefficientB, CoefficientC, CoefficientA, lineA, lineB, lineC, segmentAngle, radius, highX, highY, lowX, lowY, segmentArea, segmentX, segmentY, centroidDistance, centerX, centerY)
				End If
				
				AddRotatedInertia(weight, strainFactor, CoefficientB, CoefficientC, CoefficientA, segmentAngle, radius, segmentArea, segmentX, segmentY, centroidDistance)
				
				' Saved for FindExtremeStress, which reads them after the solve.
				HighPointX = highX
				HighPointY = highY
				LowPointX = lowX
				LowPointY = lowY
				
		End Select
	End Sub
	
	Public Sub RunAnalysis(ByRef convergedFlag As String, ByRef maxStrain As Double, ByRef minStrain As Double)
		
		' linear strain distribution - area stress blocks
		
		StrainScale = 1000
		IterationCount = 0
		CentroidOffsetX = 0
		CentroidOffsetY = 0
		
		Dim highStrain As Double
		Dim lowStrain As Double
		Dim strainState As String
		Dim momentSumY As Double
		Dim momentSumX As Double
		
		' The case keys choose the setup: the first only sets SectionType, the second builds a
		' centred rectangle, and the third uses nodes supplied by the caller.
		If CaseName = StringResources.Lookup(23136) Then
			SectionType = StringResources.Lookup(23146)
		ElseIf CaseName = StringResources.Lookup(23148) Then
			SectionType = StringResources.Lookup(23161)
			NodeCount = 4
			
			' Nodes go clockwise from the bottom-left corner, which makes the shoelace area
			' positive. The centroid sits at the origin, so the offsets stay 0.
			NodeX(1) = (-Width / 2)
			NodeY(1) = (-Height / 2)
			
			NodeX(2) = (-Width / 2)
			NodeY(2) = (Height / 2)
			
			NodeX(3) = (Width / 2)
			NodeY(3) = (Height / 2)
			
			NodeX(4) = (Width / 2)
			NodeY(4) = (-Height / 2)
			
			NodeX(0) = NodeX(4)
			NodeY(0) = NodeY(4)
			
		ElseIf CaseName = StringResources.Lookup(23163) Then
			' The caller must have filled nodes 1 to NodeCount; index 0 gets the closing copy.
			NodeX(0) = NodeX(NodeCount)
			NodeY(0) = NodeY(NodeCount)
			SectionType = StringResources.Lookup(23161)
			
			ModeFlag = StringResources.Lookup(23110)
			' An IterationCount of -1 makes the step copy the full section with factor 1, so Area
			' is the true area. The call may change ModeFlag through ByRef, and ModeFlag is set
			' again before the solve.
			IterationCount = -1
			ComputeSectionStep(ModeFlag, IterationCount, NodeX, NodeY)
			
			' A non-positive area (counterclockwise nodes give a negative one) ends the run with the
			' non-converged flag.
			If Area <= 0 Then
				convergedFlag = StringResources.Lookup(23062)
				Exit Sub
			End If
			
			momentSumX = SumAx
			momentSumY = SumAy
			' Centroid from the first moments. Example: a unit square with corners (1, 1) and (2,
			' 2) gives offsets of 1.5 and 1.5.
			CentroidOffsetX = (momentSumX / Area)
			CentroidOffsetY = (momentSumY / Area)
		End If
		
		StrainLimit = 0
		StrainLimit = 1000000
		
		IterationCount = 0
		' A small uniform positive start (A = 0.0001, B = C = 0) makes every point non-negative,
		' so the first pass counts the whole section.
		PreviousCoefficientA = 0.0001
		PreviousCoefficientB = 0
		PreviousCoefficientC = 0
		CoefficientA = PreviousCoefficientA
		CoefficientB = 0
		CoefficientC = 0
		
		' The axial term is Span × 100, and each moment term adds load × centroid offset. Example:
		' with the defaults Span 1000 and Modulus 800, LoadTerm is 100000 and FirstMomentTerm is
		' 8000000 plus 100000 × CentroidOffsetY.
		LoadTerm = Span * 100
		FirstMomentTerm = (Modulus * 10000) + (LoadTerm * CentroidOffsetY)
		SecondMomentTerm = (Eccentricity * 10000) + (LoadTerm * CentroidOffsetX)
		
		ModeFlag = StringResources.Lookup(23110)
		RunIterations(convergedFlag, LoadTerm, FirstMomentTerm, SecondMomentTerm, ModeFlag)
		
		FindExtremeStress(highStrain, lowStrain)
		
		maxStrain = highStrain
		minStrain = lowStrain
		
		' strainState ends as the key 23161 text when the low strain is positive. Otherwise it
		' becomes the key 23112 text when the low strain is below StrainLimit, and otherwise it
		' stays at key 23110.
		strainState = StringResources.Lookup(23110)
		
		If lowStrain < StrainLimit Then
			strainState = StringResources.Lookup(23112)
		End If
		
		If lowStrain > 0 Then
			strainState = StringResources.Lookup(23161)
		End If
		
		' The first two states keep the first solution. The other state resets the start values
		' and solves again with ModeFlag set to the key 23112 text.
		If (strainState = StringResources.Lookup(23110)) Or (strainState = StringResources.Lookup(23161)) Then
			maxStrain = highStrain
			minStrain = lowStrain
		Else
			IterationCount = 0
			PreviousCoefficientA = 0.0001
			PreviousCoefficientB = 0
			PreviousCoefficientC = 0
			CoefficientA = PreviousCoefficientA
			CoefficientB = PreviousCoefficientB
			CoefficientC = PreviousCoefficientB
			StrainLimit = 0
			
			ModeFlag = StringResources.Lookup(23112)
			
			StrainLimit = 0
			
			LoadTerm = Span * 100
			FirstMomentTerm = ((Modulus * 10000) + (LoadTerm * CentroidOffsetY))
			SecondMomentTerm = ((Eccentricity * 10000) + (LoadTerm * CentroidOffsetX))
			
			convergedFlag = StringResources.Lookup(23112)
			RunIterations(convergedFlag, LoadTerm, FirstMomentTerm, SecondMomentTerm, ModeFlag)
			
			' If the second run returns the key 23110 text, both outputs become 0 and the scaling
			' below is skipped.
			If convergedFlag = StringResources.Lookup(23110) Then
				maxStrain = 0
				minStrain = 0
				Exit Sub
			End If
			
			FindExtremeStress(highStrain, lowStrain)
			
			maxStrain = highStrain
			minStrain = lowStrain
		End If
		
		' reduce output
		
		If (strainState = StringResources.Lookup(23110)) Or (strainState = StringResources.Lookup(23161)) Then
			' Both extremes are divided by 10. Example: 25 and 3 become 2.5 and 0.3.
			maxStrain = maxStrain / 10
			minStrain = minStrain / 10
		Else
			maxStrain = maxStrain / 10
			' In the re-solved state the minimum is reported as 0.
			minStrain = 0
		End If
	End Sub
	
	''' <summary>
	''' Length 100 serves as the circle radius, Span and Modulus feed the load terms in RunAnalysis,
	''' and NodeCount 0 means no nodes are loaded.
	''' </summary>
	Public Sub InitializeDefaults()
		' data initialization
		
		CaseName = StringResources.Lookup(23114)
		Width = 0
		Height = 0
		Length = 100
		Span = 1000
		Modulus = 800
		Eccentricity = 0
		NodeCount = 0
	End Sub
End Module
