' Stand-in for the maker's translation library (Dormeto.Translation.ClassTranslate).
' No language files exist here: Lr gives the caller's default text, or the placeholder "[" & id & "]" when the default
' is empty. The current language is a two-letter upper-case code: the one picked in showFormSelectLanguage (kept with
' SaveSetting for the next start), otherwise "IT", the language of the default texts the program passes.
Namespace Dormeto.Translation

    Public Class ClassTranslate

        Private Shared _instance As ClassTranslate
        Private Const RegApp As String = "Dormeto.Translation"
        Private Shared ReadOnly Languages() As String = {"IT", "EN", "FR", "DE", "ES", "PT"}

        Private _productId As Integer
        Private _languageFolder As String = ""
        Private _language As String

        ''' <summary>True shows the ids (check mode); set by the program, kept here.</summary>
        Public Property CheckTranslate As Boolean

        Public Shared Function Translate() As ClassTranslate
            If _instance Is Nothing Then _instance = New ClassTranslate()
            Return _instance
        End Function

        Public Shared Function LINK_CHECKOUT_ONLINE() As String
            ' The link is data of the maker's library, not in the repository: placeholder rule.
            Return "[LINK_CHECKOUT_ONLINE]"
        End Function

        Private ReadOnly Property SettingSection As String
            Get
                Return "Product" & _productId
            End Get
        End Property

        Public Property CurrentLanguage As String
            Get
                If String.IsNullOrEmpty(_language) Then
                    Dim saved As String = GetSetting(RegApp, SettingSection, "Language", "")
                    _language = If(Array.IndexOf(Languages, saved.ToUpperInvariant()) >= 0, saved.ToUpperInvariant(), "IT")
                End If
                Return _language
            End Get
            Set(value As String)
                _language = If(value, "").Trim().ToUpperInvariant()
            End Set
        End Property

        Public Sub init(productId As Integer, languageFolder As String, s As String, flag As Boolean)
            _productId = productId
            _languageFolder = languageFolder
            _language = Nothing
        End Sub

        Public Function Lr(id As Integer, Optional defaultText As String = "") As String
            If String.IsNullOrEmpty(defaultText) Then Return "[" & id & "]"
            Return defaultText
        End Function

        ''' <summary>Walks the form's controls; a control whose Tag is a text id gets Lr(id, its text), which with no
        ''' language table is its own text.</summary>
        Public Sub translateForm(frm As Form)
            If frm Is Nothing Then Return
            TranslateControls(frm.Controls)
        End Sub

        Private Sub TranslateControls(controls As Control.ControlCollection)
            For Each c As Control In controls
                Dim id As Integer
                If c.Tag IsNot Nothing AndAlso Integer.TryParse(c.Tag.ToString(), id) AndAlso id > 0 AndAlso c.Text <> "" Then
                    c.Text = Lr(id, c.Text)
                End If
                If c.HasChildren Then TranslateControls(c.Controls)
            Next
        End Sub

        ''' <summary>Small picker of language codes; the choice is stored and applies at the next start.</summary>
        Public Sub showFormSelectLanguage()
            Using dlg As New Form(), list As New ListBox(), ok As New Button(), cancel As New Button()
                dlg.Text = "Language"
                dlg.FormBorderStyle = FormBorderStyle.FixedDialog
                dlg.StartPosition = FormStartPosition.CenterScreen
                dlg.MinimizeBox = False : dlg.MaximizeBox = False
                dlg.ClientSize = New Size(200, 190)
                list.SetBounds(10, 10, 180, 130)
                list.Items.AddRange(Languages)
                list.SelectedItem = CurrentLanguage
                ok.Text = "OK" : ok.DialogResult = DialogResult.OK : ok.SetBounds(10, 150, 85, 28)
                cancel.Text = "Cancel" : cancel.DialogResult = DialogResult.Cancel : cancel.SetBounds(105, 150, 85, 28)
                AddHandler list.DoubleClick, Sub() dlg.DialogResult = DialogResult.OK
                dlg.Controls.AddRange(New Control() {list, ok, cancel})
                dlg.AcceptButton = ok : dlg.CancelButton = cancel
                If dlg.ShowDialog() = DialogResult.OK AndAlso list.SelectedItem IsNot Nothing Then
                    SaveSetting(RegApp, SettingSection, "Language", CStr(list.SelectedItem))
                End If
            End Using
        End Sub

    End Class

End Namespace
