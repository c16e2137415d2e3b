''' <summary>
''' Draws the values in Data as lines from the point (HSingle, VSingle), scaled so the largest value
''' spans DistLine, with NameDistrib printed at that point when it is not empty. Draw_attributes 0
''' draws one separate segment per value, and 1 joins successive endpoints into one connected
''' polyline.
''' </summary>
Friend Module GraphRenderer

	Public SeriesList() As ChartSeries

	Public Structure ChartSeries
		Dim Index As Integer
		Dim Title As String
		Dim Min As Single
		Dim Max As Single
		Dim Label As String
		Dim Spacing As Single
		Dim Tag As Object
		Dim Points() As Single
	End Structure

	Public Sub Draw(ByRef Dis As DrawingHelper, HSingle As Single, VSingle As Single, DistLine As Single, ByRef Interspazio As Single, ByRef Data() As Single, ByRef Draw_attributes As Integer, ByRef NameDistrib As String)
		Dim MaxValue As Single = 0
		Dim Valore As Single
		Dim j As Short
		Dim pointY As Single
		Dim Lunghezza As Single
		Dim ActualX As Single, ActualY As Single
		Dim NextX As Single, NextY As Single
		For j = 1 To UBound(Data)
			Valore = Data(j)
			'Cerco il Valore più Grande
			If Valore > MaxValue Then MaxValue = Valore
		Next

		' For a Single, Nothing is 0, so nothing is drawn when every value from index 1 is 0 or
		' negative, or when Data has nothing past slot 0.
		If MaxValue = Nothing Then Return

		If Len(NameDistrib) > 0 Then
			Dis.PrintVD(NameDistrib, CDbl(HSingle), CDbl(VSingle), CDbl(ProjectState.SoilMaterials.DimensionStyle.FontHeight), 0, 0, VectorDraw.Professional.Constants.VdConstVerJust.VdVerJustBaseline, VectorDraw.Professional.Constants.VdConstHorJust.VdHorJustLeft)
		End If

		ActualX = HSingle
		ActualY = VSingle
		For j = 1 To UBound(Data)

			Valore = Data(j)
			pointY = VSingle - (j * Interspazio)
			' The length is proportional to the value: with DistLine 10 and MaxValue 4, a value of
			' 2 gives 5.
			Lunghezza = ((DistLine * Valore) / MaxValue)
			If Draw_attributes = 0 Then
				DrawingHelpers.DrawLine(Dis, HSingle, pointY, HSingle + Lunghezza, pointY + Interspazio, 65535, StringTable.erp(20293), 1)

			ElseIf Draw_attributes = 1 Then
				' The polyline starts at (HSingle, VSingle), and each segment starts where the
				' previous one ended.
				NextX = HSingle + Lunghezza
				NextY = VSingle - (j * Interspazio)
				DrawingHelpers.DrawLine(Dis, ActualX, ActualY, NextX, NextY, 0, "", 1)
				ActualX = NextX
				ActualY = NextY
			End If
		Next

	End Sub

End Module
