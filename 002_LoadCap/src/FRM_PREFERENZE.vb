' Shows the program's preferences in a Preferences control and saves the user's choices. On load,
' the form fills Preferences from the registry through GetSetting and from OptionsLoader.Layout.
' The OK button writes the same values back to both places and closes the form. Cancel closes the
' form without writing any settings. Texture paths are kept under two registry application names:
' Aggiornamenti.KeyReg and DEFAULTTEXTURE.
Imports LoadCap.ClassPub
Imports Dormeto.Translation

Public Class FRM_PREFERENZE
    ''' <summary>
    ''' Registry application name used as a second store for texture paths. Load and OK both use it,
    ''' so the texture choice is shared outside Aggiornamenti.KeyReg.
    ''' </summary>
    Private Const DEFAULTTEXTURE = "DORMETO TEXTURES"


    Private Sub FRM_OPTION_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SyncWindowIcon(Me)

        ' The language is upper-cased before matching it against the LINGUA_ constants, and any
        ' language not listed falls back to Italian.
        Dim Lingua As String = ClassTranslate.Translate().CurrentLanguage
        Lingua = UCase(Lingua)

        Dim PathReg As String = Aggiornamenti.KeyReg

        ' Each caption is looked up by numeric id, and the second argument is the text to use when
        ' no translation is found.
        Me.Text = LookupTranslation(304, "PREFERENZE")

        CmdApply.Text = LookupTranslation(724, "")

        CmdCancel.Text = LookupTranslation(358, "")

        Select Case Lingua
            Case LINGUA_ITALIANO
                Preferences.Language = USC_PREFER.LanguageEnum.Italian

            Case LINGUA_INGLESE
                Preferences.Language = USC_PREFER.LanguageEnum.English

            Case LINGUA_SPAGNOLO
                Preferences.Language = USC_PREFER.LanguageEnum.Spanish

            Case LINGUA_FRANCESE
                Preferences.Language = USC_PREFER.LanguageEnum.Romanian

            Case Else
                Preferences.Language = USC_PREFER.LanguageEnum.Italian
        End Select
        ' The registry key name comes from Preferences.DisplayTabMemory, and the default is "30".
        ' The stored string is converted implicitly to Single, so a non-numeric value stops the
        ' load with a conversion error.
        Dim GraphDim As Single = GetSetting(Aggiornamenti.KeyReg, KS, Preferences.DisplayTabMemory, "30")
        With (Preferences)

            .GraficaDimAsseCursone = GraphDim

            .ReportMargineSinistro = OptionsLoader.Layout.clp
            .ReportMargineInferiore = OptionsLoader.Layout.cls
            .ReportMargineSuperiore = OptionsLoader.Layout.clr
            .ReportMargineDestro = OptionsLoader.Layout.clq
            ' The layout stores these flags as numbers, where zero means False and any other value
            ' means True.
            .ReportInclusioneTeoria = Not CBool(OptionsLoader.Layout.clw = 0)
            ' An empty report header is replaced by the application title and written into the
            ' layout straight away, so the change stays even if the form is later cancelled.
            If Len(OptionsLoader.Layout.clx) = 0 Then
                OptionsLoader.Layout.clx = My.Application.Info.Title
            End If
            .ReportIntestazione = OptionsLoader.Layout.clx
            .ReportTabelleBordo = Not CBool(OptionsLoader.Layout.clv = 0)
            ' Colours are kept as ARGB integers: FromArgb here and ToArgb in CmdOk_Click convert
            ' them in both directions.
            .ReportTabelleColoreSfondo = System.Drawing.Color.FromArgb(OptionsLoader.Layout.clu)

            .ReportTabelleColoreIntestazione = System.Drawing.Color.FromArgb(OptionsLoader.Layout.clt)

            ' The stored code picks the unit system: 2 selects SI, 3 selects imperial, and any
            ' other value, including the cdef default, selects MKS. Only one of the three flags is
            ' set here.
            Dim uud As Integer = CInt(GetSetting(Aggiornamenti.KeyReg, KS, OptionsLoader.Layout.cKeyUMisInt, OptionsLoader.Layout.cdef))


            Select Case uud
                Case 2
                    .UmSI = True
                Case 3
                    .UmImperiale = True
                Case Else
                    .UmMKS = True
            End Select

            ' Default texture files sit under the parent of the startup folder, so a program
            ' started from a bin folder looks one level up for AttrezzaturaGrafica.
            Dim _path As String = System.IO.Directory.GetParent(Application.StartupPath).FullName


            .TextureIncoerenti = GetSetting(PathReg, KS, "GRA_MAT_INC_JPG", _path & "\AttrezzaturaGrafica\Textures\incoerenti.jpg")
            .TextureCoesivi = GetSetting(PathReg, KS, "GRA_MAT_COE_JPG", _path & "\AttrezzaturaGrafica\Textures\coesivi.jpg")
            .TextureRocce = GetSetting(PathReg, KS, "GRA_MAT_ROC_JPG", _path & "\AttrezzaturaGrafica\Textures\rocce.jpg")
            .TextureAltri = GetSetting(PathReg, KS, "GRA_MAT_ALT_JPG", _path & "\AttrezzaturaGrafica\Textures\altri.jpg")
            .TextureEditor = GetSetting(PathReg, KS, "GRA_MAT_EDITOR_JPG", "")
            .DatiSRow1 = GetSetting(PathReg, KS, "DatiSR1", NomeProgramma & vbCrLf & "Copyright " & Replace(Copyright, vbCrLf, " "))
            .DatiSRow2 = GetSetting(PathReg, KS, "DatiSR2", "")
            .DatiSRow3 = GetSetting(PathReg, KS, "DatiSR3", "")
            .DatiSRow4 = GetSetting(PathReg, KS, "DatiSR4", "")
            .Logo = GetSetting(PathReg, KS, "ReportLogo", "")
            .Autorizzazione = GetSetting(PathReg, KS, "DatiAutorizzaione", "")
            .Firma1 = GetSetting(PathReg, KS, "DatiFirma1", "")
            .Firma2 = GetSetting(PathReg, KS, "DatiFirma2", "")
            .LogoAut = GetSetting(PathReg, KS, "DatiLogoAut", "")

            ' A stored 1 selects local help, and any other value selects online help. CmdOk_Click
            ' saves these choices as 1 or 2.
            Dim lhelp As Integer = GetSetting(PathReg, KS, "Help", 1)
            If lhelp = 1 Then
                .HelpLocale = True
            Else
                .HelpOnline = True
            End If

            ' These reads replace the texture paths just loaded from Aggiornamenti.KeyReg, so the
            ' DEFAULTTEXTURE section decides what is shown. Here the editor texture also gets a
            ' default file, and the hatch pattern is read only from this section.
            With Preferences
                .TextureIncoerenti = GetSetting(DEFAULTTEXTURE, KS, "GRA_MAT_INC_JPG", _path & "\AttrezzaturaGrafica\Textures\incoerenti.jpg")
                .TextureCoesivi = GetSetting(DEFAULTTEXTURE, KS, "GRA_MAT_COE_JPG", _path & "\AttrezzaturaGrafica\Textures\coesivi.jpg")
                .TextureRocce = GetSetting(DEFAULTTEXTURE, KS, "GRA_MAT_ROC_JPG", _path & "\AttrezzaturaGrafica\Textures\rocce.jpg")
                .TextureAltri = GetSetting(DEFAULTTEXTURE, KS, "GRA_MAT_ALT_JPG", _path & "\AttrezzaturaGrafica\Textures\altri.jpg")
                .TextureEditor = GetSetting(DEFAULTTEXTURE, KS, "GRA_MAT_EDITOR_JPG", _path & "\AttrezzaturaGrafica\Textures\Editor.jpg")
                .TextureHatchPatterns = GetSetting(DEFAULTTEXTURE, KS, "GRA_MAT_HATCH", _path & "\AttrezzaturaGrafica\Textures\HatchPatterns.jpg")
            End With

        End With
    End Sub

    ''' <summary>
    ''' Writes back the values the load handler read, using Preferences as the source, and then
    ''' closes the form.
    ''' </summary>
    Private Sub CmdOk_Click(sender As Object, e As System.EventArgs) Handles CmdOk.Click
        With (Preferences)
            Dim PathReg As String = Aggiornamenti.KeyReg
            ' Uses the same key name as the load handler, so the next load reads this value back.
            SaveSetting(PathReg, KS, .DisplayTabMemory, .GraficaDimAsseCursone)
            OptionsLoader.Layout.clp = .ReportMargineSinistro
            OptionsLoader.Layout.cls = .ReportMargineInferiore
            OptionsLoader.Layout.clr = .ReportMargineSuperiore
            OptionsLoader.Layout.clq = .ReportMargineDestro
            OptionsLoader.Layout.clw = .ReportInclusioneTeoria
            OptionsLoader.Layout.clx = .ReportIntestazione
            OptionsLoader.Layout.clv = .ReportTabelleBordo
            OptionsLoader.Layout.clu = .ReportTabelleColoreSfondo.ToArgb()
            OptionsLoader.Layout.clt = .ReportTabelleColoreIntestazione.ToArgb()

            ' The flags are tested in order: SI, then imperial, otherwise technical. The choice is
            ' saved and also assigned to ProjectState.UserUnit, so the running program uses the
            ' new unit at once.
            If .UmSI Then
                SaveSetting(PathReg, KS, OptionsLoader.Layout.cKeyUMisInt, ProjectState.UnitUserE.SiUnits)
                ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
            ElseIf .UmImperiale Then
                SaveSetting(PathReg, KS, OptionsLoader.Layout.cKeyUMisInt, ProjectState.UnitUserE.S_IMPERIALE)
                ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE
            Else
                SaveSetting(PathReg, KS, OptionsLoader.Layout.cKeyUMisInt, ProjectState.UnitUserE.S_TECNICO)
                ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO
            End If

            SaveSetting(PathReg, KS, "GRA_MAT_INC_JPG", .TextureIncoerenti)
            SaveSetting(PathReg, KS, "GRA_MAT_COE_JPG", .TextureCoesivi)
            SaveSetting(PathReg, KS, "GRA_MAT_ROC_JPG", .TextureRocce)
            SaveSetting(PathReg, KS, "GRA_MAT_ALT_JPG", .TextureAltri)
            SaveSetting(PathReg, KS, "GRA_MAT_EDITOR_SHOW", CBool(.TextureEditor = ""))
            SaveSetting(PathReg, KS, "DatiSR1", .DatiSRow1)
            SaveSetting(PathReg, KS, "DatiSR2", .DatiSRow2)
            SaveSetting(PathReg, KS, "DatiSR3", .DatiSRow3)
            SaveSetting(PathReg, KS, "DatiSR4", .DatiSRow4)
            SaveSetting(PathReg, KS, "ReportLogo", .Logo)
            SaveSetting(PathReg, KS, "DatiAutorizzaione", .Autorizzazione)
            SaveSetting(PathReg, KS, "DatiFirma1", .Firma1)
            SaveSetting(PathReg, KS, "DatiFirma2", .Firma2)
            SaveSetting(PathReg, KS, "DatiLogoAut", .LogoAut)
            If .HelpLocale Then
                SaveSetting(PathReg, KS, "Help", 1)
            Else
                SaveSetting(PathReg, KS, "Help", 2)
            End If
            ' Texture paths are written to both sections, because the load handler reads them last
            ' from DEFAULTTEXTURE.
            Const PathupdRegDef As String = DEFAULTTEXTURE
            SaveSetting(PathupdRegDef, KS, "GRA_MAT_INC_JPG", Preferences.TextureIncoerenti)
            SaveSetting(PathupdRegDef, KS, "GRA_MAT_COE_JPG", Preferences.TextureCoesivi)
            SaveSetting(PathupdRegDef, KS, "GRA_MAT_ROC_JPG", Preferences.TextureRocce)
            SaveSetting(PathupdRegDef, KS, "GRA_MAT_ALT_JPG", Preferences.TextureAltri)
            SaveSetting(PathupdRegDef, KS, "GRA_MAT_EDITOR_JPG", Preferences.TextureEditor)
            SaveSetting(PathupdRegDef, KS, "GRA_MAT_HATCH", Preferences.TextureHatchPatterns)
        End With
        Me.Close()
    End Sub


    ''' <summary>
    ''' Closes without saving any registry setting.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.Close()
    End Sub

    Private Sub CmdApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdApply.Click
    End Sub

    ''' <summary>
    ''' Opens contextual help with topic 0 and an empty string, awaited so the form stays
    ''' responsive.
    ''' </summary>
    Private Async Sub CmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdHelp.Click

        Await HTMLHelpContextualAsync(Me, 0, "")

    End Sub
End Class
