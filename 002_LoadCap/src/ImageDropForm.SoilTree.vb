' Edits a list of soils kept in ItemStore.Soils, whose usable entries start at index 1, and saves
' it back to a binary file. RinfrescaAlbero rebuilds LandTree so that each soil node's key carries
' its array index. The click, Enter, Leave and menu handlers all recover that index by parsing the
' key of the selected or last clicked node. Clicking a node copies that soil's fields into the
' text boxes, combos and picture box. Leaving each box writes the parsed value back, and the
' colour dialog or texture list sets the soil's colour or texture file. New and delete resize the
' array and rebuild the tree so that keys match indices again. MemDati scales unit-dependent
' values, writes the file, copies each soil into the layers that reference its SoilId, refreshes
' the drawing and closes the form.
Partial Friend Class ImageDropForm
    Inherits System.Windows.Forms.Form

    '=========================================================================
    'Function : Riempimento l'Albero
    '==========================================================================
    Sub RinfrescaAlbero(ByRef albero As TreeView)
        Dim chiave As String
        Dim j As Int16

        With LandTree
            'Cancello gli elementi dell-albero
            LandTree.Nodes.Clear()
            ' The root node gets a fixed key so that the lines below can reach it by key rather
            ' than by position. Its font is a bold copy of the tree's own font.
            .Nodes.Add(StringTable.erp(48744), HelpModule.LookupTranslation(596, StringTable.erp(48656))).NodeFont = New System.Drawing.Font(LandTree.Font, System.Drawing.FontStyle.Bold)
            ' A single group node sits under the root, and every soil node is added beneath it.
            .Nodes(StringTable.erp(48744)).Nodes.Add(StringTable.erp(48670), HelpModule.LookupTranslation(553, ""))
            ' Soils start at index 1, so entry 0 of ItemStore.Soils never appears in the tree. Each
            ' child key is the prefix plus j, which ties the node to its array index.
            For j = 1 To UBound(ItemStore.Soils)
                chiave = StringTable.erp(48646) & CStr(j)
                ' The visible text is SoilCode. Txtcodice_TextChanged keeps the clicked node's
                ' text in step while the code is being typed.
                .Nodes(StringTable.erp(48744)).Nodes(StringTable.erp(48670)).Nodes.Add(chiave, ItemStore.Soils(j).SoilCode)
            Next j
            ' Both levels are expanded so that the soil list is visible without extra clicks.
            .Nodes(StringTable.erp(48744)).Expand()
            .Nodes(StringTable.erp(48744)).Nodes(StringTable.erp(48670)).Expand()


        End With
    End Sub

    '=========================================================================
    'Function : Visualizza dati
    '==========================================================================
    Private Sub VisualizzaDatiNodo(ByVal nodo As TreeNode)
        Dim v As Integer, t As String
        ' t holds the key's first two characters and decides below whether the node is a soil
        ' node.
        t = Strings.Left(nodo.Name, 2)
        ' The node name is a two-character prefix followed by the soil's index in ItemStore.Soils.
        ' For a name of two prefix characters plus "12", Val reads 12. Every handler below relies
        ' on this, so keys must keep a prefix of exactly two characters.
        v = Val((Strings.Right(nodo.Name, Len(nodo.Name) - 2)))
        ' v must lie within the bounds of ItemStore.Soils. If the key's tail has no leading
        ' digits, Val returns 0 and the With refers to entry 0.
        With ItemStore.Soils(v)
            ' Only nodes whose prefix matches this table string fill the controls. For any other
            ' node, the boxes keep what they showed before.
            If t = StringTable.erp(48651) Then      'nodo terreno
                ' Several fields are assigned without an explicit conversion, so they rely on
                ' implicit string conversion. The weights, cohesions and moduli below go through
                ' Format with a table format string, while others use CStr.
                CodeTextBox.Text = .SoilCode                      'codice titolo
                RqdTextBox.Text = .Rqd                      'rqd
                CrTextBox.Text = .CompressionRatio      'coesione efficace con micropali
                RrTextBox.Text = .RecompressionRatio     'rapporto di aderienza
                CvTextBox.Text = .ConsolidationCoefficient      'modulo
                CsTextBox.Text = .CreepCoefficient      'coesione efficace
                EdTextBox.Text = .OedometricModulus       'Costante dielettrica
                DescriptionTextBox.Text = .SoilDescription                        'Descrizione
                GammaTextBox.Text = Format(.NaturalUnitWeight, StringTable.erp(48652))  'Peso Specifico
                GammaSatTextBox.Text = Format(.SatUnitWeight, StringTable.erp(48652))      'Peso in immersione
                FiTextBox.Text = CStr(.InternalFrictionAngle)         'Angolo di attrito
                CTextBox.Text = Format(.DrainedCohesion, StringTable.erp(48652))    'Coesione drenata
                CuTextBox.Text = Format(.UndrainedStrength, StringTable.erp(48652))    'Coesione non drenata
                EyTextBox.Text = Format(.YoungModulus, StringTable.erp(48652))         'Ey
                PoissonTextBox.Text = CStr(.Poisson)          'poisson
                E0TextBox.Text = CStr(.InitialVoidRatio)          'Mohr
                IplTextBox.Text = CStr(.Ipl)          'Rigidita  
                GTextBox.Text = Format(.ShearModulus, StringTable.erp(48652))          'Dr
                CcTextBox.Text = .Cc         'bib1
                AlfaTextBox.Text = .AlphaFactor            'bib2
                OcrTextBox.Text = .Ocr           'google
                ' Mode 1 or 2 selects combo item 0 or 1. Any other value leaves the combo on its
                ' previous selection.
                Select Case .CompressibilityMode                      'tessitura
                    Case 1
                        RifCombo.SelectedIndex = 0
                    Case 2
                        RifCombo.SelectedIndex = 1

                End Select

                ' SoilType 1 to 3 maps to combo items 0 to 2. Other values leave the current
                ' selection untouched.
                Select Case .SoilType
                    Case 1
                        SoilTypeComboBox.SelectedIndex = 0
                    Case 2
                        SoilTypeComboBox.SelectedIndex = 1
                    Case 3
                        SoilTypeComboBox.SelectedIndex = 2


                End Select

                ' A texture file takes precedence over the colour. The colour in SoilColor is shown only
                ' when the path in TexturePath does not exist.
                If System.IO.File.Exists(.TexturePath) Then
                    CaricaImmagine(.TexturePath)
                Else
                    ' The image is removed so that the back colour becomes visible. FromOle
                    ' converts the colour integer stored in SoilColor.
                    DropPicture.Image = Nothing
                    DropPicture.BackColor = ColorTranslator.FromOle(.SoilColor)
                End If
            End If
        End With
    End Sub

    '===========================================================
    Private Sub CaricaImmagine(ByVal percorso As String)
        ' The current image is kept so that it can be disposed only after the box already shows
        ' the replacement.
        Dim vecchia As System.Drawing.Image = DropPicture.Image
        ' Image.FromFile keeps the file locked while the image lives. Copying it into a new Bitmap
        ' and disposing the original at End Using leaves the box with an image that holds no file
        ' lock.
        Using img As System.Drawing.Image = System.Drawing.Image.FromFile(percorso)
            DropPicture.Image = New System.Drawing.Bitmap(img)
        End Using
        ' The old image is disposed after the swap, so the picture box never points at a disposed
        ' image.
        If vecchia IsNot Nothing Then vecchia.Dispose()
    End Sub
    Private Sub Picture1_LostFocus()
        ' This clears the texture path of the selected soil, so the next display falls back to its
        ' colour. A tree node must be selected, because the index comes from its key.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        ItemStore.Soils(_currentIndex).TexturePath = ""
    End Sub
    '-----------------------------------------------------------
    Private Sub Pic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DropPicture.Click

        ' The soil index is taken from the key of the tree's selected node, the same way
        ' VisualizzaDatiNodo reads it.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        Dim cldg As Windows.Forms.ColorDialog = New ColorDialog
        ' The dialog opens on the soil's stored colour.
        cldg.Color = ColorTranslator.FromOle(ItemStore.Soils(_currentIndex).SoilColor)
        ' Cancelling the dialog leaves the image, the colour and the texture path unchanged.
        If cldg.ShowDialog() <> DialogResult.OK Then Exit Sub
        DropPicture.Image = Nothing
        ' TexturePath is cleared so the chosen colour is shown from now on. Otherwise an existing texture
        ' file would still win when the data is displayed.
        ItemStore.Soils(_currentIndex).TexturePath = ""
        With ItemStore.Soils(_currentIndex)
            ' The colour is stored as an OLE integer, matching FromOle in VisualizzaDatiNodo and
            ' the LayerColor copy in MemDati.
            .SoilColor = ColorTranslator.ToOle(cldg.Color)
        End With
        DropPicture.BackColor = cldg.Color

    End Sub
    'Control Drag Drop
    Private Sub Pic_DragDrop(ByRef source As Control, ByRef x As Single, ByRef y As Single)
    End Sub
    '-----------------------------------------------------------

    Private Sub Trv_NodeClick(eventSender As Object, eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles LandTree.NodeMouseClick
        Dim nodoCliccato As TreeNode = eventArgs.Node

        'selezione elemento dall,elenco
        On Error Resume Next
        ' _defaultNode is read later by Txtcodice_TextChanged, which renames it, and by
        ' mnuelimina_Click, which takes the index to delete from its key.
        _defaultNode = nodoCliccato

        ' Index is the node's position among its siblings. The else branch clears the text boxes
        ' instead of showing data.
        If _defaultNode.Index >= 0 Then
            VisualizzaDatiNodo(nodoCliccato)
        Else
            ' MyBase.Controls holds only controls placed directly on the form, so text boxes
            ' inside containers are not visited.
            For Each ctx As Object In MyBase.Controls
                If TypeOf ctx Is TextBox Then
                    ' Through late binding, this sets the property whose name comes from the
                    ' string table to an empty string.
                    CallByName(ctx, StringTable.erp(47878), CallType.Set, "")
                End If
            Next
        End If
    End Sub

    Private Sub txtc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CTextBox.Enter

        ' Selecting the whole text on entry lets typing replace the old value. Every Enter handler
        ' in this form does the same for its own box.
        CTextBox.SelectionStart = 0
        CTextBox.SelectionLength = Len(CTextBox.Text)

    End Sub
    Private Sub txtc_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CTextBox.Leave
        ' On leaving, the edited value is written back to the soil whose index comes from the
        ' selected node's key.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            ' ParseNumber returns an Object, and it is converted implicitly to the field's type on
            ' assignment.
            .DrainedCohesion = ParseNumber(CTextBox.Text)
        End With
    End Sub
    Private Sub Txtcodice_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CodeTextBox.TextChanged
        ' The node renamed here is the one last clicked in Trv_NodeClick. Setting CodeTextBox.Text
        ' in VisualizzaDatiNodo also raises this event and writes the same code back to the node.
        If _defaultNode.Index >= 0 Then

            _defaultNode.Text = CodeTextBox.Text
        End If
    End Sub
    Private Sub Txtcodice_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CodeTextBox.Enter

        CodeTextBox.SelectionStart = 0
        CodeTextBox.SelectionLength = Len(CodeTextBox.Text)

    End Sub
    Private Sub Txtcodice_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CodeTextBox.Leave
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        ' The code is stored as typed, without parsing. The stored SoilCode changes only here, not
        ' while typing.
        ItemStore.Soils(_currentIndex).SoilCode = CodeTextBox.Text
    End Sub
    Private Sub txtcr_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CrTextBox.Enter

        CrTextBox.SelectionStart = 0
        CrTextBox.SelectionLength = Len(CrTextBox.Text)

    End Sub
    Private Sub txtcr_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CrTextBox.Leave
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .CompressionRatio = ParseNumber(CrTextBox.Text)
        End With
    End Sub
    Private Sub txtcs_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CsTextBox.Enter

        CsTextBox.SelectionStart = 0
        CsTextBox.SelectionLength = Len(CsTextBox.Text)

    End Sub
    Private Sub txtcs_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CsTextBox.Leave
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .CreepCoefficient = ParseNumber(CsTextBox.Text)
        End With
    End Sub
    Private Sub txtcu_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CuTextBox.Enter

        CuTextBox.SelectionStart = 0
        CuTextBox.SelectionLength = Len(CuTextBox.Text)

    End Sub
    Private Sub txtcu_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CuTextBox.Leave
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .UndrainedStrength = ParseNumber(CuTextBox.Text)
        End With
    End Sub
    Private Sub txtcv_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CvTextBox.Enter

        CvTextBox.SelectionStart = 0
        CvTextBox.SelectionLength = Len(CvTextBox.Text)

    End Sub
    Private Sub txtcv_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CvTextBox.Leave
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .ConsolidationCoefficient = ParseNumber(CvTextBox.Text)
        End With
    End Sub
    Private Sub Txtdescrizione_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DescriptionTextBox.TextChanged
    End Sub
    Private Sub Txtdescrizione_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DescriptionTextBox.DoubleClick

        ' Copying the description into the code box raises TextChanged and renames the node.
        ' SoilCode itself is updated only when the code box is later left.
        CodeTextBox.Text = DescriptionTextBox.Text

    End Sub
    Private Sub Txtdescrizione_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DescriptionTextBox.Enter

        DescriptionTextBox.SelectionStart = 0
        DescriptionTextBox.SelectionLength = Len(DescriptionTextBox.Text)

    End Sub
    Private Sub Txtdescrizione_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DescriptionTextBox.Leave
        Dim indice As Int16
        ' This uses a local Int16 instead of _currentIndex. The parsing of the key is the same as
        ' in the other Leave handlers.
        indice = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        ItemStore.Soils(indice).SoilDescription = DescriptionTextBox.Text

    End Sub
    Private Sub txted_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EdTextBox.Enter

        EdTextBox.SelectionStart = 0
        EdTextBox.SelectionLength = Len(EdTextBox.Text)

    End Sub
    Private Sub txted_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EdTextBox.Leave
        ' The same write-back pattern as the other Leave handlers, here for the oedometric
        ' modulus.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .OedometricModulus = ParseNumber(EdTextBox.Text)
        End With
    End Sub
    Private Sub txtey_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EyTextBox.Enter

        EyTextBox.SelectionStart = 0
        EyTextBox.SelectionLength = Len(EyTextBox.Text)

    End Sub
    Private Sub txtey_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EyTextBox.Leave
        ' Young's modulus is stored in the same units as typed. The unit factor is applied only in
        ' MemDati.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .YoungModulus = ParseNumber(EyTextBox.Text)
        End With
    End Sub
    Private Sub txtfi_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FiTextBox.Enter

        FiTextBox.SelectionStart = 0
        FiTextBox.SelectionLength = Len(FiTextBox.Text)

    End Sub
    Private Sub txtfi_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FiTextBox.Leave
        ' The friction angle is parsed like the other numbers, so text with no leading digits
        ' stores 0.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .InternalFrictionAngle = ParseNumber(FiTextBox.Text)
        End With
    End Sub
    Private Sub txtgamma_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GammaTextBox.Enter

        GammaTextBox.SelectionStart = 0
        GammaTextBox.SelectionLength = Len(GammaTextBox.Text)

    End Sub
    Private Sub txtgamma_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GammaTextBox.Leave

        ' This is the only Leave handler that checks IsNumeric first. Non-numeric text leaves
        ' NaturalUnitWeight unchanged, while the other handlers store whatever ParseNumber
        ' returns.
        If IsNumeric(GammaTextBox.Text) Then
            _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
            With ItemStore.Soils(_currentIndex)
                .NaturalUnitWeight = ParseNumber(GammaTextBox.Text)
            End With
        End If

    End Sub
    Private Sub txtgammas_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GammaSatTextBox.Enter

        GammaSatTextBox.SelectionStart = 0
        GammaSatTextBox.SelectionLength = Len(GammaSatTextBox.Text)

    End Sub
    Private Sub txtgammas_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GammaSatTextBox.Leave
        ' The saturated unit weight has no IsNumeric guard, unlike the natural unit weight above.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .SatUnitWeight = ParseNumber(GammaSatTextBox.Text)
        End With
    End Sub
    Private Sub txtpoisson_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PoissonTextBox.Enter

        PoissonTextBox.SelectionStart = 0
        PoissonTextBox.SelectionLength = Len(PoissonTextBox.Text)

    End Sub
    Private Sub txtpoisson_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PoissonTextBox.Leave
        ' The Poisson ratio is read through ParseNumber, like every other numeric box.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .Poisson = ParseNumber(PoissonTextBox.Text)
        End With
    End Sub
    Private Sub txtrqd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RqdTextBox.Enter

        RqdTextBox.SelectionStart = 0
        RqdTextBox.SelectionLength = Len(RqdTextBox.Text)

    End Sub
    Private Sub txtrqd_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RqdTextBox.Leave
        ' Rqd is stored as typed here. MemDati later divides it by 100 to fill the layer's
        ' AdhesionFactor.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .Rqd = ParseNumber((RqdTextBox.Text))
        End With
    End Sub
    Private Sub txtrr_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RrTextBox.Enter

        RrTextBox.SelectionStart = 0
        RrTextBox.SelectionLength = Len(RrTextBox.Text)

    End Sub
    Private Sub txtrr_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RrTextBox.Leave
        ' Same pattern for the recompression ratio, which MemDati copies unchanged to the layer.
        _currentIndex = CInt(Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2))))
        With ItemStore.Soils(_currentIndex)
            .RecompressionRatio = ParseNumber(RrTextBox.Text)
        End With
    End Sub
    '=========================================================================
    'Function : nuovo terreno
    '==========================================================================
    Sub Mnunuovo_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles NewMenuItem.Click
        Dim c As Int16, k As Int16
        Dim testo As String

        ' c is one past the current last index. When the array holds only entry 0, c is 1 and the
        ' new soil becomes the first shown in the tree.
        c = UBound(ItemStore.Soils) + 1
        ' Preserve keeps the existing soils, and the new entry starts with default field values.
        ReDim Preserve ItemStore.Soils(c)
        ' The default text is a translated string with one table string removed. It is used for
        ' both the description and the code.
        testo = Replace(HelpModule.LookupTranslation(233, StringTable.erp(48067)), StringTable.erp(42616), "")    'nuovo terreno
        ItemStore.Soils(c).SoilDescription = testo

        ' SoilId is the number that layers use to find their soil (matched against SoilId when saving).
        ' It starts at 100 + c and is raised above every existing SoilId, so it is never shared.
        ' Moving entries on delete copies SoilId along, so layer links survive the shift.
        ItemStore.Soils(c).SoilId = 100 + c      'nome progressivo del terreno
        ' Example: existing SoilIds 101, 105 and 102 with c = 4. The id starts at 104, becomes 106
        ' when compared with 105, and stays 106 after 102.
        For k = 1 To c - 1
            If ItemStore.Soils(k).SoilId >= ItemStore.Soils(c).SoilId Then ItemStore.Soils(c).SoilId = ItemStore.Soils(k).SoilId + 1
        Next k
        ItemStore.Soils(c).SoilCode = testo
        ' The tree is rebuilt so that the new soil appears, labelled with its SoilCode.
        RinfrescaAlbero(LandTree)
    End Sub
    '=========================================================================
    'Function : cancella terreno
    '==========================================================================
    Sub mnuelimina_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles DeleteMenuItem.Click
        Dim i As Int16, j As Int16

        ' The index comes from the last clicked node, not from the tree's current selection.
        _currentIndex = CInt(Val((Strings.Right(_defaultNode.Name, Len(_defaultNode.Name) - 2))))
        j = UBound(ItemStore.Soils)

        ' Example: UBound 5 and deleting index 2. Entries 3 to 5 move down to 2 to 4. If the last
        ' entry is deleted, the loop does not run.
        For i = _currentIndex To j - 1
            ItemStore.Soils(i) = ItemStore.Soils(i + 1)
        Next i
        ' The now-duplicated last slot is dropped.
        ReDim Preserve ItemStore.Soils(j - 1)

        ' Keys are rebuilt from the new indices, so nodes after the deleted one get renumbered
        ' keys that match their shifted entries.
        RinfrescaAlbero(LandTree)
    End Sub
    '=========================================================================
    'Function : MemDati 
    '==========================================================================
    Private Sub MemDati()
        Dim hFile As Short, i As Short, J As Object, j1 As Boolean, a As Short

        ' FreeFile supplies an unused file number for the legacy FileOpen, FilePut and FileClose
        ' calls below.
        hFile = FreeFile()
        ' a is both the loop bound and the count written first to the file.
        a = UBound(ItemStore.Soils)

        For i = 1 To a
            With ItemStore.Soils(i)
                ' The user-unit conversion factors are applied before the file write and the layer
                ' copy. Both therefore receive the converted values, and the values in
                ' ItemStore.Soils stay converted afterwards.
                .NaturalUnitWeight *= ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor       'peso unita
                .SatUnitWeight *= ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor        'peso efficace
                .UndrainedStrength *= ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor       'coesione
                .DrainedCohesion *= ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor       ' coesione Drenata
                .OedometricModulus *= ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor       ' costante
                .YoungModulus *= ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor        'ey 
                .ShearModulus *= ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor       'Derivata angolo 
            End With
        Next i
        ' The tree is rebuilt from the updated array before the file is written.
        RinfrescaAlbero(LandTree)
        FileOpen(hFile, ItemStore.DatabasePath, OpenMode.Binary, OpenAccess.Write)
        ' The count is written before the array, so reading the file must follow the same order.
        FilePut(hFile, a)
        FilePut(hFile, ItemStore.Soils)
        FileClose(hFile)

        'Metto i dati Nella struttura principale
        If FoundationAnalysis.LayerCount > 0 Then
            For i = 1 To FoundationAnalysis.LayerCount
                ' Assigning 0 sets the Boolean flag to False. It records whether any soil matched
                ' this layer.
                j1 = 0
                With SoilData.Layer(i)
                    ' A layer with SoilId of 0 or less is not linked to any soil and is left
                    ' untouched.
                    If .SoilId > 0 Then

                        For J = 1 To UBound(ItemStore.Soils)
                            ' Every soil is scanned with no early exit. If several soils share the
                            ' same SoilId, the last match wins.
                            If .SoilId = ItemStore.Soils(J).SoilId Then
                                j1 = True
                                .FormationName = ItemStore.Soils(J).SoilDescription
                                .UnitWeight = ItemStore.Soils(J).NaturalUnitWeight
                                .SaturatedUnitWeight = ItemStore.Soils(J).SatUnitWeight
                                .FrictionAngle = ItemStore.Soils(J).InternalFrictionAngle
                                .Cohesion = ItemStore.Soils(J).DrainedCohesion
                                .UndrainedCohesion = ItemStore.Soils(J).UndrainedStrength
                                .ElasticModulus = ItemStore.Soils(J).YoungModulus
                                .OedometricModulus = ItemStore.Soils(J).OedometricModulus
                                .PoissonRatio = ItemStore.Soils(J).Poisson
                                .LayerColor = ItemStore.Soils(J).SoilColor
                                .CreepCoefficient = ItemStore.Soils(J).CreepCoefficient
                                .TexturePath = ItemStore.Soils(J).TexturePath
                                ' The percentage is turned into a fraction, so an Rqd of 75 gives
                                ' an AdhesionFactor of 0.75.
                                .AdhesionFactor = (ItemStore.Soils(J).Rqd / 100)
                                .RecompressionRatio = ItemStore.Soils(J).RecompressionRatio
                                .CompressionRatio = ItemStore.Soils(J).CompressionRatio
                                .CompressibilityMode = ItemStore.Soils(J).CompressibilityMode
                                .ConsolidationCoefficient = ItemStore.Soils(J).ConsolidationCoefficient

                                ' These six values are packed into one string with a fixed
                                ' separator. Code that splits Description depends on this order: Ocr,
                                ' InitialVoidRatio, Ipl, ShearModulus, Cc, AlphaFactor.
                                .Description = ItemStore.Soils(J).Ocr & StringTable.erp(42594) & CStr(ItemStore.Soils(J).InitialVoidRatio) & StringTable.erp(42594) & CStr(ItemStore.Soils(J).Ipl) & StringTable.erp(42594) & CStr(ItemStore.Soils(J).ShearModulus) & StringTable.erp(42594) & ItemStore.Soils(J).Cc & StringTable.erp(42594) & ItemStore.Soils(J).AlphaFactor


                            End If
                        Next J
                        ' When no soil matched, the link is cut by resetting SoilId to 0, so later
                        ' saves skip this layer. Only these five fields are reset, and the rest
                        ' keep their earlier values.
                        If j1 = False Then
                            .SoilId = 0
                            .LayerColor = 16777215     'color
                            .UnitWeight = 0
                            .Cohesion = 0
                            .FormationName = ""
                        End If
                    End If

                End With
            Next i
        End If


        ' The drawing is repainted after the layers have received the new soil data.
        My.Forms.DrawingForm.Canvas_Paint_Refresh()

        ' The form closes once the data has been saved and copied.
        Me.Close()



    End Sub


    Private Function ParseNumber(ByRef testo As String) As Object
        ' Every occurrence of one table string is replaced by another, then Val reads the leading
        ' number. For example, "12abc" gives 12, text with no leading digits gives 0, and the
        ' argument itself is not changed.
        ParseNumber = Val(Replace(testo, StringTable.erp(42512), StringTable.erp(42518)))
    End Function
    '=========================================================================
    'Function : Lista Immagini
    '==========================================================================
    Private Sub Button2_Click(eventSender As Object, eventArgs As EventArgs)
        Dim imgList1 As New ImageList()

        ' The list gets a single image loaded from a path held in the string table.
        imgList1.Images.Add(System.Drawing.Image.FromFile(StringTable.erp(42509)))

        RetiniList.LargeImageList = imgList1
    End Sub

    Private Sub TBS_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles TabMain.SelectedIndexChanged
        ' The current language is read once for each tab change and passed to the texture loader.
        Dim LinguaCorrente As String = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage
        ' Each tab index loads a different texture group into RetiniList. An index above 3 loads
        ' nothing, and the list keeps its previous items.
        Select Case TabMain.SelectedIndex
            Case 0
                TextureLoader.LoadRetini(StringTable.erp(42706), RetiniList, LinguaCorrente, StringTable.erp(42719))
            Case 1
                TextureLoader.LoadRetini(StringTable.erp(42702), RetiniList, LinguaCorrente, StringTable.erp(42719))
            Case 2
                TextureLoader.LoadRetini(StringTable.erp(42742), RetiniList, LinguaCorrente, StringTable.erp(42719))
            Case 3
                TextureLoader.LoadRetini(StringTable.erp(42744), RetiniList, LinguaCorrente, StringTable.erp(42719))
        End Select
    End Sub

    Private Sub LV_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs)
        ' The item Tag holds the texture's file path. Storing it in TexturePath makes the texture override
        ' the soil's colour.
        If System.IO.File.Exists(RetiniList.FocusedItem.Tag) Then
            CaricaImmagine(RetiniList.FocusedItem.Tag)
            '     Aggiunto il 27.09.10
            Dim j As Double
            ' The index is parsed from the selected tree node's key and held in a Double, which is
            ' then used to index the array.
            j = Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2)))
            ItemStore.Soils(j).TexturePath = RetiniList.FocusedItem.Tag
            ' The item text, with one table string removed, becomes both the displayed and the
            ' stored description.
            DescriptionTextBox.Text = Replace(RetiniList.FocusedItem.Text, StringTable.erp(42722), "")
            ItemStore.Soils(j).SoilDescription = DescriptionTextBox.Text
        End If
    End Sub


    ''' <summary>
    ''' Does the same as LV_SelectedIndexChanged, except that it removes a different table string
    ''' from the item text.
    ''' </summary>
    Private Sub LV_Click(eventSender As Object, eventArgs As EventArgs) Handles RetiniList.Click
        ' FocusedItem's Tag is taken as the texture file path. Nothing changes unless that file
        ' exists.
        If System.IO.File.Exists(RetiniList.FocusedItem.Tag) Then
            CaricaImmagine(RetiniList.FocusedItem.Tag)
            '     Aggiunto il 27.09.10
            Dim j As Double
            ' The soil to update is the one selected in the tree, identified by the index in its
            ' key.
            j = Val((Strings.Right(LandTree.SelectedNode.Name, Len(LandTree.SelectedNode.Name) - 2)))
            ItemStore.Soils(j).TexturePath = RetiniList.FocusedItem.Tag
            DescriptionTextBox.Text = Replace(RetiniList.FocusedItem.Text, StringTable.erp(42725), "")
            ' The description is stored at once, rather than waiting for the description box's
            ' Leave handler.
            ItemStore.Soils(j).SoilDescription = DescriptionTextBox.Text
        End If
    End Sub
End Class
