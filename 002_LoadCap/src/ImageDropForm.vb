' Provides a form for editing a list of soil records held in ItemStore.Soils. Each record is
' chosen through the LandTree tree view, and its array index is read from the selected node's
' name. On load, the form translates its text and fills the combo boxes. It then divides the
' stored values by the factors of the user's unit system and selects the first leaf node by
' calling Trv_NodeClick directly. Leave and SelectedIndexChanged handlers write each edited value
' straight back into the current record. An export button writes every record to a file in one of
' two layouts. Right-clicking the tree shows the hidden root menu's drop-down as a context menu.
Imports Dormeto.Translation

Partial Friend Class ImageDropForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPageFirst As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSecond As System.Windows.Forms.TabPage
    Friend WithEvents TabPageThird As System.Windows.Forms.TabPage
    Friend WithEvents TabPageFourth As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Kept hidden at load; only its drop-down is used, shown at the mouse position by Trv_MouseUp
    ''' with New or Delete visible.
    ''' </summary>
    Public WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Public WithEvents RootMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Filled at load by TextureLoader.LoadRetini.
    ''' </summary>
    Friend WithEvents RetiniList As System.Windows.Forms.ListView
    ''' <summary>
    ''' LabelField1 to LabelField8 get unit text at load: 1, 2, 6, 7 and 8 get the pressure unit,
    ''' and 4 and 5 get the unit-weight unit.
    ''' </summary>
    Friend WithEvents LabelField1 As System.Windows.Forms.Label
    Friend WithEvents LabelField2 As System.Windows.Forms.Label
    Friend WithEvents LabelField3 As System.Windows.Forms.Label
    Friend WithEvents LabelField4 As System.Windows.Forms.Label
    Friend WithEvents LabelField5 As System.Windows.Forms.Label
    Friend WithEvents LabelField6 As System.Windows.Forms.Label
    Friend WithEvents LabelField7 As System.Windows.Forms.Label
    Friend WithEvents LabelField8 As System.Windows.Forms.Label
    Friend WithEvents LabelField9 As System.Windows.Forms.Label
    Friend WithEvents LabelField10 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox

#Region "Variables"

#End Region
    ''' <summary>
    ''' Unlike the other combo handlers, this one does not fall back to _defaultNode, so it needs a
    ''' selected node.
    ''' </summary>
    Private Sub CmbConsolidaz_SelectedIndexChanged(a As Object, b As EventArgs) Handles ConsolidazCombo.SelectedIndexChanged
        ' Right drops the first two characters of the node name, and Val reads the leading number,
        ' so a node named "s_3" gives index 3. A name with no digits after the prefix gives 0.
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        ' Combo positions are 0-based but stored codes start at 1, so the first item stores 1. A
        ' cleared combo (-1) stores 0.
        ItemStore.Soils(_currentIndex).Consolidation = ConsolidazCombo.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Stores the chosen compressibility mode and switches which captions apply: the first item
    ''' enables CaptionLabel10, and the second enables CaptionLabel4 and CaptionLabel5. Any other
    ''' index changes no caption.
    ''' </summary>
    Private Sub cmbrif_SelectedIndexChanged(a As Object, b As EventArgs) Handles RifCombo.SelectedIndexChanged
        If LandTree.SelectedNode Is Nothing Then
            LandTree.SelectedNode = _defaultNode
        End If
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        ItemStore.Soils(_currentIndex).CompressibilityMode = RifCombo.SelectedIndex + 1

        Select Case RifCombo.SelectedIndex
            Case 0
                CaptionLabel10.Enabled = True
                CaptionLabel4.Enabled = False
                CaptionLabel5.Enabled = False
            Case 1
                CaptionLabel10.Enabled = False
                CaptionLabel4.Enabled = True
                CaptionLabel5.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Maps the three soil-type items to SoilType 1, 2 and 3 and enables or disables the related
    ''' captions and ConsolidazCombo. An index outside 0 to 2 leaves SoilType unchanged.
    ''' </summary>
    Private Sub CmbTipoTerreno_SelectedIndexChanged(a As Object, b As EventArgs) Handles SoilTypeComboBox.SelectedIndexChanged
        Dim Ctl As Object
        ' Only labels placed directly on the form are in Controls; labels inside tab pages or
        ' other containers are not reached. The property is set late-bound through Object.
        For Each Ctl In Controls
            If TypeOf (Ctl) Is Label Then
                Ctl.autosize = True
            End If
        Next
        If LandTree.SelectedNode Is Nothing Then
            LandTree.SelectedNode = _defaultNode
        End If
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        Select Case SoilTypeComboBox.SelectedIndex
            Case 0
                UnitLabel9.Enabled = False
                CaptionLabel9.Enabled = True
                ConsolidazCombo.Enabled = True
                ItemStore.Soils(_currentIndex).SoilType = 1
            Case 1
                CaptionLabel9.Enabled = True
                CaptionLabel10.Enabled = False
                CaptionLabel4.Enabled = False
                CaptionLabel5.Enabled = False
                UnitLabel8.Enabled = False
                CaptionLabel6.Enabled = False
                CaptionLabel7.Enabled = False
                UnitLabel9.Enabled = False
                ConsolidazCombo.Enabled = False
                ItemStore.Soils(_currentIndex).SoilType = 2
            Case 2
                CaptionLabel10.Enabled = False
                CaptionLabel4.Enabled = False
                CaptionLabel5.Enabled = False
                UnitLabel8.Enabled = False
                CaptionLabel6.Enabled = False
                CaptionLabel7.Enabled = False
                ConsolidazCombo.Enabled = False
                ItemStore.Soils(_currentIndex).SoilType = 3
        End Select

    End Sub

    ''' <summary>
    ''' MemDati runs before Close, while the form and its controls are still open.
    ''' </summary>
    Private Sub Command1_Click(a As Object, b As EventArgs) Handles ConfirmButton.Click
        MemDati()
        Close()


    End Sub

    Private Sub FRM_DbTerreni_Load(a As Object, b As EventArgs) Handles MyBase.Load
        WindowCommands.SyncWindowIcon(Me)
        ' Translation runs first; the items added below and ExportButton's text are looked up
        ' separately afterwards.
        HelpModule.Translate_TranslateForm(Me)
        RootMenuItem.Visible = False

        ExportButton.Text = HelpModule.LookupTranslation(ExportButton.Tag, "")
        DropPicture.AllowDrop = True

        ' Items are added in a fixed order because the handlers turn SelectedIndex into stored
        ' codes (index + 1). Reordering these lines would change the meaning of the stored values.
        With SoilTypeComboBox
            .Items.Clear()
            .Items.Add(HelpModule.LookupTranslation(597, ""))
            .Items.Add(HelpModule.LookupTranslation(598, ""))
            .Items.Add(HelpModule.LookupTranslation(599, ""))

        End With
        With ConsolidazCombo
            .Items.Clear()
            .Items.Add(HelpModule.LookupTranslation(600, ""))
            .Items.Add(HelpModule.LookupTranslation(601, ""))
        End With
        With RifCombo
            .Items.Clear()
            .Items.Add(HelpModule.LookupTranslation(602, ""))
            .Items.Add(HelpModule.LookupTranslation(603, ""))
        End With

        TabMain.SelectedIndex = 0

        TextureLoader.LoadRetini(StringTable.GetString(34593), RetiniList, ClassTranslate.Translate().CurrentLanguage, StringTable.GetString(34772))

        LabelField1.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        LabelField2.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        LabelField4.Text = ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit
        LabelField5.Text = ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit
        LabelField6.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        LabelField7.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        LabelField8.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit

        Dim I As Short
        ' Converts each record from stored values into the user's units by dividing by the factor,
        ' for example 18000 with a factor of 1000 shows as 18. The loop starts at 1, so element 0
        ' is not converted. Each load divides again, so the values must be back in stored units
        ' before the form opens.
        For I = 1 To UBound(ItemStore.Soils)
            With ItemStore.Soils(I)
                .NaturalUnitWeight = .NaturalUnitWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
                .SatUnitWeight = .SatUnitWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
                .UndrainedStrength = .UndrainedStrength / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                .DrainedCohesion = .DrainedCohesion / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                .OedometricModulus = .OedometricModulus / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                .YoungModulus = .YoungModulus / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                .ShearModulus = .ShearModulus / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            End With
        Next
        RinfrescaAlbero(LandTree)
        If LandTree.Nodes.Count >= 1 Then
            ' Assumes the tree has at least three levels under its first root node; the Count
            ' check only guards the top level.
            LandTree.SelectedNode = LandTree.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0)

            ' Setting SelectedNode does not raise NodeMouseClick, so the click handler is called
            ' by hand with no button and zero clicks to fill the fields for that node.
            Trv_NodeClick(LandTree, New System.Windows.Forms.TreeNodeMouseClickEventArgs(LandTree.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0), System.Windows.Forms.MouseButtons.None, 0, 0, 0))
        End If
    End Sub

    Private Sub FRM_DbTerreni_FormClosing(a As Object, b As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub PushButtonExport_Click(a As Object, b As EventArgs) Handles ExportButton.Click
        Dim I As Short
        Dim Rigo As String
        Dim NomeFile As String
        Dim NomeFilePS As String
        Dim NumF As Short
        Dim DESC_LAY As String

        ' Until a file is chosen, any failed statement is skipped without a message, including dialog
        ' errors.
        On Error Resume Next
        ' The file number is taken before the dialog, so it is reserved even when the user
        ' cancels.
        NumF = FreeFile()

        Dim [tO] As New SaveFileDialog
        [tO].Filter = StringTable.GetString(33473)
        ' The dialog result is not checked; a cancel leaves FileName empty, which the length test
        ' below treats as "no export".
        [tO].ShowDialog()
        NomeFilePS = [tO].FileName()

        NomeFile = ""
        NomeFile = NomeFilePS
        If Len(NomeFile) = 0 Then Exit Sub
        ' From here on, a failed open or write shows its error and closes the file.
        On Error GoTo err_Export
        ' FilterIndex is 1-based. The first filter writes one delimited line per soil, and any
        ' other filter writes the block layout with header and footer lines.
        If [tO].FilterIndex = 1 Then
            FileOpen(NumF, NomeFile, OpenMode.Output)
            For I = 1 To UBound(ItemStore.Soils)
                With ItemStore.Soils(I)
                    ' DESC_LAY is declared outside the loop. A SoilType other than 1 to 3 keeps
                    ' the text from the previous soil, or Nothing for the first one.
                    Select Case .SoilType
                        Case 1
                            DESC_LAY = HelpModule.LookupTranslation(597, StringTable.GetString(33631))
                        Case 2
                            DESC_LAY = HelpModule.LookupTranslation(598, StringTable.GetString(33607))
                        Case 3
                            DESC_LAY = HelpModule.LookupTranslation(599, StringTable.GetString(33612))
                    End Select
                    ' Field order here differs from the block layout: this line includes
                    ' InternalFrictionAngle but not OedometricModulus, while the block layout does
                    ' the reverse. Both write values in the user's units, as converted at load.
                    Rigo = .SoilCode & StringTable.GetString(36434) & .SoilDescription & StringTable.GetString(36434) & DESC_LAY & StringTable.GetString(36434) & .NaturalUnitWeight & StringTable.GetString(36434) & .SatUnitWeight & StringTable.GetString(36434) & .InternalFrictionAngle & StringTable.GetString(36434) & .DrainedCohesion & StringTable.GetString(36434) & .UndrainedStrength _
                        & StringTable.GetString(36434) & .YoungModulus & StringTable.GetString(36434) & .RecompressionRatio & StringTable.GetString(36434) & .Ocr & StringTable.GetString(36434) & .Poisson & StringTable.GetString(36434) & .CompressionRatio & StringTable.GetString(36434) &
                         .Rqd & StringTable.GetString(36434) & .CreepCoefficient & StringTable.GetString(36434) & .InitialVoidRatio & StringTable.GetString(36434) & .Ipl & StringTable.GetString(36434) & .ShearModulus & StringTable.GetString(36434) & .Cc & StringTable.GetString(36434) & .ConsolidationCoefficient & StringTable.GetString(36434) & .Param8

                    PrintLine(NumF, Rigo)
                End With
            Next
            FileClose(NumF)
        Else
            FileOpen(NumF, NomeFile, OpenMode.Output)

            PrintLine(NumF, StringTable.GetString(36338))

            For I = 1 To UBound(ItemStore.Soils)
                With ItemStore.Soils(I)

                    ' Each soil becomes a group of lines: a heading with type, code and
                    ' description, one line per parameter with the same trailing text, and a
                    ' closing line.
                    PrintLine(NumF, StringTable.GetString(35528) & .SoilType & StringTable.GetString(35248) & .SoilCode & StringTable.GetString(35261) & .SoilDescription & StringTable.GetString(46677))
                    PrintLine(NumF, StringTable.GetString(46682) & .NaturalUnitWeight & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(46618) & .SatUnitWeight & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(46814) & .DrainedCohesion & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(46958) & .UndrainedStrength & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45652) & .YoungModulus & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45594) & .RecompressionRatio & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45614) & .Ocr & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45798) & .OedometricModulus & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45897) & .CompressionRatio & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(46062) & .Poisson & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45143) & .Rqd & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45157) & .CreepCoefficient & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45091) & .InitialVoidRatio & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45308) & .Ipl & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45236) & .ShearModulus & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45387) & .Cc & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45315) & .ConsolidationCoefficient & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45526) & .Param8 & StringTable.GetString(46615))
                    PrintLine(NumF, StringTable.GetString(45542))
                End With
            Next
            PrintLine(NumF, StringTable.GetString(45451))

            FileClose(NumF)
        End If

        ' Exit Sub keeps a successful export from falling into the error handler.
        Exit Sub
err_Export:
        ' Shows the runtime error text under the application title, then closes the file so the
        ' file number is released.
        MessageBox.Show(Err.Description, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        FileClose(NumF)
    End Sub
    Private Sub TB_Alfa_Leave(a As Object, b As EventArgs) Handles AlfaTextBox.Leave
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        ' The text is assigned directly, relying on implicit conversion to the field's type. E0, G
        ' and IPL instead go through ParseNumber.
        ItemStore.Soils(_currentIndex).AlphaFactor = AlfaTextBox.Text

    End Sub

    Private Sub TB_CC_Leave(a As Object, b As EventArgs) Handles CcTextBox.Leave
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        ItemStore.Soils(_currentIndex).Cc = CcTextBox.Text
    End Sub

    Private Sub TB_E0_Leave(a As Object, b As EventArgs) Handles E0TextBox.Leave
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        ' The extra parentheses pass a copy of the Text value rather than the property by
        ' reference.
        ItemStore.Soils(_currentIndex).InitialVoidRatio = ParseNumber((E0TextBox.Text))
    End Sub

    Private Sub TB_G_Leave(a As Object, b As EventArgs) Handles GTextBox.Leave
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        ItemStore.Soils(_currentIndex).ShearModulus = ParseNumber((GTextBox.Text))
    End Sub

    Private Sub TB_IPL_Leave(a As Object, b As EventArgs) Handles IplTextBox.Leave
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        ItemStore.Soils(_currentIndex).Ipl = ParseNumber((IplTextBox.Text))
    End Sub

    Private Sub TB_OCR_Leave(a As Object, b As EventArgs) Handles OcrTextBox.Leave
        _currentIndex = Val(Microsoft.VisualBasic.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))

        ItemStore.Soils(_currentIndex).Ocr = OcrTextBox.Text
    End Sub

    Private Sub Trv_MouseUp(a As Object, b As System.Windows.Forms.MouseEventArgs) Handles LandTree.MouseUp
        Dim KeyButton As Short
        Dim mousePos As System.Drawing.Point
        Dim Testa As String
        ' MouseButtons values are bit flags, so integer division by &H100000 gives 1 for Left
        ' (&H100000), 2 for Right (&H200000) and 4 for Middle (&H400000). Only a right click opens
        ' the menu.
        KeyButton = b.Button \ &H100000
        mousePos = Control.MousePosition
        If KeyButton = 2 Then
            ' The menu choice depends on the prefix of _defaultNode, not the node under the mouse:
            ' "f_" offers New, "s_" offers Delete, and any other prefix shows nothing.
            Testa = Microsoft.VisualBasic.Left(_defaultNode.Name, 2)
            Select Case Testa
                Case "f_"
                    NewMenuItem.Visible = True
                    DeleteMenuItem.Visible = False
                Case "s_"
                    DeleteMenuItem.Visible = True
                    NewMenuItem.Visible = False
                Case Else
                    Exit Sub
            End Select
            ' Clearing OwnerItem lets the drop-down open on its own at a screen point;
            ' Control.MousePosition is already in screen coordinates, which Show expects.
            RootMenuItem.DropDown.OwnerItem = Nothing
            RootMenuItem.DropDown.Show(mousePos)

        End If


    End Sub

End Class
