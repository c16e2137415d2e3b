' Lets the user pick a named soil from ItemStore.Soils and copy its properties into one layer of
' SoilData.Layer. LoadDati fills the list. CurrentIndex tops up the combo to
' FoundationAnalysis.LayerCount entries and selects a layer, and the combo handler keeps the
' one-based Indice in step with that selection. Choosing a list entry runs Assegna, which maps the
' list position back to a Soils slot, checks the soil type against the project's ground type and
' copies the fields. The drawing is then repainted.
Partial Friend Class TerrainListControl

    ''' <summary>
    ''' One-based layer number that Assegna writes into, set both by CurrentIndex and by the combo
    ''' handler.
    ''' </summary>
    Dim Indice As Int16


    ''' <summary>
    ''' Slot 0 of ItemStore.Soils is skipped; the list gets the soils with a name. The combo holds the
    ''' layer numbers, filled when a layer is chosen.
    ''' </summary>
    Public Sub LoadDati()
        TerrainList.Items.Clear()
        ' The combo is emptied too, so the next CurrentIndex set rebuilds it up to the layer
        ' count.
        IndexComboBox.Items.Clear()
        Dim i As Integer
        For i = 1 To UBound(ItemStore.Soils)

            If Not ItemStore.Soils(i).SoilCode Is Nothing Then
                TerrainList.Items.Add(ItemStore.Soils(i).SoilCode)
            End If

        Next
    End Sub

    Public Property CurrentIndex() As Integer

        Get
            Return Me.Indice
        End Get

        Set(ByVal value As Integer)
            ' Only missing entries are appended, so repeated sets never duplicate numbers; with 2
            ' entries and LayerCount 4, "3" and "4" are added. Entries beyond a smaller LayerCount
            ' stay.
            For i As Integer = IndexComboBox.Items.Count + 1 To FoundationAnalysis.LayerCount
                IndexComboBox.Items.Add(i.ToString)
            Next
            Me.Indice = value
            ' Setting SelectedIndex raises the combo handler, which recomputes Indice from it; a
            ' value of 3 selects entry 2, and 0 gives -1, which clears the selection.
            IndexComboBox.SelectedIndex = Indice - 1
        End Set

    End Property

    Private Sub Assegna()
        ' With no soil selected a message is shown and no layer is changed.
        If TerrainList.SelectedIndex = -1 Then
            MessageBox.Show(HelpModule.LookupTranslation(605, ""), TitleMsgbox, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' List position is read as the named soil of ItemStore.Soils shown at that position.
        Dim z As Int16 = 0
        ' n starts at -1 so that it matches the zero-based list position. With slots 1 and 3 named
        ' and slot 2 empty, position 1 gives k = 3. This loop skips the same slots as LoadDati, so
        ' the two loops must stay in step.
        Dim n As Integer = -1
        For k As Integer = 1 To UBound(ItemStore.Soils)
            If Not ItemStore.Soils(k).SoilCode Is Nothing Then
                n += 1
                If n = TerrainList.SelectedIndex Then
                    z = CShort(k)
                    Exit For
                End If
            End If
        Next

        ' z stays 0 when no named slot matches, and slot 0 is never listed, so nothing is
        ' assigned.
        Select Case z
            Case 0
                'seleziona un indice valido
            Case Else
                ' With GroundType 1 a soil with tz 3 is refused; with GroundType 2, tz 1 or 2.
                Select Case FoundationAnalysis.Project.GroundType
                    Case 1
                        If ItemStore.Soils(z).SoilType = 3 Then
                            MessageBox.Show(HelpModule.LookupTranslation(607, "") + vbCrLf + HelpModule.LookupTranslation(608, ""), TitleMsgbox, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If
                    Case 2
                        If ItemStore.Soils(z).SoilType = 1 Or ItemStore.Soils(z).SoilType = 2 Then
                            MessageBox.Show(HelpModule.LookupTranslation(607, "") + vbCrLf + HelpModule.LookupTranslation(608, ""), TitleMsgbox, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If


                End Select

                ' When Indice is past the end of SoilData.Layer the copy is skipped without a
                ' message.
                If Indice <= SoilData.Layer.GetUpperBound(0) Then
                    With SoilData.Layer(Indice)
                        .SoilId = ItemStore.Soils(z).SoilId
                        .FormationName = ItemStore.Soils(z).SoilDescription
                        .UnitWeight = ItemStore.Soils(z).NaturalUnitWeight
                        .SaturatedUnitWeight = ItemStore.Soils(z).SatUnitWeight
                        .FrictionAngle = ItemStore.Soils(z).InternalFrictionAngle
                        .Cohesion = ItemStore.Soils(z).DrainedCohesion
                        .UndrainedCohesion = ItemStore.Soils(z).UndrainedStrength
                        .ElasticModulus = ItemStore.Soils(z).YoungModulus
                        .OedometricModulus = ItemStore.Soils(z).OedometricModulus
                        .PoissonRatio = ItemStore.Soils(z).Poisson
                        .LayerColor = ItemStore.Soils(z).SoilColor
                        .CreepCoefficient = ItemStore.Soils(z).CreepCoefficient
                        .TexturePath = ItemStore.Soils(z).TexturePath
                        ' Rqd is divided by 100, so 75 becomes 0.75.
                        .AdhesionFactor = ItemStore.Soils(z).Rqd / 100
                        .RecompressionRatio = ItemStore.Soils(z).RecompressionRatio
                        .CompressionRatio = ItemStore.Soils(z).CompressionRatio
                        .CompressibilityMode = ItemStore.Soils(z).CompressibilityMode
                        ' Six fields tab-joined in the order Ocr, InitialVoidRatio, Ipl, ShearModulus, Cc, AlphaFactor.
                        .Description = ItemStore.Soils(z).Ocr + vbTab + CStr(ItemStore.Soils(z).InitialVoidRatio) + vbTab + CStr(ItemStore.Soils(z).Ipl) + vbTab + CStr(ItemStore.Soils(z).ShearModulus) + vbTab + ItemStore.Soils(z).Cc + vbTab + ItemStore.Soils(z).AlphaFactor
                        .ConsolidationCoefficient = ItemStore.Soils(z).ConsolidationCoefficient

                    End With
                End If
        End Select

    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerrainList.SelectedIndexChanged
        ' The repaint runs even when Assegna returned early, so the drawing always reflects the
        ' current layer data.
        Assegna()
        DrawingForm.Canvas_Paint_Refresh()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexComboBox.SelectedIndexChanged
        ' Combo entry 0 is layer 1.
        Indice = IndexComboBox.SelectedIndex + 1
    End Sub

    Private Sub USC_TerreniLista_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo starts disabled, but CurrentIndex can still fill it and select its entries.
        IndexComboBox.Enabled = False
    End Sub
End Class
