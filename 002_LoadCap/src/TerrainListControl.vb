Partial Friend Class TerrainListControl

    Dim Indice As Int16


    ''' <summary>
    ''' Slot 0 of ItemStore.tu is skipped; the list gets the soils with a name. The combo holds the
    ''' layer numbers, filled when a layer is chosen.
    ''' </summary>
    Public Sub LoadDati()
        TerrainList.Items.Clear()
        IndexComboBox.Items.Clear()
        Dim i As Integer
        For i = 1 To UBound(ItemStore.tu)

            If Not ItemStore.tu(i).ty Is Nothing Then
                TerrainList.Items.Add(ItemStore.tu(i).ty)
            End If

        Next
    End Sub

    ''' <summary>
    ''' One-based; setting it moves the combo to entry value - 1, whose handler writes the same
    ''' value back.
    ''' </summary>
    Public Property CurrentIndex() As Integer

        Get
            Return Me.Indice
        End Get

        Set(ByVal value As Integer)
            For i As Integer = IndexComboBox.Items.Count + 1 To FoundationAnalysis.LayerCount
                IndexComboBox.Items.Add(i.ToString)
            Next
            Me.Indice = value
            IndexComboBox.SelectedIndex = Indice - 1
        End Set

    End Property

    Private Sub Assegna()
        If TerrainList.SelectedIndex = -1 Then
            MessageBox.Show(HelpModule.LookupTranslation(605, ""), TitleMsgbox, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' List position is read as the named soil of ItemStore.tu shown at that position.
        Dim z As Int16 = 0
        Dim n As Integer = -1
        For k As Integer = 1 To UBound(ItemStore.tu)
            If Not ItemStore.tu(k).ty Is Nothing Then
                n += 1
                If n = TerrainList.SelectedIndex Then
                    z = CShort(k)
                    Exit For
                End If
            End If
        Next

        Select Case z
            Case 0
                'seleziona un indice valido
            Case Else
                ' With bxt 1 a soil with tz 3 is refused; with bxt 2, tz 1 or 2.
                Select Case FoundationAnalysis.Project.bxt
                    Case 1
                        If ItemStore.tu(z).tz = 3 Then
                            MessageBox.Show(HelpModule.LookupTranslation(607, "") + vbCrLf + HelpModule.LookupTranslation(608, ""), TitleMsgbox, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If
                    Case 2
                        If ItemStore.tu(z).tz = 1 Or ItemStore.tu(z).tz = 2 Then
                            MessageBox.Show(HelpModule.LookupTranslation(607, "") + vbCrLf + HelpModule.LookupTranslation(608, ""), TitleMsgbox, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If


                End Select

                ' Past the last layer nothing is copied and no message shows.
                If Indice <= SoilData.Layer.GetUpperBound(0) Then
                    With SoilData.Layer(Indice)
                        .dkq = ItemStore.tu(z).tw
                        .dlb = ItemStore.tu(z).ua
                        .UnitWeight = ItemStore.tu(z).ub
                        .SaturatedUnitWeight = ItemStore.tu(z).uc
                        .FrictionAngle = ItemStore.tu(z).ud
                        .Cohesion = ItemStore.tu(z).ue
                        .UndrainedCohesion = ItemStore.tu(z).uf
                        .ElasticModulus = ItemStore.tu(z).ug
                        .dko = ItemStore.tu(z).uh
                        .PoissonRatio = ItemStore.tu(z).ul
                        .dkr = ItemStore.tu(z).ur
                        .dkp = ItemStore.tu(z).un
                        .dla = ItemStore.tu(z).uq
                        ' Divided by 100, so 35 is stored as 0.35.
                        .AdhesionFactor = ItemStore.tu(z).um / 100
                        .dkz = ItemStore.tu(z).ui
                        .dlg = ItemStore.tu(z).uj
                        .dlh = ItemStore.tu(z).up
                        ' Six fields tab-joined in the order vc, us, ut, uu, va, vb.
                        .Description = ItemStore.tu(z).Ocr + vbTab + CStr(ItemStore.tu(z).us) + vbTab + CStr(ItemStore.tu(z).Ipl) + vbTab + CStr(ItemStore.tu(z).uu) + vbTab + ItemStore.tu(z).Cc + vbTab + ItemStore.tu(z).vb
                        .dle = ItemStore.tu(z).uo

                    End With
                End If
        End Select

    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerrainList.SelectedIndexChanged
        ' Assign first so the repaint shows the copied values; the repaint also runs after a
        ' refusal.
        Assegna()
        DrawingForm.Canvas_Paint_Refresh()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexComboBox.SelectedIndexChanged
        ' Combo entry 0 stands for layer 1.
        Indice = IndexComboBox.SelectedIndex + 1
    End Sub

    Private Sub USC_TerreniLista_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IndexComboBox.Enabled = False
    End Sub
End Class
