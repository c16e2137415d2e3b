' Holds the program's seismic input as module-wide state and moves it between two shapes: the
' external PStruct kept in DllParameters and the local SeismicRecord kept in WorkingRecord,
' copying field by field in each direction. Parametri_Sismici_AzzeraVariabili has to run before
' ParametriSismiciConvertStructInLoc, because it allocates the StateLimits and StructureData
' arrays that the conversion writes into. Two report routines then write values into a TextControl
' document. One prints the older coefficient set held in CoefficientParams. The other prints site
' data and two tables built from the first four state-limit entries of WorkingRecord, with labels
' taken from StringTable.AppoggioLngStr and most numbers passed through Formats.
Option Explicit On
Imports TXTextControl
Module SeismicParameters
    Public Description As String
    ''' <summary>
    ''' The caller or ParametriSismiciConvertStructInDLL fills this;
    ''' ParametriSismiciConvertStructInLoc reads its SL array at indexes 1 to 10 and its
    ''' DatiStruttura array, so both must already be allocated before that call.
    ''' </summary>
    Public DllParameters As DormetoSismica.NTC.PStruct
    Public CoefficientParams As CoefficientData                 'Parametri sismici vecchia normativa
    Public AuxiliaryValues As AuxiliaryData
    ''' <summary>
    ''' The conversions, the reset and the NTC print routine all read or write this single module
    ''' instance, so a change made by one of them is seen by the others without being passed as an
    ''' argument.
    ''' </summary>
    Public WorkingRecord As SeismicRecord                       'Parametri sismici nuova normativa
    ''' <summary>
    ''' Converte DllParameters in WorkingRecord
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ParametriSismiciConvertStructInLoc() As SeismicRecord
        ' Copies each scalar field across, then the ten state-limit entries at indexes 1 to 10;
        ' index 0 of either array is never read or written.
        Dim i As Short
        With DllParameters
            WorkingRecord.WallHeight = .AltezzaParatia
            WorkingRecord.PeakAcceleration = .amax               'Accelerazione massima attesa al sito [m/s2]
            WorkingRecord.SoilCategory = .CategoriaSuolo
            WorkingRecord.TopographicCategory = .CategoriaTopografica
            WorkingRecord.UseClass = .ClasseDiUso
            ' Array.Copy writes into the existing StructureData array, so that array must already
            ' hold at least as many elements as DatiStruttura; after the reset it has five
            ' (indexes 0 to 4), and a longer source makes Array.Copy throw.
            Array.Copy(.DatiStruttura, WorkingRecord.StructureData, .DatiStruttura.Length)
            WorkingRecord.ckl = .DescrizioneZona
            WorkingRecord.HorizontalSeismicCoefficient = .kh
            WorkingRecord.VerticalSeismicCoefficient = .kv
            WorkingRecord.Latitude = .Latitudine    'Latitudine 
            WorkingRecord.Longitude = .Longitudine   'Longitudine 
            WorkingRecord.WallsNoDisplacement = .MuriNoSpostamento
            'Dati delle variabili per gli Stati Limite
            For i = 1 To 10
                ' Both arrays need an upper bound of at least 10 here; on the WorkingRecord side
                ' the reset's ReDim .StateLimits(10) provides that.
                WorkingRecord.StateLimits(i).GroundAcceleration = .SL(i).ag
                WorkingRecord.StateLimits(i).Alpha = .SL(i).alfa
                WorkingRecord.StateLimits(i).MaxAcceleration = .SL(i).amax
                WorkingRecord.StateLimits(i).Beta = .SL(i).beta
                WorkingRecord.StateLimits(i).F0 = .SL(i).F0
                WorkingRecord.StateLimits(i).HorizontalCoefficient = .SL(i).kh
                WorkingRecord.StateLimits(i).Khi = .SL(i).Khi
                WorkingRecord.StateLimits(i).VerticalCoefficient = .SL(i).kv
                WorkingRecord.StateLimits(i).PgaDl = .SL(i).PGADL
                WorkingRecord.StateLimits(i)._s = .SL(i).s
                WorkingRecord.StateLimits(i).TcStar = .SL(i).TCStar
                WorkingRecord.StateLimits(i).ReturnPeriod = .SL(i).tr
            Next
            WorkingRecord.ReferenceLimitState = .StatoLimiteRiferimento
            WorkingRecord.ReferencePeriod = .TempoRiferimento
            WorkingRecord.WorkTypeOsp = .TipoOperaOSP
            WorkingRecord.StructureType = .TipoStruttura
            WorkingRecord.UseCoefficient = .Us
            WorkingRecord.NominalLife = .VitaNominale
            WorkingRecord.ReferenceLife = .VitaRiferimento
            WorkingRecord.SeismicZone = .ZonaSismica
        End With
        ' SeismicRecord is a structure, so the caller receives a copy of the scalar fields, while
        ' StateLimits and StructureData in that copy still point at the same arrays as the module
        ' field.
        Return WorkingRecord
    End Function
    ''' <summary>
    ''' Converte WorkingRecord in DllParameters
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ParametriSismiciConvertStructInDLL() As DormetoSismica.NTC.PStruct
        ' Reverse of the previous function: it writes each mapped field of WorkingRecord back into
        ' DllParameters and returns it, so calling the two in turn carries the same set of values
        ' back and forth.
        Dim i As Short
        With DllParameters
            .AltezzaParatia = WorkingRecord.WallHeight 'Altezza libera della Paratia [m]
            .amax = WorkingRecord.PeakAcceleration               'Accelerazione massima attesa al sito [m/s2]
            .CategoriaSuolo = WorkingRecord.SoilCategory
            .CategoriaTopografica = WorkingRecord.TopographicCategory
            .ClasseDiUso = WorkingRecord.UseClass
            ' An empty StructureData is replaced by a five-element array of zeros (indexes 0 to
            ' 4), so DatiStruttura below always receives at least five values.
            If WorkingRecord.StructureData.Length = 0 Then ReDim WorkingRecord.StructureData(4)
            ' Sizing by GetUpperBound keeps the element count equal: StructureData with indexes 0
            ' to 4 gives DatiStruttura indexes 0 to 4, the copy then moves exactly five values,
            ' and whatever DatiStruttura held before is discarded.
            ReDim .DatiStruttura(WorkingRecord.StructureData.GetUpperBound(0))        'Muovo i dati della struttura
            Array.Copy(WorkingRecord.StructureData, .DatiStruttura, .DatiStruttura.Length)     'Muovo i dati della struttura
            .DescrizioneZona = WorkingRecord.ckl
            .kh = WorkingRecord.HorizontalSeismicCoefficient
            .kv = WorkingRecord.VerticalSeismicCoefficient
            .Latitudine = WorkingRecord.Latitude    'Latitudine 
            .Longitudine = WorkingRecord.Longitude   'Longitudine 
            .MuriNoSpostamento = WorkingRecord.WallsNoDisplacement
            ' A fresh SL array with indexes 0 to 10 is allocated before the loop, so indexes 1 to
            ' 10 exist whatever SL held before; entry 0 keeps default values.
            ReDim DllParameters.SL(10) 'Dati delle variabili per gli Stati Limite
            For i = 1 To 10
                .SL(i).ag = WorkingRecord.StateLimits(i).GroundAcceleration
                .SL(i).alfa = WorkingRecord.StateLimits(i).Alpha
                .SL(i).amax = WorkingRecord.StateLimits(i).MaxAcceleration
                .SL(i).beta = WorkingRecord.StateLimits(i).Beta
                .SL(i).F0 = WorkingRecord.StateLimits(i).F0
                .SL(i).kh = WorkingRecord.StateLimits(i).HorizontalCoefficient
                .SL(i).Khi = WorkingRecord.StateLimits(i).Khi
                .SL(i).kv = WorkingRecord.StateLimits(i).VerticalCoefficient
                .SL(i).PGADL = WorkingRecord.StateLimits(i).PgaDl
                .SL(i).s = WorkingRecord.StateLimits(i)._s
                .SL(i).TCStar = WorkingRecord.StateLimits(i).TcStar
                .SL(i).tr = WorkingRecord.StateLimits(i).ReturnPeriod
            Next
            .StatoLimiteRiferimento = WorkingRecord.ReferenceLimitState
            .TempoRiferimento = WorkingRecord.ReferencePeriod
            .TipoOperaOSP = WorkingRecord.WorkTypeOsp
            .TipoStruttura = WorkingRecord.StructureType
            .Us = WorkingRecord.UseCoefficient
            .VitaNominale = WorkingRecord.NominalLife
            .VitaRiferimento = WorkingRecord.ReferenceLife
            .ZonaSismica = WorkingRecord.SeismicZone
        End With
        Return DllParameters
    End Function
    ''' <summary>
    ''' Resets WorkingRecord and the core CoefficientParams fields to starting values. ReDim without
    ''' Preserve allocates new arrays, so all eleven StateLimits entries and all five StructureData
    ''' values start at zero. This call must come before any conversion or print that indexes those
    ''' arrays.
    ''' </summary>
    Public Sub Parametri_Sismici_AzzeraVariabili()
        Dim j As Short
        With WorkingRecord
            ReDim .StateLimits(10)
            ReDim .StructureData(4)
            CoefficientParams.CoefficientCategory = 0
            ' ScaleFactor starts at 1 rather than 0; the OPCM printout shows the scale factor line
            ' only for values above zero.
            CoefficientParams.ScaleFactor = 1.0!
            CoefficientParams.SoilClass = 1
            CoefficientParams.CoefficientValue = 0.0!
            CoefficientParams.ReserveValueA = 0.0!
            CoefficientParams.ReserveValueB = 0.0!
            .ckl = ""                                 'Descrizione della zona
            .Longitude = 0                                        'Longitudine del sito
            .Latitude = 0                                         'Latitudine del sito
            .NominalLife = 0                                      'Vita nominale della struttura [anni]
            .ReferenceLife = 0                                    'Vita di riferimento della struttura [anni]
            .PeakAcceleration = 0
            .HorizontalSeismicCoefficient = 0
            .VerticalSeismicCoefficient = 0
            .ReferencePeriod = 0
            .WallsNoDisplacement = 0
            .SeismicZone = 0
            .ReferenceLimitState = 0                              'Stato limite di riferimento
            ' This covers the four entries the NTC report prints; the ReDim above has already
            ' cleared them, along with the rest.
            For j = 1 To 4
                .StateLimits(j).ReturnPeriod = 0                  'Periodo di ritorno [Tr]
                .StateLimits(j).GroundAcceleration = 0            'Accelerazione di riferimento al sito
                .StateLimits(j).F0 = 0                            'Fattore di amplificazione spettrale massimo
                .StateLimits(j).TcStar = 0                        'Periodo inizio tratto a velocita' costante
            Next
            .SoilCategory = ""                                    'Categoria del suolo
            .TopographicCategory = ""
            .UseClass = 0
            .StructureType = 0
            .WorkTypeOsp = 0
            .WallHeight = 0     'Altezza Paratia
            .UseCoefficient = 0
        End With
    End Sub
    ''' <summary>
    ''' Formats the value with the pattern held in string-table entry 20464, through VB's Format
    ''' function.
    ''' </summary>
    Public Function Formats(ByRef a As Object) As String
        Dim s As String
        s = Format(a, StringTable.AppoggioLngStr(20464))
        Return s
    End Function
    '----------------------------------- STAMPA OPCM --------------------------------------------
    Public Sub Stampa_CoefficientiSismici_OPCM(ByRef a As TextControl)
        Dim text As String
        ' Nothing is printed unless both the category and the coefficient value are positive;
        ' after the reset both are zero, so a fresh record prints nothing here.
        If CoefficientParams.CoefficientCategory > 0 And CoefficientParams.CoefficientValue > 0.0! Then
            ' Categories 6 to 8 get a different heading line from every other positive category.
            If (CoefficientParams.CoefficientCategory >= 6 And CoefficientParams.CoefficientCategory <= 8) Then
                text = StringTable.AppoggioLngStr(20458)
            Else
                text = StringTable.AppoggioLngStr(20363)
            End If
            ReportHelpers.StampaF(a, text, False, False, 0, 0)
            text = StringTable.AppoggioLngStr(20392)
            ReportHelpers.StampaF(a, text, False, False, 0, 0)
            ' Below 5 prints the category number and the coefficient value; above 5 prints a fixed
            ' line chosen for 6, 7 or 8; exactly 5 prints neither. For example, category 3 with
            ' value 0.25 gives the heading from entry 20363, the line from 20392, then lines
            ' carrying 3 and 0.25.
            If CoefficientParams.CoefficientCategory < 5 Then
                text = StringTable.AppoggioLngStr(19567) & CoefficientParams.CoefficientCategory & StringTable.AppoggioLngStr(19481)
                ReportHelpers.StampaF(a, text, False, False, 0, 0)
                text = StringTable.AppoggioLngStr(19486) & CoefficientParams.CoefficientValue & StringTable.AppoggioLngStr(19481)
                ReportHelpers.StampaF(a, text, False, False, 0, 0)
            ElseIf CoefficientParams.CoefficientCategory > 5 Then
                Select Case CoefficientParams.CoefficientCategory
                    Case 6
                        text = StringTable.AppoggioLngStr(19514)
                    Case 7
                        text = StringTable.AppoggioLngStr(19665)
                    Case 8
                        text = StringTable.AppoggioLngStr(19656)
                End Select
                ReportHelpers.StampaF(a, text, False, False, 0, 0)
            End If
            ' Soil class and scale factor lines appear only for categories up to 4; a soil class
            ' outside 0 to 6 adds no label, so the line carries only its prefix and suffix.
            If CoefficientParams.CoefficientCategory <= 4 Then
                text = StringTable.AppoggioLngStr(19687)
                Select Case CoefficientParams.SoilClass
                    Case 0
                        text &= StringTable.AppoggioLngStr(19590)
                    Case 1
                        text &= StringTable.AppoggioLngStr(19588)
                    Case 2
                        text &= StringTable.AppoggioLngStr(19594)
                    Case 3
                        text &= StringTable.AppoggioLngStr(19592)
                    Case 4
                        text &= StringTable.AppoggioLngStr(19598)
                    Case 5
                        text &= StringTable.AppoggioLngStr(19596)
                    Case 6
                        text &= StringTable.AppoggioLngStr(19633)
                End Select
                ReportHelpers.StampaF(a, text & StringTable.AppoggioLngStr(19481), False, False, 0, 0)
                ' A zero or negative scale factor suppresses this line.
                If CoefficientParams.ScaleFactor > 0 Then
                    text = StringTable.AppoggioLngStr(19630) & CoefficientParams.ScaleFactor & StringTable.AppoggioLngStr(19481)                  'Stampa di kh
                    ReportHelpers.StampaF(a, text, False, False, 0, 0)
                End If
            End If
        End If
    End Sub
    '----------------------------------- STAMPA NTC --------------------------------------------
    Public Sub Stampa_CoefficientiSismici_NTC(ByRef a As TextControl, ByRef x As Integer, ByRef y As Short, ByRef Manuale As Boolean)
        ' Any runtime error in this routine continues with the next statement instead of reaching
        ' the caller.
        On Error Resume Next
        Dim text, t1, t2, title As String
        Dim i As Short
        ' A ground acceleration for the first state limit below 1e-8, as the reset leaves it, is
        ' treated as no NTC data, and the routine prints nothing.
        If WorkingRecord.StateLimits(1).GroundAcceleration < 0.00000001 Then Exit Sub
        Dim tabFormat(,) As Single 'Tabella di formattazione
        Dim coeffSismici(,) As String 'Tabella dei dati sismici
        Dim npr, pr, pr2 As String
        npr = "" : npr = "" : pr = ""
        title = StringTable.AppoggioLngStr(19034)                   'PARAMETRI SISMICI
        ReportHelpers.StampaF(a, title, True, False, 0, 0)
        ' Manuale only selects the line printed under the heading: the manual-entry text, or the
        ' entry 19197 text that is appended after most fields in this routine.
        If Manuale Then
            t1 = StringTable.AppoggioLngStr(19041)              ' dall'Immissione manuale dei dati
            ReportHelpers.StampaF(a, t1, False, False, 0, 0)
        Else
            ReportHelpers.StampaF(a, StringTable.AppoggioLngStr(19197), False, False, 0, 0)
        End If
        title = StringTable.AppoggioLngStr(19176)
        ReportHelpers.StampaF(a, title, True, False, 0, 0)
        ' Rows and columns are used from index 1; index 0 of each dimension stays at zero. Each of
        ' rows 1 to 3 holds a pair of values handed to Manage_TabTx.
        ReDim tabFormat(3, 2)
        tabFormat(1, 1) = 1 : tabFormat(1, 2) = 1                                       ' Tabella di formattazione
        tabFormat(2, 1) = 10 : tabFormat(2, 2) = 2
        tabFormat(3, 1) = 10.1 : tabFormat(3, 2) = 1
        ReportHelpers.Manage_TabTx(a, tabFormat)
        t1 = "" : t2 = "" : npr = "" : pr = "" : pr2 = ""
        With WorkingRecord
            ' Description, latitude, longitude, structure type, use class and both life values are
            ' built into the single string t1 and printed in one call.
            t1 = StringTable.AppoggioLngStr(19102) & .ckl & StringTable.AppoggioLngStr(19197)
            t1 &= StringTable.AppoggioLngStr(19287) & Formats(.Latitude) & StringTable.AppoggioLngStr(19197)
            t1 &= StringTable.AppoggioLngStr(19259) & Formats(.Longitude) & StringTable.AppoggioLngStr(19197)
            npr = ""
            ' StructureType 1 to 3 and, below, UseClass 1 to 4 map to labels; any other value,
            ' including 0 after the reset, leaves npr empty, so the label line prints with no
            ' value.
            Select Case .StructureType
                Case 1 : npr = StringTable.AppoggioLngStr(19236)
                Case 2 : npr = StringTable.AppoggioLngStr(19442)
                Case 3 : npr = StringTable.AppoggioLngStr(29764)
            End Select
            t1 &= StringTable.AppoggioLngStr(29804) & npr & StringTable.AppoggioLngStr(19197)
            npr = ""
            Select Case .UseClass
                Case 1 : npr = StringTable.AppoggioLngStr(29711)
                Case 2 : npr = StringTable.AppoggioLngStr(32011)
                Case 3 : npr = StringTable.AppoggioLngStr(31678)
                Case 4 : npr = StringTable.AppoggioLngStr(30800)
            End Select
            t1 &= StringTable.AppoggioLngStr(30814) & npr & StringTable.AppoggioLngStr(19197)
            t1 &= StringTable.AppoggioLngStr(30798) & Formats(.NominalLife) & StringTable.AppoggioLngStr(25205)
            t1 &= StringTable.AppoggioLngStr(25187) & Formats(.ReferenceLife) & StringTable.AppoggioLngStr(25205)
            ReportHelpers.StampaF(a, t1, False, False, 0, 0)
            title = StringTable.AppoggioLngStr(25108)                                   'Sito di appartenenza
            ReportHelpers.StampaF(a, title, True, False, 0, 0)
            text = StringTable.AppoggioLngStr(25127) & .SoilCategory & StringTable.AppoggioLngStr(19197)
            text &= StringTable.AppoggioLngStr(25290) & .TopographicCategory & StringTable.AppoggioLngStr(19197)
            ReportHelpers.StampaF(a, text & StringTable.AppoggioLngStr(19197), False, False, 0, 0)

            ' Indexes 1 to 5 are used. Row 1 holds column headings and rows 2 to 5 hold the four
            ' state limits in order, row i reading StateLimits(i - 1), so row 3 shows
            ' StateLimits(2). Row 0 and column 0 stay Nothing.
            ReDim coeffSismici(5, 5)
            coeffSismici(1, 1) = StringTable.AppoggioLngStr(25317)                                                                    'tabella dei dati sismici
            coeffSismici(1, 2) = StringTable.AppoggioLngStr(25247)
            coeffSismici(1, 3) = StringTable.AppoggioLngStr(25251)
            coeffSismici(1, 4) = StringTable.AppoggioLngStr(25412)
            coeffSismici(1, 5) = StringTable.AppoggioLngStr(25463)
            coeffSismici(2, 1) = StringTable.AppoggioLngStr(25470) ' SLO
            coeffSismici(3, 1) = StringTable.AppoggioLngStr(25447) 'SLD
            coeffSismici(4, 1) = StringTable.AppoggioLngStr(25364) 'SLV
            coeffSismici(5, 1) = StringTable.AppoggioLngStr(25379) 'SLC
            For i = 2 To 5
                coeffSismici(i, 2) = Formats(.StateLimits(i - 1).ReturnPeriod)                      ' periodo di ritorno
                coeffSismici(i, 3) = Formats(.StateLimits(i - 1).GroundAcceleration)                ' acceleraz max al sito ag/g
                coeffSismici(i, 4) = Formats(.StateLimits(i - 1).F0)
                coeffSismici(i, 5) = Formats(.StateLimits(i - 1).TcStar)
            Next i
            ' x and y are passed by reference straight through to TxInserisciTabella for both
            ' tables.
            ReportHelpers.TxInserisciTabella(a, coeffSismici, x, y, 0, False)
            ReportHelpers.StampaF(a, StringTable.AppoggioLngStr(25390), False, False, 0, 0)
            title = StringTable.AppoggioLngStr(25515)
            ReportHelpers.StampaF(a, title, True, False, 0, 0)
            ReportHelpers.StampaF(a, StringTable.AppoggioLngStr(19197), False, False, 0, 0)

            npr = ""
            ' Only WorkTypeOsp 3 fills pr, pr2 and t2, which were cleared before the With block.
            ' For other values the Len checks below add nothing, and only the work-type line is
            ' printed. Both extra lines append the length unit for ProjectState.UserUnit.
            Select Case .WorkTypeOsp
                Case 1 : npr = StringTable.AppoggioLngStr(24707)
                Case 2 : npr = StringTable.AppoggioLngStr(24976)
                Case 3 : npr = StringTable.AppoggioLngStr(25013)
                    pr = StringTable.AppoggioLngStr(25021) & Formats(.WallHeight) & StringTable.AppoggioLngStr(28286) _
                        & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & StringTable.AppoggioLngStr(27765)
                    pr2 = StringTable.AppoggioLngStr(27771) & Formats(.UseCoefficient) & StringTable.AppoggioLngStr(28286) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & StringTable.AppoggioLngStr(27765)
                    ' The horizontal coefficient is concatenated directly rather than through
                    ' Formats, so it uses VB's default conversion of a Double to text.
                    t2 = StringTable.AppoggioLngStr(27664) & .StateLimits(1).HorizontalCoefficient & StringTable.AppoggioLngStr(19197)
            End Select
            t1 = StringTable.AppoggioLngStr(27843) & npr & StringTable.AppoggioLngStr(19197)
            If Len(pr) > 0 Then t1 = t1 & pr & StringTable.AppoggioLngStr(19197)
            If Len(pr2) > 0 Then t1 = t1 & pr2 & StringTable.AppoggioLngStr(19197)
            If Len(t2) > 0 Then t1 = t1 & t2 & StringTable.AppoggioLngStr(19197)
            ReportHelpers.StampaF(a, t1 & StringTable.AppoggioLngStr(19197), False, False, 0, 0)
            ' The same grid is reused for the second table; every cell in rows 1 to 5 and columns
            ' 1 to 5 is overwritten below, so nothing from the first table carries over.
            coeffSismici(1, 1) = StringTable.AppoggioLngStr(25317)                                                                                 'tabella dei dati sismici

            coeffSismici(1, 2) = StringTable.AppoggioLngStr(27892)
            coeffSismici(1, 3) = StringTable.AppoggioLngStr(27927)
            coeffSismici(1, 4) = StringTable.AppoggioLngStr(27933)
            coeffSismici(1, 5) = StringTable.AppoggioLngStr(27433)
            coeffSismici(2, 1) = StringTable.AppoggioLngStr(25470) ' SLO
            coeffSismici(3, 1) = StringTable.AppoggioLngStr(25447) 'SLD
            coeffSismici(4, 1) = StringTable.AppoggioLngStr(25364) 'SLV
            coeffSismici(5, 1) = StringTable.AppoggioLngStr(25379) 'SLC
            For i = 2 To 5
                coeffSismici(i, 2) = Formats(.StateLimits(i - 1).MaxAcceleration)
                coeffSismici(i, 3) = Formats(.StateLimits(i - 1).Beta)
                coeffSismici(i, 4) = Formats(.StateLimits(i - 1).HorizontalCoefficient)
                coeffSismici(i, 5) = Formats(.StateLimits(i - 1).VerticalCoefficient)
            Next
            ReportHelpers.TxInserisciTabella(a, coeffSismici, x, y, 0, False)
            ReportHelpers.StampaF(a, StringTable.AppoggioLngStr(19197), False, False, 0, 0)
        End With
    End Sub
#Region " Classi/Structs"

    ''' <summary>
    ''' In this module the reset sets CoefficientCategory, SoilClass, ScaleFactor, CoefficientValue
    ''' and the two ReserveValue fields, and the OPCM printout reads the first four of those.
    ''' </summary>
    Public Structure CoefficientData                   'Dichiarazione struttura Parametri sismici (vecchia normativa)
        Dim CoefficientCategory As Short
        Dim SoilClass As Short
        Dim ScaleFactor As Single
        Dim ReserveValueA As Single
        Dim ReserveValueB As Single
        Dim CoefficientValue As Single
        Dim _s As Single
        Dim ExtraValueA As Single
        Dim ExtraValueB As Single
        Dim ExtraValueC As Single
        Dim ExtraValueD As Single
        Dim ExtraValueE As Single
        Dim ExtraValueF As Single
        Dim ExtraValueG As Single
    End Structure
    Public Structure AuxiliaryData
        Dim AuxiliaryWeight As Single
        Dim AuxiliaryCount As Short
        Dim AuxiliaryFactorA As Single
        Dim AuxiliaryFactorB As Single
        Dim AuxiliaryFactorC As Single
        Dim AuxiliaryFactorD As Single
    End Structure
    ''' <summary>
    ''' The conversions move the first twelve fields to and from the SL entries of PStruct; the four
    ''' Auxiliary fields are not part of that exchange.
    ''' </summary>
    Public Structure StateLimitRecord                          'Dichiarazione struttura Parametri sismici per stato limite
        Dim ReturnPeriod As Double                             'Periodo di ritorno [anno]
        Dim GroundAcceleration As Double                       'Accelerazione al sito [m/s2]
        Dim F0 As Double                                       'Valore max del fattore di amplificazione dello spettro
        Dim TcStar As Double                                   'Periodo inizio tratto a velocità costante [s]
        Dim HorizontalCoefficient As Double                    'Coefficiente sismico orizzontale
        Dim VerticalCoefficient As Double                      'Coefficiente sismico verticale
        Dim Beta As Double                                     'Coefficiente di riduzione
        Dim MaxAcceleration As Double                          'Accelerazione massima attesa al sito [m/s2]
        Dim Khi As Double                                      'Coefficiente sismico orizzontale per stabilità globale
        Dim Alpha As Double
        Dim PgaDl As Double
        Dim _s As Double
        Dim AuxiliaryValue As Double
        Dim AuxiliaryCode As Short
        Dim AuxiliaryKind As Short
        Dim AuxiliaryAmount As Double
    End Structure
    Public Structure SeismicRecord                             'Dichiarazione struttura Parametri sismici (nuova normativa)
        Dim ckl As String
        Dim Latitude As Double
        Dim Longitude As Double
        Dim UseClass As Short
        Dim StructureType As Short
        Dim WorkTypeOsp As Short
        Dim SoilCategory As String
        Dim TopographicCategory As String
        Dim UseCoefficient As Double
        Dim WallHeight As Double
        Dim NominalLife As Double
        Dim ReferenceLife As Double
        Dim ReferencePeriod As Double
        ''' <summary>
        ''' VBFixedArray only describes the size for VB file I/O and allocates nothing, so
        ''' StateLimits is Nothing in a new record until the reset ReDims it to indexes 0 to 10.
        ''' </summary>
        <VBFixedArray(10)> Dim StateLimits() As StateLimitRecord
        Dim WallsNoDisplacement As Double
        Dim HorizontalSeismicCoefficient As Double
        Dim VerticalSeismicCoefficient As Double
        Dim SeismicZone As Double
        ''' <summary>
        ''' The conversions exchange this array with DatiStruttura, and the reset gives it five
        ''' elements.
        ''' </summary>
        Dim StructureData() As Double
        Dim UnusedValuesA() As Double
        Dim UnusedValuesB() As Double
        Dim PeakAcceleration As Double
        Dim ReferenceLimitState As Short
    End Structure
#End Region
End Module
