Imports System.IO
Imports System.Net
Imports Dormeto

Partial Public Class USC_PREFER
    Inherits System.Windows.Forms.UserControl

    Public WithEvents _Label4_0 As Label
    Public WithEvents _Label3_5 As Label
    Public WithEvents _Label5_0 As Label
    ''' <summary>
    ''' RDMKS and RDSI are read and written only through UmMKS and UmSI. Rd_USCS, declared further
    ''' down, backs UmImperiale.
    ''' </summary>
    Public WithEvents fmisura As GroupBox
    Public WithEvents RDMKS As RadioButton
    Public WithEvents RDSI As RadioButton
    Public WithEvents GroupBox1 As GroupBox
    ''' <summary>
    ''' RdGuidaLocale and RdGuidaWeb back HelpLocale and HelpOnline. Both properties pass Checked
    ''' straight through with no cross-check between them.
    ''' </summary>
    Public WithEvents RdGuidaLocale As RadioButton
    Public WithEvents RdGuidaWeb As RadioButton
    Public WithEvents GroupBox2 As GroupBox
    ''' <summary>
    ''' Holds the centre cursor axis size as text. GraficaDimAsseCursone converts it with ValR on
    ''' read and writes value.ToString on write.
    ''' </summary>
    Public WithEvents TBCursoreAxeSize As TextBox
    Public WithEvents lblgraficadimensionecursore As Label
    Public WithEvents labelgrafica As Label
    Public WithEvents lblguida As Label
    Public WithEvents _lblTEXTURE_2 As Label
    Public WithEvents LblDatiSocieta As Label
    Public WithEvents _lblREPORT_1 As Label
    Public WithEvents _lblREPORT_0 As Label
    Public WithEvents Label1 As Label
    ''' <summary>
    ''' Backs EscsludiConnessioniInternet. Nothing in this control reads it before starting a
    ''' download.
    ''' </summary>
    Public WithEvents ChkConnessioniWeb As CheckBox
    Public WithEvents LblDownload As Label
    ''' <summary>
    ''' DownloadLink starts disabled at Load and is enabled by any of the four folder-checking
    ''' texture setters when their folder is missing. DownloadProgress is shown by ScaricaTextures
    ''' and advanced by pchanged.
    ''' </summary>
    Friend WithEvents DownloadLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DownloadProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents InfoLink As LinkLabel
    Public WithEvents Button1 As Button
    ''' <summary>
    ''' Text1_Hatch and TextBox1 back TextureHatchPatterns and TextureEditor. Unlike the four
    ''' texture folder properties, their setters do no folder check.
    ''' </summary>
    Public WithEvents Text1_Hatch As TextBox
    Public WithEvents Labelhatch As Label
    Public WithEvents Button2 As Button
    Public WithEvents TextBox1 As TextBox
    Public WithEvents Rd_USCS As RadioButton

    ''' <summary>
    ''' The numeric values 0 to 3 are what callers store or pass. Each one has its own case in the
    ''' Language setter.
    ''' </summary>
    Public Enum LanguageEnum
        English = 0
        Italian = 1
        Spanish = 2
        Romanian = 3
    End Enum

    ''' <summary>
    ''' Write-only setter that relabels the control's captions for one language. Each case fills the
    ''' same set of controls but reads different rsString indices, so a new caption must be added to
    ''' every case. A few indices are shared: 52 feeds _Label3_7 in all four cases, and 34 and 38
    ''' feed the two signature labels in both English and Spanish. A value outside the four enum
    ''' members matches no case and leaves every caption as it was.
    ''' </summary>
    Public WriteOnly Property Language As LanguageEnum
        Set(ByVal value As LanguageEnum)

            ' Only msg(0) is read, by the Italian case, for the company data caption.
            Dim msg(2) As String
            msg(0) = "Dati della Societa"
            msg(1) = ""
            msg(2) = ""

            Select Case value
                Case LanguageEnum.Italian

                    ' In Italian this caption comes from the fixed msg(0) text. Every other
                    ' caption in this case comes from rsString.
                    LblDatiSocieta.Text = msg(0)
                    _Label1_17.Text = rsString(0)
                    _Label2.Text = rsString(1)
                    _Label4_1.Text = rsString(2)
                    _Label4_2.Text = rsString(3)
                    LabelAutorizzazione.Text = rsString(13)
                    LabelFirma1.Text = rsString(4)
                    LabelFirma2.Text = rsString(5)
                    _Frame1_0.Text = rsString(6)
                    _Label1_1.Text = rsString(7)
                    _Label1_2.Text = rsString(8)
                    _Label1_3.Text = rsString(9)
                    _Label1_4.Text = rsString(10)
                    fraSample1.Text = rsString(12)
                    Check1.Text = rsString(11)
                    _Label3_5.Text = rsString(14)
                    _Label4_0.Text = rsString(15)
                    Check2.Text = rsString(16)
                    _Label5_0.Text = rsString(17)
                    _Label3_0.Text = rsString(18)
                    _Label3_2.Text = rsString(19)

                    _Label3_4.Text = rsString(51)
                    _Label3_3.Text = rsString(50)

                    _Label3_7.Text = rsString(52)
                    labelgrafica.Text = rsString(53)
                    lblgraficadimensionecursore.Text = rsString(54)
                    ChkConnessioniWeb.Text = rsString(62)

                Case LanguageEnum.English

                    LblDatiSocieta.Text = rsString(20)
                    _Label1_17.Text = rsString(21)
                    _Label2.Text = rsString(22)
                    _Label4_1.Text = rsString(35)
                    _Label4_2.Text = rsString(36)
                    LabelAutorizzazione.Text = rsString(37)
                    LabelFirma1.Text = rsString(34)
                    LabelFirma2.Text = rsString(38)
                    _Frame1_0.Text = rsString(39)
                    _Label1_1.Text = rsString(23)
                    _Label1_2.Text = rsString(24)
                    _Label1_3.Text = rsString(25)
                    _Label1_4.Text = rsString(26)
                    fraSample1.Text = rsString(27)
                    Check1.Text = rsString(28)
                    _Label3_5.Text = rsString(33)
                    _Label4_0.Text = rsString(29)
                    Check2.Text = rsString(30)
                    _Label5_0.Text = rsString(31)
                    _Label3_0.Text = rsString(32)
                    _Label3_2.Text = rsString(45)
                    _Label3_4.Text = rsString(55)
                    _Label3_3.Text = rsString(56)

                    _Label3_7.Text = rsString(52)
                    labelgrafica.Text = rsString(57)
                    lblgraficadimensionecursore.Text = rsString(58)
                    ChkConnessioniWeb.Text = rsString(59)


                Case LanguageEnum.Spanish

                    LblDatiSocieta.Text = rsString(40)
                    _Label1_17.Text = rsString(41)
                    ' In Spanish, _Label2 gets a fixed literal instead of a table entry. _Label1_4
                    ' reuses index 0, the entry Italian shows in _Label1_17.
                    _Label2.Text = "Autorizaciones:"
                    _Label4_1.Text = rsString(47)
                    _Label4_2.Text = rsString(46)
                    LabelAutorizzazione.Text = rsString(48)
                    LabelFirma1.Text = rsString(34)
                    LabelFirma2.Text = rsString(38)
                    _Frame1_0.Text = rsString(42)
                    _Label1_1.Text = rsString(44)
                    _Label1_2.Text = rsString(49)
                    _Label1_3.Text = rsString(43)
                    _Label1_4.Text = rsString(0)
                    fraSample1.Text = rsString(63)
                    Check1.Text = rsString(64)
                    _Label3_5.Text = rsString(60)
                    _Label4_0.Text = rsString(67)
                    Check2.Text = rsString(65)
                    _Label5_0.Text = rsString(61)
                    _Label3_0.Text = rsString(66)
                    _Label3_2.Text = rsString(68)

                    _Label3_4.Text = rsString(70)
                    _Label3_3.Text = rsString(69)

                    _Label3_7.Text = rsString(52)
                    labelgrafica.Text = rsString(53)
                    lblgraficadimensionecursore.Text = rsString(71)
                    ChkConnessioniWeb.Text = rsString(72)

                Case LanguageEnum.Romanian

                    LblDatiSocieta.Text = rsString(78)
                    _Label1_17.Text = rsString(73)
                    _Label2.Text = rsString(74)
                    _Label4_1.Text = rsString(89)
                    _Label4_2.Text = rsString(90)
                    LabelAutorizzazione.Text = rsString(87)
                    LabelFirma1.Text = rsString(92)
                    LabelFirma2.Text = rsString(93)
                    _Frame1_0.Text = rsString(85)
                    _Label1_1.Text = rsString(82)
                    _Label1_2.Text = rsString(91)
                    _Label1_3.Text = rsString(83)
                    _Label1_4.Text = rsString(84)
                    fraSample1.Text = rsString(75)
                    Check1.Text = rsString(76)
                    _Label3_5.Text = rsString(77)
                    _Label4_0.Text = rsString(80)
                    Check2.Text = rsString(81)
                    _Label5_0.Text = rsString(96)
                    _Label3_0.Text = rsString(99)
                    _Label3_2.Text = rsString(101)

                    _Label3_4.Text = rsString(102)
                    _Label3_3.Text = rsString(86)

                    _Label3_7.Text = rsString(52)
                    labelgrafica.Text = rsString(88)
                    lblgraficadimensionecursore.Text = rsString(95)
                    ChkConnessioniWeb.Text = rsString(100)


            End Select


        End Set
    End Property


    ''' <summary>
    ''' DatiSRow1 to DatiSRow4 pass text straight to and from TextDs_1 to TextDs_4 with no trimming
    ''' or validation.
    ''' </summary>
    Public Property DatiSRow1 As String
        Get
            Return TextDs_1.Text
        End Get
        Set(value As String)
            TextDs_1.Text = value
        End Set
    End Property

    Public Property DatiSRow2 As String
        Get
            Return TextDs_2.Text
        End Get
        Set(value As String)
            TextDs_2.Text = value

        End Set
    End Property

    Public Property DatiSRow3 As String
        Get
            Return TextDs_3.Text
        End Get
        Set(value As String)
            TextDs_3.Text = value
        End Set
    End Property

    Public Property DatiSRow4 As String
        Get
            Return TextDs_4.Text
        End Get
        Set(value As String)
            TextDs_4.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Logo and LogoAut are also filled by the two file picker buttons, so a value set here is
    ''' replaced when the user picks a file.
    ''' </summary>
    Public Property Logo As String

        Get
            Return TextLogo.Text
        End Get
        Set(value As String)
            TextLogo.Text = value

        End Set
    End Property
    Public Property Autorizzazione As String

        Get
            Return TextAutorizzazione.Text
        End Get
        Set(value As String)
            TextAutorizzazione.Text = value

        End Set
    End Property
    Public Property LogoAut As String

        Get
            Return TextLogoA.Text
        End Get
        Set(value As String)
            TextLogoA.Text = value

        End Set
    End Property


    Public Property Firma1 As String
        Get
            Return TextFirma1.Text
        End Get
        Set(value As String)
            TextFirma1.Text = value
        End Set
    End Property

    Public Property Firma2 As String
        Get
            Return TextFirma2.Text
        End Get
        Set(value As String)
            TextFirma2.Text = value
        End Set
    End Property
    ' Margine superiore
    Public Property ReportMargineSuperiore As Single
        Get
            ' Read through ValR, so "12,5" and "12.5" both give 12.5, and empty or non-numeric
            ' text gives 0. The setter writes value.ToString in the current culture. Under a
            ' comma-decimal culture, 12.5 is shown as "12,5", and ValR still reads that back as
            ' 12.5.
            Return ValR(Text1_4.Text)
        End Get
        Set(value As Single)
            Text1_4.Text = value.ToString
        End Set
    End Property
    ' Margine Inferiore
    Public Property ReportMargineInferiore As Single
        Get
            Return ValR(Text1_5.Text)
        End Get
        Set(value As Single)
            Text1_5.Text = value.ToString
        End Set
    End Property
    ' Margine Sinistro
    Public Property ReportMargineSinistro As Single
        Get
            Return ValR(Text1_6.Text)
        End Get
        Set(value As Single)
            Text1_6.Text = value.ToString
        End Set
    End Property
    ' Margine Destro
    Public Property ReportMargineDestro As Single
        Get
            Return ValR(Text1_7.Text)
        End Get
        Set(value As Single)
            Text1_7.Text = value.ToString
        End Set
    End Property
    ' Report include parti teoriche
    Public Property ReportInclusioneTeoria As Boolean
        Get
            Return Check2.Checked
        End Get
        Set(value As Boolean)
            Check2.Checked = value
        End Set
    End Property
    ' Testo intestazione report
    Public Property ReportIntestazione As String
        Get
            Return Text1_8.Text
        End Get
        Set(value As String)
            Text1_8.Text = value
        End Set
    End Property
    ' Stile tabelle con bordo
    Public Property ReportTabelleBordo As Boolean
        Get
            Return Check1.Checked
        End Get
        Set(value As Boolean)
            Check1.Checked = value
        End Set
    End Property
    ' Colore Tabelle Intestazione
    Public Property ReportTabelleColoreIntestazione As Drawing.Color
        Get
            Return PictTableI.BackColor
        End Get
        Set(value As Drawing.Color)
            PictTableI.BackColor = value
        End Set
    End Property

    ' Colore sfondo tabelle report
    Public Property ReportTabelleColoreSfondo As Drawing.Color
        Get
            Return PictTableB.BackColor
        End Get
        Set(value As Drawing.Color)
            PictTableB.BackColor = value
        End Set
    End Property


    ' Funzione per convertire a singolo
    Private Shared Function ValR(ByVal a As String) As Single
        ' Commas become dots, then Val reads the leading number and stops at the first character
        ' it cannot use. For example, "1,5" becomes "1.5" and gives 1.5, "1.234,5" becomes
        ' "1.234.5" and gives 1.234, and "abc" gives 0. Val returns a Double, which
        ' Convert.ToSingle narrows to Single.
        Dim numericValue As Single
        ' Replace commas with dots before converting
        numericValue = Convert.ToSingle(Val(Replace(a, ",", ".")))

        Return numericValue
    End Function

    ' Reimpostazione immediata a valori di default

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ' The reset sets the four margins to 10, the header text, no table border and white for
        ' both table colours. Check2, the logos, the signatures and the paths are left unchanged.
        Text1_4.Text = "10"
        Text1_5.Text = "10"
        Text1_6.Text = "10"
        Text1_7.Text = "10"
        Text1_8.Text = "Text of the introduction"
        Check1.Checked = False
        PictTableB.BackColor = Color.White
        PictTableI.BackColor = Color.White
    End Sub


    Private Sub cmdImage_Click(sender As Object, e As EventArgs) Handles cmdImage.Click
        ' The filter limits the choice to .bmp and .dwg files. On Cancel, TextLogo keeps its
        ' previous value.
        With _openFileDialog
            .FileName = "" ' Nome indispensabile altirimenti si inceppa passando una stringa vuota
            .Filter = "(*.bmp ; *.dwg)|*.bmp;*.dwg"
            If .ShowDialog() = DialogResult.OK Then
                TextLogo.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same dialog and filter as cmdImage_Click, but the chosen file goes to TextLogoA, which backs
    ''' LogoAut.
    ''' </summary>
    Private Sub PushButton1_Click(sender As Object, e As EventArgs) Handles PushButton1.Click
        With _openFileDialog
            .FileName = "" ' Nome indispensabile altirimenti si inceppa passando una stringa vuota
            .Filter = "(*.bmp ; *.dwg)|*.bmp;*.dwg"
            If .ShowDialog() = DialogResult.OK Then
                TextLogoA.Text = .FileName
            End If
        End With
    End Sub

    ' Percorso Textures Incoerenti
    Public Property TextureIncoerenti As String
        Get
            Return Text1_0.Text
        End Get
        Set(value As String)
            ' The text is stored first and the folder is checked afterwards, so a missing path is
            ' still kept, only flagged. Directory.Exists is false for an empty or invalid path, so
            ' clearing the field also shows the error icon and enables the download link.
            Text1_0.Text = value

            If Not System.IO.Directory.Exists(Text1_0.Text) Then
                DownloadLink.Enabled = True
                _errorProvider.SetError(Text1_0, "Percorso inesistente")
            Else
                ' Passing an empty message removes the error icon. DownloadLink is not disabled
                ' again here, so once any folder was missing, the link stays enabled until the
                ' next Load.
                _errorProvider.SetError(Text1_0, "")
            End If


        End Set
    End Property

    Public Property TextureCoesivi As String
        Get
            Return Text1_1.Text

        End Get
        Set(value As String)
            ' Same rule as TextureIncoerenti, applied to Text1_1: the path is stored, and a
            ' missing folder enables the download link and marks the box.
            Text1_1.Text = value
            If Not System.IO.Directory.Exists(Text1_1.Text) Then
                DownloadLink.Enabled = True
                _errorProvider.SetError(Text1_1, "Percorso inesistente")
            Else
                _errorProvider.SetError(Text1_1, "")
            End If

        End Set
    End Property

    ' Percorso Textures Rocce
    Public Property TextureRocce As String
        Get
            Return Text1_2.Text

        End Get
        Set(value As String)
            ' Same store-then-check rule, applied to Text1_2.
            Text1_2.Text = value
            If Not Directory.Exists(Text1_2.Text) Then
                DownloadLink.Enabled = True
                _errorProvider.SetError(Text1_2, "Percorso inesistente")
            Else
                _errorProvider.SetError(Text1_2, "")
            End If

        End Set
    End Property

    Public Property TextureAltri As String
        Get
            Return Text1_3.Text

        End Get
        Set(value As String)
            ' Same store-then-check rule, applied to Text1_3. Together with the three properties
            ' above, this is the only path that enables DownloadLink.
            Text1_3.Text = value
            If Not Directory.Exists(Text1_3.Text) Then
                DownloadLink.Enabled = True
                _errorProvider.SetError(Text1_3, "Percorso inesistente")
            Else
                _errorProvider.SetError(Text1_3, "")
            End If
        End Set
    End Property

    Public Property TextureHatchPatterns As String
        Get
            Return Text1_Hatch.Text

        End Get
        Set(value As String)
            Text1_Hatch.Text = value
        End Set
    End Property

    Public Property TextureEditor As String
        Get
            Return TextBox1.Text

        End Get
        Set(value As String)
            TextBox1.Text = value
        End Set
    End Property

    ' Pulsante di selezione percorso: TEXTURE INCOERENTI
    Private Sub cPath_0_Click(sender As Object, e As EventArgs) Handles cPath_0.Click
        ' The button writes the text box directly rather than going through TextureIncoerenti. No
        ' folder check runs, and no error icon is set or cleared. Cancel leaves the text
        ' unchanged.
        If _folderBrowser.ShowDialog() = DialogResult.OK Then
            Text1_0.Text = _folderBrowser.SelectedPath
        End If
    End Sub

    ' Pulsante di selezione percorso: TEXTURE COESIVI
    Private Sub cPath_1_Click(sender As Object, e As EventArgs) Handles cPath_1.Click
        ' Same as cPath_0, for Text1_1. The chosen folder skips the TextureCoesivi check.
        If _folderBrowser.ShowDialog() = DialogResult.OK Then
            Text1_1.Text = _folderBrowser.SelectedPath
        End If
    End Sub

    ' Pulsante di selezione percorso: TEXTURE ROCCE
    Private Sub cPath_2_Click(sender As Object, e As EventArgs) Handles cPath_2.Click
        ' Same as cPath_0, for Text1_2. The chosen folder skips the TextureRocce check.
        If _folderBrowser.ShowDialog() = DialogResult.OK Then
            Text1_2.Text = _folderBrowser.SelectedPath
        End If
    End Sub


    ' Pulsante di selezione percorso: TEXTURE ALTRI
    Private Sub cPath_3_Click(sender As Object, e As EventArgs) Handles cPath_3.Click
        ' Same as cPath_0, for Text1_3. The chosen folder skips the TextureAltri check.
        If _folderBrowser.ShowDialog() = DialogResult.OK Then
            Text1_3.Text = _folderBrowser.SelectedPath
        End If
    End Sub

    ' Pulsante directory bitmap
    Private Sub cPath_22_Click(sender As Object, e As EventArgs) Handles cPath_22.Click
        ' The chosen folder goes into Text1_22, which has no property in this file.
        If _folderBrowser.ShowDialog() = DialogResult.OK Then
            Text1_22.Text = _folderBrowser.SelectedPath
        End If
    End Sub

    ' Sistema di misura metrico
    Public Property UmMKS As Boolean
        Get
            ' UmMKS, UmSI and UmImperiale each report and set one radio button's Checked state.
            ' Whether setting one clears the others depends on the buttons sharing a container.
            Return RDMKS.Checked
        End Get
        Set(value As Boolean)
            RDMKS.Checked = value
        End Set

    End Property

    Public Property UmSI As Boolean
        Get
            Return RDSI.Checked
        End Get
        Set(value As Boolean)
            RDSI.Checked = value
        End Set
    End Property

    Public Property UmImperiale As Boolean
        Get
            Return Rd_USCS.Checked
        End Get
        Set(value As Boolean)
            Rd_USCS.Checked = value
        End Set
    End Property

    Public Property HelpLocale As Boolean
        Get
            Return RdGuidaLocale.Checked
        End Get
        Set(value As Boolean)
            RdGuidaLocale.Checked = value
        End Set

    End Property

    Public Property HelpOnline As Boolean
        Get
            Return RdGuidaWeb.Checked
        End Get
        Set(value As Boolean)
            RdGuidaWeb.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Registry key under which the preferences dialog keeps GraficaDimAsseCursone.
    ''' </summary>
    Public Const DisplayTabMemory As String = "DisplayTabMemory"

    ' Grafica Dimensione del cursore centrale
    Public Property GraficaDimAsseCursone As Single
        Get
            ' Parsed with ValR, so a comma decimal is accepted and a blank box reads as 0.
            Return ValR(TBCursoreAxeSize.Text)
        End Get
        Set(value As Single)
            TBCursoreAxeSize.Text = value.ToString
        End Set
    End Property

    Private Sub PictTableI_Click(sender As Object, e As EventArgs) Handles PictTableI.Click
        ' The dialog is preloaded with the current colour and its result is not checked. Closing
        ' it without choosing writes back the colour it started with.
        _colorDialog.Color = PictTableI.BackColor
        _colorDialog.ShowDialog()
        PictTableI.BackColor = _colorDialog.Color
    End Sub

    Private Sub PictTableB_Click(sender As Object, e As EventArgs) Handles PictTableB.Click
        ' Same pattern as PictTableI_Click, for the table background colour read by
        ' ReportTabelleColoreSfondo.
        _colorDialog.Color = PictTableB.BackColor
        _colorDialog.ShowDialog()
        PictTableB.BackColor = _colorDialog.Color
    End Sub

    ' Escsludi tutte le connessioni a internet
    Public Property EscsludiConnessioniInternet As Boolean
        Get
            ' Only mirrors the checkbox. This file's download routine does not consult it.
            Return ChkConnessioniWeb.Checked
        End Get
        Set(value As Boolean)
            ChkConnessioniWeb.Checked = value
        End Set
    End Property

    Private Sub UserControl_Pref_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load disables the link unconditionally. If a texture setter ran before Load and enabled
        ' it, this turns it off again, so the order of property assignment and showing the control
        ' matters.
        DownloadLink.Enabled = False
    End Sub

    Private Sub LinkDownloadTextures_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DownloadLink.LinkClicked
        ' The click passes the same address that ScaricaTextures uses as its default.
        ScaricaTextures("https://download.dormeto.example/textures/textures_dormeto.exe")
    End Sub

    ''' <summary>
    ''' Downloads the texture installer asynchronously into the user's downloads folder and returns
    ''' at once. Progress is reported through pchanged, and completion through ProcessCompleted. The
    ''' target path is kept in _outputPath, so a second click reuses the same file name.
    ''' </summary>
    Public Sub ScaricaTextures(Optional url As String = "https://download.dormeto.example/textures/textures_dormeto.exe")
        ' Get the path to the current user's directory
        Dim UserPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        _outputPath = System.IO.Path.Combine(UserPath, "downloads") + "\textures_dormeto.exe"

        ' The bar is made visible before the transfer starts, and nothing in this method hides it
        ' again.
        DownloadProgress.Visible = True

        Using client As New WebClient()
            AddHandler client.DownloadProgressChanged, AddressOf pchanged
            AddHandler client.DownloadFileCompleted, AddressOf ProcessCompleted
            ' DownloadFileAsync only starts the transfer. The method then reaches the end of the
            ' Using block while the download is still running.
            client.DownloadFileAsync(New Uri((url)), _outputPath)
        End Using

    End Sub

    Private Sub pchanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ' ProgressPercentage is assigned directly, so the bar's Minimum and Maximum must allow 0
        ' to 100, or the assignment throws.
        DownloadProgress.Value = e.ProgressPercentage
    End Sub



End Class
