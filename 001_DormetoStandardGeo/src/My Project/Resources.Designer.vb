Namespace My.Resources

    ''' <summary>Reads the strings of My Project\Resources.resx (messages and the section names of the regulation files).</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Dormeto.Standard.Geo.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property percorso_cartella_statico_non_valido() As String
            Get
                Return ResourceManager.GetString("percorso_cartella_statico_non_valido")
            End Get
        End Property

        Friend ReadOnly Property impossibile_trovare_normativa() As String
            Get
                Return ResourceManager.GetString("impossibile_trovare_normativa")
            End Get
        End Property

        Friend ReadOnly Property GEO_M_FILE_NAME3() As String
            Get
                Return ResourceManager.GetString("GEO_M_FILE_NAME3")
            End Get
        End Property

        Friend ReadOnly Property GEO_EQU_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("GEO_EQU_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property GR_upl_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("GR_upl_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property GR_SA_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("GR_SA_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property GR_SW_SI_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("GR_SW_SI_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property CR_FP_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("CR_FP_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property CRPFP_R_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("CRPFP_R_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property CR_CFPFP_R_E() As String
            Get
                Return ResourceManager.GetString("CR_CFPFP_R_E")
            End Get
        End Property

        Friend ReadOnly Property GR_SW_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("GR_SW_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property GR_SF_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("GR_SF_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property GR_AG_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("GR_AG_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property GR_A_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("GR_A_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property FCP_PP_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("FCP_PP_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property FCP_VI_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("FCP_VI_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property FCP_DPP_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("FCP_DPP_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property CP_CT_FILE_NAME() As String
            Get
                Return ResourceManager.GetString("CP_CT_FILE_NAME")
            End Get
        End Property

        Friend ReadOnly Property GEO_M_NOT_LOADED() As String
            Get
                Return ResourceManager.GetString("GEO_M_NOT_LOADED")
            End Get
        End Property

        Friend ReadOnly Property GFA_NOT_LOAD() As String
            Get
                Return ResourceManager.GetString("GFA_NOT_LOAD")
            End Get
        End Property

        Friend ReadOnly Property GFA_UPL_NOT_LOAD() As String
            Get
                Return ResourceManager.GetString("GFA_UPL_NOT_LOAD")
            End Get
        End Property

        Friend ReadOnly Property GR_NOT_LOADED() As String
            Get
                Return ResourceManager.GetString("GR_NOT_LOADED")
            End Get
        End Property

        Friend ReadOnly Property CR_CFP_NOT_LOADED() As String
            Get
                Return ResourceManager.GetString("CR_CFP_NOT_LOADED")
            End Get
        End Property

        Friend ReadOnly Property FCP_PP_NOT_LOADED() As String
            Get
                Return ResourceManager.GetString("FCP_PP_NOT_LOADED")
            End Get
        End Property

        Friend ReadOnly Property FCP_SF_NOT_LOADED() As String
            Get
                Return ResourceManager.GetString("FCP_SF_NOT_LOADED")
            End Get
        End Property

        Friend ReadOnly Property FCP_SI_NOT_LOADED() As String
            Get
                Return ResourceManager.GetString("FCP_SI_NOT_LOADED")
            End Get
        End Property

        Friend ReadOnly Property GR_SW_NOT_LOAD() As String
            Get
                Return ResourceManager.GetString("GR_SW_NOT_LOAD")
            End Get
        End Property

    End Module
End Namespace
