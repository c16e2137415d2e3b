''' <summary>
''' Builds a text report of the current survey's design values, ending lines with "&lt;/h3&gt;"
''' tags. It reads soil and pile data from PileCalculator.CurrentSurvey, plan dimensions from
''' FoundationAnalysis.Project, and units from the ProjectState.UnitConversions entry selected by
''' ProjectState.UserUnit. Each label comes from HelpModule.LookupTranslation, called with a numeric
''' key and a text argument. The two builders emit the same labels in the same order.
''' RilevatoStampaOld prints raw stored values, while RilevatoStampa converts them with the unit
''' factors and formats them through F2.
''' </summary>
Module ReportBuilder

#Region "STAMPA OLD"
    ''' <summary>
    ''' Values are concatenated with their default Double-to-String conversion. No unit factor is
    ''' applied, so the stored internal numbers appear beside the user's unit label. The decimal
    ''' separator follows the thread culture: 1.5 prints as "1,5" under an Italian culture.
    ''' </summary>
    Public Function RilevatoStampaOld() As String
        Dim sTmp As String = "</h3>"
        ' Inside the With block, every leading-dot member refers to CurrentSurvey. B and l are
        ' read from FoundationAnalysis.Project instead.
        With PileCalculator.CurrentSurvey
            sTmp &= HelpModule.LookupTranslation(556, "VALORI RILEVATI DI PROGETTO") & "" & .Description & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1160, "Dimensioni di progetto") & ""
            sTmp &= HelpModule.LookupTranslation(1162, "") & "" & FoundationAnalysis.Project.B & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1161, "") & "" & .BaseUpper & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1163, "") & "" & FoundationAnalysis.Project.l & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1181, "") & "" & .Reserved3 & "% "
            sTmp &= "</h3>"
            sTmp &= HelpModule.LookupTranslation(1159, "") & "" & .SpecificWeight & ""
            sTmp &= HelpModule.LookupTranslation(493, "") & "" & .FrictionAngle & "% "
            ' Cohesion is written only when it is strictly positive. For zero or negative values,
            ' both the label and the number are left out.
            If .Cohesion > 0 Then sTmp &= HelpModule.LookupTranslation(494, "") & "" & .Cohesion & ""
            sTmp &= "</h3>"
            sTmp &= HelpModule.LookupTranslation(1168, "LUNGHEZZE NETTE MENSOLE C.A.") & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1169, "") & "" & .Piles.Diameter & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1170, "") & "" & .Piles.Length & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1171, "") & "" & .Piles.SpacingX & "x " & .Piles.SpacingZ & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1172, "") & "" & .Piles.FirstPositionX & "x " & .Piles.LastPositionX & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1173, "") & "" & .Piles.FirstPositionZ & "x " & .Piles.LastPositionZ & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            ' Load limit and elasticity follow the same rule: each is omitted unless it is greater
            ' than zero.
            If .Piles.LoadLimit > 0 Then sTmp &= HelpModule.LookupTranslation(1175, "") & "" & .Piles.LoadLimit & ""
            If .Piles.Elasticity > 0 Then sTmp &= HelpModule.LookupTranslation(1178, "") & "" & .Piles.Elasticity & ""
            sTmp &= "</h3>"
            sTmp &= HelpModule.LookupTranslation(267, "SEZIONI DI CONTENIMENTO") & ""
            ' Each hydraulic value gets its own positive test, so either one can appear without
            ' the other.
            If .Hydraulics.Reserved1 > 0 Then sTmp &= HelpModule.LookupTranslation(1180, "") & "" & .Hydraulics.Reserved1 & ""
            If .Hydraulics.Reserved2 > 0 Then sTmp &= HelpModule.LookupTranslation(1174, "") & "" & .Hydraulics.Reserved2 & ""
        End With

        Return sTmp
    End Function
#End Region

#Region "STAMPA"
    ''' <summary>
    ''' Example: 12.3456 gives "12.35" and 1.5 gives "1.50". The separator is always "." whatever
    ''' the machine's culture, so the report matches across locales.
    ''' </summary>
    Private Function F2(ByVal a As Double) As String ' formatta un double con due decimali in formato invariante
        Return a.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Uses the same translation keys and line order as RilevatoStampaOld. Each stored value is
    ''' divided by a factor from the user's conversion entry before F2 formats it. Example: with a
    ''' LengthFactor of 0.01, a stored B of 2.5 prints as "250.00" followed by that entry's
    ''' LengthUnit.
    ''' </summary>
    Public Function RilevatoStampa() As String
        Dim sTmp As String = "</h3>"
        With PileCalculator.CurrentSurvey
            sTmp &= HelpModule.LookupTranslation(556, "VALORI RILEVATI DI PROGETTO") & "" & .Description & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1160, "Dimensioni di progetto") & ""
            ' One conversion entry supplies both the divisor and the unit suffix, so number and
            ' label always come from the same unit system.
            sTmp &= HelpModule.LookupTranslation(1162, "") & "" & F2(FoundationAnalysis.Project.B / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1161, "") & "" & F2(.BaseUpper / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1163, "") & "" & F2(FoundationAnalysis.Project.l / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            ' Reserved3 and FrictionAngle are only rounded by F2, with no unit factor, because
            ' they are printed as plain numbers.
            sTmp &= HelpModule.LookupTranslation(1181, "") & "" & F2(.Reserved3) & "% "
            sTmp &= "</h3>"
            ' Specific weight uses UnitWeightFactor rather than LengthFactor, and no unit suffix
            ' is appended.
            sTmp &= HelpModule.LookupTranslation(1159, "") & "" & F2(.SpecificWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor) & ""
            sTmp &= HelpModule.LookupTranslation(493, "") & "" & F2(.FrictionAngle) & "% "
            ' The positive test looks at the stored cohesion before the division by
            ' PressureFactor.
            If .Cohesion > 0 Then sTmp &= HelpModule.LookupTranslation(494, "") & "" & F2(.Cohesion / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor) & ""
            sTmp &= "</h3>"
            sTmp &= HelpModule.LookupTranslation(1168, "LUNGHEZZE NETTE MENSOLE C.A.") & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1169, "") & "" & F2(.Piles.Diameter / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1170, "") & "" & F2(.Piles.Length / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            ' Both spacings are converted and formatted separately, then joined with " x ", and
            ' the unit suffix is written once at the end.
            sTmp &= HelpModule.LookupTranslation(1171, "") & "" & F2(.Piles.SpacingX / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & " x " & F2(.Piles.SpacingZ / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1172, "") & "" & F2(.Piles.FirstPositionX / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & " x " & F2(.Piles.LastPositionX / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            sTmp &= HelpModule.LookupTranslation(1173, "") & "" & F2(.Piles.FirstPositionZ / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & " x " & F2(.Piles.LastPositionZ / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "</h3>"
            ' Both conditions test the raw stored value, so a line appears exactly when it would
            ' have appeared in the old builder.
            If .Piles.LoadLimit > 0 Then sTmp &= HelpModule.LookupTranslation(1175, "") & "" & F2(.Piles.LoadLimit / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & ""
            If .Piles.Elasticity > 0 Then sTmp &= HelpModule.LookupTranslation(1178, "") & "" & F2(.Piles.Elasticity / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor) & ""
            sTmp &= "</h3>"
            sTmp &= HelpModule.LookupTranslation(267, "SEZIONI DI CONTENIMENTO") & ""
            ' Hydraulic values are formatted with F2 but not divided by any factor. Each keeps its
            ' own strictly-positive test.
            If .Hydraulics.Reserved1 > 0 Then sTmp &= HelpModule.LookupTranslation(1180, "") & "" & F2(.Hydraulics.Reserved1) & ""
            If .Hydraulics.Reserved2 > 0 Then sTmp &= HelpModule.LookupTranslation(1174, "") & "" & F2(.Hydraulics.Reserved2) & ""
        End With

        Return sTmp
    End Function


#End Region

End Module
