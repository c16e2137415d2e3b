Imports Dormeto.Standard.Geo.Classi.Campi

Namespace Classi
''' <summary>
''' Holds six EQU_A1_A2 records, one per load group and effect, for 6 × 3 = 18 factors.
''' </summary>
Public Class GFA_class
    Inherits CodiceDescr

    ''' <summary>
    ''' For each group the favourable record comes before the unfavourable one: G1, then G2, then Q.
    ''' All six share one type, so a swapped argument compiles. None is checked for Nothing.
    ''' </summary>
    Sub New(codice As String, descr As String, g1_F As EQU_A1_A2, g1_SF As EQU_A1_A2, g2_F As EQU_A1_A2, g2_SF As EQU_A1_A2, q_F As EQU_A1_A2, q_SF As EQU_A1_A2)
        MyBase.New(codice, descr)
        Me.G1_F = g1_F
        Me.G1_SF = g1_SF
        Me.G2_F = g2_F
        Me.G2_SF = g2_SF
        Me.Q_F = q_F
        Me.Q_SF = q_SF
    End Sub

#Region "Proprieta'"
    ''' <summary>
    ''' Resistenze per il Calcolo della FS. EQU, A1, A2 Carichi Permanenti Favorevoli.
    ''' </summary>
    ''' <returns>Classe EQU_A1_A2</returns>
    Public ReadOnly Property G1_F As EQU_A1_A2

    ''' <summary>
    ''' Resistenze per il Calcolo della FS. EQU, A1, A2 Carichi Permanenti Sfavorevoli.
    ''' </summary>
    ''' <returns>Classe EQU_A1_A2</returns>
    Public ReadOnly Property G1_SF As EQU_A1_A2

    ''' <summary>
    ''' Resistenze per il Calcolo della FS. EQU, A1, A2 Carichi Variabili Favorevoli.
    ''' </summary>
    ''' <returns>Classe EQU_A1_A2</returns>
    Public ReadOnly Property G2_F As EQU_A1_A2

    ''' <summary>
    ''' Resistenze per il Calcolo della FS. EQU, A1, A2 Carichi Variabili Sfavorevoli.
    ''' </summary>
    ''' <returns>Classe EQU_A1_A2</returns>
    Public ReadOnly Property G2_SF As EQU_A1_A2

    ''' <summary>
    ''' Resistenze per il Calcolo della FS. EQU, A1, A2 Carichi Variabili.
    ''' </summary>
    ''' <returns>Classe EQU_A1_A2</returns>
    Public ReadOnly Property Q_F As EQU_A1_A2

    ''' <summary>
    ''' Resistenze per il Calcolo della FS. EQU, A1, A2 Carichi Variabili.
    ''' </summary>
    ''' <returns>Classe EQU_A1_A2</returns>
    Public ReadOnly Property Q_SF As EQU_A1_A2

#End Region

End Class
End Namespace
