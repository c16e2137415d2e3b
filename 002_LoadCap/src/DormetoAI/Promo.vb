Imports System.Drawing
Imports Dormeto.Translation
Imports Microsoft.Win32
Imports System
Imports System.IO
Imports System.Reflection
Imports System.Linq


Namespace DormetoAI
''' <summary>
''' Promotional InfoBar for Dormeto AI: localized copy, icon, dismissal flag and site link.
''' </summary>
Public Module Promo


    ''' <summary>Current Dormeto AI promo campaign.</summary>
    Public Const CURRENT_CAMPAIGN As Integer = 1

    ''' <summary>
    ''' This key lives under HKEY_CURRENT_USER, so dismissal is per Windows user, with one value per
    ''' product key.
    ''' </summary>
    Private Const RegPath As String = "Software\Dormeto\AIPromo"

    ''' <summary>Resolves the active UI language from Translation.ClassTranslate.Translate().CurrentLanguage.
    ''' Falls back to "EN".</summary>
    Private Function CurrentLang() As String
        Try
            Dim l As String = ClassTranslate.Translate().CurrentLanguage
            If String.IsNullOrWhiteSpace(l) Then Return "EN"
            ' Trimmed and upper-cased so " it" matches "IT"; a blank or failing lookup gives "EN".
            Return l.Trim().ToUpperInvariant()
        Catch
            Return "EN"
        End Try
    End Function

    ''' <summary>Dormeto AI URL entry point.</summary>
    Public Function Url() As String
        Return "https://www.dormeto.eu/dormeto-ai"
    End Function

    ''' <summary>Opens the Dormeto AI landing page in the default browser.</summary>
    Public Sub OpenSite()
        Try
            ' UseShellExecute must be True on .NET 8 for a URL to open in the default browser; its
            ' default there is False.
            Process.Start(New ProcessStartInfo(Url()) With {.UseShellExecute = True})
        Catch ex As Exception
            ' Nested so a failing message box cannot escape OpenSite, which runs as a Click
            ' handler.
            Try
                MessageBox.Show(My.Resources.Language.errore_apertura_browser & ex.Message, "DormeTo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>Holder for the promo copy.</summary>
    Public Structure PromoText
        Public Title As String
        Public Body As String
        ''' <summary>Label for the "open the website" button.</summary>
        Public OpenLabel As String
        Public DismissLabel As String
    End Structure

    ''' <summary>Returns the promo copy for the current UI language. Falls back to EN.</summary>
    Public Function Strings() As PromoText
        Return StringsFor(CurrentLang())
    End Function

    ''' <summary>Returns the promo copy for an explicit language.</summary>
    Public Function StringsFor(lang As String) As PromoText
        Dim t As PromoText

        ' Nothing becomes "", and any unlisted code falls to the English copy.
        Select Case (If(lang, "")).ToUpperInvariant()
            Case "IT"
                t.Title = "Dormeto AI"
                ' These literals span lines, so the line breaks and leading indentation become
                ' part of the text.
                t.Body = "Estrai i parametri geotecnici in automatico dalle
                tue relazioni geologiche, georadar, piezometriche, ambientali, rilievi struturali, scansioni laser 3d ecc. 
                al motore di calcolo infinitamente più velocemente e soprattutto senza sbagliarti più."
                t.OpenLabel = "Consulta"
                t.DismissLabel = "Ignora"
            Case "FR"
                t.Title = "Dormeto AI"
                t.Body = "Extrayez automatiquement les paramètres géotechniques de vos rapports
                géologiques, géoradar, piézométriques, environnementaux, relevés 
                structurels, scans laser 3D, etc. vers le moteur de calcul, infiniment plus rapidement et
                sans erreurs."
                t.OpenLabel = "Consulter"
                t.DismissLabel = "Ignorer"
            Case "ES"
                t.Title = "Dormeto AI"
                t.Body = "Extrae automáticamente los parámetros geotécnicos de tus informes geológicos, georadar, piezométricos, ambientales, levantamientos 
                estructurales, escaneos láser 3D, etc. hacia el motor de cálculo, infinitamente más 
                rápido y ya sin equivocarte más."
                t.OpenLabel = "Consultar"
                t.DismissLabel = "Ignorar"
            Case "DE"
                t.Title = "Dormeto AI"
                t.Body = "Extrahiert automatisch die geotechnischen Parameter aus Ihren geologischen, 
                geoelektrischen, piezometrischen, geoumweltlichen, statischen 
                Erhebungen, 3D-Laserscans usw. in die Berechnungsengine, unendlich 
                viel schneller und endlich fehlerfrei."
                t.OpenLabel = "Prüfen"
                t.DismissLabel = "Ignorieren"
            Case Else
                t.Title = "Dormeto AI"
                t.Body = "Automatically extracts the geotechnical parameters from
                your geological, georadar, piezometric, environmental, structural
                surveys, 3D laser scans, etc. into the calculation engine,
                infinitely faster and without mistakes anymore."
                t.OpenLabel = "Check out"
                t.DismissLabel = "Dismiss"
        End Select

        ' Appended for every language, then every run of whitespace becomes one space so the copy stays on one line.
        t.Body = String.Join(" ", (t.Body & " " & My.Resources.Language.apprendista_scopri_qui & Dormeto.Translation.ClassTranslate.LINK_CHECKOUT_ONLINE()).Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries))
        Return t
    End Function


    ''' <summary>Returns False once the user has dismissed the InfoBar for this product.</summary>
    Public Function ShouldShow(productKey As String) As Boolean
        ' A missing key, a missing value or a non-numeric value means show; a number of 1 or more
        ' hides. A registry error also hides.
        Try
            Using k = Registry.CurrentUser.OpenSubKey(RegPath)
                If k Is Nothing Then Return True
                Dim v = k.GetValue(productKey)
                If v Is Nothing Then Return True
                Dim dismissed As Integer
                If Integer.TryParse(v.ToString(), dismissed) Then Return dismissed < 1
                Return True
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>Sets the dismissed flag so the InfoBar on this product stays hidden.</summary>
    Public Sub MarkShown(productKey As String)
        Try
            Using k = Registry.CurrentUser.CreateSubKey(RegPath)
                ' DWord 1 is the value ShouldShow reads as dismissed.
                k.SetValue(productKey, 1, RegistryValueKind.DWord)
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>Clears the dismissed flag for one product key only.</summary>
    Public Sub ResetFlag(productKey As String)
        Try
            ' Opened writable because DeleteValue needs it; False makes a missing value no error.
            Using k = Registry.CurrentUser.OpenSubKey(RegPath, True)
                If k IsNot Nothing Then k.DeleteValue(productKey, False)
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>Loads the promo icon from an embedded resource.</summary>
    Public Function Icon() As Image
        Try
            Using stream = Assembly.GetExecutingAssembly().GetManifestResourceStream("dormeto_official.ico.dormeto_atomo_ai_bianco_nero_piccolo.png")
                ' A missing resource gives Nothing, and the bar then shows no icon.
                If stream Is Nothing Then Return Nothing
                Using img = Image.FromStream(stream)
                    ' Copied into a new Bitmap because an image from FromStream needs its stream
                    ' open for its lifetime, and the stream is disposed here.
                    Return New Bitmap(img)
                End Using
            End Using
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>Convenience factory: instantiates an AIPromoInfoBar.</summary>
    Public Function CreateInfoBar(productKey As String) As Control
        Return New AIPromoInfoBar(productKey)
    End Function

End Module
End Namespace
