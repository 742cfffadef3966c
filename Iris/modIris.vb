Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Progetto in uso e funzioni comuni di Iris
''' </summary>
Public Module modIris

    Private mProg As ClsProgIris

    ''' <summary>
    ''' Progetto in uso. È lo stesso oggetto che la libreria di base legge in ZenvozoIO.Prog.
    ''' </summary>
    Public Property Prog As ClsProgIris
        Get
            Return mProg
        End Get
        Set(value As ClsProgIris)
            mProg = value
            ZenvozoIO.Prog = value
        End Set
    End Property

    ''' <summary>
    ''' Percorso del file di progetto aperto
    ''' </summary>
    Public sFile As String = ""

    ''' <summary>
    ''' Crea il ponte termico della classe che tratta la categoria indicata; Nothing se la
    ''' categoria non è nota
    ''' </summary>
    Public Function NuovoPonte(cat As String, bsb As Byte) As ClsPonte
        Select Case cat
            Case "A", "Aa", "Ab", "GF", "GWa"
                Return New ClsPonteA(cat)
            Case "B", "IF", "NF", "SF", "BW", "Bw", "BW1", "BW2"
                Return New ClsPonteB(cat)
            Case "IWa", "IWb", "GWb"
                Return New ClsPonteIW(cat)
            Case "P", "S", "Wb"
                Return New ClsPonteP(cat)
            Case "PP"
                Return New ClsPontePP(cat)
            Case "R", "Ca", "Cb", "C"
                Return New ClsPonteR(cat)
            Case "SB"
                Return New ClsPonteSB(cat, bsb)
            Case "SN", "SNr", "SNw", "RD"
                Return New ClsPonteSN(cat)
            Case "T"
                Return New ClsPonteT(cat)
            Case "W", "Wa", "Wc", "Wd"
                Return New ClsPonteW(cat)
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Associa al ponte la classe grafica che lo disegna
    ''' </summary>
    Public Sub AssociaPonteGraf(ponte As ClsPonte, ByRef graf As ClsGraf)
        Select Case True
            Case TypeOf ponte Is ClsPonteA : graf = New ClsGrafA(ponte)
            Case TypeOf ponte Is ClsPonteB : graf = New ClsGrafB(ponte)
            Case TypeOf ponte Is ClsPonteIW : graf = New ClsGrafIW(ponte)
            Case TypeOf ponte Is ClsPonteP : graf = New ClsGrafP(ponte)
            Case TypeOf ponte Is ClsPontePP : graf = New ClsGrafPP(ponte)
            Case TypeOf ponte Is ClsPonteR : graf = New ClsGrafR(ponte)
            Case TypeOf ponte Is ClsPonteSB : graf = New ClsGrafSB(ponte)
            Case TypeOf ponte Is ClsPonteSN : graf = New ClsGrafSN(ponte)
            Case TypeOf ponte Is ClsPonteT : graf = New ClsGrafT(ponte)
            Case TypeOf ponte Is ClsPonteW : graf = New ClsGrafW(ponte)
        End Select
    End Sub

    ''' <summary>
    ''' Salva il progetto nel file sFile, ricreato vuoto con le tabelle del progetto
    ''' </summary>
    Public Async Function SalvaProgIris() As Task
        If String.IsNullOrEmpty(sFile) Then
            Dim sfd As New SaveFileDialog With {.Filter = "File IRIS (*.iris)|*.iris"}
            If sfd.ShowDialog() <> DialogResult.OK Then Exit Function
            sFile = sfd.FileName
        End If
        If File.Exists(sFile) Then File.Delete(sFile)
        Dim cnn As New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, sFile, ZenvozoIO.psswd))
        cnn.Open()
        ' lo schema del file di progetto è spedito con i dati del programma
        ZenvozoIO.EseguiSql(cnn, Path.Combine(ZenvozoIO.percorsoAppl, "DATI", "progetto.sql"))
        cnn.Close()
        Await Prog.SalvaAsync(cnn)
        FrmMainIris.Text = "IRIS 6 - " + sFile
    End Function

    ''' <summary>
    ''' Apre il file di progetto sFile in un nuovo progetto: un file SQLite è del formato
    ''' precedente, ogni altro file è un archivio Access
    ''' </summary>
    Public Async Function ApriProgIris() As Task
        Dim isSQLite As Boolean
        Using sr As New StreamReader(sFile)
            isSQLite = sr.ReadLine().StartsWith("SQLite")
        End Using
        Prog = New ClsProgIris
        If isSQLite Then
            Await Prog.ApriAsync(New SQLiteConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.SQLite, sFile, "")))
        Else
            Await Prog.ApriAsync(New OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access, sFile, ZenvozoIO.psswd)))
        End If
    End Function

    ''' <summary>
    ''' Salva i ponti termici (o i cassonetti) nell'archivio utente
    ''' </summary>
    Public Sub SalvaArch(ponti As IEnumerable(Of ClsPonte))
        Dim eSalv As ZenvozoIO.Salva = ZenvozoIO.Salva.nulla
        For Each pon In ponti
            pon.Salva(ZenvozoIO.connUte, eSalv)
        Next
        If eSalv > 0 Then MessageBox.Show("Salvataggio completato")
    End Sub

    ''' <summary>
    ''' Vero se i due vettori hanno gli stessi elementi nello stesso ordine
    ''' </summary>
    Public Function ArrEqual(a As Integer(), b As Integer()) As Boolean
        Return a.SequenceEqual(b)
    End Function

    ''' <summary>
    ''' Immagine del grafico per la relazione
    ''' </summary>
    Public Function ChartToImage(chrt As Chart) As Image
        Dim bmp As New Bitmap(chrt.Width, chrt.Height)
        chrt.DrawToBitmap(bmp, New Rectangle(0, 0, chrt.Width, chrt.Height))
        Return bmp
    End Function

End Module
