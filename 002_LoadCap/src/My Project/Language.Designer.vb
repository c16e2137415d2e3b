Namespace My.Resources

    ''' <summary>Reads the strings of My Project\Language.resx (texts of the Dormeto AI promotion). A class, not a
    ''' module, so that its ResourceManager does not clash with that of My.Resources.Resources.</summary>
    Friend NotInheritable Class Language

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("LoadCap.Language", GetType(Language).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property errore_apertura_browser() As String
            Get
                Return ResourceManager.GetString("errore_apertura_browser")
            End Get
        End Property

        Friend Shared ReadOnly Property apprendista_scopri_qui() As String
            Get
                Return ResourceManager.GetString("apprendista_scopri_qui")
            End Get
        End Property

    End Class

End Namespace
