' Shows a post-seismic settlement table, one grid row per soil layer, built from
' SeismicModule.Layers. The calculate button runs FoundationAnalysis.CalcStrat, then METODO_CNR,
' then CalcoloCedimentoPostSismico; the last fills Layers from each layer's semicolon-separated
' description, and LoadDatiIN and LoadDatiOut then copy Layers into the input and output columns.
' Ricalcola instead reads values back from the grid and redoes only the per-layer deformation
' step. The two Single arrays WIDTHS and INDEXCOLMAP carry per-layer values from METODO_CNR into
' CalcoloCedimentoPostSismico. The report sums each layer's Correction into a total settlement.
Imports Dormeto.Translation

Partial Class PostSeismicSettlementForm

  ''' <summary>
  ''' Passed to METODO_CNR and then to CalcoloCedimentoPostSismico as the per-layer TensorOrizz
  ''' array, indexed from 1.
  ''' </summary>
  Private WIDTHS() As Single
  ''' <summary>
  ''' Passed the same way as the per-layer TensionVert array, whose values become each layer's Load.
  ''' </summary>
  Private INDEXCOLMAP() As Single

  Dim sf1 As New SaveFileDialog
  ''' <summary>
  ''' Working values parsed from fields 7 to 9 of a layer description; CalcoloCedimentoPostSismico
  ''' resets them to zero for every layer.
  ''' </summary>
  Dim dr As Single
  Dim Angl As Single
  Dim Tipo As Short


  Private toolTip1 As New ToolTip()

  Private Sub Fg2_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
    ' Shows the text of the current cell as the grid tooltip.
    toolTip1.SetToolTip(Me.Grid, Grid(Grid.Row, Grid.Col))
  End Sub

  Private Sub FRM_CEDIMENTIPOSTSISMICI_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    SyncWindowIcon(Me)
    LoadCap.DormetoTrial.DemoOverlay.Cover(Me, LoadCap.ClassRegistrazione.VersioneGPA_WP() <> LoadCap.ClassRegistrazione.EVersion.FULL, ClassTranslate.Translate().CurrentLanguage())
    FileMenuRoot.Visible = False

    Me.Text = LookupTranslation(993, "")

    Dim i, j As Integer
    ' Every data cell is blanked before the headers are set, so rows from no layer stay empty.
    Grid.StartEditing()

    CalculateButton.Text = LookupTranslation(981, "Calcola")

    'Definisco Grid
    For j = 1 To Grid.Cols.Count - 1
        For i = 1 To Grid.Rows.Count - 1
            Grid(i, j) = ""
        Next i
    Next j

    'CREATOR Grid
    Flex_HeaderGriglia(Grid, C1.Win.FlexGrid.TextAlignEnum.CenterCenter, 80)

    Grid.Rows(0).Height = 50

    Grid(0, 0) = LookupTranslation(324, "Strato")
    Grid(0, 1) = LookupTranslation(0, "Coefficiente") & Chr(13) & "kPa"
    Grid(0, 2) = LookupTranslation(0, "Dr") & Chr(13) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
    Grid(0, 3) = LookupTranslation(326, "Materiale")
    Grid(0, 4) = LookupTranslation(990, "Energia dissipata") & Chr(13) & "%"
    Grid(0, 5) = LookupTranslation(989, "Smorzamento") & Chr(13) & "%"
    Grid(0, 6) = LookupTranslation(992, "Accelerazione")
    Grid(0, 7) = LookupTranslation(991, "Modulo") & Chr(13) & "Kg/cmq"
    Grid(0, 8) = "Tau stat" & Chr(13) & "Kg/cmq"
    Grid(0, 9) = "Tau din" & Chr(13) & "Kg/cmq"

    Grid(0, 10) = LookupTranslation(997, "Carico")
    Grid(0, 11) = LookupTranslation(998, "Tensione verticale") & Chr(13) & "Kg/cmq"
    Grid(0, 12) = LookupTranslation(994, "Cedimento")
    Grid(0, 13) = LookupTranslation(993, "Cedimento post sismico") & Chr(13) & "mm"
    Grid(0, 14) = LookupTranslation(995, "Tensione residua") & Chr(13) & "Kg/cmq"
    Grid(0, 15) = "Commento"

    ' These menu captions hold a numeric translation id in their Text, which Val turns into the
    ' lookup key.
    CopyMenuItem.Text = LookupTranslation(Val(CopyMenuItem.Text), "")
    CalculateMenuItem.Text = LookupTranslation(Val(CalculateMenuItem.Text), "")
    RecalculateMenuItem.Text = LookupTranslation(Val(RecalculateMenuItem.Text), "")
    ' Layers is used from index 1, so an upper bound of 0 means no layer data yet; the calculation
    ' then runs before the grid is filled.
    If UBound(SeismicModule.Layers) = 0 Then
      PushCalcola_Click(CalculateButton, New System.EventArgs)
    End If

    Me.LoadDatiIN()
    Me.LoadDatiOut()

  End Sub

  Sub LoadDatiIN()

    ' A failing cell assignment is skipped and the loop goes on with the next statement.
    On Error Resume Next
    For i As Integer = 1 To UBound(SeismicModule.Layers)
      If SeismicModule.Layers(i).Name Is Nothing Then
        Grid(i, 0) = i.ToString
      Else
        Grid(i, 0) = "P. " & i.ToString & " - " & SeismicModule.Layers(i).Name
      End If
      Grid(i, 1) = Math.Round(SeismicModule.Layers(i).Coefficient, 2)
      Grid(i, 2) = Math.Round(SeismicModule.Layers(i).Moisture, 2)
      ' Only categories 0 to 2 get a label; any other value leaves column 3 unchanged.
      Select Case SeismicModule.Layers(i).Category
        Case 0
          Grid(i, 3) = ("Tipo 0")
        Case 1
          Grid(i, 3) = ("Tipo 1")
        Case 2
          Grid(i, 3) = ("Tipo 2")
      End Select
      Grid(i, 4) = (SeismicModule.Layers(i).Strain.ToString("F2"))
      ' Thickness is stored divided by 100, so multiplying by 100 shows the percentage read from
      ' the description.
      Grid(i, 5) = ((SeismicModule.Layers(i).Thickness * 100#).ToString("F2"))
      Grid(i, 6) = (Format(SeismicModule.Layers(i).Height, "0.000"))
      Grid(i, 7) = (SeismicModule.Layers(i).Modulus.ToString("F2"))
      Grid(i, 8) = (SeismicModule.Layers(i).Ratio.ToString("F2"))
      Grid(i, 9) = (SeismicModule.Layers(i).Factor)
      Grid(i, 10) = Math.Round(SeismicModule.Layers(i).Load, 4)
      Grid(i, 11) = Math.Round(SeismicModule.Layers(i).Sigma, 4)
    Next

  End Sub

  Sub LoadDatiOut()

    Dim i As Integer
    Dim Tot As Single = 0

    For i = 1 To UBound(SeismicModule.Layers)

      Grid(i, 12) = (Format(SeismicModule.Layers(i).Settlement, "0.0000"))
      ' Correction is scaled by 1000 to match the mm header of column 13.
      Grid(i, 13) = (Math.Round(SeismicModule.Layers(i).Correction * 1000!, 4))
      Grid(i, 14) = (Math.Round(SeismicModule.Layers(i).Deformation, 2))
      Grid(i, 15) = (SeismicModule.Layers(i).Result)

      Tot = Tot + SeismicModule.Layers(i).Correction

    Next

    ' After the loop i is one past the last layer, so the summed total lands in the row below the
    ' last layer.
    Grid(i, 13) = (Format(Tot * 1000!, ""))


  End Sub


  Sub mnucalcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateMenuItem.Click
    PushCalcola_Click(CalculateButton, New System.EventArgs)
  End Sub

  'Copia e incolla righe
  Sub mnucopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
    Flex_Copia_Incolla_Seleziona(Grid, GridHelpers.EditAction.tCOPIA, False)
  End Sub

  Sub mnuricalcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecalculateMenuItem.Click
    Ricalcola()
  End Sub

  Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click

    sf1.Filter = "MS Excel Files (*.xls)|*.xls"
    sf1.ShowDialog()

    ' Saving happens only when the dialog returns a non-empty file name; a cancelled dialog leaves
    ' it empty.
    If Len(sf1.FileName) > 0 Then
      Flex_SaveGrid(Grid)
    End If

  End Sub


  Private Sub PushCalcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateButton.Click
    ' With Resume Next, a failure in any step is skipped and the later steps and the grid refresh
    ' still run.
    On Error Resume Next
    FoundationAnalysis.CalcStrat()
    METODO_CNR(WIDTHS, INDEXCOLMAP)
    CalcoloCedimentoPostSismico(WIDTHS, INDEXCOLMAP)
    Me.LoadDatiIN()
    Me.LoadDatiOut()
  End Sub

  Private Sub PushOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
    Me.Close()
  End Sub


  Public Sub CalcoloCedimentoPostSismico(ByRef TensorOrizz() As Single, ByRef TensionVert() As Single)
    Dim i As Integer
    Dim FS As Single

    Dim parpost As Single
    Dim sp As Single
    Dim pp As Single
    Dim al As Single
    Dim tdin As Single
    Dim Pw As Single
    Dim cc As Object
    ' A fresh array with upper bound LayerCount; index 0 is left unused.
    SeismicModule.Layers = New SeismicModule.LayerData(FoundationAnalysis.LayerCount) {}

    FS = 0

    Dim ErM As String
    Dim Str As String

    ErM = LookupTranslation(1133, "Dati mancanti per lo strato")
    Str = ""

    For i = 1 To FoundationAnalysis.LayerCount

      pp = 0
      sp = 0
      al = 0
      parpost = 0
      tdin = 0
      Pw = 0
      dr = 0
      Angl = 0
      Tipo = 0

      If Len(SoilData.Layer(i).Description) > 0 Then

        ' Fields in order: Ratio, thickness percent, Strain, Modulus, Height, Factor, dr, Angl,
        ' Tipo; a description with fewer than nine fields throws inside the Try, keeping the
        ' fields already parsed and leaving the rest at 0.
        cc = Split(SoilData.Layer(i).Description, ";")

        UBound(cc)
        Try
          pp = ValR(cc(0))
          sp = ValR(cc(1))
          al = ValR(cc(2))
          Pw = ValR(cc(3))
          parpost = ValR(cc(4))
          tdin = ValR(cc(5))
          dr = ValR(cc(6))
          Angl = ValR(cc(7))
          Tipo = Val(cc(8))
        Catch ex As Exception
        End Try

      Else
        ' Layers without a description keep all parsed values at zero and are listed in a single
        ' message after the loop.
        Str = Str & ErM & " (n. " & i.ToString & ")"
      End If

      If TensorOrizz(i) > 0 Then
        ' Raising to 1/2 is a square root, since VB divides 1/2 as floating point; with
        ' TensorOrizz 25 the factor is 2, so dr 3 gives Coefficient 6 and Angl 50 gives Moisture
        ' 1.0.
        SeismicModule.Layers(i).Coefficient = dr * Math.Pow(100.0! / TensorOrizz(i), 1 / 2)
        SeismicModule.Layers(i).Moisture = Angl / 100.0! * Math.Pow(100.0! / TensorOrizz(i), 1 / 2)
      End If
      SeismicModule.Layers(i).Category = Tipo
      SeismicModule.Layers(i).Name = SoilData.Layer(i).Description

      If SoilData.Layer(i).SoilType = 1 Then
        SeismicModule.Layers(i).LayerIndex = 1
      ElseIf SoilData.Layer(i).SoilType = 2 Then
        SeismicModule.Layers(i).LayerIndex = 0
      End If

      SeismicModule.Layers(i).Pressure = SoilData.Layer(i).SptBlows
      SeismicModule.Layers(i).Weight = SoilData.Layer(i).Thickness

      SeismicModule.Layers(i).Strain = al
      SeismicModule.Layers(i).Thickness = sp / 100.0!
      SeismicModule.Layers(i).Height = parpost
      SeismicModule.Layers(i).Modulus = Pw
      SeismicModule.Layers(i).Ratio = pp
      FS = FS + SoilData.Layer(i).Thickness
      ' FS is the running thickness, so this is the layer's mid-depth: thicknesses 2 and 4 give
      ' depths 1 and 4.
      SeismicModule.Layers(i).Depth = FS - SoilData.Layer(i).Thickness * 0.5
      SeismicModule.Layers(i).Load = TensionVert(i)
      SeismicModule.Layers(i).Stress = FoundationAnalysis.Project.PeakGroundAcceleration * 9.806
      SeismicModule.Layers(i).Sigma = TensorOrizz(i)
      SeismicModule.Layers(i).Factor = tdin

      Call CalcoloDeformazionePostSismica(SeismicModule.Layers(i), i)

      ' Negative corrections are clamped to zero, so they never reduce the grid or report totals.
      If SeismicModule.Layers(i).Correction < 0 Then SeismicModule.Layers(i).Correction = 0

    Next

    If Str.Length > 0 Then
      System.Windows.Forms.MessageBox.Show(Str, My.Application.Info.Title, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
    End If

  End Sub

  Private Sub PushButtonReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportButton.Click

    ReportHelpers.ReportPrinter = New Dormeto.Report.ClassPrintReport

    ReportHelpers.ReportPrinter.BarraSegnalibriVisibile = True
    ReportHelpers.ReportPrinter.SelectedLanguage() = ClassTranslate.Translate().CurrentLanguage

    ' Azzero Punti report
    ReportHelpers.ReportPrinter.IndiceClear()

    ' Visualizzo Maschera con anteprima di stampa
    ReportHelpers.ReportPrinter.showForm(FormWindowState.Maximized)

    ReportHelpers.ReportPrinter.SelectedLanguage() = ClassTranslate.Translate().CurrentLanguage

    Dim objTextControl As TXTextControl.TextControl = ReportHelpers.ReportPrinter.getTxTextControl()
    objTextControl.EditMode = TXTextControl.EditMode.ReadAndSelect

    ' Inserisco la griglia
    GridHelpers.Flex_Table_TextControl(Grid, objTextControl, System.Drawing.Color.White.ToArgb(), 1)

    Dim i As Integer
    Dim ctot As Single

    ctot = 0

    ' Corrections are in the same unit as the grid; times 1000 with one decimal, 0.002 and 0.0035
    ' give 5.5.
    For i = 1 To SeismicModule.Layers.GetUpperBound(0)
      ctot = ctot + SeismicModule.Layers(i).Correction
    Next

    ReportHelpers.ReportPrinter.Write("Schema 2", Dormeto.Report.ClassPrintReport.EnumAlign.right, False, False, "", Nothing, 0)
    ReportHelpers.ReportPrinter.Write(LookupTranslation(327, "Cedimento totale").Replace(vbCrLf, "") & vbCrLf & " = " & (ctot * 1000).ToString("F1"), Dormeto.Report.ClassPrintReport.EnumAlign.right, False, False, "", Nothing, 0)

  End Sub


  ''' <summary>
  ''' IDEM CalcoloCedimentoPostSismico SU GRIGLIA
  ''' </summary>

  Private Sub Ricalcola()
    Dim i As Integer

    ' Preserve keeps the fields this loop does not set, such as Name, Depth and Category, from the
    ' last full calculation.
    ReDim Preserve SeismicModule.Layers(FoundationAnalysis.LayerCount)

    For i = 1 To FoundationAnalysis.LayerCount
      SeismicModule.Layers(i).Strain = ValR(Grid(i, 1))
      SeismicModule.Layers(i).Thickness = ValR(Grid(i, 2)) / 100.0!
      SeismicModule.Layers(i).Height = ValR(Grid(i, 3))
      SeismicModule.Layers(i).Modulus = ValR(Grid(i, 4))
      SeismicModule.Layers(i).Ratio = ValR(Grid(i, 5))

      SeismicModule.Layers(i).Factor = ValR(Grid(i, 8))

      SeismicModule.Layers(i).Load = ValR(Grid(i, 6))
      SeismicModule.Layers(i).Sigma = ValR(Grid(i, 7))
      ' Only the inputs read from the grid and Stress are refreshed before the deformation step,
      ' and only the output columns are redrawn afterwards.
      SeismicModule.Layers(i).Stress = FoundationAnalysis.Project.PeakGroundAcceleration * 9.86
      CalcoloDeformazionePostSismica(SeismicModule.Layers(i), i)
    Next i
    Me.LoadDatiOut()
  End Sub

End Class
