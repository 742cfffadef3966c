''' <summary>
''' Serramento: telaio, parte vetrata, pannello opaco, oscurante e schermatura, con la trasmittanza Uw
''' data o calcolata con il metodo semplificato della UNI EN ISO 10077-1, e il salvataggio
''' nell'archivio utente (tabelle finestre, finTelai, finTrasp e finGiunti).
''' </summary>
Public Class ClsFinestra
    Inherits ClsInvolucro

    Protected mLw As Double
    Protected mHw As Double
    Private mU As Double
    Private WithEvents mGiuntoTrasp As New ClsGiunto With {.mTipo = 1}
    ''' <summary>
    ''' Ultimo Psi del giunto vetro-telaio preso dal prospetto: finché il Psi è questo, segue i dati
    ''' del vetro e del telaio
    ''' </summary>
    Private mPsiTab As Double

    ''' <summary>
    ''' Larghezza [m]
    ''' </summary>
    Public Overridable Property Lw As Double
        Get
            Return mLw
        End Get
        Set(value As Double)
            mLw = value
        End Set
    End Property
    ''' <summary>
    ''' Altezza [m]
    ''' </summary>
    Public Overridable Property Hw As Double
        Get
            Return mHw
        End Get
        Set(value As Double)
            mHw = value
        End Set
    End Property
    Public Overridable Property Ombre As ClsOmbra()
    ''' <summary>
    ''' Tipo di serramento: da 1 a 4 finestra, da 5 a 8 porta-finestra
    ''' </summary>
    Public Property Tipo As Byte
    ''' <summary>
    ''' Parte opaca: 0 solo vetro, 1 vetro e pannello, 2 solo pannello
    ''' </summary>
    Public Property BOpa As Byte
    ''' <summary>
    ''' Larghezza e altezze della parte vetrata di un'anta [m]
    ''' </summary>
    Public Property Lg As Double
    Public Property Hg As Double
    Public Property Hg2 As Double
    ''' <summary>
    ''' Area del serramento Aw [m²]
    ''' </summary>
    Public Property Area As Double
    ''' <summary>
    ''' 1 se la trasmittanza è calcolata con il metodo semplificato, 0 se è data
    ''' </summary>
    Public Property TipoDato As Byte
    Public Property Eps As Double
    ''' <summary>
    ''' Frazione di area del telaio Af/Aw (il fattore telaio mostrato è 1 - Ff)
    ''' </summary>
    Public Property Ff As Double = 0.2
    Public Property NrAnte As Integer = 1
    ''' <summary>
    ''' Trasmittanza di energia solare del vetro, senza e con schermatura
    ''' </summary>
    Public Property Ggln As Double
    Public Property GglSh As Double
    Public Property Telaio As New ClsTelaio
    Public Property Trasp As New ClsTrasparente
    Public Property Pann As New ClsPannello
    Public Property Oscur As New ClsOscurante
    Public Property Scherm As New ClsSchermatura
    ''' <summary>
    ''' Giunto vetro-telaio: lunghezza lg e trasmittanza lineica Psi g
    ''' </summary>
    Public Property GiuntoTrasp As ClsGiunto
        Get
            Return mGiuntoTrasp
        End Get
        Set(value As ClsGiunto)
            mGiuntoTrasp = value
        End Set
    End Property
    Public Property GiuntoPann As New ClsGiunto With {.mTipo = 2}

    ''' <summary>
    ''' Trasmittanza Uw [W/m²K]. Con TipoDato = 1 è calcolata dalle parti (UNI EN ISO 10077-1):
    ''' Uw = (Ag Ug + Af Uf + lg Psi g) / Aw, con Af = Ff Aw e Ag = Aw - Af; senza area vale 0.
    ''' Esempio: Aw 1,82, Ff 0,2, Ug 2,8, Uf 2,2, lg 4 e Psi 0,06 danno 2,812.
    ''' </summary>
    Public Property U As Double
        Get
            If TipoDato = 1 Then
                If Area <= 0 Then Return 0
                TelaioArea() : TraspArea()
                If GiuntoTrasp.Psi = mPsiTab Then mGiuntoTrasp_GetPsi()
                mU = (Trasp.Area * Trasp.U + Telaio.Area * Telaio.U + GiuntoTrasp.LunghTot * GiuntoTrasp.Psi) / Area
            End If
            Return mU
        End Get
        Set(value As Double)
            mU = value
        End Set
    End Property

    ''' <summary>
    ''' Psi del giunto vetro-telaio dal prospetto E.1 della UNI EN ISO 10077-1 (distanziatore in
    ''' alluminio o acciaio), quando non è dato: 0 per il vetro singolo
    ''' </summary>
    Private Sub mGiuntoTrasp_GetPsi() Handles mGiuntoTrasp.GetPsi
        Dim basso As Boolean = Trasp.IndEps > 0
        If Trasp.NrVetri < 2 Then
            mPsiTab = 0
        ElseIf Telaio.IndMat = 6 Then       ' metallo senza taglio termico
            mPsiTab = If(basso, 0.05, 0.02)
        ElseIf Telaio.IndMat = 7 Then       ' metallo con taglio termico
            mPsiTab = If(basso, 0.11, 0.08)
        Else                                ' legno, PVC, poliuretano
            mPsiTab = If(basso, 0.08, 0.06)
        End If
        mGiuntoTrasp.Psi = mPsiTab
    End Sub

#Region "Aree"
    Public Overridable Sub TelaioArea()
        Telaio.Area = Ff * Area
    End Sub
    Public Overridable Sub TraspArea()
        Trasp.Area = If(BOpa < 2, (1 - Ff) * Area, 0)
    End Sub
    Public Overridable Sub PannArea()
        Pann.Area = If(BOpa = 2, (1 - Ff) * Area, 0)
    End Sub
    Public Overridable Sub GiuntoTraspLunghTot()
    End Sub
    Public Overridable Sub ScriviRiga(ByRef grd As DataGridView, index As Integer)
    End Sub
#End Region

#Region "Archivio utente"
    Public Overrides Sub Apri(DR As IDataReader)
        Descr = DR("descr").ToString
        Tipo = CByte(DR("tipo")) : BOpa = CByte(DR("opa"))
        Lw = CDbl(DR("Lw")) : Hw = CDbl(DR("Hw"))
        Lg = CDbl(DR("Lg")) : Hg = CDbl(DR("Hg")) : Hg2 = CDbl(DR("Hg2"))
        Area = CDbl(DR("area")) : mU = CDbl(DR("U"))
        TipoDato = CByte(DR("tipoDato")) : Ff = CDbl(DR("Ff")) : NrAnte = CInt(DR("nrAnte"))
    End Sub
    ''' <summary>
    ''' Apre il serramento ID con telaio, vetro e giunto vetro-telaio
    ''' </summary>
    Public Overrides Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand("SELECT * FROM finestre WHERE ID=@ID", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        Using dr = cmd.ExecuteReader
            If Not dr.Read Then Exit Sub
            Apri(dr)
        End Using
        cmd.CommandText = "SELECT * FROM finTelai WHERE ID=@ID"
        Using dr = cmd.ExecuteReader
            If dr.Read Then
                With Telaio
                    .Spess = CDbl(dr("spess")) : .U = CDbl(dr("U"))
                    .IndMat = CByte(dr("indMat")) : .TipoMat = CByte(dr("tipoMat")) : .BcalcU = CBool(dr("bCalcU"))
                End With
            End If
        End Using
        cmd.CommandText = "SELECT * FROM finTrasp WHERE ID=@ID"
        Using dr = cmd.ExecuteReader
            If dr.Read Then
                With Trasp
                    .U = CDbl(dr("U")) : .NrVetri = CByte(dr("nrVetri")) : .IndSpess = CByte(dr("indSpess"))
                    .IndGas = CByte(dr("indGas")) : .IndEps = CByte(dr("indEps"))
                    .BcalcU = CBool(dr("bCalcU")) : .BcalcG = CBool(dr("bCalcG"))
                End With
            End If
        End Using
        GiuntoTrasp.Apri(cnn, ID)
    End Sub
    Public Overrides Sub Salva(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand("", cnn)
        ZenvozoIO.Inserisci(cmd, "finestre", {"ID", "descr", "tipo", "opa", "Lw", "Hw", "Lg", "Hg", "Hg2", "area", "U", "tipoDato", "Ff", "nrAnte"},
                            {ID, Descr, Tipo, BOpa, Lw, Hw, Lg, Hg, Hg2, Area, U, TipoDato, Ff, NrAnte})
        ZenvozoIO.Inserisci(cmd, "finTelai", {"ID", "spess", "U", "indMat", "tipoMat", "bCalcU"},
                            {ID, Telaio.Spess, Telaio.U, Telaio.IndMat, Telaio.TipoMat, Telaio.BcalcU})
        ZenvozoIO.Inserisci(cmd, "finTrasp", {"ID", "U", "nrVetri", "indSpess", "indGas", "indEps", "bCalcU", "bCalcG"},
                            {ID, Trasp.U, Trasp.NrVetri, Trasp.IndSpess, Trasp.IndGas, Trasp.IndEps, Trasp.BcalcU, Trasp.BcalcG})
        GiuntoTrasp.Salva(cnn, ID, 1, "finGiunti")
    End Sub
    ''' <summary>
    ''' Salva nell'archivio utente, sovrascrivendo dopo conferma il serramento con la stessa
    ''' descrizione; bSalva resta minore o uguale a 0 se non si salva
    ''' </summary>
    Public Overrides Sub Salva(cnn As SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        SalvaArchivio(cnn, "finestre", bSalva)
    End Sub
    Public Overrides Sub Elimina(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand("", cnn)
        cmd.Parameters.AddWithValue("@ID", ID)
        For Each nome In {"finestre", "finTelai", "finTrasp"}
            cmd.CommandText = $"DELETE FROM {nome} WHERE ID=@ID"
            cmd.ExecuteNonQuery()
        Next
        GiuntoTrasp.Elimina(cnn, ID, 1)
    End Sub
    ''' <summary>
    ''' Tabelle del serramento (la tabella finGiunti è quella dei giunti)
    ''' </summary>
    Public Shared ReadOnly TabelleFinestre As String() = {
        "CREATE TABLE finestre (ID INTEGER, descr TEXT, tipo BYTE DEFAULT 0, opa BYTE DEFAULT 0, Lw DOUBLE DEFAULT 0, Hw DOUBLE DEFAULT 0, Lg DOUBLE DEFAULT 0, Hg DOUBLE DEFAULT 0, Hg2 DOUBLE DEFAULT 0, area DOUBLE DEFAULT 0, U DOUBLE DEFAULT 0, tipoDato BYTE DEFAULT 0, Ff DOUBLE DEFAULT 0.2, nrAnte INTEGER DEFAULT 1)",
        "CREATE TABLE finTelai (ID INTEGER, spess DOUBLE DEFAULT 0, U DOUBLE DEFAULT 0, indMat BYTE DEFAULT 0, tipoMat BYTE DEFAULT 0, bCalcU BYTE DEFAULT 0)",
        "CREATE TABLE finTrasp (ID INTEGER, U DOUBLE DEFAULT 0, nrVetri BYTE DEFAULT 0, indSpess BYTE DEFAULT 0, indGas BYTE DEFAULT 0, indEps BYTE DEFAULT 0, bCalcU BYTE DEFAULT 0, bCalcG BYTE DEFAULT 0)"}
    ''' <summary>
    ''' Crea le tabelle del serramento e dei giunti; una tabella già presente resta com'è
    ''' </summary>
    Public Overrides Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
        ZenvozoIO.CreaTabelle(cnn.CreateCommand, TabelleFinestre)
        Try
            GiuntoTrasp.CreaTabella(cnn, "finGiunti")
        Catch
        End Try
    End Sub
#End Region
End Class

''' <summary>
''' Telaio del serramento. Con BcalcU la trasmittanza Uf è quella del prospetto per materiale
''' (IndMat) e tipo (TipoMat) della UNI EN ISO 10077-1, appendice D; altrimenti è quella data.
''' </summary>
Public Class ClsTelaio
    Private mU As Double
    ''' <summary>
    ''' Uf per TipoMat: PVC a 2, 3, 5, 6 camere (oltre le tre camere vale il valore delle tre), legno
    ''' duro e tenero di spessore 50, 60, 70, 90 mm, metallo con taglio termico per sezione e barrette
    ''' </summary>
    Private Shared ReadOnly UfTipo As New Dictionary(Of Byte, Double()) From {
        {2, {2.2, 2.0, 2.0, 2.0}},
        {4, {2.3, 2.15, 2.0, 1.75}},
        {5, {2.0, 1.85, 1.7, 1.45}},
        {7, {3.2, 2.8, 2.4, 2.2, 2.0}}}

    ''' <summary>
    ''' Spessore del telaio [m]
    ''' </summary>
    Public Property Spess As Double
    Public Property Area As Double
    ''' <summary>
    ''' Materiale: 1 poliuretano con anima metallica, 2 PVC, 4 legno duro, 5 legno tenero, 6 metallo
    ''' senza taglio termico, 7 metallo con taglio termico
    ''' </summary>
    Public Property IndMat As Byte
    Public Property TipoMat As Byte
    Public Property BcalcU As Boolean = True
    ''' <summary>
    ''' Trasmittanza Uf [W/m²K]; darla a mano la rende fissa (BcalcU = False)
    ''' </summary>
    Public Property U As Double
        Get
            If Not BcalcU Then Return mU
            Select Case IndMat
                Case 1 : Return 2.8
                Case 6 : Return 5.9
                Case 2, 4, 5, 7 : Return UfTipo(IndMat)(Math.Min(Math.Max(TipoMat, 1), UfTipo(IndMat).Length) - 1)
            End Select
            Return mU
        End Get
        Set(value As Double)
            mU = value
            BcalcU = False
        End Set
    End Property
    Public Function Clone() As ClsTelaio
        Return CType(MemberwiseClone(), ClsTelaio)
    End Function
End Class

''' <summary>
''' Parte vetrata. Con BcalcU la trasmittanza Ug è quella del prospetto della UNI EN ISO 10077-1
''' (vetro singolo 5,8; vetrate doppie e triple per intercapedine, gas ed emissività); altrimenti è
''' quella data.
''' </summary>
Public Class ClsTrasparente
    Private mU As Double
    ''' <summary>
    ''' Ug delle vetrate doppie: emissività (non trattato, ≤ 0,20, ≤ 0,15, ≤ 0,10, ≤ 0,05), vetrata
    ''' (4-6-4, 4-8-4, 4-12-4, 4-16-4, 4-20-4), gas (aria, argon, krypton, SF6, xenon)
    ''' </summary>
    Private Shared ReadOnly UgDoppio(,,) As Double = {
        {{3.3, 3.0, 2.8, 3.0, 2.6}, {3.1, 2.9, 2.7, 3.1, 2.6}, {2.8, 2.7, 2.6, 3.1, 2.6}, {2.7, 2.6, 2.6, 3.1, 2.6}, {2.7, 2.6, 2.6, 3.1, 2.6}},
        {{2.7, 2.3, 1.9, 2.3, 1.6}, {2.4, 2.1, 1.7, 2.4, 1.6}, {2.0, 1.8, 1.6, 2.4, 1.6}, {1.8, 1.6, 1.6, 2.5, 1.6}, {1.8, 1.7, 1.6, 2.5, 1.7}},
        {{2.6, 2.3, 1.8, 2.2, 1.5}, {2.3, 2.0, 1.6, 2.3, 1.4}, {1.9, 1.6, 1.5, 2.3, 1.5}, {1.7, 1.5, 1.5, 2.4, 1.5}, {1.7, 1.5, 1.5, 2.4, 1.5}},
        {{2.6, 2.2, 1.7, 2.1, 1.4}, {2.2, 1.9, 1.4, 2.2, 1.3}, {1.8, 1.5, 1.3, 2.3, 1.3}, {1.6, 1.4, 1.3, 2.3, 1.4}, {1.6, 1.4, 1.4, 2.3, 1.4}},
        {{2.5, 2.1, 1.5, 2.0, 1.2}, {2.1, 1.7, 1.3, 2.1, 1.1}, {1.7, 1.3, 1.1, 2.1, 1.2}, {1.4, 1.2, 1.2, 2.2, 1.2}, {1.5, 1.2, 1.2, 2.2, 1.2}}}
    ''' <summary>
    ''' Ug delle vetrate triple (4-6-4-6-4, 4-8-4-8-4, 4-12-4-12-4), come UgDoppio
    ''' </summary>
    Private Shared ReadOnly UgTriplo(,,) As Double = {
        {{2.3, 2.1, 1.8, 1.9, 1.7}, {2.1, 1.9, 1.7, 1.9, 1.6}, {1.9, 1.8, 1.6, 2.0, 1.6}},
        {{1.8, 1.5, 1.1, 1.3, 0.9}, {1.5, 1.3, 1.0, 1.3, 0.8}, {1.2, 1.0, 0.8, 1.3, 0.8}},
        {{1.7, 1.4, 1.1, 1.2, 0.9}, {1.5, 1.2, 0.9, 1.2, 0.8}, {1.2, 1.0, 0.7, 1.3, 0.7}},
        {{1.7, 1.3, 1.0, 1.1, 0.8}, {1.4, 1.1, 0.8, 1.1, 0.7}, {1.1, 0.9, 0.6, 1.2, 0.6}},
        {{1.6, 1.2, 0.9, 1.1, 0.7}, {1.3, 1.0, 0.7, 1.1, 0.5}, {1.0, 0.8, 0.5, 1.1, 0.5}}}

    Public Property Area As Double
    ''' <summary>
    ''' Resistenze superficiali esterna e interna del vetro [m²K/W]
    ''' </summary>
    Public Property Rse As Double = 0.04
    Public Property Rsi As Double = 0.13
    ''' <summary>
    ''' Numero di vetri (1, 2, 3)
    ''' </summary>
    Public Property NrVetri As Byte
    ''' <summary>
    ''' Emissività: 0 vetro non trattato, da 1 a 4 basso emissivo ≤ 0,20, 0,15, 0,10, 0,05
    ''' </summary>
    Public Property IndEps As Byte
    ''' <summary>
    ''' Vetrata, da 1 (0 nessuna scelta)
    ''' </summary>
    Public Property IndSpess As Byte
    ''' <summary>
    ''' Gas: 0 aria, 1 argon, 2 krypton, 3 SF6, 4 xenon
    ''' </summary>
    Public Property IndGas As Byte
    Public Property BcalcU As Boolean = True
    Public Property BcalcG As Boolean = True
    ''' <summary>
    ''' Trasmittanza Ug [W/m²K]; darla a mano la rende fissa (BcalcU = False)
    ''' </summary>
    Public Property U As Double
        Get
            If Not BcalcU Then Return mU
            If NrVetri = 1 Then Return 5.8
            If NrVetri = 2 AndAlso IndSpess >= 1 AndAlso IndSpess <= 5 Then Return UgDoppio(IndEps, IndSpess - 1, IndGas)
            If NrVetri = 3 AndAlso IndSpess >= 1 AndAlso IndSpess <= 3 Then Return UgTriplo(IndEps, IndSpess - 1, IndGas)
            Return mU
        End Get
        Set(value As Double)
            mU = value
            BcalcU = False
        End Set
    End Property
    Public Function Clone() As ClsTrasparente
        Return CType(MemberwiseClone(), ClsTrasparente)
    End Function
End Class

''' <summary>
''' Pannello opaco del serramento
''' </summary>
Public Class ClsPannello
    Public Property Area As Double
    Public Function Clone() As ClsPannello
        Return CType(MemberwiseClone(), ClsPannello)
    End Function
End Class

''' <summary>
''' Chiusura oscurante del serramento
''' </summary>
Public Class ClsOscurante
    Public Function Clone() As ClsOscurante
        Return CType(MemberwiseClone(), ClsOscurante)
    End Function
End Class

''' <summary>
''' Schermatura solare del serramento; TipoCalc 0 se non c'è
''' </summary>
Public Class ClsSchermatura
    Public Property TipoCalc As Integer
    Public Function Clone() As ClsSchermatura
        Return CType(MemberwiseClone(), ClsSchermatura)
    End Function
End Class
