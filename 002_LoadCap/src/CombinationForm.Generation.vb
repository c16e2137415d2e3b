' Keeps the project's list of load combinations in ProjectState.Layers, where each row has a
' caption and a set of partial factors, and edits the grids of the form. The generate handler
' picks a preset list from the letters in ProjectState.Factors.StandardName, rebuilds Layers from
' index 1 and calls LoadAzioniResistenze so the grids show the result. GeneraCombinazioneSLU, SLD
' and SLE each write one row through ScriviCombinazione and leave the reload to their caller. The
' OK handler writes the list back with SaveAzioniResistenze before closing. Every row written here
' gets Index 1, and index 0 of Layers is never set.
Partial Class CombinationForm
    Inherits Form

    ''' <summary>
    ''' Rebuilds ProjectState.Layers as a fixed preset, then reloads the grids through
    ''' LoadAzioniResistenze. Each preset writes its rows in ascending order, and each new row first
    ''' needs Layers grown by one, so that its index exists.
    ''' </summary>
    Private Sub CmdGeneraCombinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' icont holds the current upper bound of Layers while a preset grows it one row at a
            ' time, so each ReDim Preserve below adds exactly one row.
            Dim icont As Integer
            ' NRAggiunte and NRTot stay 0.0 for the whole method; they are only copied into
            ' OffsetValue and Slope of some rows.
            Dim NRAggiunte As Single = 0.0
            Dim NRTot As Single = 0.0

            Dim memo_corr As Integer

            ' String.Contains is case-sensitive and S is tested first. A name holding both S and U
            ' therefore gives preset 9, and a name with none of S, U or T gives preset 0.
            If ProjectState.Factors.StandardName.Contains("S") Then
                memo_corr = 9
            ElseIf ProjectState.Factors.StandardName.Contains("U") Or ProjectState.Factors.StandardName.Contains("T") Then
                memo_corr = 8
            Else
                memo_corr = 0
            End If


            ' Each branch cuts Layers down to upper bound 1 or 2 before it writes, and each branch
            ' ends with LoadAzioniResistenze, so the grids show the list just built.
            Select Case memo_corr
                Case 8
                    ' This ReDim sets the upper bound of Layers to 1 and discards the entries
                    ' already there, so no field such as Parameters.Kh carries over from the
                    ' previous list.
                    ReDim ProjectState.Layers(1)

                    ' These ReDims give PsiMin and PsiMax an upper bound of 1, so index 1 can be
                    ' written below. Index 0 of either array is never set.
                    ReDim Preserve ProjectState.Layers(1).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(1).Geometry.PsiMax(1)

                    ' Serviceability row: every factor is 1.
                    ProjectState.Layers(1).Index = 1
                    ProjectState.Layers(1).Caption = "SLE"
                    ProjectState.Layers(1).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(1).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(1).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(1).Geometry.PermanentiStrutturali = 1.0
                    ProjectState.Layers(1).Geometry.PermanentiNonStrutturali_G2 = 1
                    ProjectState.Layers(1).Geometry.Accidentale = 1.0
                    ProjectState.Layers(1).Geometry.Sisma = 1.0
                    ProjectState.Layers(1).Geometry.Cs = 1.0


                    ' Without a positive PressioneVentoFalda the list stops at bound 2. A third
                    ' combination left from an earlier run was already dropped by the first ReDim.
                    ReDim Preserve ProjectState.Layers(2)

                    ReDim Preserve ProjectState.Layers(2).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(2).Geometry.PsiMax(1)

                    ' Row 2 multiplies PesoProprioStrutturale and Sisma by 1.25 and
                    ' PermanentiStrutturali by 1.4. The other factors stay at 1.
                    ProjectState.Layers(2).Index = 1
                    ProjectState.Layers(2).Caption = "SLU A1"
                    ProjectState.Layers(2).Geometry.PesoProprioStrutturale = 1.25
                    ProjectState.Layers(2).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(2).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(2).Geometry.PermanentiStrutturali = 1.4
                    ProjectState.Layers(2).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(2).Geometry.Accidentale = 1.0
                    ProjectState.Layers(2).Geometry.Sisma = 1.25
                    ProjectState.Layers(2).Geometry.Cs = 1.0

                    ' A positive PressioneFalda adds a third row with the same factors as row 2;
                    ' only the caption differs. With zero or negative pressure, the list ends at
                    ' row 2.
                    If FoundationAnalysis.State.PressioneFalda > 0 Then
                        ReDim Preserve ProjectState.Layers(3)

                        ReDim Preserve ProjectState.Layers(3).Geometry.PsiMin(1)
                        ReDim Preserve ProjectState.Layers(3).Geometry.PsiMax(1)

                        ProjectState.Layers(3).Index = 1
                        ProjectState.Layers(3).Caption = "SLU A2"
                        ProjectState.Layers(3).Geometry.PesoProprioStrutturale = 1.25
                        ProjectState.Layers(3).Geometry.PsiMin(1) = 1.0
                        ProjectState.Layers(3).Geometry.PsiMax(1) = 1.0
                        ProjectState.Layers(3).Geometry.PermanentiStrutturali = 1.4
                        ProjectState.Layers(3).Geometry.PermanentiNonStrutturali_G2 = 1.0
                        ProjectState.Layers(3).Geometry.Accidentale = 1.0
                        ProjectState.Layers(3).Geometry.Sisma = 1.25
                        ProjectState.Layers(3).Geometry.Cs = 1.0

                        ' When the third row exists, LoadAzioniResistenze runs here and again
                        ' after End If, so the grids reload twice.
                        LoadAzioniResistenze()

                    End If

                    LoadAzioniResistenze()


                ' Preset 9 builds a structural row, then an optional drainage row, then a seismic
                ' lateral row and a vertical row. The list ends at bound 3 without groundwater
                ' pressure and at bound 4 with it.
                Case 9
                    icont = 1
                    ' This ReDim has no Preserve, so it drops every earlier row, and any field not
                    ' assigned below starts from its default.
                    ReDim ProjectState.Layers(icont)
                    ReDim ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU STR"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ' The pair 1.1 for PsiMin and 2.3 for PsiMax is what GeneraCombinazioneSLU
                    ' writes for set R3, where rScorrimento goes to PsiMin and rCapacita to
                    ' PsiMax.
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.1
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 2.3
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2

                    If FoundationAnalysis.State.PressioneFalda > 0 Then

                        ' This row exists only when PressioneFalda is positive, which moves every
                        ' later row down by one index.
                        icont = 2
                        ReDim Preserve ProjectState.Layers(icont)
                        ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                        ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                        ProjectState.Layers(icont).Index = 1
                        ' The caption comes from translation entry 457, with the given fallback
                        ' text, and is made upper case here. Presets 2, 4 and 5 keep that entry's
                        ' own casing.
                        ProjectState.Layers(icont).Caption = HelpModule.LookupTranslation(457, "SLU STR Drenaggi").ToUpper()
                        ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                        ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.1
                        ' 1.8 is the capacity factor that GeneraCombinazioneSLU writes for set R2.
                        ' Cs is 1 here, while the other rows of this preset use 2.
                        ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.8
                        ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                        ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                        ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                        ProjectState.Layers(icont).Geometry.Sisma = 1.0
                        ProjectState.Layers(icont).Geometry.Cs = 1

                    End If
                    ' icont is 1 or 2 here, depending on the branch above, so the seismic row
                    ' lands at index 2 or 3. Example: with PressioneFalda 0 the rows are 1 SLU
                    ' STR, 2 SLU GEO LAT sisma and 3 SLU STR Verticale.
                    icont = icont + 1
                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU GEO LAT sisma"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2
                    ' Kh is set to 1, the same value ScriviCombinazione writes when sismico is
                    ' True. Only the two rows after the optional drainage row get it in this
                    ' preset.
                    ProjectState.Layers(icont).Parameters.Kh = 1

                    ' The grids reload here with the list up to the seismic row, and again after
                    ' the vertical row is added.
                    LoadAzioniResistenze()

                    icont = icont + 1
                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU STR Verticale"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2
                    ProjectState.Layers(icont).Parameters.Kh = 1

                    LoadAzioniResistenze()


                ' One row whose caption comes from translation entry 453, with both resistance
                ' factors at 3.0 and every other factor at 1 except Cs.
                Case 0, 6, 7
                    ReDim ProjectState.Layers(1)
                    ReDim ProjectState.Layers(1).Geometry.PsiMin(1)
                    ReDim ProjectState.Layers(1).Geometry.PsiMax(1)

                    ProjectState.Layers(1).Index = 1
                    ProjectState.Layers(1).Caption = HelpModule.LookupTranslation(453, "")
                    ProjectState.Layers(1).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(1).Geometry.PsiMin(1) = 3.0
                    ProjectState.Layers(1).Geometry.PsiMax(1) = 3.0
                    ProjectState.Layers(1).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(1).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(1).Geometry.Accidentale = 1.0
                    ProjectState.Layers(1).Geometry.Sisma = 1.0
                    ProjectState.Layers(1).Geometry.Cs = 2

                    LoadAzioniResistenze()

                Case 1

                    ' Two rows, both rebuilt from scratch by this ReDim, with identical factors;
                    ' only their captions differ.
                    ReDim ProjectState.Layers(2)

                    ReDim ProjectState.Layers(1).Geometry.PsiMin(1)
                    ReDim ProjectState.Layers(1).Geometry.PsiMax(1)

                    ReDim ProjectState.Layers(2).Geometry.PsiMin(1)
                    ReDim ProjectState.Layers(2).Geometry.PsiMax(1)

                    ProjectState.Layers(1).Index = 1
                    ProjectState.Layers(1).Caption = "SLU STR"
                    ProjectState.Layers(1).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(1).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(1).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(1).Geometry.PermanentiStrutturali = 1.0
                    ProjectState.Layers(1).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(1).Geometry.Accidentale = 1.0
                    ProjectState.Layers(1).Geometry.Sisma = 1.0
                    ProjectState.Layers(1).Geometry.Cs = 2

                    ProjectState.Layers(2).Index = 1
                    ProjectState.Layers(2).Caption = "SLU GEO"
                    ProjectState.Layers(2).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(2).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(2).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(2).Geometry.PermanentiStrutturali = 1.0
                    ProjectState.Layers(2).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(2).Geometry.Accidentale = 1.0
                    ProjectState.Layers(2).Geometry.Sisma = 1.0
                    ProjectState.Layers(2).Geometry.Cs = 2

                    LoadAzioniResistenze()

                Case 3

                    ReDim ProjectState.Layers(1)
                    ReDim ProjectState.Layers(1).Geometry.PsiMin(1)
                    ReDim ProjectState.Layers(1).Geometry.PsiMax(1)

                    ProjectState.Layers(1).Index = 1
                    ProjectState.Layers(1).Caption = "SLU SLIP"
                    ' One row with PesoProprioStrutturale raised to 1.6 and every other factor at
                    ' 1 except Cs.
                    ProjectState.Layers(1).Geometry.PesoProprioStrutturale = 1.6
                    ProjectState.Layers(1).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(1).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(1).Geometry.PermanentiStrutturali = 1.0
                    ProjectState.Layers(1).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(1).Geometry.Accidentale = 1.0
                    ProjectState.Layers(1).Geometry.Sisma = 1.0
                    ProjectState.Layers(1).Geometry.Cs = 2

                    LoadAzioniResistenze()


                ' Five rows. Unlike presets 8, 9, 0 and 1, this preset starts with ReDim Preserve.
                ' Rows past 1 are dropped, but any field of the old row 1 not assigned below, such
                ' as Parameters.Kh, keeps its earlier value.
                Case 2, 4

                    icont = 1

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU STR"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2

                    icont = 2

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU A1"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.25
                    ' Row 2 takes the M2 material factors and the R2 resistance pair of
                    ' GeneraCombinazioneSLU: 1.25, 1.4, 1.1 and 1.8.
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.1
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.8
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1.4
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.25
                    ProjectState.Layers(icont).Geometry.Cs = 2

                    'coeff molt parziale acqua in questo caso
                    ProjectState.Layers(icont).Parameters.OffsetValue = NRTot
                    ' NRTot and NRAggiunte are still 0.0 here, so OffsetValue and Slope are
                    ' written as 0.
                    ProjectState.Layers(icont).Parameters.Slope = NRAggiunte

                    icont = 3

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ' This row uses the same translated caption as preset 9 but is not made upper
                    ' case. Row 4 then carries the literal text of the fallback.
                    ProjectState.Layers(icont).Caption = HelpModule.LookupTranslation(457, "SLU STR Drenaggi")
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.25
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.1
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.8
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1.4
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.25
                    ProjectState.Layers(icont).Geometry.Cs = 1

                    icont = 4

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU STR Drenaggi"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2
                    ProjectState.Layers(icont).Parameters.Kh = 1

                    ' The grids reload after row 4, and again after row 5 is added.
                    LoadAzioniResistenze()

                    icont = 5

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU GEO"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2
                    ProjectState.Layers(icont).Parameters.Kh = 1

                    LoadAzioniResistenze()

                ' Four rows, again started with ReDim Preserve at bound 1. Row 1 carries the R3
                ' pair 1.1 and 2.3 under an SLE caption, and rows 3 and 4 get Kh = 1.
                Case 5

                    icont = 1

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLE"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.1
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 2.3
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2

                    'coeff molt parziale acqua in questo caso
                    ProjectState.Layers(icont).Parameters.OffsetValue = NRTot
                    ' As in preset 2, both values are 0 at this point.
                    ProjectState.Layers(icont).Parameters.Slope = NRAggiunte


                    icont = 2

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = HelpModule.LookupTranslation(457, "SLU STR Drenaggi")
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.1
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 2.3
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 1

                    icont = 3

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU STR"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2
                    ProjectState.Layers(icont).Parameters.Kh = 1

                    icont = 4

                    ReDim Preserve ProjectState.Layers(icont)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMin(1)
                    ReDim Preserve ProjectState.Layers(icont).Geometry.PsiMax(1)

                    ProjectState.Layers(icont).Index = 1
                    ProjectState.Layers(icont).Caption = "SLU STR Drenaggi"
                    ProjectState.Layers(icont).Geometry.PesoProprioStrutturale = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMin(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PsiMax(1) = 1.0
                    ProjectState.Layers(icont).Geometry.PermanentiStrutturali = 1
                    ProjectState.Layers(icont).Geometry.PermanentiNonStrutturali_G2 = 1.0
                    ProjectState.Layers(icont).Geometry.Accidentale = 1.0
                    ProjectState.Layers(icont).Geometry.Sisma = 1.0
                    ProjectState.Layers(icont).Geometry.Cs = 2
                    ProjectState.Layers(icont).Parameters.Kh = 1

                    LoadAzioniResistenze()

            End Select

        Catch ex As Exception
            ' An exception stops the preset part-way and shows its message under the application
            ' title. Rows already written stay in Layers, and the grids may not have been
            ' reloaded.
            MessageBox.Show(ex.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the combinations through SaveAzioniResistenze before the form closes. Closing any
    ''' other way skips this save.
    ''' </summary>
    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveAzioniResistenze()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes the selected rows of MYGRID by moving the rows below them up over the selection,
    ''' then renumbering column 1 of the rows still filled.
    ''' </summary>
    Public Sub CancellaRiga(ByRef MYGRID As C1.Win.FlexGrid.C1FlexGrid)
        ' maxnr is the last filled row. If the selection starts below it, the shift loop does not
        ' run, and only the renumbering happens.
        Dim maxnr As Integer
        ' Any exception ends the method with a message. Rows already shifted stay shifted.
        Try
            Dim icont1 As Integer
            ' Column 1 marks a row as filled, and the first row with it empty ends the data; maxnr
            ' is the row before it. If no row has an empty column 1, maxnr is the last grid row.
            maxnr = MYGRID.Rows.Count - 1
            For icont1 = 1 To MYGRID.Rows.Count - 1
                ' Convert.ToString turns a Nothing cell into an empty string, so a cell that was
                ' never filled also ends the data.
                If Convert.ToString(MYGRID(icont1, 1)) = "" Then
                    maxnr = icont1 - 1
                    Exit For
                End If
            Next

            ' This is the number of selected rows, in either selection direction. For example, Row 3
            ' and RowSel 5 give 3, so row 3 takes row 6 and row 4 takes row 7.
            Dim dif As Integer = Math.Abs(MYGRID.RowSel - MYGRID.Row) + 1
            Dim iriga As Integer
            Dim icolon As Integer
            ' Rows are walked top-down so each source row, iriga + dif, is read before the loop
            ' overwrites it. The last dif rows up to maxnr take their values from the empty rows
            ' after the data or past the grid end, so they become blank.
            For iriga = Math.Min(MYGRID.Row, MYGRID.RowSel) To maxnr
                ' Fixed columns are skipped, so row headers do not move. Values are copied as
                ' text, so a typed cell value becomes a string after the shift.
                For icolon = MYGRID.Cols.Fixed To MYGRID.Cols.Count - 1
                    MYGRID(iriga, icolon) = If(iriga + dif < MYGRID.Rows.Count, Convert.ToString(MYGRID(iriga + dif, icolon)), "")
                Next icolon
            Next iriga

            ' Example, with column 1 not fixed: deleting row 3 from filled rows 1 to 6 leaves rows
            ' 1 to 5 filled, and this loop writes 1 to 5 into their column 1. Row 6 is now blank
            ' in column 1, so it is skipped.
            For iriga = 1 To maxnr
                If Convert.ToString(MYGRID(iriga, 1)) <> "" Then
                    MYGRID(iriga, 1) = CStr(iriga)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.Title)

        End Try
    End Sub

    ''' <summary>
    ''' Searches QlimOutGrid from row 1 down for the first row whose column 1 contains STRINGA. With
    ''' no match, the selection and scroll position stay as they were.
    ''' </summary>
    Public Sub SelezionaMinimi(ByRef STRINGA As String)
        For ii = 1 To QlimOutGrid.Rows.Count - 1
            If Convert.ToString(QlimOutGrid(ii, 1)).IndexOf(STRINGA) >= 0 Then
                ' The selection covers columns 1 to the last column of that row, and TopRow
                ' scrolls the row to the top of the view.
                QlimOutGrid.Select(ii, 1, ii, QlimOutGrid.Cols.Count - 1)
                QlimOutGrid.TopRow = ii
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ultimate limit state (SLU) row with the material set M1 or M2 (tan φ', c', cu) and the
    ''' resistance set R1, R2 or R3 (bearing, sliding). A seismic row also gets Kh = 1. riga is the
    ''' row to write; 0 adds a row after the last one. The caller reloads the grids.
    ''' </summary>
    Public Sub GeneraCombinazioneSLU(ByVal riga As Integer, ByVal setM As Integer, ByVal setR As Integer, ByVal sismico As Boolean)
        ' The defaults are the M1 and R1 sets, all 1. Any setM other than 2, and any setR other
        ' than 2 or 3, keeps them.
        Dim fi As Single = 1.0, c As Single = 1.0, cu As Single = 1.0
        Dim rCapacita As Single = 1.0, rScorrimento As Single = 1.0

        If setM = 2 Then
            fi = 1.25
            c = 1.25
            cu = 1.4
        End If

        Select Case setR
            Case 2
                rCapacita = 1.8
                rScorrimento = 1.1
            Case 3
                rCapacita = 2.3
                rScorrimento = 1.1
        End Select

        ' Example: setM 2, setR 3 and sismico True give the caption "SLU M2+R3 sisma" with fi
        ' 1.25, c 1.25, cu 1.4, rCapacita 2.3 and rScorrimento 1.1.
        ScriviCombinazione(riga, "SLU M" & setM & "+R" & setR & If(sismico, " sisma", ""), fi, c, cu, rCapacita, rScorrimento, sismico)
    End Sub

    ''' <summary>
    ''' Damage limit state (SLD): a seismic row with every factor 1.
    ''' </summary>
    Public Sub GeneraCombinazioneSLD(ByVal riga As Integer)
        ' Because sismico is True, the row also gets Kh = 1.
        ScriviCombinazione(riga, "SLD", 1.0, 1.0, 1.0, 1.0, 1.0, True)
    End Sub

    ''' <summary>
    ''' Serviceability limit state (SLE): every factor 1, as the SLE row of CmdGeneraCombinazione_Click.
    ''' </summary>
    Public Sub GeneraCombinazioneSLE(ByVal riga As Integer)
        ' Because sismico is False, Kh is left as it was on an existing row.
        ScriviCombinazione(riga, "SLE", 1.0, 1.0, 1.0, 1.0, 1.0, False)
    End Sub

    ''' <summary>
    ''' Writes one combination row with the fields CmdGeneraCombinazione_Click sets.
    ''' </summary>
    Private Sub ScriviCombinazione(ByVal riga As Integer, ByVal caption As String, ByVal fi As Single, ByVal c As Single, ByVal cu As Single, ByVal rCapacita As Single, ByVal rScorrimento As Single, ByVal sismico As Boolean)
        ' ultima stays 0 when Layers is Nothing, so the first row written lands at index 1, and
        ' index 0 is left unset.
        Dim ultima As Integer = 0
        If ProjectState.Layers IsNot Nothing Then ultima = ProjectState.Layers.GetUpperBound(0)
        ' Example: with upper bound 4, riga 0 becomes 5 and Layers grows to bound 5. riga 7 grows
        ' it to 7 and leaves rows 5 and 6 with default fields. riga 2 overwrites row 2 in place.
        If riga <= 0 Then riga = ultima + 1
        If riga > ultima Then ReDim Preserve ProjectState.Layers(riga)

        ' For a row that already exists, Preserve keeps the other entries of the two arrays. For a
        ' new row, it creates them with upper bound 1.
        ReDim Preserve ProjectState.Layers(riga).Geometry.PsiMin(1)
        ReDim Preserve ProjectState.Layers(riga).Geometry.PsiMax(1)

        ProjectState.Layers(riga).Index = 1
        ProjectState.Layers(riga).Caption = caption
        ' The arguments map onto fields that differ from their names: c goes to Sisma, cu to
        ' PermanentiStrutturali, rCapacita to PsiMax(1) and rScorrimento to PsiMin(1).
        ProjectState.Layers(riga).Geometry.PesoProprioStrutturale = fi
        ProjectState.Layers(riga).Geometry.Sisma = c
        ProjectState.Layers(riga).Geometry.PermanentiStrutturali = cu
        ProjectState.Layers(riga).Geometry.PermanentiNonStrutturali_G2 = 1.0
        ProjectState.Layers(riga).Geometry.Accidentale = 1.0
        ProjectState.Layers(riga).Geometry.PsiMax(1) = rCapacita
        ProjectState.Layers(riga).Geometry.PsiMin(1) = rScorrimento
        ' Cs is always 2 here, whereas some preset rows of CmdGeneraCombinazione_Click use 1.
        ProjectState.Layers(riga).Geometry.Cs = 2
        ' Kh is written only for a seismic row. Overwriting a seismic row with a non-seismic one
        ' keeps Kh at 1, and fields not set here, such as OffsetValue and Slope, keep their old
        ' values.
        If sismico Then ProjectState.Layers(riga).Parameters.Kh = 1
    End Sub


End Class
