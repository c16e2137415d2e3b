''' <summary>
''' Names and constants shared by the forms.
''' </summary>
Public Module ProgramConstants

    Public Const NomeProgramma As String = "LoadCap"

    ''' <summary>
    ''' Holder of the copyright; callers put "Copyright " in front, as the splash screen shows it.
    ''' </summary>
    Public Const Copyright As String = "© Dormeto S.r.l."

    ''' <summary>
    ''' Registry section of the preferences, under ClassPub.Aggiornamenti.KeyReg. The main window
    ''' reads the unit the preferences save from this section.
    ''' </summary>
    Public Const KS As String = "Settings"

    ''' <summary>
    ''' Language codes, compared with the upper-cased current language.
    ''' </summary>
    Public Const LINGUA_ITALIANO As String = "IT"
    Public Const LINGUA_INGLESE As String = "EN"
    Public Const LINGUA_SPAGNOLO As String = "ES"
    Public Const LINGUA_FRANCESE As String = "FR"

    ''' <summary>
    ''' Font family of the dialogs' controls.
    ''' </summary>
    Public Const FONTE_STANDARD As String = "Arial"

    ''' <summary>
    ''' Number formats of the result grids: my_double for depths, thicknesses and factors, myDouble
    ''' for stresses and ratios.
    ''' </summary>
    Public Const my_double As String = "0.00"
    Public Const myDouble As String = "0.000"

    ''' <summary>
    ''' Caption of error messages.
    ''' </summary>
    Public Const strerror As String = "Errore"

    ''' <summary>
    ''' A typed decimal comma is replaced by the point that Val reads.
    ''' </summary>
    Public Const pSeparator As String = ","
    Public Const cSeparator As String = "."

    ''' <summary>
    ''' Caption of information messages.
    ''' </summary>
    Public ReadOnly Property TitleMsgbox As String
        Get
            Return My.Application.Info.Title
        End Get
    End Property

    ''' <summary>
    ''' Captions of the preferences control, by index. Their texts are not in the repository, so
    ''' each index gives its placeholder.
    ''' </summary>
    Public Function rsString(ByVal index As Integer) As String
        Return "[" & index & "]"
    End Function

End Module
