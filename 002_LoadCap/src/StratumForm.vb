' Form for editing the soil layers of the project in a FlexGrid, one layer per row, numbered in
' column 1. Column 11 shows each layer's colour or texture, and column 13 holds the texture path;
' an empty column 13 means the row uses a plain colour. On load, LoadGrid copies SoilData.Layer
' into the grid, dividing by the current unit factors. CmdOk_Click reads the grid back,
' multiplying by the same factors, then recomputes the layer label points and repaints the drawing
' form. Rows count as filled up to the first row whose column 1 is empty or zero, and the insert,
' delete and paste routines renumber that column to keep the count right. The copy-row and paste
' commands share FgcRowCopia, and a .loa import rewrites SoilData.Layer and LayerCount directly
' before reloading the grid.
Imports C1.Win.FlexGrid
Imports Dormeto.Translation

Partial Friend Class StratumForm
Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Text of the last edited cell, written and read only by Fg2_AfterEdit.
    ''' </summary>
    Dim Fg2TemEd As Object
    ''' <summary>
    ''' Grid row remembered by the copy-row command and read by paste. A value of 0 means no row is
    ''' stored, and paste then refuses with a message.
    ''' </summary>
    Dim FgcRowCopia As Short
    Dim opfExist As OpenFileDialog = New OpenFileDialog
    Dim opfEsiste As OpenFileDialog = New OpenFileDialog
    Dim sfdExist As SaveFileDialog = New SaveFileDialog
    Dim IAz As ColorDialog = New ColorDialog
    ''' <summary>
    ''' Its text is rewritten by Fg2_MouseMove to match the column under the pointer.
    ''' </summary>
    Dim ToolTip1 As ToolTip = New ToolTip
    Private Sub Commandconv_Click(ByRef Index As Short)

    End Sub
    ''' <summary>
    ''' Enables the value box only while the check box is ticked and mirrors the state into
    ''' CalcMethod as 1 or 0. LoadGrid sets the check state from CalcMethod, which raises this
    ''' handler again with the same value, so the two stay consistent.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnableCheckBox.CheckStateChanged
        If Me.EnableCheckBox.CheckState = System.Windows.Forms.CheckState.Checked Then
            Me.ValueTextBox.Enabled = True
            FoundationAnalysis.Project.CalcMethod = 1
        Else
            Me.ValueTextBox.Enabled = False
            FoundationAnalysis.Project.CalcMethod = 0
        End If
    End Sub
    Private Sub Command1_Click()

    End Sub
    Private Async Sub CmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpButton.Click
        Await RemoteHelp.HTMLHelpContextualAsync(Me, 1880, "")
    End Sub
    Private Sub cPath_Click(ByRef Index As Short)

    End Sub
    Private Sub fg2_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef X As Single, ByRef y As Single)

    End Sub
    ''' <summary>
    ''' Turns a row and column pair into one linear cell index, row-major. For example, with 14
    ''' columns, X = 2 and Y = 3 give 3 + 14 * 2 = 31.
    ''' </summary>
    Private Function Fgi(ByRef X As Short, ByRef y As Short) As Short
        Fgi = y + Grid.Cols.Count * (X)
    End Function
    Private Sub MSHFlexGridEdit(ByRef MSHFlexGridEd As System.Windows.Forms.Control, ByRef KeyAscii As System.Windows.Forms.Control, ByRef SetFocus As Short)

    End Sub
    Private Sub FRM_STRATIGRAFIARC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SyncWindowIcon(Me)
        Translate_TranslateForm(Me)
        Dim i As Short, NumMnu As Short
        Dim ComboListRetini As String, myStr As String

        ' Edit menu items whose caption is a number are treated as translation keys and replaced
        ' by the looked-up text. A non-numeric caption gives Val 0 and is left unchanged.
        For Each M As ToolStripItem In Me.EditMenuItem.DropDownItems
            If M.GetType Is GetType(ToolStripMenuItem) Then
                NumMnu = Val(M.Text)
                If NumMnu > 0 Then M.Text = LookupTranslation(NumMnu)
            End If
        Next

        Me.SectionTabs.SelectedIndex = 0

        ' Column widths and header captions below assume the grid has at least 14 columns (0 to
        ' 13). The unit parts of the headers follow the user's chosen unit system.
        Call Flex_HeaderGriglia(Grid, TextAlignEnum.CenterCenter, 80)
        With Grid
            .Rows(0).Height = 50
            .Cols(0).Width = 13
            .Cols(1).Width = 20
            .Cols(2).Width = 67
            .Cols(3).Width = 33
            .Cols(4).Width = 53
            .Cols(5).Width = 55
            .Cols(6).Width = 40
            .Cols(7).Width = 55
            .Cols(8).Width = 60
            .Cols(9).Width = 53
            .Cols(10).Width = 47
            .Cols(11).Width = 47
            .Cols(12).Width = 47
            .Cols(13).Width = 12

            .Item(0, 1) = "N" & ChrW(176)
            .Item(0, 2) = "Type"
            .Item(0, 3) = "Thk" & vbCrLf & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & "]"
            .Item(0, 4) = "Gam" & vbCrLf & ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit & "]"
            .Item(0, 5) = "Fi " & vbCrLf & LookupTranslation(586) & vbCrLf & " [" & ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit & "]"
            .Item(0, 6) = "cu "
            .Item(0, 7) = "Cu " & vbCrLf & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & "]"
            .Item(0, 8) = "Su" & vbCrLf & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & "]"
            .Item(0, 9) = "Dr"
            .Item(0, 10) = "E " & vbCrLf & " [MPa]"
            .Item(0, 11) = "Gw " & vbCrLf & " [MN/m3]"
            .Item(0, 12) = LookupTranslation(578)
            ComboListRetini = ""
            ' Builds the column 2 drop-down from ItemStore.Soils starting at index 1, so entry 0
            ' is never offered. Each soil becomes one span item whose def attribute is its index.
            For i = 1 To UBound(ItemStore.Soils)
                myStr = "<span def='" & i & "' col=" & ItemStore.Soils(i).SoilDescription & " ref='" & ItemStore.Soils(i).NaturalUnitWeight & "' >" & ItemStore.Soils(i).InternalFrictionAngle & "</span>"
                ComboListRetini = ComboListRetini & myStr
            Next i

            ' Column 11 also receives a fixed list of material names, although the colour and
            ' texture handlers write to this same column.
            .Cols(11).ComboList = "bricks|brocken rock|cemented clay|clean sand (coarse)|clean sand (medium)|clean sand (fine)|clean gravel (coarse)|clean gravel (fine)|clayey sand|clayey gravel|stiff clay|clay with sand|clay with gravel|loess|silt|porous concrete|concrete|earth and stone fill|winter frozen soil|topsoil"
            .Cols(2).ComboList = ComboListRetini
        End With

        Me.ThicknessLabel.Text = Me.ThicknessLabel.Text & " " & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & "):"
        ' The value is divided by PressureFactor here and multiplied by PressureFactor on OK, so it round-trips
        ' unchanged.
        Me.DensityTextBox.Text = FoundationAnalysis.State.bvo / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
        Me.WeightTextBox.Text = FoundationAnalysis.State.bvp
        Me.DepthTextBox.Text = FoundationAnalysis.State.bvq

        ' Setting the tab to an index it already has does not raise SelectedIndexChanged, so the
        ' stratigraphy texture set is loaded into PreviewList explicitly here.
        Me.SectionTabs.SelectedIndex = 0
        Dim Language As String, TypeObject As String
        Language = ClassTranslate.Translate().CurrentLanguage
        TypeObject = "grd"
        Call TextureLoader.LoadRetini("stratigraphy.rt", PreviewList, Language, TypeObject)

        ' Fills the grid last, after headers, combo lists and the unit labels are in place.
        Call Me.LoadGrid()
    End Sub
    Public Sub mnucopia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CopyMenuItem.Click
        ' Errors from clearing the clipboard or from the copy helper are ignored, so a failed copy
        ' does nothing visible.
        On Error Resume Next

        My.Computer.Clipboard.Clear()

        Call Flex_Copia_Incolla_Seleziona(Grid, GridHelpers.EditAction.FlexCopiaSeleziona, False)
    End Sub
    Private Sub TxtEdit_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

    End Sub
    Private Sub TxtEdit_KeyPress(ByRef KeyAscii As Short)
        ' KeyAscii is passed by reference, so setting it to 0 swallows the Enter key.
        If KeyAscii = 13 Then KeyAscii = 0
    End Sub
    Private Sub EditKeyCode(ByRef Index As System.Windows.Forms.Control, ByRef KeyAscii As System.Windows.Forms.Control, ByRef KeyCode As Short, ByRef Shift As Short)

    End Sub
    Private Sub FRM_STRATIGRAFIARC_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Escape closes the form without saving anything, the same as Cancel.
        If KeyAscii = 27 Then Me.Close()
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A zero key code marks the event handled so the character goes no further.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Fg2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Grid.MouseUp
        'Risponde al click del tasto destro
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
            ' The Edit menu's drop-down opens as a context menu at the click point, in grid
            ' coordinates.
            Me.EditMenuItem.DropDown.Show(Grid, New Point(eventArgs.X, eventArgs.Y))
        End If
    End Sub
    Public Sub mnucolore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ColorMenuItem.Click
        Dim Dlg As New ColorDialog
        ' The dialog result is ignored. A cancelled ColorDialog keeps its default Black, so both
        ' cancelling and picking black leave the cell unchanged.
        Dlg.ShowDialog()
        Dim FColore As Color = Dlg.Color
        If FColore = Color.Black Then Exit Sub
        ' The colour goes to the last row of the selection (RowSel), not necessarily the row where
        ' the selection started.
        Grid.Row = Grid.RowSel
        Grid.Col = 11
        Grid.Text = ""
        Call Flex_Set_RetinoColore(Grid, Grid.RowSel, 11, FColore, "")
        ' Clearing column 13 drops any texture path, so CmdOk_Click saves this row as a plain
        ' colour.
        Grid.Item(Grid.Row, 13) = ""
    End Sub
    Private Sub Mnutexture_Click()

    End Sub
    Public Sub mnucopiastrato_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CopyStratumMenuItem.Click
        Dim MsgTit As String

        ' Copying needs a selection that spans more than one column, such as a whole row. A
        ' single-column selection shows a message and also forgets any row copied earlier.
        If Grid.Col = Grid.ColSel Then
            MsgTit = LookupTranslation(577)

            MessageBox.Show(MsgTit, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            FgcRowCopia = 0
            Exit Sub
        End If
        FgcRowCopia = Grid.RowSel
    End Sub
    Private Sub mnumodificaret_Click()

    End Sub
    Public Sub mnustampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PrintMenuItem.Click

    End Sub
    ''' <summary>
    ''' Returns the text from the last ":\" onward, without the colon. For example, "old C:\x
    ''' D:\y.loa" has its last ":\" at 11, so the result is "\y.loa". Text with no ":\" is returned
    ''' whole.
    ''' </summary>
    Public Function ExtractFileFromString(ByRef StringaFile As String) As String
        Dim i As Byte, k As Byte
        i = 0
        Do
            k = i
            ' Each search starts just after the previous hit. The loop stops when none remains, so
            ' k ends at the last match's position.
            i = InStr(i + 1, StringaFile, ":\", CompareMethod.Binary)
        Loop Until i = 0
        If k > 0 Then
            ExtractFileFromString = Mid(StringaFile, k + 1, Len(StringaFile))
        Else
            ExtractFileFromString = StringaFile
        End If
    End Function
    Private Sub LV_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PreviewList.MouseMove

    End Sub
    Public Sub mnuincolla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PasteMenuItem.Click
        Dim SCol As Short, DRow As Short
        Dim MsgTit As String
        Dim vcol As System.Drawing.Color

        ' FgcRowCopia is 0 until a row has been copied, and it is also reset by an invalid copy
        ' attempt.
        If FgcRowCopia = 0 Then
            MsgTit = LookupTranslation(673)
            MessageBox.Show(MsgTit, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        DRow = Grid.Row

        ' Every non-fixed column is copied, including column 13, so the target row inherits the
        ' source's texture path as well as its values.
        For SCol = Grid.Cols.Fixed To Grid.Cols.Count - 1
            Grid.Item(DRow, SCol) = Grid.Item(FgcRowCopia, SCol)
        Next SCol

        ' The row number in column 1 is rewritten so the pasted row keeps its own position and the
        ' layer count stays right.
        Grid.Item(DRow, 1) = DRow
        ' Column 13 here already holds the source's value. When it is empty, the source cell's
        ' colour is copied; otherwise the source texture file is applied.
        If Grid.Item(DRow, 13) = "" Then
            vcol = Flex_Get_Colore(Grid, FgcRowCopia, 11)
            Call Flex_Set_RetinoColore(Grid, DRow, 11, vcol, "")
        Else
            Grid.Col = 11
            Grid.Row = DRow
            Call Flex_Set_RetinoColore(Grid, DRow, 11, Color.White, Grid.Item(FgcRowCopia, 13))
        End If
    End Sub
    ''' <summary>
    ''' Removes the selected rows and shifts the filled rows below them up. With a single-column
    ''' selection, it only clears the current cell.
    ''' </summary>
    Sub Cancellastrato()
        Dim Lig As Short, i As Short, DelRow As Short
        Dim Col As Short

        If Grid.ColSel <> Grid.Col Then
            ' DelRow becomes the last filled row, the one just before the first empty column 1
            ' cell. If no such cell exists, DelRow stays 0 and nothing is shifted.
            For i = 1 To Grid.Rows.Count - 1
                If CStr(Grid.Item(i, 1)) = "" Then
                    DelRow = i - 1
                    Exit For
                End If
            Next i

            ' Lig is the number of selected rows. For example, selecting rows 2 to 3 gives Lig =
            ' 2.
            Lig = Grid.RowSel - Grid.Row + 1

            ' Each row from the selection down takes the row Lig below it. For example, with rows
            ' 1 to 5 filled and rows 2 to 3 selected, rows 2 and 3 receive old rows 4 and 5, and
            ' rows 4 and 5 receive the empty rows 6 and 7.
            For i = Grid.Row To DelRow
                For Col = Grid.Cols.Fixed To Grid.Cols.Count - 1
                    Grid.Item(i, Col) = Grid.Item(i + Lig, Col)
                Next Col
            Next i

            ' Renumbers the remaining rows 1 to DelRow - Lig. In the example above, that is rows 1
            ' to 3.
            For i = 1 To DelRow - Lig
                Grid.Item(i, 1) = i
            Next i
        Else
            Grid.Item(Grid.Row, Grid.Col) = ""
        End If
    End Sub
    ''' <summary>
    ''' Opens as many blank rows at the selection as are selected, pushing the filled rows below it
    ''' down.
    ''' </summary>
    Sub InsStrato()
        Dim InsRow As Short
        Dim i As Short
        Dim Lig As Short
        Dim Col As Short

        ' InsRow is the last filled row, the one before the first row whose column 1 is empty or
        ' zero. This test uses Val, while Cancellastrato tests for an empty string.
        For i = 1 To Grid.Rows.Count - 1
            If Val(Grid.Item(i, 1)) = 0 Then
                InsRow = i - 1
                Exit For
            End If
        Next i

        Lig = Grid.RowSel - Grid.Row + 1

        ' Rows are moved bottom-up so that no row is overwritten before it has been moved. For
        ' example, with rows 1 to 5 filled and row 2 selected, rows 5 to 2 go to 6 to 3.
        For i = InsRow To Grid.Row Step -1
            For Col = Grid.Cols.Fixed To Grid.Cols.Count - 1
                Grid.Item(i + Lig, Col) = Grid.Item(i, Col)
            Next Col
        Next i

        ' This also blanks column 1 of the opened rows. The renumbering that follows restores it.
        For i = Grid.Row To Grid.RowSel
            For Col = 1 To Grid.Cols.Count - 1
                Grid.Item(i, Col) = ""
            Next Col
        Next i

        ' Numbering runs up to InsRow + Lig, so the new blank rows count as filled layers. In the
        ' example, that is 1 to 6.
        For i = 1 To InsRow + Lig
            Grid.Item(i, 1) = i
        Next i
    End Sub
    Public Sub mnuimport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImportMenuItem.Click
        Dim MsgTxt As String
        Dim Numfile As Short
        Dim Reply As DialogResult, NomeFile As String
        Dim Type As Single, gam As Single, gamsat As Single, Peso As Single, Delphi As Single, c As Single
        Dim k As Single, coefficiente As Single
        Dim tpe As String
        Dim ft As Integer
        Dim NLayer As Short

        ' Any read or conversion error is skipped silently. A malformed record can therefore leave
        ' zeros or earlier values in a layer rather than stop the import.
        On Error Resume Next

        With opfExist
            .Filter = LookupTranslation(652) & "|*.loa"
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        NomeFile = opfExist.FileName
        If Not System.IO.File.Exists(NomeFile) Then Exit Sub

        MsgTxt = LookupTranslation(651)
        ' The user must confirm before the current layers are replaced. Answering No leaves
        ' everything unchanged.
        Reply = MessageBox.Show(MsgTxt, "Attenzione", MessageBoxButtons.YesNo)

        If Reply = DialogResult.No Then Exit Sub

        NLayer = 0
        Numfile = FreeFile()
        FileOpen(Numfile, NomeFile, OpenMode.Input)

        ' Each record is ten comma-separated fields read in fixed order. Every record read adds
        ' one layer, numbered from 1.
        While Not EOF(Numfile)
            NLayer = NLayer + 1
            Input(Numfile, Type)
            Input(Numfile, Peso)
            Input(Numfile, gam)
            Input(Numfile, Delphi)
            Input(Numfile, c)
            Input(Numfile, k)
            Input(Numfile, gamsat)
            Input(Numfile, coefficiente)
            Input(Numfile, tpe)
            Input(Numfile, ft)

            ' The array is resized to each new count, so it ends at exactly NLayer entries. Fields
            ' the file does not carry (dlf, dli, FormationName) are left at their defaults for new entries.
            ReDim Preserve SoilData.Layer(NLayer)
            ' The first field is divided by 100 for the thickness. The weights are multiplied by
            ' 0.00980665 and the strengths and moduli by 98.0665; for example, a weight of 1800
            ' becomes 17.652.
            SoilData.Layer(NLayer).Thickness = Type / 100
            SoilData.Layer(NLayer).UnitWeight = Peso * 0.00980665
            SoilData.Layer(NLayer).SaturatedUnitWeight = gam * 0.00980665
            SoilData.Layer(NLayer).FrictionAngle = Delphi
            ' With DrainageType = 1 the c field feeds dkv. Otherwise the coefficiente field does, and the
            ' unused one is ignored.
            If FoundationAnalysis.Project.DrainageType = 1 Then
                SoilData.Layer(NLayer).Cohesion = c * 98.0665
            Else
                SoilData.Layer(NLayer).Cohesion = coefficiente * 98.0665
            End If

            SoilData.Layer(NLayer).ElasticModulus = k * 98.0665
            SoilData.Layer(NLayer).OedometricModulus = gamsat * 98.0665
            SoilData.Layer(NLayer).TexturePath = tpe
            SoilData.Layer(NLayer).LayerColor = ft
        End While

        FileClose(Numfile)

        ' LayerCount is set directly from the records read. The grid rows beyond it are blanked
        ' before LoadGrid refills the rest.
        FoundationAnalysis.LayerCount = NLayer

        Dim Rig As Short, Col As Short
        For Rig = NLayer + 1 To Grid.Rows.Count - 1
            For Col = 1 To Grid.Cols.Count - 1
                Grid.Item(Rig, Col) = ""
            Next Col
        Next Rig

        Call Me.LoadGrid()
    End Sub
    Sub LoadGrid()
        Dim Rig As Short, riga As Short

        On Error Resume Next

        With Me.Grid

            ' Fills rows 1 to LayerCount. Rows beyond that are not touched here, so callers clear
            ' them first when the layer count shrinks.
            For Rig = 1 To FoundationAnalysis.LayerCount
                ' The loop runs to Cols.Count, one past the last column index, and no case matches
                ' that value. Column 2 is never filled from the stored data.
                For riga = 1 To .Cols.Count
                    Select Case riga
                        Case 1 : Grid.Item(Rig, riga) = Rig
                        ' Values are stored in base units and divided by the UnitConversions
                        ' factors for display. CmdOk_Click multiplies by the same factors (LengthFactor,
                        ' UnitWeightFactor, PressureFactor), so each pair must stay inverse.
                        Case 3 : .Item(Rig, riga) = Format(SoilData.Layer(Rig).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(47911))
                        Case 4 : .Item(Rig, riga) = Format(SoilData.Layer(Rig).UnitWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor, StringTable.erp(47911))
                        Case 5 : .Item(Rig, riga) = Format(SoilData.Layer(Rig).SaturatedUnitWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor, StringTable.erp(47911))
                        Case 6 : .Item(Rig, riga) = SoilData.Layer(Rig).FrictionAngle
                        Case 7 : .Item(Rig, riga) = Format(SoilData.Layer(Rig).Cohesion / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(47911))
                        Case 8 : .Item(Rig, riga) = Format(SoilData.Layer(Rig).ElasticModulus / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(47911))
                        Case 9 : .Item(Rig, riga) = SoilData.Layer(Rig).AdhesionFactor
                        Case 10 : .Item(Rig, riga) = SoilData.Layer(Rig).PoissonRatio
                        ' The current cell is moved to the colour cell before it is styled.
                        Case 11 : Grid.Col = riga : Grid.Row = Rig

                            ' A texture path in TexturePath takes precedence over the plain colour. A LayerColor
                            ' of 0 leaves the cell unstyled.
                            If Len(SoilData.Layer(Rig).TexturePath) > 0 Then
                                Call Flex_Set_RetinoColore(Grid, Rig, riga, Color.White, SoilData.Layer(Rig).TexturePath)
                                .Item(Rig, 13) = SoilData.Layer(Rig).TexturePath
                            Else
                                .Item(Rig, 13) = ""
                                If SoilData.Layer(Rig).LayerColor <> 0 Then
                                    ' Setting the top byte forces full opacity. For example, a
                                    ' stored value of 255 becomes &HFF0000FF, an opaque colour
                                    ' whose blue channel is 255.
                                    Call Flex_Set_RetinoColore(Grid, Rig, riga, Color.FromArgb(SoilData.Layer(Rig).LayerColor Or &HFF000000), "")
                                End If
                            End If
                        Case 12
                            .Item(Rig, riga) = SoilData.Layer(Rig).FormationName
                    End Select
                Next riga
            Next Rig
        End With

        ' Syncs the check box to CalcMethod. This raises Check1_CheckStateChanged, which writes
        ' back the same value.
        If FoundationAnalysis.Project.CalcMethod = 1 Then
            Me.ValueTextBox.Enabled = True
            Me.EnableCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Me.ValueTextBox.Enabled = False
            Me.EnableCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

    End Sub
    Private Sub Fg2_AfterEdit(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Grid.AfterEdit
        Fg2TemEd = Grid.Text
        ' A value typed in parentheses triggers a notice and is then unwrapped in place.
        If Mid(Fg2TemEd, 1, 1) = "(" Then
            Dim MsgTxt As String, ldato As String

            MsgTxt = LookupTranslation(663)

            MessageBox.Show(MsgTxt, StringTable.erp(48077), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Drops the leading "(" and every ")". In numeric columns, Val then keeps only the
            ' leading number, so "(12.5)" gives 12.5 and "(3abc)" gives 3. Other columns,
            ' including 5, keep the stripped text.
            ldato = Mid(Fg2TemEd, 2, Len(Fg2TemEd))
            ldato = Replace(ldato, ")", "")
            Select Case Me.Grid.Col
                Case 3, 4
                    Me.Grid.Text = Val(ldato)
                Case 6, 7, 8
                    Me.Grid.Text = Val(ldato)
                Case Else
                    Me.Grid.Text = ldato
            End Select

        End If

    End Sub
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
        Dim Rig As Integer, Colonna As Integer
        Dim Spr1 As Single

        With Me.Grid

            ProjectState.IsSeismic = True
            ' The layer count is the number of rows before the first one whose column 1 is zero or
            ' empty. If no such row exists, LayerCount keeps its previous value.
            For Rig = 1 To .Rows.Count - 1
                If ValR(Grid.Item(Rig, 1)) = 0 Then
                    FoundationAnalysis.LayerCount = Rig - 1
                    Exit For
                End If
            Next Rig

            ' Preserve keeps existing layer fields that the grid does not carry, and the array is
            ' trimmed or extended to the new count.
            ReDim Preserve SoilData.Layer(FoundationAnalysis.LayerCount)

            For Rig = 1 To FoundationAnalysis.LayerCount
                For Colonna = 1 To .Cols.Count

                    Select Case Colonna
                        Case 3
                            SoilData.Layer(Rig).Thickness = ValR(Grid.Item(Rig, Colonna)) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                        Case 4
                            SoilData.Layer(Rig).UnitWeight = ValR(Grid.Item(Rig, Colonna)) * ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
                        Case 5
                            SoilData.Layer(Rig).SaturatedUnitWeight = ValR(Grid.Item(Rig, Colonna)) * ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
                        Case 6
                            SoilData.Layer(Rig).FrictionAngle = ValR(Grid.Item(Rig, Colonna))
                        Case 7
                            SoilData.Layer(Rig).Cohesion = ValR(Grid.Item(Rig, Colonna)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                        Case 8
                            SoilData.Layer(Rig).ElasticModulus = ValR(Grid.Item(Rig, Colonna)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                        Case 9
                            SoilData.Layer(Rig).AdhesionFactor = ValR(Grid.Item(Rig, Colonna))
                        Case 10
                            SoilData.Layer(Rig).PoissonRatio = ValR(Grid.Item(Rig, Colonna))
                        Case 11
                            ' Moves the current cell to the colour cell before its colour is read
                            ' back.
                            .Row = Rig : .Col = Colonna
                            ' A non-empty column 13 means the row uses a texture file. Otherwise
                            ' the cell colour is saved as ARGB and TexturePath is cleared.
                            If Len(Grid.Item(Rig, 13)) > 0 Then
                                SoilData.Layer(Rig).TexturePath = Trim(Grid.Item(Rig, 13))
                            Else
                                SoilData.Layer(Rig).LayerColor = Flex_Get_Colore(Grid, Rig, 11).ToArgb
                                SoilData.Layer(Rig).TexturePath = ""
                            End If
                        Case 12
                            SoilData.Layer(Rig).FormationName = Grid.Item(Rig, Colonna)
                    End Select

                Next Colonna
            Next Rig

        End With

        ' All four analysis options are switched off on every confirmation, whatever they held
        ' before.
        FoundationAnalysis.UseGroundwater = False
        FoundationAnalysis.UseSeismicLoad = False
        FoundationAnalysis.UseCohesion = False
        FoundationAnalysis.UseFriction = False

        ' Layer thicknesses are saved before this point because the label positions below are
        ' built from them and the redrawn profile.
        Call FoundationAnalysis.CoordinateDisegno(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount)

        ' Depth runs downward from the second profile Y coordinate, and each layer's label point
        ' sits at its mid-depth. For example, from 10 with thicknesses 2 and 3, the points are at
        ' Y 9 and 6.5.
        Spr1 = FoundationAnalysis.Profile.YCoordinates(2)

        ' Redimensioned without Preserve and filled from index 1, so entry 0 is left at its
        ' default.
        ReDim ProjectState.PointCoords(FoundationAnalysis.LayerCount)

        For Rig = 1 To FoundationAnalysis.LayerCount
            Spr1 = Spr1 - SoilData.Layer(Rig).Thickness
            ' Every label point takes the X of the profile's last point.
            ProjectState.PointCoords(Rig).X = FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount)
            ProjectState.PointCoords(Rig).Y = Spr1 + SoilData.Layer(Rig).Thickness * 0.5
        Next Rig

        Call My.Forms.DrawingForm.Canvas_Paint_Refresh()

        ' Multiplying by PressureFactor undoes the division made when the form loaded. These three
        ' values are stored after the drawing has already been refreshed.
        FoundationAnalysis.State.bvo = ValR(DensityTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
        FoundationAnalysis.State.bvp = ValR(WeightTextBox.Text)
        FoundationAnalysis.State.bvq = ValR(DepthTextBox.Text)

        Me.Close()
    End Sub
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub
    Private Sub Fg2_CellButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Grid.CellButtonClick

        ' The cell button opens the same colour picker as the menu command.
        Call mnucolore_Click(ColorMenuItem, New System.EventArgs())

    End Sub
    Private Sub Fg2_ComboCloseUp(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.FlexGrid.RowColEventArgs) Handles Grid.ComboCloseUp

    End Sub
    Private Sub Fg2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Grid.MouseMove
        Dim MyRow As Integer

        MyRow = Grid.MouseRow
        ' Columns 0, 2, 11 and 12 show an arrow cursor, and all other columns show a text cursor.
        Select Case Grid.MouseCol
            Case 0, 2, 12, 11
                Grid.Cursor = Cursors.Arrow
            Case Else
                Grid.Cursor = Cursors.IBeam
        End Select
        ' The tooltip is cleared first, so columns without their own text (0, 2, 12 and any beyond
        ' 11) show none.
        Me.ToolTip1.SetToolTip(Me.Grid, "")
        Select Case Grid.MouseCol
            Case 0
                Exit Select
            Case 1
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(489))
            Case 3
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(490))
            Case 4
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(491))
            Case 5
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(492))
            Case 6
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(493))
            Case 7
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(494))
            Case 8
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(495))
            Case 9
                Me.ToolTip1.SetToolTip(Me.Grid, "Thickness of the reference layer")
            Case 10
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(497))
            Case 11
                Me.ToolTip1.SetToolTip(Me.Grid, LookupTranslation(498))
            Case Else

                Exit Select
        End Select
    End Sub
    Private Sub TBS_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SectionTabs.SelectedIndexChanged
        'Seleziona il contenuto della LV in base alla Tabs selezionata
        Dim Pagina As Short
        Dim SubDirectory As String, TypeObject As String, Language As String

        Language = ClassTranslate.Translate().CurrentLanguage
        Pagina = Me.SectionTabs.SelectedIndex

        ' Each of tabs 0 to 3 loads its own texture set into PreviewList. Any other index leaves
        ' the list as it is.
        Select Case Pagina
            Case 0
                SubDirectory = "stratigraphy.rt"
                TypeObject = "grd"
                Call TextureLoader.LoadRetini(SubDirectory, PreviewList, Language, TypeObject)

            Case 1
                SubDirectory = "stone.rt"
                TypeObject = "grd"
                Call TextureLoader.LoadRetini(SubDirectory, PreviewList, Language, TypeObject)

            Case 2
                SubDirectory = "sand.rt"
                TypeObject = "grd"
                Call TextureLoader.LoadRetini(SubDirectory, PreviewList, Language, TypeObject)

            Case 3
                SubDirectory = "soil.rt"
                TypeObject = "grd"
                Call TextureLoader.LoadRetini(SubDirectory, PreviewList, Language, TypeObject)
        End Select
    End Sub
    Private Sub Fg2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        On Error Resume Next
        ' The modifier combinations are tested first so that Ctrl+Insert and Shift+Insert copy and
        ' paste a row instead of inserting one.
        If eventArgs.Control And eventArgs.KeyCode = Keys.Insert Then
            Call mnucopiastrato_Click(CopyStratumMenuItem, New System.EventArgs())
        ElseIf eventArgs.Shift And eventArgs.KeyCode = Keys.Insert Then
            Call mnuincolla_Click(PasteMenuItem, New System.EventArgs())
        Else
            Select Case eventArgs.KeyCode

                Case Keys.Insert ' tasto Insert
                    Call InsStrato()
                Case Keys.Delete ' tasto Del
                    Call Cancellastrato()
            End Select
        End If
    End Sub
    Private Sub LV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PreviewList.Click
        Dim F2Row As Integer, F2Col As Integer
        Dim FilePRT As String

        ' The focused item's Tag is taken as a texture file path. If that file does not exist, the
        ' click does nothing.
        FilePRT = Me.PreviewList.FocusedItem.Tag

        If Not System.IO.File.Exists(FilePRT) Then Exit Sub

        ' Applies the texture to column 11 of the current row and records the path in column 13.
        ' That is where paste and CmdOk_Click look to choose a texture over a colour.
        F2Row = Grid.Row : F2Col = 11 : Call Flex_Set_RetinoColore(Grid, F2Row, F2Col, Color.White, FilePRT) : Grid.Item(F2Row, 13) = FilePRT

    End Sub
End Class
