Module Database

    '-- Variabili globali.
    Public CONN As New ADODB.Connection    ' La connessione ADO.
    Public RS As New ADODB.Recordset    ' Il recordset ADO.

    ''' <summary>
    ''' Creazione della connessione.
    ''' </summary>
    ''' <param name="Connessione">ADODB.Connection. Connessione da gestire.</param>
    Public Function Conn_Crea(ByRef Connessione As ADODB.Connection)
        ' The parameter is ByRef so the caller's variable, such as CONN, receives the new object;
        ' with ByVal only the local copy would change.
        Connessione = New ADODB.Connection

    End Function

    ''' <summary>
    '''  Impostazione della stringa di connessione al database Access.
    ''' </summary>
    ''' <param name="Connessione">ADODB.Connection. Connessione da gestire.</param>
    ''' <param name="Percorso">Stringa. Percorso del DB da aprire.</param>
    Public Function Conn_Percorso(ByVal Connessione As ADODB.Connection, ByVal Percorso As String)
        ' The path sits in single quotes so that characters such as ';' inside it stay part of the
        ' Data Source value; an apostrophe in it is doubled, as the quoting asks.
        Connessione.ConnectionString = "Provider=" & _
          "Microsoft.Jet.OLEDB.4.0;" & _
          "Data Source='" & Replace(Percorso, "'", "''") & "';"
    End Function

    ''' <summary>
    ''' Apertura della connessione.
    ''' </summary>
    ''' <param name="Connessione">ADODB.Connection. Connessione da gestire.</param>
    Public Function Conn_Apri(ByVal Connessione As ADODB.Connection)
        Connessione.Open()

    End Function

    ''' <summary>
    ''' Chiusura della connessione.
    ''' </summary>
    ''' <param name="Connessione">ADODB.Connection. Connessione da gestire.</param>
    Public Function Conn_Chiudi(ByVal Connessione As ADODB.Connection)
        Connessione.Close()

    End Function

    ''' <summary>
    ''' Distruzione della connessione.
    ''' </summary>
    ''' <param name="Connessione">ADODB.Connection. Connessione da gestire.</param>
    Public Function Conn_Distruggi(ByRef Connessione As ADODB.Connection)
        ' ByRef, as in Conn_Crea, so that the caller's variable, such as CONN, is cleared.
        Connessione = Nothing

    End Function

    ''' <summary>
    ''' Creazione, impostazione stringa di connessione al database Access, apertura della connessione.
    ''' </summary>
    ''' <param name="Percorso">Stringa. Percorso del DB da aprire.</param>
    Public Function Conn_CreaApri(ByVal Percorso As String)
        ' Order matters: the connection string is read at Open, so it must be set before
        ' Conn_Apri. Any connection already held in CONN is replaced, not closed.
        Conn_Crea(CONN)
        Conn_Percorso(CONN, Percorso)
        Conn_Apri(CONN)

    End Function

    ''' <summary>
    ''' Chiusura e distruzione della connessione.
    ''' </summary>
    Public Function Conn_ChiudiDistruggi()
        ' Close raises an error on a connection that is not open, so Conn_CreaApri must have
        ' succeeded first.
        Conn_Chiudi(CONN)
        Conn_Distruggi(CONN)

    End Function

    ''' <summary>
    ''' Creazione del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    Public Function RS_Crea(ByRef Recordset As ADODB.Recordset)
        ' ByRef for the same reason as Conn_Crea: the caller's variable gets the new recordset.
        Recordset = New ADODB.Recordset

    End Function

    ''' <summary>
    ''' Apertura del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    ''' <param name="Connessione">ADODB.Connection. Connessione da utilizzare.</param>
    ''' <param name="STSQL">Stringa. Query SQL del recordset.</param>
    Public Function RS_Apri(ByRef Recordset As ADODB.Recordset, ByVal Connessione As ADODB.Connection, ByVal STSQL As String) As Object
        With Recordset
            ' Opening an already open recordset raises an error. With no cursor options given, ADO
            ' defaults to a forward-only, read-only cursor, so moving backwards or to the last
            ' record may fail unless the cursor type is set before this call.
            .Open(STSQL, Connessione)
        End With
        ' This is the same object as the ByRef argument.
        Return Recordset
    End Function

    ''' <summary>
    ''' Chiusura del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    Public Function RS_Chiudi(ByVal Recordset As ADODB.Recordset)
        Recordset.Close()

    End Function

    ''' <summary>
    ''' Distruzione del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    Public Function RS_Distruggi(ByRef Recordset As ADODB.Recordset)
        Recordset = Nothing

    End Function

    ''' <summary>
    ''' Verifica della fine del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    Public Function RS_End(ByVal Recordset As ADODB.Recordset) As Boolean
        ' Same result as RS_FineSN. EOF and BOF are both True when the query returns no rows.
        RS_End = Recordset.EOF
    End Function

    ''' <summary>
    ''' Spostamento al record successivo del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    Public Function RS_Next(ByVal Recordset As ADODB.Recordset)
        ' MoveNext raises an error when EOF is already True, so check RS_End first.
        Recordset.MoveNext()

    End Function

    ''' <summary>
    ''' Spostamento al record precedente del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    Public Function RS_Prev(ByVal Recordset As ADODB.Recordset)
        ' MovePrevious raises an error when BOF is already True.
        Recordset.MovePrevious()

    End Function

    ''' <summary>
    ''' Posizionamento al primo record del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    Public Function RS_Inizio(ByVal Recordset As ADODB.Recordset)
        Recordset.MoveFirst()

    End Function

    ''' <summary>
    ''' Posizionamento all'ultimo record del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    Public Function RS_Fine(ByVal Recordset As ADODB.Recordset)
        Recordset.MoveLast()

    End Function

    ''' <summary>
    ''' Verifica il raggiungimento della fine del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    ''' <remarks> Restituisce Boolean</remarks>
    Public Function RS_FineSN(ByVal Recordset As ADODB.Recordset) As Boolean
        RS_FineSN = Recordset.EOF
    End Function

    ''' <summary>
    ''' Verifica del raggiungimento dell'inizio del recordset.
    ''' </summary>
    ''' <param name="Recordset">ADODB.Recordset. Recordset da gestire.</param>
    ''' <remarks>Restituisce Boolean</remarks>
    Public Function RS_InizioSN(ByVal Recordset As ADODB.Recordset) As Boolean
        RS_InizioSN = Recordset.BOF
    End Function

End Module
