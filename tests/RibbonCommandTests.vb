Imports System.Reflection
Imports C1.Win.Ribbon
Imports LoadCap
Imports Xunit

' The ribbon, the drawing board's context menu and a status-bar pane reach MDIForm1.CommandBars_Excute with the
' command number of the item (its Tag), and Updatecontrol finds the items it enables and disables.
Public Class RibbonCommandTests

    ' Forms the code opens while a test runs (a modal one would block) are closed as they appear, and their types kept.
    ' One timer for the class: the main window and its state last for the whole process.
    Private Shared ReadOnly Opened As New List(Of String)
    Private Shared Keep As New List(Of Form)
    Private Shared Closer As System.Windows.Forms.Timer

    Private Shared Sub CloseModals(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Keep.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
            Opened.Add(f.GetType.Name)
            f.Close()
        Next
    End Sub

    ' The started program as Sub Main runs it: the main window, whose Load wires the ribbon to the dispatcher and
    ' opens the drawing board, then the guided project's defaults (three layers, a 1 x 1 m footing).
    Private Shared Function MainWindow() As MDIForm1
        StartedProgram.SetUpAsMain()
        If Closer Is Nothing Then
            Closer = New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler Closer.Tick, AddressOf CloseModals
            Closer.Start()
        End If
        Dim main As MDIForm1 = LoadCap.My.MyProject.Forms.MDIForm1
        If Not main.Visible Then main.Show()
        Application.DoEvents()
        Keep = Application.OpenForms.Cast(Of Form).ToList()
        main.Creazione_Progetto_Guidato()
        Opened.Clear()
        Return main
    End Function

    ' A click as the item's tool-strip button gives it (the selected tab's items are shown), else as the proxy would.
    Private Shared Sub ClickItem(main As MDIForm1, item As RibbonItem)
        Dim proxy = main.MainRibbon.Controls.OfType(Of ToolStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).
            FirstOrDefault(Function(p) p.Tag Is item AndAlso TypeOf p Is ToolStripButton)
        If proxy IsNot Nothing Then
            proxy.PerformClick()
        Else
            GetType(RibbonItem).GetMethod("DoClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, Nothing)
        End If
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    <Fact>
    Public Sub UpdatecontrolFindsAndSetsTheItemsOfItsRule()
        Dim main = MainWindow()
        ' The lookups Updatecontrol reads at index 1 find their item.
        For Each id As Integer In {987, 245, 903, 1072, 799, 962}
            Assert.True(AppUtilities.Findcontrol(main.MainRibbon, {id}).Length > 1, "no ribbon item " & id)
        Next

        FoundationAnalysis.LayerCount = 0
        main.Updatecontrol(main.MainRibbon)
        Assert.False(main.Button34.Enabled)          ' 1072 needs layers and a width
        Assert.False(main.InsertLayerButton.Enabled) ' 282 too

        FoundationAnalysis.LayerCount = 3
        FoundationAnalysis.Project.B = 1
        FoundationAnalysis.Project.GroundType = 1
        FoundationAnalysis.Project.FoundationTypology = 3
        main.Updatecontrol(main.MainRibbon)
        Assert.True(main.Button34.Enabled)
        Assert.True(main.InsertLayerButton.Enabled)
        Assert.True(main.CheckBox01.Enabled)         ' 269, a soil method
        Assert.False(main.CheckBox2.Enabled)         ' 273, a rock method
        Assert.True(main.ToggleButton01.Pressed)     ' 576, foundation type 3
        Assert.False(main.RibbonToggleButtonStatusBar2.Pressed)
    End Sub

    <Fact>
    Public Sub ACheckBoxOfTheRibbonTogglesItsMethod()
        Dim main = MainWindow()
        Dim before As Boolean = FoundationAnalysis.UseSlopeFlag
        Dim wasChecked As Boolean = main.CheckBox01.Checked
        Assert.Equal("269", main.CheckBox01.Tag)
        ClickItem(main, main.CheckBox01)
        Assert.Equal(Not wasChecked, main.CheckBox01.Checked)
        Assert.Equal(Not before, FoundationAnalysis.UseSlopeFlag)
    End Sub

    <Fact>
    Public Sub ARibbonButtonOpensItsDialog()
        Dim main = MainWindow()
        main.Tab01.Selected = True
        ClickItem(main, main.GeometryButton)        ' 782: the foundation geometry
        Assert.Contains("GeometryForm", Opened)
    End Sub

    <Fact>
    Public Sub ARibbonButtonShowsItsView()
        Dim main = MainWindow()
        ClickItem(main, main.Button31)              ' 295: the limit-pressure table, an MDI view
        Dim view = main.MdiChildren.OfType(Of ReportQamForm).FirstOrDefault()
        Assert.NotNull(view)
        view.Close()
    End Sub

    <Fact>
    Public Sub TheContextMenuAndTheUnitsPaneReachTheirCommands()
        Dim main = MainWindow()
        Dim menu = LoadCap.My.MyProject.Forms.DrawingForm.DrawingCanvas.ContextMenuStrip
        Dim legend = menu.Items.OfType(Of DrawingForm.CommandMenuItem).First(Function(i) CInt(i.Id) = 259)
        SectionDrawer.ActiveStyle = 0
        legend.PerformClick()                        ' 259: move the layer legend (mouse mode 17)
        Assert.Equal(17, CInt(SectionDrawer.ActiveStyle))

        ClickItem(main, main.Button282)              ' the units pane: command 304, the preferences
        Assert.Contains("FRM_PREFERENZE", Opened)
    End Sub

End Class
