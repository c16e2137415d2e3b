' Declares the form's controls as fields: one tab control with three tab pages, two ComponentOne
' FlexGrid grids, a split container, a VectorDraw drawing control, and the buttons, text boxes,
' labels, check boxes, combo boxes, picture boxes and group boxes around them. Every field is
' WithEvents. A method of this class whose Handles clause names a field is attached to whatever
' instance that field holds, and assigning a new instance moves the handler to it.
Partial Friend Class CedimentDiffForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainTabControl As TabControl
    Friend WithEvents AreeTabPage As TabPage
    Friend WithEvents AreeGrid As C1.Win.FlexGrid.C1FlexGrid
    ''' <summary>
    ''' The class is Friend, so these Public fields can be reached only from inside the same
    ''' assembly, just like the Friend ones. Changing a field between Public and Friend has no
    ''' visible effect unless the class's own access is widened.
    ''' </summary>
    Public WithEvents Command16Button As Button
    Public WithEvents SecondaryButton As Button
    Public WithEvents AreeGroupBox As GroupBox
    Public WithEvents ConfirmButton As Button
    Public WithEvents AreeNameTextBox As TextBox
    Public WithEvents AreeValueTextBox As TextBox
    Public WithEvents AreeExtraTextBox As TextBox
    Public WithEvents AreeNameLabel As Label
    Public WithEvents AreeValueLabel As Label
    Public WithEvents AreeExtraLabel As Label
    Public WithEvents AreeCodeTextBox As TextBox
    Public WithEvents AreeCodeLabel As Label
    Friend WithEvents DeformataTabPage As TabPage
    Public WithEvents SoloDeformataCheckBox As CheckBox
    Public WithEvents DeformataGroupBox As GroupBox
    Public WithEvents AnalysisButton As Button
    Public WithEvents DeformataLabel As Label
    Public WithEvents TableGroupBox As GroupBox
    Public WithEvents ShowSectionTableCheckBox As CheckBox
    Public WithEvents SectionNameTextBox As TextBox
    Public WithEvents SectionValueTextBox As TextBox
    Public WithEvents SectionWidthTextBox As TextBox
    Public WithEvents SectionHeightTextBox As TextBox
    Public WithEvents SectionDepthTextBox As TextBox
    Public WithEvents SectionOffsetTextBox As TextBox
    Public WithEvents SectionNameLabel As Label
    Public WithEvents CreateSectionLabel As Label
    Public WithEvents SectionWidthLabel As Label
    Public WithEvents SectionHeightLabel As Label
    Public WithEvents SectionDepthLabel As Label
    Public WithEvents SectionOffsetLabel As Label
    Public WithEvents SectionLabel As Label
    Friend WithEvents MainSplitContainer As SplitContainer
    ''' <summary>
    ''' A handler for the drawing control must name DrawingControl in its Handles clause. A handler
    ''' for the grids must name AreeGrid or ImpronteGrid, because each grid has its own field and
    ''' its own events.
    ''' </summary>
    Friend WithEvents DrawingControl As VectorDraw.Professional.Control.VectorDrawBaseControl
    Public WithEvents SectionButton As Button
    Friend WithEvents ImpronteTabPage As TabPage
    Friend WithEvents ImpronteGrid As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents ImpronteGroupBox As GroupBox
    Public WithEvents ImpronteButton As Button
    Public WithEvents ImpronteNameTextBox As TextBox
    Public WithEvents ImpronteValueTextBox As TextBox
    Public WithEvents ImpronteDepthTextBox As TextBox
    Public WithEvents ImpronteComboBox As ComboBox
    Public WithEvents ImpronteNameLabel As Label
    Public WithEvents ImpronteValueLabel As Label
    Public WithEvents ImpronteDepthLabel As Label
    Public WithEvents ImpronteComboLabel As Label
    Public WithEvents ImpronteLabel As Label
    Friend WithEvents ImportStratigraficheLabel As Label
    Friend WithEvents SectionPictureBox As PictureBox
    Friend WithEvents PreviewLabel As Label
    Friend WithEvents LegendPictureBox As PictureBox
    Public WithEvents MeshGroupBox As GroupBox
    Public WithEvents ShowMeshCheckBox As CheckBox
    Public WithEvents ShowIsoCedimentoCheckBox As CheckBox
    Public WithEvents IsoComboBox As ComboBox
End Class
