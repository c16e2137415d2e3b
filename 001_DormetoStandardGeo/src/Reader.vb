' Loads standard definitions from semicolon-separated .csv files kept in one folder, one file per
' standard, and lists the names of the standards that are available. The folder is set through
' Path, which the constructor calls, so an instance always starts with an existing directory.
' CaricaNormativa finds the file by name and walks it line by line. When a line's first column
' matches a known section key, the same StreamReader is handed to a section loader, which reads a
' fixed number of data rows and stores the object it builds on the Normativa. The GR-style loaders
' share LoadBaseGR to parse cells that hold one number or two joined by a pipe, and each loader
' turns any parsing failure into an ArgumentException that names the section.
Imports System.IO

Public Class Reader

    ''' <summary>
    ''' Set only by the Path setter, which the constructor runs, so it is never Nothing on a
    ''' constructed instance; the folder is not checked again afterwards, so if it disappears later
    ''' GetFiles throws.
    ''' </summary>
    Private m_percorso_Cartella As DirectoryInfo


    ''' <summary>
    ''' Estensione dei file contenenti le normative da caricare
    ''' </summary>
    Const FILE_SEARCH_PATTERN As String = "*.csv"

    ''' <summary>
    ''' Carattere di separazione colonne
    ''' </summary>
    Const CARATTERE_SEPARAZIONE_COLONNE As String = ";"


    ''' <summary>
    ''' Separates the two values of a paired cell, as in "0.5|0.7"; only LoadBaseGR uses it, on
    ''' columns 3 to 6 of GR rows.
    ''' </summary>
    Const CARATTERE_SEPARAZIONE_RIGHE As String = "|"

    ''' <summary>
    ''' Fails with ArgumentException through the Path setter when the folder does not exist, so no
    ''' Reader is created without a valid directory.
    ''' </summary>
    Public Sub New(ByVal path As String)

        Me.Path = path

    End Sub


    ''' <summary>
    ''' Returns the names of the .csv files in the folder without their extension, which are the
    ''' names CaricaNormativa accepts. For an empty folder files.Length is 0, so lista gets upper
    ''' bound -1 and an empty array is returned rather than Nothing. The order follows GetFiles,
    ''' which does not promise any sorting.
    ''' </summary>
    Public Function ElencoNormative() As String()

        Dim files As FileInfo() = m_percorso_Cartella.GetFiles(FILE_SEARCH_PATTERN)
        Dim lista(files.Length - 1) As String
        Dim i As Integer = 0

        For Each file As FileInfo In files

            lista(i) = System.IO.Path.GetFileNameWithoutExtension(file.Name)
            i += 1

        Next

        Return lista

    End Function


    ''' <summary>
    ''' Percorso della cartella con le normative
    ''' </summary>
    Public Property Path() As String

        Get

            Return m_percorso_Cartella.FullName

        End Get
        Set(ByVal Value As String)

            ' Directory.Exists is false for a missing folder, an empty string or a path to a file,
            ' so all of these throw; the message is the resource text with Value formatted into
            ' it.
            If Value Is Nothing OrElse Directory.Exists(Value) = False Then

                Throw New ArgumentException(String.Format(My.Resources.percorso_cartella_statico_non_valido, Value))

            Else

                m_percorso_Cartella = New DirectoryInfo(Value)

            End If

        End Set

    End Property

    ''' <summary>
    ''' Carica la normativa in memoria
    ''' </summary>
    ''' <param name="nome">Nome della normativa</param>
    ''' <returns>Normativa</returns>
    Public Function CaricaNormativa(ByVal nome As String) As Normativa

        ' file su cui lavorare
        Dim fd As FileInfo = Nothing

        ' elencho tutti i file contenuti nella cartella
        Dim files As FileInfo() = m_percorso_Cartella.GetFiles(FILE_SEARCH_PATTERN)


        Dim i As Integer = 0
        ' Looks for the file whose name without extension equals nome exactly; String.Equals is
        ' ordinal and case-sensitive, so "Abc" does not match "abc.csv", and a Nothing nome never
        ' matches. fd is cleared after each failed comparison, so when no file matches it ends as
        ' Nothing and the check below throws; without that reset fd would keep the last file and
        ' load the wrong standard.
        Do While i < files.Length

            ' inzializzo considerando il file corrente
            fd = files(i)

            ' controllo: il nome del file è quella della normativa richiesata?
            If (System.IO.Path.GetFileNameWithoutExtension(fd.Name).Equals(nome)) Then

                ' Exits with fd still pointing at the matching file.
                Exit Do

            End If

            ' inzializzo a nothing
            fd = Nothing

            i += 1

        Loop

        ' controllo se è stata trovata la normativa richiesta
        If fd Is Nothing Then Throw New ArgumentException(String.Format(My.Resources.impossibile_trovare_normativa, nome, Path))

        ' imposto nome normativa
        Dim normativa As New Normativa(nome)

        ' apro in lettura il file 
        Using sr As New StreamReader(fd.FullName)

            ' sezioni attese nel file
            Dim contatore As Int16 = 16

            ' continuo a leggere il file
            ' fino a fine file
            Dim riga As String = ReadLine(sr)

            ' Only header lines are read here, through the ReadLine helper that skips "--" lines.
            ' The data rows are read inside the loaders, so after a loader returns, the next line
            ' read should be the next header. contatore starts at 16, one for each Case, and each
            ' recognised header subtracts one. A header repeated once while another is missing
            ' still nets zero, and the second occurrence replaces the first on normativa.
            While (riga IsNot Nothing)

                Dim tmp_array() As String = riga.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)
                ' A line whose trimmed first column matches no key falls through the Select and
                ' leaves contatore unchanged; this includes extra data rows left over after a
                ' loader.
                Select Case tmp_array(0).Trim()

                    Case My.Resources.GEO_M_FILE_NAME3

                        ' Reads the next four rows as geotechnical pairs.
                        LoadGeo_M(normativa, sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.GEO_EQU_FILE_NAME
                        ' Reads the next six rows.
                        LoadGFA(normativa, sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.GR_upl_FILE_NAME
                        ' Reads the next six rows, each with a single value.
                        LoadGFA_UPL(normativa, sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.GR_SA_FILE_NAME

                        ' LoadGR reads a single row; the same loader fills GR_SA, GR_EF, GR_AG,
                        ' GR_A and CP_CT, which differ only by their header key.
                        normativa.GR_SA = LoadGR(sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.GR_SW_SI_FILE_NAME
                        normativa.GR_EF = LoadGR(sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.CR_FP_FILE_NAME
                        ' LoadCR_FP reads four GR rows and serves three keys, filling CR_FP,
                        ' CPFP_R and CPFP_RE.
                        normativa.CR_FP = LoadCR_FP(sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.CRPFP_R_FILE_NAME
                        normativa.CPFP_R = LoadCR_FP(sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.CR_CFPFP_R_E
                        normativa.CPFP_RE = LoadCR_FP(sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.GR_SW_FILE_NAME
                        ' gestisce il caricamento della normativa
                        LoadGR_SW(normativa, sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.GR_SF_FILE_NAME
                        ' Reads two GR rows.
                        LoadGR_SF(normativa, sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.GR_AG_FILE_NAME
                        normativa.GR_AG = LoadGR(sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.GR_A_FILE_NAME
                        normativa.GR_A = LoadGR(sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.FCP_PP_FILE_NAME
                        ' Each of the three FCP loaders reads two rows: PP and DPP have five
                        ' numeric columns, VI has seven.
                        LoadFCP_PP(normativa, sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.FCP_VI_FILE_NAME
                        LoadFCP_VI(normativa, sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.FCP_DPP_FILE_NAME
                        LoadFCP_DPP(normativa, sr, tmp_array)
                        contatore -= 1

                    Case My.Resources.CP_CT_FILE_NAME
                        normativa.CP_CT = LoadGR(sr, tmp_array)
                        contatore -= 1

                End Select

                ' lettura riga successiva
                riga = ReadLine(sr)

            End While

            ' controllo che siano state caricate tutte le sezioni
            If contatore <> 0 Then Throw New ArgumentException("Normativa incompleta")

            sr.Close()
            sr.Dispose()

        End Using

        ' Reached only when the section count has come back to zero; an exception from any loader
        ' leaves the Using block, which still disposes the reader.
        Return normativa

    End Function


    ''' <summary>
    ''' Returns the next line whose trimmed text does not begin with "--", or Nothing at end of
    ''' file. Blank lines are returned rather than skipped, so they are matched as headers like any
    ''' other line. Only the header loop uses this helper; the loaders call sr.ReadLine directly, so
    ''' a "--" line between a header and its rows is read as data.
    ''' </summary>
    Private Function ReadLine(ByRef sr As StreamReader) As String

        Dim riga As String = sr.ReadLine()


        Do While riga IsNot Nothing

            ' Because of Trim, indented lines such as "   -- note" are skipped as well.
            If riga.Trim().StartsWith("--") = False Then Return riga

            riga = sr.ReadLine()

        Loop

        Return Nothing

    End Function

    ''' <summary>
    ''' Crea coppie geotecniche
    ''' </summary>
    Private Sub LoadGeo_M(ByRef Normativa As Normativa, ByRef sr As StreamReader, ByRef tmp_array() As String)

        ' Reads exactly four rows after the header. In each row column 0 is ignored, the trimmed
        ' column 2 and column 1 are passed in that order, and columns 3 and 4 go through Val. Val
        ' reads a leading number with a dot as decimal separator and gives 0 for non-numeric text,
        ' so "1,5" becomes 1. The header's first two columns supply the section name and the GR
        ' label.
        Dim coppie_geotecniche As New Queue(Of Classi.Campi.M1M2)
        Dim riga As String
        Dim nome As String = tmp_array(0).Trim()

        Try

            ' Kept inside the Try, so a header with only one column fails as this section;
            ' tmp_array(0) above always exists because Split returns at least one element.
            Dim GR As String = tmp_array(1).Trim()
            Dim k As Single = 0

            Do


                riga = sr.ReadLine()

                tmp_array = riga.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

                ' campi m1 e m2
                coppie_geotecniche.Enqueue(New Classi.Campi.M1M2(tmp_array(2).Trim(),
                                   tmp_array(1).Trim(),
                                   Val(tmp_array(3)),
                                   Val(tmp_array(4))))

                ' After each increment k is 1, 2, 3 and then 4, and the loop repeats while k is at
                ' most 3, so the body runs four times, once for each Dequeue below.
                k += 1

                ' qui si va in rosso rispetto ai limiti di geostudi+
                ' caricabili nella normativa in uso (es. 4 coppie geotecniche)
            Loop While k <= 3

            ' A Queue keeps file order, so the first row read becomes the first pair argument.
            Normativa.GM_M = New Classi.GM_M_class(nome, GR, coppie_geotecniche.Dequeue(), coppie_geotecniche.Dequeue(), coppie_geotecniche.Dequeue(), coppie_geotecniche.Dequeue())

        Catch ex As Exception

            ' Any failure, such as Split on the Nothing returned at end of file or a row that is
            ' too short, is rethrown as ArgumentException with the resource text followed by the
            ' section name; the caught exception is not attached.
            Throw New ArgumentException(My.Resources.GEO_M_NOT_LOADED + nome)

        End Try

    End Sub


    ''' <summary>
    ''' Same pattern as LoadGeo_M but over six rows, each with three numeric columns, 3 to 5.
    ''' </summary>
    Private Sub LoadGFA(ByRef Normativa As Normativa, ByRef sr As StreamReader, ByRef tmp_array() As String)

        Dim equazione_A1_A2 As New Queue(Of Classi.Campi.EQU_A1_A2)
        Dim riga As String
        Dim nome As String = tmp_array(0).Trim()

        Try

            Dim GR As String = tmp_array(1).Trim()
            Dim k As Single = 0

            Do


                riga = sr.ReadLine()

                tmp_array = riga.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

                equazione_A1_A2.Enqueue(New Classi.Campi.EQU_A1_A2(tmp_array(2).Trim(),
                                   tmp_array(1).Trim(),
                                   Val(tmp_array(3)),
                                   Val(tmp_array(4)),
                                   Val(tmp_array(5))))

                ' The loop ends when k reaches 6, after six rows, one for each Dequeue below.
                k += 1

            Loop While k <= 5

            Normativa.GFA = New Classi.GFA_class(nome, GR, equazione_A1_A2.Dequeue(), equazione_A1_A2.Dequeue(), equazione_A1_A2.Dequeue(), equazione_A1_A2.Dequeue(), equazione_A1_A2.Dequeue(), equazione_A1_A2.Dequeue())

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.GFA_NOT_LOAD + nome)

        End Try

    End Sub


    ''' <summary>
    ''' Six rows like LoadGFA, but each row carries only one numeric column, column 3.
    ''' </summary>
    Private Sub LoadGFA_UPL(ByRef Normativa As Normativa, ByRef sr As StreamReader, ByRef tmp_array() As String)

        Dim equazioneupl As New Queue(Of Classi.Campi.UPL_class)
        Dim riga As String
        Dim nome As String = tmp_array(0).Trim()

        Try

            Dim GR As String = tmp_array(1).Trim()
            Dim k As Single = 0

            Do


                riga = sr.ReadLine()

                tmp_array = riga.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

                equazioneupl.Enqueue(New Classi.Campi.UPL_class(tmp_array(2).Trim(),
                                   tmp_array(1).Trim(),
                                   Val(tmp_array(3))))

                k += 1

            Loop While k <= 5

            Normativa.GFA_UPL = New Classi.GFA_UPL_class(nome, GR, equazioneupl.Dequeue(), equazioneupl.Dequeue(), equazioneupl.Dequeue(), equazioneupl.Dequeue(), equazioneupl.Dequeue(), equazioneupl.Dequeue())

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.GFA_UPL_NOT_LOAD + nome)

        End Try

    End Sub


    ''' <summary>
    '''  Carica generico GR
    ''' </summary>
    ''' <param name="sr">Reader del file</param>
    ''' <param name="tmp_array">Parametri di inizializzazione</param>
    ''' <returns>Oggetto GR</returns>
    Private Function LoadGR(ByVal sr As StreamReader, ByVal tmp_array() As String) As Classi.Campi.GR

        ' Reads one row and passes the header's name and GR label to LoadBaseGR, which writes them
        ' over the row's own columns 2 and 1, so the names in the row are ignored.
        Dim nome As String = tmp_array(0).Trim()

        Try

            Dim GR As String = tmp_array(1).Trim()

            ' At end of file sr.ReadLine returns Nothing and Split throws; the Catch turns that
            ' into the GR_NOT_LOADED message.
            tmp_array = sr.ReadLine.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)
            Return LoadBaseGR(sr, tmp_array, nome, GR)

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.GR_NOT_LOADED + nome)

        End Try

    End Function


    ''' <summary>
    ''' Reads four rows through a label and GoTo: i becomes 1 to 4 and the jump repeats while i is
    ''' at most 3. Unlike LoadGR, each row keeps its own name and GR columns because LoadBaseGR is
    ''' called without overrides.
    ''' </summary>
    Private Function LoadCR_FP(ByVal sr As StreamReader, ByVal tmp_array() As String) As Classi.CR_CFP_class

        Dim nome As String = tmp_array(0).Trim()
        Dim _Queue As New Queue(Of Classi.Campi.GR)
        Dim GR As String

        Try

            GR = tmp_array(1).Trim()

            ' inizializzo contatore cicli
            Dim i As Int16 = 0
gestioneGR:

            ' Leggo la riga INVARIANT E FINE
            tmp_array = sr.ReadLine.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

            _Queue.Enqueue(LoadBaseGR(sr, tmp_array))

            i += 1

            If i <= 3 Then GoTo gestioneGR

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.CR_CFP_NOT_LOADED + nome)

        End Try

        ' This line is outside the Try, so a failure in the CR_CFP_class constructor is not
        ' wrapped. Any failure inside the Try rethrows before this point, so GR is always assigned
        ' when it is used here.
        Return New Classi.CR_CFP_class(nome, GR, _Queue.Dequeue, _Queue.Dequeue, _Queue.Dequeue, _Queue.Dequeue)

    End Function


    ''' <summary>
    ''' Two rows, each with names in columns 2 and 1 and five numeric columns, 3 to 7; i becomes 1
    ''' and then 2, and the jump repeats only while i is at most 1.
    ''' </summary>
    Private Sub LoadFCP_PP(ByVal Normativa As Normativa, ByVal sr As StreamReader, ByVal tmp_array() As String)


        Dim _Queue As New Queue(Of Classi.Campi.X1X2)
        Dim nome As String = tmp_array(0).Trim()


        Try

            Dim GR As String = tmp_array(1).Trim()

            ' inizializzo contatore cicli
            Dim i As Int16 = 0
gestioneX1X2:

            ' Leggo la riga INVARIANT E FINE
            tmp_array = sr.ReadLine.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

            ' campi x1 e x2
            _Queue.Enqueue(New Classi.Campi.X1X2(tmp_array(2).Trim(),
                                   tmp_array(1).Trim(),
                                   Val(tmp_array(3)),
                                   Val(tmp_array(4)),
                                   Val(tmp_array(5)),
                                   Val(tmp_array(6)),
                                   Val(tmp_array(7))))

            i += 1

            ' se i < 2 torno alla lettura dei file
            If i <= 1 Then GoTo gestioneX1X2

            Normativa.FCP_PP = New Classi.FCP_PP_class(nome, GR, _Queue.Dequeue, _Queue.Dequeue)

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.FCP_PP_NOT_LOADED + nome)

        End Try

    End Sub


    ''' <summary>
    ''' Same two-row layout as LoadFCP_PP, building X5X6 values for FCP_DPP.
    ''' </summary>
    Private Sub LoadFCP_DPP(ByVal Normativa As Normativa, ByVal sr As StreamReader, ByVal tmp_array() As String)

        Dim _Queue As New Queue(Of Classi.Campi.X5X6)
        Dim nome As String = tmp_array(0).Trim()

        Try

            Dim GR As String = tmp_array(1).Trim()


            ' inizializzo contatore cicli
            Dim i As Int16 = 0
gestioneX5X6:

            ' Leggo la riga INVARIANT E FINE
            tmp_array = sr.ReadLine.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

            ' campi x5 e x6
            _Queue.Enqueue(New Classi.Campi.X5X6(tmp_array(2).Trim(),
                                   tmp_array(1).Trim(),
                                   Val(tmp_array(3)),
                                   Val(tmp_array(4)),
                                   Val(tmp_array(5)),
                                   Val(tmp_array(6)),
                                   Val(tmp_array(7))))

            i += 1

            ' se i < 2 torno alla lettura dei file
            If i <= 1 Then GoTo gestioneX5X6

            Normativa.FCP_DPP = New Classi.FCP_DPP_class(nome, GR, _Queue.Dequeue, _Queue.Dequeue)

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.FCP_SF_NOT_LOADED + nome)

        End Try

    End Sub


    ''' <summary>
    ''' Two rows like LoadFCP_PP but with seven numeric columns, 3 to 9, so a row with fewer than
    ''' ten cells fails.
    ''' </summary>
    Private Sub LoadFCP_VI(ByVal Normativa As Normativa, ByVal sr As StreamReader, ByVal tmp_array() As String)

        Dim _Queue As New Queue(Of Classi.Campi.X3X4)
        Dim nome As String = tmp_array(0).Trim()

        Try

            Dim GR As String = tmp_array(1).Trim()

            ' inizializzo contatore cicli
            Dim i As Int16 = 0
gestioneX3X4:

            ' Leggo la riga INVARIANT E FINE
            tmp_array = sr.ReadLine.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

            ' campi x3 e x4
            _Queue.Enqueue(New Classi.Campi.X3X4(tmp_array(2).Trim(),
                                   tmp_array(1).Trim(),
                                   Val(tmp_array(3)),
                                   Val(tmp_array(4)),
                                   Val(tmp_array(5)),
                                   Val(tmp_array(6)),
                                   Val(tmp_array(7)),
                                   Val(tmp_array(8)),
                                   Val(tmp_array(9))))

            i += 1

            ' se i < 2 torno alla lettura dei file
            If i <= 1 Then GoTo gestioneX3X4

            Normativa.FCP_VI = New Classi.FCP_VI_class(nome, GR, _Queue.Dequeue, _Queue.Dequeue)

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.FCP_SI_NOT_LOADED + nome)

        End Try

    End Sub

    ''' <summary>
    ''' Carica il generico GR_SW
    ''' </summary>
    ''' <param name="Normativa">Normativa</param>
    ''' <param name="sr">StreamReader associato</param>
    ''' <param name="tmp_array">Parametri</param>
    Private Sub LoadGR_SW(ByVal Normativa As Normativa, ByVal sr As StreamReader, ByVal tmp_array() As String)

        ' Four GR rows, each keeping its own name and GR columns, stored on GR_SW in file order.
        Dim _Queue As New Queue(Of Classi.Campi.GR)
        Dim nome As String = tmp_array(0).Trim()

        Try

            Dim GR As String = tmp_array(1).Trim()

            ' inizializzo contatore cicli
            Dim i As Int16 = 0
gestioneGR:

            ' Leggo la riga INVARIANT E FINE
            tmp_array = sr.ReadLine.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

            _Queue.Enqueue(LoadBaseGR(sr, tmp_array))

            i += 1

            ' se i < 4 torno alla lettura di altri file
            If i <= 3 Then GoTo gestioneGR

            Normativa.GR_SW = New Classi.GR_SW_class(nome, GR, _Queue.Dequeue, _Queue.Dequeue, _Queue.Dequeue, _Queue.Dequeue)

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.GR_SW_NOT_LOAD + nome)

        End Try

    End Sub

    ''' <summary>
    ''' Carica la parte base del GR
    ''' </summary>
    ''' <param name="sr">Lettore associato al file</param>
    ''' <param name="tmp_array">Array temporaneo</param>
    ''' <returns>Generico GR</returns>
    Private Function LoadBaseGR(ByVal sr As StreamReader,
                                ByVal tmp_array() As String,
                                Optional nome_ As String = Nothing,
                                Optional GR_ As String = Nothing) As Classi.Campi.GR

        ' Columns 3 to 6 hold A, B, J and K, and each cell is either one number or two joined by
        ' "|". A single value fills both slots: "0.5" gives {0.5, 0.5}, "0.5|0.7" gives {0.5,
        ' 0.7}, and an empty cell gives {0, 0} through Val. Three or more parts, such as "1|2|3",
        ' throw an ArgumentException with no message, which the calling loader wraps with its own
        ' section name.
        Dim actor_() As String = tmp_array(3).Split({CARATTERE_SEPARAZIONE_RIGHE}, StringSplitOptions.None)

        If actor_.Length > 2 Then Throw New ArgumentException()

        ' carico A
        Dim A() As Single = {Val(actor_(0)), If(actor_.Length = 1, Val(actor_(0)), Val(actor_(1)))}


        ' carico B
        actor_ = tmp_array(4).Split({CARATTERE_SEPARAZIONE_RIGHE}, StringSplitOptions.None)

        If actor_.Length > 2 Then Throw New ArgumentException()

        Dim B() As Single = {Val(actor_(0)), If(actor_.Length = 1, Val(actor_(0)), Val(actor_(1)))}


        '  carico J 
        actor_ = tmp_array(5).Split({CARATTERE_SEPARAZIONE_RIGHE}, StringSplitOptions.None)

        If actor_.Length > 2 Then Throw New ArgumentException()

        Dim J() As Single = {Val(actor_(0)), If(actor_.Length = 1, Val(actor_(0)), Val(actor_(1)))}


        '  carico K 
        actor_ = tmp_array(6).Split({CARATTERE_SEPARAZIONE_RIGHE}, StringSplitOptions.None)

        If actor_.Length > 2 Then Throw New ArgumentException()

        Dim K() As Single = {Val(actor_(0)), If(actor_.Length = 1, Val(actor_(0)), Val(actor_(1)))}

        '  imposto a valore passato
        If nome_ Is Nothing = False Then tmp_array(2) = nome_



        '  imposto valore del GR_
        If GR_ Is Nothing = False Then tmp_array(1) = GR_

        ' When nome_ and GR_ are given, they have already replaced columns 2 and 1 of the row
        ' array, so the header values win; otherwise the row's own columns are used. A row with
        ' fewer than seven cells fails at tmp_array(6) before reaching this line.
        Return New Classi.Campi.GR(tmp_array(2).Trim, tmp_array(1).Trim, A, B, J, K)

    End Function


    ''' <summary>
    ''' Two GR rows stored on GR_SF in file order, read the same way as in LoadGR_SW.
    ''' </summary>
    Private Sub LoadGR_SF(ByVal Normativa As Normativa, ByVal sr As StreamReader, ByVal tmp_array() As String)

        Dim _Queue As New Queue(Of Classi.Campi.GR)
        Dim nome As String = tmp_array(0).Trim()


        Try

            Dim GR As String = tmp_array(1).Trim()

            ' inizializzo contatore cicli
            Dim i As Int16 = 0
gestioneGR:

            ' Leggo la riga INVARIANT E FINE
            tmp_array = sr.ReadLine.Split({CARATTERE_SEPARAZIONE_COLONNE}, StringSplitOptions.None)

            _Queue.Enqueue(LoadBaseGR(sr, tmp_array))

            i += 1

            ' se i < 2 torno alla lettura di altri file
            If i <= 1 Then GoTo gestioneGR

            Normativa.GR_SF = New Classi.GR_SF_class(nome, GR, _Queue.Dequeue, _Queue.Dequeue)

        Catch ex As Exception

            Throw New ArgumentException(My.Resources.GR_SW_NOT_LOAD + nome)

        End Try


    End Sub


End Class
