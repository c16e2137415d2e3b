Partial Class MDIForm1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIForm1))
        Me.MainRibbon = New C1.Win.Ribbon.C1Ribbon()
        Me.AppMenu = New C1.Win.Ribbon.RibbonApplicationMenu()
        Me.Button01 = New C1.Win.Ribbon.RibbonButton()
        Me.Button02 = New C1.Win.Ribbon.RibbonButton()
        Me.Button03 = New C1.Win.Ribbon.RibbonButton()
        Me.Button04 = New C1.Win.Ribbon.RibbonButton()
        Me.Button05 = New C1.Win.Ribbon.RibbonButton()
        Me.Button06 = New C1.Win.Ribbon.RibbonButton()
        Me.Button07 = New C1.Win.Ribbon.RibbonButton()
        Me.Button08 = New C1.Win.Ribbon.RibbonButton()
        Me.Button09 = New C1.Win.Ribbon.RibbonButton()
        Me.BottomToolBar = New C1.Win.Ribbon.RibbonBottomToolBar()
        Me.ConfigToolBar = New C1.Win.Ribbon.RibbonConfigToolBar()
        Me.QuickAccessToolBar = New C1.Win.Ribbon.RibbonQat()
        Me.Button10 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonClose = New C1.Win.Ribbon.RibbonButton()
        Me.ToggleButton03 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.Button30 = New C1.Win.Ribbon.RibbonButton()
        Me.Button31 = New C1.Win.Ribbon.RibbonButton()
        Me.Button32 = New C1.Win.Ribbon.RibbonButton()
        Me.Button34 = New C1.Win.Ribbon.RibbonButton()
        Me.Button35 = New C1.Win.Ribbon.RibbonButton()
        Me.StratigraphyButton = New C1.Win.Ribbon.RibbonButton()
        Me.Button1 = New C1.Win.Ribbon.RibbonButton()
        Me.Button3 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonCascade2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonTile2 = New C1.Win.Ribbon.RibbonButton()
        Me.Button322 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonOpen2 = New C1.Win.Ribbon.RibbonButton()
        Me.Tab01 = New C1.Win.Ribbon.RibbonTab()
        Me.Group01 = New C1.Win.Ribbon.RibbonGroup()
        Me.SplitButton01 = New C1.Win.Ribbon.RibbonSplitButton()
        Me.RibbonButtonFooter2 = New C1.Win.Ribbon.RibbonButton()
        Me.Button11 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSplitButtonExport2 = New C1.Win.Ribbon.RibbonSplitButton()
        Me.RibbonButtonHelpAbout2 = New C1.Win.Ribbon.RibbonButton()
        Me.Group02 = New C1.Win.Ribbon.RibbonGroup()
        Me.SplitButton02 = New C1.Win.Ribbon.RibbonSplitButton()
        Me.Button12 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator01 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button13 = New C1.Win.Ribbon.RibbonButton()
        Me.Button14 = New C1.Win.Ribbon.RibbonButton()
        Me.Group03 = New C1.Win.Ribbon.RibbonGroup()
        Me.Button16 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorFooter2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button15 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorExit2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonLicense2 = New C1.Win.Ribbon.RibbonButton()
        Me.Button17 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator02 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonToggleButtonStatusBar2 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonToggleButtonGrid2 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.ToggleButton01 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonToggleButtonRuler2 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonSeparatorFormat2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonToggleButtonLayers2 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.Group04 = New C1.Win.Ribbon.RibbonGroup()
        Me.Button18 = New C1.Win.Ribbon.RibbonButton()
        Me.SplitButton03 = New C1.Win.Ribbon.RibbonSplitButton()
        Me.Button19 = New C1.Win.Ribbon.RibbonButton()
        Me.Button20 = New C1.Win.Ribbon.RibbonButton()
        Me.Button21 = New C1.Win.Ribbon.RibbonButton()
        Me.Button22 = New C1.Win.Ribbon.RibbonButton()
        Me.ToggleButton02 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.Button23 = New C1.Win.Ribbon.RibbonButton()
        Me.Group05 = New C1.Win.Ribbon.RibbonGroup()
        Me.Button24 = New C1.Win.Ribbon.RibbonButton()
        Me.Button25 = New C1.Win.Ribbon.RibbonButton()
        Me.Tab02 = New C1.Win.Ribbon.RibbonTab()
        Me.Group06 = New C1.Win.Ribbon.RibbonGroup()
        Me.Button26 = New C1.Win.Ribbon.RibbonButton()
        Me.Button27 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorFile2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button28 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorEdit2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonSeparatorSupport2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonSupport2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonWeb2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorReport2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonReport2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorCalc2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonCheckBoxSeismic2 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonCheckBoxWind2 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonCheckBoxSnow2 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.Tab03 = New C1.Win.Ribbon.RibbonTab()
        Me.Group07 = New C1.Win.Ribbon.RibbonGroup()
        Me.Button29 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator05 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button33 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator03 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Separator04 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Separator06 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button36 = New C1.Win.Ribbon.RibbonButton()
        Me.Button37 = New C1.Win.Ribbon.RibbonButton()
        Me.Button38 = New C1.Win.Ribbon.RibbonButton()
        Me.Button39 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator07 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonToggleButtonToolbar2 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.TextBox01 = New C1.Win.Ribbon.RibbonTextBox()
        Me.TextBox02 = New C1.Win.Ribbon.RibbonTextBox()
        Me.RibbonSeparatorWindow2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonSeparatorUnits2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonToggleButtonCalc2 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.Tab04 = New C1.Win.Ribbon.RibbonTab()
        Me.Group08 = New C1.Win.Ribbon.RibbonGroup()
        Me.CheckBox01 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.CheckBox02 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.CheckBox03 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.CheckBox04 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.CheckBox05 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.CheckBox1 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.Separator1 = New C1.Win.Ribbon.RibbonSeparator()
        Me.CheckBox2 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.CheckBox3 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.Separator2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Separator3 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button2 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator4 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Separator5 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button4 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator6 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button5 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator7 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button6 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator8 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button7 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator9 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button8 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator10 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button9 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator11 = New C1.Win.Ribbon.RibbonSeparator()
        Me.SplitButton1 = New C1.Win.Ribbon.RibbonSplitButton()
        Me.Button102 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator12 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button112 = New C1.Win.Ribbon.RibbonButton()
        Me.Button122 = New C1.Win.Ribbon.RibbonButton()
        Me.Button132 = New C1.Win.Ribbon.RibbonButton()
        Me.Tab1 = New C1.Win.Ribbon.RibbonTab()
        Me.Group1 = New C1.Win.Ribbon.RibbonGroup()
        Me.Button142 = New C1.Win.Ribbon.RibbonButton()
        Me.Button152 = New C1.Win.Ribbon.RibbonButton()
        Me.Button162 = New C1.Win.Ribbon.RibbonButton()
        Me.Button172 = New C1.Win.Ribbon.RibbonButton()
        Me.Button182 = New C1.Win.Ribbon.RibbonButton()
        Me.Group2 = New C1.Win.Ribbon.RibbonGroup()
        Me.TextBox1 = New C1.Win.Ribbon.RibbonTextBox()
        Me.CheckBox4 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.CheckBox5 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.Separator13 = New C1.Win.Ribbon.RibbonSeparator()
        Me.NumericBox1 = New C1.Win.Ribbon.RibbonNumericBox()
        Me.NumericBox2 = New C1.Win.Ribbon.RibbonNumericBox()
        Me.Separator14 = New C1.Win.Ribbon.RibbonSeparator()
        Me.NumericBox3 = New C1.Win.Ribbon.RibbonNumericBox()
        Me.NumericBox4 = New C1.Win.Ribbon.RibbonNumericBox()
        Me.Separator15 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button192 = New C1.Win.Ribbon.RibbonButton()
        Me.Button202 = New C1.Win.Ribbon.RibbonButton()
        Me.Button212 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorView2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonSave2 = New C1.Win.Ribbon.RibbonButton()
        Me.Tab2 = New C1.Win.Ribbon.RibbonTab()
        Me.Group3 = New C1.Win.Ribbon.RibbonGroup()
        Me.Separator16 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button222 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonPrint2 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator17 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button232 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator18 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button242 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator19 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button252 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator20 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button262 = New C1.Win.Ribbon.RibbonButton()
        Me.Separator21 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button272 = New C1.Win.Ribbon.RibbonButton()
        Me.TopToolBar1 = New C1.Win.Ribbon.RibbonTopToolBar()
        Me.RibbonSeparatorDisplay2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.StatusBar1 = New C1.Win.Ribbon.C1StatusBar()
        Me.Label1 = New C1.Win.Ribbon.RibbonLabel()
        Me.TextBox2 = New C1.Win.Ribbon.RibbonTextBox()
        Me.TextBox3 = New C1.Win.Ribbon.RibbonTextBox()
        Me.Separator22 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Separator23 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonPrintPreview2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorLayout2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button282 = New C1.Win.Ribbon.RibbonButton()
        Me.Button292 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorHelp2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.PaneHelpButton2 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorLicense2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonSeparatorTools2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button302 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonSeparatorOptions2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.Button312 = New C1.Win.Ribbon.RibbonButton()
        Me.DockingTabMain2 = New C1.Win.Command.C1DockingTab()
        Me.DockingTabPageMain2 = New C1.Win.Command.C1DockingTabPage()
        Me.Picture4 = New System.Windows.Forms.PictureBox()
        Me.ThemeController2 = New C1.Win.Themes.C1ThemeController()
        Me.NewTemplateButton = New C1.Win.Ribbon.RibbonButton()
        Me.GuidedProjectButton = New C1.Win.Ribbon.RibbonButton()
        Me.UndoButton = New C1.Win.Ribbon.RibbonButton()
        Me.RedoButton = New C1.Win.Ribbon.RibbonButton()
        Me.ExportSplitButton = New C1.Win.Ribbon.RibbonSplitButton()
        Me.ExportGfasButton = New C1.Win.Ribbon.RibbonButton()
        Me.ExportSlopeButton = New C1.Win.Ribbon.RibbonButton()
        Me.PrintPreviewSplitButton = New C1.Win.Ribbon.RibbonSplitButton()
        Me.DrawingPreviewButton = New C1.Win.Ribbon.RibbonButton()
        Me.DeleteTestsButton = New C1.Win.Ribbon.RibbonButton()
        Me.GeometryButton = New C1.Win.Ribbon.RibbonButton()
        Me.SoilDatabaseButton = New C1.Win.Ribbon.RibbonButton()
        Me.InsertLayerButton = New C1.Win.Ribbon.RibbonButton()
        Me.DeleteLayerButton = New C1.Win.Ribbon.RibbonButton()
        Me.LayerThicknessButton = New C1.Win.Ribbon.RibbonButton()
        Me.AssignSoilToggleButton = New C1.Win.Ribbon.RibbonToggleButton()
        Me.CongruenceButton = New C1.Win.Ribbon.RibbonButton()
        Me.DeleteTextButton = New C1.Win.Ribbon.RibbonButton()
        Me.ZoomOutButton = New C1.Win.Ribbon.RibbonButton()
        Me.View2DButton = New C1.Win.Ribbon.RibbonButton()
        Me.IsometricButton = New C1.Win.Ribbon.RibbonButton()
        Me.View3DToggleButton = New C1.Win.Ribbon.RibbonToggleButton()
        Me.CopyButton = New C1.Win.Ribbon.RibbonButton()
        Me.PasteButton = New C1.Win.Ribbon.RibbonButton()
        Me.MeasureButton = New C1.Win.Ribbon.RibbonButton()
        Me.DrawingPrintPreviewButton = New C1.Win.Ribbon.RibbonButton()
        Me.GridToggleButton = New C1.Win.Ribbon.RibbonToggleButton()
        Me.DrawingSettingsButton = New C1.Win.Ribbon.RibbonButton()
        Me.SoilListButton = New C1.Win.Ribbon.RibbonButton()
        Me.WedgesButton = New C1.Win.Ribbon.RibbonButton()
        Me.ElasticSettlementButton = New C1.Win.Ribbon.RibbonButton()
        Me.DifferentialSettlementButton = New C1.Win.Ribbon.RibbonButton()
        Me.PostSeismicButton = New C1.Win.Ribbon.RibbonButton()
        Me.ReinforcementButton = New C1.Win.Ribbon.RibbonButton()
        Me.LayersChartButton = New C1.Win.Ribbon.RibbonButton()
        Me.ProfileChartButton = New C1.Win.Ribbon.RibbonButton()
        Me.StressChartButton = New C1.Win.Ribbon.RibbonButton()
        Me.BulbsButton = New C1.Win.Ribbon.RibbonButton()
        Me.PreferencesButton = New C1.Win.Ribbon.RibbonButton()
        Me.PersonalDataButton = New C1.Win.Ribbon.RibbonButton()
        Me.HelpSplitButton = New C1.Win.Ribbon.RibbonSplitButton()
        Me.OnlineHelpButton = New C1.Win.Ribbon.RibbonButton()
        Me.WebHelpButton = New C1.Win.Ribbon.RibbonButton()
        Me.LicenseSplitButton = New C1.Win.Ribbon.RibbonSplitButton()
        Me.LicenseEntry1101Button = New C1.Win.Ribbon.RibbonButton()
        Me.LicenseEntry908Button = New C1.Win.Ribbon.RibbonButton()
        Me.LicenseEntry1042Button = New C1.Win.Ribbon.RibbonButton()
        Me.WebsiteButton = New C1.Win.Ribbon.RibbonButton()
        Me.TicketButton = New C1.Win.Ribbon.RibbonButton()
        Me.UpdatesButton = New C1.Win.Ribbon.RibbonButton()
        Me.CompanionButton = New C1.Win.Ribbon.RibbonButton()
        CType(Me.MainRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockingTabMain2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockingTabMain2.SuspendLayout()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThemeController2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainRibbon
        '
        Me.MainRibbon.ApplicationMenuHolder = Me.AppMenu
        Me.MainRibbon.BottomToolBarHolder = Me.BottomToolBar
        Me.MainRibbon.ChildCaptionInSquareBrackets = True
        Me.MainRibbon.ConfigToolBarHolder = Me.ConfigToolBar
        Me.MainRibbon.Location = New System.Drawing.Point(0, 0)
        Me.MainRibbon.Name = "MainRibbon"
        Me.MainRibbon.QatHolder = Me.QuickAccessToolBar
        Me.MainRibbon.Size = New System.Drawing.Size(1363, 161)
        Me.MainRibbon.Tabs.Add(Me.Tab01)
        Me.MainRibbon.Tabs.Add(Me.Tab02)
        Me.MainRibbon.Tabs.Add(Me.Tab03)
        Me.MainRibbon.Tabs.Add(Me.Tab04)
        Me.MainRibbon.Tabs.Add(Me.Tab1)
        Me.MainRibbon.Tabs.Add(Me.Tab2)
        Me.ThemeController2.SetTheme(Me.MainRibbon, "VS2010")
        Me.MainRibbon.TopToolBarHolder = Me.TopToolBar1
        '
        'AppMenu
        '
        Me.AppMenu.DropDownWidth = 380
        Me.AppMenu.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("AppMenu.Icon"), System.Drawing.Image)))
        Me.AppMenu.LeftPaneItems.Add(Me.Button01)
        Me.AppMenu.LeftPaneItems.Add(Me.Button02)
        Me.AppMenu.LeftPaneItems.Add(Me.Button03)
        Me.AppMenu.LeftPaneItems.Add(Me.Button04)
        Me.AppMenu.LeftPaneItems.Add(Me.Button05)
        Me.AppMenu.LeftPaneItems.Add(Me.Button06)
        Me.AppMenu.LeftPaneItems.Add(Me.Button07)
        Me.AppMenu.LeftPaneItems.Add(Me.Button08)
        Me.AppMenu.LeftPaneItems.Add(Me.Button09)
        Me.AppMenu.Name = "AppMenu"
        Me.AppMenu.Tag = "File"
        Me.AppMenu.Text = "File"
        '
        'Button01
        '
        Me.Button01.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button01.Icon"), System.Drawing.Image)))
        Me.Button01.Name = "Button01"
        Me.Button01.Tag = "233" ' Nuovo
        Me.Button01.Text = "Nuovo"
        '
        'Button02
        '
        Me.Button02.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button02.Icon"), System.Drawing.Image)))
        Me.Button02.Name = "Button02"
        Me.Button02.Tag = "156" ' Apri
        Me.Button02.Text = "Apri"
        '
        'Button03
        '
        Me.Button03.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button03.Icon"), System.Drawing.Image)))
        Me.Button03.Name = "Button03"
        Me.Button03.Tag = "746" ' Importa
        Me.Button03.Text = "Importa"
        '
        'Button04
        '
        Me.Button04.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button04.Icon"), System.Drawing.Image)))
        Me.Button04.Name = "Button04"
        Me.Button04.Tag = "234" ' Salva
        Me.Button04.Text = "Salva"
        '
        'Button05
        '
        Me.Button05.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button05.Icon"), System.Drawing.Image)))
        Me.Button05.Name = "Button05"
        Me.Button05.Tag = "157" ' SalvaConNome
        Me.Button05.Text = "Salva con nome"
        '
        'Button06
        '
        Me.Button06.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button06.Icon"), System.Drawing.Image)))
        Me.Button06.Name = "Button06"
        Me.Button06.Tag = "301" ' CAD
        Me.Button06.Text = "CAD"
        '
        'Button07
        '
        Me.Button07.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button07.Icon"), System.Drawing.Image)))
        Me.Button07.Name = "Button07"
        Me.Button07.Tag = "GIS"
        Me.Button07.Text = "GIS"
        '
        'Button08
        '
        Me.Button08.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button08.Icon"), System.Drawing.Image)))
        Me.Button08.Name = "Button08"
        Me.Button08.Tag = "Close"
        Me.Button08.Text = "Close"
        '
        'Button09
        '
        Me.Button09.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button09.Icon"), System.Drawing.Image)))
        Me.Button09.Name = "Button09"
        Me.Button09.Tag = "159" ' Esci
        Me.Button09.Text = "Esci"
        '
        'BottomToolBar
        '
        Me.BottomToolBar.Name = "BottomToolBar"
        '
        'ConfigToolBar
        '
        Me.ConfigToolBar.Name = "ConfigToolBar"
        '
        'QuickAccessToolBar
        '
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button10)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.RibbonButtonClose)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.ToggleButton03)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button30)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button31)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button32)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button34)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button35)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.StratigraphyButton)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button1)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button3)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.RibbonButtonCascade2)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.RibbonButtonTile2)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.Button322)
        Me.QuickAccessToolBar.ItemLinks.Add(Me.RibbonButtonOpen2)
        Me.QuickAccessToolBar.Name = "QuickAccessToolBar"
        '
        'Button10
        '
        Me.Button10.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button10.Icon"), System.Drawing.Image)))
        Me.Button10.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("Button10.Icon1"), System.Drawing.Image)))
        Me.Button10.Name = "Button10"
        Me.Button10.Tag = "156" ' Apri
        Me.Button10.Text = "Apri"
        '
        'RibbonButtonClose
        '
        Me.RibbonButtonClose.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonClose.Icon"), System.Drawing.Image)))
        Me.RibbonButtonClose.Name = "RibbonButtonClose"
        Me.RibbonButtonClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.RibbonButtonClose.Tag = "746" ' Importa
        Me.RibbonButtonClose.Text = "Importa"
        '
        'ToggleButton03
        '
        Me.ToggleButton03.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleButton03.Icon"), System.Drawing.Image)))
        Me.ToggleButton03.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleButton03.Icon1"), System.Drawing.Image)))
        Me.ToggleButton03.Name = "ToggleButton03"
        Me.ToggleButton03.Tag = "1135" ' CartaInteressi
        Me.ToggleButton03.Text = "Rileva posizione"
        '
        'Button30
        '
        Me.Button30.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button30.Icon"), System.Drawing.Image)))
        Me.Button30.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("Button30.Icon1"), System.Drawing.Image)))
        Me.Button30.Name = "Button30"
        Me.Button30.Tag = "300" ' ReportBC
        Me.Button30.Text = "Report"
        '
        'Button31
        '
        Me.Button31.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button31.Icon"), System.Drawing.Image)))
        Me.Button31.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("Button31.Icon1"), System.Drawing.Image)))
        Me.Button31.Name = "Button31"
        Me.Button31.Tag = "295" ' Rendiconto
        Me.Button31.Text = "Rendiconto"
        '
        'Button32
        '
        Me.Button32.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button32.Icon"), System.Drawing.Image)))
        Me.Button32.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("Button32.Icon1"), System.Drawing.Image)))
        Me.Button32.Name = "Button32"
        Me.Button32.Tag = "279" ' Stratigrafia
        Me.Button32.Text = "Stratigrafia"
        '
        'Button34
        '
        Me.Button34.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button34.Icon"), System.Drawing.Image)))
        Me.Button34.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("Button34.Icon1"), System.Drawing.Image)))
        Me.Button34.Name = "Button34"
        Me.Button34.Tag = "1072" ' Sismica
        Me.Button34.Text = "Sismica (Litosfera)"
        '
        'Button35
        '
        Me.Button35.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button35.Icon"), System.Drawing.Image)))
        Me.Button35.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("Button35.Icon1"), System.Drawing.Image)))
        Me.Button35.Name = "Button35"
        Me.Button35.Tag = "268" ' CaricoVerticale
        Me.Button35.Text = "Carico verticale"
        '
        'StratigraphyButton
        '
        Me.StratigraphyButton.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("StratigraphyButton.Icon"), System.Drawing.Image)))
        Me.StratigraphyButton.Name = "StratigraphyButton"
        Me.StratigraphyButton.Tag = "279" ' Drenaggio
        Me.StratigraphyButton.Text = "Drenaggio"
        '
        'Button1
        '
        Me.Button1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button1.Icon"), System.Drawing.Image)))
        Me.Button1.Name = "Button1"
        Me.Button1.Tag = "962" ' Consolidamento
        Me.Button1.Text = "Consolidamento"
        '
        'Button3
        '
        Me.Button3.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button3.Icon"), System.Drawing.Image)))
        Me.Button3.Name = "Button3"
        Me.Button3.Tag = "453" ' VerificaEffCarico
        Me.Button3.Text = "Verifiche carico"
        '
        'RibbonButtonCascade2
        '
        Me.RibbonButtonCascade2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonCascade2.Icon"), System.Drawing.Image)))
        Me.RibbonButtonCascade2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonCascade2.Icon1"), System.Drawing.Image)))
        Me.RibbonButtonCascade2.Name = "RibbonButtonCascade2"
        Me.RibbonButtonCascade2.Tag = "799" ' Liquefazione
        Me.RibbonButtonCascade2.Text = "Liquefazione"
        '
        'RibbonButtonTile2
        '
        Me.RibbonButtonTile2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonTile2.Icon"), System.Drawing.Image)))
        Me.RibbonButtonTile2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonTile2.Icon1"), System.Drawing.Image)))
        Me.RibbonButtonTile2.Name = "RibbonButtonTile2"
        Me.RibbonButtonTile2.Tag = "1156" ' Microzonazione
        Me.RibbonButtonTile2.Text = "Micropali"
        '
        'Button322
        '
        Me.Button322.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button322.Icon"), System.Drawing.Image)))
        Me.Button322.Name = "Button322"
        Me.Button322.Tag = "nuvola"
        Me.Button322.Text = "Nuvola"
        '
        'RibbonButtonOpen2
        '
        Me.RibbonButtonOpen2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonOpen2.Icon"), System.Drawing.Image)))
        Me.RibbonButtonOpen2.Name = "RibbonButtonOpen2"
        Me.RibbonButtonOpen2.Tag = "Colonneideali"
        Me.RibbonButtonOpen2.Text = "Colonne (Terreni coesivi)"
        '
        'Tab01
        '
        Me.Tab01.Groups.Add(Me.Group01)
        Me.Tab01.Groups.Add(Me.Group02)
        Me.Tab01.Groups.Add(Me.Group03)
        Me.Tab01.Groups.Add(Me.Group04)
        Me.Tab01.Groups.Add(Me.Group05)
        Me.Tab01.Name = "Tab01"
        Me.Tab01.Tag = "Home"
        Me.Tab01.Text = "Home"
        '
        'Group01
        '
        Me.Group01.Items.Add(Me.SplitButton01)
        Me.Group01.Items.Add(Me.Button10)
        Me.Group01.Items.Add(Me.Button11)
        Me.Group01.Items.Add(Me.RibbonSplitButtonExport2)
        Me.Group01.Items.Add(Me.UndoButton)
        Me.Group01.Items.Add(Me.RedoButton)
        Me.Group01.Items.Add(Me.ExportSplitButton)
        Me.Group01.Items.Add(Me.PrintPreviewSplitButton)
        Me.Group01.Name = "Group01"
        Me.Group01.Text = "Portali"
        '
        'SplitButton01
        '
        Me.SplitButton01.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("SplitButton01.Icon"), System.Drawing.Image)))
        Me.SplitButton01.Items.Add(Me.RibbonButtonFooter2)
        Me.SplitButton01.Items.Add(Me.NewTemplateButton)
        Me.SplitButton01.Items.Add(Me.GuidedProjectButton)
        Me.SplitButton01.Name = "SplitButton01"
        Me.SplitButton01.Tag = "233" ' Nuovo
        Me.SplitButton01.Text = "Nuovo"
        '
        'RibbonButtonFooter2
        '
        Me.RibbonButtonFooter2.Name = "RibbonButtonFooter2"
        Me.RibbonButtonFooter2.Tag = "Start"
        Me.RibbonButtonFooter2.Text = "Home"
        '
        'Button11
        '
        Me.Button11.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button11.Icon"), System.Drawing.Image)))
        Me.Button11.Name = "Button11"
        Me.Button11.Tag = "746" ' Close
        Me.Button11.Text = "Importa"
        '
        'RibbonSplitButtonExport2
        '
        Me.RibbonSplitButtonExport2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonSplitButtonExport2.Icon"), System.Drawing.Image)))
        Me.RibbonSplitButtonExport2.Items.Add(Me.RibbonButtonClose)
        Me.RibbonSplitButtonExport2.Items.Add(Me.RibbonButtonHelpAbout2)
        Me.RibbonSplitButtonExport2.Items.Add(Me.DeleteTestsButton)
        Me.RibbonSplitButtonExport2.Name = "RibbonSplitButtonExport2"
        Me.RibbonSplitButtonExport2.Tag = "746" ' Importa
        Me.RibbonSplitButtonExport2.Text = "Importa"
        '
        'RibbonButtonHelpAbout2
        '
        Me.RibbonButtonHelpAbout2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonHelpAbout2.Icon"), System.Drawing.Image)))
        Me.RibbonButtonHelpAbout2.Name = "RibbonButtonHelpAbout2"
        Me.RibbonButtonHelpAbout2.Tag = "301" ' Salva
        Me.RibbonButtonHelpAbout2.Text = "CAD"
        '
        'Group02
        '
        Me.Group02.Items.Add(Me.SplitButton02)
        Me.Group02.Name = "Group02"
        Me.Group02.Tag = "grProjects"
        Me.Group02.Text = "Progetto"
        '
        'SplitButton02
        '
        Me.SplitButton02.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("SplitButton02.Icon"), System.Drawing.Image)))
        Me.SplitButton02.Items.Add(Me.Button12)
        Me.SplitButton02.Items.Add(Me.Separator01)
        Me.SplitButton02.Items.Add(Me.Button13)
        Me.SplitButton02.Items.Add(Me.Button14)
        Me.SplitButton02.Name = "SplitButton02"
        Me.SplitButton02.Tag = "1020" ' Projects
        Me.SplitButton02.Text = "Progetto"
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        Me.Button12.Tag = "1020" ' ProjectsHome
        Me.Button12.Text = "Apri progetto"
        '
        'Separator01
        '
        Me.Separator01.Name = "Separator01"
        '
        'Button13
        '
        Me.Button13.Name = "Button13"
        Me.Button13.Tag = "ProjectsListReload"
        Me.Button13.Text = "Aggiorna lista"
        '
        'Button14
        '
        Me.Button14.Name = "Button14"
        Me.Button14.Tag = "ProjectsListRename"
        Me.Button14.Text = "Rinomina"
        '
        'Group03
        '
        Me.Group03.Items.Add(Me.Button16)
        Me.Group03.Items.Add(Me.RibbonSeparatorFooter2)
        Me.Group03.Items.Add(Me.Button15)
        Me.Group03.Items.Add(Me.RibbonSeparatorExit2)
        Me.Group03.Items.Add(Me.RibbonButtonLicense2)
        Me.Group03.Items.Add(Me.Button17)
        Me.Group03.Items.Add(Me.Separator02)
        Me.Group03.Items.Add(Me.GeometryButton)
        Me.Group03.Items.Add(Me.RibbonToggleButtonStatusBar2)
        Me.Group03.Items.Add(Me.RibbonToggleButtonGrid2)
        Me.Group03.Items.Add(Me.ToggleButton01)
        Me.Group03.Items.Add(Me.RibbonToggleButtonRuler2)
        Me.Group03.Items.Add(Me.RibbonSeparatorFormat2)
        Me.Group03.Items.Add(Me.RibbonToggleButtonLayers2)
        Me.Group03.Name = "Group03"
        Me.Group03.Tag = "sismic"
        Me.Group03.Text = "Dati sito"
        '
        'Button16
        '
        Me.Button16.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button16.Icon"), System.Drawing.Image)))
        Me.Button16.Name = "Button16"
        Me.Button16.Tag = "264" ' Sismic
        Me.Button16.Text = "Spettri"
        '
        'RibbonSeparatorFooter2
        '
        Me.RibbonSeparatorFooter2.Name = "RibbonSeparatorFooter2"
        '
        'Button15
        '
        Me.Button15.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button15.Icon"), System.Drawing.Image)))
        Me.Button15.Name = "Button15"
        Me.Button15.Tag = "1135" ' BaseCartografica
        Me.Button15.Text = "Base cartografica"
        '
        'RibbonSeparatorExit2
        '
        Me.RibbonSeparatorExit2.Name = "RibbonSeparatorExit2"
        '
        'RibbonButtonLicense2
        '
        Me.RibbonButtonLicense2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonLicense2.Icon"), System.Drawing.Image)))
        Me.RibbonButtonLicense2.Name = "RibbonButtonLicense2"
        Me.RibbonButtonLicense2.Tag = "313" ' StringTable.erp(36549)
        Me.RibbonButtonLicense2.Text = StringTable.erp(36767)
        '
        'Button17
        '
        Me.Button17.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button17.Icon"), System.Drawing.Image)))
        Me.Button17.Name = "Button17"
        Me.Button17.Tag = "1072" ' seismologia
        Me.Button17.Text = "Sismologia"
        '
        'Separator02
        '
        Me.Separator02.Name = "Separator02"
        '
        'RibbonToggleButtonStatusBar2
        '
        Me.RibbonToggleButtonStatusBar2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonStatusBar2.Icon"), System.Drawing.Image)))
        Me.RibbonToggleButtonStatusBar2.Name = "RibbonToggleButtonStatusBar2"
        Me.RibbonToggleButtonStatusBar2.Tag = "574" ' Albo
        Me.RibbonToggleButtonStatusBar2.Text = "Albo pretorio"
        '
        'RibbonToggleButtonGrid2
        '
        Me.RibbonToggleButtonGrid2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonGrid2.Icon"), System.Drawing.Image)))
        Me.RibbonToggleButtonGrid2.Name = "RibbonToggleButtonGrid2"
        Me.RibbonToggleButtonGrid2.Tag = "575" ' Inventario
        Me.RibbonToggleButtonGrid2.Text = "Inventario"
        '
        'ToggleButton01
        '
        Me.ToggleButton01.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleButton01.Icon"), System.Drawing.Image)))
        Me.ToggleButton01.Name = "ToggleButton01"
        Me.ToggleButton01.Tag = "576" ' Stratigrafie
        Me.ToggleButton01.Text = "Stratigrafie"
        '
        'RibbonToggleButtonRuler2
        '
        Me.RibbonToggleButtonRuler2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonRuler2.Icon"), System.Drawing.Image)))
        Me.RibbonToggleButtonRuler2.Name = "RibbonToggleButtonRuler2"
        Me.RibbonToggleButtonRuler2.Tag = "689" ' LibreriaS
        Me.RibbonToggleButtonRuler2.Text = "Libreria sismo"
        '
        'RibbonSeparatorFormat2
        '
        Me.RibbonSeparatorFormat2.Name = "RibbonSeparatorFormat2"
        '
        'RibbonToggleButtonLayers2
        '
        Me.RibbonToggleButtonLayers2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonLayers2.Icon"), System.Drawing.Image)))
        Me.RibbonToggleButtonLayers2.Name = "RibbonToggleButtonLayers2"
        Me.RibbonToggleButtonLayers2.Tag = "1156" ' Satellite
        Me.RibbonToggleButtonLayers2.Text = "Vista satelitare"
        '
        'Group04
        '
        Me.Group04.Items.Add(Me.StratigraphyButton)
        Me.Group04.Items.Add(Me.SoilDatabaseButton)
        Me.Group04.Items.Add(Me.InsertLayerButton)
        Me.Group04.Items.Add(Me.DeleteLayerButton)
        Me.Group04.Items.Add(Me.LayerThicknessButton)
        Me.Group04.Items.Add(Me.AssignSoilToggleButton)
        Me.Group04.Items.Add(Me.CongruenceButton)
        Me.Group04.Items.Add(Me.Button18)
        Me.Group04.Items.Add(Me.DeleteTextButton)
        Me.Group04.Items.Add(Me.SplitButton03)
        Me.Group04.Items.Add(Me.Button21)
        Me.Group04.Items.Add(Me.Button22)
        Me.Group04.Items.Add(Me.ToggleButton02)
        Me.Group04.Items.Add(Me.Button23)
        Me.Group04.Name = "Group04"
        Me.Group04.Tag = "Drenaggio"
        Me.Group04.Text = "CAD"
        '
        'Button18
        '
        Me.Button18.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button18.Icon"), System.Drawing.Image)))
        Me.Button18.Name = "Button18"
        Me.Button18.Tag = "275" ' EditText2
        Me.Button18.Text = "Testo"
        '
        'SplitButton03
        '
        Me.SplitButton03.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("SplitButton03.Icon"), System.Drawing.Image)))
        Me.SplitButton03.Items.Add(Me.Button19)
        Me.SplitButton03.Items.Add(Me.Button20)
        Me.SplitButton03.Name = "SplitButton03"
        Me.SplitButton03.Tag = "InsertArrow"
        Me.SplitButton03.Text = "Simboli"
        '
        'Button19
        '
        Me.Button19.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("Button19.Icon"), System.Drawing.Image)))
        Me.Button19.Name = "Button19"
        Me.Button19.Tag = "InsertArrow"
        Me.Button19.Text = "Freccia"
        '
        'Button20
        '
        Me.Button20.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("Button20.Icon"), System.Drawing.Image)))
        Me.Button20.Name = "Button20"
        Me.Button20.Tag = "LibBlGE"
        Me.Button20.Text = "Libreria blocchi"
        '
        'Button21
        '
        Me.Button21.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button21.Icon"), System.Drawing.Image)))
        Me.Button21.Name = "Button21"
        Me.Button21.Tag = "InsertBlankSymbol"
        Me.Button21.Text = "Simbolo vedo"
        '
        'Button22
        '
        Me.Button22.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button22.Icon"), System.Drawing.Image)))
        Me.Button22.Name = "Button22"
        Me.Button22.Tag = "314" ' GEModuleLibBlGE
        Me.Button22.Text = "Istruzioni"
        '
        'ToggleButton02
        '
        Me.ToggleButton02.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("ToggleButton02.Icon"), System.Drawing.Image)))
        Me.ToggleButton02.Name = "ToggleButton02"
        Me.ToggleButton02.Tag = "1135" ' CartaInteressi
        Me.ToggleButton02.Text = "Rileva posizione"
        '
        'Button23
        '
        Me.Button23.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button23.Icon"), System.Drawing.Image)))
        Me.Button23.Name = "Button23"
        Me.Button23.Tag = "ChoseCAD"
        Me.Button23.Text = "Scegli CAD"
        '
        'Group05
        '
        Me.Group05.Items.Add(Me.Button24)
        Me.Group05.Items.Add(Me.Button25)
        Me.Group05.Name = "Group05"
        Me.Group05.Tag = StringTable.erp(44056)
        Me.Group05.Text = StringTable.erp(44036)
        '
        'Button24
        '
        Me.Button24.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button24.Icon"), System.Drawing.Image)))
        Me.Button24.Name = "Button24"
        Me.Button24.Tag = StringTable.erp(44056)
        Me.Button24.Text = StringTable.erp(44036)
        '
        'Button25
        '
        Me.Button25.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button25.Icon"), System.Drawing.Image)))
        Me.Button25.Name = "Button25"
        Me.Button25.Tag = StringTable.erp(43095)
        Me.Button25.Text = StringTable.erp(43099)
        '
        'Tab02
        '
        Me.Tab02.Groups.Add(Me.Group06)
        Me.Tab02.Name = "Tab02"
        Me.Tab02.Tag = "gCadA"
        Me.Tab02.Text = "Cad"
        '
        'Group06
        '
        Me.Group06.Items.Add(Me.Button26)
        Me.Group06.Items.Add(Me.Button27)
        Me.Group06.Items.Add(Me.ZoomOutButton)
        Me.Group06.Items.Add(Me.View2DButton)
        Me.Group06.Items.Add(Me.IsometricButton)
        Me.Group06.Items.Add(Me.View3DToggleButton)
        Me.Group06.Items.Add(Me.RibbonSeparatorFile2)
        Me.Group06.Items.Add(Me.Button28)
        Me.Group06.Items.Add(Me.CopyButton)
        Me.Group06.Items.Add(Me.PasteButton)
        Me.Group06.Items.Add(Me.RibbonSeparatorEdit2)
        Me.Group06.Items.Add(Me.Button322)
        Me.Group06.Items.Add(Me.RibbonButtonOpen2)
        Me.Group06.Items.Add(Me.RibbonSeparatorSupport2)
        Me.Group06.Items.Add(Me.RibbonButtonSupport2)
        Me.Group06.Items.Add(Me.MeasureButton)
        Me.Group06.Items.Add(Me.RibbonButtonWeb2)
        Me.Group06.Items.Add(Me.RibbonSeparatorReport2)
        Me.Group06.Items.Add(Me.RibbonButtonReport2)
        Me.Group06.Items.Add(Me.RibbonSeparatorCalc2)
        Me.Group06.Items.Add(Me.RibbonCheckBoxSeismic2)
        Me.Group06.Items.Add(Me.RibbonCheckBoxWind2)
        Me.Group06.Items.Add(Me.RibbonCheckBoxSnow2)
        Me.Group06.Items.Add(Me.DrawingPrintPreviewButton)
        Me.Group06.Name = "Group06"
        Me.Group06.Tag = "gCadA"
        Me.Group06.Text = StringTable.erp(54375)
        '
        'Button26
        '
        Me.Button26.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button26.Icon"), System.Drawing.Image)))
        Me.Button26.Name = "Button26"
        Me.Button26.Tag = "gCad;ActionEsc|ActionReferimentoIn"
        Me.Button26.Text = "Centra cursore"
        '
        'Button27
        '
        Me.Button27.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button27.Icon"), System.Drawing.Image)))
        Me.Button27.Name = "Button27"
        Me.Button27.Tag = "1125" ' gCad;ZoomIN
        Me.Button27.Text = "Zoom in"
        '
        'RibbonSeparatorFile2
        '
        Me.RibbonSeparatorFile2.Name = "RibbonSeparatorFile2"
        '
        'Button28
        '
        Me.Button28.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button28.Icon"), System.Drawing.Image)))
        Me.Button28.Name = "Button28"
        Me.Button28.Tag = "241" ' gCad;del
        Me.Button28.Text = "Cancella"
        '
        'RibbonSeparatorEdit2
        '
        Me.RibbonSeparatorEdit2.Name = "RibbonSeparatorEdit2"
        '
        'RibbonSeparatorSupport2
        '
        Me.RibbonSeparatorSupport2.Name = "RibbonSeparatorSupport2"
        '
        'RibbonButtonSupport2
        '
        Me.RibbonButtonSupport2.Name = "RibbonButtonSupport2"
        Me.RibbonButtonSupport2.Tag = "959" ' gCad;Pyth
        Me.RibbonButtonSupport2.Text = "Misura"
        '
        'RibbonButtonWeb2
        '
        Me.RibbonButtonWeb2.Name = "RibbonButtonWeb2"
        Me.RibbonButtonWeb2.Tag = "VerticalZero"
        Me.RibbonButtonWeb2.Text = "Imposta livello 0"
        '
        'RibbonSeparatorReport2
        '
        Me.RibbonSeparatorReport2.Name = "RibbonSeparatorReport2"
        '
        'RibbonButtonReport2
        '
        Me.RibbonButtonReport2.Name = "RibbonButtonReport2"
        Me.RibbonButtonReport2.Tag = "LockSel"
        Me.RibbonButtonReport2.Text = "Blocca"
        '
        'RibbonSeparatorCalc2
        '
        Me.RibbonSeparatorCalc2.Name = "RibbonSeparatorCalc2"
        '
        'RibbonCheckBoxSeismic2
        '
        Me.RibbonCheckBoxSeismic2.Name = "RibbonCheckBoxSeismic2"
        Me.RibbonCheckBoxSeismic2.Tag = "592" ' gCad;ActionMirror
        Me.RibbonCheckBoxSeismic2.Text = "Simmetria"
        '
        'RibbonCheckBoxWind2
        '
        Me.RibbonCheckBoxWind2.Checked = True
        Me.RibbonCheckBoxWind2.Name = "RibbonCheckBoxWind2"
        Me.RibbonCheckBoxWind2.Tag = "591" ' Annota
        Me.RibbonCheckBoxWind2.Text = "Annota"
        '
        'RibbonCheckBoxSnow2
        '
        Me.RibbonCheckBoxSnow2.Name = "RibbonCheckBoxSnow2"
        Me.RibbonCheckBoxSnow2.Tag = "710" ' gCad;RevCloud
        Me.RibbonCheckBoxSnow2.Text = "Nuvola"
        '
        'Tab03
        '
        Me.Tab03.Groups.Add(Me.Group07)
        Me.Tab03.Name = "Tab03"
        Me.Tab03.Tag = "gCadB"
        Me.Tab03.Text = "CAD Help"
        '
        'Group07
        '
        Me.Group07.Items.Add(Me.Button29)
        Me.Group07.Items.Add(Me.Separator05)
        Me.Group07.Items.Add(Me.ToggleButton03)
        Me.Group07.Items.Add(Me.Button30)
        Me.Group07.Items.Add(Me.Button31)
        Me.Group07.Items.Add(Me.Button32)
        Me.Group07.Items.Add(Me.Button33)
        Me.Group07.Items.Add(Me.Separator03)
        Me.Group07.Items.Add(Me.Button34)
        Me.Group07.Items.Add(Me.Separator04)
        Me.Group07.Items.Add(Me.Button35)
        Me.Group07.Items.Add(Me.Separator06)
        Me.Group07.Items.Add(Me.Button36)
        Me.Group07.Items.Add(Me.Button37)
        Me.Group07.Items.Add(Me.Button38)
        Me.Group07.Items.Add(Me.Button39)
        Me.Group07.Items.Add(Me.DrawingSettingsButton)
        Me.Group07.Items.Add(Me.SoilListButton)
        Me.Group07.Items.Add(Me.WedgesButton)
        Me.Group07.Items.Add(Me.Separator07)
        Me.Group07.Items.Add(Me.RibbonToggleButtonToolbar2)
        Me.Group07.Items.Add(Me.GridToggleButton)
        Me.Group07.Items.Add(Me.TextBox01)
        Me.Group07.Items.Add(Me.TextBox02)
        Me.Group07.Items.Add(Me.RibbonSeparatorWindow2)
        Me.Group07.Items.Add(Me.RibbonButtonCascade2)
        Me.Group07.Items.Add(Me.RibbonButtonTile2)
        Me.Group07.Items.Add(Me.RibbonSeparatorUnits2)
        Me.Group07.Items.Add(Me.RibbonToggleButtonCalc2)
        Me.Group07.Name = "Group07"
        Me.Group07.Tag = "gCadB"
        Me.Group07.Text = StringTable.erp(63304)
        '
        'Button29
        '
        Me.Button29.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button29.Icon"), System.Drawing.Image)))
        Me.Button29.Name = "Button29"
        Me.Button29.Tag = StringTable.erp(65124)
        Me.Button29.Text = StringTable.erp(65036)
        '
        'Separator05
        '
        Me.Separator05.Name = "Separator05"
        '
        'Button33
        '
        Me.Button33.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button33.Icon"), System.Drawing.Image)))
        Me.Button33.Name = "Button33"
        Me.Button33.Tag = StringTable.erp(58996)
        Me.Button33.Text = StringTable.erp(58986)
        '
        'Separator03
        '
        Me.Separator03.Name = "Separator03"
        '
        'Separator04
        '
        Me.Separator04.Name = "Separator04"
        '
        'Separator06
        '
        Me.Separator06.Name = "Separator06"
        '
        'Button36
        '
        Me.Button36.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button36.Icon"), System.Drawing.Image)))
        Me.Button36.Name = "Button36"
        Me.Button36.Tag = "701"
        Me.Button36.Text = "Font Risultati"
        '
        'Button37
        '
        Me.Button37.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button37.Icon"), System.Drawing.Image)))
        Me.Button37.Name = "Button37"
        Me.Button37.Tag = "701"
        Me.Button37.Text = "Colore risultati"
        '
        'Button38
        '
        Me.Button38.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button38.Icon"), System.Drawing.Image)))
        Me.Button38.Name = "Button38"
        Me.Button38.Tag = "243"
        Me.Button38.Text = "Font Report"
        '
        'Button39
        '
        Me.Button39.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button39.Icon"), System.Drawing.Image)))
        Me.Button39.Name = "Button39"
        Me.Button39.Tag = "243" ' btOptionsfont
        Me.Button39.Text = "Colore Report"
        '
        'Separator07
        '
        Me.Separator07.Name = "Separator07"
        '
        'RibbonToggleButtonToolbar2
        '
        Me.RibbonToggleButtonToolbar2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonToolbar2.Icon"), System.Drawing.Image)))
        Me.RibbonToggleButtonToolbar2.Name = "RibbonToggleButtonToolbar2"
        Me.RibbonToggleButtonToolbar2.Tag = "97" ' StringTable.erp(78627)
        Me.RibbonToggleButtonToolbar2.Text = StringTable.erp(78639)
        '
        'TextBox01
        '
        Me.TextBox01.Label = "Giroscopio"
        Me.TextBox01.Name = "TextBox01"
        Me.TextBox01.Tag = "1044" ' StringTable.erp(78722)
        Me.TextBox01.TextAreaWidth = 50
        '
        'TextBox02
        '
        Me.TextBox02.Label = "Margine"
        Me.TextBox02.Name = "TextBox02"
        Me.TextBox02.Tag = "1045" ' StringTable.erp(77926)
        Me.TextBox02.TextAreaWidth = 50
        '
        'RibbonSeparatorWindow2
        '
        Me.RibbonSeparatorWindow2.Name = "RibbonSeparatorWindow2"
        '
        'RibbonSeparatorUnits2
        '
        Me.RibbonSeparatorUnits2.Name = "RibbonSeparatorUnits2"
        '
        'RibbonToggleButtonCalc2
        '
        Me.RibbonToggleButtonCalc2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonCalc2.Icon"), System.Drawing.Image)))
        Me.RibbonToggleButtonCalc2.Name = "RibbonToggleButtonCalc2"
        Me.RibbonToggleButtonCalc2.Tag = "btMoveTextPreview"
        Me.RibbonToggleButtonCalc2.Text = "Blocca testo"
        '
        'Tab04
        '
        Me.Tab04.Groups.Add(Me.Group08)
        Me.Tab04.Name = "Tab04"
        Me.Tab04.Tag = "OutputDefault"
        Me.Tab04.Text = "Output default"
        '
        'Group08
        '
        Me.Group08.Items.Add(Me.CheckBox01)
        Me.Group08.Items.Add(Me.CheckBox02)
        Me.Group08.Items.Add(Me.CheckBox03)
        Me.Group08.Items.Add(Me.CheckBox04)
        Me.Group08.Items.Add(Me.CheckBox05)
        Me.Group08.Items.Add(Me.CheckBox1)
        Me.Group08.Items.Add(Me.Separator1)
        Me.Group08.Items.Add(Me.CheckBox2)
        Me.Group08.Items.Add(Me.CheckBox3)
        Me.Group08.Items.Add(Me.Separator2)
        Me.Group08.Items.Add(Me.Button1)
        Me.Group08.Items.Add(Me.ElasticSettlementButton)
        Me.Group08.Items.Add(Me.DifferentialSettlementButton)
        Me.Group08.Items.Add(Me.PostSeismicButton)
        Me.Group08.Items.Add(Me.ReinforcementButton)
        Me.Group08.Items.Add(Me.Separator3)
        Me.Group08.Items.Add(Me.Button2)
        Me.Group08.Items.Add(Me.Separator4)
        Me.Group08.Items.Add(Me.Button3)
        Me.Group08.Items.Add(Me.Separator5)
        Me.Group08.Items.Add(Me.Button4)
        Me.Group08.Items.Add(Me.Separator6)
        Me.Group08.Items.Add(Me.Button5)
        Me.Group08.Items.Add(Me.Separator7)
        Me.Group08.Items.Add(Me.Button6)
        Me.Group08.Items.Add(Me.Separator8)
        Me.Group08.Items.Add(Me.Button7)
        Me.Group08.Items.Add(Me.Separator9)
        Me.Group08.Items.Add(Me.Button8)
        Me.Group08.Items.Add(Me.Separator10)
        Me.Group08.Items.Add(Me.Button9)
        Me.Group08.Items.Add(Me.Separator11)
        Me.Group08.Items.Add(Me.SplitButton1)
        Me.Group08.Name = "Group08"
        Me.Group08.Tag = "OutputDefault"
        Me.Group08.Text = StringTable.erp(80446)
        '
        'CheckBox01
        '
        Me.CheckBox01.Name = "CheckBox01"
        Me.CheckBox01.Tag = "269" ' DropDownButton24
        Me.CheckBox01.Text = "Output"
        '
        'CheckBox02
        '
        Me.CheckBox02.Name = "CheckBox02"
        Me.CheckBox02.Tag = "270" ' gCad;Logic
        Me.CheckBox02.Text = "Values"
        '
        'CheckBox03
        '
        Me.CheckBox03.Name = "CheckBox03"
        Me.CheckBox03.Tag = "271" ' showvar
        Me.CheckBox03.Text = "Var Watch"
        '
        'CheckBox04
        '
        Me.CheckBox04.Name = "CheckBox04"
        Me.CheckBox04.Tag = "272" ' StringTable.erp(80086)
        Me.CheckBox04.Text = "Cmd Histo"
        '
        'CheckBox05
        '
        Me.CheckBox05.Name = "CheckBox05"
        Me.CheckBox05.Tag = "846" ' gCad;ActionLayer
        Me.CheckBox05.Text = "Layers"
        '
        'CheckBox1
        '
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Tag = "1105" ' gCad;ActionLinetype
        Me.CheckBox1.Text = "Linetype"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Tag = "273" ' StringTable.erp(75278)
        Me.CheckBox2.Text = StringTable.erp(75298)
        '
        'CheckBox3
        '
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Tag = "274" ' StringTable.erp(75499)
        Me.CheckBox3.Text = StringTable.erp(75422)
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        '
        'Separator3
        '
        Me.Separator3.Name = "Separator3"
        '
        'Button2
        '
        Me.Button2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button2.Icon"), System.Drawing.Image)))
        Me.Button2.Name = "Button2"
        Me.Button2.Tag = "FindSpace"
        Me.Button2.Text = "Griglia"
        '
        'Separator4
        '
        Me.Separator4.Name = "Separator4"
        '
        'Separator5
        '
        Me.Separator5.Name = "Separator5"
        '
        'Button4
        '
        Me.Button4.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button4.Icon"), System.Drawing.Image)))
        Me.Button4.Name = "Button4"
        Me.Button4.Tag = "snap"
        Me.Button4.Text = "Aggancio"
        '
        'Separator6
        '
        Me.Separator6.Name = "Separator6"
        '
        'Button5
        '
        Me.Button5.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button5.Icon"), System.Drawing.Image)))
        Me.Button5.Name = "Button5"
        Me.Button5.Tag = "Ortho"
        Me.Button5.Text = "Ortogonale"
        '
        'Separator7
        '
        Me.Separator7.Name = "Separator7"
        '
        'Button6
        '
        Me.Button6.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button6.Icon"), System.Drawing.Image)))
        Me.Button6.Name = "Button6"
        Me.Button6.Tag = "actionSnap"
        Me.Button6.Text = "Geometrici"
        '
        'Separator8
        '
        Me.Separator8.Name = "Separator8"
        '
        'Button7
        '
        Me.Button7.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button7.Icon"), System.Drawing.Image)))
        Me.Button7.Name = "Button7"
        Me.Button7.Tag = "Otrack"
        Me.Button7.Text = "Tracciamento"
        '
        'Separator9
        '
        Me.Separator9.Name = "Separator9"
        '
        'Button8
        '
        Me.Button8.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button8.Icon"), System.Drawing.Image)))
        Me.Button8.Name = "Button8"
        Me.Button8.Tag = StringTable.erp(74483)
        Me.Button8.Text = StringTable.erp(74489)
        '
        'Separator10
        '
        Me.Separator10.Name = "Separator10"
        '
        'Button9
        '
        Me.Button9.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button9.Icon"), System.Drawing.Image)))
        Me.Button9.Name = "Button9"
        Me.Button9.Tag = StringTable.erp(74618)
        Me.Button9.Text = StringTable.erp(74596)
        '
        'Separator11
        '
        Me.Separator11.Name = "Separator11"
        '
        'SplitButton1
        '
        Me.SplitButton1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("SplitButton1.Icon"), System.Drawing.Image)))
        Me.SplitButton1.Items.Add(Me.Button102)
        Me.SplitButton1.Items.Add(Me.Separator12)
        Me.SplitButton1.Items.Add(Me.Button112)
        Me.SplitButton1.Items.Add(Me.Button122)
        Me.SplitButton1.Items.Add(Me.Button132)
        Me.SplitButton1.Name = "SplitButton1"
        Me.SplitButton1.Tag = "gCad;QuoteDim"
        Me.SplitButton1.Text = "Quote"
        '
        'Button102
        '
        Me.Button102.Name = "Button102"
        Me.Button102.Tag = "gCad;ActionNote"
        Me.Button102.Text = "Note"
        '
        'Separator12
        '
        Me.Separator12.Name = "Separator12"
        '
        'Button112
        '
        Me.Button112.Name = "Button112"
        Me.Button112.Tag = "DynValue"
        Me.Button112.Text = "Valori"
        '
        'Button122
        '
        Me.Button122.Name = "Button122"
        Me.Button122.Tag = "gCad;Transparency"
        Me.Button122.Text = "Trasparenza"
        '
        'Button132
        '
        Me.Button132.Name = "Button132"
        Me.Button132.Tag = "DimBar"
        Me.Button132.Text = "Quotatura"
        '
        'Tab1
        '
        Me.Tab1.Groups.Add(Me.Group1)
        Me.Tab1.Groups.Add(Me.Group2)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Tag = "MergDefault"
        Me.Tab1.Text = "Analisi"
        '
        'Group1
        '
        Me.Group1.Items.Add(Me.Button142)
        Me.Group1.Items.Add(Me.Button152)
        Me.Group1.Items.Add(Me.Button162)
        Me.Group1.Items.Add(Me.Button172)
        Me.Group1.Items.Add(Me.Button182)
        Me.Group1.Items.Add(Me.LayersChartButton)
        Me.Group1.Items.Add(Me.ProfileChartButton)
        Me.Group1.Items.Add(Me.StressChartButton)
        Me.Group1.Items.Add(Me.BulbsButton)
        Me.Group1.Name = "Group1"
        Me.Group1.Text = StringTable.erp(74022)
        '
        'Button142
        '
        Me.Button142.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button142.Icon"), System.Drawing.Image)))
        Me.Button142.Name = "Button142"
        Me.Button142.Tag = "GIS"
        Me.Button142.Text = "GIS"
        '
        'Button152
        '
        Me.Button152.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button152.Icon"), System.Drawing.Image)))
        Me.Button152.Name = "Button152"
        Me.Button152.Tag = "746" ' Close
        Me.Button152.Text = "Importa"
        '
        'Button162
        '
        Me.Button162.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button162.Icon"), System.Drawing.Image)))
        Me.Button162.Name = "Button162"
        Me.Button162.Tag = "btWinBC"
        Me.Button162.Text = "Backcalculation"
        '
        'Button172
        '
        Me.Button172.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button172.Icon"), System.Drawing.Image)))
        Me.Button172.Name = "Button172"
        Me.Button172.Tag = "btWinMuEffLi"
        Me.Button172.Text = "Ellisse di Mohr"
        '
        'Button182
        '
        Me.Button182.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button182.Icon"), System.Drawing.Image)))
        Me.Button182.Name = "Button182"
        Me.Button182.Tag = StringTable.erp(77177)
        Me.Button182.Text = StringTable.erp(77077)
        '
        'Group2
        '
        Me.Group2.Items.Add(Me.TextBox1)
        Me.Group2.Items.Add(Me.CheckBox4)
        Me.Group2.Items.Add(Me.CheckBox5)
        Me.Group2.Items.Add(Me.Separator13)
        Me.Group2.Items.Add(Me.NumericBox1)
        Me.Group2.Items.Add(Me.NumericBox2)
        Me.Group2.Items.Add(Me.Separator14)
        Me.Group2.Items.Add(Me.NumericBox3)
        Me.Group2.Items.Add(Me.NumericBox4)
        Me.Group2.Items.Add(Me.Separator15)
        Me.Group2.Items.Add(Me.Button192)
        Me.Group2.Items.Add(Me.Button202)
        Me.Group2.Items.Add(Me.Button212)
        Me.Group2.Items.Add(Me.RibbonSeparatorView2)
        Me.Group2.Items.Add(Me.RibbonButtonSave2)
        Me.Group2.Name = "Group2"
        Me.Group2.Tag = "ReportBC"
        Me.Group2.Text = "Input"
        '
        'TextBox1
        '
        Me.TextBox1.Label = "Setting"
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Tag = "532" ' StringTable.erp(77196)
        '
        'CheckBox4
        '
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Tag = "1046" ' StringTable.erp(76370)
        Me.CheckBox4.Text = "Excel"
        '
        'CheckBox5
        '
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Tag = "1047" ' StringTable.erp(76338)
        Me.CheckBox5.Text = "Interno"
        '
        'Separator13
        '
        Me.Separator13.Name = "Separator13"
        '
        'NumericBox1
        '
        Me.NumericBox1.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericBox1.Label = "Quote"
        Me.NumericBox1.LabelWidth = 60
        Me.NumericBox1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericBox1.Name = "NumericBox1"
        Me.NumericBox1.Tag = "1067" ' StringTable.erp(76468)
        Me.NumericBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericBox1.TextAreaWidth = 50
        '
        'NumericBox2
        '
        Me.NumericBox2.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericBox2.Label = "Curve"
        Me.NumericBox2.LabelWidth = 60
        Me.NumericBox2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericBox2.Name = "NumericBox2"
        Me.NumericBox2.Tag = "1068" ' StringTable.erp(76621)
        Me.NumericBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericBox2.TextAreaWidth = 50
        '
        'Separator14
        '
        Me.Separator14.Name = "Separator14"
        '
        'NumericBox3
        '
        Me.NumericBox3.Label = "Liquef."
        Me.NumericBox3.LabelWidth = 60
        Me.NumericBox3.Name = "NumericBox3"
        Me.NumericBox3.Tag = "1069" ' StringTable.erp(76587)
        Me.NumericBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericBox3.TextAreaWidth = 50
        '
        'NumericBox4
        '
        Me.NumericBox4.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericBox4.Label = "Soglie"
        Me.NumericBox4.LabelWidth = 60
        Me.NumericBox4.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericBox4.Name = "NumericBox4"
        Me.NumericBox4.Tag = "1070" ' StringTable.erp(75903)
        Me.NumericBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericBox4.TextAreaWidth = 50
        '
        'Separator15
        '
        Me.Separator15.Name = "Separator15"
        '
        'Button192
        '
        Me.Button192.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button192.Icon"), System.Drawing.Image)))
        Me.Button192.Name = "Button192"
        Me.Button192.Tag = "300" ' ReportBC
        Me.Button192.Text = "Input"
        '
        'Button202
        '
        Me.Button202.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button202.Icon"), System.Drawing.Image)))
        Me.Button202.Name = "Button202"
        Me.Button202.Tag = "RibbonButton81"
        Me.Button202.Text = "Cambia sfondo"
        '
        'Button212
        '
        Me.Button212.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button212.Icon"), System.Drawing.Image)))
        Me.Button212.Name = "Button212"
        Me.Button212.Tag = "RibbonButton82"
        Me.Button212.Text = "Input"
        '
        'RibbonSeparatorView2
        '
        Me.RibbonSeparatorView2.Name = "RibbonSeparatorView2"
        '
        'RibbonButtonSave2
        '
        Me.RibbonButtonSave2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonSave2.Icon"), System.Drawing.Image)))
        Me.RibbonButtonSave2.Name = "RibbonButtonSave2"
        Me.RibbonButtonSave2.Tag = "IntroRep"
        Me.RibbonButtonSave2.Text = "Benvenuto"
        '
        'Tab2
        '
        Me.Tab2.Groups.Add(Me.Group3)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Tag = "Tricks"
        Me.Tab2.Text = "Finestre"
        '
        'Group3
        '
        Me.Group3.Items.Add(Me.Separator16)
        Me.Group3.Items.Add(Me.Button222)
        Me.Group3.Items.Add(Me.RibbonButtonPrint2)
        Me.Group3.Items.Add(Me.Separator17)
        Me.Group3.Items.Add(Me.Button232)
        Me.Group3.Items.Add(Me.Separator18)
        Me.Group3.Items.Add(Me.Button242)
        Me.Group3.Items.Add(Me.Separator19)
        Me.Group3.Items.Add(Me.Button252)
        Me.Group3.Items.Add(Me.Separator20)
        Me.Group3.Items.Add(Me.Button262)
        Me.Group3.Items.Add(Me.Separator21)
        Me.Group3.Items.Add(Me.Button272)
        Me.Group3.Items.Add(Me.PreferencesButton)
        Me.Group3.Items.Add(Me.PersonalDataButton)
        Me.Group3.Items.Add(Me.HelpSplitButton)
        Me.Group3.Items.Add(Me.LicenseSplitButton)
        Me.Group3.Items.Add(Me.UpdatesButton)
        Me.Group3.Items.Add(Me.CompanionButton)
        Me.Group3.Name = "Group3"
        Me.Group3.Tag = StringTable.erp(87139)
        Me.Group3.Text = "Utilities"
        '
        'Separator16
        '
        Me.Separator16.Name = "Separator16"
        '
        'Button222
        '
        Me.Button222.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button222.Icon"), System.Drawing.Image)))
        Me.Button222.Name = "Button222"
        Me.Button222.Tag = "337" ' Filesfolders
        Me.Button222.Text = "Files folders"
        '
        'RibbonButtonPrint2
        '
        Me.RibbonButtonPrint2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonPrint2.Icon"), System.Drawing.Image)))
        Me.RibbonButtonPrint2.Name = "RibbonButtonPrint2"
        Me.RibbonButtonPrint2.Tag = StringTable.erp(77177)
        Me.RibbonButtonPrint2.Text = StringTable.erp(87178)
        '
        'Separator17
        '
        Me.Separator17.Name = "Separator17"
        '
        'Button232
        '
        Me.Button232.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button232.Icon"), System.Drawing.Image)))
        Me.Button232.Name = "Button232"
        Me.Button232.Tag = "DocumentsFolder"
        Me.Button232.Text = "Documenti"
        '
        'Separator18
        '
        Me.Separator18.Name = "Separator18"
        '
        'Button242
        '
        Me.Button242.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button242.Icon"), System.Drawing.Image)))
        Me.Button242.Name = "Button242"
        Me.Button242.Tag = "ExplorerEmbedded"
        Me.Button242.Text = "Explorer"
        '
        'Separator19
        '
        Me.Separator19.Name = "Separator19"
        '
        'Button252
        '
        Me.Button252.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button252.Icon"), System.Drawing.Image)))
        Me.Button252.Name = "Button252"
        Me.Button252.Tag = "TextEditor"
        Me.Button252.Text = "Editor"
        '
        'Separator20
        '
        Me.Separator20.Name = "Separator20"
        '
        'Button262
        '
        Me.Button262.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button262.Icon"), System.Drawing.Image)))
        Me.Button262.Name = "Button262"
        Me.Button262.Tag = "Tricks"
        Me.Button262.Text = "Utilities"
        '
        'Separator21
        '
        Me.Separator21.Name = "Separator21"
        '
        'Button272
        '
        Me.Button272.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(32, 32), System.Drawing.Color.Transparent, CType(resources.GetObject("Button272.Icon"), System.Drawing.Image)))
        Me.Button272.Name = "Button272"
        Me.Button272.Tag = "Theme"
        Me.Button272.Text = "Themes"
        '
        'NewTemplateButton
        '
        Me.NewTemplateButton.Name = "NewTemplateButton"
        Me.NewTemplateButton.Tag = "96"
        Me.NewTemplateButton.Text = HelpModule.LookupTranslation(96, "Nuovo da modello")
        '
        'GuidedProjectButton
        '
        Me.GuidedProjectButton.Name = "GuidedProjectButton"
        Me.GuidedProjectButton.Tag = "236"
        Me.GuidedProjectButton.Text = HelpModule.LookupTranslation(236, "Progetto guidato")
        '
        'UndoButton
        '
        Me.UndoButton.Name = "UndoButton"
        Me.UndoButton.Tag = "213"
        Me.UndoButton.Text = HelpModule.LookupTranslation(213, "Annulla")
        '
        'RedoButton
        '
        Me.RedoButton.Name = "RedoButton"
        Me.RedoButton.Tag = "214"
        Me.RedoButton.Text = HelpModule.LookupTranslation(214, "Ripristina")
        '
        'ExportSplitButton
        '
        Me.ExportSplitButton.Items.Add(Me.ExportGfasButton)
        Me.ExportSplitButton.Items.Add(Me.ExportSlopeButton)
        Me.ExportSplitButton.Name = "ExportSplitButton"
        Me.ExportSplitButton.Tag = "302"
        Me.ExportSplitButton.Text = HelpModule.LookupTranslation(302, "Esporta immagine")
        '
        'ExportGfasButton
        '
        Me.ExportGfasButton.Name = "ExportGfasButton"
        Me.ExportGfasButton.Tag = "1050"
        Me.ExportGfasButton.Text = HelpModule.LookupTranslation(1050, "Esporta GFAS")
        '
        'ExportSlopeButton
        '
        Me.ExportSlopeButton.Name = "ExportSlopeButton"
        Me.ExportSlopeButton.Tag = "1055"
        Me.ExportSlopeButton.Text = HelpModule.LookupTranslation(1055, "Esporta Slope")
        '
        'PrintPreviewSplitButton
        '
        Me.PrintPreviewSplitButton.Items.Add(Me.DrawingPreviewButton)
        Me.PrintPreviewSplitButton.Name = "PrintPreviewSplitButton"
        Me.PrintPreviewSplitButton.Tag = "238"
        Me.PrintPreviewSplitButton.Text = HelpModule.LookupTranslation(238, "Anteprima di stampa")
        '
        'DrawingPreviewButton
        '
        Me.DrawingPreviewButton.Name = "DrawingPreviewButton"
        Me.DrawingPreviewButton.Tag = "237"
        Me.DrawingPreviewButton.Text = HelpModule.LookupTranslation(237, "Anteprima disegno")
        '
        'DeleteTestsButton
        '
        Me.DeleteTestsButton.Name = "DeleteTestsButton"
        Me.DeleteTestsButton.Tag = "286"
        Me.DeleteTestsButton.Text = HelpModule.LookupTranslation(286, "Elimina prove")
        '
        'GeometryButton
        '
        Me.GeometryButton.Name = "GeometryButton"
        Me.GeometryButton.Tag = "782"
        Me.GeometryButton.Text = HelpModule.LookupTranslation(782, "Geometria fondazione")
        '
        'SoilDatabaseButton
        '
        Me.SoilDatabaseButton.Name = "SoilDatabaseButton"
        Me.SoilDatabaseButton.Tag = "263"
        Me.SoilDatabaseButton.Text = HelpModule.LookupTranslation(263, "Database terreni")
        '
        'InsertLayerButton
        '
        Me.InsertLayerButton.Name = "InsertLayerButton"
        Me.InsertLayerButton.Tag = "282"
        Me.InsertLayerButton.Text = HelpModule.LookupTranslation(282, "Inserisci strato")
        '
        'DeleteLayerButton
        '
        Me.DeleteLayerButton.Name = "DeleteLayerButton"
        Me.DeleteLayerButton.Tag = "284"
        Me.DeleteLayerButton.Text = HelpModule.LookupTranslation(284, "Elimina strato")
        '
        'LayerThicknessButton
        '
        Me.LayerThicknessButton.Name = "LayerThicknessButton"
        Me.LayerThicknessButton.Tag = "573"
        Me.LayerThicknessButton.Text = HelpModule.LookupTranslation(573, "Modifica spessore")
        '
        'AssignSoilToggleButton
        '
        Me.AssignSoilToggleButton.Name = "AssignSoilToggleButton"
        Me.AssignSoilToggleButton.Tag = "283"
        Me.AssignSoilToggleButton.Text = HelpModule.LookupTranslation(283, "Assegna terreno")
        '
        'CongruenceButton
        '
        Me.CongruenceButton.Name = "CongruenceButton"
        Me.CongruenceButton.Tag = "288"
        Me.CongruenceButton.Text = HelpModule.LookupTranslation(288, "Verifica congruenza")
        '
        'DeleteTextButton
        '
        Me.DeleteTextButton.Name = "DeleteTextButton"
        Me.DeleteTextButton.Tag = "276"
        Me.DeleteTextButton.Text = HelpModule.LookupTranslation(276, "Cancella testo")
        '
        'ZoomOutButton
        '
        Me.ZoomOutButton.Name = "ZoomOutButton"
        Me.ZoomOutButton.Tag = "1126"
        Me.ZoomOutButton.Text = HelpModule.LookupTranslation(1126, "Zoom out")
        '
        'View2DButton
        '
        Me.View2DButton.Name = "View2DButton"
        Me.View2DButton.Tag = "1129"
        Me.View2DButton.Text = HelpModule.LookupTranslation(1129, "Vista 2D")
        '
        'IsometricButton
        '
        Me.IsometricButton.Name = "IsometricButton"
        Me.IsometricButton.Tag = "1130"
        Me.IsometricButton.Text = HelpModule.LookupTranslation(1130, "Vista isometrica")
        '
        'View3DToggleButton
        '
        Me.View3DToggleButton.Name = "View3DToggleButton"
        Me.View3DToggleButton.Tag = "880"
        Me.View3DToggleButton.Text = HelpModule.LookupTranslation(880, "Vista 3D")
        '
        'CopyButton
        '
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Tag = "215"
        Me.CopyButton.Text = HelpModule.LookupTranslation(215, "Copia")
        '
        'PasteButton
        '
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.Tag = "216"
        Me.PasteButton.Text = HelpModule.LookupTranslation(216, "Incolla")
        '
        'MeasureButton
        '
        Me.MeasureButton.Name = "MeasureButton"
        Me.MeasureButton.Tag = "959"
        Me.MeasureButton.Text = HelpModule.LookupTranslation(959, "Misura distanza")
        '
        'DrawingPrintPreviewButton
        '
        Me.DrawingPrintPreviewButton.Name = "DrawingPrintPreviewButton"
        Me.DrawingPrintPreviewButton.Tag = "1114"
        Me.DrawingPrintPreviewButton.Text = HelpModule.LookupTranslation(1114, "Anteprima disegno")
        '
        'GridToggleButton
        '
        Me.GridToggleButton.Name = "GridToggleButton"
        Me.GridToggleButton.Tag = "1043"
        Me.GridToggleButton.Text = HelpModule.LookupTranslation(1043, "Griglia")
        '
        'DrawingSettingsButton
        '
        Me.DrawingSettingsButton.Name = "DrawingSettingsButton"
        Me.DrawingSettingsButton.Tag = "289"
        Me.DrawingSettingsButton.Text = HelpModule.LookupTranslation(289, "Impostazioni")
        '
        'SoilListButton
        '
        Me.SoilListButton.Name = "SoilListButton"
        Me.SoilListButton.Tag = "849"
        Me.SoilListButton.Text = HelpModule.LookupTranslation(849, "Elenco terreni")
        '
        'WedgesButton
        '
        Me.WedgesButton.Name = "WedgesButton"
        Me.WedgesButton.Tag = "244"
        Me.WedgesButton.Text = HelpModule.LookupTranslation(244, "Cunei di rottura")
        '
        'ElasticSettlementButton
        '
        Me.ElasticSettlementButton.Name = "ElasticSettlementButton"
        Me.ElasticSettlementButton.Tag = "987"
        Me.ElasticSettlementButton.Text = HelpModule.LookupTranslation(987, "Cedimenti elastici")
        '
        'DifferentialSettlementButton
        '
        Me.DifferentialSettlementButton.Name = "DifferentialSettlementButton"
        Me.DifferentialSettlementButton.Tag = "903"
        Me.DifferentialSettlementButton.Text = HelpModule.LookupTranslation(903, "Cedimenti differenziali")
        '
        'PostSeismicButton
        '
        Me.PostSeismicButton.Name = "PostSeismicButton"
        Me.PostSeismicButton.Tag = "292"
        Me.PostSeismicButton.Text = HelpModule.LookupTranslation(292, "Cedimento post sismico")
        '
        'ReinforcementButton
        '
        Me.ReinforcementButton.Name = "ReinforcementButton"
        Me.ReinforcementButton.Tag = "545"
        Me.ReinforcementButton.Text = HelpModule.LookupTranslation(545, "Rinforzo terreno")
        '
        'LayersChartButton
        '
        Me.LayersChartButton.Name = "LayersChartButton"
        Me.LayersChartButton.Tag = "446"
        Me.LayersChartButton.Text = HelpModule.LookupTranslation(446, "Grafico carico limite (strati)")
        '
        'ProfileChartButton
        '
        Me.ProfileChartButton.Name = "ProfileChartButton"
        Me.ProfileChartButton.Tag = "402"
        Me.ProfileChartButton.Text = HelpModule.LookupTranslation(402, "Grafico carico limite (profilo)")
        '
        'StressChartButton
        '
        Me.StressChartButton.Name = "StressChartButton"
        Me.StressChartButton.Tag = "298"
        Me.StressChartButton.Text = HelpModule.LookupTranslation(298, "Distribuzione delle tensioni nel terreno")
        '
        'BulbsButton
        '
        Me.BulbsButton.Name = "BulbsButton"
        Me.BulbsButton.Tag = "245"
        Me.BulbsButton.Text = HelpModule.LookupTranslation(245, "Bulbi di pressione")
        '
        'PreferencesButton
        '
        Me.PreferencesButton.Name = "PreferencesButton"
        Me.PreferencesButton.Tag = "304"
        Me.PreferencesButton.Text = HelpModule.LookupTranslation(304, "PREFERENZE")
        '
        'PersonalDataButton
        '
        Me.PersonalDataButton.Name = "PersonalDataButton"
        Me.PersonalDataButton.Tag = "1102"
        Me.PersonalDataButton.Text = HelpModule.LookupTranslation(1102, "Anagrafica Studio Tecnico")
        '
        'HelpSplitButton
        '
        Me.HelpSplitButton.Items.Add(Me.OnlineHelpButton)
        Me.HelpSplitButton.Items.Add(Me.WebHelpButton)
        Me.HelpSplitButton.Name = "HelpSplitButton"
        Me.HelpSplitButton.Tag = "314"
        Me.HelpSplitButton.Text = HelpModule.LookupTranslation(314, "Guida")
        '
        'OnlineHelpButton
        '
        Me.OnlineHelpButton.Name = "OnlineHelpButton"
        Me.OnlineHelpButton.Tag = "311"
        Me.OnlineHelpButton.Text = HelpModule.LookupTranslation(311, "Guida online")
        '
        'WebHelpButton
        '
        Me.WebHelpButton.Name = "WebHelpButton"
        Me.WebHelpButton.Tag = "1009"
        Me.WebHelpButton.Text = HelpModule.LookupTranslation(1009, "")
        '
        'LicenseSplitButton
        '
        Me.LicenseSplitButton.Items.Add(Me.LicenseEntry1101Button)
        Me.LicenseSplitButton.Items.Add(Me.LicenseEntry908Button)
        Me.LicenseSplitButton.Items.Add(Me.LicenseEntry1042Button)
        Me.LicenseSplitButton.Items.Add(Me.WebsiteButton)
        Me.LicenseSplitButton.Items.Add(Me.TicketButton)
        Me.LicenseSplitButton.Name = "LicenseSplitButton"
        Me.LicenseSplitButton.Tag = "313"
        Me.LicenseSplitButton.Text = HelpModule.LookupTranslation(313, "Registrazione")
        '
        'LicenseEntry1101Button
        '
        Me.LicenseEntry1101Button.Name = "LicenseEntry1101Button"
        Me.LicenseEntry1101Button.Tag = "1101"
        Me.LicenseEntry1101Button.Text = HelpModule.LookupTranslation(1101, "")
        '
        'LicenseEntry908Button
        '
        Me.LicenseEntry908Button.Name = "LicenseEntry908Button"
        Me.LicenseEntry908Button.Tag = "908"
        Me.LicenseEntry908Button.Text = HelpModule.LookupTranslation(908, "")
        '
        'LicenseEntry1042Button
        '
        Me.LicenseEntry1042Button.Name = "LicenseEntry1042Button"
        Me.LicenseEntry1042Button.Tag = "1042"
        Me.LicenseEntry1042Button.Text = HelpModule.LookupTranslation(1042, "")
        '
        'WebsiteButton
        '
        Me.WebsiteButton.Name = "WebsiteButton"
        Me.WebsiteButton.Tag = "907"
        Me.WebsiteButton.Text = HelpModule.LookupTranslation(907, "Sito web")
        '
        'TicketButton
        '
        Me.TicketButton.Name = "TicketButton"
        Me.TicketButton.Tag = "1041"
        Me.TicketButton.Text = HelpModule.LookupTranslation(1041, "Ticket assistenza")
        '
        'UpdatesButton
        '
        Me.UpdatesButton.Name = "UpdatesButton"
        Me.UpdatesButton.Tag = "906"
        Me.UpdatesButton.Text = HelpModule.LookupTranslation(906, "Aggiornamenti")
        '
        'CompanionButton
        '
        Me.CompanionButton.Name = "CompanionButton"
        Me.CompanionButton.Tag = "688"
        Me.CompanionButton.Text = HelpModule.LookupTranslation(688, "Modulo rilevati")
        '
        'TopToolBar1
        '
        Me.TopToolBar1.Name = "TopToolBar1"
        '
        'RibbonSeparatorDisplay2
        '
        Me.RibbonSeparatorDisplay2.Name = "RibbonSeparatorDisplay2"
        '
        'StatusBar1
        '
        Me.StatusBar1.LeftPaneItems.Add(Me.Label1)
        Me.StatusBar1.LeftPaneItems.Add(Me.TextBox2)
        Me.StatusBar1.LeftPaneItems.Add(Me.TextBox3)
        Me.StatusBar1.LeftPaneItems.Add(Me.Separator22)
        Me.StatusBar1.LeftPaneItems.Add(Me.Separator23)
        Me.StatusBar1.LeftPaneItems.Add(Me.RibbonButtonPrintPreview2)
        Me.StatusBar1.LeftPaneItems.Add(Me.RibbonSeparatorLayout2)
        Me.StatusBar1.LeftPaneItems.Add(Me.Button282)
        Me.StatusBar1.LeftPaneItems.Add(Me.Button292)
        Me.StatusBar1.LeftPaneItems.Add(Me.RibbonSeparatorHelp2)
        Me.StatusBar1.LeftPaneItems.Add(Me.PaneHelpButton2)
        Me.StatusBar1.LeftPaneItems.Add(Me.RibbonSeparatorLicense2)
        Me.StatusBar1.LeftPaneItems.Add(Me.RibbonSeparatorTools2)
        Me.StatusBar1.LeftPaneItems.Add(Me.Button302)
        Me.StatusBar1.LeftPaneItems.Add(Me.RibbonSeparatorOptions2)
        Me.StatusBar1.LeftPaneItems.Add(Me.Button312)
        Me.StatusBar1.Location = New System.Drawing.Point(0, 659)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(1363, 22)
        Me.ThemeController2.SetTheme(Me.StatusBar1, "VS2010")
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Label1"
        '
        'TextBox2
        '
        Me.TextBox2.Label = "Label"
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TextAreaWidth = 160
        '
        'TextBox3
        '
        Me.TextBox3.Label = "Label"
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.TextAreaWidth = 580
        '
        'Separator22
        '
        Me.Separator22.Name = "Separator22"
        '
        'Separator23
        '
        Me.Separator23.Name = "Separator23"
        '
        'RibbonButtonPrintPreview2
        '
        Me.RibbonButtonPrintPreview2.Name = "RibbonButtonPrintPreview2"
        Me.RibbonButtonPrintPreview2.Tag = "300" ' ReportBC
        Me.RibbonButtonPrintPreview2.Text = "Report"
        '
        'RibbonSeparatorLayout2
        '
        Me.RibbonSeparatorLayout2.Name = "RibbonSeparatorLayout2"
        '
        'Button282
        '
        Me.Button282.Name = "Button282"
        Me.Button282.Tag = "Fotositobc"
        Me.Button282.Text = "Fotosito"
        '
        'Button292
        '
        Me.Button292.Name = "Button292"
        Me.Button292.Tag = StringTable.erp(89100)
        Me.Button292.Text = "Ultimo aggiornamento"
        '
        'RibbonSeparatorHelp2
        '
        Me.RibbonSeparatorHelp2.Name = "RibbonSeparatorHelp2"
        '
        'PaneHelpButton2
        '
        Me.PaneHelpButton2.Name = "PaneHelpButton2"
        Me.PaneHelpButton2.Text = "Utilities"
        '
        'RibbonSeparatorLicense2
        '
        Me.RibbonSeparatorLicense2.Name = "RibbonSeparatorLicense2"
        '
        'RibbonSeparatorTools2
        '
        Me.RibbonSeparatorTools2.Name = "RibbonSeparatorTools2"
        '
        'Button302
        '
        Me.Button302.Name = "Button302"
        Me.Button302.Tag = "Fonti"
        Me.Button302.Text = "Fonti"
        '
        'RibbonSeparatorOptions2
        '
        Me.RibbonSeparatorOptions2.Name = "RibbonSeparatorOptions2"
        '
        'Button312
        '
        Me.Button312.Name = "Button312"
        Me.Button312.Tag = "sismosym"
        Me.Button312.Text = "Simboli"
        '
        'DockingTabMain2
        '
        Me.DockingTabMain2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.DockingTabMain2.CanAutoHide = True
        Me.DockingTabMain2.CanCloseTabs = True
        Me.DockingTabMain2.CloseBox = C1.Win.Command.CloseBoxPositionEnum.ActivePage
        Me.DockingTabMain2.Controls.Add(Me.DockingTabPageMain2)
        Me.DockingTabMain2.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockingTabMain2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.DockingTabMain2.HotTrack = True
        Me.DockingTabMain2.Location = New System.Drawing.Point(0, 161)
        Me.DockingTabMain2.Name = "DockingTabMain2"
        Me.DockingTabMain2.Size = New System.Drawing.Size(1363, 32)
        Me.DockingTabMain2.TabIndex = 7
        Me.DockingTabMain2.TabShape = C1.Win.Command.TabShape.Rounded
        Me.DockingTabMain2.TabSizeMode = C1.Win.Command.TabSizeModeEnum.FillToEnd
        Me.DockingTabMain2.TabsSpacing = 5
        Me.ThemeController2.SetTheme(Me.DockingTabMain2, "VS2010")
        '
        'DockingTabPageMain2
        '
        Me.DockingTabPageMain2.Location = New System.Drawing.Point(1, 29)
        Me.DockingTabPageMain2.Name = "DockingTabPageMain2"
        Me.DockingTabPageMain2.Size = New System.Drawing.Size(1361, 2)
        Me.DockingTabPageMain2.TabIndex = 0
        Me.DockingTabPageMain2.Text = "Tab home"
        '
        'Picture4
        '
        Me.Picture4.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Picture4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(929, 275)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(197, 85)
        Me.Picture4.TabIndex = 1
        Me.Picture4.TabStop = False
        Me.Picture4.Visible = False
        '
        'MDIForm1
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1363, 681)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Picture4)
        Me.Controls.Add(Me.DockingTabMain2)
        Me.Controls.Add(Me.MainRibbon)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(15, 30)
        Me.MinimumSize = New System.Drawing.Size(1024, 720)
        Me.Name = "MDIForm1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Loadcap"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.MainRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockingTabMain2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockingTabMain2.ResumeLayout(False)
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThemeController2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
