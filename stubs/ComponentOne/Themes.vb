' Stand-in for ComponentOne C1.Win.Themes: C1ThemeController accepts the designers' calls; there is no theming to do,
' so the controls keep their Windows Forms look.
Imports System.ComponentModel

Namespace C1.Win.Themes

    Public Class C1ThemeController
        Inherits Component
        Implements ISupportInitialize

        Public Sub SetTheme(control As Control, themeName As String)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
