Imports MigraDocCore.DocumentObjectModel

''' <summary>
''' Progetto: clima, condizioni interne, dati dell'edificio con le trasmittanze limite di legge,
''' anagrafica e sezioni comuni della relazione. Ogni programma ne eredita il proprio progetto.
''' </summary>
Public Class ClsProg

    ''' <summary>
    ''' Ambito di applicazione dei requisiti minimi (DM 26/06/2015): il valore è il TabIndex dei
    ''' pulsanti di FrmDatiEdif
    ''' </summary>
    Public Enum TipoIntervento As Byte
        NuovaCons = 0
        AmplEstImpianto = 1
        Ristrutt1 = 2
        Ristrutt2 = 3
        Riqualif = 4
        EsistSenzaLimiti = 5
    End Enum

#Region "proprietà"
    Public Clima As ClsClima
    Public CondInt As ClsCondSup
    ''' <summary>
    ''' Colore dell'applicazione
    ''' </summary>
    Public ApplCol As System.Drawing.Color
    Public Property Descr As String = ""
    ''' <summary>
    ''' Anagrafica del progetto: committente e cantiere
    ''' </summary>
    Public Anagr As New ClsAnagrafica
    ''' <summary>
    ''' Ambito di applicazione, un valore di TipoIntervento
    ''' </summary>
    Public Property TipoInterv As Byte
    ''' <summary>
    ''' 1 per destinazione d'uso privata, 0 per pubblica
    ''' </summary>
    Public Property DestUsoIsPriv As Byte = 1
    ''' <summary>
    ''' Indice in PeriodoLim del periodo della richiesta del titolo abilitativo
    ''' </summary>
    Public Property AnnoLim As Byte
    ''' <summary>
    ''' Verifica anche dei limiti per le detrazioni fiscali
    ''' </summary>
    Public Property Bdetr As Boolean

    ''' <summary>
    ''' Vero se per la zona climatica esistono i limiti per le detrazioni fiscali
    ''' </summary>
    Public ReadOnly Property Bdetrlim As Boolean
        Get
            Return IndZona() >= 0
        End Get
    End Property

    ''' <summary>
    ''' Vero se l'ambito si confronta con l'edificio di riferimento (Appendice A), falso se con i
    ''' limiti delle riqualificazioni (Appendice B)
    ''' </summary>
    Public ReadOnly Property Brif As Boolean
        Get
            Return TipoInterv <= TipoIntervento.Ristrutt1
        End Get
    End Property
#End Region

#Region "trasmittanze limite"
    ' Le tabelle hanno una riga per struttura (0 coperture, 1 pareti, 2 pavimenti) e una colonna per
    ' zona climatica da A a F; dove la norma raggruppa le zone A e B il valore è ripetuto.

    ''' <summary>
    ''' DM 26/06/2015 "requisiti minimi", Allegato 1, Appendice A: trasmittanze dell'edificio di
    ''' riferimento (comprensive dei ponti termici) dal 1 ottobre 2015
    ''' </summary>
    Private Shared ReadOnly mUrif2015 As Double(,) = {
        {0.38, 0.38, 0.36, 0.3, 0.25, 0.23},
        {0.45, 0.45, 0.38, 0.34, 0.3, 0.28},
        {0.46, 0.46, 0.4, 0.32, 0.3, 0.28}}
    ''' <summary>
    ''' DM 26/06/2015, Appendice A: edificio di riferimento dal 1 gennaio 2019 per gli edifici
    ''' pubblici e dal 1 gennaio 2021 per tutti gli altri
    ''' </summary>
    Private Shared ReadOnly mUrif2019 As Double(,) = {
        {0.35, 0.35, 0.33, 0.26, 0.22, 0.2},
        {0.43, 0.43, 0.34, 0.29, 0.26, 0.24},
        {0.44, 0.44, 0.38, 0.29, 0.26, 0.24}}
    ''' <summary>
    ''' DM 26/06/2015, Appendice B: trasmittanze massime delle strutture riqualificate, dal 1
    ''' ottobre 2015
    ''' </summary>
    Private Shared ReadOnly mUlim2015 As Double(,) = {
        {0.34, 0.34, 0.34, 0.28, 0.26, 0.24},
        {0.45, 0.45, 0.4, 0.36, 0.3, 0.28},
        {0.48, 0.48, 0.42, 0.36, 0.31, 0.3}}
    ''' <summary>
    ''' DM 26/06/2015, Appendice B: dal 1 gennaio 2021
    ''' </summary>
    Private Shared ReadOnly mUlim2021 As Double(,) = {
        {0.32, 0.32, 0.32, 0.26, 0.24, 0.22},
        {0.4, 0.4, 0.36, 0.32, 0.28, 0.26},
        {0.42, 0.42, 0.38, 0.32, 0.29, 0.28}}
    ''' <summary>
    ''' DM 26/01/2010, Allegato B: trasmittanze massime per le detrazioni fiscali
    ''' </summary>
    Private Shared ReadOnly mUdetr2010 As Double(,) = {
        {0.32, 0.32, 0.32, 0.26, 0.24, 0.23},
        {0.54, 0.41, 0.34, 0.29, 0.27, 0.26},
        {0.6, 0.46, 0.4, 0.34, 0.3, 0.28}}
    ''' <summary>
    ''' DM 06/08/2020 "requisiti ecobonus", Allegato E: trasmittanze massime per le detrazioni
    ''' fiscali dei lavori iniziati dal 6 ottobre 2020
    ''' </summary>
    Private Shared ReadOnly mUdetr2020 As Double(,) = {
        {0.27, 0.27, 0.27, 0.22, 0.2, 0.19},
        {0.38, 0.38, 0.3, 0.26, 0.23, 0.22},
        {0.4, 0.4, 0.3, 0.28, 0.25, 0.23}}

    ''' <summary>
    ''' Anno d'inizio di ciascun periodo di PeriodoLim: le tabelle dell'edificio di riferimento
    ''' cambiano dal 2019 per gli edifici pubblici e dal 2021 per gli altri, quelle dell'Appendice B
    ''' dal 2021 per tutti
    ''' </summary>
    Private ReadOnly Property AnniPeriodo As Integer()
        Get
            Return If(DestUsoIsPriv = 1, {2015, 2021}, {2015, 2019, 2021})
        End Get
    End Property

    ''' <summary>
    ''' Anno d'inizio del periodo scelto
    ''' </summary>
    Private Function AnnoRif() As Integer
        Dim anni As Integer() = AnniPeriodo
        Return anni(Math.Min(AnnoLim, anni.Length - 1))
    End Function

    ''' <summary>
    ''' Colonna della zona climatica nelle tabelle, -1 se la zona non è tra A e F
    ''' </summary>
    Private Function IndZona() As Integer
        If String.IsNullOrEmpty(Clima?.ZC) Then Return -1
        Return "ABCDEF".IndexOf(Clima.ZC(0))
    End Function

    ''' <summary>
    ''' Valore della tabella per la struttura i nella zona del progetto; 0 se la zona non ha
    ''' colonna, come per i Psi limite
    ''' </summary>
    Private Function ValZona(tab As Double(,), i As Integer) As Double
        Dim z As Integer = IndZona()
        Return If(z < 0, 0, tab(i, z))
    End Function

    ''' <summary>
    ''' Periodi della data di richiesta del titolo abilitativo per la destinazione d'uso scelta
    ''' </summary>
    Public Function PeriodoLim() As String()
        Return AnniPeriodo.Select(Function(a) If(a = 2015, "dal 1 ottobre 2015", $"dal 1 gennaio {a}")).ToArray
    End Function

    ''' <summary>
    ''' Trasmittanza dell'edificio di riferimento [W/m²K] per coperture (0), pareti (1) e pavimenti (2)
    ''' </summary>
    Public ReadOnly Property Urif(i As Integer) As Double
        Get
            Return ValZona(If(AnnoRif() >= 2019, mUrif2019, mUrif2015), i)
        End Get
    End Property

    ''' <summary>
    ''' Trasmittanza massima dei requisiti minimi per le riqualificazioni [W/m²K]
    ''' </summary>
    Public ReadOnly Property Ulim(i As Integer) As Double
        Get
            Return ValZona(If(AnnoRif() >= 2021, mUlim2021, mUlim2015), i)
        End Get
    End Property

    ''' <summary>
    ''' Trasmittanza massima per le detrazioni fiscali [W/m²K]: il DM 06/08/2020 per i periodi dal
    ''' 2021, il DM 26/01/2010 per quelli precedenti
    ''' </summary>
    Public ReadOnly Property Udetr(i As Integer) As Double
        Get
            Return ValZona(If(AnnoRif() >= 2021, mUdetr2020, mUdetr2010), i)
        End Get
    End Property

    Private mPsiLim As List(Of Double(,))
    ''' <summary>
    ''' Psi tabellari per posizione dell'isolante (0 esterno, 1 interno, 2 in intercapedine), con
    ''' una riga per tipo di ponte (|Item2| - 1 di categoriePonti) e una colonna per zona
    ''' climatica da A a F. Nessuna norma pubblicata dà questi valori per zona climatica: le
    ''' categorie hanno tutte tipo 0 (nessun valore limite) e le tabelle non hanno righe.
    ''' </summary>
    Public ReadOnly Property PsiLim As List(Of Double(,))
        Get
            If mPsiLim Is Nothing Then
                Dim nTipi As Integer = ZenvozoStringhe.categoriePonti.Values.Max(Function(x) Math.Abs(x.Item2))
                mPsiLim = Enumerable.Range(0, 3).Select(Function(x) New Double(nTipi - 1, 5) {}).ToList
            End If
            Return mPsiLim
        End Get
    End Property
#End Region

#Region "documenti"
    ''' <summary>
    ''' Stili della relazione: titoli, testo normale, pedici ("ped") e simboli greci ("sym")
    ''' </summary>
    Public Sub DefinisciStili(sec As Section)
        Dim doc As Document = sec.Document
        ' pagina A4 con 17 cm utili, la larghezza delle tabelle della relazione
        sec.PageSetup = doc.DefaultPageSetup.Clone()
        sec.PageSetup.LeftMargin = "2cm"
        sec.PageSetup.RightMargin = "2cm"

        With doc.Styles("Normal").Font
            .Name = "Arial"
            .Size = 9
        End With
        With doc.Styles("Heading1")
            .Font.Size = 14
            .Font.Bold = True
            .ParagraphFormat.Alignment = ParagraphAlignment.Center
            .ParagraphFormat.SpaceBefore = "6pt"
            .ParagraphFormat.SpaceAfter = "6pt"
        End With
        With doc.Styles("Heading2")
            .Font.Size = 12
            .Font.Bold = True
            .ParagraphFormat.SpaceBefore = "12pt"
            .ParagraphFormat.SpaceAfter = "6pt"
            .ParagraphFormat.KeepWithNext = True
        End With
        With doc.Styles("Heading3")
            .Font.Size = 11
            .Font.Bold = True
            .ParagraphFormat.SpaceAfter = "6pt"
            .ParagraphFormat.KeepWithNext = True
        End With
        With doc.Styles("Heading4")
            .Font.Size = 10
            .Font.Bold = True
            .Font.Italic = True
            .ParagraphFormat.SpaceAfter = "3pt"
            .ParagraphFormat.KeepWithNext = True
        End With
        doc.Styles.AddStyle("ped", "DefaultParagraphFont").Font.Subscript = True
        doc.Styles.AddStyle("sym", "DefaultParagraphFont").Font.Name = "Symbol"
    End Sub

    ''' <summary>
    ''' Piè di pagina con il numero della pagina
    ''' </summary>
    Public Sub DefinisciFooter(sec As Section)
        Dim p As Paragraph = sec.Footers.Primary.AddParagraph()
        p.Format.Alignment = ParagraphAlignment.Center
        p.AddText("Pagina ")
        p.AddPageField()
        p.AddText(" di ")
        p.AddNumPagesField()
    End Sub

    ''' <summary>
    ''' Imposta i colori della finestra
    ''' </summary>
    Public Overridable Sub ColForm(ByRef frm As Form)
        frm.BackColor = System.Drawing.Color.White
        ZenvozoForm.ColControlli(frm.Controls)
    End Sub

    ''' <summary>
    ''' Crea il documento della relazione con i dati di progetto
    ''' </summary>
    Public Overridable Function CreaDoc() As Document
        Dim doc As New Document
        Dim sec As Section = doc.AddSection()
        DefinisciStili(sec)
        ScriviDatiProg(sec)
        DefinisciFooter(sec)
        Return doc
    End Function

    ''' <summary>
    ''' Tabella a due colonne, voce e valore
    ''' </summary>
    Private Shared Function TabDati(sec As Section) As Tables.Table
        Dim t As Tables.Table = sec.AddTable
        t.Borders.Width = 1
        t.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        t.AddColumn("7cm").Shading.Color = ZenvozoRtfRep.lightGray
        t.AddColumn("10cm")
        Return t
    End Function

    Private Shared Sub RigaDati(t As Tables.Table, voce As String, valore As String)
        Dim r As Tables.Row = t.AddRow
        r(0).AddParagraph(voce)
        r(1).AddParagraph(valore)
    End Sub

    ''' <summary>
    ''' Scrive la descrizione e l'anagrafica del progetto
    ''' </summary>
    Public Sub ScriviDatiProg(ByRef sec As Section)
        sec.AddParagraph("DATI DI PROGETTO", "Heading2")
        Dim t As Tables.Table = TabDati(sec)
        RigaDati(t, "Descrizione", Descr)
        RigaDati(t, "Committente", Anagr.Committente)
        RigaDati(t, "Indirizzo", Anagr.Indirizzo)
        RigaDati(t, "Comune", Anagr.Comune)
        RigaDati(t, "Progettista", Anagr.Progettista)
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    ''' <summary>
    ''' Scrive l'intestazione della legenda: una tabella con la sola riga dei titoli, a cui il
    ''' programma aggiunge le grandezze
    ''' </summary>
    Public Overridable Sub ScriviLegenda(ByRef sec As Section)
        sec.AddParagraph("LEGENDA", "Heading2")
        Dim t As Tables.Table = sec.AddTable
        t.Borders.Width = 1
        t.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        t.AddColumn("10cm")
        t.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Center
        t.AddColumn("4cm").Format.Alignment = ParagraphAlignment.Center
        Dim r As Tables.Row = t.AddRow
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r(0).AddParagraph("Grandezza")
        r(1).AddParagraph("Simbolo")
        r(2).AddParagraph("Unità di misura")
    End Sub

    ''' <summary>
    ''' Scrive la località e i suoi dati climatici
    ''' </summary>
    Public Overridable Sub ScriviClima(ByRef sec As Section)
        sec.AddParagraph("DATI CLIMATICI ESTERNI", "Heading2")
        Dim t As Tables.Table = TabDati(sec)
        RigaDati(t, "Località", $"{Clima.Comune} ({Clima.Prov})")
        RigaDati(t, "Altitudine [m]", Clima.Alt.ToString("0"))
        RigaDati(t, "Zona climatica", Clima.ZC)
        RigaDati(t, "Gradi giorno", Clima.GG.ToString("0"))
    End Sub

    ''' <summary>
    ''' Scrive le condizioni interne e i mesi critici per muffa e condensa
    ''' </summary>
    Public Sub ScriviClimaInt(ByRef sec As Section)
        sec.AddParagraph("DATI CLIMATICI INTERNI", "Heading2")
        Dim t As Tables.Table = TabDati(sec)
        With CondInt
            Select Case .TipoCalcSup
                Case 0
                    RigaDati(t, "Classe di concentrazione del vapore all'interno", $"Classe {(.IndClass)}")
                Case 1
                    RigaDati(t, "Temperatura interna [°C]", .Tint.ToString("0.0"))
                    RigaDati(t, "Umidità relativa interna [%]", .PhiI.ToString("0.0"))
                Case 2
                    RigaDati(t, "Temperatura interna [°C]", .Tint.ToString("0.0"))
                    RigaDati(t, "Produzione di vapore [kg/h]", .G.ToString("0.000"))
                    RigaDati(t, "Volume dell'ambiente [m³]", .Vol.ToString("0.0"))
                    RigaDati(t, "Ricambi d'aria [1/h]", If(.Nconst = 1, .RicAria.ToString("0.00"), $"n = {(.RicAria0)} + {(.RicAria1)}·T"))
            End Select
            ' un mese 0 o una resistenza negativa non hanno risultato, come in FrmClimaInt
            RigaDati(t, "Mese critico per il rischio muffa", If(.IndMese80 = 0, "---", ZenvozoUtil.Mese(.IndMese80)))
            RigaDati(t, "Resistenza minima per evitare rischio muffa [m²K/W]", If(.IndMese80 = 0 OrElse .ResMin80 < 0, "---", .ResMin80.ToString("0.000")))
            RigaDati(t, "Mese critico per la condensa", If(.IndMese100 = 0, "---", ZenvozoUtil.Mese(.IndMese100)))
            RigaDati(t, "Resistenza minima per evitare condensa [m²K/W]", If(.IndMese100 = 0 OrElse .ResMin100 < 0, "---", .ResMin100.ToString("0.000")))
        End With
        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    ''' <summary>
    ''' Scrive l'ambito di applicazione dei requisiti minimi
    ''' </summary>
    Public Overridable Sub ScriviDatiEdif(ByRef sec As Section)
        Dim ambiti As String() = {"Nuova costruzione, demolizione e ricostruzione, ampliamento con nuovo impianto",
            "Ampliamento con estensione di impianto", "Ristrutturazione importante di 1° livello",
            "Ristrutturazione importante di 2° livello", "Riqualificazione energetica",
            "Edificio esistente senza necessità di confronto con i limiti"}
        sec.AddParagraph("DATI DELL'EDIFICIO", "Heading2")
        Dim t As Tables.Table = TabDati(sec)
        RigaDati(t, "Ambito di applicazione", ambiti(TipoInterv))
        RigaDati(t, "Destinazione d'uso", If(DestUsoIsPriv = 1, "Privato", "Pubblico"))
        Dim periodi As String() = PeriodoLim()
        RigaDati(t, "Data di richiesta titolo abilitativo", periodi(Math.Min(AnnoLim, periodi.Length - 1)))
        RigaDati(t, "Zona climatica", Clima.ZC)
    End Sub
#End Region

#Region "archivio"
    ''' <summary>
    ''' Legge i dati di base del progetto dalla riga della tabella prog
    ''' </summary>
    Public Overridable Sub Apri(DR As IDataReader)
        Descr = DR("descr").ToString
        TipoInterv = CByte(DR("tipoProg"))
        Bdetr = CBool(DR("bDetr"))
        DestUsoIsPriv = CByte(DR("destUso"))
        AnnoLim = CByte(DR("annoLim"))
    End Sub

    ''' <summary>
    ''' Apre anagrafica e dati di base da un archivio SQLite
    ''' </summary>
    Public Overridable Function ApriAsync(cnn As SQLiteConnection) As Task(Of ClsProg)
        Return ApriDati(cnn, Sub() Anagr.Apri(cnn))
    End Function

    ''' <summary>
    ''' Apre anagrafica e dati di base da un archivio Access
    ''' </summary>
    Public Overridable Function ApriAsync(cnn As OleDbConnection) As Task(Of ClsProg)
        Return ApriDati(cnn, Sub() Anagr.Apri(cnn))
    End Function

    ''' <summary>
    ''' Apre la connessione, legge l'anagrafica e la prima riga della tabella prog
    ''' </summary>
    Private Async Function ApriDati(cnn As Common.DbConnection, apriAnagr As Action) As Task(Of ClsProg)
        Await cnn.OpenAsync()
        Try
            apriAnagr()
            Using cmd As IDbCommand = cnn.CreateCommand
                cmd.CommandText = "SELECT * FROM prog"
                Using dr As IDataReader = cmd.ExecuteReader
                    If dr.Read Then Apri(dr)
                End Using
            End Using
        Finally
            cnn.Close()
        End Try
        Return Me
    End Function

    ''' <summary>
    ''' Salva dati di base e anagrafica in un archivio Access con le tabelle del progetto vuote
    ''' </summary>
    Public Overridable Async Function SalvaAsync(cnn As OleDbConnection) As Task
        Await cnn.OpenAsync()
        Try
            Dim cmd As New OleDbCommand("INSERT INTO prog (descr, tipoProg, bDetr, destUso, annoLim) VALUES (@descr, @tipoProg, @bDetr, @destUso, @annoLim)", cnn)
            With cmd.Parameters
                .AddWithValue("@descr", Descr)
                .AddWithValue("@tipoProg", TipoInterv)
                .AddWithValue("@bDetr", Bdetr)
                .AddWithValue("@destUso", DestUsoIsPriv)
                .AddWithValue("@annoLim", AnnoLim)
            End With
            cmd.ExecuteNonQuery()
            Anagr.Salva(cnn)
        Finally
            cnn.Close()
        End Try
    End Function
#End Region

End Class

''' <summary>
''' Anagrafica del progetto: committente, indirizzo e comune del cantiere, progettista. Sta nella
''' tabella anagrafica del file di progetto, una sola riga.
''' </summary>
Public Class ClsAnagrafica

    Public Property Committente As String = ""
    Public Property Indirizzo As String = ""
    Public Property Comune As String = ""
    Public Property Progettista As String = ""

    ''' <summary>
    ''' Legge l'anagrafica da un archivio SQLite aperto; un archivio senza la tabella anagrafica la
    ''' lascia vuota
    ''' </summary>
    Public Sub Apri(cnn As SQLiteConnection)
        Dim cmd As New SQLiteCommand("SELECT COUNT(*) FROM sqlite_master WHERE type = 'table' AND name = 'anagrafica'", cnn)
        If CInt(cmd.ExecuteScalar()) > 0 Then Leggi(cnn)
    End Sub

    ''' <summary>
    ''' Legge l'anagrafica da un archivio Access aperto
    ''' </summary>
    Public Sub Apri(cnn As OleDbConnection)
        Leggi(cnn)
    End Sub

    Private Sub Leggi(cnn As IDbConnection)
        Using cmd As IDbCommand = cnn.CreateCommand
            cmd.CommandText = "SELECT * FROM anagrafica"
            Using dr As IDataReader = cmd.ExecuteReader
                If dr.Read Then
                    Committente = dr("committente").ToString
                    Indirizzo = dr("indirizzo").ToString
                    Comune = dr("comune").ToString
                    Progettista = dr("progettista").ToString
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Scrive l'anagrafica nell'archivio Access aperto, appena creato con le tabelle vuote
    ''' </summary>
    Public Sub Salva(cnn As OleDbConnection)
        Dim cmd As New OleDbCommand("INSERT INTO anagrafica (committente, indirizzo, comune, progettista) VALUES (@committente, @indirizzo, @comune, @progettista)", cnn)
        With cmd.Parameters
            .AddWithValue("@committente", Committente)
            .AddWithValue("@indirizzo", Indirizzo)
            .AddWithValue("@comune", Comune)
            .AddWithValue("@progettista", Progettista)
        End With
        cmd.ExecuteNonQuery()
    End Sub
End Class
