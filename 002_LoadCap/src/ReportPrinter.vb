''' <summary>
''' Builds the printed calculation report into a TX Text Control document, one section after
''' another. Stampa_Relazione drives it: it loads the colour, style and theory options into the
''' module fields, clears the control, then calls the section printers in a fixed order and finishes
''' with header, footer, an optional index and CaricaTV. Each section joins LookupTranslation and
''' StringTable.erp text with values divided by the UnitConversions(UserUnit) factors. It writes
''' lines through StampaF or 1-based string tables through TxInserisciTabella. Stampa_CaricoLimite
''' hands each stratum to Stampa_Qlimite_Autore through the shared
''' FoundationAnalysis.CurrentStratum.
''' </summary>
Module ReportPrinter
    ''' <summary>
    ''' Stampa_Relazione passes this control, not its own tx argument, to Stampa_Teoria, to the
    ''' seismic coefficient printer and to the oedometric, time-settlement and liquefaction
    ''' printers. The other sections write to the tx argument they receive.
    ''' </summary>
    Public ReportControl As TXTextControl.TextControl
    ''' <summary>
    ''' Fill colour handed to every TxInserisciTabella call in this module and to the seismic
    ''' coefficient table. Stampa_Relazione sets it, using white's ARGB value when the option read
    ''' throws or yields 0. A section printer called without Stampa_Relazione running first sees
    ''' whatever value the field last held, which is 0 until it is first set.
    ''' </summary>
    Private tableColor As Integer
    ''' <summary>
    ''' Set by Stampa_Relazione, with 0 turned into white. It is passed as the altColor argument of
    ''' the stratigraphy, oedometric, time-settlement and liquefaction printers.
    ''' </summary>
    Private headerColor As Integer
    ''' <summary>
    ''' Read from the layout options, with 1 used when the read throws. Only the seismic coefficient
    ''' table receives it.
    ''' </summary>
    Private tableStyle As Short
    ''' <summary>
    ''' Layout option read in Stampa_Relazione. Only the value 1 makes the theory document load
    ''' before anything else is printed.
    ''' </summary>
    Private theoryMode As Short

    ''' <summary>
    ''' Formats the value with the format string erp(30286) and puts erp(30239) in front of it. The
    ''' parameter is untyped, so anything Format$ accepts can be passed. Callers divide by a unit
    ''' factor before the call whenever a converted value is wanted, because no conversion happens
    ''' here.
    ''' </summary>
    Private Function Trasf(ByVal value) As String
        Dim result As String
        Dim formatted As String

        formatted = Format$(value, StringTable.erp(30286))
        result = StringTable.erp(30239) & formatted

        Trasf = result
    End Function

    ''' <summary>
    ''' Formats the value with erp(30237) and adds no prefix, which is why it fills table cells and
    ''' values that already follow their own separator.
    ''' </summary>
    Private Function TrasfNm(ByVal value) As String
        Dim result As String

        result = Format$(value, StringTable.erp(30237))
        TrasfNm = result
    End Function
    ''' <summary>
    ''' Returns erp(30218), the value formatted with erp(30216) and, when unit is non-empty,
    ''' erp(30218) again followed by the unit. With an empty unit the result ends right after the
    ''' number. The function has no As clause, so it returns Object, which callers concatenate into
    ''' strings.
    ''' </summary>
    Public Function Formatta(ByRef value As Object, Optional ByRef unit As String = "")
        Dim result
        Dim suffix As String = ""
        If Len(unit) > 0 Then
            suffix = StringTable.erp(30218) & unit
        End If
        result = StringTable.erp(30218) & Format$(value, StringTable.erp(30216)) & suffix
        Formatta = result
    End Function
    ''' <summary>
    ''' Only value and formatMode shape the result. A formatMode of 1 passes the value through
    ''' Format$ with erp(30260); any other mode keeps it as given. Either way erp(30240) is put in
    ''' front.
    ''' </summary>
    Public Function TrasfXX(ByRef label As Object, ByVal value As Object, ByRef index As Short, ByRef factor As Single, ByRef formatMode As Byte) As String

        Dim result As String
        Dim shown

        If formatMode = 1 Then
            shown = Format$(value, StringTable.erp(30260))
        Else
            shown = value
        End If
        result = StringTable.erp(30240) & shown

        TrasfXX = result
    End Function
    ''' <summary>
    ''' Looks for a theory document in the application folder and loads it into
    ''' ReportHelpers.ReportPrinter. The file name is built from the file stored in the registry
    ''' setting and the current UI language. When no such file exists, nothing is loaded and the
    ''' report simply has no theory part.
    ''' </summary>
    Public Sub Stampa_Teoria(ByRef tx As TXTextControl.TextControl)
        ' Any failure, such as an unreadable setting or a bad path, moves on to the next statement
        ' instead of stopping the report.
        On Error Resume Next
        Dim docPath, baseName, settingPath, language As String
        settingPath = GetSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(30246), StringTable.erp(30253), "")
        language = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage
        ' Only the bare file name of the stored path is kept, so the folder and extension in the
        ' setting play no part in the document name.
        baseName = System.IO.Path.GetFileNameWithoutExtension(settingPath)
        docPath = My.Application.Info.DirectoryPath & StringTable.erp(30416) & baseName & StringTable.erp(30431) & language & StringTable.erp(30429)
        Dim altPath = ""
        ' For one language only, a name ending in erp(30405) is also tried and takes precedence
        ' when that file exists. Otherwise the name ending in erp(30429) stays in docPath.
        If language = StringTable.erp(30400) Then
            altPath = My.Application.Info.DirectoryPath & StringTable.erp(30416) & baseName & StringTable.erp(30431) & language & StringTable.erp(30405)
            If System.IO.File.Exists(altPath) Then
                docPath = altPath
            End If
        End If
        ' The existence check keeps LoadDoc from being called with a path that is not there.
        If System.IO.File.Exists(docPath) Then
            ReportHelpers.ReportPrinter.LoadDoc(docPath)
        End If
    End Sub
    ''' <summary>
    ''' Prints the Burland settlement summary only when AppliedStress is positive. Otherwise nothing
    ''' at all is written, not even the leading blank line.
    ''' </summary>
    Public Sub Stampa_CedimentiBurland(ByVal tx As TXTextControl.TextControl)

        Dim text As String
        Dim lines(10) As String
        Dim index As Short
        If FoundationAnalysis.State.BurlandResults.AppliedStress > 0 Then
            StampaF(tx, vbNewLine, False, False, 0, 0)
            ' One substring of translation 293 is replaced before the text is uppercased, and a
            ' newline is appended so the heading stands on its own line.
            text = UCase(Replace(LookupTranslation(293, ""), StringTable.erp(30437), StringTable.erp(30365))) & vbNewLine
            StampaF(tx, text, False, False, 0, 0)
            StampaF(tx, StringTable.erp(30343), False, False, 0, 0)
            ' Footing.Thickness is shown after division by PressureFactor with the pressure unit
            ' through Formatta. The time value on the next line goes through Trasf with no unit
            ' conversion.
            StampaF(tx, LookupTranslation(762, StringTable.erp(30538)) & Formatta(ProjectState.Foundation.Footing.Thickness / UnitConversions(UserUnit).PressureFactor, UnitConversions(UserUnit).PressureUnit) & StringTable.erp(30585), False, False, 0, 0)
            StampaF(tx, LookupTranslation(330, StringTable.erp(30607)) & StringTable.erp(29826) & Trasf(FoundationAnalysis.Project.SettlementTime) & StringTable.erp(30585), False, False, 0, 0)
            ' Entries 1 to 6 join the raw result values into the text without Format$, so they
            ' print with the default string conversion of their type. Only entry 7 is converted,
            ' by Factor8, and labelled with Label8.
            lines(1) = LookupTranslation(829, "") & StringTable.erp(29256) & FoundationAnalysis.State.BurlandResults.MeanValue & StringTable.erp(30585)
            lines(2) = LookupTranslation(830, "") & StringTable.erp(29256) & FoundationAnalysis.State.BurlandResults.ReductionFactor & StringTable.erp(30585)
            lines(3) = LookupTranslation(833, "") & StringTable.erp(29256) & FoundationAnalysis.State.BurlandResults.DepthFactor & StringTable.erp(30585)
            lines(4) = LookupTranslation(834, "") & StringTable.erp(29256) & FoundationAnalysis.State.BurlandResults.ShapeFactor & StringTable.erp(30585)
            lines(5) = LookupTranslation(835, "") & StringTable.erp(29256) & FoundationAnalysis.State.BurlandResults.CorrectionFactor & StringTable.erp(30585)
            lines(6) = LookupTranslation(836, "") & StringTable.erp(29256) & FoundationAnalysis.State.BurlandResults.SettlementTotal & StringTable.erp(30585)
            lines(7) = LookupTranslation(837, "") & StringTable.erp(29256) & FoundationAnalysis.State.BurlandResults.AppliedStress / UnitConversions(UserUnit).Factor8 & StringTable.erp(29256) & UnitConversions(UserUnit).Label8 & StringTable.erp(30585)
            For index = 1 To UBound(lines)
                StampaF(tx, lines(index), False, False, 0, 0)
            Next
            StampaF(tx, StringTable.erp(30343), False, False, 0, 0)
            StampaF(tx, StringTable.erp(30585), False, False, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Prints the layer table used when GroundType is 1. It has a header row of twelve columns,
    ''' with units bracketed by Bracket, and one data row per layer of SoilData.
    ''' </summary>
    Public Sub Stampa_StratigrafiaS(ByRef tx As TXTextControl.TextControl, ByRef backColor As Integer, ByRef altColor As Integer)
        Dim layer, row As Short
        StampaF(tx, StringTable.erp(29301), False, False, 0, 0)
        ' Rows and columns are 1-based. Row 1 holds the headers and layer n goes to row n + 1, so
        ' LayerCount = 3 gives tab(4, 12) with data in rows 2 to 4, while row 0 and column 0 stay
        ' empty. With LayerCount 0 only the header row is filled.
        Dim tab(FoundationAnalysis.LayerCount + 1, 12) As String
        tab(1, 1) = LookupTranslation(490, StringTable.erp(29286)) & StringTable.erp(29301) & Bracket(UnitConversions(UserUnit).LengthUnit, StringTable.erp(29188))
        tab(1, 2) = LookupTranslation(491, StringTable.erp(29197)) & StringTable.erp(29301) & Bracket(UnitConversions(UserUnit).UnitWeightUnit, StringTable.erp(29188))
        tab(1, 3) = LookupTranslation(492, StringTable.erp(29225)) & StringTable.erp(29301) & Bracket(UnitConversions(UserUnit).UnitWeightUnit, StringTable.erp(29188))
        ' Chr(176) is the degree sign, used as the unit of the friction angle column.
        tab(1, 4) = LookupTranslation(493, StringTable.erp(32670)) & StringTable.erp(29301) & Bracket(Chr(176), StringTable.erp(29188))
        tab(1, 5) = LookupTranslation(560, StringTable.erp(32703)) & StringTable.erp(29301) & Bracket(UnitConversions(UserUnit).PressureUnit, StringTable.erp(29188))
        tab(1, 6) = LookupTranslation(868, StringTable.erp(31871)) & StringTable.erp(29301) & Bracket(UnitConversions(UserUnit).PressureUnit, StringTable.erp(29188))
        tab(1, 7) = LookupTranslation(495, StringTable.erp(31770)) & StringTable.erp(29301) & Bracket(UnitConversions(UserUnit).PressureUnit, StringTable.erp(29188))
        tab(1, 8) = LookupTranslation(496, StringTable.erp(31758)) & StringTable.erp(29301) & Bracket(UnitConversions(UserUnit).PressureUnit, StringTable.erp(29188))
        tab(1, 9) = LookupTranslation(497, StringTable.erp(31783))
        ' Translations 343 and 344 lose their last 11 and 3 characters. Left raises an
        ' ArgumentException when given a negative length, so these translations must be at least
        ' that long.
        tab(1, 10) = Left(LookupTranslation(343, ""), Len(LookupTranslation(343, "")) - 11) & StringTable.erp(29301) & Bracket(StringTable.erp(31955), StringTable.erp(29188))
        tab(1, 11) = Left(LookupTranslation(344, ""), Len(LookupTranslation(344, "")) - 3)
        tab(1, 12) = LookupTranslation(556, StringTable.erp(32255))

        For layer = 1 To FoundationAnalysis.LayerCount
            row = layer + 1
            ' Each value is divided by the factor that matches its header's unit, so headers and
            ' cells follow the same UserUnit. Friction angle, Poisson ratio and the consolidation
            ' and creep coefficients go in unconverted.
            tab(row, 1) = TrasfNm(SoilData.Layer(layer).Thickness / UnitConversions(UserUnit).LengthFactor)
            ' Unit weights and moduli use Format$ with erp(30829), while the other numbers use
            ' TrasfNm, so the two groups can show different precision.
            tab(row, 2) = Format$(SoilData.Layer(layer).UnitWeight / UnitConversions(UserUnit).UnitWeightFactor, StringTable.erp(30829))
            tab(row, 3) = Format$(SoilData.Layer(layer).SaturatedUnitWeight / UnitConversions(UserUnit).UnitWeightFactor, StringTable.erp(30829))
            tab(row, 4) = TrasfNm(SoilData.Layer(layer).FrictionAngle)
            tab(row, 5) = TrasfNm(SoilData.Layer(layer).Cohesion / UnitConversions(UserUnit).PressureFactor)
            tab(row, 6) = TrasfNm(SoilData.Layer(layer).UndrainedCohesion / UnitConversions(UserUnit).PressureFactor)
            tab(row, 7) = Format$(SoilData.Layer(layer).ElasticModulus / UnitConversions(UserUnit).PressureFactor, StringTable.erp(30829))
            tab(row, 8) = Format$(SoilData.Layer(layer).OedometricModulus / UnitConversions(UserUnit).PressureFactor, StringTable.erp(30829))
            tab(row, 9) = TrasfNm(SoilData.Layer(layer).PoissonRatio)
            tab(row, 10) = Format$(SoilData.Layer(layer).ConsolidationCoefficient, StringTable.erp(30732))
            tab(row, 11) = TrasfNm(SoilData.Layer(layer).CreepCoefficient)
            tab(row, 12) = SoilData.Layer(layer).FormationName
        Next
        TxInserisciTabella(tx, tab, tableColor, -1, 0, False)

    End Sub
    ''' <summary>
    ''' Layer table for GroundType 2. It has ten columns whose headers come only from
    ''' StringTable.erp, and it shows an adhesion factor instead of the undrained cohesion,
    ''' oedometric modulus and coefficient columns of Stampa_StratigrafiaS.
    ''' </summary>
    Public Sub Stampa_StratigrafiaR(ByRef tx As TXTextControl.TextControl, ByRef backColor As Integer, ByRef altColor As Integer)
        Dim layer, row As Short
        ' Same layout as the other stratigraphy table: the header is in row 1 and layer n is in
        ' row n + 1.
        Dim tab(FoundationAnalysis.LayerCount + 1, 10) As String
        tab(1, 1) = StringTable.erp(30765) & Bracket(UnitConversions(UserUnit).LengthUnit, StringTable.erp(26077))
        tab(1, 2) = StringTable.erp(26082) & Bracket(UnitConversions(UserUnit).UnitWeightUnit, StringTable.erp(26077))
        tab(1, 3) = StringTable.erp(26005) & Bracket(UnitConversions(UserUnit).UnitWeightUnit, StringTable.erp(26077))
        tab(1, 4) = StringTable.erp(25420) & Bracket(Chr(176), StringTable.erp(26077))
        tab(1, 5) = StringTable.erp(25360) & Bracket(UnitConversions(UserUnit).PressureUnit, StringTable.erp(26077))
        tab(1, 6) = StringTable.erp(25373) & Bracket(UnitConversions(UserUnit).PressureUnit, StringTable.erp(26077))
        tab(1, 7) = StringTable.erp(25353) & Bracket(StringTable.erp(25399), StringTable.erp(26077))
        tab(1, 8) = StringTable.erp(25059)
        tab(1, 9) = StringTable.erp(25067)
        tab(1, 10) = StringTable.erp(25070)
        For layer = 1 To FoundationAnalysis.LayerCount
            row = layer + 1
            tab(row, 1) = TrasfNm(SoilData.Layer(layer).Thickness / UnitConversions(UserUnit).LengthFactor)
            tab(row, 2) = TrasfNm(SoilData.Layer(layer).UnitWeight / UnitConversions(UserUnit).UnitWeightFactor)
            tab(row, 3) = TrasfNm(SoilData.Layer(layer).SaturatedUnitWeight / UnitConversions(UserUnit).UnitWeightFactor)
            tab(row, 4) = TrasfNm(SoilData.Layer(layer).FrictionAngle)
            tab(row, 5) = TrasfNm(SoilData.Layer(layer).Cohesion / UnitConversions(UserUnit).PressureFactor)
            tab(row, 6) = TrasfNm(SoilData.Layer(layer).ElasticModulus / UnitConversions(UserUnit).PressureFactor)
            ' AdhesionFactor and PoissonRatio are dimensionless and go through TrasfNm without a
            ' unit factor.
            tab(row, 7) = TrasfNm(SoilData.Layer(layer).AdhesionFactor)
            tab(row, 8) = TrasfNm(SoilData.Layer(layer).PoissonRatio)
            tab(row, 10) = SoilData.Layer(layer).FormationName
        Next
        TxInserisciTabella(tx, tab, tableColor, -1, 0, False)
    End Sub
    ''' <summary>
    ''' Prints two tables over ProjectState.Layers, one row per load combination. The first holds
    ''' the load values in UserUnit, the second the combination type and its coefficients. Each
    ''' table gets its own heading and bookmark.
    ''' </summary>
    Public Sub Stampa_Input_Combinazioni(ByVal tx As TXTextControl.TextControl)
        Dim title As String
        title = LookupTranslation(925, StringTable.erp(28242)) & StringTable.erp(28259)
        StampaF(tx, title, False, False, 0, 0)
        ' The bookmark name is translation 925, with the title already built as the fallback text.
        InsertBookMark(tx, LookupTranslation(925, title), 0)
        StampaF(tx, StringTable.erp(28265), False, False, 0, 0)

        Dim index, row As Short
        ' UBound(ProjectState.Layers) gives that many data rows plus the header row. Entry 0 of
        ' Layers is never printed, because both loops start at 1.
        Dim tab(UBound(ProjectState.Layers) + 1, 9) As String
        tab(1, 1) = StringTable.erp(28270)
        tab(1, 2) = LookupTranslation(944, StringTable.erp(28180))
        tab(1, 3) = LookupTranslation(762, StringTable.erp(28170)) & StringTable.erp(28265) & Bracket(UnitConversions(UserUnit).PressureUnit, StringTable.erp(28196))
        tab(1, 4) = StringTable.erp(27850) & Bracket(UnitConversions(UserUnit).ForceUnit, StringTable.erp(28196))
        tab(1, 5) = StringTable.erp(27854) & Bracket(UnitConversions(UserUnit).ForceUnit & Chr(183) & UnitConversions(UserUnit).LengthUnit, StringTable.erp(28196))
        tab(1, 6) = StringTable.erp(27889) & Bracket(UnitConversions(UserUnit).ForceUnit & Chr(183) & UnitConversions(UserUnit).LengthUnit, StringTable.erp(28196))
        tab(1, 7) = StringTable.erp(27878) & Bracket(UnitConversions(UserUnit).ForceUnit, StringTable.erp(28196))
        tab(1, 8) = StringTable.erp(27881) & Bracket(UnitConversions(UserUnit).ForceUnit, StringTable.erp(28196))
        tab(1, 9) = LookupTranslation(924, StringTable.erp(28159))
        Dim factor As Single
        If UserUnit = ProjectState.UnitUserE.S_IMPERIALE Then
            ' In imperial units the two moment columns divide by a fixed 0.001356 instead of ForceFactor.
            ' With cyg = 1 the cell shows 1 / 0.001356 ≈ 737.46, while the force columns still
            ' divide by ForceFactor.
            factor = 0.001356
        Else
            factor = UnitConversions(UserUnit).ForceFactor
        End If
        ' Column 1 holds the combination's position in Layers, so the printed numbers match those
        ' indexes.
        For index = 1 To UBound(ProjectState.Layers)
            row = index + 1
            tab(row, 1) = index
            tab(row, 2) = ProjectState.Layers(index).Caption
            ' Ratio is converted as a pressure, while Length, OffsetValue and Slope are converted
            ' as forces, in line with the header units set above. All share the format erp(28134).
            tab(row, 3) = Format$(ProjectState.Layers(index).Parameters.Ratio / UnitConversions(UserUnit).PressureFactor, StringTable.erp(28134))
            tab(row, 4) = Format$(ProjectState.Layers(index).Parameters.Length / UnitConversions(UserUnit).ForceFactor, StringTable.erp(28134))
            tab(row, 5) = Format$(ProjectState.Layers(index).Parameters.EccX / factor, StringTable.erp(28134))
            tab(row, 6) = Format$(ProjectState.Layers(index).Parameters.EccY / factor, StringTable.erp(28134))
            tab(row, 7) = Format$(ProjectState.Layers(index).Parameters.OffsetValue / UnitConversions(UserUnit).ForceFactor, StringTable.erp(28134))
            tab(row, 8) = Format$(ProjectState.Layers(index).Parameters.Slope / UnitConversions(UserUnit).ForceFactor, StringTable.erp(28134))
            ' Kh chooses between translations 918 and 919. Any value other than 0 or 1 shows
            ' erp(26761).
            If ProjectState.Layers(index).Parameters.Kh = 0 Then
                tab(row, 9) = LookupTranslation(918, StringTable.erp(28053))
            ElseIf ProjectState.Layers(index).Parameters.Kh = 1 Then
                tab(row, 9) = LookupTranslation(919, StringTable.erp(28060))
            Else
                tab(row, 9) = StringTable.erp(26761)
            End If
        Next
        TxInserisciTabella(tx, tab, tableColor, -1, 0, False)
        StampaF(tx, StringTable.erp(28265), False, False, 0, 0)
        title = LookupTranslation(926, StringTable.erp(26766)) & StringTable.erp(26992)
        StampaF(tx, title, False, False, 0, 0)
        InsertBookMark(tx, title, 0)
        StampaF(tx, StringTable.erp(28265), False, False, 0, 0)

        ' ReDim without Preserve discards the first table's contents. That table has already been
        ' inserted, so the array is reused for the second one with the same shape.
        ReDim tab(UBound(ProjectState.Layers) + 1, 9)
        tab(1, 1) = StringTable.erp(26909)
        tab(1, 2) = LookupTranslation(950, StringTable.erp(26882))
        tab(1, 3) = LookupTranslation(866, StringTable.erp(37987))
        tab(1, 4) = LookupTranslation(867, StringTable.erp(37898))
        tab(1, 5) = LookupTranslation(868, StringTable.erp(38097))
        tab(1, 6) = LookupTranslation(920, StringTable.erp(38134))
        tab(1, 7) = LookupTranslation(921, StringTable.erp(38018))
        tab(1, 8) = LookupTranslation(922, StringTable.erp(38056))
        tab(1, 9) = LookupTranslation(923, StringTable.erp(38266))
        For index = 1 To UBound(ProjectState.Layers)
            row = index + 1
            tab(row, 1) = index
            ' Cs values 1 and 2 map to translations 509 and 510. Other values print erp(26761), as
            ' in the Kh column above.
            If ProjectState.Layers(index).Geometry.Cs = 1 Then
                tab(row, 2) = LookupTranslation(509, StringTable.erp(38148))
            ElseIf ProjectState.Layers(index).Geometry.Cs = 2 Then
                tab(row, 2) = LookupTranslation(510, StringTable.erp(38295))
            Else
                tab(row, 2) = StringTable.erp(26761)
            End If
            ' The coefficients are written as stored, with no unit conversion and no Format$.
            tab(row, 3) = ProjectState.Layers(index).Geometry.PesoProprioStrutturale
            tab(row, 4) = ProjectState.Layers(index).Geometry.Sisma
            tab(row, 5) = ProjectState.Layers(index).Geometry.PermanentiStrutturali
            tab(row, 6) = ProjectState.Layers(index).Geometry.PermanentiNonStrutturali_G2
            tab(row, 7) = ProjectState.Layers(index).Geometry.Accidentale
            ' Only the first element of PsiMax and PsiMin is printed.
            tab(row, 8) = ProjectState.Layers(index).Geometry.PsiMax(1)
            tab(row, 9) = ProjectState.Layers(index).Geometry.PsiMin(1)
        Next
        TxInserisciTabella(tx, tab, tableColor, -1, 0, False)
    End Sub

    ''' <summary>
    ''' Prints the bearing-capacity section. It starts with a summary of the governing result of
    ''' load case 0. Then, for every further load case, it prints the case heading, one block per
    ''' stratum through Stampa_Qlimite_Autore, and the sliding check.
    ''' </summary>
    Public Sub Stampa_CaricoLimite(ByVal tx As TXTextControl.TextControl)
        Dim criterion As String = ""
        ' With Resume Next, an error inside a called printer such as Stampa_Qlimite_Autore
        ' abandons the rest of that call. Execution carries on with the next statement here, so
        ' one stratum that fails does not end the section.
        On Error Resume Next
        Dim caseIndex, layerIndex As Short
        Dim text, caseName As String
        ' criterion stays empty unless GroundType is 1 and DrainageType is 1 or 2. It is appended to every method
        ' heading either way.
        If FoundationAnalysis.Project.GroundType = 1 Then
            If FoundationAnalysis.Project.DrainageType = 1 Then
                criterion = StringTable.erp(37401) & LookupTranslation(486, "") & StringTable.erp(37405)
            ElseIf FoundationAnalysis.Project.DrainageType = 2 Then
                criterion = StringTable.erp(37401) & LookupTranslation(487, "") & StringTable.erp(37405)
            End If
        End If
        StampaF(tx, StringTable.erp(37391), False, False, 0, 0)
        ' Entry 0 of LoadCases feeds only this summary header, and the per-case loop below starts
        ' at 1. GoverningStratum selects which entry of bzz the summary reports.
        text = LookupTranslation(952, StringTable.erp(37388)) & FoundationAnalysis.LoadCases(0).CaseLabel & StringTable.erp(37391)
        text = text & LookupTranslation(945, StringTable.erp(37595)) & StringTable.erp(37348) & FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).Description & StringTable.erp(37391)
        text &= StringTable.erp(37391)
        ' LimitPressure and AdmissibleLoad are divided by PressureFactor, passed through Trasf and
        ' labelled with the pressure unit.
        text = text & LookupTranslation(453, StringTable.erp(37353)) & StringTable.erp(37250) & Trasf(FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.LimitPressure / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(37305) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(37391)
        text = text & LookupTranslation(955, StringTable.erp(37311)) & StringTable.erp(40218) & Trasf(FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.AdmissibleLoad / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(37305) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(37391)
        ' The settlement line is added only for a non-zero SettlementMax. It is also divided by
        ' PressureFactor and labelled with the pressure unit.
        If FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.SettlementMax <> 0 Then
            text = text & LookupTranslation(635, StringTable.erp(39667)) & StringTable.erp(34091) & Trasf(FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.SettlementMax / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(37305) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(37391)
        End If
        If Len(FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.SafetyFactor) <> 0 Then
            text = text & LookupTranslation(947, StringTable.erp(34093)) & StringTable.erp(33313) & FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.SafetyFactor & StringTable.erp(37391)
        End If
        StampaF(tx, text, False, False, 0, 0)
        ' A verification text is printed only when it has more than three characters after
        ' trimming, so shorter texts are dropped.
        If Len(Trim(FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.VerificationText)) > 3 Then
            text = LookupTranslation(948, StringTable.erp(33426)) & StringTable.erp(33419) & FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.VerificationText
            StampaF(tx, text & StringTable.erp(37391), False, False, 0, 0)
        End If
        StampaF(tx, StringTable.erp(37391), False, False, 0, 0)
        InsertBookMark(tx, LookupTranslation(946, StringTable.erp(33447)), 0)
        ' The byw block appears only for a non-zero value. That value is converted by Factor4 and
        ' labelled with Label4.
        If FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.byw <> 0 Then
            text = LookupTranslation(151, StringTable.erp(33653)) & StringTable.erp(37391)
            text = text & StringTable.erp(33543) & Trasf(FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.byw / UnitConversions(UserUnit).Factor4) & StringTable.erp(37305) & UnitConversions(UserUnit).Label4 & StringTable.erp(37391)
            StampaF(tx, text, False, False, 0, 0)
        End If
        StampaF(tx, StringTable.erp(37391), False, False, 0, 0)

        ' Cases start at 1, so when UBound(LoadCases) is 0 only the summary above is printed.
        For caseIndex = 1 To UBound(FoundationAnalysis.LoadCases)
            text = FoundationAnalysis.LoadCases(caseIndex).CaseLabel
            StampaF(tx, text & StringTable.erp(37391), True, True, 0, 0)
            StampaF(tx, StringTable.erp(37391), False, False, 0, 0)
            ' Each case bookmark joins translation 946, erp(33757) and the case label, so the
            ' bookmarks differ only by the labels of the cases.
            InsertBookMark(tx, LookupTranslation(946, StringTable.erp(33447)) & StringTable.erp(33757) & FoundationAnalysis.LoadCases(caseIndex).CaseLabel, 0)
            For layerIndex = 1 To UBound(FoundationAnalysis.LoadCases(caseIndex).Strata)
                ' Stampa_Qlimite_Autore reads its entry from the shared FoundationAnalysis.CurrentStratum,
                ' not from a parameter, so the field must be set before each call. After the loop
                ' it still holds the last entry of the last load case.
                FoundationAnalysis.CurrentStratum = FoundationAnalysis.LoadCases(caseIndex).Strata(layerIndex)
                caseName = FoundationAnalysis.LoadCases(caseIndex).CaseLabel
                Stampa_Qlimite_Autore(tx, criterion, caseName)
            Next
            ' The sliding check is printed once per case, after all of that case's strata.
            Stampa_VerificaScorrimento(tx, caseIndex)
        Next
    End Sub
    ''' <summary>
    ''' Prints one table per settlement strip. Each table has ten points, and each point pairs a
    ''' converted Xs value, a step value of point × 10 and a Ys value. Strips whose ten Xs values
    ''' are all zero are left out.
    ''' </summary>
    Public Sub Stampa_CedimentiDecorsoTempo(ByRef tx As TXTextControl.TextControl, ByRef backColor As Integer, ByRef altColor As Integer)

        ' Errors are passed over statement by statement, so a failing access moves on instead of
        ' ending the report.
        On Error Resume Next
        Dim index, count, point As Short
        Dim found
        Dim text As String
        count = UBound(ProjectState.Foundation.LayerSettlements)
        ' With no strips in LayerSettlements, this section prints nothing.
        If count = 0 Then Exit Sub
        Dim tab(0, 0) As String
        For index = 1 To count
            found = False
            ' found turns True as soon as any of Xs(1) to Xs(10) is non-zero. The loop still
            ' checks all ten.
            For point = 1 To 10
                If ProjectState.Foundation.LayerSettlements(index).LoadStrip.Xs(point) Then found = True
            Next
            If found = True Then
                With ProjectState.Foundation.LayerSettlements(index).LoadStrip
                    StampaF(tx, StringTable.erp(33686), False, False, 0, 0)
                    ' The heading keeps the strip's own index, so when strip 2 of 3 is left out
                    ' the printed headings read 1 and 3.
                    text = LookupTranslation(328, StringTable.erp(33668)) & index & StringTable.erp(32847) & Format$(.StripWidth / UnitConversions(UserUnit).SettlementFactor, StringTable.erp(32888)) & StringTable.erp(32875) & UnitConversions(UserUnit).SettlementUnit & StringTable.erp(33686)
                    StampaF(tx, text, False, False, 0, 0)
                    ' The table is reallocated for every printed strip: row 1 holds the headers,
                    ' rows 2 to 11 hold points 1 to 10, and there are three columns.
                    ReDim tab(11, 3)
                    tab(1, 1) = LookupTranslation(329, StringTable.erp(32873)) & StringTable.erp(32791) & UnitConversions(UserUnit).SettlementUnit & StringTable.erp(32795)
                    tab(1, 2) = StringTable.erp(32793)
                    tab(1, 3) = LookupTranslation(330, StringTable.erp(32771)) & StringTable.erp(33686) & LookupTranslation(331, StringTable.erp(32773))
                    For point = 1 To 10
                        tab(point + 1, 1) = Format$(.Xs(point) / UnitConversions(UserUnit).SettlementFactor, StringTable.erp(32888))
                        ' The middle column is point × 10, so point 3 goes to row 4 and shows 30,
                        ' and point 10 shows 100.
                        tab(point + 1, 2) = point * 10
                        ' Ys is formatted with no unit factor, while Xs above is divided by
                        ' SettlementFactor.
                        tab(point + 1, 3) = Format$(.Ys(point), StringTable.erp(32888))
                    Next

                End With
                TxInserisciTabella(tx, tab, tableColor, -1, 0, False)
            End If
        Next index

    End Sub
    ''' <summary>
    ''' Prints the elastic settlement section only when Footing.Depth is positive or Eccentricity is
    ''' non-zero; otherwise not even the bookmark appears. Errors are passed over line by line, so a
    ''' failing value only loses its own line.
    ''' </summary>
    Public Sub Stampa_CedimentiElastici(ByVal tx As TXTextControl.TextControl)
        On Error Resume Next
        Dim text As String
        With ProjectState.Foundation.Footing
            If (.Depth > 0) Or (.Eccentricity <> 0) Then
                StampaF(tx, StringTable.erp(32782), False, False, 0, 0)
                text = LookupTranslation(145, StringTable.erp(32979))
                InsertBookMark(tx, text, 0)
                StampaF(tx, text & StringTable.erp(32782), True, False, 0, 0)
                StampaF(tx, StringTable.erp(32960), False, False, 0, 0)
                ' Length and Width are converted as pressures and Safety and Shear as lengths,
                ' each through Formatta with its unit. Stress goes through Trasf unconverted.
                StampaF(tx, LookupTranslation(762, StringTable.erp(32896)) & Formatta(.Length / UnitConversions(UserUnit).PressureFactor, UnitConversions(UserUnit).PressureUnit) & StringTable.erp(32782) & LookupTranslation(490, StringTable.erp(32947)) & Formatta(.Safety / UnitConversions(UserUnit).LengthFactor, UnitConversions(UserUnit).LengthUnit) & StringTable.erp(32782) & LookupTranslation(525, StringTable.erp(33177)) & Formatta(.Shear / UnitConversions(UserUnit).LengthFactor, UnitConversions(UserUnit).LengthUnit) & StringTable.erp(32782) & LookupTranslation(495, StringTable.erp(36383)) & Formatta(.Width / UnitConversions(UserUnit).PressureFactor, UnitConversions(UserUnit).PressureUnit) & StringTable.erp(32782) & LookupTranslation(563, StringTable.erp(36592)) & Trasf(.Stress) & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, StringTable.erp(32960), False, False, 0, 0)
                ' The groups Cohesion, Friction, Density and later WaterLevel, Surcharge, Moment
                ' reuse translations 146, 147 and 148, and all six are printed through Trasf with
                ' no unit conversion.
                StampaF(tx, LookupTranslation(146, StringTable.erp(36590)) & Trasf(.Cohesion) & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, LookupTranslation(147, StringTable.erp(35347)) & Trasf(.Friction) & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, LookupTranslation(148, StringTable.erp(35806)) & Trasf(.Density) & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, StringTable.erp(32960), False, False, 0, 0)
                ' Depth and Eccentricity are the only values in this section converted by Factor8
                ' and labelled with Label8.
                StampaF(tx, LookupTranslation(149, StringTable.erp(47051)) & Trasf(.Depth / UnitConversions(UserUnit).Factor8) & StringTable.erp(47086) & UnitConversions(UserUnit).Label8 & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, StringTable.erp(32960), False, False, 0, 0)
                StampaF(tx, LookupTranslation(146, StringTable.erp(36590)) & Trasf(.WaterLevel) & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, LookupTranslation(147, StringTable.erp(35347)) & Trasf(.Surcharge) & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, LookupTranslation(148, StringTable.erp(35806)) & Trasf(.Moment) & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, StringTable.erp(32960), False, False, 0, 0)
                StampaF(tx, LookupTranslation(150, StringTable.erp(46987)) & Trasf(.Eccentricity / UnitConversions(UserUnit).Factor8) & StringTable.erp(47086) & UnitConversions(UserUnit).Label8 & StringTable.erp(32782), False, False, 0, 0)
                StampaF(tx, StringTable.erp(32960), False, False, 0, 0)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Prints the oedometric settlement section: a heading with a bookmark, the consolidation
    ''' grade, the foundation values and a table with one row per entry of LayerSettlements.
    ''' </summary>
    Public Sub Stampa_CedimentiEdometrici(ByRef tx As TXTextControl.TextControl, ByRef backColor As Integer, ByRef altColor As Integer)
        Dim count, index As Short
        Dim text As String
        count = UBound(ProjectState.Foundation.LayerSettlements)
        ' With no entry in LayerSettlements, the whole section is left out, bookmark included.
        If count > 0 Then
            text = StringTable.erp(47013) & LookupTranslation(320, StringTable.erp(46168))
            InsertBookMark(tx, text, 0)
            StampaF(tx, text, True, True, 0, 0)
            StampaF(tx, StringTable.erp(47013), True, True, 0, 0)
            ' Only grades 1 and 2 build a new line. For any other grade, text still holds the
            ' section heading from above, and that heading is printed a second time.
            Select Case FoundationAnalysis.ConsolidationGrade
                Case 1
                    text = LookupTranslation(321, StringTable.erp(46179)) & StringTable.erp(46093) & LookupTranslation(322, StringTable.erp(46132))
                Case 2
                    text = LookupTranslation(321, StringTable.erp(46179)) & StringTable.erp(46093) & LookupTranslation(323, StringTable.erp(46295))
            End Select
            StampaF(tx, text, True, True, 0, 0)

            StampaF(tx, StringTable.erp(47013), False, False, 0, 0)
            StampaF(tx, StringTable.erp(47013), False, False, 0, 0)
            StampaF(tx, LookupTranslation(762, StringTable.erp(46253)) & Formatta(ProjectState.Foundation.Length / UnitConversions(UserUnit).PressureFactor, UnitConversions(UserUnit).PressureUnit) & StringTable.erp(47013), False, False, 0, 0)
            ' The time line appears only for a positive SettlementTime.
            If FoundationAnalysis.Project.SettlementTime > 0 Then
                StampaF(tx, LookupTranslation(114, StringTable.erp(46400)) & Trasf(FoundationAnalysis.Project.SettlementTime) & StringTable.erp(47013), False, False, 0, 0)
            End If
            StampaF(tx, LookupTranslation(959, StringTable.erp(46458)) & StringTable.erp(46437) & Format$(ProjectState.Foundation.Depth / UnitConversions(UserUnit).LengthFactor, StringTable.erp(45523)) & StringTable.erp(46437) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(47013), False, False, 0, 0)
            StampaF(tx, LookupTranslation(958, StringTable.erp(49005)) & StringTable.erp(46437) & Format$(ProjectState.Foundation.Thickness, StringTable.erp(45523)) & StringTable.erp(46437) & Chr(176) & StringTable.erp(47013), False, False, 0, 0)
            ' Safety is divided by SettlementFactor and rounded to three places. Thickness on the
            ' line above is printed with the degree sign and no conversion.
            StampaF(tx, LookupTranslation(611, StringTable.erp(48356)) & StringTable.erp(46437) & Math.Round(ProjectState.Foundation.Safety / UnitConversions(UserUnit).SettlementFactor, 3) & StringTable.erp(46437) & UnitConversions(UserUnit).SettlementUnit & StringTable.erp(47013) & StringTable.erp(47013), False, False, 0, 0)
            StampaF(tx, StringTable.erp(48258) & LookupTranslation(643, "") & StringTable.erp(48307) & LookupTranslation(646, "") & StringTable.erp(48308) & LookupTranslation(644, "") & StringTable.erp(47881) & LookupTranslation(645, "") & StringTable.erp(47923) & LookupTranslation(611, "") & StringTable.erp(47924), False, False, 0, 0)

            ' The table has count rows plus the header row and eight columns. Entry n of
            ' LayerSettlements fills row n + 1.
            Dim tab(count + 1, 8) As String

            tab(1, 1) = LookupTranslation(324, StringTable.erp(47934))
            tab(1, 2) = StringTable.erp(47918) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(48081)
            tab(1, 3) = LookupTranslation(325, StringTable.erp(47219)) & StringTable.erp(47202) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(48081)
            tab(1, 4) = LookupTranslation(0, StringTable.erp(42541)) & StringTable.erp(47202) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(48081)
            tab(1, 5) = LookupTranslation(326, StringTable.erp(42625))
            tab(1, 6) = StringTable.erp(42637) & UnitConversions(UserUnit).SettlementUnit & StringTable.erp(48081)
            tab(1, 7) = StringTable.erp(42680) & UnitConversions(UserUnit).SettlementUnit & StringTable.erp(48081)
            tab(1, 8) = StringTable.erp(42658) & UnitConversions(UserUnit).SettlementUnit & StringTable.erp(48081)
            For index = 1 To count
                tab(index + 1, 1) = ProjectState.Foundation.LayerSettlements(index).Direction
                tab(index + 1, 2) = TrasfNm(ProjectState.Foundation.LayerSettlements(index).Magnitude / UnitConversions(UserUnit).LengthFactor)
                ' OffsetLoad and Spacing are rounded to three places after conversion, and the
                ' settlement columns to five. For example, an Area of 0.0123456 with
                ' SettlementFactor 1 prints as 0.01235.
                tab(index + 1, 3) = Math.Round(ProjectState.Foundation.LayerSettlements(index).OffsetLoad / UnitConversions(UserUnit).PressureFactor, 3)
                tab(index + 1, 4) = Math.Round(ProjectState.Foundation.LayerSettlements(index).Spacing / UnitConversions(UserUnit).PressureFactor, 3)
                tab(index + 1, 5) = ProjectState.Foundation.LayerSettlements(index).Label
                tab(index + 1, 6) = Math.Round(ProjectState.Foundation.LayerSettlements(index).Area / UnitConversions(UserUnit).SettlementFactor, 5)
                ' A zero Ordinate shows the text erp(42343) instead of a number.
                If ProjectState.Foundation.LayerSettlements(index).Ordinate = 0 Then
                    tab(index + 1, 7) = StringTable.erp(42343)
                Else
                    tab(index + 1, 7) = Math.Round(ProjectState.Foundation.LayerSettlements(index).Ordinate / UnitConversions(UserUnit).SettlementFactor, 5)
                End If
                tab(index + 1, 8) = Math.Round(ProjectState.Foundation.LayerSettlements(index).SlopeValue / UnitConversions(UserUnit).SettlementFactor, 5)
            Next
            TxInserisciTabella(tx, tab, tableColor, -1, 0, False)
        End If
    End Sub
    ''' <summary>
    ''' Prints the sliding check of one load case, only when its SafetyFactor is non-zero and
    ''' IsValid is set. caseIndex is ByRef but is only read here.
    ''' </summary>
    Public Sub Stampa_VerificaScorrimento(ByVal tx As TXTextControl.TextControl, ByRef caseIndex As Short)
        Dim text As String
        With FoundationAnalysis.LoadCases(caseIndex).Details
            If (.SafetyFactor <> 0) And .IsValid Then
                text = UCase(LookupTranslation(957, StringTable.erp(42300))) & StringTable.erp(41052) & Parentesi(FoundationAnalysis.LoadCases(caseIndex).CaseLabel) & StringTable.erp(43583)
                StampaF(tx, text & StringTable.erp(43555), True, False, 0, 0)
                InsertBookMark(tx, LookupTranslation(957, StringTable.erp(42300)) & StringTable.erp(43552) & FoundationAnalysis.LoadCases(caseIndex).CaseLabel, 0)
                StampaF(tx, StringTable.erp(43556), False, False, 0, 0)
                ' Normal is converted and rounded to two places, so 150 with PressureFactor 100
                ' prints as 1.5. Shear prints raw with the degree sign, and Span prints raw
                ' followed by erp(43845).
                StampaF(tx, LookupTranslation(776, StringTable.erp(43749)) & StringTable.erp(43655) & Math.Round(.Normal / UnitConversions(UserUnit).PressureFactor, 2) & StringTable.erp(43655) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(43555), False, False, 0, 0)
                StampaF(tx, LookupTranslation(778, StringTable.erp(43653)) & StringTable.erp(43655) & .Shear & StringTable.erp(43655) & Chr(176) & StringTable.erp(43555), False, False, 0, 0)
                StampaF(tx, LookupTranslation(777, StringTable.erp(43691)) & StringTable.erp(43655) & .Span & StringTable.erp(43845) & StringTable.erp(43555), False, False, 0, 0)
                ' CoefficientX and CoefficientY are converted by ForceFactor, rounded to two
                ' places and labelled with the force unit.
                StampaF(tx, LookupTranslation(955, StringTable.erp(43411)) & StringTable.erp(43655) & Math.Round(.CoefficientX / UnitConversions(UserUnit).ForceFactor, 2) & StringTable.erp(43655) & UnitConversions(UserUnit).ForceUnit & StringTable.erp(43555), False, False, 0, 0)
                StampaF(tx, LookupTranslation(789, StringTable.erp(43396)) & StringTable.erp(43655) & Math.Round(.CoefficientY / UnitConversions(UserUnit).ForceFactor, 2) & StringTable.erp(43655) & UnitConversions(UserUnit).ForceUnit & StringTable.erp(43555), False, False, 0, 0)
                ' As in the bearing-capacity summary, the caption is printed only when it has more
                ' than three characters after trimming.
                If Len(Trim(.Caption)) > 3 Then
                    StampaF(tx, StringTable.erp(43555) & LookupTranslation(948, StringTable.erp(54878)) & StringTable.erp(59010) & .Caption & StringTable.erp(43555), False, False, 0, 0)
                End If
                StampaF(tx, StringTable.erp(43556), False, False, 0, 0)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Prints the bearing-capacity detail of one stratum for one load case. It covers the heading
    ''' and bookmark, the soil parameters, optional geometry, factors from LimitState and from
    ''' Profile, and finally the limit and admissible loads. criterion is appended to the heading,
    ''' and caseName only labels the bookmark.
    ''' </summary>
    Public Sub Stampa_Qlimite_Autore(ByVal tx As TXTextControl.TextControl, ByRef criterion As String, ByRef caseName As String)
        Dim text As String
        ' Works on the shared FoundationAnalysis.CurrentStratum, which the caller must point at the entry to
        ' print; nothing in here changes it.
        With FoundationAnalysis.CurrentStratum
            text = LookupTranslation(945, StringTable.erp(59374)) & StringTable.erp(61234) & .Description & StringTable.erp(61239) & criterion
            StampaF(tx, text & StringTable.erp(61244), False, False, 0, 0)
            InsertBookMark(tx, .Description & StringTable.erp(61239) & Parentesi(caseName), 0)
            StampaF(tx, StringTable.erp(61217), False, False, 0, 0)
            ' The soil data block is printed only for a positive UnitWeight.
            If .Stratum.UnitWeight > 0 Then
                text = StringTable.erp(61244) & UCase(LookupTranslation(1119, StringTable.erp(61418))) & StringTable.erp(61244)
                text &= StringTable.erp(61217) & LookupTranslation(491, StringTable.erp(59555)) & StringTable.erp(59736) & Format$(.Stratum.UnitWeight / UnitConversions(UserUnit).UnitWeightFactor, StringTable.erp(59742)) & StringTable.erp(59736) & UnitConversions(UserUnit).UnitWeightUnit & StringTable.erp(61244)
                ' The saturated weight is skipped when it is zero or equal to the natural weight,
                ' so an equal value is not shown twice.
                If (.Stratum.SaturatedUnitWeight > 0) AndAlso (.Stratum.SaturatedUnitWeight <> .Stratum.UnitWeight) Then
                    text &= LookupTranslation(492, StringTable.erp(71528)) & StringTable.erp(59736) & Format$(.Stratum.SaturatedUnitWeight / UnitConversions(UserUnit).UnitWeightFactor, StringTable.erp(59742)) & StringTable.erp(59736) & UnitConversions(UserUnit).UnitWeightUnit & StringTable.erp(61244)
                End If
                text &= LookupTranslation(493, StringTable.erp(71645)) & StringTable.erp(59736) & TrasfNm(.Stratum.FrictionAngle) & StringTable.erp(59736) & Chr(176) & StringTable.erp(61244)
                text &= LookupTranslation(560, StringTable.erp(71137)) & StringTable.erp(59736) & TrasfNm(.Stratum.Cohesion / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(59736) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
                StampaF(tx, StringTable.erp(61217), False, False, 0, 0)
            End If

            ' This block is shown when either value is non-zero. Both values are divided by
            ' LengthFactor and concatenated without Format$, so they print with full precision.
            If (.Cohesion <> 0) Or (.Thickness <> 0) Then
                text = StringTable.erp(61244) & UCase(LookupTranslation(1120, StringTable.erp(71067))) & StringTable.erp(61244)
                text &= LookupTranslation(751, StringTable.erp(70223)) & StringTable.erp(59736) & .Cohesion / UnitConversions(UserUnit).LengthFactor & StringTable.erp(59736) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(61244)
                text &= LookupTranslation(752, StringTable.erp(70161)) & StringTable.erp(59736) & .Thickness / UnitConversions(UserUnit).LengthFactor & StringTable.erp(59736) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(61244)
                StampaF(tx, text & StringTable.erp(61244), False, False, 0, 0)
            End If
            ' The factors byq, byr and bys use translations 161, 162 and 163 with no fallback
            ' text, and each appears only when positive.
            If (.LimitState.byq > 0) Then
                text = LookupTranslation(161, "") & Trasf(.LimitState.byq) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.LimitState.byr > 0) Then
                text = LookupTranslation(162, "") & Trasf(.LimitState.byr) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.LimitState.bys > 0) Then
                text = LookupTranslation(163, "") & Trasf(.LimitState.bys) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            ' Profile entries 1 to 18 are each printed only when non-zero. Entries 1–5, 6–10 and
            ' 11–15 cycle through translations 935 to 939, each time with different separator
            ' strings, and entries 16–18 share translation 943. These indexes are read without a
            ' bound check, so Profile must reach at least 18.
            If (.Profile(1) <> 0) Then
                text = LookupTranslation(935, StringTable.erp(70201)) & StringTable.erp(70185) & Trasf(.Profile(1)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(2) <> 0) Then
                text = LookupTranslation(936, StringTable.erp(73030)) & StringTable.erp(72979) & Trasf(.Profile(2)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(3) <> 0) Then
                text = LookupTranslation(937, StringTable.erp(72692)) & StringTable.erp(72603) & Trasf(.Profile(3)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(4) <> 0) Then
                text = LookupTranslation(938, StringTable.erp(72585)) & StringTable.erp(72616) & Trasf(.Profile(4)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(5) <> 0) Then
                text = LookupTranslation(939, StringTable.erp(65838)) & StringTable.erp(69345) & Trasf(.Profile(5)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(6) <> 0) Then
                text = LookupTranslation(935, StringTable.erp(70201)) & StringTable.erp(78538) & Trasf(.Profile(6)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(7) <> 0) Then
                text = LookupTranslation(936, StringTable.erp(73030)) & StringTable.erp(78469) & Trasf(.Profile(7)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(8) <> 0) Then
                text = LookupTranslation(937, StringTable.erp(72692)) & StringTable.erp(78514) & Trasf(.Profile(8)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(9) <> 0) Then
                text = LookupTranslation(938, StringTable.erp(72585)) & StringTable.erp(78509) & Trasf(.Profile(9)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(10) <> 0) Then
                text = LookupTranslation(939, StringTable.erp(78661)) & StringTable.erp(78699) & Trasf(.Profile(10)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(11) <> 0) Then
                text = LookupTranslation(935, StringTable.erp(70201)) & StringTable.erp(78594) & Trasf(.Profile(11)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(12) <> 0) Then
                text = LookupTranslation(936, StringTable.erp(73030)) & StringTable.erp(78641) & Trasf(.Profile(12)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(13) <> 0) Then
                text = LookupTranslation(937, StringTable.erp(72692)) & StringTable.erp(78650) & Trasf(.Profile(13)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(14) <> 0) Then
                text = LookupTranslation(938, StringTable.erp(72585)) & StringTable.erp(78630) & Trasf(.Profile(14)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(15) <> 0) Then
                text = LookupTranslation(939, StringTable.erp(65838)) & StringTable.erp(78807) & Trasf(.Profile(15)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(16) <> 0) Then
                text = LookupTranslation(943, StringTable.erp(78786)) & StringTable.erp(78737) & Trasf(.Profile(16)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(17) <> 0) Then
                text = LookupTranslation(943, StringTable.erp(78786)) & StringTable.erp(78763) & Trasf(.Profile(17)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            If (.Profile(18) <> 0) Then
                text = LookupTranslation(943, StringTable.erp(78786)) & StringTable.erp(77904) & Trasf(.Profile(18)) & StringTable.erp(61244)
                StampaF(tx, text, False, False, 0, 0)
            End If
            ' What follows depends on the upper bound of Profile. A UBound of 20 prints entry 20
            ' only. A UBound from 21 to 31 prints entry 21. A UBound of 32 prints entry 21 and the
            ' block for entries 22 to 32, but not entry 20, because this test needs exactly 20.
            If UBound(.Profile) = 20 Then
                If (.Profile(20) <> 0) Then
                    ' The scale-factor line comes from ProjectState and appears only when it is
                    ' positive and entry 20 is non-zero.
                    If ProjectState.ScaleFactor > 0 Then
                        text = LookupTranslation(1007, StringTable.erp(77917)) & Trasf(ProjectState.ScaleFactor) & StringTable.erp(77940)
                        StampaF(tx, text, False, False, 0, 0)
                    End If
                    text = LookupTranslation(1006, StringTable.erp(77960)) & Trasf(.Profile(20)) & StringTable.erp(81579)
                    StampaF(tx, text, False, False, 0, 0)
                End If
            End If
            If UBound(.Profile) >= 21 Then
                If (.Profile(21) <> 0) Then

                    ' Index 21 is multiplied by 100 before unit conversion and rounded to 4
                    ' places. With SettlementFactor = 1, a value of 0.0123 prints as 1.23.
                    text = LookupTranslation(1008, StringTable.erp(81729)) & StringTable.erp(59736) & Math.Round(.Profile(21) * 100 / UnitConversions(UserUnit).SettlementFactor, 4) & StringTable.erp(59736) & UnitConversions(UserUnit).SettlementUnit & StringTable.erp(61244)
                    StampaF(tx, text, False, False, 0, 0)
                End If
            End If
            If UBound(.Profile) = 32 Then
                StampaF(tx, LookupTranslation(1107, StringTable.erp(81694)) & StringTable.erp(61244), False, False, 0, 0)
                StampaF(tx, StringTable.erp(61244), False, False, 0, 0)
                StampaF(tx, LookupTranslation(1108, StringTable.erp(81706)) & StringTable.erp(81894), False, False, 0, 0)
                ' This block lists three positive factors twice: first from entries 24, 22 and 23,
                ' then from 27, 25 and 26. It reuses translations 161, 162 and 163 in that order,
                ' as the LimitState factors above do.
                If (.Profile(24) > 0) Then
                    text = LookupTranslation(161, "") & Trasf(.Profile(24)) & StringTable.erp(61244)
                    StampaF(tx, text, False, False, 0, 0)
                End If
                If (.Profile(22) > 0) Then
                    text = LookupTranslation(162, "") & Trasf(.Profile(22)) & StringTable.erp(61244)
                    StampaF(tx, text, False, False, 0, 0)
                End If
                If (.Profile(23) > 0) Then
                    text = LookupTranslation(163, "") & Trasf(.Profile(23)) & StringTable.erp(61244)
                    StampaF(tx, text, False, False, 0, 0)
                End If
                StampaF(tx, StringTable.erp(61244) & LookupTranslation(0, StringTable.erp(81706)) & StringTable.erp(81810), False, False, 0, 0)
                If (.Profile(27) > 0) Then
                    text = LookupTranslation(161, "") & Trasf(.Profile(27)) & StringTable.erp(61244)
                    StampaF(tx, text, False, False, 0, 0)
                End If
                If (.Profile(25) > 0) Then
                    text = LookupTranslation(162, "") & Trasf(.Profile(25)) & StringTable.erp(61244)
                    StampaF(tx, text, False, False, 0, 0)
                End If
                If (.Profile(26) > 0) Then
                    text = LookupTranslation(163, "") & Trasf(.Profile(26)) & StringTable.erp(61244)
                    StampaF(tx, text, False, False, 0, 0)
                End If
                StampaF(tx, StringTable.erp(61244), False, False, 0, 0)
                ' Entries 28, 29 and 31 are converted as pressures and labelled with the pressure
                ' unit, while entries 30 and 32 go through Trasf unconverted.
                StampaF(tx, LookupTranslation(1109, StringTable.erp(81795)) & StringTable.erp(81846) & Trasf(.Profile(28) / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(59736) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(61244), False, False, 0, 0)
                text = LookupTranslation(1109, StringTable.erp(81795)) & StringTable.erp(80980) & Trasf(.Profile(29) / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(59736) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(61244)
                StampaF(tx, text & StringTable.erp(61244), False, False, 0, 0)
                StampaF(tx, LookupTranslation(1110, StringTable.erp(80960)) & StringTable.erp(80327) & Trasf(.Profile(31) / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(59736) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(61244), False, False, 0, 0)
                StampaF(tx, LookupTranslation(1111, StringTable.erp(80377)) & StringTable.erp(80264) & Trasf(.Profile(30)) & StringTable.erp(61244), False, False, 0, 0)
                StampaF(tx, LookupTranslation(1112, StringTable.erp(80309)) & StringTable.erp(75345) & Trasf(.Profile(32)) & StringTable.erp(61244), False, False, 0, 0)
            End If
            StampaF(tx, StringTable.erp(61217), False, False, 0, 0)
            ' The limit and admissible loads close the block for every stratum, whichever optional
            ' lines were printed above.
            StampaF(tx, LookupTranslation(453, StringTable.erp(75342)) & Trasf(.LimitState.LimitPressure / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(59736) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(61244), False, False, 0, 0)
            StampaF(tx, LookupTranslation(955, StringTable.erp(75474)) & Trasf(.LimitState.AdmissibleLoad / UnitConversions(UserUnit).PressureFactor) & StringTable.erp(59736) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(61244), False, False, 0, 0)
            If Len(Trim(.LimitState.VerificationText)) > 3 Then
                StampaF(tx, StringTable.erp(61244) & LookupTranslation(948, StringTable.erp(75535)) & StringTable.erp(74823) & .LimitState.VerificationText & StringTable.erp(61244), False, False, 0, 0)
            End If
            StampaF(tx, StringTable.erp(74928), False, False, 0, 0)
        End With
    End Sub

    ''' <summary>
    ''' Prints the liquefaction table, with one row per LiquefactionCalculator layer that has a
    ''' positive Depth, after a title line and a line of column descriptions.
    ''' </summary>
    Public Sub Stampa_Liquefazione(ByRef tx As TXTextControl.TextControl, ByRef backColor As Integer, ByRef altColor As Integer)

        ' Errors are passed over statement by statement, so a failing value leaves its cell unset
        ' or its line unprinted without ending the report.
        On Error Resume Next
        ' Skipped when PeakGroundAcceleration or dkx is 0, and skipped again below when no layer has a positive bid.
        If (FoundationAnalysis.Project.PeakGroundAcceleration = 0) Or (SoilData.FoundationLayer.WaterDepth = 0) Then Exit Sub
        Dim txt As String
        Dim row, layer As Short
        ' liquefiableCount is a Single but only ever holds whole counts. It sizes the table below.
        Dim liquefiableCount As Single = 0
        Dim gravity As Single
        For layer = 1 To UBound(LiquefactionCalculator.Layers)
            If LiquefactionCalculator.Layers(layer).Depth > 0 Then liquefiableCount = liquefiableCount + 1
        Next
        If liquefiableCount = 0 Then Exit Sub

        StampaF(tx, StringTable.erp(74643), False, False, 0, 0)

        txt = UCase(LookupTranslation(799, "")) & StringTable.erp(74674) & LookupTranslation(827, "") & StringTable.erp(74643)

        StampaF(tx, txt, False, False, 0, 0)
        txt = StringTable.erp(74678)
        StampaF(tx, txt, False, False, 0, 0)
        Dim TITLE(10) As String
        TITLE(1) = StringTable.erp(73831)
        TITLE(2) = LookupTranslation(802, "")
        TITLE(3) = StringTable.erp(73833) & LookupTranslation(803, "")
        TITLE(4) = StringTable.erp(73735) & LookupTranslation(804, "")
        TITLE(5) = StringTable.erp(73791) & LookupTranslation(805, "")
        TITLE(6) = StringTable.erp(73765) & LookupTranslation(806, "")
        TITLE(7) = StringTable.erp(73774)
        ' The seven title parts are joined into one line, so translations 802 to 806 appear in
        ' order, each after its own fixed prefix.
        txt = TITLE(1) & TITLE(2) & TITLE(3) & TITLE(4) & TITLE(5) & TITLE(6) & TITLE(7)
        StampaF(tx, txt, False, False, 0, 0)
        ' bie and bif are multiplied by this factor in columns 5 and 6, so it must be set before
        ' the table loop. In SI units a bie of 2 prints as 2 × 9.80665 = 19.6133; other units take
        ' LiquefactionForm's factor.
        If UserUnit = ProjectState.UnitUserE.S_TECNICO Then
            gravity = 0.1
        ElseIf UserUnit = ProjectState.UnitUserE.SiUnits Then
            gravity = 9.80665
        Else
            gravity = 0.14223
        End If
        ' The table has the counted rows plus the header row. row starts at 1 and is raised before
        ' each fill, so if layers 1 to 4 have Depth 0, 2.5, 0 and 4, the count is 2, tab is (3,
        ' 10), and layers 2 and 4 land in rows 2 and 3.
        Dim tab(liquefiableCount + 1, 10) As String
        tab(1, 1) = LookupTranslation(324, "")
        tab(1, 2) = LookupTranslation(807, "") & StringTable.erp(73920) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(73924)
        tab(1, 3) = StringTable.erp(73930)
        tab(1, 4) = StringTable.erp(73933)
        tab(1, 5) = StringTable.erp(73975) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(73924)
        tab(1, 6) = StringTable.erp(73976) & UnitConversions(UserUnit).PressureUnit & StringTable.erp(73924)
        tab(1, 7) = StringTable.erp(73952)
        tab(1, 8) = StringTable.erp(73958)
        tab(1, 9) = StringTable.erp(73877)
        tab(1, 10) = LookupTranslation(790, "")
        row = 1
        For layer = 1 To UBound(LiquefactionCalculator.Layers)
            If LiquefactionCalculator.Layers(layer).Depth > 0 Then
                row += 1
                ' Column 1 shows the layer's own LayerIndex, not its position in the table.
                tab(row, 1) = LiquefactionCalculator.Layers(layer).LayerIndex
                tab(row, 2) = Format$(LiquefactionCalculator.Layers(layer).Depth / UnitConversions(UserUnit).LengthFactor, StringTable.erp(73886))
                ' Only Depth is converted, by LengthFactor, and the two stress columns are scaled
                ' by gravity. The remaining columns are formatted as stored.
                tab(row, 3) = Format$(LiquefactionCalculator.Layers(layer).Thickness, StringTable.erp(73886))
                tab(row, 4) = Format$(LiquefactionCalculator.Layers(layer).MagnitudeScaling, StringTable.erp(73904))
                tab(row, 5) = Format$(LiquefactionCalculator.Layers(layer).EffectiveStress * gravity, StringTable.erp(73904))
                tab(row, 6) = Format$(LiquefactionCalculator.Layers(layer).PressureHead * gravity, StringTable.erp(73904))
                tab(row, 7) = Format$(LiquefactionCalculator.Layers(layer).CyclicStressRatio, StringTable.erp(73904))
                tab(row, 8) = Format$(LiquefactionCalculator.Layers(layer).CyclicResistance, StringTable.erp(73904))
                tab(row, 9) = Format$(LiquefactionCalculator.Layers(layer).SafetyFactor, StringTable.erp(73886))
                tab(row, 10) = LiquefactionCalculator.Layers(layer).Message
            End If
        Next
        TxInserisciTabella(tx, tab, tableColor, -1, 0, False)

    End Sub
    ''' <summary>
    ''' Entry point for the full report. It sets the module fields that the section printers read,
    ''' so it has to run before them, and it clears the control so each call builds the report from
    ''' scratch.
    ''' </summary>
    Public Sub Stampa_Relazione(ByRef tx As TXTextControl.TextControl)
        Dim tab(,) As Single
        Dim text, category As String
        Dim index As Integer
        Dim whiteColor As System.Drawing.Color
        ' A failing read of the colour option falls back to white, and a read that returns 0 is
        ' turned into white below as well.
        Try
            tableColor = OptionsLoader.Layout.clt
        Catch ex As Exception
            whiteColor = System.Drawing.Color.White
            tableColor = whiteColor.ToArgb
        End Try
        headerColor = OptionsLoader.Layout.clu
        Try
            tableStyle = OptionsLoader.Layout.clv
        Catch ex As Exception
            tableStyle = 1
        End Try
        theoryMode = OptionsLoader.Layout.clw

        If tableColor = 0 Then
            whiteColor = System.Drawing.Color.White
            tableColor = whiteColor.ToArgb
        End If
        If headerColor = 0 Then
            whiteColor = System.Drawing.Color.White
            headerColor = whiteColor.ToArgb
        End If

        category = ""
        tx.Text = ""

        If theoryMode = 1 Then
            Stampa_Teoria(ReportControl)
        End If

        StampaF(tx, StringTable.erp(74101), False, False, 0, 0)

        ' A 3×2 table of Single values is sent to Manage_TabTx with rows 1 to 3 and columns 1 to 2
        ' filled. The same layout goes out again further down with 8 and 8.1 in the first column.
        ReDim tab(3, 2)
        tab(1, 1) = 1
        tab(1, 2) = 1
        tab(2, 1) = 8.5
        tab(2, 2) = 2
        tab(3, 1) = 8.6
        tab(3, 2) = 1
        Manage_TabTx(tx, tab)
        ' Stampa_DatiGenerali sees FoundationAnalysis.Project.bxn before the normalisation further
        ' down. A value other than 1 therefore takes its one-dimension branch, even though it is
        ' later rewritten to 1.
        Stampa_DatiGenerali(tx)
        ' The seismic block prints only when both SeismicKh and SeismicAnalysisType are positive.
        If (FoundationAnalysis.State.SeismicKh > 0) And (FoundationAnalysis.State.SeismicAnalysisType > 0) Then
            text = StringTable.erp(74101) & UCase(LookupTranslation(410, StringTable.erp(74085))) & StringTable.erp(74101)
            StampaF(tx, text, False, False, 0, 0)
            text = StringTable.erp(74095)
            StampaF(tx, text, False, False, 0, 0)
            If FoundationAnalysis.Project.PeakGroundAcceleration > 0 Then
                text = LookupTranslation(872, StringTable.erp(74031)) & StringTable.erp(74177) & FoundationAnalysis.Project.PeakGroundAcceleration & StringTable.erp(74101)
                StampaF(tx, text, False, False, 0, 0)
            End If
            ' Case 0 cannot be reached inside this block, because the enclosing test needs
            ' SeismicAnalysisType > 0. A value above 5 leaves category empty, so only the label
            ' and separators print.
            Select Case FoundationAnalysis.State.SeismicAnalysisType
                Case 0
                    category = LookupTranslation(1027, StringTable.erp(74183))
                Case 1
                    category = StringTable.erp(74191)
                Case 2
                    category = StringTable.erp(74208)
                Case 3
                    category = StringTable.erp(74136)
                Case 4
                    category = StringTable.erp(74154)
                Case 5
                    category = StringTable.erp(74156)
            End Select
            text = LookupTranslation(1026, StringTable.erp(77403)) & StringTable.erp(74177) & category & StringTable.erp(74101)
            StampaF(tx, text, False, False, 0, 0)
            text = ""
            ' Categories 1, 2 and 4 print SeismicKh. Category 3 prints the first two cld values when
            ' positive, then SeismicKh and SeismicKv, each only when positive. Category 5 adds nothing here.
            Select Case FoundationAnalysis.State.SeismicAnalysisType
                Case 1, 2, 4
                    text = LookupTranslation(965, StringTable.erp(77427)) & StringTable.erp(74177) & FoundationAnalysis.State.SeismicKh & StringTable.erp(74101)
                    StampaF(tx, text, False, False, 0, 0)

                Case 3
                    ' Indexes 1 and 2 of StructureData are read after checking only that UBound is
                    ' above 0, so a non-empty array must reach at least index 2.
                    If UBound(SeismicParameters.WorkingRecord.StructureData) > 0 Then
                        If SeismicParameters.WorkingRecord.StructureData(1) > 0 Then
                            text = StringTable.erp(77330) & SeismicParameters.WorkingRecord.StructureData(1) & StringTable.erp(74101)
                            If Len(text) > 0 Then
                                StampaF(tx, text, False, False, 0, 0)
                            End If
                        End If
                        If SeismicParameters.WorkingRecord.StructureData(2) > 0 Then
                            text = StringTable.erp(77347) & SeismicParameters.WorkingRecord.StructureData(2) & StringTable.erp(74101)
                            If Len(text) > 0 Then
                                StampaF(tx, text, False, False, 0, 0)
                            End If
                        End If
                    End If
                    If FoundationAnalysis.State.SeismicKh > 0 Then
                        text = LookupTranslation(1023, StringTable.erp(77510)) & StringTable.erp(77456) & FoundationAnalysis.State.SeismicKh & StringTable.erp(74101)
                        StampaF(tx, text, False, False, 0, 0)
                    End If
                    If FoundationAnalysis.State.SeismicKv > 0 Then
                        text = LookupTranslation(1024, StringTable.erp(77464)) & StringTable.erp(77678) & FoundationAnalysis.State.SeismicKv & StringTable.erp(74101)
                        StampaF(tx, text, False, False, 0, 0)
                    End If
            End Select
            text = StringTable.erp(74095)
            StampaF(tx, text, False, False, 0, 0)
            ' Relies on Stampa_DatiGenerali, which runs earlier, having replaced a Nothing StandardName
            ' with an empty string. Exit For keeps the coefficient table to a single copy even
            ' when several combinations have cys = 1.
            If ProjectState.Factors.StandardName.Contains(StringTable.erp(77626)) Then
                For index = 1 To UBound(ProjectState.Layers)
                    If ProjectState.Layers(index).Geometry.Cs = 1 Then
                        InsertBookMark(tx, StringTable.erp(77703), 0)
                        SeismicParameters.Stampa_CoefficientiSismici_NTC(ReportControl, tableColor, tableStyle, True)
                        Exit For
                    End If
                Next index
            End If
        End If

        ReDim tab(3, 2)
        tab(1, 1) = 1
        tab(1, 2) = 1
        tab(2, 1) = 8
        tab(2, 2) = 2
        tab(3, 1) = 8.1
        tab(3, 2) = 1
        Manage_TabTx(tx, tab)
        ' A bxn other than 1 or 2 is written back to the project as 1, so the change stays in the
        ' project after printing.
        If (FoundationAnalysis.Project.bxn <> 1) And (FoundationAnalysis.Project.bxn <> 2) Then FoundationAnalysis.Project.bxn = 1

        InsertBookMark(tx, LookupTranslation(116, StringTable.erp(77759)), 0)
        StampaF(tx, StringTable.erp(74101) & LookupTranslation(116, StringTable.erp(77759)) & StringTable.erp(74101), False, False, 0, 0)

        ' GroundType 1 or 2 selects the stratigraphy table. Any other value prints no layer table,
        ' although the heading and bookmark above are still written.
        If FoundationAnalysis.Project.GroundType = 1 Then
            Stampa_StratigrafiaS(tx, tableColor, headerColor)
        ElseIf FoundationAnalysis.Project.GroundType = 2 Then
            Stampa_StratigrafiaR(tx, tableColor, headerColor)
        End If

        StampaF(tx, StringTable.erp(74101), False, False, 0, 0)
        ' Each of these sections decides for itself whether it prints anything, so the sequence
        ' always runs through to the header, footer and index steps.
        Stampa_Input_Combinazioni(tx)
        Stampa_CaricoLimite(tx)
        Stampa_CedimentiEdometrici(ReportControl, tableColor, headerColor)
        Stampa_CedimentiDecorsoTempo(ReportControl, tableColor, headerColor)

        Stampa_CedimentiElastici(tx)
        Stampa_CedimentiBurland(tx)
        Stampa_Liquefazione(ReportControl, tableColor, headerColor)
        text = ""
        ' The header text of the layout options (command 532); without one, the studio's name from
        ' the personal data.
        text = OptionsLoader.Layout.nmtt1
        If Len(text) = 0 Then text = GraphPrintSettings.PrintLabel10
        ' The header and footer are applied to ReportHelpers.ReportPrinter only after every
        ' section has been written.
        AggiungiHeaderFooter(ReportHelpers.ReportPrinter, text, "")
        ' The index only when the layout option asks for it (command 1046, CheckBox4 at print time).
        If OptionsLoader.Layout.ShowIndex <> 0 Then
            ReportHelpers.ReportPrinter.StampaIndiceVeloce()
        End If
        ReportHelpers.ReportPrinter.CaricaTV()
    End Sub

    ''' <summary>
    ''' Prints the general data: the code name, the seismic record values and the foundation
    ''' dimensions, or the ReportBuilder text when the typology is 5.
    ''' </summary>
    Public Sub Stampa_DatiGenerali(ByVal tx As TXTextControl.TextControl)
        Dim normCode As String = ""
        ' When StandardName starts with a number, Val is positive and the first two characters are
        ' dropped, so a name such as 12ABC gives ABC. A Nothing name is replaced by an empty
        ' string in the shared Factors. Any other name is used whole.
        If Val(ProjectState.Factors.StandardName) > 0 Then
            normCode = ProjectState.Factors.StandardName.Substring(2)
        ElseIf ProjectState.Factors.StandardName Is Nothing Then
            ProjectState.Factors.StandardName = ""
        Else
            normCode = ProjectState.Factors.StandardName
        End If

        Dim text, line As String
        text = LookupTranslation(101, "")
        InsertBookMark(tx, text, 0)
        line = text & StringTable.erp(77047)
        StampaF(tx, line, False, False, 0, 0)
        StampaF(tx, StringTable.erp(76933), False, False, 0, 0)

        ' An empty normCode leaves text empty, so the seismic record values below may start the
        ' line.
        If Len(normCode) > 0 Then
            text = LookupTranslation(929, StringTable.erp(77148)) & StringTable.erp(77168) & normCode & StringTable.erp(77047)
        Else
            text = ""
        End If
        If Len(SeismicParameters.WorkingRecord.ckl) > 0 Then
            text = text & LookupTranslation(1021, StringTable.erp(77174)) & StringTable.erp(77181) & SeismicParameters.WorkingRecord.ckl & StringTable.erp(77047)
        End If
        ' Latitude is used as the condition, so a zero latitude drops the coordinate pair even
        ' when Longitude is set.
        If SeismicParameters.WorkingRecord.Latitude Then text = text & StringTable.erp(77154) & SeismicParameters.WorkingRecord.Latitude & StringTable.erp(77085) & SeismicParameters.WorkingRecord.Longitude & StringTable.erp(77047)
        StampaF(tx, text, False, False, 0, 0)

        ' When FoundationTypology is 5, the dimension lines are replaced by the text from
        ' ReportBuilder.RilevatoStampa.
        If FoundationAnalysis.Project.FoundationTypology = 5 Then
            text = ReportBuilder.RilevatoStampa()
            StampaF(tx, text, False, False, 0, 0)
        Else
            ' A bxn of 1 prints two dimensions, B and l. Any other value prints only B, under
            ' translation 690.
            If FoundationAnalysis.Project.bxn = 1 Then
                text = Trasf(FoundationAnalysis.Project.B / UnitConversions(UserUnit).LengthFactor) & StringTable.erp(77168) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(77047)
                StampaF(tx, LookupTranslation(102, "") & text, False, False, 0, 0)

                text = Trasf(FoundationAnalysis.Project.l / UnitConversions(UserUnit).LengthFactor) & StringTable.erp(77168) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(77047)
                StampaF(tx, LookupTranslation(103, "") & text, False, False, 0, 0)
            Else
                text = Trasf(FoundationAnalysis.Project.B / UnitConversions(UserUnit).LengthFactor) & StringTable.erp(77168) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(77047)
                StampaF(tx, LookupTranslation(690, "") & text, False, False, 0, 0)
            End If

            text = Trasf(FoundationAnalysis.Project.D / UnitConversions(UserUnit).LengthFactor) & StringTable.erp(77168) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(77047)
            StampaF(tx, LookupTranslation(108, "") & text, False, False, 0, 0)
            ' EmbedmentHeight, BaseInclination and GroundInclination are used as conditions, so
            ' each line is left out when its value is zero. The inclinations are printed in
            ' degrees without conversion.
            If FoundationAnalysis.Project.EmbedmentHeight Then
                text = Trasf(FoundationAnalysis.Project.EmbedmentHeight / UnitConversions(UserUnit).LengthFactor) & StringTable.erp(77168) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(77047)
                StampaF(tx, LookupTranslation(109, "") & text, False, False, 0, 0)
            End If
            If FoundationAnalysis.Project.BaseInclination Then
                text = Trasf(FoundationAnalysis.Project.BaseInclination) & StringTable.erp(77168) & Chr(176) & StringTable.erp(77047)
                StampaF(tx, LookupTranslation(110, "") & text, False, False, 0, 0)
            End If
            If FoundationAnalysis.Project.GroundInclination Then
                text = Trasf(FoundationAnalysis.Project.GroundInclination) & StringTable.erp(77168) & Chr(176) & StringTable.erp(77047)
                StampaF(tx, LookupTranslation(111, "") & text, False, False, 0, 0)
            End If
            If FoundationAnalysis.MinOffsetRight <> 0 Then
                text = Trasf(FoundationAnalysis.MinOffsetRight / UnitConversions(UserUnit).LengthFactor) & StringTable.erp(77168) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(77047)
                StampaF(tx, LookupTranslation(729, StringTable.erp(77069)) & text, False, False, 0, 0)

            End If
            ' The water depth goes through Trasf without a length factor and without a unit label.
            If SoilData.FoundationLayer.WaterDepth > 0 Then
                StampaF(tx, LookupTranslation(115, "") & Trasf(SoilData.FoundationLayer.WaterDepth) & StringTable.erp(77047), False, False, 0, 0)
            End If
            If FoundationAnalysis.Parameters.BlindingOverhang Then
                ' BlindingOverhang is printed as stored and BlindingThickness is converted by
                ' LengthFactor. The translation key of the middle label is itself read from the
                ' string table and converted with CInt.
                text = LookupTranslation(932, StringTable.erp(77102)) & StringTable.erp(77278) & LookupTranslation(CInt(StringTable.erp(77259)), StringTable.erp(77296)) & StringTable.erp(77168) & FoundationAnalysis.Parameters.BlindingOverhang & StringTable.erp(77085) & FoundationAnalysis.Parameters.BlindingThickness / UnitConversions(UserUnit).LengthFactor & StringTable.erp(77168) & UnitConversions(UserUnit).LengthUnit & StringTable.erp(77047)
                StampaF(tx, text, False, False, 0, 0)
            End If
            ' Either flag adds the same single line.
            If (FoundationAnalysis.IsShallow Or FoundationAnalysis.UseTerzaghiCorrection) Then
                StampaF(tx, LookupTranslation(393, StringTable.erp(77285)) & StringTable.erp(77047), False, False, 0, 0)
            End If

        End If
        StampaF(tx, StringTable.erp(76933), False, False, 0, 0)
    End Sub

End Module
