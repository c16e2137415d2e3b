' Routes every ribbon command raised on the main MDI form to an action chosen by the numeric id
' read from the sender. Handling covers project file operations, view and grid control of the
' drawing viewers, analysis option flags, foundation type selection, opening secondary forms,
' report printing, export and external links. Some commands act on whichever MDI child is active,
' matched by its upper-cased name against string-table entries. Others always act on the default
' DrawingForm instance. Most commands write into the shared ConfigFile.Settings,
' FoundationAnalysis, OptionsLoader.Layout and ProjectState, then refresh the ribbon or repaint
' the canvas so they show the new state.
Imports System.Runtime.ExceptionServices
Imports STRUTTURE
Imports Dormeto
Imports Dormeto.Translation
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.vdCollections
Imports dxfLibrary
Imports System.Drawing.Drawing2D
Imports VectorDraw.Professional.ComponentModel
Imports System.Text
Imports VectorDraw.Professional.Utilities
Imports VectorDraw.Professional.MathExp
Imports C1.Win.Ribbon


Partial Public Class MDIForm1
    Inherits System.Windows.Forms.Form

#Region "Commandbar"


    ''' <summary>
    ''' Shared ribbon handler; sender is typed Object, so Id, Text and Checked are resolved by late
    ''' binding at run time. A sender without those members throws, and the outer Catch reports the
    ''' error instead of letting it escape.
    ''' </summary>
    Public Sub CommandBars_Excute(ByVal sender As Object, ByVal e As EventArgs)
        Try


            ' A sender whose Id is Nothing is ignored before any parsing, so no case runs.
            If IsNothing(sender.Id()) Then
                Exit Sub
            End If


            ' Val parses the leading digits of the id and returns a Double, which is converted to
            ' Integer. For example "1135" becomes 1135. Text with no leading digits becomes 0,
            ' which matches no case and lands in Case Else.
            Dim l_index As Integer = Val(sender.Id())

            ' Select Case runs only the first matching branch. Every explicit id here is below
            ' 1000000, so the range test for plugins never overlaps them.
            Select Case l_index
                Case 1135 : Localizzazione()
                Case 1102 : My.Forms.PersonalDataForm.ShowDialog()
                Case 1101 : AppUtilities.ShellExecuteEntryGPA_WP(Me.Handle.ToInt32, StringTable.GetString(82486))
                ' Any id above one million is passed unchanged to the plugin launcher, so plugin
                ' commands need no entry of their own here.
                Case Is > 1000000 : PluginLauncher.PluginExcute(l_index)
                Case 156
                    ' Child windows close only when OpenDocument reports success. The caption is
                    ' still reset from ActiveFile either way, so after a cancelled open the title
                    ' shows whichever file is current.
                    If OpenDocument(False) Then Chiudi_Finestre()
                    Text = ProjectState.ActiveFile

                Case 159 : Esci_p()
                Case 96
                    ' New project: reset data first, then update the caption, close the open
                    ' children and apply the template, with the ribbon refreshed last so it
                    ' reflects the fresh project.
                    Nuovo()
                    Text = ProjectState.ActiveFile
                    Chiudi_Finestre()
                    TemplateNuovo()
                    Updatecontrol(MainRibbon)
                Case 233
                    ' Same sequence as the template variant but without applying a template.
                    Nuovo()
                    Text = ProjectState.ActiveFile
                    Chiudi_Finestre()
                    Updatecontrol(MainRibbon)
                Case 234
                    ' When the active file is the path built from the application folder plus a
                    ' string-table entry, the user is asked for a name through Salva_Nome. Any
                    ' other path is written in place with Scrive_Dati.
                    If ProjectState.ActiveFile = My.Application.Info.DirectoryPath + StringTable.GetString(82490) Then
                        Salva_Nome()
                        Text = ProjectState.ActiveFile
                    Else
                        ProjectState.Scrive_Dati(ProjectState.ActiveFile)
                    End If
                    ' After either save path, the seismic flag is cleared.
                    ProjectState.IsSeismic = False
                Case 157
                    ' Save-as always asks for a name, updates the caption and clears the seismic
                    ' flag like the plain save.
                    Salva_Nome()
                    Text = ProjectState.ActiveFile

                    ProjectState.IsSeismic = False
                Case 236
                    Chiudi_Finestre()
                    Creazione_Progetto_Guidato()
                    Updatecontrol(MainRibbon)
                Case 237
                    ' Acts on the default DrawingForm instance, not on the active child.
                    My.Forms.DrawingForm.MnuPrintPreview()
                Case 238
                    ' Pattern used by many cases below: the active child's upper-cased name is
                    ' compared with one entry to treat it as a DrawingForm and with another to
                    ' treat it as a CedimentDiffForm. A child matching neither is left untouched.
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        DirectCast(ActiveMdiChild, DrawingForm).MnuPrintPreview()

                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm).mnuPrintPreview()
                    End If


                Case 1115
                    My.Forms.DrawingForm.mnu_anteprima()
                Case 1114
                    My.Forms.DrawingForm.MnuPrintPreview()
                Case 845, 239, 1002


                Case 1020
                    ' Like the open command but passes True to OpenDocument, and also refreshes
                    ' the ribbon after the attempt.
                    If OpenDocument(True) Then Chiudi_Finestre()
                    Text = ProjectState.ActiveFile
                    Updatecontrol(MainRibbon)
                Case 213
                    ' Fills the File1 control through Get_FileTemp with a string-table argument,
                    ' then refreshes the ribbon.
                    ProjectState.Get_FileTemp(File1, StringTable.GetString(82654))
                    Updatecontrol(MainRibbon)
                Case 214
                    ProjectState.Get_FileTemp(File1, StringTable.GetString(82652))
                    Updatecontrol(MainRibbon)
                Case 216 : My.Forms.DrawingForm.Engine.Paste()
                Case 215 : My.Forms.DrawingForm.Mnu_modifica_copia()

                Case 241
                    ' Clears the drawing engine and then repaints so the emptied canvas shows at
                    ' once.
                    My.Forms.DrawingForm.Engine.dwCLS()
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 243
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Tavolo_da_disegno)
                Case 841
                    ' The current offset is the InputBox default, so pressing OK unchanged keeps
                    ' it. The reply is parsed with ValR before it is stored, and the canvas is
                    ' repainted with the new value.
                    ConfigFile.Settings.DimensionOffset = AppUtilities.ValR(InputBox(HelpModule.LookupTranslation(841, ""), My.Application.Info.Title, ConfigFile.Settings.DimensionOffset))
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 244
                    ' The friction flag is flipped and CalcStrat reruns before the repaint, so the
                    ' drawing reflects results computed with the new setting.
                    FoundationAnalysis.UseFriction = Not FoundationAnalysis.UseFriction
                    FoundationAnalysis.CalcStrat()
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 880
                    ' The toggle state picks the projection: pressed gives Isometric_SW and
                    ' released gives Top_Left_Iso, on whichever viewer the active child owns.
                    If DirectCast(sender, RibbonToggleButton).Pressed Then
                        If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                            DirectCast(ActiveMdiChild, DrawingForm).Engine.View3D(DrawingHelper.ViewCommand.Isometric_SW)
                        ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                            DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.View3D(DrawingHelper.ViewCommand.Isometric_SW)
                        End If
                    Else
                        If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                            DirectCast(ActiveMdiChild, DrawingForm).Engine.View3D(DrawingHelper.ViewCommand.Top_Left_Iso)
                        ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                            DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.View3D(DrawingHelper.ViewCommand.Top_Left_Iso)
                        End If
                    End If

                Case 1044
                    Dim ribbontb As RibbonTextBox = DirectCast(sender, RibbonTextBox)
                    ' Grid step from the text box; zero or negative input is replaced by 1, e.g.
                    ' typing "-2" stores 1 and rewrites the box to "1".
                    ConfigFile.Settings.WidthStep = AppUtilities.ValR(ribbontb.Text)
                    ' In a single-line If, both colon-separated statements run only when the
                    ' condition holds, so the box text is rewritten only when the value was
                    ' corrected.
                    If ConfigFile.Settings.WidthStep <= 0 Then ConfigFile.Settings.WidthStep = 1 : ribbontb.Text = 1
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        ' The grid is rebuilt from all three stored settings (Code, WidthStep,
                        ' Thickness), so changing any one of them reapplies the other two as well.
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.Grid(ConfigFile.Settings.Code, 0, 0, 0, 0, ConfigFile.Settings.WidthStep, ConfigFile.Settings.Thickness, Color.Black, Color.Black, VectorDraw.Render.vdRender.GridDrawingStyle.Lines)
                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.Grid(ConfigFile.Settings.Code, 0, 0, 0, 0, ConfigFile.Settings.WidthStep, ConfigFile.Settings.Thickness, Color.Black, Color.Black, VectorDraw.Render.vdRender.GridDrawingStyle.Lines)
                    End If
                Case 1045
                    Dim ribbontb As RibbonTextBox = DirectCast(sender, RibbonTextBox)
                    ' Same rule as the width step: a thickness of zero or less becomes 1 and the
                    ' box text is reset to match.
                    ConfigFile.Settings.Thickness = AppUtilities.ValR(ribbontb.Text)
                    If ConfigFile.Settings.Thickness <= 0 Then ConfigFile.Settings.Thickness = 1 : ribbontb.Text = 1
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.Grid(ConfigFile.Settings.Code, 0, 0, 0, 0, ConfigFile.Settings.WidthStep, ConfigFile.Settings.Thickness, Color.Black, Color.Black, VectorDraw.Render.vdRender.GridDrawingStyle.Lines)
                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.Grid(ConfigFile.Settings.Code, 0, 0, 0, 0, ConfigFile.Settings.WidthStep, ConfigFile.Settings.Thickness, Color.Black, Color.Black, VectorDraw.Render.vdRender.GridDrawingStyle.Lines)
                    End If
                Case 1043
                    ' The grid visibility code is stored as 1 when pressed and 0 when released,
                    ' then the grid is rebuilt on the active viewer.
                    If DirectCast(sender, RibbonToggleButton).Pressed Then ConfigFile.Settings.Code = 1 Else ConfigFile.Settings.Code = 0
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.Grid(ConfigFile.Settings.Code, 0, 0, 0, 0, ConfigFile.Settings.WidthStep, ConfigFile.Settings.Thickness, Color.Black, Color.Black, VectorDraw.Render.vdRender.GridDrawingStyle.Lines)
                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.Grid(ConfigFile.Settings.Code, 0, 0, 0, 0, ConfigFile.Settings.WidthStep, ConfigFile.Settings.Thickness, Color.Black, Color.Black, VectorDraw.Render.vdRender.GridDrawingStyle.Lines)
                    End If
                Case 245
                    ' Shows the debug pane and then reloads data through BulbiCaricaDati on the
                    ' default drawing form.
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Debug)
                    My.Forms.DrawingForm.BulbiCaricaDati()

                Case 247
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Debug)
                Case 246
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Debug)
                Case 710
                    Dim rcb As RibbonCheckBox = DirectCast(sender, RibbonCheckBox)
                    ' Checkbox state is stored as 1 or 0, then the drawing-board pane is shown and
                    ' repainted so the change is visible.
                    If rcb.Checked Then ConfigFile.Settings.MaterialA = 1 Else ConfigFile.Settings.MaterialA = 0
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Tavolo_da_disegno)
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 97
                    ' Flips MaterialB; any value other than 1 becomes 1, and 1 becomes 0. No
                    ' repaint follows here.
                    If ConfigFile.Settings.MaterialB = 1 Then ConfigFile.Settings.MaterialB = 0 Else ConfigFile.Settings.MaterialB = 1
                Case 592
                    Dim rcb As RibbonCheckBox = DirectCast(sender, RibbonCheckBox)
                    ' Stores the drained flag from the checkbox, then shows and repaints the
                    ' drawing board.
                    If rcb.Checked Then ConfigFile.Settings.IsDrained = True Else ConfigFile.Settings.IsDrained = False
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Tavolo_da_disegno)
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 591
                    Dim rcb As RibbonCheckBox = DirectCast(sender, RibbonCheckBox)
                    ' Stores the dimension-display flag from the checkbox, then shows and repaints
                    ' the drawing board.
                    If rcb.Checked Then ConfigFile.Settings.ShowDimensions = True Else ConfigFile.Settings.ShowDimensions = False
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Tavolo_da_disegno)
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 248
                    ' Interaction states are kept in the shared SectionDrawer.ActiveStyle, which
                    ' the cases below switch between normal, pan and zoom.
                    SectionDrawer.ActiveStyle = SectionDrawer.DrawStyle.Id_NormalState
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 258
                    ' Pan state is set before the viewer's Pan call so the shared style already
                    ' matches while panning runs.
                    SectionDrawer.ActiveStyle = SectionDrawer.DrawStyle.Id_PanState
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.Pan()
                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.Pan()
                    End If
                Case 252
                    SectionDrawer.ActiveStyle = SectionDrawer.DrawStyle.Id_zoomboxstate

                Case 1125
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        ' Zoom commands pass a string-table command name with zero coordinates to
                        ' the viewer of the active child.
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.Zoom(StringTable.GetString(82626), 0, 0, 0, 0)

                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.Zoom(StringTable.GetString(82626), 0, 0, 0, 0)

                    End If
                Case 1126
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.Zoom(StringTable.GetString(82624), 0, 0, 0, 0)

                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.Zoom(StringTable.GetString(82624), 0, 0, 0, 0)

                    End If

                Case 338
                    ' Runs selection on the default drawing form, then returns the shared style to
                    ' normal.
                    My.Forms.DrawingForm.seleziona()
                    SectionDrawer.ActiveStyle = SectionDrawer.DrawStyle.Id_NormalState
                Case 251
                    ' Unlike the other zoom cases, this one always targets the default DrawingForm
                    ' engine, whatever child is active.
                    SectionDrawer.ActiveStyle = SectionDrawer.DrawStyle.Id_zoomrealstate
                    My.Forms.DrawingForm.Engine.Zoom(StringTable.GetString(82630), 0, 0, 0, 0)

                Case 253
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.Zoom(StringTable.GetString(82628), 0, 0, 0, 0)

                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.Zoom(StringTable.GetString(82628), 0, 0, 0, 0)

                    End If
                Case 254
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.Zoom(StringTable.GetString(82634), 0, 0, 0, 0)

                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.Zoom(StringTable.GetString(82634), 0, 0, 0, 0)

                    End If

                Case 255, 257


                Case 843
                    My.Forms.DrawingForm.seleziona()


                Case 701
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Tavolo_da_disegno)


                Case 695
                    ' Shows the pane for graphic distance measuring on the default drawing form.
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.misuradistanzegrafiche)
                Case 259
                    ' The two legend commands move the layer legend and the colour legend
                    ' respectively.
                    My.Forms.DrawingForm.spostalegendastrati()
                Case 260
                    My.Forms.DrawingForm.spostalegendacolori()


                Case 959
                    My.Forms.DrawingForm.misuradistanza()

                Case 1129
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        ' The 2D view is called on whichever form type the active child is.
                        DirectCast(ActiveMdiChild, DrawingForm).Visualizza2d()

                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm).Visualizza2d()

                    End If
                Case 1130
                    If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                        ' Switches the active viewer to the Right_Iso projection.
                        DirectCast(ActiveMdiChild, DrawingForm).Engine.View3D(DrawingHelper.ViewCommand.Right_Iso)

                    ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                        DirectCast(ActiveMdiChild, CedimentDiffForm)._viewer.View3D(DrawingHelper.ViewCommand.Right_Iso)

                    End If
                Case 263
                    My.Forms.DrawingForm.databaseterreni()
                Case 264
                    ' General data is edited modally, so the ribbon refresh runs only after the
                    ' dialog closes.
                    My.Forms.GeneralDataForm.ShowDialog()
                    Updatecontrol(MainRibbon)

                Case 400
                    ' The calculation method is stored as 1 or 2, and the ribbon is refreshed to
                    ' match.
                    FoundationAnalysis.Project.CalcMethod = 1
                    Updatecontrol(MainRibbon)
                Case 401
                    FoundationAnalysis.Project.CalcMethod = 2
                    Updatecontrol(MainRibbon)

                Case 394
                    ' These option toggles only flip their flags. Unlike the friction toggle, they
                    ' start no recalculation and no repaint.
                    FoundationAnalysis.UseTerzaghiCorrection = Not FoundationAnalysis.UseTerzaghiCorrection
                Case 395
                    FoundationAnalysis.IsShallow = Not FoundationAnalysis.IsShallow

                Case 983

                Case 782
                    ' Applies the foundation system and then refreshes the ribbon.
                    Mnu_SistemaFonfazione()
                    Updatecontrol(MainRibbon)

                Case 268
                    ' Mode2 must be set before ShowDialog so the form opens in the right mode.
                    ' Disposing afterwards makes the next My.Forms access build a fresh instance
                    ' instead of reusing this one.
                    My.Forms.CombinationForm.Mode2 = CombinationForm.CalculationMode.rpa
                    My.Forms.CombinationForm.ShowDialog()
                    My.Forms.CombinationForm.Dispose()
                    ' After the dialog closes, the drawing form reloads its data through
                    ' BulbiCaricaDati.
                    My.Forms.DrawingForm.BulbiCaricaDati()
                Case 453
                    My.Forms.CombinationForm.Mode2 = CombinationForm.CalculationMode.rps
                    ' Calculation-method data is saved before the dialog opens in this mode.
                    MetodiCalColoSalva()
                    My.Forms.CombinationForm.ShowDialog()
                    My.Forms.CombinationForm.Dispose()
                Case 849
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.ElencoTerreni)

                Case 269
                    FoundationAnalysis.UseSlopeFlag = Not FoundationAnalysis.UseSlopeFlag
                Case 270
                    FoundationAnalysis.UseSurcharge = Not FoundationAnalysis.UseSurcharge
                Case 271
                    FoundationAnalysis.UseWaterTable = Not FoundationAnalysis.UseWaterTable
                Case 272
                    FoundationAnalysis.UseSeepage = Not FoundationAnalysis.UseSeepage
                Case 846
                    FoundationAnalysis.UseInclination = Not FoundationAnalysis.UseInclination
                Case 1105
                    FoundationAnalysis.UseShapeFactors = Not FoundationAnalysis.UseShapeFactors
                Case 273
                    FoundationAnalysis.UseSoilLayers = Not FoundationAnalysis.UseSoilLayers
                Case 274
                    FoundationAnalysis.UseDepthFactors = Not FoundationAnalysis.UseDepthFactors
                Case 275
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Fondazione)
                Case 276
                    My.Forms.DrawingForm.CancellaTesto()
                Case 279, 267
                    MostraStratigrafia()
                    ' Shows the stratigraphy and moves DockingTabMain2 to its first tab.
                    DockingTabMain2.SelectedIndex = 0
                Case 282
                    My.Forms.DrawingForm.stratointroduci()
                Case 573
                    My.Forms.DrawingForm.StratoModificaSpessore()
                Case 283
                    ' Pressed starts soil assignment. Released moves the drawing form's docking
                    ' tab to index 3 and puts the shared style back to normal.
                    If DirectCast(sender, RibbonToggleButton).Pressed Then
                        My.Forms.DrawingForm.terrenoassegna()
                    Else
                        My.Forms.DrawingForm.DockingTab.SelectedIndex = 3
                        SectionDrawer.ActiveStyle = SectionDrawer.DrawStyle.Id_NormalState
                    End If
                Case 284 : My.Forms.DrawingForm.stratocancella()
                Case 746 : My.Forms.DrawingForm.ImportaProve()
                Case 286 : My.Forms.DrawingForm.cancellapenetrometrie()
                Case 288
                    FoundationAnalysis.Congruenza()
                Case 289
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.Impostazioni)

                ' Show opens modeless forms and returns at once; ShowDialog blocks until the form
                ' closes.
                Case 292 : My.Forms.PostSeismicSettlementForm.Show()
                Case 545 : My.Forms.ReinforceForm.ShowDialog()
                Case 962 : My.Forms.SettlementForm2.Show()
                Case 987 : My.Forms.SettlementForm.ShowDialog()
                Case 799 : My.Forms.LiquefactionForm.Show()
                Case 295 : My.Forms.ReportQamForm.Show()
                Case 985
                    ' The tension and graph windows are closed before the foundation-dimension
                    ' pane is shown, so none stays open beside it.
                    My.Forms.TensionForm.Close()
                    My.Forms.GraphForm.Close()
                    My.Forms.GraphForm2.Close()
                    My.Forms.DrawingForm.Mostra_Pane(SectionDrawer.ElementCode.TipologiaDimensionedelPlinto)
                Case 446
                    ' The other two result windows are closed and CalcStrat reruns before the
                    ' graph opens, so it displays results for the current data.
                    My.Forms.TensionForm.Close()
                    My.Forms.GraphForm2.Close()
                    FoundationAnalysis.CalcStrat()
                    My.Forms.GraphForm.Show()
                    My.Forms.GraphForm.BringToFront()

                Case 402
                    ' Same sequence for the second graph window, closing the tension window and
                    ' the first graph instead.
                    My.Forms.TensionForm.Close()
                    My.Forms.GraphForm.Close()
                    FoundationAnalysis.CalcStrat()
                    My.Forms.GraphForm2.Show()
                    My.Forms.GraphForm2.BringToFront()


                Case 298
                    ' The tension window opens only when both B and l are nonzero. The
                    ' non-short-circuit And evaluates both operands.
                    If FoundationAnalysis.Project.B <> 0 And FoundationAnalysis.Project.l <> 0 Then
                        My.Forms.TensionForm.Show()
                        My.Forms.TensionForm.BringToFront()
                    End If
                Case 688
                    Modulorilevati()


                Case 1072
                    ' Seismic data is edited modally, then the canvas and ribbon are refreshed
                    ' with the new values.
                    My.Forms.SismicaForm.ShowDialog()
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                    Updatecontrol(MainRibbon)


                Case 903
                    ' Only when the check returns False is Tab03 selected, the second calc toggle
                    ' enabled and the differential-settlement form shown.
                    If ClassRegistrazione.VersioneDiprovaGPA_WP("") = False Then
                        Tab03.Selected = True
                        RibbonToggleButtonCalc2.Enabled = True
                        My.Forms.CedimentDiffForm.Show()
                    End If
                Case 1067
                    ' Layout margins are read from the late-bound sender text through ValR.
                    OptionsLoader.Layout.msupsx = AppUtilities.ValR(sender.Text)
                Case 1068
                    OptionsLoader.Layout.msupsy = AppUtilities.ValR(sender.Text)
                Case 1069
                    OptionsLoader.Layout.mintsx = AppUtilities.ValR(sender.Text)
                Case 1070
                    OptionsLoader.Layout.mintsy = AppUtilities.ValR(sender.Text)
                Case 532
                    ' The text is stored as typed, with no numeric parsing.
                    OptionsLoader.Layout.nmtt1 = sender.Text
                Case 1046
                    ' Checkbox state is stored as 1 or 0 in the layout options.
                    If sender.Checked = True Then
                        OptionsLoader.Layout.ShowIndex = 1
                    Else
                        OptionsLoader.Layout.ShowIndex = 0
                    End If

                Case 1047
                    If sender.Checked = True Then
                        OptionsLoader.Layout.ShowLogo = 1
                    Else
                        OptionsLoader.Layout.ShowLogo = 0
                    End If

                Case 300
                    ' A new printer object is created for each report, so bookmarks, language and
                    ' index start empty.
                    ReportHelpers.ReportPrinter = New Dormeto.Report.ClassPrintReport

                    ReportHelpers.ReportPrinter.BarraSegnalibriVisibile = True
                    ReportHelpers.ReportPrinter.SelectedLanguage = ClassTranslate.Translate.CurrentLanguage
                    ReportHelpers.ReportPrinter.IndiceClear()


                    ReportHelpers.ReportPrinter.showForm(FormWindowState.Maximized)
                    ReportHelpers.ReportPrinter.SelectedLanguage = ClassTranslate.Translate.CurrentLanguage
                    ' The text control of the shown report form becomes the shared ReportControl,
                    ' so every section that prints writes into this one document.
                    Dim textControl As TXTextControl.TextControl = ReportHelpers.ReportPrinter.getTxTextControl
                    textControl.EditMode = TXTextControl.EditMode.ReadAndSelect
                    ' The sections that print to ReportPrinter.ReportControl write into the same document.
                    ReportPrinter.ReportControl = textControl

                    ' CheckBox4 decides ShowIndex at print time, overriding any value set earlier
                    ' by the index checkbox command.
                    If CheckBox4.Checked Then
                        OptionsLoader.Layout.ShowIndex = 1
                    Else
                        OptionsLoader.Layout.ShowIndex = 0
                    End If

                    ' Printing starts last, after the control, language and index settings are in
                    ' place.
                    ReportPrinter.Stampa_Relazione(textControl)

                Case 301
                    ' The same check gates both exports. DXF and bitmap export go to the form type
                    ' of the active child.
                    If ClassRegistrazione.VersioneDiprovaGPA_WP("") = False Then
                        If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                            DirectCast(ActiveMdiChild, DrawingForm).Eporta_DXF()

                        ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                            DirectCast(ActiveMdiChild, CedimentDiffForm).MnuEsportaDXF()

                        End If
                    End If
                Case 302
                    If ClassRegistrazione.VersioneDiprovaGPA_WP("") = False Then
                        If ActiveMdiChild.Name.ToUpper = StringTable.GetString(82473) Then
                            DirectCast(ActiveMdiChild, DrawingForm).Esporta_bmp()

                        ElseIf ActiveMdiChild.Name.ToUpper = StringTable.GetString(82645) Then
                            DirectCast(ActiveMdiChild, CedimentDiffForm).Esporta_bmp()

                        End If
                    End If
                Case 1050
                    ' Both exports always use the default drawing form.
                    My.Forms.DrawingForm.SaveToGFAS()
                Case 1055
                    My.Forms.DrawingForm.SaveToSlope()
                Case 304
                    ' After the preferences dialog the foundation system is reapplied and the
                    ' canvas repainted. The docking-tab click handler is then invoked directly to
                    ' refresh that tab, and help is reloaded for the current language.
                    My.Forms.FRM_PREFERENZE.ShowDialog()
                    Mnu_applica_sistema_fondazione()
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                    My.Forms.DrawingForm.C1DockingTab1_Click(Me, EventArgs.Empty)
                    ProjectState.CaricaHelp(ClassTranslate.Translate.CurrentLanguage)
                        ' The unit button caption follows the chosen unit system; a unit value
                        ' outside the three listed leaves the caption unchanged.
                        If ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE Then
                            Button282.Text = StringTable.GetString(82683)
                        ElseIf ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits Then
                            Button282.Text = StringTable.GetString(82658)
                        ElseIf ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO Then
                            Button282.Text = StringTable.GetString(82667)
                        End If
                Case 337
                    ' Shows the language selection form, then closes this main form.
                    ClassTranslate.Translate.showFormSelectLanguage()
                    Me.Close()

                Case 844


                Case 314
                    Try
                        ' UseShellExecute lets the operating system open the help file with its
                        ' associated program. Any failure is swallowed silently here, so the user
                        ' sees no message, unlike errors reaching the outer Catch.
                        Process.Start(New ProcessStartInfo(ClassPub.HelpFile) With {.UseShellExecute = True})

                    Catch

                    End Try
                Case 1009
                    Try
                        ' Opens a string-table target through the shell, and failures are ignored
                        ' in the same way.
                        Process.Start(New ProcessStartInfo(StringTable.GetString(82579)) With {.UseShellExecute = True})

                    Catch

                    End Try


                Case 311
                    ' External targets are opened through ShellExecuteEntryGPA_WP, by ShellTarget
                    ' value or by string-table entry.
                    AppUtilities.ShellExecuteEntryGPA_WP(AppUtilities.ShellTarget.ONLINE_HELP)


                Case 313
                    AppUtilities.ShellExecuteEntryGPA_WP(AppUtilities.ShellTarget.REGISTRAZIONE)

                Case 505, 98

                Case 907
                    AppUtilities.ShellExecuteEntryGPA_WP(AppUtilities.ShellTarget.WEBSITE)
                Case 1042
                    AppUtilities.ShellExecuteEntryGPA_WP(Nothing, StringTable.GetString(82486))
                Case 1041
                    AppUtilities.ShellExecuteEntryGPA_WP(AppUtilities.ShellTarget.TICKET)
                Case 906
                    AvviaControlloAggiornamenti()

                Case 908 : AppUtilities.ShellExecuteEntryGPA_WP(Me.Handle.ToInt32, StringTable.GetString(82610))
                Case 574
                    ' Each foundation command sets a Typology and Kind pair: 574 gives 1 and 1,
                    ' 575 gives 2 and 1, 576 gives 3 and 1, 689 gives 4 and 2, and 1156 gives 5
                    ' and 1. The ribbon and canvas are then refreshed.
                    FoundationAnalysis.Project.FoundationTypology = 1
                    FoundationAnalysis.Project.FoundationKind = 1
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                    Updatecontrol(MainRibbon)
                Case 575
                    FoundationAnalysis.Project.FoundationTypology = 2
                    FoundationAnalysis.Project.FoundationKind = 1
                    Updatecontrol(MainRibbon)
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 576
                    FoundationAnalysis.Project.FoundationTypology = 3
                    FoundationAnalysis.Project.FoundationKind = 1
                    Updatecontrol(MainRibbon)
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()
                Case 689
                    FoundationAnalysis.Project.FoundationTypology = 4
                    FoundationAnalysis.Project.FoundationKind = 2
                    Updatecontrol(MainRibbon)
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()

                Case 1156
                    ' Only typology 5 also reapplies the foundation system before the refresh.
                    FoundationAnalysis.Project.FoundationTypology = 5
                    FoundationAnalysis.Project.FoundationKind = 1
                    Mnu_SistemaFonfazione()
                    Updatecontrol(MainRibbon)
                    Updatecontrol(MainRibbon)
                    My.Forms.DrawingForm.Canvas_Paint_Refresh()

                Case Else

            End Select


        Catch ex As Exception
            ' Any exception from a command shows a warning box with its message. Nothing is rolled
            ' back, so settings changed before the failing call stay changed.
            MessageBox.Show(ex.Message, StringTable.GetString(82596), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

End Class
