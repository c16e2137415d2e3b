' Moves load-combination data between two grids and the project state, imports combination rows
' from text or CSV files, and computes foundation base pressure and a sliding-resistance ratio.
' The import routines only write SecondGrid and DetailGrid. SaveAzioniResistenze is the routine
' here that copies those grids into ProjectState.Layers, scaling values by the user's unit
' factors. Importa reads "label: value" lines into SecondGrid, then classifies the labels and
' fills DetailGrid coefficients through GoSub_ADDFG22. ImportaCSV fills SecondGrid from
' semicolon-separated rows cleaned by CsvNum. mnuClick sends context-menu commands to whichever
' grid is active.
Partial Friend Class CombinationForm
  Inherits Form

  Public Sub SaveAzioniResistenze()
    ResistanceTables.DefaultResistance = AppUtilities.ValR(InputTextBox.Text)
    ResistanceTables.MaxResistance = AppUtilities.ValR(ThirdInputTextBox.Text)
    ResistanceTables.MinResistance = AppUtilities.ValR(FourthInputTextBox.Text)

    Dim I As Integer, Nd As Integer

    ' Nd is the count of rows before the first row whose column 1 is empty. If no such row exists,
    ' Nd is the number of data rows in the grid.
    Nd = SecondGrid.Rows.Count - 1
    For I = 1 To (SecondGrid.Rows.Count - 1)
      If Convert.ToString(SecondGrid(I, 1)) = "" Then
        Nd = I - 1
        Exit For
      End If
    Next I
    ' ReDim without Preserve discards every earlier layer. Example: six grid rows with column 1
    ' empty at row 4 gives Nd = 3, Layers(0..3), and rows 1 to 3 are copied. With Nd = 0 the loop
    ' below does not run.
    ReDim ProjectState.Layers(Nd)

    For I = 1 To ProjectState.Layers.GetUpperBound(0)
      ' Kind stores the row position, so it always equals the layer's index.
      ProjectState.Layers(I).Parameters.Kind = CShort(I)
      ProjectState.Layers(I).Caption = Convert.ToString(SecondGrid(I, 2)).Trim
      ' Ratio is scaled by the pressure factor of the active user unit, and Length, OffsetValue
      ' and Slope by the force factor, so stored values no longer match the grid text. The
      ' eccentricities use _scaleFactor instead.
      ProjectState.Layers(I).Parameters.Ratio = AppUtilities.ValR(Convert.ToString(SecondGrid(I, 3))) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
      ProjectState.Layers(I).Parameters.Length = AppUtilities.ValR(Convert.ToString(SecondGrid(I, 4))) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
      ProjectState.Layers(I).Parameters.EccX = AppUtilities.ValR(Convert.ToString(SecondGrid(I, 5))) * _scaleFactor
      ProjectState.Layers(I).Parameters.EccY = AppUtilities.ValR(Convert.ToString(SecondGrid(I, 6))) * _scaleFactor
      ProjectState.Layers(I).Parameters.OffsetValue = AppUtilities.ValR(Convert.ToString(SecondGrid(I, 7))) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
      ProjectState.Layers(I).Parameters.Slope = AppUtilities.ValR(Convert.ToString(SecondGrid(I, 8))) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
      ' A blank cell gives 0. A Nothing cell makes ToString throw, and non-numeric text makes CInt
      ' throw; both land in the Catch and also give Kh = 0.
      Try
        If SecondGrid.GetData(I, 9).ToString.Length > 0 Then
          ProjectState.Layers(I).Parameters.Kh = CShort(CInt(SecondGrid.GetData(I, 9)))
        Else
          ProjectState.Layers(I).Parameters.Kh = 0
        End If

      Catch ex As Exception
        ProjectState.Layers(I).Parameters.Kh = 0
      End Try

      ' Column 2 of DetailGrid is a checkbox, so Cs comes from its check state rather than from
      ' cell text.
      ProjectState.Layers(I).Geometry.Cs = CShort(Val(DetailGrid.GetCellCheck(I, 2)))    'vedi combinazione generica
      ProjectState.Layers(I).Geometry.PesoProprioStrutturale = AppUtilities.ValR(Convert.ToString(DetailGrid(I, 3)))
      ProjectState.Layers(I).Geometry.Sisma = AppUtilities.ValR(Convert.ToString(DetailGrid(I, 4)))
      ProjectState.Layers(I).Geometry.PermanentiStrutturali = AppUtilities.ValR(Convert.ToString(DetailGrid(I, 5)))
      ProjectState.Layers(I).Geometry.PermanentiNonStrutturali_G2 = AppUtilities.ValR(Convert.ToString(DetailGrid(I, 6)))
      ProjectState.Layers(I).Geometry.Accidentale = AppUtilities.ValR(Convert.ToString(DetailGrid(I, 7)))
      ' Initialize runs after the five load values are set. PsiMax and PsiMin are filled only at
      ' index 1, and only after that call.
      ProjectState.Layers(I).Geometry.Initialize()
      ProjectState.Layers(I).Geometry.PsiMax(1) = AppUtilities.ValR(Convert.ToString(DetailGrid(I, 8)))
      ProjectState.Layers(I).Geometry.PsiMin(1) = AppUtilities.ValR(Convert.ToString(DetailGrid(I, 9)))

    Next I
  End Sub

  ''' <summary>
  ''' Returns the base pressure of a rectangular footing. It derives eccentricities C4 = |MomX/N|
  ''' and C5 = |MomY/N| and picks a formula by where they fall against BX/6, HY/6, BX/2 and HY/2.
  ''' Example: N=100, BX=HY=2, MomX=20, MomY=0 gives C4=0.2 &lt; 0.333, so 100/4*(1+0.6) = 40.
  ''' </summary>
  Public Function TensioneCalcolo(MomX As Single, MomY As Single, N As Single, BX As Single, HY As Single) As Single
    Dim Sigma As Single = 0.0F
    'Calcolo tensioni per combinazione
    'Viene utlizzata la stessa formula sia per SLE che SLU TRACCIATO NELLA NTC 2008
    'C4 C5 Sono le coordinate polari espresse in percentuale dei lati
    'N Risultante dei carichi
    'BX,HY larghezza e altezza di base della fondazione
    Dim C4 As Single
    Dim C5 As Single
    Dim POS1 As Single
    Dim POS2 As Single
    Dim RIS As Single

    Try

      ' A zero width, height or load skips every formula, so the function returns 0 and never
      ' divides by zero.
      If BX <> 0.0F And N <> 0.0F And HY <> 0.0F Then
        C4 = Math.Abs(MomX / N)
        C5 = Math.Abs(MomY / N)
        RIS = 0.0F

        ' With both eccentricities inside the middle third, the linear formula applies. Otherwise
        ' the load is spread over the reduced area (BX-2·C4)(HY-2·C5). Example: N=100, BX=HY=2,
        ' C4=C5=0.5 gives a 1×1 area and 100.
        If C4 <> 0.0F And C5 <> 0.0F Then
          If C4 < (BX / 6) And C5 < (HY / 6) Then
            RIS = N / (BX * HY) * (1 + (6 * C4 / BX) + (6 * C5 / HY))
          Else
            POS1 = BX - (2 * C4)
            POS2 = HY - (2 * C5)
            ' A non-positive reduced side means the resultant is outside the footing. A message is
            ' shown and RIS stays 0.
            If POS1 <= 0.0F Or POS2 <= 0.0F Then
              MessageBox.Show(HelpModule.LookupTranslation(1113, "Err 1111"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf (POS1 * POS2) > 0.0F Then
              RIS = N / (POS1 * POS2)
            End If

          End If
        ElseIf C4 <> 0.0F And C5 = 0.0F Then
          If C4 < (BX / 6) Then
            RIS = N / (BX * HY) * (1 + (6 * C4 / BX))
          ElseIf C4 = (BX / 6) Then
            RIS = 2 * N / (BX * HY)
          ElseIf C4 > (BX / 6) And C4 < (BX / 2) Then
            RIS = 2 * N / (3 * HY * ((BX / 2) - C4))
          End If
        ElseIf C5 <> 0.0F And C4 = 0.0F Then
          If C5 < (HY / 6) Then
            RIS = N / (BX * HY) * (1 + (6 * C5 / HY))
          ElseIf C5 = (HY / 6) Then
            RIS = 2 * N / (BX * HY)
          ElseIf C5 > (HY / 6) And C5 < (HY / 2) Then
            RIS = 2 * N / (3 * BX * ((HY / 2) - C5))
          End If
        ElseIf C4 = 0.0F And C5 = 0.0F AndAlso BX * HY > 0.0F Then
          RIS = N / (BX * HY)
        End If
      End If

      Sigma = RIS

    Catch ex As Exception

    End Try

    ' Any exception skips the assignment above, so the caller gets 0.
    Return Sigma
  End Function
  'Funzione per selezione intestazioni
  Private Sub LblMinimoA_Click(sender As Object, e As EventArgs)
    ' Each label handler passes a different separator to SelezionaMinimi: A uses SecondSeparator,
    ' Sism uses ThirdSeparator and Sta uses FirstSeparator.
    SelezionaMinimi(SecondSeparator)
  End Sub

  Private Sub LblMinimoSism_Click(sender As Object, e As EventArgs)
    SelezionaMinimi(ThirdSeparator)
  End Sub

  Private Sub LblMinimoSta_Click(sender As Object, e As EventArgs)
    SelezionaMinimi(FirstSeparator)
  End Sub
  ''' <summary>
  ''' Imports a text file of "label: value" lines. It writes at most five rows into SecondGrid as
  ''' pressures over the footing area, then classifies labels to fill DetailGrid coefficients.
  ''' </summary>
  Private Sub Importa()
    'Funzione raccoglie i dati importandoli
    Try
      Dim scarto4 As String = ""
      Dim scarto1 As String = ""

      Dim Pos As Integer
      Dim num As Double
      Dim num1 As Double

      ' Answering No leaves both grids and the temporary file untouched.
      If MessageBox.Show("Se confermi sarà sovrascritto il layout esistente", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If
      ' Put_FileTemp runs before the file dialog, so it happens even when the user cancels the
      ' dialog afterwards.
      ProjectState.Put_FileTemp(My.Forms.MDIForm1.File1)

      Dim n As Integer
      Dim I As Integer
      Dim J As Integer
      Dim DiscreccaG As Integer
      Dim DiscreccaK As Integer

      Dim DKx0 As Double
      Dim DKy0 As Double
      Dim gamma0 As Double
      Dim gammaSfav_Sta As Integer
      Dim gammaSfav_Sism As Integer

      Dim myFileCSV As New OpenFileDialog

      myFileCSV.Filter = "Excel files|*.csv;*.txt"

      ' A cancelled dialog, an empty name or a missing file all exit before any grid is changed.
      If _openFileDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then
        Exit Sub
      End If

      If _openFileDialog.FileName = "" Then
        Exit Sub
      End If

      If Not System.IO.File.Exists(_openFileDialog.FileName) Then
        Exit Sub
      End If
      myFileCSV = Nothing

      GridHelpers.Flex_Copia_Incolla_Seleziona(SecondGrid, GridHelpers.EditAction.ColSlct, False)
      GridHelpers.Flex_Copia_Incolla_Seleziona(DetailGrid, GridHelpers.EditAction.ColSlct, False)

      ' Every DetailGrid checkbox is cleared first, so only rows that GoSub_ADDFG22 marks end up
      ' checked.
      For I = 1 To DetailGrid.Rows.Count - 1
        DetailGrid.SetCellCheck(I, 2, C1.Win.FlexGrid.CheckEnum.Unchecked)
      Next

      ' Uses legacy file number 1; the Finally block closes it even when a line throws.
      FileOpen(1, _openFileDialog.FileName, OpenMode.Input)
      Try
        n = 0

        Do Until EOF(1)

          scarto1 = LineInput(1)

          ' Pos is the 1-based position of the first colon, and lines without one are skipped.
          ' Example: "G1: 250" gives Pos=3, label "G1" and value ValR(" 250") = 250.
          Pos = scarto1.IndexOf(":"c) + 1
          If Pos = 0 Then Continue Do
          scarto4 = scarto1.Substring(0, Math.Min((Pos - 1), scarto1.Length))
          num = AppUtilities.ValR(scarto1.Substring(Pos, Math.Min(Len(scarto1), (scarto1.Length - Pos))))

          ' Lines labelled INDIRIZZO, in any case, are not counted. Every other line advances n,
          ' but only the first five reach the grid.
          If (scarto4.ToUpper <> "INDIRIZZO") Then

            n += 1
            If n <= 5 Then

              SecondGrid(n, 1) = CStr(n)
              SecondGrid(n, 2) = scarto4
              ' The value is divided by the footing area B·l, then multiplied by 0.010197 for
              ' S_TECNICO. Example: 200 over B=2, l=1 gives 100, which becomes 1.0197 and is shown
              ' rounded as 1.02.
              If FoundationAnalysis.Project.B * FoundationAnalysis.Project.l > 0 Then
                num1 = num / (FoundationAnalysis.Project.B * FoundationAnalysis.Project.l)
                If ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO Then
                  num1 = num1 * 0.010197
                End If
              End If
              SecondGrid(n, 3) = CStr(Math.Round(num1, 2))

            End If
          End If

        Loop
      Finally
        FileClose(1)
      End Try

      Dim psi0(1) As Double
      Dim gammaSfav0(1) As Double

      Dim CF As Boolean = False

      ' Any label containing G1 or "G (PERMANENTI)" forces SeismicAnalysisType to 3 and puts a
      ' warning in DetailGrid's column 2 header.
      For J = 1 To n
        scarto1 = Convert.ToString(SecondGrid(J, 2)).ToUpper
        If scarto1.IndexOf("G1") >= 0 Or scarto1.IndexOf("G (PERMANENTI)") >= 0 Then
          FoundationAnalysis.State.SeismicAnalysisType = 3
          DetailGrid(0, 2) = HelpModule.LookupTranslation(950, "Attenzione: Impostato il tipo di suolo a D") & Environment.NewLine & ProjectState.Parentesi("Verificare analisi batter variabile con la profondità")
        End If
      Next J
      ' The unfavourable labels are tested first because "G11(+)" and "G1 (SFAVOREVOLE)" also
      ' contain "G1" and would otherwise fall into the permanent branch. Rows matching neither
      ' branch keep their previous DetailGrid values.
      For J = 1 To n 'Gruppo G1
        scarto1 = Convert.ToString(SecondGrid(J, 2)).ToUpper
        DiscreccaK = 0
        If scarto1.IndexOf("G11(+)") >= 0 Or scarto1.IndexOf("G1 (SFAVOREVOLE)") >= 0 Or scarto1.IndexOf("PESO PROPRIO (SFAV)") >= 0 Or scarto1.IndexOf("TERRENO (SFAV)") >= 0 Or scarto1.IndexOf("PESO PROPRIO (SFAV)") >= 0 Then
          DKx0 = 1.0
          DKy0 = 1.0
          gamma0 = 1.0
          gammaSfav_Sta = 1
          gammaSfav_Sism = 1
          gammaSfav0(1) = 1.0
          psi0(1) = 1.0
          If scarto1.IndexOf("G11(+)") >= 0 Then
            DiscreccaG = 0
          Else
            DiscreccaG = 1
          End If
          ' DiscreccaG 0, used only for "G11(+)", makes column 9 read "Presente"; the other labels
          ' in this branch get "Non presente".
          GoSub_ADDFG22(J, DiscreccaG, DiscreccaK, DKx0, DKy0, gamma0, gammaSfav_Sta, gammaSfav_Sism, gammaSfav0(1), psi0(1))
        ElseIf scarto1.IndexOf("G (PERMANENTI)") >= 0 Or scarto1.IndexOf("G1") >= 0 Then
          DKx0 = 1.25
          DKy0 = 1.25
          gamma0 = 1.4
          gammaSfav_Sta = 1
          gammaSfav_Sism = 1
          gammaSfav0(1) = 1.8
          psi0(1) = 1.1
          DiscreccaG = 0
          If scarto1.IndexOf("G1") >= 0 Then
            ' DiscreccaK 1 checks the row's column 2 box, but only when SeismicAnalysisType is not
            ' 0.
            DiscreccaK = 1
          End If
          GoSub_ADDFG22(J, DiscreccaG, DiscreccaK, DKx0, DKy0, gamma0, gammaSfav_Sta, gammaSfav_Sism, gammaSfav0(1), psi0(1))
        End If
      Next J

      CF = False
      For J = 1 To n
        scarto1 = Convert.ToString(SecondGrid(J, 2)).ToUpper
        If scarto1.IndexOf("G11(+)") >= 0 Or scarto1.IndexOf("G (PERMANENTI)") >= 0 Then
          CF = True
        End If
      Next J

      ' The type is reset to 3 whenever a G1 label exists, so this warning can show only when no
      ' such label was imported.
      If FoundationAnalysis.State.SeismicAnalysisType = 1 And FoundationAnalysis.State.PermanentLoad = 0 Then
        MessageBox.Show("Le azioni non sono definite correttamente (Manca G1?)", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

    Catch ex As Exception
      MessageBox.Show("Errore durante l'importazione" & Environment.NewLine &
                        ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub
  ''' <summary>
  ''' Reads a semicolon-separated table into SecondGrid. Rows need at least eight fields, and the
  ''' "denominazione" header row is skipped. Field 1 is ignored, and fields 2 to 7 go to columns 3
  ''' to 8 through CsvNum.
  ''' </summary>
  Private Sub ImportaCSV()
    Try
      'Importazione CSV delle combinazioni di carico
      If MessageBox.Show("Confermi l'importazione delle combinazioni da file CSV? Il layout esistente sarà sovrascritto.", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Dim ofd As New OpenFileDialog
      ofd.Filter = "Table file CSV (*.csv)|*.csv"

      ' Impostiamo il percorso predefinito su StartupPath/TABELLE
      Dim tabellePath As String = System.IO.Path.Combine(Application.StartupPath, "TABELLE")
      ' The TABELLE folder under the startup path is the starting folder only when it exists.
      If System.IO.Directory.Exists(tabellePath) Then
        ofd.InitialDirectory = tabellePath
      End If

      If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
      If Not System.IO.File.Exists(ofd.FileName) Then Exit Sub

      ' The whole file is read at once, and any read error reaches the outer Catch.
      Dim righe() As String = System.IO.File.ReadAllLines(ofd.FileName)

      Dim indexRow As Integer

      GridHelpers.Flex_Copia_Incolla_Seleziona(SecondGrid, GridHelpers.EditAction.ColSlct, False)
      GridHelpers.Flex_Copia_Incolla_Seleziona(DetailGrid, GridHelpers.EditAction.ColSlct, False)

      For i As Integer = 1 To DetailGrid.Rows.Count - 1
        DetailGrid.SetCellCheck(i, 2, C1.Win.FlexGrid.CheckEnum.Unchecked)
      Next

      indexRow = 0
      For Each riga As String In righe
        riga = riga.Trim()
        If riga.Length = 0 Then Continue For

        Dim campi() As String = riga.Split(";"c)
        If campi.Length < 8 Then Continue For
        If campi(0).Trim().ToLower() = "denominazione" Then Continue For

        indexRow += 1
        ' Stops when the grid has no more data rows. It undoes the increment so indexRow stays
        ' equal to the rows written.
        If indexRow > (SecondGrid.Rows.Count - 1) Then
          indexRow -= 1
          Exit For
        End If
        SecondGrid(indexRow, 1) = CStr(indexRow)
        SecondGrid(indexRow, 2) = campi(0).Trim()        'Descrizione
        SecondGrid(indexRow, 3) = CsvNum(campi(2)) 'Dkx
        SecondGrid(indexRow, 4) = CsvNum(campi(3)) 'Dky
        SecondGrid(indexRow, 5) = CsvNum(campi(4)) 'gammak
        SecondGrid(indexRow, 6) = CsvNum(campi(5)) 'gammaC
        SecondGrid(indexRow, 7) = CsvNum(campi(6)) 'gammaF
        SecondGrid(indexRow, 8) = CsvNum(campi(7)) 'Psi
      Next

      ' No valid rows gives a warning, but the checkboxes were already cleared above.
      If indexRow = 0 Then
        MessageBox.Show("La tabella selezionata non contiene gruppi di combinazione validi." & Environment.NewLine &
                        "Verificare il contenuto del file.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If

    Catch ex As Exception
      MessageBox.Show("Errore durante l'importazione CSV" & Environment.NewLine &
                        ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub
  'Funzione conversione in numero della stringa CSV
  Private Function CsvNum(value As String) As String

    ' Commas become dots before invariant parsing, so "1,5" and "1.5" both give 1.5. "1.234,5"
    ' becomes "1.234.5", which fails and gives "0", as does an empty field. CStr then formats with
    ' the current culture.
    Dim num As Double
    If Double.TryParse(value.Trim().Replace(","c, "."c), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, num) Then
      CsvNum = CStr(num)
    Else
      CsvNum = "0" ' Default se la stringa non è valida
    End If
  End Function

  ''' <summary>
  ''' Writes one row of coefficients into DetailGrid columns 3 to 9, and the presence label into
  ''' SecondGrid column 9. The Integer flags from Importa widen to Double on the way in.
  ''' </summary>
  Public Sub GoSub_ADDFG22(I As Integer, DiscreccaG As Integer, DiscreccaK As Double, DKx0 As Double, DKy0 As Double, gamma0 As Double, gammaSfav_Sta As Double, gammaSfav_Sism As Double, gammaSfav_A As Double, psi0 As Double)
    DetailGrid(I, 1) = CStr(I)
    ' With SeismicAnalysisType 0 the checkbox is left as it was; Importa had already cleared it.
    If FoundationAnalysis.State.SeismicAnalysisType <> 0 Then
      If DiscreccaK = 1 Then
        DetailGrid.SetCellCheck(I, 2, C1.Win.FlexGrid.CheckEnum.Checked)
      Else
        DetailGrid.SetCellCheck(I, 2, C1.Win.FlexGrid.CheckEnum.Unchecked)
      End If
    End If

    DetailGrid(I, 3) = CStr(DKx0)
    DetailGrid(I, 4) = CStr(DKy0)
    DetailGrid(I, 5) = CStr(gamma0)
    DetailGrid(I, 6) = CStr(gammaSfav_Sta)
    DetailGrid(I, 7) = CStr(gammaSfav_Sism)
    DetailGrid(I, 8) = CStr(gammaSfav_A)
    DetailGrid(I, 9) = CStr(psi0)

    If DiscreccaG = 0 Then
      SecondGrid(I, 9) = HelpModule.LookupTranslation(918, "Presente")
    Else
      SecondGrid(I, 9) = HelpModule.LookupTranslation(919, "Non presente")
    End If

  End Sub
  Public Sub CollassoSlittamento(ByRef bx As Single,
                               ByRef by As Single,
                               ByRef i0 As Single,
                               ByRef iq As Single,
                               ByRef ic As Single,
                               ByRef iy As Single,
                               ByRef ie As Single,
                               ByRef idelta As Single,
                               ByVal benta As Single,
                               ByVal bdelta As Single,
                               ByRef Nrd As Single,
                               ByRef Nsd As Single,
                               ByRef Mrd As Single,
                               ByRef ggr As Single,
                               ByRef ggs As Single,
                               ByRef ckr As Single,
                               ByRef chk As Boolean,
                               ByRef R As Single,
                               ByRef T As Single,
                               ByRef FS As Single,
                               ByRef Tgl As Integer,
                               ByRef Pen As Single,
                               ByVal hf As Single,
                               ByVal hss As Single
                               )
    ' Several ByRef arguments are rewritten here, and R, ckr, ggr and ggs are the results. A
    ' non-positive Nrd or T returns at once with chk False and those outputs unchanged.
    chk = False
    If Nrd <= 0 OrElse T <= 0 Then Exit Sub
    Dim Dpp As Single
    Dim n As Integer
    Dim Dp As Single
    Dim alDD As Single
    Dim alD As Single
    Dim Alfa As Single
    Dim Ka As Single
    Dim Resistenza As Single
    Dim Attrito As Single
    ' With no Nsd and no bdelta, soil layer thicknesses are summed until they pass depth D. That
    ' layer's cohesion becomes Nsd, and the caller sees it. Example: thicknesses 1.0 and 2.0 with
    ' D=1.5 stop at layer 2. If D is never passed, the For leaves n one past the end, hence the
    ' clamp below.
    If Nsd <= 0 And bdelta = 0 Then
      Dpp = 0.0F
      n = 0
      For n = 1 To FoundationAnalysis.LayerCount
        Dpp += SoilData.Layer(n).Thickness
        If Math.Round(Dpp, 2) > Math.Round(FoundationAnalysis.Project.D, 2) Then
          Exit For
        End If
      Next
      If n > FoundationAnalysis.LayerCount Then n = FoundationAnalysis.LayerCount
      Nsd = SoilData.Layer(n).Cohesion
      bdelta = benta                 'Add per calcolo attrito angolo trave parete
    End If
    ' Tgl = 2 drops bdelta, so the Tan(alDD) term below becomes 0.
    If Tgl = 2 Then bdelta = 0.0F
    ' Non-positive divisors are replaced with 1 so the divisions that follow stay finite; the
    ' caller receives the 1.
    If by <= 0 Then by = 1
    If i0 <= 0 Then i0 = 1
    If iq <= 0 Then iq = 1
    Dp = Nsd / i0
    ' Each angle is passed through TrafGrRad, its tangent divided by by, then taken back with Atan
    ' and 180/π. The result passes through TrafGrRad again before Sin and Tan use it.
    alDD = CSng(Math.Atan(Math.Tan(ProjectState.MathHelper.TrafGrRad(bdelta)) / by) * (180 / Math.PI))
    alD = CSng(Math.Atan(Math.Tan(ProjectState.MathHelper.TrafGrRad(benta)) / by) * (180 / Math.PI))
    alDD = ProjectState.MathHelper.TrafGrRad(alDD)
    alD = ProjectState.MathHelper.TrafGrRad(alD)
    Alfa = alD
    ' Example: Sin(Alfa) = 0.5 gives Ka = 1.5/0.5 = 3.
    Ka = CSng((1.0F + Math.Sin(Alfa)) / (1.0F - Math.Sin(Alfa)))
    Resistenza = CSng(bx * Math.Tan(alDD) + Dp * Pen)
    'attrito
    Attrito = CSng(0.5 * Nrd * (hf + hss) ^ 2 * Ka * (Mrd / 100) * FS)
    If Resistenza < 0 Then Resistenza = 0.0F
    ' ggs is the magnitude of the two components ic and iy, and ggr divides the total resistance
    ' by iq.
    ggs = CSng(Math.Sqrt((ic ^ 2 + iy ^ 2)))
    ggr = (Resistenza + Attrito) / iq
    ' Example: R=30, ic=3, iy=4 gives ggs=5 and ckr=6. With ggs = 0, chk stays False, R is not
    ' set, and ckr gets a very large value.
    If ggs <> 0 Then
      chk = True
      R = Resistenza + Attrito
      ckr = R / ggs
    Else
      ckr = CSng("1E+30")
    End If
  End Sub
  'Funzione gestione menu contestuale delle griglie
  Public Sub mnuClick(sender As Object, e As EventArgs)
    ' The active control's name picks the grid. ExtraMenuItem is shown only while SecondGrid is
    ' active.
    Dim NameCurrControl As String = ActiveControl.Name.ToUpper

    If NameCurrControl = "SECONDGRID" Then
      Me.ExtraMenuItem.Visible = True
    Else
      Me.ExtraMenuItem.Visible = False
    End If

    ' sender.Name is resolved late-bound. Copy, paste and select-all act only on the three named
    ' grids. CSV import runs whatever control is active, and any other sender name changes nothing
    ' beyond the menu visibility.
    If sender.Name = "mnuCopy" Then
      If NameCurrControl = "SECONDGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(SecondGrid, GridHelpers.EditAction.CopySlct, False)
      ElseIf NameCurrControl = "DETAILGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(DetailGrid, GridHelpers.EditAction.CopySlct, False)
      ElseIf NameCurrControl = "QLIMOUTGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(QlimOutGrid, GridHelpers.EditAction.CopySlct, False)
      End If
    ElseIf sender.Name = "mnuPaste" Then
      If NameCurrControl = "SECONDGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(SecondGrid, GridHelpers.EditAction.PasteSlct, False)
      ElseIf NameCurrControl = "DETAILGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(DetailGrid, GridHelpers.EditAction.PasteSlct, False)
      ElseIf NameCurrControl = "QLIMOUTGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(QlimOutGrid, GridHelpers.EditAction.PasteSlct, False)
      End If
    ElseIf sender.Name = "mnuImportaCSV" Then
      ImportaCSV()
    ElseIf sender.Name = "mnuSelAll" Then
      If NameCurrControl = "SECONDGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(SecondGrid, GridHelpers.EditAction.AllSlct, False)
      ElseIf NameCurrControl = "DETAILGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(DetailGrid, GridHelpers.EditAction.AllSlct, False)
      ElseIf NameCurrControl = "QLIMOUTGRID" Then
        GridHelpers.Flex_Copia_Incolla_Seleziona(QlimOutGrid, GridHelpers.EditAction.AllSlct, False)
      End If
    End If

  End Sub

End Class
