Partial Class ImageDropForm
    Inherits System.Windows.Forms.Form

    Public WithEvents CsTextBox As TextBox
    Public WithEvents EdTextBox As TextBox
    Public WithEvents EyTextBox As TextBox
    Public WithEvents PoissonTextBox As TextBox
    Public WithEvents CaptionLabel1 As Label
    Public WithEvents CaptionLabel2 As Label
    Public WithEvents CaptionLabel3 As Label
    Public WithEvents CaptionLabel4 As Label
    Public WithEvents CaptionLabel5 As Label
    Public WithEvents CaptionLabel6 As Label
    Public WithEvents CaptionLabel7 As Label
    Public WithEvents CaptionLabel8 As Label
    Public WithEvents CaptionLabel9 As Label
    Public WithEvents CaptionLabel10 As Label
    Public WithEvents DescriptionGroupBox As GroupBox
    Public WithEvents DescriptionTextBox As TextBox
    Public WithEvents SoilTypeComboBox As ComboBox
    Public WithEvents CodeTextBox As TextBox
    Public WithEvents GammaTextBox As TextBox
    Public WithEvents GammaSatTextBox As TextBox
    Public WithEvents FiTextBox As TextBox
    Public WithEvents CTextBox As TextBox
    Public WithEvents CuTextBox As TextBox
    Public WithEvents RqdTextBox As TextBox
    Public WithEvents UnitLabel1 As Label
    Public WithEvents UnitLabel2 As Label
    Public WithEvents UnitLabel3 As Label
    Public WithEvents UnitLabel4 As Label
    Public WithEvents UnitLabel5 As Label
    Public WithEvents UnitLabel6 As Label
    Public WithEvents UnitLabel7 As Label
    Public WithEvents UnitLabel8 As Label
    Public WithEvents UnitLabel9 As Label
    Public WithEvents ParametersGroupBox As GroupBox
    Public WithEvents ConfirmButton As Button
    Public WithEvents ExportButton As Button
    Public WithEvents NoteLabel1 As Label
    Public WithEvents NoteLabel2 As Label
    Public WithEvents LogoPictureBox As PictureBox
End Class
