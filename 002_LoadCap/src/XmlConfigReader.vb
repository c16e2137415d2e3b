' Reads a stratigraphy description from an XML file into a Characteristic record, and finds stored
' records by id. EstraiXML walks the root element's children and matches each trimmed, lowercased
' element name against StringTable entries. Each child of the strata element goes to
' EstraiParametriStrato, which passes its parameters element on to EstraiParametri. Strata,
' Parameters and Values are all filled from index 1, so slot 0 stays an unused default entry.
' FindStratigrafiaCaratteristica searches the module-level Characteristics array, which is filled
' elsewhere and also scanned from index 1.
Option Explicit On
'	Dichiara Stratigrafia Caratteristica
Public Module XmlConfigReader

	''' <summary>
	''' One stratigraphy as EstraiXML returns it. Strata holds one Stratum for each child of the
	''' strata element, in document order, from index 1. EstraiXML never assigns Id, so it stays 0
	''' in the records it returns.
	''' </summary>
	Public Structure Characteristic
		Dim Id As Short
		Dim Title As String
		Dim Description As String
		Dim MinValue As Single
		Dim MaxValue As Single
		Dim [Step] As Single
		Dim Unit As String
		Dim Scale As Single
		Dim IsActive As Boolean
		Dim Category As [Variant]
		Dim Level As Stage
		Dim Code As String
		Dim Strata() As Stratum
	End Structure

	''' <summary>
	''' Parameters is filled from index 1 by EstraiParametri, with one entry for each child of the
	''' parameters element.
	''' </summary>
	Public Structure Stratum
		Dim Name As String
		Dim Label As String
		Dim Thickness As Single
		Dim Parameters() As StratumParameter
		Dim Color As Integer
		Dim Note As String
		Dim Order As Short
		Dim Extra1 As Single
		Dim Extra2 As Single
		Dim Extra3 As Single
		Dim Extra4 As Single
		Dim Extra5 As Single
	End Structure

	''' <summary>
	''' Values holds the listed numbers at indices 1 to n. Each numbered Parameter field has its own
	''' sub-element, so a field whose sub-element is missing stays 0.
	''' </summary>
	Public Structure StratumParameter
		Dim Text1 As String
		Dim Text2 As String
		Dim Text3 As String
		Dim Values() As Single
		Dim Parameter1 As Single
		Dim Parameter2 As Single
		Dim Parameter3 As Single
		Dim Parameter4 As Single
		Dim Parameter5 As Single
		Dim Parameter6 As Single
		Dim Parameter7 As Single
		Dim Parameter8 As Single
		Dim Parameter9 As Single
		Dim Parameter10 As Single
		Dim ElaType As ElaKind
		Dim FlagPrimary As Boolean
		Dim FlagSecondary As Boolean
		Dim OutputType As OutputKind
		Dim ExtraValue1 As Single
		Dim ExtraValue2 As Single
		Dim ExtraValue3 As Single
		Dim ExtraValue4 As Single
		Dim ExtraValue5 As Single
		Dim ExtraValue6 As Single
		Dim ExtraValue7 As Single
		Dim ExtraShort1 As Short
		Dim ExtraShort2 As Short
		Dim ExtraShort3 As Short
	End Structure

	''' <summary>
	''' Must be allocated before FindStratigrafiaCaratteristica runs, because UBound fails on
	''' Nothing.
	''' </summary>
	Public Characteristics() As Characteristic

	Public Enum Stage
		First = 0
		Second = 1
		Third = 2
		Fourth = 3
		Fifth = 4
	End Enum

	Public Enum [Variant]
		Alpha = 0
		Beta = 1
		Gamma = 2
		Delta = 3
		Epsilon = 4
		Zeta = 5
		Eta = 6
	End Enum

	' Lettura dei dati della stratigrafia
	Public Function EstraiXML(ByRef Path_file As String) As Characteristic
		' Any failure while loading, parsing or running the nested readers jumps to errore. There
		' the error text is shown and the function exits, so the caller gets a default
		' Characteristic with Strata left Nothing instead of an exception.
		On Error GoTo errore
		Dim xmldoc As Xml.XmlDocument
		xmldoc = New Xml.XmlDocument
		xmldoc.Load(Path_file)
		Dim xmlelem As Xml.XmlElement
		xmlelem = xmldoc.DocumentElement
		Dim i As Short, j As Short
		Dim xmlnode As Xml.XmlNode
		Dim ElemName As String
		Dim Stratigrafia As Characteristic
		' Allocating slot 0 here means Strata and its first Parameters are never Nothing after a
		' read that succeeds, even when the file has no strata.
		ReDim Stratigrafia.Strata(0)
		ReDim Stratigrafia.Strata(0).Parameters(0)
		For i = 0 To xmlelem.ChildNodes.Count - 1
			' Tag names are lowercased and trimmed before they are compared, so the match ignores
			' case. The InnerText stored in the fields is trimmed.
			ElemName = Trim(xmlelem.ChildNodes.Item(i).InnerText)
			Select Case LCase(Trim(xmlelem.ChildNodes.Item(i).Name))
				Case StringTable.erp(16388)
					Stratigrafia.Title = ElemName
				Case StringTable.erp(19818)
					Stratigrafia.Description = ElemName
				Case StringTable.erp(19821)
					Stratigrafia.MinValue = AppUtilities.ValR(ElemName)
				Case StringTable.erp(19732)
					Stratigrafia.MaxValue = AppUtilities.ValR(ElemName)
				Case StringTable.erp(19714)
					Stratigrafia.Step = AppUtilities.ValR(ElemName)
				Case StringTable.erp(19721)
					Stratigrafia.Unit = ElemName
				Case StringTable.erp(19765)
					' Val returns 0 for text that is not numeric, which maps to Stage.First. CType
					' keeps numbers outside 0 to 4 as they are.
					Stratigrafia.Level = CType(CInt(Val(ElemName)), Stage)
				Case StringTable.erp(19748)
					Stratigrafia.Scale = AppUtilities.ValR(ElemName)
				Case StringTable.erp(19905)
					Stratigrafia.Code = ElemName
				Case StringTable.erp(19915)
					' The text must equal a table entry exactly, case included. When nothing
					' matches, Category keeps its default, Alpha.
					If ElemName = StringTable.erp(19874) Then
						Stratigrafia.Category = [Variant].Alpha
					ElseIf ElemName = StringTable.erp(19158) Then
						Stratigrafia.Category = [Variant].Beta
					ElseIf ElemName = StringTable.erp(19096) Then
						Stratigrafia.Category = [Variant].Gamma
					ElseIf ElemName = StringTable.erp(19087) Then
						Stratigrafia.Category = [Variant].Delta
					ElseIf ElemName = StringTable.erp(19224) Then
						Stratigrafia.Category = [Variant].Epsilon
					ElseIf ElemName = StringTable.erp(19230) Then
						Stratigrafia.Category = [Variant].Zeta
					ElseIf ElemName = StringTable.erp(19212) Then
						Stratigrafia.Category = [Variant].Eta
					End If

				Case StringTable.erp(19958)
					xmlnode = xmlelem.ChildNodes.Item(i)
					For j = 0 To xmlnode.ChildNodes.Count - 1
						' Child j goes into slot j+1, and the array grows one slot at a time while
						' keeping the strata already read.
						ReDim Preserve Stratigrafia.Strata(j + 1)
						EstraiParametriStrato(xmlnode.ChildNodes.Item(j), Stratigrafia.Strata(j + 1))
					Next
			End Select
		Next
		Return Stratigrafia
errore:
		MessageBox.Show(Err.Description, StringTable.erp(19249), MessageBoxButtons.OK, MessageBoxIcon.Warning)
		Exit Function
	End Function

	''' <summary>
	''' Fills the given Stratum in place from the children of one strata node. A field whose element
	''' is absent keeps the value the slot already held, which for a newly grown slot is the
	''' default.
	''' </summary>
	Public Sub EstraiParametriStrato(ByRef xmlnode2 As Xml.XmlNode, ByRef Stratigrafia As Stratum)
		Dim i As Short, ElemName As String
		For i = 0 To xmlnode2.ChildNodes.Count - 1
			ElemName = Trim(xmlnode2.ChildNodes.Item(i).InnerText)
			Select Case LCase(Trim(xmlnode2.ChildNodes.Item(i).Name))
				Case StringTable.erp(19407)
					Stratigrafia.Name = ElemName
				Case StringTable.erp(19432)
					Stratigrafia.Label = ElemName
				Case StringTable.erp(19348)
					Stratigrafia.Thickness = AppUtilities.ValR(ElemName)
				Case StringTable.erp(19330)
					' Any color element sets red, whatever its text.
					Stratigrafia.Color = ColorTranslator.ToOle(Color.Red)
				Case StringTable.erp(19332)
					Stratigrafia.Note = Trim(ElemName)
				Case StringTable.erp(19383)
					Dim xmlnode3 As Xml.XmlNode
					xmlnode3 = xmlnode2.ChildNodes.Item(i)
					' The whole parameters element is passed on, and EstraiParametri treats each
					' of its children as one parameter.
					EstraiParametri(xmlnode3, Stratigrafia)
			End Select
		Next
	End Sub

	''' <summary>
	''' Each child of xmlnode4 becomes Parameters(i+1). For example, three children give an upper
	''' bound of 3, with slots 1 to 3 filled and slot 0 empty.
	''' </summary>
	Public Sub EstraiParametri(ByRef xmlnode4 As Xml.XmlNode, ByRef Stratigrafia As Stratum)
		Dim i As Short, j As Short, t As Short
		Dim xmlnode As Xml.XmlNode, xmlValori As Xml.XmlNode, xmlParametri As Xml.XmlNode
		Dim ElemName As String
		For i = 0 To xmlnode4.ChildNodes.Count - 1
			ReDim Preserve Stratigrafia.Parameters(i + 1)
			xmlnode = xmlnode4.ChildNodes.Item(i)
			For j = 0 To xmlnode.ChildNodes.Count - 1
				ElemName = Trim(xmlnode.ChildNodes(j).InnerText)
				Select Case LCase(Trim(xmlnode.ChildNodes.Item(j).Name))
					Case StringTable.erp(19366)
						Stratigrafia.Parameters(i + 1).Text1 = Trim(xmlnode.ChildNodes(j).InnerText)
					Case StringTable.erp(19369)
						Stratigrafia.Parameters(i + 1).Text2 = Trim(xmlnode.ChildNodes(j).InnerText)
					Case StringTable.erp(18520)
						Stratigrafia.Parameters(i + 1).Text3 = Trim(xmlnode.ChildNodes(j).InnerText)
					Case StringTable.erp(18546)
						Stratigrafia.Parameters(i + 1).ElaType = CType(CInt(AppUtilities.ValR(Trim(xmlnode.ChildNodes(j).InnerText))), ElaKind)

					Case StringTable.erp(30462)
						For t = 0 To xmlnode.ChildNodes(j).Attributes.Count - 1
							If LCase(xmlnode.ChildNodes(j).Attributes(t).Name) = StringTable.erp(30139) Then
								' CBool accepts True/False text or numbers. Any other text raises
								' an error, and when this is called from EstraiXML that error
								' reaches its handler.
								Stratigrafia.Parameters(i + 1).FlagPrimary = CBool(xmlnode.ChildNodes(j).Attributes(t).Value)
							End If
							If LCase(xmlnode.ChildNodes(j).Attributes(t).Name) = StringTable.erp(30123) Then
								Stratigrafia.Parameters(i + 1).FlagSecondary = CBool(xmlnode.ChildNodes(j).Attributes(t).Value)
							End If
						Next

					Case StringTable.erp(30111)
						Stratigrafia.Parameters(i + 1).OutputType = CType(CInt(Val(ElemName)), OutputKind)

					Case StringTable.erp(30084)
						xmlValori = xmlnode.ChildNodes(j)
						' Values is reset to one unused slot and then grown, so values 1 to n
						' follow the order of the child elements. An empty element leaves only
						' slot 0.
						ReDim Stratigrafia.Parameters(i + 1).Values(0)
						For t = 0 To xmlValori.ChildNodes.Count - 1
							ReDim Preserve Stratigrafia.Parameters(i + 1).Values(t + 1)
							Stratigrafia.Parameters(i + 1).Values(t + 1) = AppUtilities.ValR(Trim(xmlValori.ChildNodes(t).InnerText))
						Next

					Case StringTable.erp(30131)
						xmlParametri = xmlnode.ChildNodes(j)
						For t = 0 To xmlParametri.ChildNodes.Count - 1
							' Each recognised child name sets one numbered field, and names not in
							' the table are ignored.
							Select Case LCase(Trim(xmlParametri.ChildNodes(t).Name))
								Case StringTable.erp(29266)
									Stratigrafia.Parameters(i + 1).Parameter1 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29274)
									Stratigrafia.Parameters(i + 1).Parameter2 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29250)
									Stratigrafia.Parameters(i + 1).Parameter3 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29262)
									Stratigrafia.Parameters(i + 1).Parameter4 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29206)
									Stratigrafia.Parameters(i + 1).Parameter5 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29390)
									Stratigrafia.Parameters(i + 1).Parameter7 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29413)
									Stratigrafia.Parameters(i + 1).Parameter8 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29330)
									Stratigrafia.Parameters(i + 1).Parameter9 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29531)
									Stratigrafia.Parameters(i + 1).Parameter10 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))

								Case StringTable.erp(29535)
									Stratigrafia.Parameters(i + 1).Parameter6 = AppUtilities.ValR(Trim(xmlParametri.ChildNodes(t).InnerText))
							End Select
						Next
				End Select
			Next
		Next
	End Sub

	Public Enum ElaKind
		Zero = 0
		One = 1
		Two = 2
		Three = 3
	End Enum

	Public Enum OutputKind
		Primary = 0
		Secondary = 1
	End Enum

	Public Function GetElaName(ByRef [Type] As ElaKind) As String
		' Returns an empty string for any value outside the four cases.
		GetElaName = ""
		Select Case [Type]
			Case ElaKind.Zero
				GetElaName = StringTable.erp(29633)
			Case ElaKind.One
				GetElaName = StringTable.erp(28720)
			Case ElaKind.Two
				GetElaName = StringTable.erp(28717)
			Case ElaKind.Three
				GetElaName = StringTable.erp(28869)
		End Select
	End Function

	Public Function GetOutputName(ByRef [Type] As OutputKind) As String
		' Returns an empty string for any value other than Primary or Secondary.
		GetOutputName = ""
		Select Case [Type]
			Case OutputKind.Primary
				GetOutputName = StringTable.erp(28920)
			Case OutputKind.Secondary
				GetOutputName = StringTable.erp(28825)
		End Select
	End Function

	''' <summary>
	''' Finds the first Characteristics entry from index 1 whose Id equals CodSTR, copies its Strata
	''' into StratRC including slot 0, and returns True. When nothing matches, StratRC is left
	''' untouched and False is returned.
	''' </summary>
	Public Function FindStratigrafiaCaratteristica(ByVal CodSTR As Short, ByRef StratRC() As Stratum) As Boolean
		Dim t As Short
		FindStratigrafiaCaratteristica = False
		For t = 1 To UBound(Characteristics)
			If Characteristics(t).Id = CodSTR Then
				' Resizing StratRC to the source's upper bound makes both lengths equal, so the
				' full copy fits.
				ReDim Preserve StratRC(Characteristics(t).Strata.GetUpperBound(0))
				' The Stratum structures themselves are copied, but each copy's Parameters array
				' is the same array object as in the source. Changing an element of
				' StratRC(k).Parameters therefore also changes the stored characteristic.
				Array.Copy(DirectCast(Characteristics(t).Strata, System.Array), DirectCast(StratRC, System.Array), Characteristics(t).Strata.Length)
				FindStratigrafiaCaratteristica = True
				Exit Function
			End If
		Next

	End Function

End Module
