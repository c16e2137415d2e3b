<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_RILEVATO
    Inherits System.Windows.Forms.Form

    'Descritto dal Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents SoilDiagramPicture As System.Windows.Forms.PictureBox
    Friend WithEvents GroupLength As System.Windows.Forms.GroupBox
    Friend WithEvents GroupPileParameters As System.Windows.Forms.GroupBox
    Friend WithEvents ComboSelection As System.Windows.Forms.ComboBox
    Friend WithEvents PileDiagramPicture As System.Windows.Forms.PictureBox
    Friend WithEvents CheckOptionA As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOptionB As System.Windows.Forms.CheckBox
    Friend WithEvents GroupSoilProperties As System.Windows.Forms.GroupBox
    Friend WithEvents GroupFlowProperties As System.Windows.Forms.GroupBox
    Friend WithEvents HelpLink As System.Windows.Forms.LinkLabel
	Friend WithEvents SectionTabs As System.Windows.Forms.TabControl
	Friend WithEvents BaseDimensionsTab As System.Windows.Forms.TabPage
	Friend WithEvents VertexCoordinatesTab As System.Windows.Forms.TabPage
    Friend WithEvents VertexDiagramPicture As System.Windows.Forms.PictureBox
    Friend WithEvents HiddenStatusLabel As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
