''' <summary>
''' Builds a table of reference-ratio reduction factors, where each entry pairs a resource-text
''' name, a factor and a resource-text group. It also sets default, maximum and minimum factor
''' values. ResistanceTable stays Nothing until ResistanceCactorTableInizialized runs, and each call
''' replaces it with a new collection.
''' </summary>
Module ResistanceTables
    ''' <summary>
    ''' Set only by ResistanceCactorTableInizialized, to 0.5, 0.9 and 0.5, as fixed values rather
    ''' than values taken from the table, whose factors span 0.45 to 0.9. They stay 0 until it runs.
    ''' </summary>
    Public DefaultResistance, MaxResistance, MinResistance As Single

    Public ResistanceTable As Collection 'Collezione che recupera il fattore di riduzione del rapporto di riferimento secondo la normativa vigente


    Public Sub ResistanceCactorTableInizialized()
#If 1 Then
        ' Entries are added without keys, so they are read by 1-based position or by iteration in
        ' this order: six entries of the first group, four of the second, then one of the third.
        ResistanceTable = New Collection
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_5710, 0.5, My.Resources.Text_Res_5475_5705_Moduli_PressoFless__))
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_5560, 0.5, My.Resources.Text_Res_5475_5705_Moduli_PressoFless__))
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_6774, 0.5, My.Resources.Text_Res_5475_5705_Moduli_PressoFless__))
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_6775, 0.45, My.Resources.Text_Res_5475_5705_Moduli_PressoFless__))
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_6932, 0.45, My.Resources.Text_Res_5475_5705_Moduli_PressoFless__))
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_6773, 0.55, My.Resources.Text_Res_5475_5705_Moduli_PressoFless__))

        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_6650, 0.9, My.Resources.Text_Res_7259_7275_7285_Moduli_MisteIn_))
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_6696, 0.8, My.Resources.Text_Res_7259_7275_7285_Moduli_MisteIn_))
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_6652, 0.85, My.Resources.Text_Res_7259_7275_7285_Moduli_MisteIn_))
        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_6660, 0.9, My.Resources.Text_Res_7259_7275_7285_Moduli_MisteIn_))

        ResistanceTable.Add(New ResistanceEntry(My.Resources.Text_Res_7322, 0.5, My.Resources.Text_Res_15_4_7323_Moduli_Legno_Fless__))

        DefaultResistance = 0.5
        MaxResistance = 0.9
        MinResistance = 0.5


#End If
    End Sub


    ''' <summary>
    ''' Value type holding one table row. The constructor sets all three fields, and each property
    ''' reads or writes one of them.
    ''' </summary>
    Public Structure ResistanceEntry

        Private _fattore_rapporto_rif As Single
        Private _IdRapporto As String
        Private _tipo_di_rottura As String

        ''' <summary>
        ''' Arguments come in the order name, factor, group text, which differs from the order of
        ''' the fields.
        ''' </summary>
        Sub New(ByVal IdRapporto As String, ByVal fattore_rapporto_rif As Single, ByVal tipo_di_rottura As String)
            _fattore_rapporto_rif = fattore_rapporto_rif
            _IdRapporto = IdRapporto
            _tipo_di_rottura = tipo_di_rottura
        End Sub


        Public Property Name As String
            Get
                Return _IdRapporto
            End Get
            Set(value As String)
                _IdRapporto = value
            End Set
        End Property

        Public Property Factor As Single
            Get
                Return _fattore_rapporto_rif
            End Get
            Set(value As Single)
                _fattore_rapporto_rif = value
            End Set
        End Property

        Public Property Standard As String
            Get
                Return _tipo_di_rottura
            End Get
            Set(value As String)
                _tipo_di_rottura = value
            End Set
        End Property

    End Structure


End Module
