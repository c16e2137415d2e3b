Namespace My.Resources

    ''' <summary>Reads the strings of My Project\Resources.resx (the names of the resistance-factor entries and
    ''' of their groups) and gives the update-button images, which are blank placeholders.</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New PlaceholderImages("LoadCap.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Text_Res_5710() As String
            Get
                Return ResourceManager.GetString("Text_Res_5710")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_5560() As String
            Get
                Return ResourceManager.GetString("Text_Res_5560")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_6774() As String
            Get
                Return ResourceManager.GetString("Text_Res_6774")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_6775() As String
            Get
                Return ResourceManager.GetString("Text_Res_6775")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_6932() As String
            Get
                Return ResourceManager.GetString("Text_Res_6932")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_6773() As String
            Get
                Return ResourceManager.GetString("Text_Res_6773")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_6650() As String
            Get
                Return ResourceManager.GetString("Text_Res_6650")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_6696() As String
            Get
                Return ResourceManager.GetString("Text_Res_6696")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_6652() As String
            Get
                Return ResourceManager.GetString("Text_Res_6652")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_6660() As String
            Get
                Return ResourceManager.GetString("Text_Res_6660")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_7322() As String
            Get
                Return ResourceManager.GetString("Text_Res_7322")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_5475_5705_Moduli_PressoFless__() As String
            Get
                Return ResourceManager.GetString("Text_Res_5475_5705_Moduli_PressoFless__")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_7259_7275_7285_Moduli_MisteIn_() As String
            Get
                Return ResourceManager.GetString("Text_Res_7259_7275_7285_Moduli_MisteIn_")
            End Get
        End Property

        Friend ReadOnly Property Text_Res_15_4_7323_Moduli_Legno_Fless__() As String
            Get
                Return ResourceManager.GetString("Text_Res_15_4_7323_Moduli_Legno_Fless__")
            End Get
        End Property

        ''' <summary>
        ''' The images Calendario and Calendario2 are not in the repository: asked for by name, each is a
        ''' blank 16×16 bitmap made when requested.
        ''' </summary>
        Private Class PlaceholderImages
            Inherits Global.System.Resources.ResourceManager

            Public Sub New(ByVal baseName As String, ByVal assembly As Global.System.Reflection.Assembly)
                MyBase.New(baseName, assembly)
            End Sub

            Public Overrides Function GetObject(ByVal name As String) As Object
                Return GetObject(name, Nothing)
            End Function

            Public Overrides Function GetObject(ByVal name As String, ByVal culture As Global.System.Globalization.CultureInfo) As Object
                If name = "Calendario" OrElse name = "Calendario2" Then Return New Global.System.Drawing.Bitmap(16, 16)
                Return MyBase.GetObject(name, culture)
            End Function
        End Class

    End Module

End Namespace
