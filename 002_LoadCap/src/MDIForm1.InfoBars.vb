' Adds optional promotional and maintenance-expiry content to the main window at load, gates web
' services on the licence's maintenance date, and moves report-layout and calculation options
' between shared settings objects and form controls. Both Load handlers rebuild their info bar
' from scratch: they drop any existing bar of that type, ask the wrapper whether to show one, and
' dock the new bar directly under the ribbon by fixing its z-order. The licence expiry date is
' read the same way by the maintenance bar and by ServiziWebBloccati, and a missing licence or
' unconvertible date counts as "nothing to show" or "not blocked". On close, the layout settings
' are written back from the controls before temporary files and shared calculation objects are
' released.
Option Strict Off
Option Explicit On

Imports C1.Win.FlexGrid
Imports C1.Win.Ribbon
Imports System.IO
Imports C1.Win.Command
Imports Dormeto.Sismica
Imports Dormeto.Standard.Geo
Imports System.Windows.Forms

Partial Public Class MDIForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ribbon items, docking tab and theme controller are declared WithEvents so handlers can bind
    ''' to them through Handles clauses; no code here creates or places them.
    ''' </summary>
    Friend WithEvents RibbonButtonOpen2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorFile2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorEdit2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonSave2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorView2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonPrint2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSplitButtonExport2 As C1.Win.Ribbon.RibbonSplitButton
    Friend WithEvents RibbonButtonClose As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonHelpAbout2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonToggleButtonToolbar2 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents DockingTabMain2 As C1.Win.Command.C1DockingTab
    Friend WithEvents DockingTabPageMain2 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents RibbonToggleButtonStatusBar2 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButtonGrid2 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButtonRuler2 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparatorWindow2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonCascade2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonTile2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents PaneHelpButton2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorHelp2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorTools2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorOptions2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorLicense2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorExit2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonLicense2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorSupport2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonSupport2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonWeb2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorReport2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonReport2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorCalc2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonCheckBoxSeismic2 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonCheckBoxWind2 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonCheckBoxSnow2 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonSeparatorSettings2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonToggleButtonCalc2 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparatorUnits2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonPrintPreview2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorLayout2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorDisplay2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonToggleButtonLayers2 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparatorFormat2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorFooter2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonFooter2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ThemeController2 As C1.Win.Themes.C1ThemeController

    ''' <summary>
    ''' All'avvio mostra la barra promo DormetoAI, se prevista,
    ''' e aggiunge il pulsante DormetoAI nel ribbon.
    ''' </summary>
    Private Sub DormetoAI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The bar is built before the button, but the two are independent, and each swallows its
        ' own errors.
        MostraBarraDormetoAI()
        AggiungiBottoneDormetoAI()
    End Sub

    ''' <summary>
    ''' Aggiunge il pulsante permanente DormetoAI al gruppo del ribbon,
    ''' se non e gia presente.
    ''' </summary>
    Private Sub AggiungiBottoneDormetoAI()
        Try
            ' If the ribbon group does not exist yet, the button is not added at all, and a later
            ' call will not add it either.
            If Group3 Is Nothing Then Exit Sub

            ' Verifica se il pulsante esiste già (evita duplicati)
            For Each item As Object In Group3.Items
                Dim esistente As C1.Win.Ribbon.RibbonButton = TryCast(item, C1.Win.Ribbon.RibbonButton)
                ' The duplicate check matches buttons by Name only, using the same string that is
                ' assigned below, so calling this more than once leaves a single button.
                If esistente IsNot Nothing AndAlso esistente.Name = StringTable.erp(83162) Then
                    Exit Sub
                End If
            Next

            Dim btnChiediDormetoAI As New C1.Win.Ribbon.RibbonButton()
            btnChiediDormetoAI.Name = StringTable.erp(83162)
            btnChiediDormetoAI.Tag = StringTable.erp(83148)
            btnChiediDormetoAI.Text = StringTable.erp(83190)
            With btnChiediDormetoAI
                Dim img = DormetoAI.Promo.Icon()
                ' If the wrapper returns no icon, the button is still added but shows only its
                ' text.
                If img IsNot Nothing Then
                    .LargeImage = img
                    .SmallImage = img
                End If
            End With
            ' The lambda ignores its sender and event arguments; every click just asks the wrapper
            ' to open its site.
            AddHandler btnChiediDormetoAI.Click, Sub([s], [ev])
                                                     DormetoAI.Promo.OpenSite()
                                                 End Sub

            ' Aggiunge il pulsante in fondo al gruppo
            Group3.Items.Add(btnChiediDormetoAI)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Rimuove e distrugge le barre promo DormetoAI presenti e, se il wrapper
    ''' lo prevede, ne crea una nuova agganciata in alto.
    ''' </summary>
    Friend Sub MostraBarraDormetoAI()
        ' Any exception is swallowed, so a failing wrapper leaves the form without a promo bar
        ' instead of breaking the load.
        Try
            ' Rimuove ed elimina le barre gia presenti nel container
            For j As Integer = Me.Controls.Count - 1 To 0 Step -1
                If TypeOf Me.Controls(j) Is DormetoAI.AIPromoInfoBar Then
                    Dim barBersaglio As Control = Me.Controls(j)
                    Me.Controls.Remove(barBersaglio)
                    ' Remove only detaches the control, so Dispose is called to release the old
                    ' bar's handle and resources.
                    barBersaglio.Dispose()
                End If
            Next

            ' Logica decisionale centralizzata nel wrapper DormetoAI
            If Not DormetoAI.Promo.ShouldShow(StringTable.erp(83171)) Then Exit Sub

            ' Creazione
            Dim nuovaBar As Control = DormetoAI.Promo.CreateInfoBar(StringTable.erp(83171))
            nuovaBar.Dock = DockStyle.Top

            Me.Controls.Add(nuovaBar)
            ' WinForms docks controls from the highest child index down. Sending the ribbon to the
            ' back gives it the last index, so it claims the top edge first. For example, with six
            ' controls after the Add, the ribbon sits at index 5 and the next line puts the bar at
            ' index 4.
            Me.MainRibbon.SendToBack()
            ' Whichever bar is placed last takes Count - 2, which pushes an earlier bar one index
            ' lower, so the most recently added bar sits closest to the ribbon.
            Me.Controls.SetChildIndex(nuovaBar, Me.Controls.Count - 2)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' All'avvio mostra la barra di avviso manutenzione, se prevista.
    ''' </summary>
    Private Sub DormetoMaint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MostraBarraManutenzione()
    End Sub

    ''' <summary>
    ''' Rimuove e distrugge le barre di avviso manutenzione presenti e, se il wrapper
    ''' lo prevede in base alla data di scadenza della licenza, ne crea una nuova
    ''' agganciata in alto.
    ''' </summary>
    Private Sub MostraBarraManutenzione()
        Try
            ' Rimuove ed elimina le barre gia presenti nel container
            For j As Integer = Me.Controls.Count - 1 To 0 Step -1
                If TypeOf Me.Controls(j) Is DormetoMaintenance.MaintenanceInfoBar Then
                    Dim barBersaglio As Control = Me.Controls(j)
                    Me.Controls.Remove(barBersaglio)
                    barBersaglio.Dispose()
                End If
            Next

            ' Logica decisionale centralizzata nel wrapper DormetoMaintenance
            ' Data di scadenza letta dall'attivazione della licenza
            Dim iscManutenzione = ClassRegistrazione.LicenzaGPA_WP
            ' With no licence object there is no expiry date to test, so no bar is shown.
            If iscManutenzione Is Nothing Then Exit Sub
            Dim dataScadenza As Date
            Try
                ' If the expiry value cannot be converted to Date, the bar is skipped, but any bar
                ' removed above stays removed.
                dataScadenza = CType(iscManutenzione.ExpirationDateReturnedActivation, Date)
            Catch
                Exit Sub
            End Try
            If Not DormetoMaintenance.Maintenance.ShouldShow(StringTable.erp(83179), dataScadenza) Then Exit Sub

            ' Creazione
            Dim nuovaBar As Control = DormetoMaintenance.Maintenance.CreateInfoBar(StringTable.erp(83179), dataScadenza)
            nuovaBar.Dock = DockStyle.Top

            Me.Controls.Add(nuovaBar)
            Me.MainRibbon.SendToBack()
            ' Same z-order rule as the DormetoAI bar: ribbon at Count - 1 docks first, and this
            ' bar at Count - 2 docks directly below it.
            Me.Controls.SetChildIndex(nuovaBar, Me.Controls.Count - 2)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Controlla lo stato della manutenzione software e mostra un
    ''' avviso se i servizi web sono bloccati per scadenza manutenzione.
    ''' Usa il metodo centralizzato Maintenance.IsExpired del wrapper.
    ''' </summary>
    ''' <returns>True se i servizi sono bloccati (e il messaggio e stato mostrato)</returns>
    Friend Function ServiziWebBloccati() As Boolean
        ' Every failure path returns False, so an unreadable licence never blocks the caller.
        Try
            Dim iscManutenzione = ClassRegistrazione.LicenzaGPA_WP
            If iscManutenzione Is Nothing Then Return False
            Dim dataScadenza As Date
            Try
                dataScadenza = CType(iscManutenzione.ExpirationDateReturnedActivation, Date)
            Catch
                Return False
            End Try
            ' Se la feature è bloccata per scadenza manutenzione -> mostra messaggio
            If DormetoMaintenance.Maintenance.IsExpired(StringTable.erp(83091), dataScadenza) Then
                ' The message is shown here, so callers only need to stop their own action when
                ' the result is True.
                DormetoMaintenance.Maintenance.ShowExpiredFeatureMessage(Me, dataScadenza)
                Return True
            End If
            Return False
        Catch
            Return False
        End Try
    End Function

    Private Sub dsCmDlg_CancelDialog()
        ' Redraws the canvas after a dialog is dismissed.
        DrawingForm.Canvas_Paint_Refresh()
    End Sub

    Friend Shared Sub CreaFilePlugin(s As String)

    End Sub

    Public Sub AggioraStatusSisma()
        On Error GoTo errgefsp
        Dim blocco As Boolean
        With FoundationAnalysis.State
            blocco = (.SeismicKh > 0 Or .SeismicKv > 0)
        End With
        If Not blocco Then
            Exit Sub
        End If
        Exit Sub
' An error while reading the seismic state shows its description in a warning box, and execution
' resumes at the statement after the one that failed.
errgefsp:
        Dim s As String
        s = Err.Description
        MessageBox.Show(s, StringTable.erp(83099), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next
    End Sub


    Public Sub Inizializza_FileList()
        Dim Npt As Short
        Dim pth As String = My.Application.Info.DirectoryPath & StringTable.erp(83101)
        ' File1 is rebuilt from the folder and pattern, and its item names are later reused by the
        ' close handler.
        File1 = New FileListBox(pth, StringTable.erp(83078))
        Dim Nfile As Short
        Nfile = File1.Items.Count()
        ' Every listed file is deleted. Each item name is appended straight onto pth, so the path
        ' string must already end with a separator. DoEvents keeps the UI responsive between
        ' deletions.
        For Npt = 0 To File1.Items.Count - 1
            Application.DoEvents()
            Kill(pth & File1.Items(Npt))
        Next Npt
        File1.Refresh()
    End Sub

    ' The preview windows closed at shutdown. No code in the program opens one, so they stay
    ' Nothing and their Close calls are skipped by On Error Resume Next.
    Private CurrDocPreview, SezPrev, GpaPrev, CdAPrev As Form

    Private Sub MDIForm1_FormClosed(sender As System.Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Resume Next lets every cleanup step below run even if an earlier one fails.
        On Error Resume Next
        Dim Npt As Short
        Dim pth As String
        ' The layout settings are saved first. If RibbonReportGet throws, for example because a
        ' margin box holds non-numeric text, execution resumes after this call, so the remaining
        ' assignments inside it are skipped.
        RibbonReportGet()
        Select Case Me.WindowState
            Case FormWindowState.Maximized
            Case FormWindowState.Minimized
            Case FormWindowState.Normal
        End Select
        ' Only the names from File1 are reused here, joined to the path built on this line, and
        ' each file is deleted only if it exists there.
        pth = My.Application.Info.DirectoryPath & StringTable.erp(83080)
        For Npt = 0 To File1.Items.Count - 1
            If IO.File.Exists(pth & File1.Items(Npt)) Then Kill(pth & File1.Items(Npt))
        Next Npt
        CurrDocPreview.Close()
        SezPrev.Close()
        GpaPrev.Close()
        CdAPrev.Close()


        ' Clearing these shared calculation objects drops the references ProjectState holds to
        ' them at shutdown.
        ProjectState.BearingSoil = Nothing
        ProjectState.BearingRichards = Nothing
        ProjectState.BearingRock = Nothing
        ProjectState.SlidingCheck = Nothing
        ProjectState.FootingStress = Nothing
        ProjectState.PressureCalc = Nothing

        ' The dialogs and the timer are fields created elsewhere in the class; if any is Nothing,
        ' Resume Next skips its Dispose.
        _openFileDialog.Dispose()
        _saveFileDialog.Dispose()
        _demoTimer.Dispose()

    End Sub

    Public Function ListaComandi() As Int32
        Return 0
    End Function

    Public Sub RibbonReportSet()
        TextBox1.Text = OptionsLoader.Layout.nmtt1
        CheckBox4.Checked = OptionsLoader.Layout.ShowIndex
        ' ShowLogo is a number: 0 unchecks the box, and any other value, including -1, checks it.
        If OptionsLoader.Layout.ShowLogo = 0 Then
            CheckBox5.Checked = False
        Else
            CheckBox5.Checked = True
        End If
        ' Non-positive stored margins are shown as 1.5. For example, a stored msupsx of 0 displays
        ' "1.5", and RibbonReportGet at close then saves 1.5 back.
        NumericBox1.Text = CStr(IIf(OptionsLoader.Layout.msupsx <= 0, 1.5, OptionsLoader.Layout.msupsx))
        NumericBox2.Text = CStr(IIf(OptionsLoader.Layout.msupsy <= 0, 1.5, OptionsLoader.Layout.msupsy))
        NumericBox3.Text = CStr(IIf(OptionsLoader.Layout.mintsx <= 0, 1.5, OptionsLoader.Layout.mintsx))
        NumericBox4.Text = CStr(IIf(OptionsLoader.Layout.mintsy <= 0, 1.5, OptionsLoader.Layout.mintsy))

    End Sub
    Public Sub RibbonReportGet()
        OptionsLoader.Layout.nmtt1 = TextBox1.Text
        ' CShort(True) is -1 in Visual Basic, so these flags are stored as -1 or 0. Both values
        ' read back correctly, since ShowIndex is converted implicitly to Checked and
        ' RibbonReportSet treats any non-zero ShowLogo as checked.
        OptionsLoader.Layout.ShowIndex = CShort(CheckBox4.Checked)
        OptionsLoader.Layout.ShowLogo = CShort(CheckBox5.Checked)
        ' CSng parses text using the current culture and throws on empty or non-numeric input.
        ' Nothing here catches that, so the caller's error handling applies.
        OptionsLoader.Layout.msupsx = CSng(NumericBox1.Text)
        OptionsLoader.Layout.msupsy = CSng(NumericBox2.Text)
        OptionsLoader.Layout.mintsx = CSng(NumericBox3.Text)
        OptionsLoader.Layout.mintsy = CSng(NumericBox4.Text)

    End Sub
    Public Sub MetodiCalcoloAssegna()
        ' The copy runs one way only, from the analysis flags to the checkboxes; nothing in this
        ' class writes the checkbox states back.
        CheckBox01.Checked = FoundationAnalysis.UseSlopeFlag
        CheckBox02.Checked = FoundationAnalysis.UseSurcharge
        CheckBox03.Checked = FoundationAnalysis.UseWaterTable
        CheckBox04.Checked = FoundationAnalysis.UseSeepage
        CheckBox05.Checked = FoundationAnalysis.UseInclination
        CheckBox1.Checked = FoundationAnalysis.UseShapeFactors
        CheckBox2.Checked = FoundationAnalysis.UseSoilLayers
        CheckBox3.Checked = FoundationAnalysis.UseDepthFactors
    End Sub


End Class
